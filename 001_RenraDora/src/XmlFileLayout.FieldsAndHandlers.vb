Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Windows
Imports System.Data.OleDb
Imports System.Web.Script.Serialization
Imports System.Xml.Serialization
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.ApplicationServices
Imports System.Drawing.Imaging
Imports Autodesk.AutoCAD.EditorInput

Imports System.Runtime.InteropServices

Imports System.Web.Configuration
Imports System.Drawing.Drawing2D
Imports System.Web

Imports QuaberiaAutocad

Partial Public Class XmlFileLayout
    Inherits System.Windows.Forms.Form

    Friend WithEvents reasonMap As System.Windows.Forms.Label
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents logHeader As System.Windows.Forms.Label
    Private WithEvents Button12 As System.Windows.Forms.Button
    Private WithEvents Button13 As System.Windows.Forms.Button
    Private WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents dataDisposed As System.Windows.Forms.Label
    Friend WithEvents wrapperHeader As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents filterMap As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents idToken As System.Windows.Forms.Label
    Friend WithEvents outputHeader As System.Windows.Forms.Label
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents uri As System.Windows.Forms.Label
    Friend WithEvents propStoreMap As System.Windows.Forms.Label
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents pathHandle As System.Windows.Forms.Label
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents DataGridViewButtonColumn1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents dataLength As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Runs on every key press in TextBox22, not only on Enter, so each keystroke starts a new
    ''' process.
    ''' </summary>
    Private Sub BatchBuildPage(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox22.KeyPress
        Dim pagePiece As Object = ContextDictionary.fp
        ' The first element of ContextDictionary.fp, trimmed, is what gets started, with
        ' ChangeReference().Text as its argument; fp is late-bound, so its shape is checked only
        ' at run time.
        Dim fLo As System.Diagnostics.Process = System.Diagnostics.Process.Start(Trim(CStr(pagePiece(0))), ChangeReference().Text)
    End Sub

    Private Sub UncheckBookmark(ByVal sender As Object, ByVal e As EventArgs)
        LoadSolution(EditPane(), UpdateFunction().Text)
    End Sub


    Private Sub EnableView(ByVal sender As Object, ByVal e As EventArgs)
        userEdit = PaneCollection.RetrieveXrefsToolStripMenuItem.Checked
        xRefTab = PaneCollection.OrderEquipment.Checked
        SetLayer()
    End Sub
    Private ScreenScaleFactor As Double
    Private fastSummarize As Boolean
    Private viewNoUpdate As Boolean
    ''' <summary>
    ''' Any early Return below skips the ExitTextFile and SetLayer calls at the end of this method.
    ''' </summary>
    Private Sub ResolvePackage(ByVal sender As Object, ByVal e As EventArgs)
        Dim arxType As String = Nothing
        Dim playSet As DialogResult
        Dim lsd As String
        Dim row As DataGridViewRow

        Dim adcs As List(Of Object)
        ' Nothing is checked, stored or sent unless AreRequiredFieldsValid passes.
        If AreRequiredFieldsValid(AddProject(), UpdateActivity()) Then


            ' Each value is stored on lockInitialized before it is checked, so a later Return
            ' still leaves the earlier values stored.
            ProcessStack.lockInitialized.textLog = UncheckBookmark()
            ' Len treats Nothing as length 0, so a Nothing result also counts as missing.
            If Len(ProcessStack.lockInitialized.textLog) = 0 And viewNoUpdate Then playSet = MessageBox.Show(PaneCollection.yw) : Return
            ProcessStack.lockInitialized.logSet = adl()
            If Len(ProcessStack.lockInitialized.logSet) = 0 And viewNoUpdate Then playSet = MessageBox.Show(PaneCollection.a) : Return
            ProcessStack.lockInitialized.ReduceProject(OrderPage().Text)
            If Trim(OrderPage().Text) = "" And viewNoUpdate Then playSet = MessageBox.Show(PaneCollection.a) : Return
            ProcessStack.lockInitialized.OrderBookmark(CleanMethod().Text)
            If Trim(CleanMethod().Text) = "" And viewNoUpdate Then playSet = MessageBox.Show(PaneCollection.aOK) : Return
            ProcessStack.lockInitialized.UnregisterProject(OrderStore().Checked)
            ProcessStack.lockInitialized.CloneMemory(Search().Text)
            If Trim(Search().Text) = "" And viewNoUpdate Then playSet = MessageBox.Show(PaneCollection.aOe) : Return
            ProcessStack.lockInitialized.DisposeAspect(Me.TextBox24.Text)
            If Trim(Me.TextBox24.Text) = "" And viewNoUpdate Then playSet = MessageBox.Show(PaneCollection.CompTypeCode) : Return

            ' If none of these is checked, arxType stays Nothing. If several are checked, the last
            ' one wins.
            If Me.RadioButton1.Checked Then arxType = PaneCollection.agK
            If Me.RadioButton2.Checked Then arxType = PaneCollection.ahN
            If Me.RadioButton5.Checked Then arxType = PaneCollection.ahP
            ProcessStack.lockInitialized.FreeReference(arxType)
            ProcessStack.lockInitialized.aco()

            ' The list is positional: 0 PaneToolstrip, 1 TextBox25, 2 TextBox13, 3 TextBox22, 4
            ' RichTextBox1, 5 ComboBox1 index, 6 RadioButton22, 7 TextBox21, 8 TextBox20, 9
            ' TextBox19, 10 PaneReport. Inserting an item shifts every later index.
            adcs = New List(Of Object)
            adcs.Add(PaneCollection.PaneToolstrip)
            adcs.Add(Me.TextBox25.Text)
            If Trim(Me.TextBox25.Text) = "" And viewNoUpdate Then playSet = MessageBox.Show(PaneCollection.CompanyName) : Return

            ' VB And/Or do not short-circuit, so ReduceProject is always called. When viewNoUpdate
            ' is False, an empty field is accepted and a filled one must still pass.
            If ProcessStack.lockInitialized.ReduceProject(Me.TextBox25.Text, PaneCollection.HK) = False And (viewNoUpdate Or (Trim(Me.TextBox25.Text) = "") = False) Then
                playSet = MessageBox.Show(PaneCollection.DocumentNumber)
                UpdateLocations(AddProject(), UpdateActivity())
                Return
            End If

            adcs.Add(Me.TextBox13.Text)
            If Trim(Me.TextBox13.Text) = "" And viewNoUpdate Then playSet = MessageBox.Show(PaneCollection.yw) : Return

            If ProcessStack.lockInitialized.ReduceProject(Me.TextBox13.Text, PaneCollection.Gf) = False And (viewNoUpdate Or (Trim(Me.TextBox13.Text) = "") = False) Then
                playSet = MessageBox.Show(PaneCollection.PointInput)
                UpdateLocations(AddProject(), UpdateActivity())
                Return
            End If

            adcs.Add(Me.TextBox22.Text)
            If Trim(Me.TextBox22.Text) = "" And viewNoUpdate Then playSet = MessageBox.Show(PaneCollection.ZeroPointOffset) : Return

            ' An empty TextBox22 passes here only when viewNoUpdate is False, because IsNumeric
            ' rejects "".
            If IsNumeric(Me.TextBox22.Text) = False And (viewNoUpdate Or (Trim(Me.TextBox22.Text) = "") = False) Then
                playSet = MessageBox.Show(PaneCollection.DocumentContentCode)
                UpdateLocations(AddProject(), UpdateActivity())
                Return
            End If

            adcs.Add(Me.RichTextBox1.Text)
            If Trim(Me.RichTextBox1.Text) = "" And viewNoUpdate Then playSet = MessageBox.Show(PaneCollection.POINTLayeroutput) : Return

            ' SelectedIndex is -1 when nothing is selected, and it is stored without a check.
            adcs.Add(Me.ComboBox1.SelectedIndex)

            adcs.Add(Me.RadioButton22.Checked)

            ' RadioButton22 decides which fields are required: TextBox21 alone, or both TextBox20
            ' and TextBox19. All three are still added to the list further down.
            If viewNoUpdate Then
                If Me.RadioButton22.Checked Then
                    If Trim(Me.TextBox21.Text) = "" Then playSet = MessageBox.Show(PaneCollection.xxx) : Return
                Else
                    If Trim(Me.TextBox20.Text) = "" Then playSet = MessageBox.Show(PaneCollection.Point) : Return
                    If Trim(Me.TextBox19.Text) = "" Then playSet = MessageBox.Show(PaneCollection.a) : Return
                End If
            End If

            If viewNoUpdate Or Me.DataGridView1.Rows.Count > 0 Then

                For Each row In Me.DataGridView1.Rows

                    ' Rows whose cell in column a17 is empty are skipped. Any non-empty entry that
                    ' fails ReduceProject aborts the whole run.
                    lsd = CStr(row.Cells(PaneCollection.a17).Value)
                    If lsd <> "" Then
                        If Not ProcessStack.lockInitialized.ReduceProject(lsd, PaneCollection.Nn) Then
                            playSet = MessageBox.Show(PaneCollection.PaneHelp)
                            UpdateLocations(AddProject(), UpdateActivity())
                            Return
                        End If
                    End If
                Next

            End If


            adcs.Add(Me.TextBox21.Text)
            adcs.Add(Me.TextBox20.Text)
            adcs.Add(Me.TextBox19.Text)

            adcs.Add(PaneCollection.PaneReport)
            PageCollection.OrderReport(adcs, adm())
            ProcessStack.lockInitialized.ReduceProject(InPathTagDisposal, adcs)

        End If
        ' Runs both when validation fails at the top and after a full pass, but never after an
        ' early Return.
        ExitTextFile(GenerateTransparentLayer(), ImagePrivate())

        ' Repeats EnableView, so the two flags and the layer state are refreshed after every path
        ' that reaches this point.
        userEdit = PaneCollection.RetrieveXrefsToolStripMenuItem.Checked
        xRefTab = PaneCollection.OrderEquipment.Checked
        SetLayer()


    End Sub

End Class
