' Builds a Windows Forms dialog whose constructor tests a condition through DatabaseStack, reads
' the members of a group named after the current layout, and loads values from those members into
' controls. Each member goes through the three-argument SearchAddin, and a value taken from xrecs
' is then searched for in four string arrays in turn. Each pass either appends the value or writes
' a fixed slot, depending on the search result and that array's own flag, and may also hand the
' value to a control. After the loop, fixed sets of looked-up strings are loaded into three more
' controls. If the DatabaseStack test still fails after a retry, the constructor returns before
' any group data is read.
Imports Teigha.DatabaseServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ActivatorStream
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers run before the constructor body, so the parameterless SearchAddin sees
    ''' this value; the constructor then overwrites it with a different lookup.
    ''' </summary>
    Public oiec As Boolean = DirectorySet.NavigateReference(138596) <> 0
    Public listFork As Boolean = DirectorySet.NavigateReference(138600) <> 0
    ''' <summary>
    ''' Starts as the default ObjectId value; the constructor never assigns it.
    ''' </summary>
    Public idcs As ObjectId = New ObjectId
#Region "nonWork"
    ''' <summary>
    ''' As with the other Boolean fields here, a nonzero lookup result becomes True and zero becomes
    ''' False.
    ''' </summary>
    Public minv As Boolean = DirectorySet.NavigateReference(138604) <> 0
#End Region
    Sub New()

        ' Runs first, before the DatabaseStack test, so it executes even when the constructor
        ' later exits early.
        SearchAddin()

        ' Reassigned after SearchAddin, so any change SearchAddin made to this field is replaced.
        oiec = DirectorySet.NavigateReference(138608) <> 0

        ' The four flags start False by default, and each one gates only its own array pass; they
        ' change only inside the ElseIf branches of the loop.
        Dim coutGroup As Boolean
        Dim coutGroup2 As Boolean
        Dim coutGroup3 As Boolean
        Dim coutGroup4 As Boolean
        ' A structure enumerator over the group members; the Finally block disposes it even if a
        ' pass throws.
        Dim xrecEnum As List(Of ObjectId).Enumerator

        Dim xrecLotsPart() As String
        Dim xrecParcel() As String
        Dim blkName() As String
        Dim nextXrec() As String
        Dim xrecLotsPrefix() As String
        Dim xrecs() As Object
        Dim xrecList() As Integer
        Dim foundGroup As Boolean
        Dim k As Long
        Dim msgResult As Object
        Dim selSet As ObjectId
        Dim AllXrecs As New List(Of ObjectId)

        ' Both arrays are cleared before the loop; they are then passed to the three-argument
        ' SearchAddin for every member, and the passes below index xrecs right after that call.
        xrecList = Nothing
        xrecs = Nothing

        DatabaseStack.CloseToolbox()
        ' When the test fails, a message is built by concatenating strings with
        ' DatabaseStack.pathPosition, and the button and icon kinds come from lookups cast to the
        ' MessageBox enums.
        If Not DatabaseStack.NavigateReference() Then
            msgResult = PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DeviceSite.NavigateReference(10626), DatabaseStack.pathPosition), DeviceSite.NavigateReference(10339))), DeviceSite.NavigateReference(11102), CType(DirectorySet.NavigateReference(138612), MessageBoxButtons), CType(DirectorySet.NavigateReference(138616), MessageBoxIcon))
            ' Unless the reply matches the looked-up DialogResult, the constructor returns here
            ' and the form keeps only the setup done so far.
            If Not EmulatorType.NavigateReference(msgResult, CType(DirectorySet.NavigateReference(138620), DialogResult), DirectorySet.NavigateReference(138624) <> 0) Then
                Exit Sub
            End If
            ' Using disposes the XmlFileDictionary dialog as soon as DomainResolver returns, on
            ' success or on an exception.
            Using indexDialog As New XmlFileDictionary()
                DomainResolver.NavigateReference(indexDialog)
            End Using
        End If
        ' The test is repeated after the dialog; if it still fails, the constructor returns before
        ' the layout name or any group member is read.
        If Not DatabaseStack.NavigateReference() Then
            Exit Sub
        End If

        ' The layout name comes from a late-bound call on AddinManager.ep. The argument array's
        ' size and its single filled slot both come from lookups, so any other slots stay Nothing.
        Dim layoutSource As Object = AddinManager.ep
        Dim curLayoutName As String
        Dim lookupArgs As Object() = New Object(DirectorySet.NavigateReference(138628) - 1) {}
        lookupArgs(DirectorySet.NavigateReference(138632)) = DirectorySet.NavigateReference(138636)
        curLayoutName = NodeConverter.NavigateReference(AddinContext.NavigateReference(layoutSource, lookupArgs, Nothing))
        ' AddGroup runs before GetGroupMembers, so the members are read after any group setup for
        ' this name. The empty list AllXrecs started with is replaced by the result.
        WindowFactory.AddGroup(curLayoutName)
        AllXrecs = WindowFactory.GetGroupMembers(curLayoutName)

        ' In VB the array bound is the upper index, so New String(n - 1) {} has n slots; for
        ' example, a lookup of 3 gives New String(2) {} with indexes 0 to 2.
        blkName = New String(DirectorySet.NavigateReference(138640) - 1) {}
        nextXrec = New String(DirectorySet.NavigateReference(138644) - 1) {}
        xrecParcel = New String(DirectorySet.NavigateReference(138648) - 1) {}
        ' The same call is made with an empty string again after all controls are loaded, and with
        ' each member's own value inside the loop.
        DeploymentStack.NavigateReference(UnregisterMenuItem(), "")
        xrecLotsPrefix = New String(DirectorySet.NavigateReference(138652) - 1) {}
        ' Five slots are set: four from DeviceSite strings and the last to an empty string.
        xrecLotsPrefix(DirectorySet.NavigateReference(138656)) = DeviceSite.NavigateReference(46087)
        xrecLotsPrefix(DirectorySet.NavigateReference(138660)) = DeviceSite.NavigateReference(46112)
        xrecLotsPrefix(DirectorySet.NavigateReference(138664)) = DeviceSite.NavigateReference(46137)
        xrecLotsPrefix(DirectorySet.NavigateReference(138668)) = DeviceSite.NavigateReference(46154)
        xrecLotsPrefix(DirectorySet.NavigateReference(138672)) = ""
        xrecLotsPart = New String(DirectorySet.NavigateReference(138676) - 1) {}
        ' This is foundGroup's starting value, which a later pass keeps if its search loop body
        ' never runs.
        foundGroup = DirectorySet.NavigateReference(138680) <> 0

        Try
            ' Each member's ObjectId is taken in list order and processed fully, through all four
            ' passes, before the next one.
            xrecEnum = EditorCollection.NavigateReference(AllXrecs)
            While VectorLayout.NavigateReference(xrecEnum)
                selSet = MemoryDesigner.NavigateReference(xrecEnum)
                SearchAddin(selSet, xrecList, xrecs)

                ' A linear search of blkName. A hit sets foundGroup to one looked-up value and
                ' stops the loop; each miss sets it to another. So after the loop, foundGroup
                ' reflects only whether a hit occurred. If the range is empty, foundGroup keeps
                ' the value left by the previous pass.
                For k = DirectorySet.NavigateReference(138684) To blkName.Length - DirectorySet.NavigateReference(138688) Step DirectorySet.NavigateReference(138708)
                    If EmulatorType.NavigateReference(blkName(CInt(k)), xrecs(DirectorySet.NavigateReference(138692)), DirectorySet.NavigateReference(138696) <> 0) Then
                        foundGroup = DirectorySet.NavigateReference(138700) <> 0
                        Exit For
                    End If
                    foundGroup = DirectorySet.NavigateReference(138704) <> 0
                Next
                ' And evaluates both sides, not short-circuiting. When this branch is taken, the
                ' value goes to the control returned by PublishBuilder, and BuilderService copies
                ' blkName into a longer array. For example, with both lookups equal to 1, a 2-slot
                ' array becomes 3 slots and index 2 receives the value.
                If foundGroup And coutGroup Then
                    ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(PublishBuilder()), ProcessOptions.NavigateReference(xrecs(DirectorySet.NavigateReference(138712))))
                    blkName = CType(BuilderService.NavigateReference(blkName, New String(blkName.Length + DirectorySet.NavigateReference(138716) - 1) {}), String())
                    blkName(blkName.Length - DirectorySet.NavigateReference(138720)) = NodeConverter.NavigateReference(xrecs(DirectorySet.NavigateReference(138724)))
                ElseIf blkName.Length = DirectorySet.NavigateReference(138728) And If(coutGroup, 1, 0) = DirectorySet.NavigateReference(138732) Then
                    ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(PublishBuilder()), ProcessOptions.NavigateReference(xrecs(DirectorySet.NavigateReference(138736))))
                    blkName(DirectorySet.NavigateReference(138740)) = NodeConverter.NavigateReference(xrecs(DirectorySet.NavigateReference(138744)))
                    coutGroup = DirectorySet.NavigateReference(138748) <> 0
                End If

                ' The same search-then-store pattern, applied to nextXrec, but neither branch
                ' passes the value to a control; it is only kept in the array.
                For k = DirectorySet.NavigateReference(138752) To nextXrec.Length - DirectorySet.NavigateReference(138756) Step DirectorySet.NavigateReference(138776)
                    If EmulatorType.NavigateReference(nextXrec(CInt(k)), xrecs(DirectorySet.NavigateReference(138760)), DirectorySet.NavigateReference(138764) <> 0) Then
                        foundGroup = DirectorySet.NavigateReference(138768) <> 0
                        Exit For
                    End If
                    foundGroup = DirectorySet.NavigateReference(138772) <> 0
                Next
                ' Because foundGroup was just recomputed by the nextXrec search, the result of the
                ' blkName search does not affect this decision.
                If foundGroup And coutGroup2 Then
                    nextXrec = CType(BuilderService.NavigateReference(nextXrec, New String(nextXrec.Length + DirectorySet.NavigateReference(138780) - 1) {}), String())
                    nextXrec(nextXrec.Length - DirectorySet.NavigateReference(138784)) = NodeConverter.NavigateReference(xrecs(DirectorySet.NavigateReference(138788)))
                ElseIf nextXrec.Length = DirectorySet.NavigateReference(138792) And If(coutGroup2, 1, 0) = DirectorySet.NavigateReference(138796) Then
                    nextXrec(DirectorySet.NavigateReference(138800)) = NodeConverter.NavigateReference(xrecs(DirectorySet.NavigateReference(138804)))
                    coutGroup2 = DirectorySet.NavigateReference(138808) <> 0
                End If

                ' The third pass, over xrecParcel. Both of its branches also hand the value to the
                ' control returned by ReduceSelection.
                For k = DirectorySet.NavigateReference(138812) To xrecParcel.Length - DirectorySet.NavigateReference(138816) Step DirectorySet.NavigateReference(138836)
                    If EmulatorType.NavigateReference(xrecParcel(CInt(k)), xrecs(DirectorySet.NavigateReference(138820)), DirectorySet.NavigateReference(138824) <> 0) Then
                        foundGroup = DirectorySet.NavigateReference(138828) <> 0
                        Exit For
                    End If
                    foundGroup = DirectorySet.NavigateReference(138832) <> 0
                Next
                If foundGroup And coutGroup3 Then
                    ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(ReduceSelection()), ProcessOptions.NavigateReference(xrecs(DirectorySet.NavigateReference(138840))))
                    xrecParcel = CType(BuilderService.NavigateReference(xrecParcel, New String(xrecParcel.Length + DirectorySet.NavigateReference(138844) - 1) {}), String())
                    xrecParcel(xrecParcel.Length - DirectorySet.NavigateReference(138848)) = NodeConverter.NavigateReference(xrecs(DirectorySet.NavigateReference(138852)))
                ElseIf xrecParcel.Length = DirectorySet.NavigateReference(138856) And If(coutGroup3, 1, 0) = DirectorySet.NavigateReference(138860) Then
                    ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(ReduceSelection()), ProcessOptions.NavigateReference(xrecs(DirectorySet.NavigateReference(138864))))
                    xrecParcel(DirectorySet.NavigateReference(138868)) = NodeConverter.NavigateReference(xrecs(DirectorySet.NavigateReference(138872)))
                    coutGroup3 = DirectorySet.NavigateReference(138876) <> 0
                End If

                ' Runs once per member, between the third and fourth passes, with a value from
                ' that member's xrecs, whatever the searches found.
                DeploymentStack.NavigateReference(UnregisterMenuItem(), NodeConverter.NavigateReference(xrecs(DirectorySet.NavigateReference(138880))))

                ' The fourth pass, over xrecLotsPart. Both of its branches also hand the value to
                ' the control returned by OrderFile.
                For k = DirectorySet.NavigateReference(138884) To xrecLotsPart.Length - DirectorySet.NavigateReference(138888) Step DirectorySet.NavigateReference(138908)
                    If EmulatorType.NavigateReference(xrecLotsPart(CInt(k)), xrecs(DirectorySet.NavigateReference(138892)), DirectorySet.NavigateReference(138896) <> 0) Then
                        foundGroup = DirectorySet.NavigateReference(138900) <> 0
                        Exit For
                    End If
                    foundGroup = DirectorySet.NavigateReference(138904) <> 0
                Next
                If foundGroup And coutGroup4 Then
                    ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(OrderFile()), ProcessOptions.NavigateReference(xrecs(DirectorySet.NavigateReference(138912))))
                    xrecLotsPart = CType(BuilderService.NavigateReference(xrecLotsPart, New String(xrecLotsPart.Length + DirectorySet.NavigateReference(138916) - 1) {}), String())
                    xrecLotsPart(xrecLotsPart.Length - DirectorySet.NavigateReference(138920)) = NodeConverter.NavigateReference(xrecs(DirectorySet.NavigateReference(138924)))
                ElseIf xrecLotsPart.Length = DirectorySet.NavigateReference(138928) And If(coutGroup4, 1, 0) = DirectorySet.NavigateReference(138932) Then
                    ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(OrderFile()), ProcessOptions.NavigateReference(xrecs(DirectorySet.NavigateReference(138936))))
                    xrecLotsPart(DirectorySet.NavigateReference(138940)) = NodeConverter.NavigateReference(xrecs(DirectorySet.NavigateReference(138944)))
                    coutGroup4 = DirectorySet.NavigateReference(138948) <> 0
                End If
            End While
        Finally
            ' Disposes the enumerator whether the loop ends normally or a pass throws.
            xrecEnum.Dispose()
        End Try

        ' Nine entries go to the DisposeEmulator control, the first an empty string. PaneManager
        ' then receives that control with a looked-up value.
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(DisposeEmulator()), "")
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(DisposeEmulator()), DeviceSite.NavigateReference(31927))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(DisposeEmulator()), DeviceSite.NavigateReference(32085))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(DisposeEmulator()), DeviceSite.NavigateReference(32162))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(DisposeEmulator()), DeviceSite.NavigateReference(32576))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(DisposeEmulator()), DeviceSite.NavigateReference(32665))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(DisposeEmulator()), DeviceSite.NavigateReference(32704))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(DisposeEmulator()), DeviceSite.NavigateReference(32743))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(DisposeEmulator()), DeviceSite.NavigateReference(9502))
        PaneManager.NavigateReference(DisposeEmulator(), DirectorySet.NavigateReference(138952))

        ' Eight entries go to the ChangeCondition control, using the same DeviceSite strings as
        ' the previous block but without the empty first entry.
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(ChangeCondition()), DeviceSite.NavigateReference(31927))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(ChangeCondition()), DeviceSite.NavigateReference(32085))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(ChangeCondition()), DeviceSite.NavigateReference(32162))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(ChangeCondition()), DeviceSite.NavigateReference(32576))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(ChangeCondition()), DeviceSite.NavigateReference(32665))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(ChangeCondition()), DeviceSite.NavigateReference(32704))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(ChangeCondition()), DeviceSite.NavigateReference(32743))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(ChangeCondition()), DeviceSite.NavigateReference(9502))
        ' The value is computed through DiskContext from the object AddinInfo returns for this
        ' control, minus a looked-up offset. It is evaluated after the eight entries above have
        ' been added.
        PaneManager.NavigateReference(ChangeCondition(), DiskContext.NavigateReference(AddinInfo.NavigateReference(ChangeCondition())) - DirectorySet.NavigateReference(138956))

        ' Six entries go to the ToggleAssistant control, the first an empty string.
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(ToggleAssistant()), "")
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(ToggleAssistant()), DeviceSite.NavigateReference(45948))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(ToggleAssistant()), DeviceSite.NavigateReference(46165))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(ToggleAssistant()), DeviceSite.NavigateReference(45955))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(ToggleAssistant()), DeviceSite.NavigateReference(45941))
        ConnectionAttribute.NavigateReference(AddinInfo.NavigateReference(ToggleAssistant()), DeviceSite.NavigateReference(45962))
        ' Repeats the empty-string call made before the loop, so the last member's value set
        ' inside the loop does not remain.
        DeploymentStack.NavigateReference(UnregisterMenuItem(), "")

    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Follows the standard designer pattern. The container is disposed only when disposing is
        ' True, not during finalization, and the base Dispose runs in Finally so the form's own
        ' resources are released even if the container throws.
        Try
            If disposing Then
                If Not (pathPosition Is Nothing) Then
                    pathPosition.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    ''' <summary>
    ''' The form's component container, disposed above. It is a different member from
    ''' DatabaseStack.pathPosition, which the constructor reads for its message text.
    ''' </summary>
    Private pathPosition As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to these controls. The constructor does
    ''' not refer to any of these fields by name.
    ''' </summary>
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

End Class
