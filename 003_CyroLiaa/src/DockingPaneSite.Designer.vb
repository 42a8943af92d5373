<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DockingPaneSite
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboLotName As System.Windows.Forms.ComboBox
    Friend WithEvents cboLotLocation As System.Windows.Forms.ComboBox
    Friend WithEvents cboKadSquare As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLotKadNumb As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CommandButton2 As System.Windows.Forms.Button
    Friend WithEvents CommandButton1 As System.Windows.Forms.Button
    Friend WithEvents cboLandCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFaultF As System.Windows.Forms.TextBox
    Friend WithEvents txtDeltaS As System.Windows.Forms.TextBox
    Friend WithEvents txtLotNum As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDeltaP As System.Windows.Forms.TextBox
    Friend WithEvents txtLotAreaDoc As System.Windows.Forms.TextBox
    Friend WithEvents txtLotAreaCalc As System.Windows.Forms.TextBox
    Friend WithEvents txtDeltaPDop As System.Windows.Forms.TextBox
    Friend WithEvents txtMidErr As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnAreaPP As System.Windows.Forms.Button
    Friend WithEvents btnAreaCalc As System.Windows.Forms.Button
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblLotDataCur As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblLotDataCnt As System.Windows.Forms.Label
    Friend WithEvents btnLotDataOK As System.Windows.Forms.Button
    Friend WithEvents btnLotDataClose As System.Windows.Forms.Button
    Friend WithEvents cboLotType As System.Windows.Forms.RichTextBox
    Friend WithEvents txtRights As System.Windows.Forms.TextBox
    Friend WithEvents txtEncumbrance As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chhNonSelected As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtXmlName As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtXmlNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtXmlDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtXmlOrgans As System.Windows.Forms.DataGridView
    Friend WithEvents dtgChkColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dtgCadNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents dtgButAddRow As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents txtXmlFiles As System.Windows.Forms.DataGridView
    Friend WithEvents openFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtXmlCoordId As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtXmlCoordName As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents txtXmlPrevCadNum As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rbtXmlUtilization As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlXmlTerr As System.Windows.Forms.Panel
    Friend WithEvents txtXmlTerrName As System.Windows.Forms.TextBox
    Friend WithEvents txtXmlTerrNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents pnlXmlUtiliz As System.Windows.Forms.Panel
    Friend WithEvents txtXmlUtilization As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtXmlCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtXmlArea As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtXmlDef As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtXmlBlock As System.Windows.Forms.TextBox
    Friend WithEvents txtXmlLocation As System.Windows.Forms.RichTextBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents txtAboutRights As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optXmlFrmMtdLnd As System.Windows.Forms.RadioButton
    Friend WithEvents optXmlFrmMtdSplit As System.Windows.Forms.RadioButton
    Friend WithEvents optXmlFrmMtdPer As System.Windows.Forms.RadioButton

    Public IsLoading As Boolean
    Public IsModified As Boolean
    Public LotObjectId As Autodesk.AutoCAD.DatabaseServices.ObjectId
    Public IsEditing As Boolean
End Class
