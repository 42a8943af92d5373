' Declares the designer-side half of a Windows Forms form. It holds references to a tab control
' with five pages and many labels, group boxes, combo boxes, text boxes, check boxes, radio
' buttons, a panel and two buttons. Each control is declared WithEvents, so any Handles clause in
' the class binds to whatever instance the field currently holds. The constructor registers
' DetachBitmap as an EventHandler through ToolboxHelper.NavigateReference and then runs it once
' itself. Disposal passes the component container to CommandQueue.NavigateReference before the
' base form releases its own resources.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XmlFileDictionary
    Inherits System.Windows.Forms.Form

    'Требуется для конструктора форм Windows Forms
    Private pathPosition As System.ComponentModel.IContainer

    ''' <summary>
    ''' Which tab page a control appears on is decided by its parent assignment, not by the order of
    ''' these declarations.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A group box is a container, so moving a control into or out of one changes its parent, which
    ''' matters for the radio buttons declared further down.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' A combo box with no selection reports SelectedIndex -1. With the default DropDown style, its
    ''' Text can also hold a typed value that is not in the item list.
    ''' </summary>
    Friend WithEvents cboFormatUnitVertex As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' A check box exposes a Boolean Checked. If ThreeState is enabled, an Indeterminate state also
    ''' reads as Checked = True.
    ''' </summary>
    Friend WithEvents chkRoundCoordVertex As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A text box always returns a String, so any numeric value here must be converted by the code
    ''' that reads it. An empty box gives an empty string, not zero.
    ''' </summary>
    Friend WithEvents txtMinBnd As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This text box has no txt prefix, unlike its neighbours, so a search for text boxes by prefix
    ''' will miss it; the same holds for GKNOnline, UslZnakiPoint, OboznachParcel and AddArea.
    ''' </summary>
    Friend WithEvents EpsForCreatePoint As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtVertexUnite As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkTransLayerBnd As System.Windows.Forms.CheckBox
    Friend WithEvents cboLayerBnd As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkAddGroupBnd As System.Windows.Forms.CheckBox
    Friend WithEvents cboGroupBnd As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboGroupBnd2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboGroupBnd1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboGroupBndOld As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboGroupAtr As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboLayerNmb As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboLayerAtr As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtRadAtr As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtHgtAtr As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtSysCoor As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CboPatrZakr As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cboGroupAbut As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboLayerAbut As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GKNOnline As System.Windows.Forms.TextBox
    Friend WithEvents ChkClosePline As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cboFormatDirAngle As System.Windows.Forms.ComboBox
    Friend WithEvents cboFormatGeoCoord As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cboFormatUnitAngle As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboFormatUnitLong As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAbutToPnt As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtAbutFromPnt As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents chkAbutTblDetail As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons exclude each other only among siblings with the same parent. These two form a
    ''' single choice only while they share a container.
    ''' </summary>
    Friend WithEvents optTblCSV As System.Windows.Forms.RadioButton
    Friend WithEvents optTblExcel As System.Windows.Forms.RadioButton
    Friend WithEvents chkUsTitleRow As System.Windows.Forms.CheckBox
    Friend WithEvents cboScaleDrw As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents cboLayerPointDrw As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents UslZnakiPoint As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtDistNumDrw As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtRadPointDrw As System.Windows.Forms.TextBox
    Friend WithEvents txtHgtPointDrw As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents chkHatchPoint As System.Windows.Forms.CheckBox
    Friend WithEvents ChkHideFrontPoint As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents txtHTextNumb As System.Windows.Forms.TextBox
    Friend WithEvents OboznachParcel As System.Windows.Forms.ComboBox
    Friend WithEvents cboLayerPointDrwParc As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents chkWriteKad As System.Windows.Forms.CheckBox
    Friend WithEvents ChkHideFront As System.Windows.Forms.CheckBox
    Friend WithEvents AddArea As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDefBlokRule As System.Windows.Forms.CheckBox
    Friend WithEvents txtNameRule As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cboLayerDefRule As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    ''' <summary>
    ''' The same sibling rule applies here: the two rule-type options switch each other off only if
    ''' they share one parent control.
    ''' </summary>
    Friend WithEvents optRuleTypeCredo As System.Windows.Forms.RadioButton
    Friend WithEvents optRuleType As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDefBlokRuleGeo As System.Windows.Forms.CheckBox
    Friend WithEvents txtNameRuleGeo As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cboLayerDefRuleGeo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents cboGroupRuleDKK As System.Windows.Forms.ComboBox
    Friend WithEvents cboLayerRuleDKK As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    ''' <summary>
    ''' Both buttons have generic names, so their role is set only by the handlers bound to their
    ''' Click events.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents cboLayerBndOKS As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents cboLayerBndOZ As System.Windows.Forms.ComboBox
    Friend WithEvents cboLayerBndKad As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents cboLayerBndGP As System.Windows.Forms.ComboBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents cboGroupBndKad As System.Windows.Forms.ComboBox
    Friend WithEvents cboGroupBndPart As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents cboLayerBndCHZU As System.Windows.Forms.ComboBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents grpAutomatic As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' WinForms groups these six radio buttons by parent. Whether N, E and NE form a choice
    ''' separate from Automatic, Manual and WithoutChange depends on which of Frame3 or grpAutomatic
    ''' holds each one.
    ''' </summary>
    Friend WithEvents rbtNE As System.Windows.Forms.RadioButton
    Friend WithEvents rbtN As System.Windows.Forms.RadioButton
    Friend WithEvents rbtE As System.Windows.Forms.RadioButton
    Friend WithEvents rbtAutomatic As System.Windows.Forms.RadioButton
    Friend WithEvents rbtManual As System.Windows.Forms.RadioButton
    Friend WithEvents rbtWithoutChange As System.Windows.Forms.RadioButton
    Friend WithEvents chkDrawNumbWithCoord As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A panel is also a container, so radio buttons placed on it form their own exclusive set,
    ''' apart from those in the group boxes.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The field name is spelled Lenght, and every reference to it must use that spelling exactly.
    ''' </summary>
    Friend WithEvents txtLenghtCoord As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents cboNewGroupSmeg As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents cboGroupSmeg As System.Windows.Forms.ComboBox
    Friend WithEvents txtTableDelPoint As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents chkInsertKadInDwgTable As System.Windows.Forms.CheckBox
    Friend WithEvents txtDwgTableTxtHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtDwgTableCellHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents chkRoundTable As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' The constructor wires DetachBitmap to ToolboxHelper.NavigateReference for this form before
    ''' running it directly.
    ''' </summary>
    Public Sub New()
        ' The delegate comes from AddressOf DetachBitmap, while the direct call below passes no
        ' arguments. DetachBitmap is therefore parameterless or takes optional parameters, and VB
        ' relaxed delegate conversion lets such a Sub bind to EventHandler.
        ToolboxHelper.NavigateReference(Me, New System.EventHandler(AddressOf DetachBitmap))
        ' Calling DetachBitmap here means its work happens during construction whether or not the
        ' registered handler is ever raised. A later run through the handler repeats the same
        ' work.
        DetachBitmap()
    End Sub

    ''' <summary>
    ''' With Just My Code enabled, DebuggerNonUserCode makes the debugger step over this method
    ''' instead of breaking inside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                ' pathPosition stays Nothing until something assigns it, so a form whose container
                ' was never created skips the call.
                If Not (pathPosition Is Nothing) Then
                    ' The field is not cleared after this call, so a repeated Dispose(True) passes
                    ' the same container again.
                    CommandQueue.NavigateReference(pathPosition)
                End If
            End If
        Finally
            ' Finally makes sure the base Form disposal runs even if the container call throws, so
            ' child controls and the window handle are still released. The exception then
            ' continues to the caller.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
