' A WinForms dialog that gathers options for acting on the objects in c.NetworkToken.SelectedSet,
' then hands them back through public fields and c.NetworkToken.reasonSet. On Load, BuildPage
' reads four sorted lists of numbers already used by group members, and the selected entities are
' classed into typeobj. Then eight choices are added to UncheckAspect and one is preselected. Each
' change of that choice runs PrintAssistant, which enables the dependent controls and refills
' ExitDialog from the matching list. The checkbox and radio handlers keep the public flags in
' step, and the caller reads Continue1 and the other flags once the form has closed.
Imports Teigha.Geometry
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports Teigha.DatabaseServices
Imports Microsoft.VisualBasic.ControlChars
Imports System.io
Imports System.Math
Imports Teigha.Colors
Imports CyroLia
Namespace DaldaTor
Public Class frmTabOrder
    ''' <summary>
    ''' Set to True only by the ClonePage click just before closing, and reset to False on Load, so
    ''' the caller can tell that button apart from the other close path.
    ''' </summary>
    Public Continue1 As Boolean
    ''' <summary>
    ''' Mirrors the checked state of CleanView through ClearContext.
    ''' </summary>
    Public DeleteBlockFromContour As Boolean
    ''' <summary>
    ''' Mirrors the checked state of SaveNetwork through CopyXmlFile.
    ''' </summary>
    Public DeleteOldBlockFromContour As Boolean
    ''' <summary>
    ''' Sorted numbers plus one trailing value of max+1, filled by BuildPage on Load. TempUpp has
    ''' one more trailing item, a total count, and the other three lists share TempLow's shape.
    ''' </summary>
    Dim TempLow As List(Of Object)
    Dim TempUpp As List(Of Object)
    Dim TempBit As List(Of Object)
    Dim TempPos As List(Of Object)
    ''' <summary>
    ''' 0 when the selection has no circle and no open polyline, 1 when it has an open polyline but
    ''' no circle, and 2 when it has any circle. It decides which choices leave ClonePage enabled.
    ''' </summary>
    Public typeobj As Integer
    ''' <summary>
    ''' Index of the ExitDialog entry last picked while choice 0 or 1 was active. The value -1 means
    ''' nothing is remembered.
    ''' </summary>
    Dim tempNumbering As Integer
    ''' <summary>
    ''' Last CleanSymbol text that passed validation in SplitAspect, restored when a new entry is
    ''' rejected.
    ''' </summary>
    Dim tempPrifix As String
    ''' <summary>
    ''' Creates the four lists empty so their Count can be read before Load replaces them, then sets
    ''' three control captions from c.SolutionStream.BatchBuildCommand.
    ''' </summary>
    Public Sub New()

        ' Вызов, обязательный для конструктора.
        TempLow = New List(Of Object)
        TempUpp = New List(Of Object)
        TempBit = New List(Of Object)
        TempPos = New List(Of Object)
        BuildPage()
        ' Добавьте все инициализирующие действия после вызова InitializeComponent().
        tempPrifix = ""

        Me.ToggleEmulator.Text = c.SolutionStream.BatchBuildCommand(62187)
        Me.CleanView.Text = c.SolutionStream.BatchBuildCommand(62286)
        Me.SaveNetwork.Text = c.SolutionStream.BatchBuildCommand(62373)
    End Sub

    Private Sub BuildPage(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
    Handles CleanComponent.Click
        ' Closes without setting Continue1, so it keeps the False value given on Load.
        Close()
    End Sub
    Private Sub HideAssistant(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
    Handles ClonePage.Click
        Continue1 = True
        Close()
    End Sub
    ''' <summary>
    ''' When PublishEditor is checked, NavigateDeployment is disabled and reasonSet becomes 4.
    ''' Otherwise reasonSet takes 1, 2 or 3 from whichever of the three radio buttons is checked. If
    ''' none is checked, the previous value stays.
    ''' </summary>
    Private Sub DisposeForm(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
    Handles BatchBuildStub.CheckedChanged
        If PublishEditor.Checked = True Then
            NavigateDeployment.Enabled = False
            c.NetworkToken.reasonSet = 4
        Else
            NavigateDeployment.Enabled = True
            If ExtractBookmark.Checked = True Then
                c.NetworkToken.reasonSet = 1
            ElseIf BatchBuildActivity.Checked = True Then
                c.NetworkToken.reasonSet = 2
            ElseIf QuoteProject.Checked = True Then
                c.NetworkToken.reasonSet = 3
            End If
            BatchBuildStub.Enabled = True
        End If
    End Sub

    Private Sub CopyXmlFile(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
    Handles SaveNetwork.CheckedChanged
        If SaveNetwork.Checked = True Then
            DeleteOldBlockFromContour = True
        Else
            DeleteOldBlockFromContour = False
        End If
    End Sub
    Private Sub ClearContext(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
   Handles CleanView.CheckedChanged
        If CleanView.Checked = True Then
            DeleteBlockFromContour = True
        Else
            DeleteBlockFromContour = False
        End If
    End Sub

    ''' <summary>
    ''' Checking FreeSymbol enables ExitDialog and the three selection controls. Unchecking disables
    ''' only ExitDialog, so the other three keep their state.
    ''' </summary>
    Private Sub ConnectTreeNode(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
    Handles FreeSymbol.CheckedChanged
        If FreeSymbol.Checked = True Then
            ExitDialog.Enabled = True
            FindActivator.Enabled = True
            SelectPackage.Enabled = True
            EnableAssembly.Enabled = True
        Else
            ExitDialog.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' DisableAspect and BatchBuildForm act as a pair: one enables FindActivator, SelectPackage and
    ''' EnableAssembly, and the other disables them.
    ''' </summary>
    Private Sub ToggleDialog(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
   Handles DisableAspect.CheckedChanged
        FindActivator.Enabled = True
        SelectPackage.Enabled = True
        EnableAssembly.Enabled = True
    End Sub
    Private Sub FreeAspect(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
    Handles BatchBuildForm.CheckedChanged
        FindActivator.Enabled = False
        SelectPackage.Enabled = False
        EnableAssembly.Enabled = False
    End Sub
    ''' <summary>
    ''' These three handlers write reasonSet as soon as their control changes. DisposeForm repeats
    ''' the same mapping when BatchBuildStub toggles.
    ''' </summary>
    Private Sub RegisterOutline(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
  Handles ExtractBookmark.CheckedChanged
        c.NetworkToken.reasonSet = 1

    End Sub
    Private Sub NavigateSelection(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
 Handles BatchBuildActivity.CheckedChanged
        c.NetworkToken.reasonSet = 2

    End Sub
    Private Sub SplitGroup(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
  Handles QuoteProject.CheckedChanged
        c.NetworkToken.reasonSet = 3

    End Sub
    ''' <summary>
    ''' Runs each time the UncheckAspect choice changes, including the assignments made on Load. It
    ''' first clears ExitDialog and disables the numbering controls, then re-enables a set chosen by
    ''' index: 0, 1, 3 and 4 share one set, 2 and 7 another, and 5 and 6 fall to the Else branch.
    ''' </summary>
    Private Sub PrintAssistant(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
    Handles UncheckAspect.SelectedIndexChanged


        ExitDialog.Items.Clear()
        PrintAspect.Enabled = False
        CleanSymbol.Enabled = False
        GenerateClient.Enabled = False
        LoadDrive.Enabled = False
        FormatSelection.Enabled = False
        If UncheckAspect.SelectedIndex = 0 Or UncheckAspect.SelectedIndex = 1 Or _
UncheckAspect.SelectedIndex = 3 Or UncheckAspect.SelectedIndex = 4 Then
            Me.CloseImage.Enabled = True
            Me.CleanView.Enabled = True
            Me.ToggleEmulator.Enabled = True
            Me.SaveNetwork.Enabled = True
            Me.FreeSymbol.Enabled = True
            Me.DisableAspect.Enabled = True
            Me.FormatSelection.Enabled = True
            ' Called directly so that PrintAspect and CleanSymbol follow FormatSelection's current
            ' checked state, even though the checkbox itself did not change.
            LoadPath(New Object, New EventArgs)
        ElseIf UncheckAspect.SelectedIndex = 2 Or UncheckAspect.SelectedIndex = 7 Then
            Me.CloseImage.Enabled = True
            LoadDrive.Enabled = True
            PrintAspect.Enabled = True
            CleanSymbol.Enabled = PrintAspect.Checked
            GenerateClient.Enabled = PrintAspect.Checked

            Me.FreeSymbol.Enabled = False
            Me.FreeSymbol.Checked = False
            Me.DisableAspect.Enabled = True
            ' Checking a radio button here raises its CheckedChanged handler. Choice 2 therefore
            ' enables FindActivator, SelectPackage and EnableAssembly, and choice 7 disables them.
            If UncheckAspect.SelectedIndex = 2 Then
                Me.DisableAspect.Checked = True
            Else
                Me.BatchBuildForm.Checked = True
            End If
            Me.ToggleEmulator.Enabled = False
            Me.CleanView.Enabled = True
            Me.CleanView.Checked = False
            Me.SaveNetwork.Enabled = True

        Else
            Me.CloseImage.Enabled = True
            Me.CleanView.Enabled = False
            Me.ToggleEmulator.Enabled = False
            Me.SaveNetwork.Enabled = True
            Me.FreeSymbol.Enabled = True
            Me.DisableAspect.Enabled = True
        End If
        ' aspectSearch holds the 1-based ExitDialog entry to preselect, and stays 0 until the
        ' first gap is found.
        Dim aspectSearch As Long = 0
        Dim marker As Long
        If UncheckAspect.SelectedIndex = 1 Or UncheckAspect.SelectedIndex = 0 Then
            ' From here to the end of the procedure, any statement that fails is skipped and
            ' execution continues with the next one.
            On Error Resume Next
            If TempLow.Count = 0 Then
                ExitDialog.Items.Add(c.SolutionStream.BatchBuildCommand(61032))
                aspectSearch = 1
            Else
                ' Lists every number from 1 to the last list value, which is max+1. Numbers
                ' missing from the list, plus that final max+1, get a trailing ")", and the first
                ' of them becomes the default. Example: TempLow {1,3,4} gives 1, 2), 3, 4), with
                ' aspectSearch 2.
                For marker = 1 To TempLow(TempLow.Count - 1)
                    If TempLow.Contains(marker) = False Or marker = TempLow(TempLow.Count - 1) Then
                        ExitDialog.Items.Add(c.SolutionStream.BatchBuildCommand(8761) & marker.ToString & ")")
                        If aspectSearch = 0 Then
                            aspectSearch = marker
                        End If
                    Else
                        ExitDialog.Items.Add(c.SolutionStream.BatchBuildCommand(8761) & marker.ToString)
                    End If
                Next
            End If
            ' Overrides the default with the entry remembered by DisableTreeNode. Adding 1 to the
            ' stored 0-based index and subtracting 1 again below restores the same entry.
            If tempNumbering <> -1 Then
                aspectSearch = tempNumbering + 1
            End If

        ElseIf UncheckAspect.SelectedIndex = 7 Or UncheckAspect.SelectedIndex = 4 Then
            On Error Resume Next
            If TempPos.Count = 0 Then
                ExitDialog.Items.Add(c.SolutionStream.BatchBuildCommand(61090))
                aspectSearch = 1
            Else
                For marker = 1 To TempPos(TempPos.Count - 1)
                    If TempPos.Contains(marker) = False Or marker = TempPos(TempPos.Count - 1) Then
                        ExitDialog.Items.Add(c.SolutionStream.BatchBuildCommand(8768) & marker.ToString & ")")
                        If aspectSearch = 0 Then
                            aspectSearch = marker
                        End If
                    Else
                        ExitDialog.Items.Add(c.SolutionStream.BatchBuildCommand(8768) & marker.ToString)
                    End If
                Next
            End If

        ElseIf UncheckAspect.SelectedIndex = 5 Then
            On Error Resume Next

            If TempUpp.Count = 0 Then
                ' With no numbers found, a single entry is shown, built from a text and the count
                ' of selected objects.
                ExitDialog.Items.Add(c.SolutionStream.BatchBuildCommand(61125) + c.NetworkToken.SelectedSet.Count.ToString & ")")
                aspectSearch = 1
            Else
                ' Uses Count-2 because TempUpp's last item is a total count, not a number. That
                ' total is appended to every entry.
                For marker = 1 To TempUpp(TempUpp.Count - 2)
                    If TempUpp.Contains(marker) = False Or marker = TempUpp(TempUpp.Count - 2) Then
                        ExitDialog.Items.Add(marker.ToString + c.SolutionStream.BatchBuildCommand(3774) + _
                                             TempUpp(TempUpp.Count - 1).ToString + ")")
                        If aspectSearch = 0 Then
                            aspectSearch = marker
                        End If
                    Else
                        ExitDialog.Items.Add(marker.ToString + c.SolutionStream.BatchBuildCommand(3774) + _
                                             TempUpp(TempUpp.Count - 1).ToString)
                    End If
                Next
            End If


        ElseIf UncheckAspect.SelectedIndex = 6 Then
            On Error Resume Next
            If TempBit.Count = 0 Then
                ExitDialog.Items.Add(c.SolutionStream.BatchBuildCommand(61130))
                aspectSearch = 1
            Else
                For marker = 1 To TempBit(TempBit.Count - 1)
                    If TempBit.Contains(marker) = False Or marker = TempBit(TempBit.Count - 1) Then
                        ExitDialog.Items.Add(c.SolutionStream.BatchBuildCommand(8777) & marker.ToString & ")")
                        If aspectSearch = 0 Then
                            aspectSearch = marker
                        End If
                    Else
                        ExitDialog.Items.Add(c.SolutionStream.BatchBuildCommand(8777) & marker.ToString)
                    End If
                Next
            End If

        End If
        ' Converts the 1-based entry to a list index. In the {1,3,4} example, aspectSearch 2
        ' selects index 1. This also raises ExitDialog.SelectedIndexChanged.
        ExitDialog.SelectedIndex = aspectSearch - 1
        ' Gates ClonePage on the object types found on Load. Circles allow only choice 5, and open
        ' polylines allow choices 5, 2 or 7. Any other combination disables the button and shows
        ' an error. With typeobj 0, the button is left as it was.
        If typeobj = 2 And UncheckAspect.SelectedIndex <> 5 Then
            ClonePage.Enabled = False
            MessageBox.Show(c.SolutionStream.BatchBuildCommand(61163) + c.MenuSettings.userData + _
                            c.SolutionStream.BatchBuildCommand(61250) + c.MenuSettings.userData + _
                            c.SolutionStream.BatchBuildCommand(61347), Text, MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        ElseIf typeobj = 2 And UncheckAspect.SelectedIndex = 5 Then
            ClonePage.Enabled = True
        ElseIf typeobj = 1 And UncheckAspect.SelectedIndex <> 5 And UncheckAspect.SelectedIndex <> 2 And UncheckAspect.SelectedIndex <> 7 Then

            ClonePage.Enabled = False
            MessageBox.Show(c.SolutionStream.BatchBuildCommand(61438) + c.MenuSettings.userData + _
                            c.SolutionStream.BatchBuildCommand(61250) + c.MenuSettings.userData + _
                             c.SolutionStream.BatchBuildCommand(61559) + c.MenuSettings.userData + _
                            c.SolutionStream.BatchBuildCommand(61648), Text, MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)

        ElseIf typeobj = 1 And (UncheckAspect.SelectedIndex = 5 Or UncheckAspect.SelectedIndex = 2 Or UncheckAspect.SelectedIndex = 7) Then
            ClonePage.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The order matters here: the number lists and typeobj must be set before the choices are
    ''' added and selected, because selecting one runs PrintAssistant, which reads them.
    ''' </summary>
    Private Sub ChangeProject(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
 Handles Me.Load

        ' Each call collects the numbers used by members of one group, with the group name taken
        ' from c.NetworkToken.c4 and the matching search text.
        TempLow = BuildPage(c.SolutionStream.BatchBuildCommand(8761), c.NetworkToken.c4(25).ToString())
        TempUpp = BuildPage(c.SolutionStream.BatchBuildCommand(8752), c.NetworkToken.c4(58).ToString())
        TempBit = BuildPage(c.SolutionStream.BatchBuildCommand(8777), c.NetworkToken.c4(57).ToString())
        TempPos = BuildPage(c.SolutionStream.BatchBuildCommand(8768), c.NetworkToken.c4(71).ToString())
        BatchBuildCommand.Text = BatchBuildCommand.Text & c.NetworkToken.SelectedSet.Count.ToString _
        & c.SolutionStream.BatchBuildCommand(61693)
        typeobj = 0

        Dim acadDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim acadCollection As Database = acadDoc.Database
        Using obTrans As Transaction = acadCollection.TransactionManager.StartTransaction()
            Dim acadObjId As ObjectId
            Dim ent As Entity


            ' An open polyline only promotes typeobj from 0 to 1, while a circle always sets it to
            ' 2. Once any circle is seen, the result is 2 whatever follows. Closed polylines and
            ' other entities change nothing.
            For Each acadObjId In c.NetworkToken.SelectedSet
                ent = obTrans.GetObject(acadObjId, OpenMode.ForRead)
                If TypeOf ent Is Polyline Then
                    Select Case True
                        Case True
                            Dim getObject As Polyline = ent
                            If getObject.Closed = False And typeobj = 0 Then
                                typeobj = 1
                            End If
                    End Select
                ElseIf TypeOf ent Is Circle Then
                    typeobj = 2
                End If
            Next
            obTrans.Commit()
        End Using
        c.NetworkToken.anchorAreaInitialized = True
        c.NetworkToken.reasonSet = 1
        Continue1 = False
        DeleteBlockFromContour = False
        DeleteOldBlockFromContour = False
        ' The order of these eight Add calls fixes the indexes 0 to 7 that PrintAssistant and the
        ' ClonePage check compare against.
        Dim dlg1 As Integer = UncheckAspect.Items.Add(c.SolutionStream.BatchBuildCommand(61698))
        Dim dlg2 As Integer = UncheckAspect.Items.Add(c.SolutionStream.BatchBuildCommand(61769))
        UncheckAspect.Items.Add(c.SolutionStream.BatchBuildCommand(61842))
        Dim dlg3 As Integer = UncheckAspect.Items.Add(c.SolutionStream.BatchBuildCommand(36134))
        Dim dlg1_4 As Integer = UncheckAspect.Items.Add(c.SolutionStream.BatchBuildCommand(61873))
        Dim dlg5 As Integer = UncheckAspect.Items.Add(c.SolutionStream.BatchBuildCommand(36151))
        Dim dlg6 As Integer = UncheckAspect.Items.Add(c.SolutionStream.BatchBuildCommand(36228))
        UncheckAspect.Items.Add(c.SolutionStream.BatchBuildCommand(61920))
        ' Must be -1 before the SelectedIndex assignments below, so the first fill of ExitDialog
        ' picks the first free entry rather than a stale one.
        tempNumbering = -1

        ' Preselects a choice from typeobj, then refines it by the current group name. For typeobj
        ' 1, every outcome (5, 2 or 7) is one that keeps ClonePage enabled. Each change of index
        ' runs PrintAssistant again.
        If typeobj = 2 Then
            UncheckAspect.SelectedIndex = 5
        ElseIf typeobj = 1 Then
            UncheckAspect.SelectedIndex = 2
            Select Case c.NetworkToken.CurrentGroupName
                Case c.NetworkToken.c4(58)
                    UncheckAspect.SelectedIndex = 5
                Case c.NetworkToken.c4(52)
                    UncheckAspect.SelectedIndex = 2
                Case c.NetworkToken.c4(77)
                    UncheckAspect.SelectedIndex = 7
            End Select

        Else
            UncheckAspect.SelectedIndex = 0
            Select Case c.NetworkToken.CurrentGroupName
                Case c.NetworkToken.c4(25)
                    UncheckAspect.SelectedIndex = 0
                Case c.NetworkToken.c4(52)
                    UncheckAspect.SelectedIndex = 2
                Case c.NetworkToken.c4(58)
                    UncheckAspect.SelectedIndex = 5
                Case c.NetworkToken.c4(57)
                    UncheckAspect.SelectedIndex = 6
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Accepts CleanSymbol text only when it is all digits, at most 8 characters, not blank and no
    ''' more than 10000000. Otherwise it reverts to tempPrifix and shows a message. Example: "123"
    ''' is kept, while "12a" and "99999999" are rejected.
    ''' </summary>
    Private Sub SplitAspect(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
  Handles CleanSymbol.TextChanged
        Dim hellotren As Boolean = True
        For i As Integer = 0 To CleanSymbol.Text.Length - 1
            If Char.IsDigit(CleanSymbol.Text(i)) = False Then
                hellotren = False
                Exit For
            End If
        Next
        If hellotren = True Then
            If CleanSymbol.Text.Length > 8 Then
                hellotren = False
            End If
        End If
        If hellotren = True Then
            If CleanSymbol.Text.Trim = "" Then
                hellotren = False
            ElseIf Convert.ToInt32(CleanSymbol.Text) > 10000000 Then
                hellotren = False
            End If
        End If
        If hellotren = True Then
            tempPrifix = CleanSymbol.Text

        Else
            CleanSymbol.Text = tempPrifix
            MessageBox.Show(c.SolutionStream.BatchBuildCommand(61972) + c.MenuSettings.userData + _
            c.SolutionStream.BatchBuildCommand(62057), c.SolutionStream.BatchBuildCommand(62150))
        End If

    End Sub

    Private Sub CheckPath(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
Handles PrintAspect.CheckedChanged
        CleanSymbol.Enabled = PrintAspect.Checked
        GenerateClient.Enabled = PrintAspect.Checked
    End Sub

    ''' <summary>
    ''' Returns the sorted distinct values (GetNumbTable result minus 1) taken from members of the
    ''' group named in pathDisposed, keeping only members whose eighth list item contains userData.
    ''' It then appends max+1. When userData matches the BatchBuildCommand(8752) text, it also
    ''' appends a count of ids. With no matches, the list is empty.
    ''' </summary>
    Private Function BuildPage(ByVal userData As String, ByVal pathDisposed As String) As _
      List(Of Object)
        Dim PageId As New List(Of ObjectId)
        Dim DlgSet As New List(Of Object)
        Dim Filtersss As New List(Of Object)
        Dim tableValue As Integer
        FuncForGroup.IsGroup(pathDisposed)
        PageId = FuncForGroup.GetGroupSSet(pathDisposed)
        ' From here on, any failing statement is skipped rather than raising an error.
        On Error Resume Next
        Dim acadDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim acadCollection As Database = acadDoc.Database
        Using obTrans As Transaction = acadCollection.TransactionManager.StartTransaction()
            Dim getObject As Entity

            For tableValue = 0 To PageId.Count - 1
                getObject = obTrans.GetObject(PageId(tableValue), OpenMode.ForRead)
                DlgSet = c.StreamSet.BatchBuildCommand(c.SolutionStream.BatchBuildCommand(5611), PageId(tableValue))
                ' Members whose list has fewer than 8 items are ignored, since item 7 is read.
                If DlgSet.Count >= 8 Then
                    Select Case True
                        Case True
                            Dim DlgTypeSize As String = DlgSet(7)
                            If InStr(DlgTypeSize, userData) > 0 Then
                                Dim storagePath As Long = c.NetworkToken.CommonFunc.GetNumbTable(DlgTypeSize, userData) - 1
                                ' Duplicates are dropped, so each number appears once before
                                ' sorting.
                                If Not Filtersss.Contains(storagePath) Then
                                    Filtersss.Add(storagePath)
                                End If
                            End If
                    End Select
                End If
            Next
            If Filtersss.Count <> 0 Then


                Dim titleBinary() As Object = {}
                Dim DlgItem() As Object
                DlgItem = Filtersss.ToArray()
                ' Sorts the values in place through the array, then copies them back. Example:
                ' {3,1} becomes {1,3}, and the next step appends 4, giving {1,3,4}.
                c.NetworkToken.CommonFunc.SortOneArray(DlgItem, 0, Filtersss.Count - 1)
                Filtersss.Clear()
                Filtersss.AddRange(DlgItem)
                Filtersss.Add(Filtersss(DlgItem.Count - 1) + 1)
                If userData = c.SolutionStream.BatchBuildCommand(8752) Then
                    Dim anchorCollection As Integer
                    ' Builds an array of the selected object ids, then adds each group member id
                    ' not already present. Its length is the trailing total that PrintAssistant
                    ' shows after each entry.
                    For anchorCollection = 0 To c.NetworkToken.SelectedSet.Count - 1
                        Dim image As Entity
                        image = obTrans.GetObject(c.NetworkToken.SelectedSet(anchorCollection) _
                                        , OpenMode.ForRead)
                        If titleBinary.Length = 0 Then
                            ReDim titleBinary(0)
                        Else
                            ReDim Preserve titleBinary(titleBinary.Length)
                        End If
                        titleBinary(titleBinary.Length - 1) = image.ObjectId
                    Next

                    Dim tempXdata As Integer
                    For tempXdata = 0 To PageId.Count - 1
                        Dim valueCriteria As Entity
                        valueCriteria = obTrans.GetObject(PageId(tempXdata), OpenMode.ForRead)
                        Dim tempHandle As ObjectId = valueCriteria.ObjectId
                        If Not titleBinary.Contains(tempHandle) Then
                            If titleBinary.Length = 0 Then
                                ReDim titleBinary(0)
                            Else
                                ReDim Preserve titleBinary(titleBinary.Length)
                            End If
                            titleBinary(titleBinary.Length - 1) = tempHandle
                        End If

                    Next
                    Filtersss.Add(titleBinary.Length)

                End If
            End If

            BuildPage = Filtersss
            obTrans.Commit()
        End Using
    End Function
    ''' <summary>
    ''' Records the choice only while choice 0 or 1 is active, so PrintAssistant can restore it for
    ''' those two choices.
    ''' </summary>
    Private Sub DisableTreeNode(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
   Handles ExitDialog.SelectedIndexChanged
        If UncheckAspect.SelectedIndex = 0 Or UncheckAspect.SelectedIndex = 1 Then
            tempNumbering = ExitDialog.SelectedIndex
        End If
    End Sub
    ''' <summary>
    ''' FormatSelection drives both PrintAssistant's enabled state and CleanSymbol's. CheckPath
    ''' separately ties CleanSymbol and GenerateClient to PrintAspect, and whichever handler runs
    ''' last wins.
    ''' </summary>
    Private Sub LoadPath(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
    Handles FormatSelection.CheckedChanged
        PrintAspect.Enabled = FormatSelection.Checked
        CleanSymbol.Enabled = FormatSelection.Checked
    End Sub
    ''' <summary>
    ''' Wraps the pick in the object returned by c.DeviceEditor.BatchBuildCommand for this form,
    ''' which the Finally block disposes. The first picked id's list supplies item 21 to
    ''' SelectPackage.
    ''' </summary>
    Private Sub ClearDomain(ByVal userData As Object, ByVal pathDisposed As EventArgs) _
    Handles EnableAssembly.Click
        Dim acadDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim acadCollection As Database = acadDoc.Database
        Dim acadEditor As Editor = acadDoc.Editor
        Dim mum As EditorUserInteraction = c.DeviceEditor.BatchBuildCommand(Me)
        Try
            Dim tempObj As List(Of Object)
            Dim acadObjectId11 As New List(Of ObjectId)
            c.FileHelper.UncheckAspect(acadObjectId11)
            ' Exit Sub here leaves before Me.Show, although the Finally block still runs.
            If acadObjectId11.Count = 0 Then
                Exit Sub
            End If
            tempObj = c.StreamSet.BatchBuildCommand(c.SolutionStream.BatchBuildCommand(5611), acadObjectId11(0))
            SelectPackage.Text = tempObj(21)

        Finally
            If mum IsNot Nothing Then

                mum.Dispose()
            End If
        End Try
        Me.Show()
    End Sub
End Class
End Namespace
