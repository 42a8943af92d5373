' Builds a WinForms dialog that lists a project's entries in a grid, lets the user tick them and
' pick a certificate, and exports them into a ZIP archive with a generated XML description and
' optional CMS signatures. On load, the form fills the certificate list from an X509 store and
' fills the grid from two lists, _selectedFiles first and then _foundCert. Every handler maps a
' row index back to one of those two lists through that order. The export handler walks the ticked
' rows and builds an XDocument section by section, then writes the archive. The nested
' CloseReference overloads fill per-object XML, and the byte-array overload produces each
' signature. _cancelThread is shared by the export and the nested fill routines, so an abort
' raised deep inside stops the whole export before anything is saved.
Imports System.Security.Cryptography.X509Certificates, System.Security.Cryptography.Pkcs
Imports Autodesk.AutoCAD.DatabaseServices
Imports Ionic.Zip

Partial Public Class RegistryCollection
    ''' <summary>
    ''' Holds the state for the select-all button. Each click flips it, and the button text shows
    ''' which action the next click will take.
    ''' </summary>
    Private _checkAll As Boolean = PackageScope.FreeView(150048) <> 0

    ''' <summary>
    ''' Holds the certificates shown in ListSertificates. The export looks up the signing
    ''' certificate here by the list's selection, so both must be filled from the same source and in
    ''' the same order.
    ''' </summary>
    Private _allCertificates As New X509Certificate2Collection()
    ''' <summary>
    ''' Holds the first block of grid rows. A row whose index is below this list's count belongs
    ''' here. Higher rows belong to _foundCert, offset by this count.
    ''' </summary>
    Private _selectedFiles As New List(Of ConditionConverter)
    ''' <summary>
    ''' Holds the second block of grid rows, placed after every _selectedFiles row. Its items are
    ''' reached by subtracting _selectedFiles' count from the row index.
    ''' </summary>
    Private _foundCert As New List(Of ConditionConverter)

    ''' <summary>
    ''' Acts as the abort flag for an export. OrderPane resets it at the start, and the per-object
    ''' fill sets it when an entry fails its check. Each loop that reads it returns at once, so no
    ''' archive gets written.
    ''' </summary>
    Private _cancelThread As Boolean = PackageScope.FreeView(150052) <> 0

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Closes the form through ImageScope.FreeView. The load handler uses the same call when a
    ''' startup check fails.
    ''' </summary>
    Private Sub CloseReference(ByVal o As Object, ByVal x As System.EventArgs) Handles btnClose.Click
        ImageScope.FreeView(Me)
    End Sub

    ''' <summary>
    ''' Sets every row's checkbox to a value derived from _checkAll. Then it flips the flag and
    ''' relabels the button so the next click does the opposite.
    ''' </summary>
    Private Sub JoinPciture(ByVal o As Object, ByVal x As EventArgs) Handles btnSelect.Click
        For Each i As DataGridViewRow In AssemblyOptions.FreeView(dataGridView1)
            Dim checkCell As DataGridViewCheckBoxCell = CType(ActionInfo.FreeView(ToolboxDictionary.FreeView(i), PackageScope.FreeView(148832)), DataGridViewCheckBoxCell)
            OutlineService.FreeView(checkCell, If(_checkAll, 1, 0) = PackageScope.FreeView(148836))
        Next

        ' The flag and label change only when the grid has more rows than the threshold. With too
        ' few rows, the checkboxes are still written but the button keeps its state.
        If ConnectionResolver.FreeView(AssemblyOptions.FreeView(dataGridView1)) > PackageScope.FreeView(148840) Then
            _checkAll = (If(_checkAll, 1, 0) = PackageScope.FreeView(148844))
            If Not _checkAll Then
                ControlInvoker.FreeView(btnSelect, NodeEventArgs.FreeView(55641))
            Else
                ControlInvoker.FreeView(btnSelect, NodeEventArgs.FreeView(56278))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on form load. It first passes two startup checks, each of which can show a dialog or
    ''' close the form. Then it fills the certificate list from the store, and then it fills the
    ''' grid in two passes, _selectedFiles rows first and _foundCert rows second. That order fixes
    ''' the row-to-list mapping that every other handler relies on.
    ''' </summary>
    Private Sub BuildTextFile(ByVal o As Object, ByVal x As EventArgs) Handles MyBase.Load
        ' When the first startup check fails, a dialog built from ContextDictionary.fe is shown
        ' modally and the form is closed. The result of the dialog is not inspected.
        If Not ContextDictionary.fe.FreeView() Then
            Dim folderBrowserDialog1 As DialogResult = WindowInfo.FreeView(ContextDictionary.fe.aan())
            ImageScope.FreeView(Me)
        End If
        SelectionManager.FreeView(lblProgress, "")

        Dim respomse As Integer
        ' When ComponentInvoker's check fails, the user is asked through a message box whose text
        ' includes ComponentInvoker.uriDisposed. One answer opens a ConnectionType dialog; any
        ' other answer closes the form. Errors in this exchange are swallowed, so the check below
        ' decides what happens next.
        If Not ComponentInvoker.FreeView() Then
            Try
                respomse = CInt(ConfigService.FreeView(DomainSettings.FreeView(DatabaseSite.FreeView(DatabaseSite.FreeView(NodeEventArgs.FreeView(15318), ComponentInvoker.uriDisposed), NodeEventArgs.FreeView(15031))), NodeEventArgs.FreeView(13985), CType(PackageScope.FreeView(148848), MessageBoxButtons), CType(PackageScope.FreeView(148852), MessageBoxIcon)))
                If respomse = PackageScope.FreeView(148856) Then
                    Dim folderBrowserDialog1 As DialogResult = WindowInfo.FreeView(New ConnectionType())
                Else
                    ImageScope.FreeView(Me)
                End If
            Catch ex As Exception
            End Try
        End If
        ContextDictionary.acm()

        ' The check is repeated after the dialog, because the dialog may have changed its outcome.
        ' If it still fails, the form is closed.
        If Not ComponentInvoker.FreeView() Then
            ImageScope.FreeView(Me)
        End If

        ' Reads the certificate store with the name, location and open flags from PackageScope.
        ' The inner Finally closes the store even when reading or listing fails. The outer Catch
        ' reports failures to open the store in a message box.
        Try
            Dim rootStore As X509Store = ControlTable.FreeView(CType(PackageScope.FreeView(148860), StoreName), CType(PackageScope.FreeView(148864), StoreLocation))
            Bookmark.FreeView(rootStore, CType(PackageScope.FreeView(148868), OpenFlags))
            Try
                _allCertificates = ToolbarLoader.FreeView(rootStore)
                ' Enables or disables signing through CheckBox1, depending on how many
                ' certificates were found. A failure while listing them falls back to another
                ' fixed checkbox state.
                If DomainList.FreeView(_allCertificates) > PackageScope.FreeView(148872) Then
                    StubType.FreeView(CheckBox1, PackageScope.FreeView(148876) <> 0)
                Else
                    StubType.FreeView(CheckBox1, PackageScope.FreeView(148880) <> 0)
                End If

                ' Builds each list entry from four properties of the certificate. The items are
                ' added in the collection's order, which keeps list positions aligned with
                ' _allCertificates for the lookup during export.
                For Each item As X509Certificate2 In _allCertificates
                    Dim elem As String = DiskInvoker.FreeView(FunctionOptions.FreeView(item), DockingPaneHelper.FreeView(item), TextFileList.FreeView(ProjectResolver.FreeView(item)), TextFileList.FreeView(ControlConverter.FreeView(item)))
                    Dim pos As Integer = NodeResolver.FreeView(EditorService.FreeView(ListSertificates), elem)
                Next

                ServerConverter.FreeView(ListSertificates, PackageScope.FreeView(148884))
            Catch ex As Exception
                StubType.FreeView(CheckBox1, PackageScope.FreeView(148888) <> 0)
            Finally
                rootStore.Close()
            End Try

        Catch ex As Exception
            Dim resumeResult As DialogResult = MemoryStack.FreeView(ActivityLayout.FreeView(ex))
        End Try
        ' Stops before the grid is filled when ComponentInvoker's check still fails at this point.
        If Not ComponentInvoker.FreeView() Then Exit Sub

        SelectionManager.FreeView(lblProgress, NodeEventArgs.FreeView(56297))
        ContextDictionary.acm()
        ' The argument array has a length and one slot set from PackageScope. It is passed with
        ' ContextDictionary.fp to PaneStack.FreeView, and the converted result is handed to the
        ' two-argument CloseReference to produce _selectedFiles.
        Dim args As Object() = New Object(PackageScope.FreeView(148892) - 1) {}
        args(PackageScope.FreeView(148896)) = PackageScope.FreeView(148900)
        _selectedFiles = Me.CloseReference(NodeEventArgs.FreeView(13466), PathLoader.DetachTreeNode(PaneStack.FreeView(ContextDictionary.fp, args, Nothing)))
        ' Sets the progress bar's range from the number of entries in _selectedFiles and moves it
        ' forward by a fixed step for each row.
        StubContext.FreeView(progressBar1, PackageScope.FreeView(148904) <> 0)
        BitmapQueue.FreeView(progressBar1, PackageScope.FreeView(148908))
        DriveDesigner.FreeView(progressBar1, ViewAttribute.FreeView(_selectedFiles))
        PcitureProvider.FreeView(progressBar1, PackageScope.FreeView(148912))
        Dim cell As DataGridViewCell
        Dim objCount As Integer
        For Each cond As ConditionConverter In _selectedFiles
            PcitureProvider.FreeView(progressBar1, WindowDesigner.FreeView(progressBar1) + PackageScope.FreeView(148916))
            ContextDictionary.acm()
            Dim j As Integer = FunctionInfo.FreeView(AssemblyOptions.FreeView(dataGridView1))
            ' Replaces ObjectIds with the result of ConditionLayout.FreeView before anything reads
            ' them. The count shown in the grid and the objects used during export therefore come
            ' from this processed list.
            cond.ObjectIds = ConditionLayout.FreeView(cond.ObjectIds)
            ' Picks the row at the grid's row count minus a fixed amount, counted from the end.
            ' Each item therefore writes into the row that corresponds to it in list order.
            Dim row As DataGridViewRow = MethodInfo.FreeView(AssemblyOptions.FreeView(dataGridView1), ConnectionResolver.FreeView(AssemblyOptions.FreeView(dataGridView1)) - PackageScope.FreeView(148920))

            Dim chkCell As DataGridViewCheckBoxCell = CType(ActionInfo.FreeView(ToolboxDictionary.FreeView(row), PackageScope.FreeView(148924)), DataGridViewCheckBoxCell)
            ' Rows from _selectedFiles show their name with the text from
            ' NodeEventArgs.FreeView(13466) in front. JoinPciture repeats this prefix when it
            ' refreshes the grid, so the two places must stay in step.
            OutlineService.FreeView(ActionInfo.FreeView(ToolboxDictionary.FreeView(row), PackageScope.FreeView(148928)), OutlineProvider.FreeView(NodeEventArgs.FreeView(13466), PathLoader.DetachTreeNode(cond.Name)))
            ' An invalid entry gets marker text appended to an existing cell's value. Only valid
            ' entries have their checkbox set, and the export later refuses any ticked row that is
            ' invalid.
            If Not cond.IsValid Then
                cell = ActionInfo.FreeView(ToolboxDictionary.FreeView(row), PackageScope.FreeView(148932))
                OutlineService.FreeView(cell, SymbolStack.FreeView(MenuSite.FreeView(cell), NodeEventArgs.FreeView(56362)))
            Else
                OutlineService.FreeView(chkCell, PackageScope.FreeView(148936) <> 0)
            End If

            ' Writes the object count, the entry's idList and a fixed text into three further
            ' cells of the same row.
            Dim countCell As DataGridViewCell = ActionInfo.FreeView(ToolboxDictionary.FreeView(row), PackageScope.FreeView(148940))
            objCount = ResourceInfo.FreeView(cond.ObjectIds)
            OutlineService.FreeView(countCell, ServerToken.FreeView(objCount))
            OutlineService.FreeView(ActionInfo.FreeView(ToolboxDictionary.FreeView(row), PackageScope.FreeView(148944)), cond.idList)
            OutlineService.FreeView(ActionInfo.FreeView(ToolboxDictionary.FreeView(row), PackageScope.FreeView(148948)), NodeEventArgs.FreeView(39903))
        Next
        ' Runs the second pass with the same argument pattern. Here the result comes from the
        ' two-argument JoinPciture and fills _foundCert. Its rows go after all _selectedFiles
        ' rows.
        SelectionManager.FreeView(lblProgress, NodeEventArgs.FreeView(56401))
        ContextDictionary.acm()
        args = New Object(PackageScope.FreeView(148952) - 1) {}
        args(PackageScope.FreeView(148956)) = PackageScope.FreeView(148960)
        _foundCert = Me.JoinPciture(NodeEventArgs.FreeView(13466), PathLoader.DetachTreeNode(PaneStack.FreeView(ContextDictionary.fp, args, Nothing)))
        BitmapQueue.FreeView(progressBar1, PackageScope.FreeView(148964))
        DriveDesigner.FreeView(progressBar1, ViewAttribute.FreeView(_foundCert))
        PcitureProvider.FreeView(progressBar1, PackageScope.FreeView(148968))
        For Each cond As ConditionConverter In _foundCert
            Dim j As Integer = FunctionInfo.FreeView(AssemblyOptions.FreeView(dataGridView1))
            PcitureProvider.FreeView(progressBar1, WindowDesigner.FreeView(progressBar1) + PackageScope.FreeView(148972))
            ContextDictionary.acm()

            cond.ObjectIds = ConditionLayout.FreeView(cond.ObjectIds)
            Dim row As DataGridViewRow = MethodInfo.FreeView(AssemblyOptions.FreeView(dataGridView1), ConnectionResolver.FreeView(AssemblyOptions.FreeView(dataGridView1)) - PackageScope.FreeView(148976))
            Dim chkCell As DataGridViewCheckBoxCell = CType(ActionInfo.FreeView(ToolboxDictionary.FreeView(row), PackageScope.FreeView(148980)), DataGridViewCheckBoxCell)
            ' Rows from _foundCert show the plain name without the prefix used for _selectedFiles
            ' rows.
            OutlineService.FreeView(ActionInfo.FreeView(ToolboxDictionary.FreeView(row), PackageScope.FreeView(148984)), PathLoader.DetachTreeNode(cond.Name))
            If Not cond.IsValid Then
                cell = ActionInfo.FreeView(ToolboxDictionary.FreeView(row), PackageScope.FreeView(148988))
                OutlineService.FreeView(cell, SymbolStack.FreeView(MenuSite.FreeView(cell), NodeEventArgs.FreeView(56362)))
            Else
                OutlineService.FreeView(chkCell, PackageScope.FreeView(148992) <> 0)
            End If

            Dim countCell As DataGridViewCell = ActionInfo.FreeView(ToolboxDictionary.FreeView(row), PackageScope.FreeView(148996))
            objCount = ResourceInfo.FreeView(cond.ObjectIds)
            OutlineService.FreeView(countCell, ServerToken.FreeView(objCount))
            OutlineService.FreeView(ActionInfo.FreeView(ToolboxDictionary.FreeView(row), PackageScope.FreeView(149000)), cond.idList)
            OutlineService.FreeView(ActionInfo.FreeView(ToolboxDictionary.FreeView(row), PackageScope.FreeView(149004)), NodeEventArgs.FreeView(39903))
        Next

        ' Clears the progress text and resets the progress bar once both passes are done.
        SelectionManager.FreeView(lblProgress, "")
        StubContext.FreeView(progressBar1, PackageScope.FreeView(149008) <> 0)
        PcitureProvider.FreeView(progressBar1, PackageScope.FreeView(149012))
    End Sub

    ''' <summary>
    ''' Checks whether the loaded project holds its required items: the two lists on
    ''' OutlineList.uriDisposed and five named values read through WindowResolver. rez starts from
    ''' one fixed value, and each failing check overwrites it. None of the checks returns early, so
    ''' every check runs. If several fail, the last one's value stands.
    ''' </summary>
    Private Function CheckRequiredProjectData() As Boolean
        Dim rez As Boolean = PackageScope.FreeView(149172) <> 0

        'Наличие обязательных элементов в проекте
        If ClientScope.FreeView(OutlineList.uriDisposed.idList) = PackageScope.FreeView(149176) Then
            rez = PackageScope.FreeView(149180) <> 0
        End If

        If ClientScope.FreeView(OutlineList.uriDisposed.fu) = PackageScope.FreeView(149184) Then
            rez = PackageScope.FreeView(149188) <> 0
        End If

        ' Each named value is read, passed through PageLayout and DeviceDesigner, and compared
        ' against the empty string with BitmapResolver. The branch is taken when the comparison
        ' returns the PackageScope constant.
        If BitmapResolver.FreeView(DeviceDesigner.FreeView(PageLayout.FreeView(WindowResolver.FreeView(OutlineList.uriDisposed.uriDisposed, NodeEventArgs.FreeView(14826)))), "", PackageScope.FreeView(149192) <> 0) = PackageScope.FreeView(149196) Then
            rez = PackageScope.FreeView(149200) <> 0
        End If

        If BitmapResolver.FreeView(DeviceDesigner.FreeView(PageLayout.FreeView(WindowResolver.FreeView(OutlineList.uriDisposed.uriDisposed, NodeEventArgs.FreeView(14710)))), "", PackageScope.FreeView(149204) <> 0) = PackageScope.FreeView(149208) Then
            rez = PackageScope.FreeView(149212) <> 0
        End If

        If BitmapResolver.FreeView(DeviceDesigner.FreeView(PageLayout.FreeView(WindowResolver.FreeView(OutlineList.uriDisposed.uriDisposed, NodeEventArgs.FreeView(14725)))), "", PackageScope.FreeView(149216) <> 0) = PackageScope.FreeView(149220) Then
            rez = PackageScope.FreeView(149224) <> 0
        End If

        If BitmapResolver.FreeView(DeviceDesigner.FreeView(PageLayout.FreeView(WindowResolver.FreeView(OutlineList.uriDisposed.uriDisposed, NodeEventArgs.FreeView(14744)))), "", PackageScope.FreeView(149228) <> 0) = PackageScope.FreeView(149232) Then
            rez = PackageScope.FreeView(149236) <> 0
        End If

        If BitmapResolver.FreeView(DeviceDesigner.FreeView(PageLayout.FreeView(WindowResolver.FreeView(OutlineList.uriDisposed.uriDisposed, NodeEventArgs.FreeView(14780)))), "", PackageScope.FreeView(149240) <> 0) = PackageScope.FreeView(149244) Then
            rez = PackageScope.FreeView(149248) <> 0
        End If

        If BitmapResolver.FreeView(DeviceDesigner.FreeView(PageLayout.FreeView(WindowResolver.FreeView(OutlineList.uriDisposed.uriDisposed, NodeEventArgs.FreeView(14805)))), "", PackageScope.FreeView(149252) <> 0) = PackageScope.FreeView(149256) Then
            rez = PackageScope.FreeView(149260) <> 0
        End If

        Return rez
    End Function

    ''' <summary>
    ''' Decides whether one object's data list qualifies for export. The count check comes first,
    ''' because every later step indexes the list by fixed positions. A fixed run of positions is
    ''' then compared against the empty string, then one or two further positions depending on
    ''' PaneEditor's test. Last comes the IconSet.HideDatabase check. The first failing test decides
    ''' the result.
    ''' </summary>
    Private Function CloseReference(ByVal i As List(Of Object)) As Boolean
        If MenuType.FreeView(i) < PackageScope.FreeView(149264) Then Return PackageScope.FreeView(149268) <> 0
        ' The loop bounds and step all come from PackageScope. Any position in that range whose
        ' text compares equal to the empty string makes the result the early-return value.
        For k As Integer = PackageScope.FreeView(149272) To PackageScope.FreeView(149292) Step PackageScope.FreeView(149288)
            Dim str As String = PathLoader.DetachTreeNode(ClientEditor.FreeView(i, k))
            If BitmapResolver.FreeView(DeviceDesigner.FreeView(str), "", PackageScope.FreeView(149276) <> 0) = PackageScope.FreeView(149280) Then Return PackageScope.FreeView(149284) <> 0
        Next
        ' When PaneEditor accepts the element at one fixed position, only one further string is
        ' checked. Otherwise two other positions are checked, joined with Or, so both comparisons
        ' are always evaluated before the branch is chosen.
        If PaneEditor.FreeView(ClientEditor.FreeView(i, PackageScope.FreeView(149296))) Then
            If BitmapResolver.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(i, PackageScope.FreeView(149300))), "", PackageScope.FreeView(149304) <> 0) = PackageScope.FreeView(149308) Then Return PackageScope.FreeView(149312) <> 0
        ElseIf BitmapResolver.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(i, PackageScope.FreeView(149316))), "", PackageScope.FreeView(149320) <> 0) = PackageScope.FreeView(149324) Or BitmapResolver.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(i, PackageScope.FreeView(149328))), "", PackageScope.FreeView(149332) <> 0) = PackageScope.FreeView(149336) Then
            Return PackageScope.FreeView(149340) <> 0
        End If
        If Not IconSet.HideDatabase(IconConverter.FreeView(ClientEditor.FreeView(i, PackageScope.FreeView(149344)))) Then Return PackageScope.FreeView(149348) <> 0
        Return PackageScope.FreeView(149352) <> 0
    End Function

    ''' <summary>
    ''' Получение индекса имени в списке спецификации шаблона
    ''' </summary>
    ''' <param name="li"></param>
    ''' <param name="nName"></param>
    ''' <returns></returns>
    Private Function CloseReference(ByVal li As List(Of ConditionConverter), ByVal nName As Object) As Integer
        ' Scans the list from a fixed start index, with a fixed step, up to the last index. It
        ' returns the first index whose Name matches nName under FormHelper's comparison. When
        ' nothing matches, it returns the fixed fallback value.
        For i As Integer = PackageScope.FreeView(149528) To ViewAttribute.FreeView(li) - PackageScope.FreeView(149532) Step PackageScope.FreeView(149540)
            If FormHelper.FreeView(StoreStream.FreeView(li, i).Name, nName, PackageScope.FreeView(149536) <> 0) Then
                Return i
            End If
        Next
        Return PackageScope.FreeView(149544)
    End Function


    ''' <summary>
    ''' Выгрузка отмеченных файлов в ZIP-архив
    ''' </summary>
    ''' <param name="o"></param>
    ''' <param name="x"></param>
    Private Sub OrderPane(ByVal o As Object, ByVal x As EventArgs) Handles Button1.Click
        Dim cert As X509Certificate2 = Nothing
        Dim data As List(Of Object) = Nothing
        Try
            ' Clears any abort left over from an earlier export before the nested fill routines
            ' can set the flag again.
            _cancelThread = PackageScope.FreeView(149548) <> 0
            Dim checkedFiles As List(Of ConditionConverter) = ViewSet.FreeView()
            For Each i As DataGridViewRow In AssemblyOptions.FreeView(dataGridView1)
                Dim checkCell As DataGridViewCheckBoxCell = CType(ActionInfo.FreeView(ToolboxDictionary.FreeView(i), PackageScope.FreeView(149552)), DataGridViewCheckBoxCell)
                If PaneEditor.FreeView(MenuSite.FreeView(checkCell)) Then
                    Dim item As ConditionConverter
                    ' Maps a ticked row back to its entry. With three items in _selectedFiles, a
                    ' row value of 4 fails the count test and picks _foundCert item 4 - 3 = 1.
                    If ViewAttribute.FreeView(_selectedFiles) > PathSettings.FreeView(i) Then
                        item = StoreStream.FreeView(_selectedFiles, PathSettings.FreeView(i))
                    Else
                        item = StoreStream.FreeView(_foundCert, PathSettings.FreeView(i) - ViewAttribute.FreeView(_selectedFiles))
                    End If
                    ' One invalid ticked entry cancels the whole export with a message before
                    ' anything is written. Entries that are not ticked are never examined.
                    If Not item.IsValid Then
                        Dim item1 As DialogResult = MemoryStack.FreeView(NodeEventArgs.FreeView(56466))
                        Return
                    End If
                    RegistryList.FreeView(checkedFiles, item)
                End If
            Next
            ' With nothing ticked, the export ends silently. The Finally still resets the progress
            ' controls.
            If ViewAttribute.FreeView(checkedFiles) = PackageScope.FreeView(149556) Then
                Return
            End If
            ' Every file in OutlineList.uriDisposed.idList must pass Vector.FreeView. The first
            ' one that fails shows a message and stops the export, because all of these files are
            ' written to the archive later.
            For Each fileName As String In OutlineList.uriDisposed.idList
                If Not Vector.FreeView(fileName) Then
                    Dim item1 As DialogResult = MemoryStack.FreeView(NodeEventArgs.FreeView(56573))
                    Return
                End If
            Next
            Dim verificationCertificate As Boolean = PackageScope.FreeView(149560) <> 0
            ' Signing is only considered when CheckBox1 is ticked. The certificate is the
            ' _allCertificates entry picked by the list's selected position.
            If DirectoryOptions.FreeView(CheckBox1) Then
                verificationCertificate = PackageScope.FreeView(149564) <> 0
                'Проверяем подпись
                cert = ReferenceInfo.FreeView(_allCertificates, AssemblyTable.FreeView(ListSertificates))
                ' Three checks follow on the chosen certificate: ServerAttribute's test and two
                ' comparisons of certificate values against CommandService.FreeView(). Each
                ' failing check sets verificationCertificate to a fixed value and asks the user.
                ' One specific answer ends the export, and any other answer continues with the
                ' flag as set.
                If Not ServerAttribute.FreeView(cert) Then
                    verificationCertificate = PackageScope.FreeView(149568) <> 0
                    Dim resumeResult As DialogResult = ConfigService.FreeView(DomainSettings.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(NodeEventArgs.FreeView(56642), ComponentInvoker.uriDisposed), NodeEventArgs.FreeView(56719))), NodeEventArgs.FreeView(56786), CType(PackageScope.FreeView(149572), MessageBoxButtons), CType(PackageScope.FreeView(149576), MessageBoxIcon))
                    If CInt(resumeResult) = PackageScope.FreeView(149580) Then
                        Return
                    End If
                End If
                If ContextScope.FreeView(PathTable.FreeView(cert), CommandService.FreeView()) > PackageScope.FreeView(149584) Then
                    verificationCertificate = PackageScope.FreeView(149588) <> 0
                    Dim resumeResult As DialogResult = ConfigService.FreeView(DomainSettings.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(NodeEventArgs.FreeView(56815), ComponentInvoker.uriDisposed), NodeEventArgs.FreeView(56719))), NodeEventArgs.FreeView(56786), CType(PackageScope.FreeView(149592), MessageBoxButtons), CType(PackageScope.FreeView(149596), MessageBoxIcon))
                    If CInt(resumeResult) = PackageScope.FreeView(149600) Then
                        Return
                    End If
                End If
                If ContextScope.FreeView(ClientEventArgs.FreeView(cert), CommandService.FreeView()) < PackageScope.FreeView(149604) Then
                    verificationCertificate = PackageScope.FreeView(149608) <> 0
                    Dim resumeResult As DialogResult = ConfigService.FreeView(DomainSettings.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(NodeEventArgs.FreeView(56902), ComponentInvoker.uriDisposed), NodeEventArgs.FreeView(56719))), NodeEventArgs.FreeView(56786), CType(PackageScope.FreeView(149612), MessageBoxButtons), CType(PackageScope.FreeView(149616), MessageBoxIcon))
                    If CInt(resumeResult) = PackageScope.FreeView(149620) Then
                        Return
                    End If
                End If
            End If
            ' timeStr ties the outputs together. It appears in the suggested file name, in an
            ' attribute of the XML and in the name of every archive entry built through
            ' XmlFileSettings or MenuItemSettings.
            Dim timeStr As String = EditorList.FreeView().ToString()
            OptionsAttribute.FreeView(SaveFileDialog1, NodeEventArgs.FreeView(45947))
            DirectoryEditor.FreeView(SaveFileDialog1, OutlineProvider.FreeView(NodeEventArgs.FreeView(56971), timeStr))
            ' The archive is built only for the dialog result equal to the PackageScope constant.
            ' Any other result skips straight to the Finally.
            If CInt(GroupManager.FreeView(SaveFileDialog1)) = PackageScope.FreeView(149624) Then
                SelectionManager.FreeView(lblProgress, NodeEventArgs.FreeView(57000))
                ContextDictionary.acm()
                Dim dwgName As String = WindowResolver.FreeView(OutlineList.uriDisposed.uriDisposed, NodeEventArgs.FreeView(14805))
                'info_xml
                Dim driveTable As XDocument = ActivitySite.FreeView(SolutionTable.FreeView())
                Dim infoEmulator As XElement = ToolbarSerializer.FreeView(ContextSettings.FreeView(driveTable), NodeEventArgs.FreeView(57053))
                SelectionStream.FreeView(RegistryAttribute.FreeView(infoEmulator, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(57076))), timeStr)
                Dim infoSearch As XElement = ToolbarSerializer.FreeView(ContextSettings.FreeView(driveTable), NodeEventArgs.FreeView(57085))
                SelectionStream.FreeView(RegistryAttribute.FreeView(infoSearch, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(57116))), WindowResolver.FreeView(OutlineList.uriDisposed.uriDisposed, NodeEventArgs.FreeView(14826)))
                'info drawing
                Dim info As XElement = ToolbarSerializer.FreeView(ContextSettings.FreeView(driveTable), NodeEventArgs.FreeView(57143))
                ClientToken.FreeView(EmulatorSettings.FreeView(info, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(4738))), WindowResolver.FreeView(OutlineList.uriDisposed.uriDisposed, NodeEventArgs.FreeView(14710)))
                ClientToken.FreeView(EmulatorSettings.FreeView(info, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(26423))), WindowResolver.FreeView(OutlineList.uriDisposed.uriDisposed, NodeEventArgs.FreeView(14725)))
                ClientToken.FreeView(EmulatorSettings.FreeView(info, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(57164))), WindowResolver.FreeView(OutlineList.uriDisposed.uriDisposed, NodeEventArgs.FreeView(14744)))
                Dim attByFileName As XElement = ToolbarSerializer.FreeView(info, NodeEventArgs.FreeView(57173))
                Dim attByFileNames As XElement = ToolbarSerializer.FreeView(attByFileName, NodeEventArgs.FreeView(57200))
                'info files
                For Each fileName As String In OutlineList.uriDisposed.fu
                    Dim el As XElement = TemplateStack.FreeView(attByFileNames)
                    ClientToken.FreeView(el, fileName)

                    OutlineEventArgs.FreeView(attByFileName, el)
                Next
                DatabaseToken.FreeView(attByFileNames)
                Dim info_head As XElement = ToolbarSerializer.FreeView(ContextSettings.FreeView(driveTable), NodeEventArgs.FreeView(57225))
                Dim fHead As XElement = ToolbarSerializer.FreeView(info_head, NodeEventArgs.FreeView(57256))
                SelectionStream.FreeView(RegistryAttribute.FreeView(fHead, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(4738))), WindowResolver.FreeView(OutlineList.uriDisposed.uriDisposed, NodeEventArgs.FreeView(14780)))
                SelectionStream.FreeView(RegistryAttribute.FreeView(fHead, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(57285))), dwgName)
                'info strout1
                Dim checkPaneGroups As XElement = ToolbarSerializer.FreeView(ContextSettings.FreeView(driveTable), NodeEventArgs.FreeView(57296))
                Dim attOutlineBody As XElement = ToolbarSerializer.FreeView(checkPaneGroups, NodeEventArgs.FreeView(57343))
                ' Writes one entry per project file, named with the same XmlFileSettings
                ' expression used when the files are written to the archive. The names in the XML
                ' and the entry names in the ZIP therefore agree.
                For i As Integer = PackageScope.FreeView(149628) To ClientScope.FreeView(OutlineList.uriDisposed.idList) - PackageScope.FreeView(149632) Step PackageScope.FreeView(149636)
                    Dim query As XElement = TemplateStack.FreeView(attOutlineBody)
                    SelectionStream.FreeView(RegistryAttribute.FreeView(query, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(4738))), XmlFileSettings.FreeView(timeStr, ProcessList.FreeView(AssistantToken.FreeView(OutlineList.uriDisposed.idList, i))))

                    OutlineEventArgs.FreeView(checkPaneGroups, query)
                Next
                DatabaseToken.FreeView(attOutlineBody)

                'info strout
                Dim dstout As XElement = ToolbarSerializer.FreeView(ContextSettings.FreeView(driveTable), NodeEventArgs.FreeView(57370))
                Dim dstoutBodySpez As XElement = ToolbarSerializer.FreeView(dstout, NodeEventArgs.FreeView(57395))
                Dim args As Object() = New Object(PackageScope.FreeView(149640) - 1) {}
                args(PackageScope.FreeView(149644)) = PackageScope.FreeView(149648)
                ' The string built from ContextDictionary.fp's result is converted once into cdt.
                ' cdt is computed before the per-file loop and shared by every ticked entry
                ' through AspectContext.FreeView.
                Dim str As String = DomainSettings.FreeView(PaneStack.FreeView(ContextDictionary.fp, args, Nothing))
                Dim saveTime As Boolean = SolutionSettings.FreeView(str)
                SelectionManager.FreeView(lblProgress, NodeEventArgs.FreeView(55920))
                ContextDictionary.acm()
                Dim cdt As List(Of AssemblyScope) = ReferenceSerializer.FreeView(CType(str, Object), PackageScope.FreeView(149652) <> 0)
                SelectionManager.FreeView(lblProgress, NodeEventArgs.FreeView(57418))
                StubContext.FreeView(progressBar1, PackageScope.FreeView(149656) <> 0)
                BitmapQueue.FreeView(progressBar1, PackageScope.FreeView(149660))
                DriveDesigner.FreeView(progressBar1, ViewAttribute.FreeView(checkedFiles))
                PcitureProvider.FreeView(progressBar1, PackageScope.FreeView(149664))
                For Each cond As ConditionConverter In checkedFiles
                    PcitureProvider.FreeView(progressBar1, WindowDesigner.FreeView(progressBar1) + PackageScope.FreeView(149668))
                    ContextDictionary.acm()

                    ' Stops at the first object whose data passes CloseReference. If none passes,
                    ' data keeps whatever the last call returned and is used as is below. A file
                    ' with no objects gets no entry.
                    data = Nothing
                    For Each item As ObjectId In cond.ObjectIds
                        data = OutlineList.uriDisposed.acp(item)
                        If Me.CloseReference(data) Then
                            Exit For
                        End If
                    Next
                    If data Is Nothing Then Continue For
                    Dim query As XElement = TemplateStack.FreeView(dstoutBodySpez)

                    ' strM is derived from one field of the selected data. It is used both as this
                    ' entry's attribute value and as the base of each numbered sub-entry below.
                    Dim strM As String = OutlineList.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(data, PackageScope.FreeView(149672))))
                    SelectionStream.FreeView(RegistryAttribute.FreeView(query, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(26436))), strM)

                    ClientToken.FreeView(EmulatorSettings.FreeView(query, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(26457))), DomainSettings.FreeView(ClientEditor.FreeView(data, PackageScope.FreeView(149676))))

                    Dim el8 As XElement = ToolbarSerializer.FreeView(query, NodeEventArgs.FreeView(57509))

                    ClientToken.FreeView(EmulatorSettings.FreeView(el8, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(14530))), DomainSettings.FreeView(ClientEditor.FreeView(data, PackageScope.FreeView(149680))))

                    ClientToken.FreeView(EmulatorSettings.FreeView(query, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(57522))), DomainSettings.FreeView(ClientEditor.FreeView(data, PackageScope.FreeView(149684))))
                    Dim attByAreaAndLittera As XElement = ToolbarSerializer.FreeView(query, NodeEventArgs.FreeView(57531))
                    ' The area value goes through the string-mapping CloseReference overload. A
                    ' Nothing value yields Registry's default, and an unknown value falls back to
                    ' the last key's code.
                    SelectionStream.FreeView(RegistryAttribute.FreeView(attByAreaAndLittera, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(57552))), Me.CloseReference(DomainSettings.FreeView(ClientEditor.FreeView(data, PackageScope.FreeView(149688)))))
                    Dim scale As Object = IconConverter.FreeView(ClientEditor.FreeView(data, PackageScope.FreeView(149692)))

                    Dim attByScale As XElement = ToolbarSerializer.FreeView(query, NodeEventArgs.FreeView(57569))
                    Dim attByOldScale As XElement = ToolbarSerializer.FreeView(query, NodeEventArgs.FreeView(57604))

                    ' Exactly one of the two scale elements survives. When PaneEditor accepts the
                    ' scale, the new-style element is dropped and the old-style attribute is
                    ' filled. Otherwise the old-style element is dropped and two values go into
                    ' the new-style one.
                    If PaneEditor.FreeView(scale) Then
                        DatabaseToken.FreeView(attByScale)
                        SelectionStream.FreeView(RegistryAttribute.FreeView(attByOldScale, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(57631))), DomainSettings.FreeView(ClientEditor.FreeView(data, PackageScope.FreeView(149696))))
                    Else
                        DatabaseToken.FreeView(attByOldScale)

                        ClientToken.FreeView(EmulatorSettings.FreeView(attByScale, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(57642))), DomainSettings.FreeView(ClientEditor.FreeView(data, PackageScope.FreeView(149700))))
                        ClientToken.FreeView(EmulatorSettings.FreeView(attByScale, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(57669))), DomainSettings.FreeView(ClientEditor.FreeView(data, PackageScope.FreeView(149704))))
                    End If

                    Dim attBySheets As XElement = ToolbarSerializer.FreeView(query, NodeEventArgs.FreeView(11884))
                    Dim attByPg As XElement = ToolbarSerializer.FreeView(attBySheets, NodeEventArgs.FreeView(11931))
                    ' Copies every element of data, from a fixed start index to its end, into a
                    ' sheet entry. When data's count equals the constant below, the whole sheets
                    ' element is dropped, so no empty container is left behind.
                    For i As Integer = PackageScope.FreeView(149708) To MenuType.FreeView(data) - PackageScope.FreeView(149712) Step PackageScope.FreeView(149716)
                        Dim sheet As XElement = TemplateStack.FreeView(attByPg)
                        ClientToken.FreeView(sheet, DomainSettings.FreeView(ClientEditor.FreeView(data, i)))

                        OutlineEventArgs.FreeView(attBySheets, sheet)
                    Next
                    DatabaseToken.FreeView(attByPg)
                    If MenuType.FreeView(data) = PackageScope.FreeView(149720) Then
                        DatabaseToken.FreeView(attBySheets)
                    End If
                    Dim attByApplied As XElement = ToolbarSerializer.FreeView(query, NodeEventArgs.FreeView(57686))
                    Dim attByValue As XElement = ToolbarSerializer.FreeView(query, NodeEventArgs.FreeView(57719))
                    ' Collects this entry's items from its object ids and the shared cdt, then
                    ' replaces them with the result of ContextDictionary.fe.FreeView with
                    ' sizeLimit.
                    Dim data2 As List(Of StubTable) = AspectContext.FreeView(cond.ObjectIds, cdt)
                    Dim sizeLimit As Long = PackageScope.FreeView(149724)
                    data2 = ContextDictionary.fe.FreeView(data2, sizeLimit)

                    ' Above the threshold, the single applied element is dropped and each item
                    ' becomes a numbered value element with its own applied element. At or below
                    ' it, the value element is dropped instead, and only the item at a fixed index
                    ' of data2 is written into the existing applied element.
                    If ProjectTable.FreeView(data2) > PackageScope.FreeView(149728) Then

                        DatabaseToken.FreeView(attByApplied)
                        Dim attByValueEls As XElement = ToolbarSerializer.FreeView(attByValue, NodeEventArgs.FreeView(57740))

                        For ik As Integer = PackageScope.FreeView(149732) To ProjectTable.FreeView(data2) - PackageScope.FreeView(149736) Step PackageScope.FreeView(149744)

                            ContextDictionary.acm()
                            Dim sp_cond As StubTable = ContextEditor.FreeView(data2, ik)

                            ' Reads the data for this item's object id. spData is produced here
                            ' but nothing later in the loop reads it.
                            Dim spData As List(Of Object) = DeploymentAttribute.FreeView(NodeEventArgs.FreeView(10319), CType(sp_cond.uriDisposed, ObjectId), Nothing, Nothing)

                            Dim numerator As XElement = TemplateStack.FreeView(attByValueEls)

                            ' The entry number is ik plus a fixed offset, so numbering follows the
                            ' order of data2 after ContextDictionary.fe has processed it.
                            SelectionStream.FreeView(RegistryAttribute.FreeView(numerator, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(26436))), PartitionToken.FreeView(strM, NodeEventArgs.FreeView(10602), ServerToken.FreeView(ik + PackageScope.FreeView(149740)), NodeEventArgs.FreeView(13961)))

                            ' attByApplied now points into the fresh copy. Each numbered entry
                            ' therefore gets its own applied element, and the dropped template is
                            ' never written to.
                            attByApplied = ToolbarSerializer.FreeView(numerator, NodeEventArgs.FreeView(57686))

                            Me.CloseReference(attByApplied, sp_cond, dwgName)

                            ' An abort raised inside the fill routines returns from the export at
                            ' once. The Using block below has not started yet, so no archive is
                            ' created, and the Finally resets the progress display.
                            If Me._cancelThread Then Return

                            OutlineEventArgs.FreeView(attByValue, numerator)
                        Next

                        DatabaseToken.FreeView(attByValueEls)
                    Else
                        DatabaseToken.FreeView(attByValue)

                        Me.CloseReference(attByApplied, ContextEditor.FreeView(data2, PackageScope.FreeView(149748)), dwgName)

                        If Me._cancelThread Then Return
                    End If

                    data2 = Nothing

                    OutlineEventArgs.FreeView(dstout, query)
                Next
                cdt = Nothing
                checkedFiles = Nothing
                DatabaseToken.FreeView(dstoutBodySpez)

                'Building files
                Dim object_copy_fu As String = StoreLayout.FreeView(StreamConverter.FreeView(SaveFileDialog1))

                SelectionManager.FreeView(lblProgress, NodeEventArgs.FreeView(57759))
                ContextDictionary.acm()
                ' Using disposes the ZipFile on every path, including exceptions thrown while
                ' adding entries.
                Using zUninstal As ZipFile = DeviceTable.FreeView(FormResolver.FreeView(PackageScope.FreeView(149752)))
                    ' Serializes the finished XDocument to bytes. driveTable is then cleared,
                    ' because only these bytes are used from here on.
                    Dim byteArrayUninstal As Byte() = MethodSite.FreeView(DeviceToken.FreeView(), ConnectionStack.FreeView(driveTable))
                    driveTable = Nothing
                    Dim writeUninstal As ZipEntry = StreamFactory.FreeView(zUninstal, MenuItemSettings.FreeView(NodeEventArgs.FreeView(56971), timeStr, NodeEventArgs.FreeView(22205)), byteArrayUninstal)
                    ' When signing stays enabled, the XML bytes get a second entry next to them.
                    ' It holds the CMS signature from the byte-array CloseReference overload and
                    ' is named with a different suffix.
                    If verificationCertificate Then
                        Dim sign As ZipEntry = StreamFactory.FreeView(zUninstal, MenuItemSettings.FreeView(NodeEventArgs.FreeView(56971), timeStr, NodeEventArgs.FreeView(57798)), Me.CloseReference(byteArrayUninstal, cert))
                    End If

                    BitmapQueue.FreeView(progressBar1, PackageScope.FreeView(149756))
                    DriveDesigner.FreeView(progressBar1, ClientScope.FreeView(OutlineList.uriDisposed.idList))
                    PcitureProvider.FreeView(progressBar1, PackageScope.FreeView(149760))

                    For i As Integer = PackageScope.FreeView(149764) To ClientScope.FreeView(OutlineList.uriDisposed.idList) - PackageScope.FreeView(149768) Step PackageScope.FreeView(149776)
                        Dim fName As String = XmlFileSettings.FreeView(timeStr, ProcessList.FreeView(AssistantToken.FreeView(OutlineList.uriDisposed.idList, i)))

                        PcitureProvider.FreeView(progressBar1, WindowDesigner.FreeView(progressBar1) + PackageScope.FreeView(149772))

                        ' With signing, each project file is read into memory, so both the file
                        ' and its signature can be added as byte entries. Without signing, the
                        ' entry comes straight from the file path and fName is then applied to it
                        ' through ServerSerializer.FreeView.
                        If verificationCertificate Then
                            SelectionManager.FreeView(lblProgress, NodeEventArgs.FreeView(57815))
                            ContextDictionary.acm()
                            Dim files As Byte() = CommandSite.FreeView(AssistantToken.FreeView(OutlineList.uriDisposed.idList, i))
                            Dim write As ZipEntry = StreamFactory.FreeView(zUninstal, fName, files)
                            Dim writeSign As ZipEntry = StreamFactory.FreeView(zUninstal, OutlineProvider.FreeView(fName, NodeEventArgs.FreeView(37472)), Me.CloseReference(files, cert))
                        Else
                            SelectionManager.FreeView(lblProgress, NodeEventArgs.FreeView(57910))
                            ContextDictionary.acm()
                            Dim files As ZipEntry = StreamStream.FreeView(zUninstal, AssistantToken.FreeView(OutlineList.uriDisposed.idList, i))
                            ServerSerializer.FreeView(files, fName)
                        End If
                    Next
                    driveTable = Nothing
                    SelectionManager.FreeView(lblProgress, NodeEventArgs.FreeView(58003))
                    ContextDictionary.acm()
                    ' Writes the finished archive to the path chosen in SaveFileDialog1. This is
                    ' the only step that creates the output file.
                    VectorScope.FreeView(zUninstal, StreamConverter.FreeView(SaveFileDialog1))
                End Using
                SelectionManager.FreeView(lblProgress, "")
                StubContext.FreeView(progressBar1, PackageScope.FreeView(149780) <> 0)
                PcitureProvider.FreeView(progressBar1, PackageScope.FreeView(149784))
                Dim item1 As DialogResult = MemoryStack.FreeView(NodeEventArgs.FreeView(58036))
            End If
        Catch ex As Exception
            ' Any exception during the export is reported in a message box built from
            ' ActivityLayout's text for the exception. The Finally then restores the progress
            ' label and bar.
            Dim resumeResult As DialogResult = MemoryStack.FreeView(ActivityLayout.FreeView(ex))
        Finally
            SelectionManager.FreeView(lblProgress, "")
            StubContext.FreeView(progressBar1, PackageScope.FreeView(149788) <> 0)
            PcitureProvider.FreeView(progressBar1, PackageScope.FreeView(149792))
        End Try
    End Sub

    ''' <summary>
    ''' Подписание файла сертификатом с закрытым ключом
    ''' </summary>
    ''' <param name="fileInfo"></param>
    ''' <returns></returns>
    Private Function CloseReference(ByVal fileInfo As Byte(), ByVal cert As X509Certificate2) As Byte()
        Dim signer As CmsSigner
        Dim fileContentInfo As ContentInfo = ActionSettings.FreeView(fileInfo)
        Dim signedFileInfo As Byte()
        Dim signedData As SignedCms = DeviceConverter.FreeView(fileContentInfo, PackageScope.FreeView(149796) <> 0)
        signer = ProcessSite.FreeView(cert)
        ' interval is computed from the signer and TextFileInvoker.FreeView(), but no later step
        ' reads it.
        Dim interval As Integer = CommandCollection.FreeView(EditorSerializer.FreeView(signer), TextFileInvoker.FreeView())

        XmlFile.FreeView(signedData, signer, PackageScope.FreeView(149800) <> 0)
        signedFileInfo = PcitureSettings.FreeView(signedData)

        fileContentInfo = Nothing
        signedData = Nothing
        signer = Nothing
        Return signedFileInfo
    End Function

    ''' <summary>
    ''' Writes y as an attribute, then fills a child element with the node x itself and then each of
    ''' its Children. _cancelThread is checked before every child, so one failed child stops the
    ''' remaining children and, through the caller's check, the whole export.
    ''' </summary>
    Private Sub CloseReference(ByVal o As XElement, ByVal x As StubTable, ByVal y As String)
        SelectionStream.FreeView(RegistryAttribute.FreeView(o, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(58097))), y)

        Dim el As XElement = ToolbarSerializer.FreeView(o, NodeEventArgs.FreeView(58112))

        Me.CloseReference(el, x)

        For Each sp_cond As StubTable In x.Children
            If Me._cancelThread Then
                Return
            End If
            Me.CloseReference(el, sp_cond)
        Next

        DatabaseToken.FreeView(el)
    End Sub

    ''' <summary>
    ''' Заполнение выходного документа по файлам
    ''' </summary>
    ''' <param name="o"></param>
    ''' <param name="x"></param>
    Private Sub CloseReference(ByVal o As XElement, ByVal x As StubTable)
        Dim el15 As XElement = Nothing
        Dim temp_num_cond As AssemblyScope = Nothing
        Dim templ_el As XElement = TemplateStack.FreeView(o)

        Dim el2 As XElement = ToolbarSerializer.FreeView(templ_el, NodeEventArgs.FreeView(58147))

        For i As Integer = PackageScope.FreeView(149804) To CommandFactory.FreeView(x.FreeView()) - PackageScope.FreeView(149808) Step PackageScope.FreeView(149832)
            Dim spec_cond As AssemblyScope = ToolbarConverter.FreeView(x.FreeView(), i)

            Dim el4 As XElement = TemplateStack.FreeView(el2)
            Dim el5 As XElement = ToolbarSerializer.FreeView(el4, NodeEventArgs.FreeView(26280))

            Dim attByHandle As XAttribute = RegistryAttribute.FreeView(el5, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(171)))

            ' Both numeric values are converted with VectorSet.FreeView using fixed PackageScope
            ' arguments and written as text through StubList.FreeView.
            Dim value As Double = VectorSet.FreeView(spec_cond.uriDisposed, PackageScope.FreeView(149812))

            SelectionStream.FreeView(attByHandle, StubList.FreeView(value))

            Dim attByName As XAttribute = RegistryAttribute.FreeView(el5, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(168)))

            value = VectorSet.FreeView(spec_cond.uriLength, PackageScope.FreeView(149816))

            SelectionStream.FreeView(attByName, StubList.FreeView(value))
            SelectionStream.FreeView(RegistryAttribute.FreeView(el5, EmulatorInvoker.FreeView(NodeEventArgs.FreeView(58180))), spec_cond.au)

            ' When GroupHelper.FreeView accepts the entry's text, the user gets a message and the
            ' export is cancelled through _cancelThread.
            If GroupHelper.FreeView(SelectionSerializer.FreeView(spec_cond.au), NodeEventArgs.FreeView(7827)) Then
                Dim str_cond As DialogResult = MemoryStack.FreeView(DomainSettings.FreeView(SymbolStack.FreeView(SymbolStack.FreeView(NodeEventArgs.FreeView(58205), ComponentInvoker.uriDisposed), NodeEventArgs.FreeView(58294))))

                _cancelThread = PackageScope.FreeView(149820) <> 0
            End If

            ' Returning here leaves templ_el unattached, so none of this node's partial output
            ' reaches the document.
            If Me._cancelThread Then
                Return
            End If

            OutlineEventArgs.FreeView(templ_el, el4)

            ' Keeps the item at the fixed index and a copy of its element, to be repeated after
            ' the last item.
            If i = PackageScope.FreeView(149824) Then
                temp_num_cond = spec_cond
                el15 = TemplateStack.FreeView(el4)
            End If

            ' On the last item the comparison uses And, so both pairs are always compared. For
            ' items A, B, C where C differs from A, the output is A, B, C and then A's copy again.
            ' When C's two numbers equal A's, the repeat is skipped.
            If i = CommandFactory.FreeView(x.FreeView()) - PackageScope.FreeView(149828) Then
                If spec_cond.uriDisposed = temp_num_cond.uriDisposed And spec_cond.uriLength = temp_num_cond.uriLength Then
                    Continue For
                End If

                OutlineEventArgs.FreeView(templ_el, el15)
            End If
        Next
        DatabaseToken.FreeView(el2)

        OutlineEventArgs.FreeView(IconQueue.FreeView(o), templ_el)
    End Sub

    ''' <summary>
    ''' Maps o to a code by comparing it with a fixed list of keys. The first match wins, and an
    ''' unmatched value gets the same code as the last key. A Nothing argument returns
    ''' Registry.FreeView's value without any lookup. If ContextDictionary.fo is still not set after
    ''' EditorLoader.FreeView, a dialog is shown and the result is an empty string.
    ''' </summary>
    Private Function CloseReference(ByVal o As String) As String
        If o Is Nothing Then
            Return Registry.FreeView(PackageScope.FreeView(149836))
        End If

        If Not ContextDictionary.fo Then
            Dim loaded As Boolean = EditorLoader.FreeView()
        End If

        Dim result As String

        If ContextDictionary.fo Then
            Dim temp As String = NodeEventArgs.FreeView(226)
            Dim value As String = o

            ' Each comparison goes through BitmapResolver with a fixed flag, and a branch matches
            ' when the result equals its PackageScope constant.
            If BitmapResolver.FreeView(value, NodeEventArgs.FreeView(226), PackageScope.FreeView(149840) <> 0) = PackageScope.FreeView(149844) Then
                temp = NodeEventArgs.FreeView(12577)
            ElseIf BitmapResolver.FreeView(value, NodeEventArgs.FreeView(223), PackageScope.FreeView(149848) <> 0) = PackageScope.FreeView(149852) Then
                temp = NodeEventArgs.FreeView(12552)
            ElseIf BitmapResolver.FreeView(value, NodeEventArgs.FreeView(10590), PackageScope.FreeView(149856) <> 0) = PackageScope.FreeView(149860) Then
                temp = NodeEventArgs.FreeView(12602)
            ElseIf BitmapResolver.FreeView(value, NodeEventArgs.FreeView(10593), PackageScope.FreeView(149864) <> 0) = PackageScope.FreeView(149868) Then
                temp = NodeEventArgs.FreeView(12627)
            ElseIf BitmapResolver.FreeView(value, NodeEventArgs.FreeView(10596), PackageScope.FreeView(149872) <> 0) = PackageScope.FreeView(149876) Then
                temp = NodeEventArgs.FreeView(12652)
            ElseIf BitmapResolver.FreeView(value, NodeEventArgs.FreeView(10599), PackageScope.FreeView(149880) <> 0) = PackageScope.FreeView(149884) Then
                temp = NodeEventArgs.FreeView(12677)
            ElseIf BitmapResolver.FreeView(value, NodeEventArgs.FreeView(12702), PackageScope.FreeView(149888) <> 0) = PackageScope.FreeView(149892) Then
                temp = NodeEventArgs.FreeView(12705)
            ElseIf BitmapResolver.FreeView(value, NodeEventArgs.FreeView(12730), PackageScope.FreeView(149896) <> 0) = PackageScope.FreeView(149900) Then
                temp = NodeEventArgs.FreeView(12733)
            Else
                temp = NodeEventArgs.FreeView(12733)
            End If

            result = temp
        Else
            Dim dialogResult1 As DialogResult = SolutionScope.FreeView(New ViewCollection())

            result = ""
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns Nothing for every input. The argument is never read.
    ''' </summary>
    Private Function GetValue(ByVal o As String) As Object
        Dim value As Object = Nothing
        Return value
    End Function

    ''' <summary>
    ''' Отображение сертификатов из хранилища
    ''' </summary>
    ''' <param name="o"></param>
    ''' <param name="x"></param>
    Private Sub OpenFile(ByVal o As Object, ByVal x As EventArgs) Handles Button2.Click
        Dim myPath As String = NodeEventArgs.FreeView(37291)
        Dim path2 As String = NodeEventArgs.FreeView(37009)
        Try
            If BitmapResolver.FreeView(CommandEventArgs.FreeView(Button2), path2, PackageScope.FreeView(149904) <> 0) = PackageScope.FreeView(149908) Then
                _allCertificates = DiskInvoker.FreeView()
                ControlInvoker.FreeView(Button2, myPath)
            ElseIf BitmapResolver.FreeView(CommandEventArgs.FreeView(Button2), myPath, PackageScope.FreeView(149912) <> 0) = PackageScope.FreeView(149916) Then
                ' The store is closed in Finally, so a failure while reading it does not leave it
                ' open. The Catch below reports the error, and the button text stays unchanged.
                Dim rootStore As X509Store = ControlTable.FreeView(CType(PackageScope.FreeView(149920), StoreName), CType(PackageScope.FreeView(149924), StoreLocation))
                Bookmark.FreeView(rootStore, CType(PackageScope.FreeView(149928), OpenFlags))
                Try
                    _allCertificates = ToolbarLoader.FreeView(rootStore)
                Finally
                    rootStore.Close()
                End Try
                ControlInvoker.FreeView(Button2, path2)
            End If
        Catch ex As Exception
            Dim ex1 As Exception = ex
            Dim resumeResult As DialogResult = MemoryStack.FreeView(ActivityLayout.FreeView(ex1))
        End Try
        TextFileStack.FreeView(EditorService.FreeView(ListSertificates))
        Try

            ' Rebuilds the list items in collection order, keeping positions aligned with
            ' _allCertificates for the export's lookup.
            For Each item As X509Certificate In _allCertificates
                Dim elem As String = DiskInvoker.FreeView(FunctionOptions.FreeView(item), DockingPaneHelper.FreeView(item), TextFileList.FreeView(ProjectResolver.FreeView(item)), TextFileList.FreeView(ControlConverter.FreeView(item)))
                Dim pos As Integer = NodeResolver.FreeView(EditorService.FreeView(ListSertificates), elem)
            Next

            ServerConverter.FreeView(ListSertificates, PackageScope.FreeView(149932))
        Catch ex As Exception
            Dim resumeResult As DialogResult = ConfigService.FreeView(NodeEventArgs.FreeView(37340), NodeEventArgs.FreeView(37417), CType(PackageScope.FreeView(149936), MessageBoxButtons), CType(PackageScope.FreeView(149940), MessageBoxIcon))
        End Try
    End Sub

    ''' <summary>
    ''' Makes Panel1 follow CheckBox1's checked state whenever the box changes.
    ''' </summary>
    Private Sub ExitDockingPane(ByVal o As Object, ByVal x As EventArgs) Handles CheckBox1.CheckedChanged
        TextFileOptions.FreeView(Panel1, DirectoryOptions.FreeView(CheckBox1))
    End Sub

    ''' <summary>
    ''' Only a click in a button cell refreshes the grid through JoinPciture. Clicks on other cell
    ''' types are ignored.
    ''' </summary>
    Private Sub CloseReference(ByVal o As Object, ByVal x As DataGridViewCellEventArgs) Handles dataGridView1.CellContentClick
        Dim grid As DataGridView = CType(o, DataGridView)
        Dim cell As DataGridViewCell = ProcessHelper.FreeView(grid)
        If TypeOf cell Is DataGridViewButtonCell Then
            Me.JoinPciture()
        End If
    End Sub

    ''' <summary>
    ''' All three conditions must hold. The row and column values from the event are then used to
    ''' index the grid's cells, and the column value must not be negative. Because of And, the first
    ''' two tests are always evaluated.
    ''' </summary>
    Private Sub CloseReference(ByVal o As Object, ByVal x As DataGridViewCellMouseEventArgs) Handles dataGridView1.CellMouseClick
        If CInt(Activator.FreeView(x)) = PackageScope.FreeView(149944) And If(OptionsOptions.FreeView(x) < PackageScope.FreeView(149948), 1, 0) = PackageScope.FreeView(149952) AndAlso IconTable.FreeView(x) >= 0 Then
            ' Hands the clicked cell to the grid, then opens the context menu. The menu's item
            ' calls JoinPciture, which reads its row from the cell that ProcessHelper returns for
            ' the grid.
            DomainSite.FreeView(dataGridView1, ActionInfo.FreeView(ToolboxDictionary.FreeView(MethodInfo.FreeView(AssemblyOptions.FreeView(dataGridView1), OptionsOptions.FreeView(x))), IconTable.FreeView(x)))
            OutlineFactory.FreeView(contextMenuStripFiles, ProcessConverter.FreeView(), CType(PackageScope.FreeView(149956), ToolStripDropDownDirection))
        End If
    End Sub


    ''' <summary>
    ''' Acts on the entry of the current row through MethodHelper.FreeView with that entry's block
    ''' id. Then it refreshes every grid row from its entry's block data. A row whose validity
    ''' equals the constant is revalidated, and empty idList or uriDisposed fields are filled from
    ''' the data. The loop covers _selectedFiles and then _foundCert, matching the row order from
    ''' load.
    ''' </summary>
    Private Sub JoinPciture()
        Dim index As Integer = FileManager.FreeView(ProcessHelper.FreeView(dataGridView1))
        Dim ids As List(Of ObjectId)
        Dim cond As ConditionConverter

        If ViewAttribute.FreeView(_selectedFiles) > index Then
            cond = StoreStream.FreeView(_selectedFiles, index)
        Else
            cond = StoreStream.FreeView(_foundCert, index - ViewAttribute.FreeView(_selectedFiles))
        End If

        ids = ReferenceManager.FreeView()
        ResourceManager.FreeView(ids, cond.BlockId)

        MethodHelper.FreeView(ids, ReferenceManager.FreeView(), PackageScope.FreeView(149960), PackageScope.FreeView(149964) <> 0)
        For i As Integer = PackageScope.FreeView(149968) To ViewAttribute.FreeView(_selectedFiles) + ViewAttribute.FreeView(_foundCert) - PackageScope.FreeView(149972) Step PackageScope.FreeView(150044)

            If ViewAttribute.FreeView(_selectedFiles) > i Then
                cond = StoreStream.FreeView(_selectedFiles, i)
            Else
                cond = StoreStream.FreeView(_foundCert, i - ViewAttribute.FreeView(_selectedFiles))
            End If
            Dim data2 As List(Of Object) = OutlineList.uriDisposed.acp(cond.BlockId)

            ' Revalidation uses And, so CheckRequiredProjectData and the data check both run. The
            ' entry stays valid only if both succeed. An entry is only revalidated when its block
            ' data holds more elements than the threshold.
            If If(cond.IsValid, 1, 0) = PackageScope.FreeView(149976) And MenuType.FreeView(data2) > PackageScope.FreeView(149980) Then
                cond.IsValid = CheckRequiredProjectData() And Me.CloseReference(data2)
            End If
            ' Fields are only filled while they still compare equal to the empty string. Values
            ' already present are never overwritten by the block data.
            If BitmapResolver.FreeView(cond.idList, "", PackageScope.FreeView(149984) <> 0) = PackageScope.FreeView(149988) And MenuType.FreeView(data2) > PackageScope.FreeView(149992) Then
                cond.idList = DeviceDesigner.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(data2, PackageScope.FreeView(149996))))
            End If
            If BitmapResolver.FreeView(cond.uriDisposed, "", PackageScope.FreeView(150000) <> 0) = PackageScope.FreeView(150004) And MenuType.FreeView(data2) > PackageScope.FreeView(150008) Then
                cond.uriDisposed = DeviceDesigner.FreeView(PathLoader.DetachTreeNode(ClientEditor.FreeView(data2, PackageScope.FreeView(150012))))
            End If
            Dim item As DataGridViewRow = MethodInfo.FreeView(AssemblyOptions.FreeView(dataGridView1), i)
            Dim checkCell As DataGridViewCheckBoxCell = CType(ActionInfo.FreeView(ToolboxDictionary.FreeView(item), PackageScope.FreeView(150016)), DataGridViewCheckBoxCell)
            ' Keeps the same name format as at load: the prefix for _selectedFiles rows and the
            ' plain name for _foundCert rows.
            If ViewAttribute.FreeView(_selectedFiles) > i Then
                OutlineService.FreeView(ActionInfo.FreeView(ToolboxDictionary.FreeView(item), PackageScope.FreeView(150020)), OutlineProvider.FreeView(NodeEventArgs.FreeView(13466), PathLoader.DetachTreeNode(cond.Name)))
            Else
                OutlineService.FreeView(ActionInfo.FreeView(ToolboxDictionary.FreeView(item), PackageScope.FreeView(150024)), PathLoader.DetachTreeNode(cond.Name))
            End If
            Dim cell As DataGridViewCell
            ' An invalid entry gets the marker text appended to the cell's current value again.
            ' Refreshing a row that is still invalid therefore repeats the marker each time.
            If Not cond.IsValid Then
                cell = ActionInfo.FreeView(ToolboxDictionary.FreeView(item), PackageScope.FreeView(150028))
                OutlineService.FreeView(cell, SymbolStack.FreeView(MenuSite.FreeView(cell), NodeEventArgs.FreeView(56362)))
            Else
                OutlineService.FreeView(checkCell, PackageScope.FreeView(150032) <> 0)
            End If

            Dim countCell As DataGridViewCell = ActionInfo.FreeView(ToolboxDictionary.FreeView(item), PackageScope.FreeView(150036))
            Dim objCount As Integer = ResourceInfo.FreeView(cond.ObjectIds)
            OutlineService.FreeView(countCell, ServerToken.FreeView(objCount))
            OutlineService.FreeView(ActionInfo.FreeView(ToolboxDictionary.FreeView(item), PackageScope.FreeView(150040)), cond.idList)

        Next
    End Sub

    ''' <summary>
    ''' The context-menu item runs the same refresh as a click on a button cell.
    ''' </summary>
    Private Sub InsertClient(ByVal o As Object, ByVal x As EventArgs) Handles получитьToolStripMenuItem.Click
        Me.JoinPciture()
    End Sub


    ''' <summary>
    ''' Holds one grid row's entry. BlockId selects the data read by JoinPciture, and ObjectIds are
    ''' the objects searched and exported by OrderPane. IsValid gates both the checkbox and the
    ''' export, and idList is shown in the grid and filled in from block data while it is empty.
    ''' </summary>
    Private Class ConditionConverter
        Public uriDisposed As String = ""
        Public Name As Object
        Public idList As String = ""
        Public IsValid As Boolean = PackageScope.FreeView(150056) <> 0
        Public BlockId As ObjectId = New ObjectId()
        Public ObjectIds As New List(Of ObjectId)
    End Class
End Class
