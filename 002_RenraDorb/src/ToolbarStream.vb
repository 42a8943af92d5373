' Builds a window that lists drawing entries in a grid, lets the user tick some of them, and
' exports them as one XML document packed into a zip archive, optionally with a CMS signature for
' each stored entry. Load fills the certificate list from an X509 store and then fills the grid
' with the rows for `files` followed by the rows for `projects`. Every later lookup turns a grid
' row index into an item by testing it against `files.Count` and, past that count, subtracting it
' to index `projects`. Button1_Click validates the ticked rows, fills the XML by cloning template
' elements and then deleting the templates, and writes the archive. The shared `bBreak` flag lets
' WriteOutlinePoints stop the whole export from deep inside the outline loops. RefreshRows
' re-reads each item's values and rewrites its grid row.
Imports Ionic.Zip
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Pkcs
Imports Teigha.DatabaseServices

Partial Public Class ToolbarStream

    ''' <summary>
    ''' Decides the Boolean that btnSelect_Click writes into every row's checkbox. Each click that
    ''' passes the row-count test flips it, so consecutive clicks alternate between ticking and
    ''' clearing.
    ''' </summary>
    Dim bSelectFiles As Boolean = DirectorySet.NavigateReference(150044) <> 0
    ''' <summary>
    ''' Certificates shown in ListSertificates. Load and Button2_Click both fill the list by walking
    ''' this collection in order, so a list position equals a collection position. Button1_Click
    ''' relies on that to pick the signing certificate from the list selection.
    ''' </summary>
    Dim cert As X509Certificate2Collection = New X509Certificate2Collection()

    ''' <summary>
    ''' Items for the first block of grid rows. A row whose index is below this list's count maps to
    ''' the item at that same index.
    ''' </summary>
    Dim files As List(Of ConnectionService) = New List(Of ConnectionService)()
    ''' <summary>
    ''' Items for the rows after the `files` block. Row index minus `files.Count` gives the position
    ''' in this list.
    ''' </summary>
    Dim projects As List(Of ConnectionService) = New List(Of ConnectionService)()

    ''' <summary>
    ''' Abort flag for the export. Button1_Click resets it at the start of each run, and
    ''' WriteOutlinePoints sets it when a point fails its check. WriteOutline and Button1_Click test
    ''' it after every outline write and return as soon as it is set.
    ''' </summary>
    Dim bBreak As Boolean = DirectorySet.NavigateReference(150048) <> 0

    Public Sub New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Hands the form to AssemblyProvider. Load makes the same call when one of its start-up checks
    ''' fails.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        AssemblyProvider.NavigateReference(Me)
    End Sub

    ''' <summary>
    ''' Writes one computed Boolean into the checkbox column of every row. The value is
    ''' `bSelectFiles` compared with a looked-up number, so every row gets the same state.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click

        Dim cell As DataGridViewCheckBoxCell
        Dim row As DataGridViewRow

        For Each row In MethodList.NavigateReference(Me.dataGridView1)
            ' The column is chosen by a looked-up index. The CType cast throws
            ' InvalidCastException if that column does not hold checkbox cells.
            cell = CType(AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(148828)), DataGridViewCheckBoxCell)
            IconSettings.NavigateReference(cell, If(bSelectFiles, 1, 0) = DirectorySet.NavigateReference(148832))
        Next row

        ' The toggle and the button caption change happen only when the grid has more rows than
        ' the looked-up bound. With an empty grid nothing changes, and the next click writes the
        ' same value again.
        If SelectionQueue.NavigateReference(MethodList.NavigateReference(Me.dataGridView1)) > DirectorySet.NavigateReference(148836) Then

            ' Derives the next state from the current one, then picks one of two caption strings
            ' to match it.
            bSelectFiles = If(bSelectFiles, 1, 0) = DirectorySet.NavigateReference(148840)

            If Not bSelectFiles Then
                DatabaseManager.NavigateReference(Me.btnSelect, DeviceSite.NavigateReference(55754))
            Else
                DatabaseManager.NavigateReference(Me.btnSelect, DeviceSite.NavigateReference(56391))
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs the start-up checks, loads the certificates and then fills the grid. The checks that
    ''' call AssemblyProvider do not return, so execution goes on until the test before data
    ''' loading.
    ''' </summary>
    Private Sub ToolbarStream_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' First check. On failure a dialog built from AddinManager.ee is shown modally, and the
        ' form is handed to AssemblyProvider.
        If Not AddinManager.ee.NavigateReference() Then
            Dim result As DialogResult = DomainResolver.NavigateReference(AddinManager.ee.aae())
            AssemblyProvider.NavigateReference(Me)
        End If

        TextFileDesigner.NavigateReference(Me.lblProgress, "")

        Dim answer As Integer
        ' Second check. The message text joins three strings around DatabaseStack.pathPosition.
        ' One answer opens the XmlFileDictionary dialog, which the Using block disposes once it
        ' closes; any other answer hands the form to AssemblyProvider. Exceptions raised here are
        ' caught and ignored.
        If Not DatabaseStack.NavigateReference() Then
            Try
                answer = CInt(PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(DockingPaneHelper.NavigateReference(DockingPaneHelper.NavigateReference(DeviceSite.NavigateReference(10626), DatabaseStack.pathPosition), DeviceSite.NavigateReference(10339))), DeviceSite.NavigateReference(9280), CType(DirectorySet.NavigateReference(148844), MessageBoxButtons), CType(DirectorySet.NavigateReference(148848), MessageBoxIcon)))
                If answer = DirectorySet.NavigateReference(148852) Then
                    Using registerDialog As New XmlFileDictionary()
                        Dim registerResult As DialogResult = DomainResolver.NavigateReference(registerDialog)
                    End Using
                Else
                    AssemblyProvider.NavigateReference(Me)
                End If
            Catch ex As System.Exception
            End Try
        End If

        AddinManager.acd()

        ' Repeats the check after the register dialog may have run, so a successful registration
        ' lets loading go on.
        If Not DatabaseStack.NavigateReference() Then
            AssemblyProvider.NavigateReference(Me)
        End If

        Try
            ' Store name, location and open flags all come from looked-up numbers cast to the X509
            ' enums.
            Dim store As X509Store = ProcessProvider.NavigateReference(CType(DirectorySet.NavigateReference(148856), StoreName), CType(DirectorySet.NavigateReference(148860), StoreLocation))
            FormStream.NavigateReference(store, CType(DirectorySet.NavigateReference(148864), OpenFlags))

            Try
                cert = ResourceQueue.NavigateReference(store)
                ' The checkbox state depends on whether the store yielded more certificates than a
                ' looked-up bound.
                If ActivityResolver.NavigateReference(cert) > DirectorySet.NavigateReference(148868) Then
                    ViewProvider.NavigateReference(Me.CheckBox1, DirectorySet.NavigateReference(148872) <> 0)
                Else
                    ViewProvider.NavigateReference(Me.CheckBox1, DirectorySet.NavigateReference(148876) <> 0)
                End If

                ' Отображаем сертификаты в ListBox
                For Each certificate As X509Certificate2 In cert
                    ' The display text is assembled from four values read from the certificate,
                    ' two of them passed through Action first.
                    Dim certificateName As String = BuilderManager.NavigateReference(AssemblyFactory.NavigateReference(certificate), PartitionLayout.NavigateReference(certificate), Action.NavigateReference(PaneList.NavigateReference(certificate)), Action.NavigateReference(FormCollection.NavigateReference(certificate)))
                    Dim index As Integer = RegistryService.NavigateReference(DriveScope.NavigateReference(Me.ListSertificates), certificateName)
                Next

                ' Sets the initial list selection by a looked-up index.
                FileTable.NavigateReference(Me.ListSertificates, DirectorySet.NavigateReference(148880))
            Catch ex As System.Exception
                ' If reading the store or filling the list throws, the checkbox is set to a
                ' looked-up state instead.
                ViewProvider.NavigateReference(Me.CheckBox1, DirectorySet.NavigateReference(148884) <> 0)
            Finally
                ' Closes the store whether or not reading it failed.
                store.Close()
            End Try

        Catch ex As Teigha.Runtime.Exception
            Dim res As DialogResult = PaneInvoker.NavigateReference(FunctionEventArgs.NavigateReference(ex))
        End Try

        ' Stops before loading any data when the licence-style check still fails after the dialogs
        ' above.
        If Not DatabaseStack.NavigateReference() Then Exit Sub

        TextFileDesigner.NavigateReference(Me.lblProgress, DeviceSite.NavigateReference(56410))
        AddinManager.acd()

        ' Builds an argument array of looked-up size with one slot filled and passes it, with
        ' AddinManager.ep, to AddinContext. The text of that result, together with a prefix
        ' string, goes to ExtractActivator, whose list becomes `files`.
        Dim arguments As Object() = New Object(DirectorySet.NavigateReference(148888) - 1) {}
        arguments(DirectorySet.NavigateReference(148892)) = DirectorySet.NavigateReference(148896)
        Me.files = Me.ExtractActivator(DeviceSite.NavigateReference(8761), SolutionScope.CloseToolbox(AddinContext.NavigateReference(AddinManager.ep, arguments, Nothing)))

        ' The bar's range is set from `files.Count`, so each loop pass below advances it by one
        ' step.
        DatabaseSet.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(148900) <> 0)
        DeviceQueue.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(148904))
        IconSite.NavigateReference(Me.progressBar1, BuilderLoader.NavigateReference(files))
        XmlFileStream.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(148908))

        Dim cell As DataGridViewCell
        Dim count As Integer

        ' Each item gets a new row appended to the grid. That row is reached as the last row, by
        ' row count minus an offset, so rows are created in the same order as `files`. The index
        ' mapping used elsewhere depends on that order.
        For Each item As ConnectionService In files
            XmlFileStream.NavigateReference(Me.progressBar1, DriveSite.NavigateReference(Me.progressBar1) + DirectorySet.NavigateReference(148912))
            AddinManager.acd()
            Dim newIndex As Integer = PageInvoker.NavigateReference(MethodList.NavigateReference(Me.dataGridView1))
            item.EntityIds = ActionSite.NavigateReference(item.EntityIds)
            Dim row As DataGridViewRow = TemplateDictionary.NavigateReference(MethodList.NavigateReference(Me.dataGridView1), SelectionQueue.NavigateReference(MethodList.NavigateReference(Me.dataGridView1)) - DirectorySet.NavigateReference(148916))
            Dim checkCell As DataGridViewCheckBoxCell = CType(AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(148920)), DataGridViewCheckBoxCell)
            ' The key column for `files` rows carries the same prefix string passed to
            ' ExtractActivator. Rows for `projects` show the key without it.
            IconSettings.NavigateReference(AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(148924)), MenuType.NavigateReference(DeviceSite.NavigateReference(8761), SolutionScope.CloseToolbox(item.Key)))
            ' An invalid item keeps its checkbox as it was and gets a suffix appended to one of
            ' its cells. A valid item has its checkbox set to a looked-up state.
            If Not item.IsValid Then
                cell = AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(148928))
                IconSettings.NavigateReference(cell, RegistryEventArgs.NavigateReference(EditorResolver.NavigateReference(cell), DeviceSite.NavigateReference(56475)))
            Else
                IconSettings.NavigateReference(checkCell, DirectorySet.NavigateReference(148932) <> 0)
            End If
            Dim countCell As DataGridViewCell = AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(148936))
            count = Server.NavigateReference(item.EntityIds)
            IconSettings.NavigateReference(countCell, ContextScope.NavigateReference(count))
            IconSettings.NavigateReference(AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(148940)), item.Number)
            IconSettings.NavigateReference(AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(148944)), DeviceSite.NavigateReference(40016))
        Next

        ' Second pass, for `projects`. It uses the same argument pattern, and PublishForm supplies
        ' the list.
        TextFileDesigner.NavigateReference(Me.lblProgress, DeviceSite.NavigateReference(56514))
        AddinManager.acd()

        arguments = New Object(DirectorySet.NavigateReference(148948) - 1) {}
        arguments(DirectorySet.NavigateReference(148952)) = DirectorySet.NavigateReference(148956)
        Me.projects = Me.PublishForm(DeviceSite.NavigateReference(8761), SolutionScope.CloseToolbox(AddinContext.NavigateReference(AddinManager.ep, arguments, Nothing)))

        DeviceQueue.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(148960))
        IconSite.NavigateReference(Me.progressBar1, BuilderLoader.NavigateReference(projects))
        XmlFileStream.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(148964))

        ' Project rows are appended after every file row, so row index `files.Count + i` holds
        ' `projects(i)`.
        For Each project As ConnectionService In projects
            Dim newIndex As Integer = PageInvoker.NavigateReference(MethodList.NavigateReference(Me.dataGridView1))
            XmlFileStream.NavigateReference(Me.progressBar1, DriveSite.NavigateReference(Me.progressBar1) + DirectorySet.NavigateReference(148968))
            AddinManager.acd()
            project.EntityIds = ActionSite.NavigateReference(project.EntityIds)
            Dim row As DataGridViewRow = TemplateDictionary.NavigateReference(MethodList.NavigateReference(Me.dataGridView1), SelectionQueue.NavigateReference(MethodList.NavigateReference(Me.dataGridView1)) - DirectorySet.NavigateReference(148972))
            Dim checkCell As DataGridViewCheckBoxCell = CType(AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(148976)), DataGridViewCheckBoxCell)
            IconSettings.NavigateReference(AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(148980)), SolutionScope.CloseToolbox(project.Key))
            If Not project.IsValid Then
                cell = AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(148984))
                IconSettings.NavigateReference(cell, RegistryEventArgs.NavigateReference(EditorResolver.NavigateReference(cell), DeviceSite.NavigateReference(56475)))
            Else
                IconSettings.NavigateReference(checkCell, DirectorySet.NavigateReference(148988) <> 0)
            End If
            Dim countCell As DataGridViewCell = AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(148992))
            count = Server.NavigateReference(project.EntityIds)
            IconSettings.NavigateReference(countCell, ContextScope.NavigateReference(count))
            IconSettings.NavigateReference(AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(148996)), project.Number)
            IconSettings.NavigateReference(AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(149000)), DeviceSite.NavigateReference(40016))
        Next

        ' Clears the progress text and resets the bar after both passes.
        TextFileDesigner.NavigateReference(Me.lblProgress, "")
        DatabaseSet.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(149004) <> 0)
        XmlFileStream.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(149008))
    End Sub

    ''' <summary>
    ''' Starts from a looked-up Boolean and runs eight tests without returning early. The first two
    ''' compare the counts of the containerSet and eu collections; the other six compare settings
    ''' values with the empty string. Each matching test overwrites the result, so the last test
    ''' that matches decides it, or the initial value stands when none match.
    ''' </summary>
    Private Function CheckSettings() As Boolean
        Dim result As Boolean = DirectorySet.NavigateReference(149168) <> 0
        If MenuItemInvoker.NavigateReference(ActivityFactory.pathPosition.containerSet) = DirectorySet.NavigateReference(149172) Then
            result = DirectorySet.NavigateReference(149176) <> 0
        End If
        If MenuItemInvoker.NavigateReference(ActivityFactory.pathPosition.eu) = DirectorySet.NavigateReference(149180) Then
            result = DirectorySet.NavigateReference(149184) <> 0
        End If
        ' Each settings value is read from pathPosition.pathPosition by a key string. It then
        ' passes through OptionsSettings and DirectoryHelper before the comparison with the empty
        ' string.
        If EmulatorSite.NavigateReference(DirectoryHelper.NavigateReference(OptionsSettings.NavigateReference(ControlAttribute.NavigateReference(ActivityFactory.pathPosition.pathPosition, DeviceSite.NavigateReference(10134)))), "", DirectorySet.NavigateReference(149188) <> 0) = DirectorySet.NavigateReference(149192) Then
            result = DirectorySet.NavigateReference(149196) <> 0
        End If
        If EmulatorSite.NavigateReference(DirectoryHelper.NavigateReference(OptionsSettings.NavigateReference(ControlAttribute.NavigateReference(ActivityFactory.pathPosition.pathPosition, DeviceSite.NavigateReference(10018)))), "", DirectorySet.NavigateReference(149200) <> 0) = DirectorySet.NavigateReference(149204) Then
            result = DirectorySet.NavigateReference(149208) <> 0
        End If
        If EmulatorSite.NavigateReference(DirectoryHelper.NavigateReference(OptionsSettings.NavigateReference(ControlAttribute.NavigateReference(ActivityFactory.pathPosition.pathPosition, DeviceSite.NavigateReference(10033)))), "", DirectorySet.NavigateReference(149212) <> 0) = DirectorySet.NavigateReference(149216) Then
            result = DirectorySet.NavigateReference(149220) <> 0
        End If
        If EmulatorSite.NavigateReference(DirectoryHelper.NavigateReference(OptionsSettings.NavigateReference(ControlAttribute.NavigateReference(ActivityFactory.pathPosition.pathPosition, DeviceSite.NavigateReference(10052)))), "", DirectorySet.NavigateReference(149224) <> 0) = DirectorySet.NavigateReference(149228) Then
            result = DirectorySet.NavigateReference(149232) <> 0
        End If
        If EmulatorSite.NavigateReference(DirectoryHelper.NavigateReference(OptionsSettings.NavigateReference(ControlAttribute.NavigateReference(ActivityFactory.pathPosition.pathPosition, DeviceSite.NavigateReference(10088)))), "", DirectorySet.NavigateReference(149236) <> 0) = DirectorySet.NavigateReference(149240) Then
            result = DirectorySet.NavigateReference(149244) <> 0
        End If
        If EmulatorSite.NavigateReference(DirectoryHelper.NavigateReference(OptionsSettings.NavigateReference(ControlAttribute.NavigateReference(ActivityFactory.pathPosition.pathPosition, DeviceSite.NavigateReference(10113)))), "", DirectorySet.NavigateReference(149248) <> 0) = DirectorySet.NavigateReference(149252) Then
            result = DirectorySet.NavigateReference(149256) <> 0
        End If
        Return result
    End Function

    ''' <summary>
    ''' Checks that the object's value list has the fields the export reads. Button1_Click uses it
    ''' to pick the first entity with usable values, and RefreshRows uses it to recompute IsValid.
    ''' </summary>
    Private Function CheckParameters(ByVal values As List(Of Object)) As Boolean

        ' Returns before any indexing when the list is shorter than the looked-up minimum, which
        ' keeps the fixed positions read below within range.
        If File.NavigateReference(values) < DirectorySet.NavigateReference(149260) Then Return DirectorySet.NavigateReference(149264) <> 0

        Dim isFlag As Boolean
        Dim index As Integer = DirectorySet.NavigateReference(149268)
        ' A Do…Loop While runs its body at least once, so the start position is always tested.
        ' Each position up to the inclusive bound is turned into text and compared with the empty
        ' string, and a match returns at once.
        Do
            Dim value As String = SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(values, index))
            If EmulatorSite.NavigateReference(DirectoryHelper.NavigateReference(value), "", DirectorySet.NavigateReference(149272) <> 0) = DirectorySet.NavigateReference(149276) Then Return DirectorySet.NavigateReference(149280) <> 0
            index = index + DirectorySet.NavigateReference(149284)
        Loop While index <= DirectorySet.NavigateReference(149288)

        ' The Boolean at one position chooses which fields must be present, the same split
        ' Button1_Click uses when it writes either the value element or the params element.
        isFlag = IconAttribute.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(149292)))
        If isFlag Then
            ' Uses `Or`, so both comparisons are evaluated even when the first already matches.
            If EmulatorSite.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(149296))), "", DirectorySet.NavigateReference(149300) <> 0) = DirectorySet.NavigateReference(149304) Then Return DirectorySet.NavigateReference(149308) <> 0
        ElseIf EmulatorSite.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(149312))), "", DirectorySet.NavigateReference(149316) <> 0) = DirectorySet.NavigateReference(149320) Or EmulatorSite.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(149324))), "", DirectorySet.NavigateReference(149328) <> 0) = DirectorySet.NavigateReference(149332) Then
            Return DirectorySet.NavigateReference(149336) <> 0
        End If

        ' Last test: the value at one position, converted by ProcessOptions, must pass
        ' DatabaseDictionary.PublishBuilder.
        If Not DatabaseDictionary.PublishBuilder(ProcessOptions.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(149340)))) Then Return DirectorySet.NavigateReference(149344) <> 0

        Return DirectorySet.NavigateReference(149348) <> 0
    End Function

    ''' <summary>
    ''' Linear search for the first item whose Key matches `key` under EmulatorType's comparison. It
    ''' returns that position, or a looked-up value when nothing matches, which includes an empty
    ''' list.
    ''' </summary>
    Private Function FindIndex(ByVal list As List(Of ConnectionService), ByVal key As Object) As Integer
        Dim start As Integer = DirectorySet.NavigateReference(149524)
        For index As Integer = start To BuilderLoader.NavigateReference(list) - DirectorySet.NavigateReference(149528) Step DirectorySet.NavigateReference(149536)
            If EmulatorType.NavigateReference(ToolbarEditor.NavigateReference(list, index).Key, key, DirectorySet.NavigateReference(149532) <> 0) Then Return index
        Next
        Return DirectorySet.NavigateReference(149540)
    End Function

    ''' <summary>
    ''' Export handler. The inner Try shows the message of any exception. The outer Finally clears
    ''' the progress label and bar on every exit, including each early Return below.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim certificate As X509Certificate2 = Nothing
        Dim values As List(Of Object) = Nothing

        Try
            Try
                ' Resets the abort flag so that an earlier aborted run does not stop this one at
                ' once.
                bBreak = DirectorySet.NavigateReference(149544) <> 0
                Dim selected As List(Of ConnectionService) = PathAttribute.NavigateReference()

                ' Collects the ticked rows through the `files`/`projects` index mapping. A single
                ' invalid ticked item shows a message and ends the export before anything is
                ' written.
                For Each row As DataGridViewRow In MethodList.NavigateReference(Me.dataGridView1)
                    Dim checkCell As DataGridViewCheckBoxCell = CType(AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(149548)), DataGridViewCheckBoxCell)
                    If IconAttribute.NavigateReference(EditorResolver.NavigateReference(checkCell)) Then
                        Dim item As ConnectionService
                        If BuilderLoader.NavigateReference(files) > MemoryEditor.NavigateReference(row) Then
                            item = ToolbarEditor.NavigateReference(files, MemoryEditor.NavigateReference(row))
                        Else
                            item = ToolbarEditor.NavigateReference(projects, MemoryEditor.NavigateReference(row) - BuilderLoader.NavigateReference(files))
                        End If
                        If Not item.IsValid Then
                            Dim res As DialogResult = PaneInvoker.NavigateReference(DeviceSite.NavigateReference(56579))
                            Return
                        End If
                        DatabaseEventArgs.NavigateReference(selected, item)
                    End If
                Next

                ' Nothing ticked ends the handler quietly, and the Finally block still resets the
                ' progress display.
                If BuilderLoader.NavigateReference(selected) = DirectorySet.NavigateReference(149552) Then Return

                ' Every path in containerSet has to pass XmlFileInvoker before any output is
                ' produced. These same paths are later listed in the XML and stored in the
                ' archive.
                For Each fileName As String In ActivityFactory.pathPosition.containerSet
                    If Not XmlFileInvoker.NavigateReference(fileName) Then
                        Dim res As DialogResult = PaneInvoker.NavigateReference(DeviceSite.NavigateReference(56686))
                        Return
                    End If
                Next

                ' Only the low byte of the looked-up number counts. For example 256 And &HFF is 0,
                ' giving False, while 257 gives True.
                Dim signFiles As Boolean = (DirectorySet.NavigateReference(149556) And &HFF) <> 0
                If TreeNodeEditor.NavigateReference(Me.CheckBox1) Then
                    signFiles = (DirectorySet.NavigateReference(149560) And &HFF) <> 0
                    ' Takes the certificate from `cert` at the position selected in
                    ' ListSertificates. This works because the list was filled in collection
                    ' order.
                    certificate = NodeStream.NavigateReference(cert, ProjectQueue.NavigateReference(Me.ListSertificates))
                    ' Three checks follow, each on a value read from the certificate. Any failing
                    ' check resets signFiles and asks the user; one answer ends the export, and
                    ' otherwise the export goes on with the reset signFiles value.
                    If Not LineProvider.NavigateReference(certificate) Then
                        signFiles = (DirectorySet.NavigateReference(149564) And &HFF) <> 0
                        Dim answer As DialogResult = PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(DeviceSite.NavigateReference(56755), DatabaseStack.pathPosition), DeviceSite.NavigateReference(56832))), DeviceSite.NavigateReference(56899), CType(DirectorySet.NavigateReference(149568), MessageBoxButtons), CType(DirectorySet.NavigateReference(149572), MessageBoxIcon))
                        If CInt(answer) = DirectorySet.NavigateReference(149576) Then Return
                    End If
                    ' DialogCollection compares a value taken from the certificate with the value
                    ' from DialogInfo, and the sign of the result decides whether the warning
                    ' appears.
                    If DialogCollection.NavigateReference(QueueLayout.NavigateReference(certificate), DialogInfo.NavigateReference()) > DirectorySet.NavigateReference(149580) Then
                        signFiles = (DirectorySet.NavigateReference(149584) And &HFF) <> 0
                        Dim answer As DialogResult = PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(DeviceSite.NavigateReference(56928), DatabaseStack.pathPosition), DeviceSite.NavigateReference(56832))), DeviceSite.NavigateReference(56899), CType(DirectorySet.NavigateReference(149588), MessageBoxButtons), CType(DirectorySet.NavigateReference(149592), MessageBoxIcon))
                        If CInt(answer) = DirectorySet.NavigateReference(149596) Then Return
                    End If
                    If DialogCollection.NavigateReference(SymbolEventArgs.NavigateReference(certificate), DialogInfo.NavigateReference()) < DirectorySet.NavigateReference(149600) Then
                        signFiles = (DirectorySet.NavigateReference(149604) And &HFF) <> 0
                        Dim answer As DialogResult = PluginEventArgs.NavigateReference(NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(DeviceSite.NavigateReference(57015), DatabaseStack.pathPosition), DeviceSite.NavigateReference(56832))), DeviceSite.NavigateReference(56899), CType(DirectorySet.NavigateReference(149608), MessageBoxButtons), CType(DirectorySet.NavigateReference(149612), MessageBoxIcon))
                        If CInt(answer) = DirectorySet.NavigateReference(149616) Then Return
                    End If
                End If

                ' One stamp string ties the run together. It names the save-dialog default, the
                ' header attribute, the XML document entry and its signature entry, and every
                ' archived file entry.
                Dim stamp As String = TemplateStack.NavigateReference().ToString()
                PartitionResolver.NavigateReference(Me.SaveFileDialog1, DeviceSite.NavigateReference(46060))
                DeploymentProvider.NavigateReference(Me.SaveFileDialog1, MenuType.NavigateReference(DeviceSite.NavigateReference(57084), stamp))

                ' The export continues only when the dialog result equals the looked-up value.
                ' Otherwise control falls to the Finally block.
                If CInt(OptionsInfo.NavigateReference(Me.SaveFileDialog1)) = DirectorySet.NavigateReference(149620) Then
                    TextFileDesigner.NavigateReference(Me.lblProgress, DeviceSite.NavigateReference(57113))
                    AddinManager.acd()

                    Dim drawingPath As String = ControlAttribute.NavigateReference(ActivityFactory.pathPosition.pathPosition, DeviceSite.NavigateReference(10113))
                    ' The document comes from StreamConverter.XmlCreate. The named elements found
                    ' on its root below are filled in place, or used as templates that are cloned
                    ' once per item and then deleted.
                    Dim document As XDocument = WindowQueue.NavigateReference(StreamConverter.XmlCreate)

                    Dim headerElement As XElement = XmlFileScope.NavigateReference(StreamOptions.NavigateReference(document), DeviceSite.NavigateReference(57166))
                    StubManager.NavigateReference(DialogStream.NavigateReference(headerElement, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(57189))), stamp)

                    Dim drawingElement As XElement = XmlFileScope.NavigateReference(StreamOptions.NavigateReference(document), DeviceSite.NavigateReference(57198))
                    StubManager.NavigateReference(DialogStream.NavigateReference(drawingElement, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(57229))), ControlAttribute.NavigateReference(ActivityFactory.pathPosition.pathPosition, DeviceSite.NavigateReference(10134)))

                    Dim settingsElement As XElement = XmlFileScope.NavigateReference(StreamOptions.NavigateReference(document), DeviceSite.NavigateReference(57256))
                    ' Three settings values are written into child elements of the settings
                    ' element under separate names.
                    DomainToken.NavigateReference(DialogProvider.NavigateReference(settingsElement, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(3286))), ControlAttribute.NavigateReference(ActivityFactory.pathPosition.pathPosition, DeviceSite.NavigateReference(10018)))
                    DomainToken.NavigateReference(DialogProvider.NavigateReference(settingsElement, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(21762))), ControlAttribute.NavigateReference(ActivityFactory.pathPosition.pathPosition, DeviceSite.NavigateReference(10033)))
                    DomainToken.NavigateReference(DialogProvider.NavigateReference(settingsElement, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(57277))), ControlAttribute.NavigateReference(ActivityFactory.pathPosition.pathPosition, DeviceSite.NavigateReference(10052)))

                    ' List pattern: one new element is made from the template per eu value and
                    ' appended to the list element. The template is then removed so that it does
                    ' not appear in the output.
                    Dim listElement As XElement = XmlFileScope.NavigateReference(settingsElement, DeviceSite.NavigateReference(57286))
                    Dim listTemplate As XElement = XmlFileScope.NavigateReference(listElement, DeviceSite.NavigateReference(57313))
                    For Each listValue As String In ActivityFactory.pathPosition.eu
                        Dim newListElement As XElement = ConditionEventArgs.NavigateReference(listTemplate)
                        DomainToken.NavigateReference(newListElement, listValue)
                        ComponentDictionary.NavigateReference(listElement, newListElement)
                    Next
                    FunctionService.NavigateReference(listTemplate)

                    Dim sourceElement As XElement = XmlFileScope.NavigateReference(StreamOptions.NavigateReference(document), DeviceSite.NavigateReference(57338))
                    Dim sourceItem As XElement = XmlFileScope.NavigateReference(sourceElement, DeviceSite.NavigateReference(57369))
                    StubManager.NavigateReference(DialogStream.NavigateReference(sourceItem, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(3286))), ControlAttribute.NavigateReference(ActivityFactory.pathPosition.pathPosition, DeviceSite.NavigateReference(10088)))
                    ' The source item records both a settings value and drawingPath, the path
                    ' WriteOutline also writes onto every outline.
                    StubManager.NavigateReference(DialogStream.NavigateReference(sourceItem, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(57398))), drawingPath)

                    Dim filesElement As XElement = XmlFileScope.NavigateReference(StreamOptions.NavigateReference(document), DeviceSite.NavigateReference(57409))
                    Dim fileTemplate As XElement = XmlFileScope.NavigateReference(filesElement, DeviceSite.NavigateReference(57456))
                    For pathIndex As Integer = DirectorySet.NavigateReference(149624) To MenuItemInvoker.NavigateReference(ActivityFactory.pathPosition.containerSet) - DirectorySet.NavigateReference(149628) Step DirectorySet.NavigateReference(149632)
                        Dim newFileElement As XElement = ConditionEventArgs.NavigateReference(fileTemplate)
                        StubManager.NavigateReference(DialogStream.NavigateReference(newFileElement, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(3286))), EditorContext.NavigateReference(stamp, DatabaseFactory.NavigateReference(TemplateLoader.NavigateReference(ActivityFactory.pathPosition.containerSet, pathIndex))))
                        ComponentDictionary.NavigateReference(filesElement, newFileElement)
                    Next
                    FunctionService.NavigateReference(fileTemplate)

                    Dim objectsElement As XElement = XmlFileScope.NavigateReference(StreamOptions.NavigateReference(document), DeviceSite.NavigateReference(57483))
                    Dim objectTemplate As XElement = XmlFileScope.NavigateReference(objectsElement, DeviceSite.NavigateReference(57508))

                    Dim arguments As Object() = New Object(DirectorySet.NavigateReference(149636) - 1) {}
                    arguments(DirectorySet.NavigateReference(149640)) = DirectorySet.NavigateReference(149644)
                    ' The settings path comes from AddinContext with its own argument array, the
                    ' same way the lists were built in Load.
                    Dim settingsPath As String = NodeConverter.NavigateReference(AddinContext.NavigateReference(AddinManager.ep, arguments, Nothing))
                    Dim exists As Boolean = WindowFactory.AddGroup(settingsPath)

                    TextFileDesigner.NavigateReference(Me.lblProgress, DeviceSite.NavigateReference(56033))
                    AddinManager.acd()
                    ' Outlines are loaded once from that path and shared by every selected item in
                    ' the loop below.
                    Dim outlines As List(Of ConfigStream) = DirectoryInvoker.NavigateReference(CObj(settingsPath), DirectorySet.NavigateReference(149648) <> 0)

                    TextFileDesigner.NavigateReference(Me.lblProgress, DeviceSite.NavigateReference(57531))
                    DatabaseSet.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(149652) <> 0)
                    DeviceQueue.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(149656))
                    ' The progress range now follows the number of selected items, one step per
                    ' item.
                    IconSite.NavigateReference(Me.progressBar1, BuilderLoader.NavigateReference(selected))
                    XmlFileStream.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(149660))

                    For Each item As ConnectionService In selected
                        XmlFileStream.NavigateReference(Me.progressBar1, DriveSite.NavigateReference(Me.progressBar1) + DirectorySet.NavigateReference(149664))
                        AddinManager.acd()

                        ' Picks the first entity of the item whose values pass CheckParameters. If
                        ' none passes, `values` stays Nothing, and the export stops with the same
                        ' message used for invalid rows, leaving no archive behind.
                        values = Nothing
                        For Each id As ObjectId In item.EntityIds
                            values = ActivityFactory.pathPosition.acg(id)
                            If CheckParameters(values) Then Exit For
                            values = Nothing
                        Next
                        If values Is Nothing Then
                            PaneInvoker.NavigateReference(DeviceSite.NavigateReference(56579))
                            Return
                        End If

                        Dim objectElement As XElement = ConditionEventArgs.NavigateReference(objectTemplate)
                        ' The object name is derived from one value and reused as the prefix of
                        ' every outline name below.
                        Dim objectName As String = ActivityFactory.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(149668))))
                        StubManager.NavigateReference(DialogStream.NavigateReference(objectElement, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(21775))), objectName)
                        DomainToken.NavigateReference(DialogProvider.NavigateReference(objectElement, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(21796))), NodeConverter.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(149672))))
                        Dim sizeElement As XElement = XmlFileScope.NavigateReference(objectElement, DeviceSite.NavigateReference(57622))
                        DomainToken.NavigateReference(DialogProvider.NavigateReference(sizeElement, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(9838))), NodeConverter.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(149676))))
                        DomainToken.NavigateReference(DialogProvider.NavigateReference(objectElement, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(57635))), NodeConverter.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(149680))))
                        Dim typeElement As XElement = XmlFileScope.NavigateReference(objectElement, DeviceSite.NavigateReference(57644))
                        ' The type attribute goes through TranslateCode, which returns an empty
                        ' string when its dialog path is taken.
                        StubManager.NavigateReference(DialogStream.NavigateReference(typeElement, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(57665))), TranslateCode(NodeConverter.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(149684)))))

                        Dim flagValue As Object = ProcessOptions.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(149688)))
                        Dim paramsElement As XElement = XmlFileScope.NavigateReference(objectElement, DeviceSite.NavigateReference(57682))
                        Dim valueElement As XElement = XmlFileScope.NavigateReference(objectElement, DeviceSite.NavigateReference(57717))
                        ' The flag keeps exactly one of two children. When True, the params
                        ' element is removed and the value element gets one attribute; when False,
                        ' the value element is removed and params gets two values. These mirror
                        ' the two branches of CheckParameters.
                        If IconAttribute.NavigateReference(flagValue) Then
                            FunctionService.NavigateReference(paramsElement)
                            StubManager.NavigateReference(DialogStream.NavigateReference(valueElement, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(57744))), NodeConverter.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(149692))))
                        Else
                            FunctionService.NavigateReference(valueElement)
                            DomainToken.NavigateReference(DialogProvider.NavigateReference(paramsElement, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(57755))), NodeConverter.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(149696))))
                            DomainToken.NavigateReference(DialogProvider.NavigateReference(paramsElement, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(57782))), NodeConverter.NavigateReference(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(149700))))
                        End If

                        Dim valuesElement As XElement = XmlFileScope.NavigateReference(objectElement, DeviceSite.NavigateReference(7179))
                        Dim valueTemplate As XElement = XmlFileScope.NavigateReference(valuesElement, DeviceSite.NavigateReference(7226))
                        ' Copies every value from a looked-up start position to the end of the
                        ' list, one cloned element each. When the list length equals a looked-up
                        ' number, the whole values element is removed after the template.
                        For valueIndex As Integer = DirectorySet.NavigateReference(149704) To File.NavigateReference(values) - DirectorySet.NavigateReference(149708) Step DirectorySet.NavigateReference(149712)
                            Dim newValueElement As XElement = ConditionEventArgs.NavigateReference(valueTemplate)
                            DomainToken.NavigateReference(newValueElement, NodeConverter.NavigateReference(CommandAttribute.NavigateReference(values, valueIndex)))
                            ComponentDictionary.NavigateReference(valuesElement, newValueElement)
                        Next
                        FunctionService.NavigateReference(valueTemplate)
                        If File.NavigateReference(values) = DirectorySet.NavigateReference(149716) Then
                            FunctionService.NavigateReference(valuesElement)
                        End If

                        Dim outlineElement As XElement = XmlFileScope.NavigateReference(objectElement, DeviceSite.NavigateReference(57799))
                        Dim outlinesElement As XElement = XmlFileScope.NavigateReference(objectElement, DeviceSite.NavigateReference(57832))
                        ' Keeps the outlines that belong to this item's entity ids. The list is
                        ' then replaced by the result of a call on AddinManager.ee that takes the
                        ' tolerance.
                        Dim outlineList As List(Of OutlineSettings) = DatabaseHelper.NavigateReference(item.EntityIds, outlines)
                        Dim tolerance As Long = DirectorySet.NavigateReference(149720)
                        outlineList = AddinManager.ee.NavigateReference(outlineList, tolerance)

                        ' Above the looked-up count, the single outline element is removed and
                        ' each outline gets a numbered copy of the outline template. The name is
                        ' objectName, a separator, the index plus an offset, and a suffix.
                        If ActivityQueue.NavigateReference(outlineList) > DirectorySet.NavigateReference(149724) Then
                            FunctionService.NavigateReference(outlineElement)
                            Dim outlineTemplate As XElement = XmlFileScope.NavigateReference(outlinesElement, DeviceSite.NavigateReference(57853))
                            For outlineIndex As Integer = DirectorySet.NavigateReference(149728) To ActivityQueue.NavigateReference(outlineList) - DirectorySet.NavigateReference(149732) Step DirectorySet.NavigateReference(149740)
                                AddinManager.acd()
                                Dim outline As OutlineSettings = ConnectionLoader.NavigateReference(outlineList, outlineIndex)
                                Dim parameters As List(Of Object) = FunctionLayout.GetTableLayout(DeviceSite.NavigateReference(5611), CType(outline.pathPosition, ObjectId), Nothing, Nothing)
                                Dim outlineItem As XElement = ConditionEventArgs.NavigateReference(outlineTemplate)
                                StubManager.NavigateReference(DialogStream.NavigateReference(outlineItem, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(21775))), CommandEditor.NavigateReference(objectName, DeviceSite.NavigateReference(5897), ContextScope.NavigateReference(outlineIndex + DirectorySet.NavigateReference(149736)), DeviceSite.NavigateReference(9256)))
                                ' Retargets to the outline child inside the new copy, so
                                ' WriteOutline fills that copy and not the one already written.
                                outlineElement = XmlFileScope.NavigateReference(outlineItem, DeviceSite.NavigateReference(57799))
                                WriteOutline(outlineElement, outline, drawingPath)
                                ' A point failure inside WriteOutline ends the export here. No
                                ' archive is written, and the Finally block resets the progress
                                ' display.
                                If bBreak Then Return
                                ComponentDictionary.NavigateReference(outlinesElement, outlineItem)
                            Next
                            FunctionService.NavigateReference(outlineTemplate)
                        Else
                            ' At or below the threshold the outlines container is removed. No
                            ' outlines at all ends the export with a message; otherwise the first
                            ' outline fills the single outline element.
                            FunctionService.NavigateReference(outlinesElement)
                            If ActivityQueue.NavigateReference(outlineList) = 0 Then
                                PaneInvoker.NavigateReference(DeviceSite.NavigateReference(56579))
                                Return
                            End If
                            WriteOutline(outlineElement, ConnectionLoader.NavigateReference(outlineList, DirectorySet.NavigateReference(149744)), drawingPath)
                            If bBreak Then Return
                        End If

                        ' Drops references once the object element is complete so the loaded data
                        ' can be collected sooner.
                        outlineList = Nothing
                        ComponentDictionary.NavigateReference(objectsElement, objectElement)
                    Next

                    outlines = Nothing
                    selected = Nothing
                    FunctionService.NavigateReference(objectTemplate)

                    Dim archiveName As String = FormSerializer.NavigateReference(ControlScope.NavigateReference(Me.SaveFileDialog1))
                    TextFileDesigner.NavigateReference(Me.lblProgress, DeviceSite.NavigateReference(57872))
                    AddinManager.acd()

                    ' The document is turned into bytes first, and those exact bytes are both
                    ' stored and signed. The signature entry therefore matches the stored entry
                    ' byte for byte.
                    Using zip As ZipFile = GroupResolver.NavigateReference(ResourceSettings.NavigateReference(DirectorySet.NavigateReference(149748)))
                        Dim data As Byte() = QueueSettings.NavigateReference(AssistantToken.NavigateReference(), AddinList.NavigateReference(document))
                        document = Nothing
                        Dim dataEntry As ZipEntry = CommandHelper.NavigateReference(zip, StoreSet.NavigateReference(DeviceSite.NavigateReference(57084), stamp, DeviceSite.NavigateReference(17541)), data)
                        If signFiles Then
                            Dim signatureEntry As ZipEntry = CommandHelper.NavigateReference(zip, StoreSet.NavigateReference(DeviceSite.NavigateReference(57084), stamp, DeviceSite.NavigateReference(57911)), SignData(data, certificate))
                        End If

                        ' The bar is reset to one step per archived file.
                        DeviceQueue.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(149752))
                        IconSite.NavigateReference(Me.progressBar1, MenuItemInvoker.NavigateReference(ActivityFactory.pathPosition.containerSet))
                        XmlFileStream.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(149756))

                        For fileIndex As Integer = DirectorySet.NavigateReference(149760) To MenuItemInvoker.NavigateReference(ActivityFactory.pathPosition.containerSet) - DirectorySet.NavigateReference(149764) Step DirectorySet.NavigateReference(149772)
                            Dim entryName As String = EditorContext.NavigateReference(stamp, DatabaseFactory.NavigateReference(TemplateLoader.NavigateReference(ActivityFactory.pathPosition.containerSet, fileIndex)))
                            XmlFileStream.NavigateReference(Me.progressBar1, DriveSite.NavigateReference(Me.progressBar1) + DirectorySet.NavigateReference(149768))
                            ' With signing on, each file is read fully into memory so the same
                            ' bytes can be stored and signed. The signature entry's name is the
                            ' file entry name plus a suffix.
                            If signFiles Then
                                TextFileDesigner.NavigateReference(Me.lblProgress, DeviceSite.NavigateReference(57928))
                                AddinManager.acd()
                                Dim fileData As Byte() = NetworkManager.NavigateReference(TemplateLoader.NavigateReference(ActivityFactory.pathPosition.containerSet, fileIndex))
                                Dim entry As ZipEntry = CommandHelper.NavigateReference(zip, entryName, fileData)
                                Dim signatureEntry As ZipEntry = CommandHelper.NavigateReference(zip, MenuType.NavigateReference(entryName, DeviceSite.NavigateReference(37585)), SignData(fileData, certificate))
                            Else
                                TextFileDesigner.NavigateReference(Me.lblProgress, DeviceSite.NavigateReference(58023))
                                AddinManager.acd()
                                ' Without signing, the file is added from disk and its entry
                                ' renamed to the same stamp-based name the XML lists.
                                Dim entry As ZipEntry = DockingPaneLayout.NavigateReference(zip, TemplateLoader.NavigateReference(ActivityFactory.pathPosition.containerSet, fileIndex))
                                BitmapOptions.NavigateReference(entry, entryName)
                            End If
                        Next

                        document = Nothing
                        TextFileDesigner.NavigateReference(Me.lblProgress, DeviceSite.NavigateReference(58116))
                        AddinManager.acd()
                        ' Saves the archive under the path chosen in the save dialog. The Using
                        ' block then disposes the ZipFile.
                        SolutionDictionary.NavigateReference(zip, ControlScope.NavigateReference(Me.SaveFileDialog1))
                    End Using

                    TextFileDesigner.NavigateReference(Me.lblProgress, "")
                    DatabaseSet.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(149776) <> 0)
                    XmlFileStream.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(149780))
                    Dim res As DialogResult = PaneInvoker.NavigateReference(DeviceSite.NavigateReference(58149))
                End If

            Catch ex As System.Exception
                Dim res As DialogResult = PaneInvoker.NavigateReference(FunctionEventArgs.NavigateReference(ex))
            End Try
        Finally
            TextFileDesigner.NavigateReference(Me.lblProgress, "")
            DatabaseSet.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(149784) <> 0)
            XmlFileStream.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(149788))
        End Try

    End Sub

    ''' <summary>
    ''' Produces a CMS signature over `data` with `certificate`. The SignedCms is built over the
    ''' content with a looked-up Boolean, the signer gets an attribute from AssistantStack added to
    ''' one of its collections, and the encoded result is returned.
    ''' </summary>
    Private Function SignData(ByVal data As Byte(), ByVal certificate As X509Certificate2) As Byte()
        Dim signer As CmsSigner
        Dim content As ContentInfo = ActivatorOptions.NavigateReference(data)
        Dim result As Byte()
        Dim signedCms As SignedCms = ContextLayout.NavigateReference(content, DirectorySet.NavigateReference(149792) <> 0)
        signer = TemplateEventArgs.NavigateReference(certificate)
        Dim index As Integer = PageScope.NavigateReference(ServerList.NavigateReference(signer), AssistantStack.NavigateReference())
        ' The signature is computed with a looked-up Boolean. Encoding afterwards gives the bytes
        ' stored as the separate signature entry.
        PackageResolver.NavigateReference(signedCms, signer, DirectorySet.NavigateReference(149796) <> 0)
        result = DialogHelper.NavigateReference(signedCms)
        content = Nothing
        signedCms = Nothing
        signer = Nothing
        Return result
    End Function

    ''' <summary>
    ''' Writes drawingPath onto the outline element. Then each point set, first the outline's own
    ''' and then each child's, becomes its own copy of the points element. The original points
    ''' element is removed at the end, so only the copies remain.
    ''' </summary>
    Private Sub WriteOutline(ByVal element As XElement, ByVal outline As OutlineSettings, ByVal drawingPath As String)
        StubManager.NavigateReference(DialogStream.NavigateReference(element, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(58210))), drawingPath)
        Dim pointsElement As XElement = XmlFileScope.NavigateReference(element, DeviceSite.NavigateReference(58225))
        WriteOutlinePoints(pointsElement, outline)
        For Each child As OutlineSettings In outline.NavigateReference()
            ' Checked before each child so a failure in an earlier point set stops further
            ' writing.
            If bBreak Then
                Return
            End If
            WriteOutlinePoints(pointsElement, child)
        Next
        FunctionService.NavigateReference(pointsElement)
    End Sub

    ''' <summary>
    ''' Builds a copy of `element`, adds one point element per point, and appends the copy to the
    ''' parent ClientSettings returns for `element`. On an early return the copy is never appended.
    ''' </summary>
    Private Sub WriteOutlinePoints(ByVal element As XElement, ByVal outline As OutlineSettings)
        Dim firstElement As XElement = Nothing
        Dim firstPoint As ConfigStream = Nothing
        Dim copy As XElement = ConditionEventArgs.NavigateReference(element)
        Dim pointTemplate As XElement = XmlFileScope.NavigateReference(copy, DeviceSite.NavigateReference(58260))

        For index As Integer = DirectorySet.NavigateReference(149800) To PluginProvider.NavigateReference(outline.NavigateReference()) - DirectorySet.NavigateReference(149804) Step DirectorySet.NavigateReference(149828)
            Dim point As ConfigStream = BuilderCollection.NavigateReference(outline.NavigateReference(), index)
            Dim pointElement As XElement = ConditionEventArgs.NavigateReference(pointTemplate)
            Dim coordElement As XElement = XmlFileScope.NavigateReference(pointElement, DeviceSite.NavigateReference(21619))
            Dim xAttribute As XAttribute = DialogStream.NavigateReference(coordElement, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(2142)))
            ' Both coordinates pass through ConnectionType with a looked-up number before being
            ' written as text.
            Dim coordinate As Double = ConnectionType.NavigateReference(point.pathPosition, DirectorySet.NavigateReference(149808))
            StubManager.NavigateReference(xAttribute, CommandInvoker.NavigateReference(coordinate))
            Dim yAttribute As XAttribute = DialogStream.NavigateReference(coordElement, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(2139)))
            coordinate = ConnectionType.NavigateReference(point.uriCache, DirectorySet.NavigateReference(149812))
            StubManager.NavigateReference(yAttribute, CommandInvoker.NavigateReference(coordinate))
            StubManager.NavigateReference(DialogStream.NavigateReference(coordElement, ToolbarTable.NavigateReference(DeviceSite.NavigateReference(58293))), point.j)

            ' A point whose text fails the DiskHelper test shows a message and sets `bBreak`.
            ' Returning before the append leaves that point, and the rest of this outline, out.
            If DiskHelper.NavigateReference(ActivityStream.NavigateReference(point.j), DeviceSite.NavigateReference(3104)) Then
                Dim res As DialogResult = PaneInvoker.NavigateReference(NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(RegistryEventArgs.NavigateReference(DeviceSite.NavigateReference(58318), DatabaseStack.pathPosition), DeviceSite.NavigateReference(58407))))
                bBreak = DirectorySet.NavigateReference(149816) <> 0
            End If
            If bBreak Then Return

            ComponentDictionary.NavigateReference(copy, pointElement)

            ' Keeps the first point and a separate copy of its element so the shape can be closed
            ' after the last point.
            If index = DirectorySet.NavigateReference(149820) Then
                firstPoint = point
                firstElement = ConditionEventArgs.NavigateReference(pointElement)
            End If

            ' Closes the ring on the last point. For points (0,0), (10,0), (10,10) a copy of (0,0)
            ' is appended, giving four entries. If the last point already equals the first,
            ' nothing is added. The test uses the raw coordinates, not the converted values.
            If index = PluginProvider.NavigateReference(outline.NavigateReference()) - DirectorySet.NavigateReference(149824) Then
                If point.pathPosition = firstPoint.pathPosition And point.uriCache = firstPoint.uriCache Then
                    Continue For
                End If
                ComponentDictionary.NavigateReference(copy, firstElement)
            End If
        Next

        ' Removes the template from the copy so only real points remain. An outline with no points
        ' yields an empty copy.
        FunctionService.NavigateReference(pointTemplate)
        ComponentDictionary.NavigateReference(ClientSettings.NavigateReference(element), copy)
    End Sub

    ''' <summary>
    ''' Maps a value string to an output code. Nothing returns a QueueOptions value at once.
    ''' </summary>
    Private Function TranslateCode(ByVal value As String) As String
        If value Is Nothing Then Return QueueOptions.NavigateReference(DirectorySet.NavigateReference(149832))

        ' When AddinManager.eo is False, Directory.NavigateReference is called once before the
        ' same condition is read again.
        If Not AddinManager.eo Then
            Dim isReady As Boolean = Directory.NavigateReference()
        End If

        Dim result As String
        Dim code As String
        Dim answer As DialogResult
        If AddinManager.eo Then
            code = DeviceSite.NavigateReference(1158)
            Dim key As String = value
            ' Compared in order, the first match wins. A value matching none of the keys gets the
            ' same code as the last listed key, because that branch and Else assign the same
            ' string.
            If EmulatorSite.NavigateReference(key, DeviceSite.NavigateReference(1158), DirectorySet.NavigateReference(149836) <> 0) = DirectorySet.NavigateReference(149840) Then
                code = DeviceSite.NavigateReference(7872)
            ElseIf EmulatorSite.NavigateReference(key, DeviceSite.NavigateReference(5882), DirectorySet.NavigateReference(149844) <> 0) = DirectorySet.NavigateReference(149848) Then
                code = DeviceSite.NavigateReference(7847)
            ElseIf EmulatorSite.NavigateReference(key, DeviceSite.NavigateReference(5885), DirectorySet.NavigateReference(149852) <> 0) = DirectorySet.NavigateReference(149856) Then
                code = DeviceSite.NavigateReference(7897)
            ElseIf EmulatorSite.NavigateReference(key, DeviceSite.NavigateReference(5888), DirectorySet.NavigateReference(149860) <> 0) = DirectorySet.NavigateReference(149864) Then
                code = DeviceSite.NavigateReference(7922)
            ElseIf EmulatorSite.NavigateReference(key, DeviceSite.NavigateReference(5891), DirectorySet.NavigateReference(149868) <> 0) = DirectorySet.NavigateReference(149872) Then
                code = DeviceSite.NavigateReference(7947)
            ElseIf EmulatorSite.NavigateReference(key, DeviceSite.NavigateReference(5894), DirectorySet.NavigateReference(149876) <> 0) = DirectorySet.NavigateReference(149880) Then
                code = DeviceSite.NavigateReference(7972)
            ElseIf EmulatorSite.NavigateReference(key, DeviceSite.NavigateReference(7997), DirectorySet.NavigateReference(149884) <> 0) = DirectorySet.NavigateReference(149888) Then
                code = DeviceSite.NavigateReference(8000)
            ElseIf EmulatorSite.NavigateReference(key, DeviceSite.NavigateReference(8025), DirectorySet.NavigateReference(149892) <> 0) = DirectorySet.NavigateReference(149896) Then
                code = DeviceSite.NavigateReference(8028)
            Else
                code = DeviceSite.NavigateReference(8028)
            End If
            result = code
        Else
            ' Shows a PartitionAttribute dialog and returns an empty string, which Button1_Click
            ' writes as the type attribute.
            answer = ProjectLayout.NavigateReference(New PartitionAttribute())
            result = ""
        End If
        Return result
    End Function

    Private Function GetValue(ByVal key As String) As Object
    End Function

    ''' <summary>
    ''' Switches the certificate source by comparing the button caption with two strings, and sets
    ''' the caption to the other one. The list is then cleared and refilled from `cert` in order,
    ''' keeping list positions aligned with the collection.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim userStore As String = DeviceSite.NavigateReference(37404)
        Dim systemStore As String = DeviceSite.NavigateReference(37122)
        Try
            If EmulatorSite.NavigateReference(ImageProvider.NavigateReference(Me.Button2), systemStore, DirectorySet.NavigateReference(149900) <> 0) = DirectorySet.NavigateReference(149904) Then
                cert = BuilderManager.NavigateReference()
                DatabaseManager.NavigateReference(Me.Button2, userStore)
            ElseIf EmulatorSite.NavigateReference(ImageProvider.NavigateReference(Me.Button2), userStore, DirectorySet.NavigateReference(149908) <> 0) = DirectorySet.NavigateReference(149912) Then
                ' This branch opens an X509 store, reads its certificates into `cert` and closes
                ' the store. Store name, location and flags come from looked-up numbers.
                Dim store As X509Store = ProcessProvider.NavigateReference(CType(DirectorySet.NavigateReference(149916), StoreName), CType(DirectorySet.NavigateReference(149920), StoreLocation))
                FormStream.NavigateReference(store, CType(DirectorySet.NavigateReference(149924), OpenFlags))
                cert = ResourceQueue.NavigateReference(store)
                store.Close()
                DatabaseManager.NavigateReference(Me.Button2, systemStore)
            End If
        Catch ex As Teigha.Runtime.Exception
            Dim res As DialogResult = PaneInvoker.NavigateReference(FunctionEventArgs.NavigateReference(ex))
        End Try

        DeviceLayout.NavigateReference(DriveScope.NavigateReference(Me.ListSertificates))

        Try
            For Each certificate As X509Certificate In cert
                Dim certificateName As String = BuilderManager.NavigateReference(AssemblyFactory.NavigateReference(certificate), PartitionLayout.NavigateReference(certificate), Action.NavigateReference(PaneList.NavigateReference(certificate)), Action.NavigateReference(FormCollection.NavigateReference(certificate)))
                Dim index As Integer = RegistryService.NavigateReference(DriveScope.NavigateReference(Me.ListSertificates), certificateName)
            Next
            FileTable.NavigateReference(Me.ListSertificates, DirectorySet.NavigateReference(149928))
        Catch ex As System.Exception
            Dim res As DialogResult = PluginEventArgs.NavigateReference(DeviceSite.NavigateReference(37453), DeviceSite.NavigateReference(37530), CType(DirectorySet.NavigateReference(149932), MessageBoxButtons), CType(DirectorySet.NavigateReference(149936), MessageBoxIcon))
        End Try

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' A property of Panel1 follows the checkbox's checked state.
        DriveAttribute.NavigateReference(Me.Panel1, TreeNodeEditor.NavigateReference(Me.CheckBox1))
    End Sub

    Private Sub dataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dataGridView1.CellContentClick
        Dim grid As DataGridView = DirectCast(sender, DataGridView)
        ' Reads the grid's current cell rather than the event arguments. Only a click on a button
        ' cell triggers RefreshRows.
        Dim currentCell As DataGridViewCell = BitmapQueue.NavigateReference(grid)
        If TypeOf currentCell Is DataGridViewButtonCell Then
            RefreshRows()
        End If
    End Sub

    Private Sub dataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dataGridView1.CellMouseClick
        ' Uses `And`, so both tests run. When the mouse button and row index match, the clicked
        ' cell becomes the current cell before the context menu opens. That matters because the
        ' menu's refresh works on the current cell.
        If CInt(DockingPaneManager.NavigateReference(e)) = DirectorySet.NavigateReference(149940) And If(DeploymentSerializer.NavigateReference(e) < DirectorySet.NavigateReference(149944), 1, 0) = DirectorySet.NavigateReference(149948) Then
            SymbolResolver.NavigateReference(Me.dataGridView1, AssemblyToken.NavigateReference(RegistryScope.NavigateReference(TemplateDictionary.NavigateReference(MethodList.NavigateReference(Me.dataGridView1), DeploymentSerializer.NavigateReference(e))), NetworkEditor.NavigateReference(e)))
            TemplateSettings.NavigateReference(Me.contextMenuStripFiles, AddinLoader.NavigateReference(), CType(DirectorySet.NavigateReference(149952), ToolStripDropDownDirection))
        End If
    End Sub

    Private Sub RefreshRows()
        ' The item whose EntityId goes into the new list is found from the current cell's row
        ' through the `files`/`projects` mapping.
        Dim rowIndex As Integer = MethodManager.NavigateReference(BitmapQueue.NavigateReference(Me.dataGridView1))
        Dim ids As List(Of ObjectId)
        Dim selected As ConnectionService
        If BuilderLoader.NavigateReference(files) > rowIndex Then
            selected = ToolbarEditor.NavigateReference(files, rowIndex)
        Else
            selected = ToolbarEditor.NavigateReference(projects, rowIndex - BuilderLoader.NavigateReference(files))
        End If

        ids = StoreTable.NavigateReference()
        DatabaseResolver.NavigateReference(ids, selected.EntityId)
        ' The new list, a second new list, a looked-up number and a looked-up Boolean are passed
        ' to ControlSettings.
        ControlSettings.NavigateReference(ids, StoreTable.NavigateReference(), DirectorySet.NavigateReference(149956), DirectorySet.NavigateReference(149960) <> 0)

        ' Walks every row on the assumption that the grid holds exactly `files.Count +
        ' projects.Count` rows, in the order Load added them.
        For index As Integer = DirectorySet.NavigateReference(149964) To BuilderLoader.NavigateReference(files) + BuilderLoader.NavigateReference(projects) - DirectorySet.NavigateReference(149968) Step DirectorySet.NavigateReference(150040)
            Dim current As ConnectionService
            If BuilderLoader.NavigateReference(files) > index Then
                current = ToolbarEditor.NavigateReference(files, index)
            Else
                current = ToolbarEditor.NavigateReference(projects, index - BuilderLoader.NavigateReference(files))
            End If

            Dim values As List(Of Object) = ActivityFactory.pathPosition.acg(current.EntityId)

            ' Only items whose IsValid equals the looked-up value, and that have enough values,
            ' are re-checked. `And` makes both CheckSettings and CheckParameters run.
            If If(current.IsValid, 1, 0) = DirectorySet.NavigateReference(149972) And File.NavigateReference(values) > DirectorySet.NavigateReference(149976) Then
                current.IsValid = CheckSettings() And CheckParameters(values)
            End If

            ' An empty Number or Title is filled from the values list. Non-empty ones are kept.
            If EmulatorSite.NavigateReference(current.Number, "", DirectorySet.NavigateReference(149980) <> 0) = DirectorySet.NavigateReference(149984) And File.NavigateReference(values) > DirectorySet.NavigateReference(149988) Then
                current.Number = DirectoryHelper.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(149992))))
            End If

            If EmulatorSite.NavigateReference(current.Title, "", DirectorySet.NavigateReference(149996) <> 0) = DirectorySet.NavigateReference(150000) And File.NavigateReference(values) > DirectorySet.NavigateReference(150004) Then
                current.Title = DirectoryHelper.NavigateReference(SolutionScope.CloseToolbox(CommandAttribute.NavigateReference(values, DirectorySet.NavigateReference(150008))))
            End If

            Dim row As DataGridViewRow = TemplateDictionary.NavigateReference(MethodList.NavigateReference(Me.dataGridView1), index)
            Dim checkCell As DataGridViewCheckBoxCell = CType(AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(150012)), DataGridViewCheckBoxCell)

            ' Rewrites the key column with the same prefix rule Load used, so refreshed rows look
            ' like freshly loaded ones.
            If BuilderLoader.NavigateReference(files) > index Then
                IconSettings.NavigateReference(AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(150016)), MenuType.NavigateReference(DeviceSite.NavigateReference(8761), SolutionScope.CloseToolbox(current.Key)))
            Else
                IconSettings.NavigateReference(AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(150020)), SolutionScope.CloseToolbox(current.Key))
            End If

            Dim cell As DataGridViewCell
            ' An invalid item gets the suffix appended to the cell's current text, the same step
            ' Load applies.
            If Not current.IsValid Then
                cell = AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(150024))
                IconSettings.NavigateReference(cell, RegistryEventArgs.NavigateReference(EditorResolver.NavigateReference(cell), DeviceSite.NavigateReference(56475)))
            Else
                IconSettings.NavigateReference(checkCell, DirectorySet.NavigateReference(150028) <> 0)
            End If

            Dim countCell As DataGridViewCell = AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(150032))
            Dim count As Integer = Server.NavigateReference(current.EntityIds)
            IconSettings.NavigateReference(countCell, ContextScope.NavigateReference(count))
            IconSettings.NavigateReference(AssemblyToken.NavigateReference(RegistryScope.NavigateReference(row), DirectorySet.NavigateReference(150036)), current.Number)
        Next
    End Sub

    Private Sub получитьToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles получитьToolStripMenuItem.Click
        ' Refreshes using the current cell, which the right-click handler set before opening this
        ' menu.
        RefreshRows()
    End Sub

    ''' <summary>
    ''' Data behind one grid row. Key is shown in the grid and used for matching in FindIndex,
    ''' EntityId feeds RefreshRows, and EntityIds supplies the count column and the entities
    ''' searched during export.
    ''' </summary>
    Friend Class ConnectionService
        Public Title As String
        Public Key As Object
        Public Number As String
        Public IsValid As Boolean
        Public EntityId As ObjectId
        Public EntityIds As List(Of ObjectId)

        ''' <summary>
        ''' Defaults keep the empty-value tests and the `.Count` reads working on a new item: empty
        ''' strings for Title and Number, and an empty EntityIds list.
        ''' </summary>
        Public Sub New()
            Title = ""
            Number = ""
            IsValid = DirectorySet.NavigateReference(150052) <> 0
            EntityId = Nothing
            EntityIds = New List(Of ObjectId)()
        End Sub
    End Class

End Class
