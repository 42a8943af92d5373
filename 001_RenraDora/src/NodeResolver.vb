' Shows a Windows Forms dialog inside AutoCAD that lists entries in a grid, lets the user tick
' some, and exports the ticked ones to a zip archive built from an XML document and, depending on
' a checkbox, CMS signatures made with a certificate from an X509 store. NodeResolver_Load fills
' the certificate list and then the grid, appending rows for mainFiles first and extraFiles after
' them. The export handler and SelectFileInDrawing depend on that order: they turn a grid row
' index back into an entry of one of the two lists. The export walks each ticked entry through
' IsColumnValid and the WriteTemplateGroup/WriteTemplates pair, which share the stopRequested flag
' so any of them can end the export early. SignData turns a byte array and a certificate into
' signature bytes that are stored in the archive next to the data they sign.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Ionic.Zip
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Pkcs


Partial Public Class NodeResolver
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Select-all toggle state. btnSelect_Click writes it into every row's check cell and then
    ''' inverts it, so pressing the button repeatedly alternates between the two states and the
    ''' button caption changes to match.
    ''' </summary>
    Private allSelected As Boolean = DriveQueue.ReduceProject(150024)
    ''' <summary>
    ''' Certificates shown in ListSertificates, which is filled by iterating this collection in
    ''' order. Button1_Click passes this collection, together with a value read from the list, to
    ''' MenuContext.ReduceProject, so whenever this field is replaced the list has to be rebuilt
    ''' from it, as NodeResolver_Load and Button2_Click both do.
    ''' </summary>
    Private certificates As X509Certificate2Collection = New X509Certificate2Collection
    ''' <summary>
    ''' Entries whose rows come first in dataGridView1. A row index smaller than this list's size,
    ''' as measured by ProjectType.ReduceProject, addresses this list directly.
    ''' </summary>
    Private mainFiles As List(Of TemplateQueue) = New List(Of TemplateQueue)
    ''' <summary>
    ''' Entries whose rows follow the mainFiles rows. A row index is turned into a position here by
    ''' subtracting the size of mainFiles, so this list must never be filled before mainFiles.
    ''' </summary>
    Private extraFiles As List(Of TemplateQueue) = New List(Of TemplateQueue)
    ''' <summary>
    ''' Cancellation flag shared by the export code. Button1_Click resets it at the start,
    ''' WriteTemplates sets it when a template fails its check, and WriteTemplateGroup and the
    ''' export loop read it after each unit of work so they can leave early.
    ''' </summary>
    Private stopRequested As Boolean = DriveQueue.ReduceProject(150028)


    ''' <summary>
    ''' InitializeComponent has to run before any handler so that the grid, buttons, list and
    ''' progress controls exist when Load touches them.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Passes the form to DeviceAttribute.ReduceProject. NodeResolver_Load makes the same call on
    ''' its failure paths.
    ''' </summary>
    Private Sub btnClose_Click(ByVal o As Object, ByVal x As System.EventArgs) Handles btnClose.Click
        DeviceAttribute.ReduceProject(Me)
    End Sub

    ''' <summary>
    ''' Applies the current allSelected state to every grid row, then flips the state for the next
    ''' press.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal o As Object, ByVal x As System.EventArgs) Handles btnSelect.Click
        Dim rowCurrent As DataGridViewRow
        For Each rowCurrent In dataGridView1.Rows
            ' Each row's check cell is looked up through MenuSerializer.ReduceProject and
            ' BookmarkHelper.ReduceProject with a fixed column value from
            ' DriveQueue.ReduceProject.
            Dim checkBox As DataGridViewCheckBoxCell = BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowCurrent), DriveQueue.ReduceProject(148808))
            ' The Boolean state is turned into 1 or 0 so it can be compared with the integer from
            ' DriveQueue.ReduceProject(148812). The Boolean result of that comparison is what goes
            ' into the cell.
            PartitionSet.ReduceProject(checkBox, If(Me.allSelected, 1, 0) = DriveQueue.ReduceProject(148812))
        Next


        ' The state and caption only change when the row-count test passes, so pressing the button
        ' on an empty grid changes nothing.
        If OptionsCollection.ReduceProject(StoreProvider.ReduceProject(dataGridView1)) > DriveQueue.ReduceProject(148816) Then
            ' Uses the same 1/0 conversion as the cell update above, so the stored state becomes
            ' the outcome of that comparison and not a plain Not.
            Me.allSelected = If(Me.allSelected, 1, 0) = DriveQueue.ReduceProject(148820)
            ' The caption is chosen from the new state, so it describes what the next press will
            ' do rather than what this press did.
            If Me.allSelected = False Then
                SolutionService.ReduceProject(btnSelect, OutlineProvider.ReduceProject(55576))
            Else
                SolutionService.ReduceProject(btnSelect, OutlineProvider.ReduceProject(56213))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Load runs in a fixed order: the precondition checks, then the certificate list, then the
    ''' grid rows for mainFiles followed by those for extraFiles. The grid order set here is the one
    ''' every row-index lookup elsewhere in the form relies on.
    ''' </summary>
    Private Sub NodeResolver_Load(ByVal o As Object, ByVal x As System.EventArgs) Handles Me.Load
        Dim result As DialogResult
        ' After DeviceAttribute.ReduceProject(Me) runs, execution carries on into the following
        ' steps, because there is no Exit Sub here.
        If ContextDictionary.fe.ReduceProject() = False Then
            result = AspectProvider.ReduceProject(ContextDictionary.fe.aan())
            DeviceAttribute.ReduceProject(Me)
        End If
        ' Clears the progress label before any long-running step.
        MenuStack.ReduceProject(lblProgress, "")
        Dim linesLoad As Integer
        ' The message passed to PartitionSettings.ReduceProject is assembled from OutlineProvider
        ' strings around TemplateScope.lockInitialized. When the answer matches
        ' DriveQueue.ReduceProject(148832), a StreamLayout dialog is opened; any other answer
        ' sends the form to DeviceAttribute.ReduceProject.
        If TemplateScope.ReduceProject() = False Then
            Try
                ' Any exception raised while asking or opening the dialog is caught and discarded,
                ' and loading continues with the checks below.
                linesLoad = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(AddinLayout.ReduceProject(AddinLayout.ReduceProject(OutlineProvider.ReduceProject(15238), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(14951))), OutlineProvider.ReduceProject(13905), DriveQueue.ReduceProject(148824), DriveQueue.ReduceProject(148828))
                If (linesLoad = DriveQueue.ReduceProject(148832)) Then
                    result = AspectProvider.ReduceProject(New StreamLayout())
                Else
                    DeviceAttribute.ReduceProject(Me)
                End If
            Catch ex As System.Exception
            End Try
        End If

        ' ContextDictionary.acm is called between the stages of loading and inside each row loop
        ' below.
        ContextDictionary.acm()

        ' TemplateScope is checked again after the prompt above, because the dialog opened there
        ' may have changed the outcome.
        If TemplateScope.ReduceProject() = False Then
            DeviceAttribute.ReduceProject(Me)
        End If

        ' Two nested Try blocks. The outer one covers obtaining and opening the store and reports
        ' failure through PathAttribute. The inner one covers reading the certificates, and a
        ' failure there only changes CheckBox1.
        Try
            Dim Store As X509Store = ConfigAttribute.ReduceProject(DriveQueue.ReduceProject(148836), DriveQueue.ReduceProject(148840))
            MenuItemEditor.ReduceProject(Store, DriveQueue.ReduceProject(148844))
            Try
                Me.certificates = TemplateCollection.ReduceProject(Store)
                ' CheckBox1 gets one of two values depending on whether the number of certificates
                ' passes the DriveStack.ReduceProject test, so an empty store leaves the checkbox
                ' in the other state.
                If DriveStack.ReduceProject(Me.certificates) > DriveQueue.ReduceProject(148848) Then
                    RegistryContext.ReduceProject(CheckBox1, DriveQueue.ReduceProject(148852))
                Else
                    RegistryContext.ReduceProject(CheckBox1, DriveQueue.ReduceProject(148856))
                End If

                ' Every certificate adds exactly one list line, in the collection's order. This
                ' keeps list positions and collection positions in step, which the export relies
                ' on when it picks a signer.
                For Each mycert As X509Certificate2 In Me.certificates
                    ' The display text is built by ConditionDictionary.ReduceProject from four
                    ' values read from the certificate, two of them passed through
                    ' PcitureContext.ReduceProject first.
                    Dim FriendlyName As String = ConditionDictionary.ReduceProject(PathType.ReduceProject(mycert), ActivatorEditor.ReduceProject(mycert), PcitureContext.ReduceProject(BookmarkDesigner.ReduceProject(mycert)), PcitureContext.ReduceProject(PackageEventArgs.ReduceProject(mycert)))
                    Dim item As Integer = FunctionCollection.ReduceProject(ReferenceStream.ReduceProject(ListSertificates), FriendlyName)
                Next
                ' Selects an initial list entry once the list is filled.
                DriveSet.ReduceProject(ListSertificates, DriveQueue.ReduceProject(148860))
            Catch ex As System.Exception
                ' Any failure while reading or listing certificates falls back to setting
                ' CheckBox1 with a different value, so signing is not offered with an incomplete
                ' list.
                RegistryContext.ReduceProject(CheckBox1, DriveQueue.ReduceProject(148864))
            End Try
            ' Placed after the inner Try, so the store is closed even when reading the
            ' certificates failed.
            Store.Close()
        Catch ex As System.Exception
            Dim resultErr As DialogResult = PathAttribute.ReduceProject(PluginHelper.ReduceProject(ex))
        End Try
        ' The grid is only filled when TemplateScope passes. Otherwise Load ends here, leaving
        ' mainFiles and extraFiles as the empty lists the fields start with.
        If TemplateScope.ReduceProject() = False Then
            Exit Sub
        End If

        MenuStack.ReduceProject(lblProgress, OutlineProvider.ReduceProject(56232))

        ContextDictionary.acm()
        ' New Object(n - 1) {} creates n slots with indexes 0 to n - 1, so the array length equals
        ' the value DriveQueue.ReduceProject returns. One slot is then filled before the array
        ' goes to BuilderToken.ReduceProject.
        Dim args As Object() = New Object(DriveQueue.ReduceProject(148868) - 1) {}
        args(DriveQueue.ReduceProject(148872)) = DriveQueue.ReduceProject(148876)
        ' ShowStream receives the prefix OutlineProvider.ReduceProject(13386) together with the
        ' converted result of BuilderToken.ReduceProject. The key column below is written with the
        ' same prefix for main entries.
        Me.mainFiles = Me.ShowStream(OutlineProvider.ReduceProject(13386), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)))
        ConnectionManager.ReduceProject(progressBar1, DriveQueue.ReduceProject(148880))
        EmulatorManager.ReduceProject(progressBar1, DriveQueue.ReduceProject(148884))
        ' The progress range is set from the size of mainFiles, and the loop advances the bar by
        ' DriveQueue.ReduceProject(148892) per entry.
        TemplateSettings.ReduceProject(progressBar1, ProjectType.ReduceProject(Me.mainFiles))
        TreeNodeToken.ReduceProject(progressBar1, DriveQueue.ReduceProject(148888))
        For Each ff As TemplateQueue In Me.mainFiles
            TreeNodeToken.ReduceProject(progressBar1, ProcessQueue.ReduceProject(progressBar1) + DriveQueue.ReduceProject(148892))
            ContextDictionary.acm()

            ' Adds a grid row for this entry. Rows are appended in list order, which keeps row
            ' index and list position aligned.
            Dim ColumnFormat As Integer = VectorQueue.ReduceProject(StoreProvider.ReduceProject(dataGridView1))
            ' EntityIds is replaced by what EmulatorProvider.ReduceProject returns for it. The
            ' count column below and the export then work on that replaced list.
            ff.EntityIds = EmulatorProvider.ReduceProject(ff.EntityIds)
            ' The row being filled is found from the grid's row count minus an offset, not from a
            ' stored index. Rows therefore have to be appended one at a time, immediately before
            ' they are filled.
            Dim rowFile As DataGridViewRow = NodeProvider.ReduceProject(StoreProvider.ReduceProject(dataGridView1), OptionsCollection.ReduceProject(StoreProvider.ReduceProject(dataGridView1)) - DriveQueue.ReduceProject(148896))
            Dim checkCell As DataGridViewCheckBoxCell = BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowFile), DriveQueue.ReduceProject(148900))
            ' For main entries the key column holds FileKey joined with the
            ' OutlineProvider.ReduceProject(13386) prefix through TreeNodeList.ReduceProject.
            ' SelectFileInDrawing writes main rows the same way, so a refresh does not change how
            ' they look.
            PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowFile), DriveQueue.ReduceProject(148904)), TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(13386), ConfigTable.OrderBookmark(ff.FileKey)))
            ' An invalid entry keeps its checkbox untouched and gets a marker instead: the cell's
            ' current value and OutlineProvider.ReduceProject(56297) are passed to
            ' DialogQueue.ReduceProject, and the result is written back. A valid entry has its
            ' checkbox set instead.
            If Not ff.IsValid Then
                Dim cell3 As DataGridViewCell = BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowFile), DriveQueue.ReduceProject(148908))
                PartitionSet.ReduceProject(cell3, DialogQueue.ReduceProject(DomainLoader.ReduceProject(cell3), OutlineProvider.ReduceProject(56297)))
            Else
                PartitionSet.ReduceProject(checkCell, DriveQueue.ReduceProject(148912) <> 0)
            End If

            ' The count column shows the value StreamAttribute.ReduceProject gives for EntityIds,
            ' converted to text by PluginSerializer.ReduceProject.
            PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowFile), DriveQueue.ReduceProject(148916)), PluginSerializer.ReduceProject(StreamAttribute.ReduceProject(ff.EntityIds)))

            PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowFile), DriveQueue.ReduceProject(148920)), ff.Description)
            PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowFile), DriveQueue.ReduceProject(148924)), OutlineProvider.ReduceProject(39838))
        Next


        ' The extraFiles pass works like the mainFiles pass above. The only difference is that the
        ' key column holds FileKey without the prefix.
        MenuStack.ReduceProject(lblProgress, OutlineProvider.ReduceProject(56336))
        ContextDictionary.acm()
        args = New Object(DriveQueue.ReduceProject(148928) - 1) {}
        args(DriveQueue.ReduceProject(148932)) = DriveQueue.ReduceProject(148936)
        ' extraFiles is loaded only after mainFiles has been shown, so its rows end up after all
        ' main rows.
        Me.extraFiles = Me.CloneCondition(OutlineProvider.ReduceProject(13386), ConfigTable.OrderBookmark(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing)))
        EmulatorManager.ReduceProject(progressBar1, DriveQueue.ReduceProject(148940))
        TemplateSettings.ReduceProject(progressBar1, ProjectType.ReduceProject(Me.extraFiles))
        TreeNodeToken.ReduceProject(progressBar1, DriveQueue.ReduceProject(148944))
        For Each ff2 As TemplateQueue In Me.extraFiles
            Dim ResultRowVhod As Integer = VectorQueue.ReduceProject(StoreProvider.ReduceProject(dataGridView1))
            TreeNodeToken.ReduceProject(progressBar1, ProcessQueue.ReduceProject(progressBar1) + DriveQueue.ReduceProject(148948))
            ContextDictionary.acm()
            ff2.EntityIds = EmulatorProvider.ReduceProject(ff2.EntityIds)
            Dim rowFile As DataGridViewRow = NodeProvider.ReduceProject(StoreProvider.ReduceProject(dataGridView1), OptionsCollection.ReduceProject(StoreProvider.ReduceProject(dataGridView1)) - DriveQueue.ReduceProject(148952))
            Dim checkCell As DataGridViewCheckBoxCell = BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowFile), DriveQueue.ReduceProject(148956))
            ' No prefix here. SelectFileInDrawing also writes rows at or beyond the size of
            ' mainFiles without one.
            PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowFile), DriveQueue.ReduceProject(148960)), ConfigTable.OrderBookmark(ff2.FileKey))
            If Not ff2.IsValid Then
                Dim cell3 As DataGridViewCell = BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowFile), DriveQueue.ReduceProject(148964))
                PartitionSet.ReduceProject(cell3, DialogQueue.ReduceProject(DomainLoader.ReduceProject(cell3), OutlineProvider.ReduceProject(56297)))
            Else
                PartitionSet.ReduceProject(checkCell, DriveQueue.ReduceProject(148968) <> 0)
            End If

            PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowFile), DriveQueue.ReduceProject(148972)), PluginSerializer.ReduceProject(StreamAttribute.ReduceProject(ff2.EntityIds)))

            PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowFile), DriveQueue.ReduceProject(148976)), ff2.Description)
            PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowFile), DriveQueue.ReduceProject(148980)), OutlineProvider.ReduceProject(39838))
        Next

        ' The label and progress bar are reset once both lists are in the grid.
        MenuStack.ReduceProject(lblProgress, "")

        ConnectionManager.ReduceProject(progressBar1, DriveQueue.ReduceProject(148984))
        TreeNodeToken.ReduceProject(progressBar1, DriveQueue.ReduceProject(148988))

    End Sub

    ''' <summary>
    ''' Runs a series of independent tests. Each one, when it holds, assigns Result its own value
    ''' from DriveQueue.ReduceProject. The function returns the value from the last test that held,
    ''' or the initial value when none held.
    ''' </summary>
    Private Function CheckFileConstants() As Boolean ' проверка состояния файловых констант
        Dim Result As Boolean = DriveQueue.ReduceProject(149148)
        ' The first two tests look at the sizes of logSet and textLog on
        ' ProcessStack.lockInitialized.
        If ContextEventArgs.ReduceProject(ProcessStack.lockInitialized.logSet) = DriveQueue.ReduceProject(149152) Then Result = DriveQueue.ReduceProject(149156)
        If ContextEventArgs.ReduceProject(ProcessStack.lockInitialized.textLog) = DriveQueue.ReduceProject(149160) Then Result = DriveQueue.ReduceProject(149164)

        ' The next six tests share one shape. A setting is read with NetworkSite.ReduceProject and
        ' an OutlineProvider key, passed through LineFactory.ReduceProject and
        ' ConnectionEventArgs.ReduceProject, and then compared with "" by
        ' DeviceLoader.ReduceProject.
        If DeviceLoader.ReduceProject(ConnectionEventArgs.ReduceProject(LineFactory.ReduceProject(NetworkSite.ReduceProject(ProcessStack.lockInitialized.lockInitialized, OutlineProvider.ReduceProject(14746)))), "", DriveQueue.ReduceProject(149168)) = DriveQueue.ReduceProject(149172) Then Result = DriveQueue.ReduceProject(149176)
        If DeviceLoader.ReduceProject(ConnectionEventArgs.ReduceProject(LineFactory.ReduceProject(NetworkSite.ReduceProject(ProcessStack.lockInitialized.lockInitialized, OutlineProvider.ReduceProject(14630)))), "", DriveQueue.ReduceProject(149180)) = DriveQueue.ReduceProject(149184) Then Result = DriveQueue.ReduceProject(149188)
        If DeviceLoader.ReduceProject(ConnectionEventArgs.ReduceProject(LineFactory.ReduceProject(NetworkSite.ReduceProject(ProcessStack.lockInitialized.lockInitialized, OutlineProvider.ReduceProject(14645)))), "", DriveQueue.ReduceProject(149192)) = DriveQueue.ReduceProject(149196) Then Result = DriveQueue.ReduceProject(149200)
        If DeviceLoader.ReduceProject(ConnectionEventArgs.ReduceProject(LineFactory.ReduceProject(NetworkSite.ReduceProject(ProcessStack.lockInitialized.lockInitialized, OutlineProvider.ReduceProject(14664)))), "", DriveQueue.ReduceProject(149204)) = DriveQueue.ReduceProject(149208) Then Result = DriveQueue.ReduceProject(149212)
        If DeviceLoader.ReduceProject(ConnectionEventArgs.ReduceProject(LineFactory.ReduceProject(NetworkSite.ReduceProject(ProcessStack.lockInitialized.lockInitialized, OutlineProvider.ReduceProject(14700)))), "", DriveQueue.ReduceProject(149216)) = DriveQueue.ReduceProject(149220) Then Result = DriveQueue.ReduceProject(149224)
        If DeviceLoader.ReduceProject(ConnectionEventArgs.ReduceProject(LineFactory.ReduceProject(NetworkSite.ReduceProject(ProcessStack.lockInitialized.lockInitialized, OutlineProvider.ReduceProject(14725)))), "", DriveQueue.ReduceProject(149228)) = DriveQueue.ReduceProject(149232) Then Result = DriveQueue.ReduceProject(149236)

        ' Later tests can overwrite an earlier assignment, so the order of the tests above decides
        ' the result when more than one holds.
        Return Result
    End Function

    ''' <summary>
    ''' Checks one entry's data list in stages and returns at the first stage that decides. The size
    ''' check comes first so the positional reads below only run on lists that pass it.
    ''' </summary>
    Private Function IsColumnValid(ByVal myColumn As List(Of Object)) As Boolean
        If SymbolResolver.ReduceProject(myColumn) < DriveQueue.ReduceProject(149240) Then Return DriveQueue.ReduceProject(149244)

        Dim StrFF As Integer = DriveQueue.ReduceProject(149248)
        ' A Do...Loop While body runs at least once, so the first position is checked even if the
        ' bound is already below the start. Each pass reads the value at position StrFF, compares
        ' it with "", and can end the function.
        Do
            Dim NameColumn As String = ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(myColumn, StrFF))
            If DeviceLoader.ReduceProject(ConnectionEventArgs.ReduceProject(NameColumn), "", DriveQueue.ReduceProject(149252)) = DriveQueue.ReduceProject(149256) Then Return DriveQueue.ReduceProject(149260)
            StrFF = StrFF + DriveQueue.ReduceProject(149264)
        Loop While StrFF <= DriveQueue.ReduceProject(149268)

        ' The value at one fixed position decides whether one field or a pair of fields is checked
        ' next.
        Dim isParams As Boolean = ConfigLoader.ReduceProject(ReferenceDesigner.ReduceProject(myColumn, DriveQueue.ReduceProject(149272)))

        If isParams Then
            If DeviceLoader.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(myColumn, DriveQueue.ReduceProject(149276))), "", DriveQueue.ReduceProject(149280)) = DriveQueue.ReduceProject(149284) Then Return DriveQueue.ReduceProject(149288)
        Else
            ' Uses Or, not OrElse, so both comparisons are always evaluated before either can
            ' return.
            If DeviceLoader.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(myColumn, DriveQueue.ReduceProject(149292))), "", DriveQueue.ReduceProject(149296)) = DriveQueue.ReduceProject(149300) Or _
                DeviceLoader.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(myColumn, DriveQueue.ReduceProject(149304))), "", DriveQueue.ReduceProject(149308)) = DriveQueue.ReduceProject(149312) Then Return DriveQueue.ReduceProject(149316)
        End If

        ' The last stage passes a fixed position through XmlFileCollection.ReduceProject and
        ' FormInvoker.UnregisterProject. Only data that reaches past this check gets the final
        ' return value.
        If FormInvoker.UnregisterProject(XmlFileCollection.ReduceProject(ReferenceDesigner.ReduceProject(myColumn, DriveQueue.ReduceProject(149320)))) = False Then Return DriveQueue.ReduceProject(149324)
        Return DriveQueue.ReduceProject(149328)
    End Function

    ' проверка на наличие функции в списке
    Private Function FindIndex(ByVal refList As List(Of TemplateQueue), ByVal findValue As Object) As Integer
        ' Walks refList over the range and step given by DriveQueue.ReduceProject, comparing each
        ' FileKey with findValue through DockingPaneLayout.ReduceProject.
        For i As Integer = DriveQueue.ReduceProject(149504) To ProjectType.ReduceProject(refList) - DriveQueue.ReduceProject(149508) Step DriveQueue.ReduceProject(149516)
            ' Returns at the first match in loop order, so with duplicate keys only the first
            ' position visited is reported.
            If DockingPaneLayout.ReduceProject(BitmapManager.ReduceProject(refList, i).FileKey, findValue, DriveQueue.ReduceProject(149512)) Then Return i
        Next
        ' The fallback is the value of DriveQueue.ReduceProject(149520). Callers have to be able
        ' to tell it apart from a real position.
        Return DriveQueue.ReduceProject(149520) ' не найдено
    End Function


    ''' <summary>
    ''' Runs the export. It collects the ticked entries and checks them and the referenced files,
    ''' optionally picks and vets a certificate, asks for a target file, builds the XML document,
    ''' and writes it and the referenced files into a zip, with signatures when bggll2 ends up set.
    ''' Every Return and Exit Sub inside the Try still runs the Finally block.
    ''' </summary>
    Private Sub Button1_Click(ByVal o As Object, ByVal x As System.EventArgs) Handles Button1.Click
        Dim c As X509Certificate2 = Nothing
        Dim myColumn As List(Of Object) = Nothing
        Try
            ' Reset first, so a stop left over from an earlier export cannot cancel this one.
            Me.stopRequested = DriveQueue.ReduceProject(149524)

            ' MyList collects the ticked entries in grid order and is filled only through
            ' PluginSettings.ReduceProject below.
            Dim MyList As List(Of TemplateQueue) = EmulatorDesigner.ReduceProject()
            Dim Sggf As DataGridViewRow
            For Each Sggf In dataGridView1.Rows
                Dim OldCheck As DataGridViewCheckBoxCell = BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(Sggf), DriveQueue.ReduceProject(149528))

                ' The checkbox value is read from the cell and converted by
                ' ConfigLoader.ReduceProject before it is tested.
                Dim bggll As Boolean = ConfigLoader.ReduceProject(DomainLoader.ReduceProject(OldCheck))

                If bggll Then
                    Dim ff As TemplateQueue

                    ' Row index to entry: indexes below the mainFiles size address mainFiles, and
                    ' the rest address extraFiles after subtracting that size. With 3 main
                    ' entries, row 4 maps to extraFiles position 4 - 3 = 1.
                    If ProjectType.ReduceProject(Me.mainFiles) > ConditionToken.ReduceProject(Sggf) Then
                        ff = BitmapManager.ReduceProject(Me.mainFiles, ConditionToken.ReduceProject(Sggf))
                    Else
                        ff = BitmapManager.ReduceProject(Me.extraFiles, ConditionToken.ReduceProject(Sggf) - ProjectType.ReduceProject(Me.mainFiles))
                    End If
                    ' One invalid ticked entry cancels the whole export before anything is
                    ' written.
                    If ff.IsValid = False Then
                        Dim ResultMAx As DialogResult = PathAttribute.ReduceProject(OutlineProvider.ReduceProject(56401))
                        Return
                    Else
                        PluginSettings.ReduceProject(MyList, ff)
                    End If
                End If
            Next

            ' Nothing ticked: leave quietly. The Finally block still resets the progress controls.
            If ProjectType.ReduceProject(MyList) = DriveQueue.ReduceProject(149532) Then Exit Sub

            ' Every file in logSet has to pass BookmarkSerializer.ReduceProject before any output
            ' is produced. The first one that fails stops the export with a message.
            For Each bundleFile As String In ProcessStack.lockInitialized.logSet
                If BookmarkSerializer.ReduceProject(bundleFile) = False Then
                    Dim resGhx As DialogResult = PathAttribute.ReduceProject(OutlineProvider.ReduceProject(56508))
                    Return
                End If
            Next

            Dim bggll2 As Boolean = DriveQueue.ReduceProject(149536)

            ' The certificate steps only run when CheckBox1, as read by
            ' RegistryDictionary.ReduceProject, says so. The signer is chosen from certificates by
            ' the list value, which is why the list and the collection have to stay in the same
            ' order.
            If RegistryDictionary.ReduceProject(CheckBox1) Then
                bggll2 = DriveQueue.ReduceProject(149540)
                c = MenuContext.ReduceProject(Me.certificates, ClientService.ReduceProject(ListSertificates))
                ' Three checks on c follow, each built the same way. Each assigns bggll2 its own
                ' DriveQueue value, asks the user through PartitionSettings.ReduceProject, and
                ' ends the export when the answer equals the given DriveQueue value. Any other
                ' answer continues to the next check.
                If ControlStream.ReduceProject(c) = False Then
                    bggll2 = DriveQueue.ReduceProject(149544)
                    Dim result As DialogResult = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(OutlineProvider.ReduceProject(56577), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(56654))), OutlineProvider.ReduceProject(56721), DriveQueue.ReduceProject(149548), DriveQueue.ReduceProject(149552))
                    If result = DriveQueue.ReduceProject(149556) Then
                        Exit Sub
                    End If
                End If
                ' Compares a value read from c by MenuItemFactory.ReduceProject with
                ' StoreStack.ReduceProject() through DomainHelper.ReduceProject.
                If DomainHelper.ReduceProject(MenuItemFactory.ReduceProject(c), StoreStack.ReduceProject()) > DriveQueue.ReduceProject(149560) Then
                    bggll2 = DriveQueue.ReduceProject(149564)
                    Dim result As DialogResult = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(OutlineProvider.ReduceProject(56750), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(56654))), OutlineProvider.ReduceProject(56721), DriveQueue.ReduceProject(149568), DriveQueue.ReduceProject(149572))
                    If result = DriveQueue.ReduceProject(149576) Then
                        Exit Sub
                    End If
                End If
                ' Same comparison pattern, but with the value read by ActivatorInfo.ReduceProject
                ' and the opposite direction of the test.
                If DomainHelper.ReduceProject(ActivatorInfo.ReduceProject(c), StoreStack.ReduceProject()) < DriveQueue.ReduceProject(149580) Then
                    bggll2 = DriveQueue.ReduceProject(149584)
                    Dim result As DialogResult = PartitionSettings.ReduceProject(ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(OutlineProvider.ReduceProject(56837), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(56654))), OutlineProvider.ReduceProject(56721), DriveQueue.ReduceProject(149588), DriveQueue.ReduceProject(149592))
                    If result = DriveQueue.ReduceProject(149596) Then
                        Exit Sub
                    End If
                End If
            End If
            ' strVar is the base name used for the suggested file name, the main archive entry,
            ' the signature entry and the referenced-file entry names. It is fixed once here so
            ' that all of them agree.
            Dim strVar As String = ComponentStack.ReduceProject().ToString
            PluginAttribute.ReduceProject(SaveFileDialog1, OutlineProvider.ReduceProject(45882))
            OptionsSet.ReduceProject(SaveFileDialog1, TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(56906), strVar))

            ' All output happens inside this branch, so cancelling the save dialog ends the export
            ' without writing anything.
            If (DomainStream.ReduceProject(SaveFileDialog1) = DriveQueue.ReduceProject(149600)) Then

                MenuStack.ReduceProject(lblProgress, OutlineProvider.ReduceProject(56935))
                ContextDictionary.acm()
                ' MyPathKras is read once and written into the XML below, and it is also passed to
                ' every WriteTemplateGroup call.
                Dim MyPathKras As String = NetworkSite.ReduceProject(ProcessStack.lockInitialized.lockInitialized, OutlineProvider.ReduceProject(14725))

                Dim root As XDocument = DeviceType.ReduceProject(PcitureTable.ReduceProject())

                ' Each section of the XML is found through StreamManager.ReduceProject with an
                ' OutlineProvider name and then filled through the XmlFileDictionary/ClientHelper
                ' or AddinProvider/PackageSite call pairs.
                Dim f As XElement = StreamManager.ReduceProject(IconSerializer.ReduceProject(root), OutlineProvider.ReduceProject(56988))
                ClientHelper.ReduceProject(XmlFileDictionary.ReduceProject(f, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(57011))), strVar)

                Dim fPath As XElement = StreamManager.ReduceProject(IconSerializer.ReduceProject(root), OutlineProvider.ReduceProject(57020))
                ClientHelper.ReduceProject(XmlFileDictionary.ReduceProject(fPath, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(57051))), NetworkSite.ReduceProject(ProcessStack.lockInitialized.lockInitialized, OutlineProvider.ReduceProject(14746)))

                Dim fAvot As XElement = StreamManager.ReduceProject(IconSerializer.ReduceProject(root), OutlineProvider.ReduceProject(57078))
                PackageSite.ReduceProject(AddinProvider.ReduceProject(fAvot, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(4658))), NetworkSite.ReduceProject(ProcessStack.lockInitialized.lockInitialized, OutlineProvider.ReduceProject(14630)))
                PackageSite.ReduceProject(AddinProvider.ReduceProject(fAvot, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(26343))), NetworkSite.ReduceProject(ProcessStack.lockInitialized.lockInitialized, OutlineProvider.ReduceProject(14645)))
                PackageSite.ReduceProject(AddinProvider.ReduceProject(fAvot, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(57099))), NetworkSite.ReduceProject(ProcessStack.lockInitialized.lockInitialized, OutlineProvider.ReduceProject(14664)))

                Dim fBudget As XElement = StreamManager.ReduceProject(fAvot, OutlineProvider.ReduceProject(57108))
                Dim fBudgetLoadedFiles As XElement = StreamManager.ReduceProject(fBudget, OutlineProvider.ReduceProject(57135))

                ' One element per textLog file: a new element is produced from fBudgetLoadedFiles
                ' by MethodAttribute.ReduceProject, filled, and handed to
                ' ImageCollection.ReduceProject with fBudget. Afterwards the element the copies
                ' came from is passed to StubInvoker.ReduceProject.
                For Each bundleFile As String In ProcessStack.lockInitialized.textLog
                    Dim fileElement As XElement = MethodAttribute.ReduceProject(fBudgetLoadedFiles)
                    PackageSite.ReduceProject(fileElement, bundleFile)
                    ImageCollection.ReduceProject(fBudget, fileElement)
                Next
                StubInvoker.ReduceProject(fBudgetLoadedFiles)

                Dim fKras As XElement = StreamManager.ReduceProject(IconSerializer.ReduceProject(root), OutlineProvider.ReduceProject(57160))
                Dim fKrasPath As XElement = StreamManager.ReduceProject(fKras, OutlineProvider.ReduceProject(57191))

                ClientHelper.ReduceProject(XmlFileDictionary.ReduceProject(fKrasPath, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(4658))), NetworkSite.ReduceProject(ProcessStack.lockInitialized.lockInitialized, OutlineProvider.ReduceProject(14700)))
                ClientHelper.ReduceProject(XmlFileDictionary.ReduceProject(fKrasPath, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(57220))), MyPathKras)

                Dim fAvotLoadedFiles As XElement = StreamManager.ReduceProject(IconSerializer.ReduceProject(root), OutlineProvider.ReduceProject(57231))
                Dim fRefTemplate As XElement = StreamManager.ReduceProject(fAvotLoadedFiles, OutlineProvider.ReduceProject(57278))
                ' Archive names for logSet files are computed here as
                ' QueueFactory.ReduceProject(strVar, ServerDesigner.ReduceProject(path)). The zip
                ' loop below computes them the same way, so the names listed in the XML match the
                ' entries in the archive.
                For i As Integer = DriveQueue.ReduceProject(149604) To ContextEventArgs.ReduceProject(ProcessStack.lockInitialized.logSet) - DriveQueue.ReduceProject(149608) Step DriveQueue.ReduceProject(149612) ' запоминаем в xml список подключенных xref
                    Dim fileElement As XElement = MethodAttribute.ReduceProject(fRefTemplate)
                    ClientHelper.ReduceProject(XmlFileDictionary.ReduceProject(fileElement, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(4658))), QueueFactory.ReduceProject(strVar, ServerDesigner.ReduceProject(PackageConverter.ReduceProject(ProcessStack.lockInitialized.logSet, i))))
                    ImageCollection.ReduceProject(fAvotLoadedFiles, fileElement)
                Next
                StubInvoker.ReduceProject(fRefTemplate)

                Dim fGlobalCorrection As XElement = StreamManager.ReduceProject(IconSerializer.ReduceProject(root), OutlineProvider.ReduceProject(57305))
                Dim fAvotQueue As XElement = StreamManager.ReduceProject(fGlobalCorrection, OutlineProvider.ReduceProject(57330))

                Dim args As Object() = New Object(DriveQueue.ReduceProject(149616) - 1) {}
                args(DriveQueue.ReduceProject(149620)) = DriveQueue.ReduceProject(149624)
                Dim VhodString As String = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(ContextDictionary.fp, args, Nothing))
                Dim perenos As Boolean = ImageAttribute.ReduceProject(VhodString)

                MenuStack.ReduceProject(lblProgress, OutlineProvider.ReduceProject(55855))
                ContextDictionary.acm()
                ' Res is computed once from VhodString and reused for every entry in the loop
                ' below. It is cleared afterwards.
                Dim Res As List(Of AssemblyScope) = PcitureCollection.ReduceProject(VhodString, DriveQueue.ReduceProject(149628))


                MenuStack.ReduceProject(lblProgress, OutlineProvider.ReduceProject(57353))
                ConnectionManager.ReduceProject(progressBar1, DriveQueue.ReduceProject(149632))
                EmulatorManager.ReduceProject(progressBar1, DriveQueue.ReduceProject(149636))
                TemplateSettings.ReduceProject(progressBar1, ProjectType.ReduceProject(MyList))
                TreeNodeToken.ReduceProject(progressBar1, DriveQueue.ReduceProject(149640))
                ' One XML element per ticked entry, with the progress bar advanced per entry.
                For Each ff2 As TemplateQueue In MyList
                    TreeNodeToken.ReduceProject(progressBar1, ProcessQueue.ReduceProject(progressBar1) + DriveQueue.ReduceProject(149644))
                    ContextDictionary.acm()

                    ' myColumn ends as the data of the first id that passes IsColumnValid. If none
                    ' passes, it keeps the last id's data. If EntityIds is empty, the export stops
                    ' with a message.
                    myColumn = Nothing
                    For Each idFile As ObjectId In ff2.EntityIds
                        myColumn = ProcessStack.lockInitialized.EntityStack(idFile)

                        If Me.IsColumnValid(myColumn) Then
                            Exit For
                        End If
                    Next
                    If myColumn Is Nothing Then
                        Dim resultCol As DialogResult = PathAttribute.ReduceProject(OutlineProvider.ReduceProject(56401))
                        Exit Sub
                    End If

                    Dim fileElement As XElement = MethodAttribute.ReduceProject(fAvotQueue)
                    ' ShortName is taken from the chosen data list. It names the entry and is also
                    ' the base for the numbered sub-entry names in the multi-group branch.
                    Dim ShortName As String = ProcessStack.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(myColumn, DriveQueue.ReduceProject(149648))))

                    ClientHelper.ReduceProject(XmlFileDictionary.ReduceProject(fileElement, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(26356))), ShortName)

                    PackageSite.ReduceProject(AddinProvider.ReduceProject(fileElement, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(26377))), ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(myColumn, DriveQueue.ReduceProject(149652))))

                    Dim StAvot As XElement = StreamManager.ReduceProject(fileElement, OutlineProvider.ReduceProject(57444))
                    PackageSite.ReduceProject(AddinProvider.ReduceProject(StAvot, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(14450))), ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(myColumn, DriveQueue.ReduceProject(149656))))
                    PackageSite.ReduceProject(AddinProvider.ReduceProject(fileElement, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(57457))), ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(myColumn, DriveQueue.ReduceProject(149660))))

                    Dim fileElementWhere As XElement = StreamManager.ReduceProject(fileElement, OutlineProvider.ReduceProject(57466))
                    ' The type text comes from GetTypeName, which may show a dialog and return "".
                    ClientHelper.ReduceProject(XmlFileDictionary.ReduceProject(fileElementWhere, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(57487))), Me.GetTypeName(ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(myColumn, DriveQueue.ReduceProject(149664)))))

                    Dim ParamsErr As Object = XmlFileCollection.ReduceProject(ReferenceDesigner.ReduceProject(myColumn, DriveQueue.ReduceProject(149668)))
                    Dim anotherColumn As XElement = StreamManager.ReduceProject(fileElement, OutlineProvider.ReduceProject(57504))
                    Dim anotherColumn2 As XElement = StreamManager.ReduceProject(fileElement, OutlineProvider.ReduceProject(57539))
                    ' Exactly one of the two sibling elements anotherColumn and anotherColumn2
                    ' survives. Which one depends on the value ParamsErr converts to.
                    If ConfigLoader.ReduceProject(ParamsErr) Then
                        StubInvoker.ReduceProject(anotherColumn)
                        ClientHelper.ReduceProject(XmlFileDictionary.ReduceProject(anotherColumn2, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(57566))), ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(myColumn, DriveQueue.ReduceProject(149672))))
                    Else
                        StubInvoker.ReduceProject(anotherColumn2)
                        PackageSite.ReduceProject(AddinProvider.ReduceProject(anotherColumn, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(57577))), ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(myColumn, DriveQueue.ReduceProject(149676))))
                        PackageSite.ReduceProject(AddinProvider.ReduceProject(anotherColumn, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(57604))), ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(myColumn, DriveQueue.ReduceProject(149680))))
                    End If
                    Dim StInputs As XElement = StreamManager.ReduceProject(fileElement, OutlineProvider.ReduceProject(11804))
                    Dim StInputTemplate As XElement = StreamManager.ReduceProject(StInputs, OutlineProvider.ReduceProject(11851))
                    ' Writes one input element per position of myColumn, starting at the position
                    ' DriveQueue.ReduceProject(149684) gives. When the data list's size equals
                    ' DriveQueue.ReduceProject(149696), the inputs element itself is removed
                    ' afterwards.
                    For i As Integer = DriveQueue.ReduceProject(149684) To SymbolResolver.ReduceProject(myColumn) - DriveQueue.ReduceProject(149688) Step DriveQueue.ReduceProject(149692)
                        Dim fileElement_ As XElement = MethodAttribute.ReduceProject(StInputTemplate)

                        PackageSite.ReduceProject(fileElement_, ResourceOptions.ReduceProject(ReferenceDesigner.ReduceProject(myColumn, i)))

                        ImageCollection.ReduceProject(StInputs, fileElement_)
                    Next
                    StubInvoker.ReduceProject(StInputTemplate)
                    If SymbolResolver.ReduceProject(myColumn) = DriveQueue.ReduceProject(149696) Then
                        StubInvoker.ReduceProject(StInputs)
                    End If


                    Dim BudgetAvotQueue As XElement = StreamManager.ReduceProject(fileElement, OutlineProvider.ReduceProject(57621))
                    Dim AvotBudgetQueue As XElement = StreamManager.ReduceProject(fileElement, OutlineProvider.ReduceProject(57654))
                    ' Groups this entry's ids against Res. The grouped list is then replaced by
                    ' what ContextDictionary.fe.ReduceProject returns for it and sortParameter.
                    Dim result As List(Of StubTable) = GroupLayout.ReduceProject(ff2.EntityIds, Res)

                    Dim sortParameter As Long = DriveQueue.ReduceProject(149700)
                    result = ContextDictionary.fe.ReduceProject(result, sortParameter)
                    ' When there are enough groups, each group gets its own numbered element built
                    ' from StOptionsCorr. Otherwise the single-group container is removed and one
                    ' group is written directly.
                    If AssemblyCollection.ReduceProject(result) > DriveQueue.ReduceProject(149704) Then
                        ' ОТЧЕТ

                        StubInvoker.ReduceProject(BudgetAvotQueue)
                        Dim StOptionsCorr As XElement = StreamManager.ReduceProject(AvotBudgetQueue, OutlineProvider.ReduceProject(57675))

                        For i As Integer = DriveQueue.ReduceProject(149708) To AssemblyCollection.ReduceProject(result) - DriveQueue.ReduceProject(149712) Step DriveQueue.ReduceProject(149720)
                            ContextDictionary.acm()
                            Dim TemplateType As StubTable = ConfigScope.ReduceProject(result, i)
                            Dim TemplateTable As List(Of Integer) = Nothing
                            Dim TemplateLayout As List(Of Object) = Nothing
                            Dim TemplateProjectType As List(Of Object) = DomainSerializer.ReadXData(OutlineProvider.ReduceProject(10239), TemplateType.BoundaryId, TemplateTable, TemplateLayout)
                            Dim fOptionsCorrection As XElement = MethodAttribute.ReduceProject(StOptionsCorr)

                            ' The sub-entry name is ShortName,
                            ' OutlineProvider.ReduceProject(10522), the loop position plus
                            ' DriveQueue.ReduceProject(149716) as text, and
                            ' OutlineProvider.ReduceProject(13881), joined in that order by
                            ' AssemblySet.ReduceProject.
                            ClientHelper.ReduceProject(XmlFileDictionary.ReduceProject(fOptionsCorrection, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(26356))), AssemblySet.ReduceProject(ShortName, OutlineProvider.ReduceProject(10522), PluginSerializer.ReduceProject(i + DriveQueue.ReduceProject(149716)), OutlineProvider.ReduceProject(13881)))
                            ' BudgetAvotQueue is repointed to the element inside the new copy, so
                            ' each group is written into its own copy and not into the shared one.
                            BudgetAvotQueue = StreamManager.ReduceProject(fOptionsCorrection, OutlineProvider.ReduceProject(57621))
                            Me.WriteTemplateGroup(BudgetAvotQueue, TemplateType, MyPathKras)

                            ' The stop check comes before the copy is appended, so a group whose
                            ' write was stopped is not attached, and the export ends with the
                            ' Finally reset.
                            If Me.stopRequested = True Then Exit Sub
                            ImageCollection.ReduceProject(AvotBudgetQueue, fOptionsCorrection)
                        Next
                        StubInvoker.ReduceProject(StOptionsCorr)
                    Else
                        StubInvoker.ReduceProject(AvotBudgetQueue)
                        ' The single-group path writes the group at the fixed position
                        ' DriveQueue.ReduceProject(149724) of the result.
                        Me.WriteTemplateGroup(BudgetAvotQueue, ConfigScope.ReduceProject(result, DriveQueue.ReduceProject(149724)), MyPathKras)
                        If Me.stopRequested = True Then Exit Sub
                    End If

                    result = Nothing
                    ImageCollection.ReduceProject(fGlobalCorrection, fileElement)
                Next
                Res = Nothing
                MyList = Nothing
                StubInvoker.ReduceProject(fAvotQueue)

                Dim ProjectFileName As String = PartitionLayout.ReduceProject(WindowOptions.ReduceProject(SaveFileDialog1))

                MenuStack.ReduceProject(lblProgress, OutlineProvider.ReduceProject(57694))
                ContextDictionary.acm()

                ' Create a new ZipFile instance; explicitly specify the encoding to use.  If possible, 
                ' always specify the encoding for the ZipFile.Save() operation.
                Using zip As ZipFile = AssemblyStream.ReduceProject(GroupDesigner.ReduceProject(DriveQueue.ReduceProject(149728)))
                    ' The finished XML document is turned into bytes once. The same array is
                    ' stored as the main entry and is also the input to its signature, so the
                    ' signature covers exactly the stored bytes.
                    Dim btte As Byte() = DeviceDesigner.ReduceProject(ToolbarFactory.ReduceProject(), OptionsEditor.ReduceProject(root))
                    root = Nothing
                    ' The main entry name is built by NetworkContext.ReduceProject from
                    ' OutlineProvider.ReduceProject(56906), strVar and
                    ' OutlineProvider.ReduceProject(22125).
                    Dim e As ZipEntry = EmulatorHelper.ReduceProject(zip, NetworkContext.ReduceProject(OutlineProvider.ReduceProject(56906), strVar, OutlineProvider.ReduceProject(22125)), btte)
                    If bggll2 Then
                        ' The signature entry uses the same base name with a different ending and
                        ' is only added when bggll2 is set. In that case c must hold the
                        ' certificate chosen above.
                        Dim e2 As ZipEntry = EmulatorHelper.ReduceProject(zip, NetworkContext.ReduceProject(OutlineProvider.ReduceProject(56906), strVar, OutlineProvider.ReduceProject(57733)), Me.SignData(btte, c))
                    End If

                    EmulatorManager.ReduceProject(progressBar1, DriveQueue.ReduceProject(149732))

                    TemplateSettings.ReduceProject(progressBar1, ContextEventArgs.ReduceProject(ProcessStack.lockInitialized.logSet))
                    TreeNodeToken.ReduceProject(progressBar1, DriveQueue.ReduceProject(149736))
                    ' The logSet files are added in the same order as in the XML list. With
                    ' signing they are read into memory so the stored bytes and the signed bytes
                    ' are the same array. Without signing they are added by path through
                    ' DomainSettings.ReduceProject and then passed with their archive name to
                    ' BitmapConverter.ReduceProject.
                    For i As Integer = DriveQueue.ReduceProject(149740) To ContextEventArgs.ReduceProject(ProcessStack.lockInitialized.logSet) - DriveQueue.ReduceProject(149744) Step DriveQueue.ReduceProject(149752)
                        Dim ShortNameRefFile As String = QueueFactory.ReduceProject(strVar, ServerDesigner.ReduceProject(PackageConverter.ReduceProject(ProcessStack.lockInitialized.logSet, i)))

                        TreeNodeToken.ReduceProject(progressBar1, ProcessQueue.ReduceProject(progressBar1) + DriveQueue.ReduceProject(149748))
                        If bggll2 Then

                            MenuStack.ReduceProject(lblProgress, OutlineProvider.ReduceProject(57750))
                            ContextDictionary.acm()

                            Dim bte As Byte() = BitmapSettings.ReduceProject(PackageConverter.ReduceProject(ProcessStack.lockInitialized.logSet, i))

                            Dim eFile As ZipEntry = EmulatorHelper.ReduceProject(zip, ShortNameRefFile, bte)
                            ' The signature entry name is the file's archive name joined with
                            ' OutlineProvider.ReduceProject(37392), so each signature sits next to
                            ' the file it signs.
                            Dim eSign As ZipEntry = EmulatorHelper.ReduceProject(zip, TreeNodeList.ReduceProject(ShortNameRefFile, OutlineProvider.ReduceProject(37392)), Me.SignData(bte, c))

                        Else

                            MenuStack.ReduceProject(lblProgress, OutlineProvider.ReduceProject(57845))
                            ContextDictionary.acm()
                            Dim entry As ZipEntry = DomainSettings.ReduceProject(zip, PackageConverter.ReduceProject(ProcessStack.lockInitialized.logSet, i))
                            BitmapConverter.ReduceProject(entry, ShortNameRefFile)

                        End If
                    Next

                    root = Nothing

                    MenuStack.ReduceProject(lblProgress, OutlineProvider.ReduceProject(57938))
                    ContextDictionary.acm()
                    ' Written to the path chosen in the save dialog. The Using block then disposes
                    ' the ZipFile whether saving succeeded or threw.
                    EditorContext.ReduceProject(zip, WindowOptions.ReduceProject(SaveFileDialog1))

                End Using

                MenuStack.ReduceProject(lblProgress, "")
                ConnectionManager.ReduceProject(progressBar1, DriveQueue.ReduceProject(149756))
                TreeNodeToken.ReduceProject(progressBar1, DriveQueue.ReduceProject(149760))

                Dim result2 As DialogResult = PathAttribute.ReduceProject(OutlineProvider.ReduceProject(57971))
            End If
        Catch ex As System.Exception
            ' Any failure during the export is reported with the text PluginHelper.ReduceProject
            ' makes from the exception. Work already written is not undone.
            Dim result As DialogResult = PathAttribute.ReduceProject(PluginHelper.ReduceProject(ex))
        Finally
            ' Runs after success, failure, Return and Exit Sub alike, so the label and progress
            ' bar are always reset after an export attempt.
            MenuStack.ReduceProject(lblProgress, "")
            ConnectionManager.ReduceProject(progressBar1, DriveQueue.ReduceProject(149764))
            TreeNodeToken.ReduceProject(progressBar1, DriveQueue.ReduceProject(149768))
        End Try
    End Sub

    ''' <summary>
    ''' Produces signature bytes for byteArray. It wraps the data in a ContentInfo, builds a
    ''' SignedCms over it with a DriveQueue flag and a CmsSigner from the certificate, and returns
    ''' what EmulatorStack.ReduceProject reads from the SignedCms.
    ''' </summary>
    Private Function SignData(ByVal byteArray As Byte(), ByVal myMySertificate As X509Certificate2) As Byte()

        Dim enCoding As ContentInfo = File.ReduceProject(byteArray)
        Dim mySIgnedCms As SignedCms = PcitureManager.ReduceProject(enCoding, DriveQueue.ReduceProject(149772))

        Dim myCmsSigner As CmsSigner = XmlFileOptions.ReduceProject(myMySertificate)

        ' Passes a value obtained from the signer through DomainOptions.ReduceProject, together
        ' with IconQueue.ReduceProject(), to VectorStream.ReduceProject before the signer is used.
        Dim ret As Integer = VectorStream.ReduceProject(DomainOptions.ReduceProject(myCmsSigner), IconQueue.ReduceProject())
        ' The signer is applied to mySIgnedCms before the bytes are read from it on the next step,
        ' so these two steps cannot be swapped.
        ConfigSite.ReduceProject(mySIgnedCms, myCmsSigner, DriveQueue.ReduceProject(149776))

        Dim byteField As Byte() = EmulatorStack.ReduceProject(mySIgnedCms)

        enCoding = Nothing
        mySIgnedCms = Nothing
        myCmsSigner = Nothing

        Return byteField
    End Function

    ''' <summary>
    ''' Writes one group: it sets the itemName attribute on the container, then writes the group's
    ''' own templates and then each child group's into the same child element. When stopRequested is
    ''' set it returns early, which also skips the StubInvoker call at the end.
    ''' </summary>
    Private Sub WriteTemplateGroup(ByVal elementsContainer As XElement, ByVal templateGroupRoot As StubTable, ByVal itemName As String)
        ClientHelper.ReduceProject(XmlFileDictionary.ReduceProject(elementsContainer, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(58032))), itemName)
        Dim Avot1 As XElement = StreamManager.ReduceProject(elementsContainer, OutlineProvider.ReduceProject(58047))
        Me.WriteTemplates(Avot1, templateGroupRoot)
        ' The flag is checked before each child because WriteTemplates can set it partway through.
        For Each item As StubTable In templateGroupRoot.Children
            If Me.stopRequested = True Then Exit Sub
            Me.WriteTemplates(Avot1, item)
        Next
        StubInvoker.ReduceProject(Avot1)
    End Sub

    ''' <summary>
    ''' Writes one element per template of the group, built from a template element made from
    ''' elementsContainer. At the last position, the element captured at the capture position is
    ''' appended once more when the last template's lockInitialized or windowCollection differs from
    ''' the captured one.
    ''' </summary>
    Private Sub WriteTemplates(ByVal elementsContainer As XElement, ByVal templateGroupRoot As StubTable)
        Dim PrevTemplate2 As XElement = Nothing
        Dim PrevTemplate As AssemblyScope = Nothing

        Dim _itemTemplate As XElement = MethodAttribute.ReduceProject(elementsContainer)
        Dim _itemTemplate2 As XElement = StreamManager.ReduceProject(_itemTemplate, OutlineProvider.ReduceProject(58082))

        ' The range comes from MenuItemResolver.ReduceProject applied to the group's template
        ' list. That size is read again on each pass for the last-position test below.
        For i As Integer = DriveQueue.ReduceProject(149780) To MenuItemResolver.ReduceProject(templateGroupRoot.ReduceProject()) - DriveQueue.ReduceProject(149784) Step DriveQueue.ReduceProject(149808)
            Dim templateInfo As AssemblyScope = ImageService.ReduceProject(templateGroupRoot.ReduceProject(), i)
            Dim _itemTemplate3 As XElement = MethodAttribute.ReduceProject(_itemTemplate2)
            Dim anotherColumn2 As XElement = StreamManager.ReduceProject(_itemTemplate3, OutlineProvider.ReduceProject(26200))
            ' Each template element gets two attributes produced by DirectoryFactory.ReduceProject
            ' and BitmapProvider.ReduceProject from lockInitialized and windowCollection, and a
            ' third attribute taken from au as it stands.
            ClientHelper.ReduceProject(XmlFileDictionary.ReduceProject(anotherColumn2, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(171))), BitmapProvider.ReduceProject(DirectoryFactory.ReduceProject(templateInfo.lockInitialized, DriveQueue.ReduceProject(149788))))
            ClientHelper.ReduceProject(XmlFileDictionary.ReduceProject(anotherColumn2, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(168))), BitmapProvider.ReduceProject(DirectoryFactory.ReduceProject(templateInfo.windowCollection, DriveQueue.ReduceProject(149792))))
            ClientHelper.ReduceProject(XmlFileDictionary.ReduceProject(anotherColumn2, MenuItemCollection.ReduceProject(OutlineProvider.ReduceProject(58115))), templateInfo.au)

            ' When au matches OutlineProvider.ReduceProject(7747), a message is shown and
            ' stopRequested is set. The element for that template is then not appended, and the
            ' method leaves before its final cleanup.
            If StoreStream.ReduceProject(ProcessProvider.ReduceProject(templateInfo.au), OutlineProvider.ReduceProject(7747)) = True Then
                Dim result As DialogResult = PathAttribute.ReduceProject(ResourceOptions.ReduceProject(DialogQueue.ReduceProject(DialogQueue.ReduceProject(OutlineProvider.ReduceProject(58140), TemplateScope.lockInitialized), OutlineProvider.ReduceProject(58229))))
                Me.stopRequested = DriveQueue.ReduceProject(149796)
            End If
            If Me.stopRequested = True Then Exit Sub
            ImageCollection.ReduceProject(_itemTemplate, _itemTemplate3)

            ' The captured template and a copy of its element are kept for the comparison at the
            ' last position, so the capture position must come no later than the last one.
            If i = DriveQueue.ReduceProject(149800) Then
                PrevTemplate = templateInfo
                PrevTemplate2 = MethodAttribute.ReduceProject(_itemTemplate3)
            End If
            If i = MenuItemResolver.ReduceProject(templateGroupRoot.ReduceProject()) - DriveQueue.ReduceProject(149804) Then
                ' Uses And, so both fields are compared. The extra element is added only when at
                ' least one of them differs from the captured template.
                If Not (templateInfo.lockInitialized = PrevTemplate.lockInitialized And templateInfo.windowCollection = PrevTemplate.windowCollection) Then
                    ImageCollection.ReduceProject(_itemTemplate, PrevTemplate2)
                End If
            End If
        Next
        StubInvoker.ReduceProject(_itemTemplate2)
        ' The finished block is handed to the element SolutionEventArgs.ReduceProject returns for
        ' elementsContainer. A stop before this point leaves the block unattached.
        ImageCollection.ReduceProject(SolutionEventArgs.ReduceProject(elementsContainer), _itemTemplate)

    End Sub ' запись в XML с группировкой 
    ''' <summary>
    ''' Maps a type name to its output text. A Nothing input returns a fixed FormTable value before
    ''' any other work is done.
    ''' </summary>
    Private Function GetTypeName(ByVal strName As String) As String

        If strName Is Nothing Then
            Return FormTable.ReduceProject(DriveQueue.ReduceProject(149812))
        End If

        ' ContextDictionary.fo is read again after ClientFactory.ReduceProject runs, so whatever
        ' state that call leaves decides the branch below.
        If ContextDictionary.fo = False Then
            Dim isAvtoCadLoad As Boolean = ClientFactory.ReduceProject()
        End If
        Dim ResultString As String

        If ContextDictionary.fo = True Then
            ResultString = OutlineProvider.ReduceProject(226)
            ' The first matching Case wins. Because a Case Else exists, the initial value of
            ' ResultString is always replaced, and unknown names get the same
            ' OutlineProvider.ReduceProject(12653) text as the last named case.
            Select Case strName
                Case OutlineProvider.ReduceProject(226) : ResultString = OutlineProvider.ReduceProject(12497)
                Case OutlineProvider.ReduceProject(223) : ResultString = OutlineProvider.ReduceProject(12472)
                Case OutlineProvider.ReduceProject(10510) : ResultString = OutlineProvider.ReduceProject(12522)
                Case OutlineProvider.ReduceProject(10513) : ResultString = OutlineProvider.ReduceProject(12547)
                Case OutlineProvider.ReduceProject(10516) : ResultString = OutlineProvider.ReduceProject(12572)
                Case OutlineProvider.ReduceProject(10519) : ResultString = OutlineProvider.ReduceProject(12597)
                Case OutlineProvider.ReduceProject(12622) : ResultString = OutlineProvider.ReduceProject(12625)
                Case OutlineProvider.ReduceProject(12650) : ResultString = OutlineProvider.ReduceProject(12653)
                Case Else : ResultString = OutlineProvider.ReduceProject(12653)
            End Select

        Else
            ' When the check still fails, a ViewCollection dialog is shown and the empty string is
            ' returned, so the XML gets an empty type attribute.
            Dim Rres As DialogResult = ConfigDesigner.ReduceProject(New ViewCollection)
            ResultString = ""
        End If
        Return ResultString

    End Function


    ''' <summary>
    ''' Switches the certificate source by the button's current caption. It is compared with jjj
    ''' first and then with jjj2, and each branch sets the caption to the other value, so pressing
    ''' the button repeatedly alternates between the two sources.
    ''' </summary>
    Private Sub Button2_Click(ByVal o As Object, ByVal x As System.EventArgs) Handles Button2.Click
        Dim jjj2 As String = OutlineProvider.ReduceProject(37211)
        Dim jjj As String = OutlineProvider.ReduceProject(36929)
        Try
            If DeviceLoader.ReduceProject(ActivitySet.ReduceProject(Button2), jjj, DriveQueue.ReduceProject(149880)) = DriveQueue.ReduceProject(149884) Then
                ' One source is whatever ConditionDictionary.ReduceProject() returns. The other
                ' reopens the X509 store the way Load does and closes it after reading.
                Me.certificates = ConditionDictionary.ReduceProject()
                SolutionService.ReduceProject(Button2, jjj2)
            ElseIf DeviceLoader.ReduceProject(ActivitySet.ReduceProject(Button2), jjj2, DriveQueue.ReduceProject(149888)) = DriveQueue.ReduceProject(149892) Then


                Dim Store As X509Store = ConfigAttribute.ReduceProject(DriveQueue.ReduceProject(149896), DriveQueue.ReduceProject(149900))
                MenuItemEditor.ReduceProject(Store, DriveQueue.ReduceProject(149904))
                Me.certificates = TemplateCollection.ReduceProject(Store)
                Store.Close()

                SolutionService.ReduceProject(Button2, jjj)
            End If

        Catch ex As System.Exception
            Dim result As DialogResult = PathAttribute.ReduceProject(PluginHelper.ReduceProject(ex))
        End Try

        ' The list is rebuilt even when switching failed, so it always reflects the certificates
        ' field as it stands after the attempt.
        StubEventArgs.ReduceProject(ReferenceStream.ReduceProject(ListSertificates))

        Try
            ' Uses the same display-text formula as Load, one line per certificate in collection
            ' order, which preserves the position match the export depends on.
            For Each mycert As X509Certificate In Me.certificates
                Dim FriendlyName As String = ConditionDictionary.ReduceProject(PathType.ReduceProject(mycert), ActivatorEditor.ReduceProject(mycert), PcitureContext.ReduceProject(BookmarkDesigner.ReduceProject(mycert)), PcitureContext.ReduceProject(PackageEventArgs.ReduceProject(mycert)))
                Dim item As Integer = FunctionCollection.ReduceProject(ReferenceStream.ReduceProject(ListSertificates), FriendlyName)
            Next
            DriveSet.ReduceProject(ListSertificates, DriveQueue.ReduceProject(149908))
        Catch ex As System.Exception
            ' A failure while listing shows a fixed message instead of the exception text.
            Dim result As DialogResult = PartitionSettings.ReduceProject(OutlineProvider.ReduceProject(37260), OutlineProvider.ReduceProject(37337), DriveQueue.ReduceProject(149912), DriveQueue.ReduceProject(149916))
        End Try
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal o As Object, ByVal x As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Panel1 follows CheckBox1 through StubSet.ReduceProject, so the certificate controls
        ' track the signing option.
        StubSet.ReduceProject(Panel1, RegistryDictionary.ReduceProject(CheckBox1))
    End Sub
    Private Sub dataGridView1_CellContentClick(ByVal o As Object, ByVal x As System.Windows.Forms.DataGridViewCellEventArgs) Handles dataGridView1.CellContentClick
        Dim data As DataGridView = o
        Dim Cell As DataGridViewCell = DirectoryStack.ReduceProject(data)
        ' Only clicks on button cells refresh the grid. Content clicks on any other cell type are
        ' ignored.
        If TypeOf (Cell) Is DataGridViewButtonCell Then
            Me.SelectFileInDrawing()
        End If
    End Sub
    Private Sub dataGridView1_CellMouseClick(ByVal o As Object, ByVal x As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dataGridView1.CellMouseClick
        ' And and AndAlso share precedence in VB and group left to right, so the first two tests
        ' are always both evaluated. The column test only runs when they pass. The Boolean row
        ' test is turned into 1 or 0 for the integer comparison.
        If MenuItemManager.ReduceProject(x) = DriveQueue.ReduceProject(149920) And If(BookmarkFactory.ReduceProject(x) < DriveQueue.ReduceProject(149924), 1, 0) = DriveQueue.ReduceProject(149928) AndAlso MenuItemDesigner.ReduceProject(x) >= 0 Then
            ' Makes the clicked cell current before the menu opens, so SelectFileInDrawing, called
            ' from the menu, acts on that row.
            SymbolSerializer.ReduceProject(dataGridView1, BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(NodeProvider.ReduceProject(StoreProvider.ReduceProject(dataGridView1), BookmarkFactory.ReduceProject(x))), MenuItemDesigner.ReduceProject(x)))
            FileService.ReduceProject(contextMenuStripFiles, PluginStream.ReduceProject(), DriveQueue.ReduceProject(149932))
        End If
    End Sub

    ''' <summary>
    ''' Selects the current row's entry in the drawing and then refreshes every grid row from the
    ''' drawing data. It uses the same row-to-entry mapping as the export and rewrites the same
    ''' columns that Load fills.
    ''' </summary>
    Private Sub SelectFileInDrawing()
        ' The row index comes from the current cell through WindowConverter.ReduceProject. With 3
        ' main entries, index 1 picks mainFiles position 1, and index 5 picks extraFiles position
        ' 5 - 3 = 2.
        Dim ffKol As Integer = WindowConverter.ReduceProject(DirectoryStack.ReduceProject(dataGridView1))
        Dim idList As List(Of ObjectId)
        Dim ff As TemplateQueue
        If ProjectType.ReduceProject(Me.mainFiles) > ffKol Then
            ff = BitmapManager.ReduceProject(Me.mainFiles, ffKol)
        Else
            ff = BitmapManager.ReduceProject(Me.extraFiles, ffKol - ProjectType.ReduceProject(Me.mainFiles))
        End If
        ' A list is obtained from FileSite.ReduceProject, ff.EntityId is added to it, and it is
        ' passed with a second FileSite.ReduceProject() result and two DriveQueue values to
        ' QueueScope.ReduceProject.
        idList = FileSite.ReduceProject()
        ToolbarSerializer.ReduceProject(idList, ff.EntityId)

        QueueScope.ReduceProject(idList, FileSite.ReduceProject(), DriveQueue.ReduceProject(149936), DriveQueue.ReduceProject(149940))

        ' Visits every row, the size of mainFiles plus the size of extraFiles in total. Positions
        ' are resolved to entries with the same split as above.
        For i As Integer = DriveQueue.ReduceProject(149944) To ProjectType.ReduceProject(Me.mainFiles) + ProjectType.ReduceProject(Me.extraFiles) - DriveQueue.ReduceProject(149948) Step DriveQueue.ReduceProject(150020)
            Dim ff2 As TemplateQueue
            If ProjectType.ReduceProject(Me.mainFiles) > i Then
                ff2 = BitmapManager.ReduceProject(Me.mainFiles, i)
            Else
                ff2 = BitmapManager.ReduceProject(Me.extraFiles, i - ProjectType.ReduceProject(Me.mainFiles))
            End If

            ' The entry's data list is read from EntityStack using its single EntityId. Load and
            ' the export use EntityIds instead.
            Dim myColumn As List(Of Object) = ProcessStack.lockInitialized.EntityStack(ff2.EntityId)

            ' Validity is only recomputed when the 1/0 state test and the data-size test pass. The
            ' assignment uses And, so both CheckFileConstants and IsColumnValid run even when the
            ' first returns False.
            If If(ff2.IsValid, 1, 0) = DriveQueue.ReduceProject(149952) And SymbolResolver.ReduceProject(myColumn) > DriveQueue.ReduceProject(149956) Then ff2.IsValid = Me.CheckFileConstants() And Me.IsColumnValid(myColumn)
            ' Description and GroupName are only filled while they still compare equal to "" and
            ' the data list passes its size test, so values that are already set are kept.
            If DeviceLoader.ReduceProject(ff2.Description, "", DriveQueue.ReduceProject(149960)) = DriveQueue.ReduceProject(149964) And SymbolResolver.ReduceProject(myColumn) > DriveQueue.ReduceProject(149968) Then ff2.Description = ConnectionEventArgs.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(myColumn, DriveQueue.ReduceProject(149972))))
            If DeviceLoader.ReduceProject(ff2.GroupName, "", DriveQueue.ReduceProject(149976)) = DriveQueue.ReduceProject(149980) And SymbolResolver.ReduceProject(myColumn) > DriveQueue.ReduceProject(149984) Then ff2.GroupName = ConnectionEventArgs.ReduceProject(ConfigTable.OrderBookmark(ReferenceDesigner.ReduceProject(myColumn, DriveQueue.ReduceProject(149988))))

            Dim rowVhod As DataGridViewRow = NodeProvider.ReduceProject(StoreProvider.ReduceProject(dataGridView1), i)
            Dim checkCell As DataGridViewCheckBoxCell = BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowVhod), DriveQueue.ReduceProject(149992))

            ' Main rows get the prefixed key and extra rows the bare key, matching how Load wrote
            ' them.
            If ProjectType.ReduceProject(Me.mainFiles) > i Then
                PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowVhod), DriveQueue.ReduceProject(149996)), TreeNodeList.ReduceProject(OutlineProvider.ReduceProject(13386), ConfigTable.OrderBookmark(ff2.FileKey)))
            Else
                PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowVhod), DriveQueue.ReduceProject(150000)), ConfigTable.OrderBookmark(ff2.FileKey))
            End If

            ' Same marking rule as Load. Because the marker is combined with the cell's current
            ' value, refreshing a row that is still invalid applies the marker again.
            If ff2.IsValid = False Then
                Dim cell3 As DataGridViewCell = BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowVhod), DriveQueue.ReduceProject(150004))
                PartitionSet.ReduceProject(cell3, DialogQueue.ReduceProject(DomainLoader.ReduceProject(cell3), OutlineProvider.ReduceProject(56297)))
            Else
                PartitionSet.ReduceProject(checkCell, DriveQueue.ReduceProject(150008) <> 0)
            End If

            PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowVhod), DriveQueue.ReduceProject(150012)), PluginSerializer.ReduceProject(StreamAttribute.ReduceProject(ff2.EntityIds)))
            PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(rowVhod), DriveQueue.ReduceProject(150016)), ff2.Description)

        Next


    End Sub 'функция выбора файлв чертеже

    ''' <summary>
    ''' The context-menu item runs the same refresh as a button-cell click, on the cell made current
    ''' by dataGridView1_CellMouseClick.
    ''' </summary>
    Private Sub получитьToolStripMenuItem_Click(ByVal o As Object, ByVal x As System.EventArgs) Handles получитьToolStripMenuItem.Click
        Me.SelectFileInDrawing()
    End Sub


    ''' <summary>
    ''' One grid entry. FileKey fills the key column, IsValid decides between a ticked box and the
    ''' marker, and EntityIds feeds the count column, grouping and the export.
    ''' </summary>
    Private Class TemplateQueue

        ''' <summary>
        ''' Filled from the data list by SelectFileInDrawing when it is still empty.
        ''' </summary>
        Public GroupName As String = ""
        ''' <summary>
        ''' Left as Nothing until the loader sets it. The key column and FindIndex compare it as an
        ''' object.
        ''' </summary>
        Public FileKey As Object
        Public Description As String = ""
        ''' <summary>
        ''' Rechecked by SelectFileInDrawing. A ticked entry with this unset stops the export.
        ''' </summary>
        Public IsValid As Boolean = DriveQueue.ReduceProject(150032)
        ''' <summary>
        ''' Used as the key into EntityStack and as the id selected in the drawing by
        ''' SelectFileInDrawing.
        ''' </summary>
        Public EntityId As ObjectId = Nothing
        ''' <summary>
        ''' Starts as an empty list rather than Nothing, so counting and enumerating it work before
        ''' it is filled. When it stays empty, the export stops at this entry.
        ''' </summary>
        Public EntityIds As List(Of ObjectId) = New List(Of ObjectId)

    End Class
End Class
