' Event handlers and helpers for a Windows Forms dialog that works with one AutoCAD entity,
' identified by qd, and with three data grids. The handlers that touch the entity open it inside a
' database transaction. One of them computes the entity's extents, zooms the view to them with a
' margin and then asks the user for a point. Another passes the entity to a helper and sets the qb
' and qc flags. The grid handlers choose their grid by the clicked button, and each grid has a
' fill method that appends one numbered row per list item and a reader that returns filtered cell
' values. A separate routine reads extended entity data into two parallel arrays and falls back to
' defaults when the data does not have the expected shape.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput


Partial Public Class XmlFileLayout
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Declared WithEvents so that Handles clauses can attach to the combo box's events.
  ''' </summary>
  Private WithEvents cboKadSquare As System.Windows.Forms.ComboBox
  ''' <summary>
  ''' qb and qc are set only by ListToolbox, after its entity work. They are public so code holding
  ''' the form can read them once that handler has run.
  ''' </summary>
  Public qb As Boolean
  Public qc As Boolean
  ''' <summary>
  ''' Both FindDockingPane and ListToolbox open this entity through a transaction. It must hold a
  ''' valid ObjectId before either handler runs, because neither one checks it.
  ''' </summary>
  Public qd As ObjectId

  ''' <summary>
  ''' Shifts a selection index by a fixed offset and maps it to one of eight cases. Every case makes
  ''' the same ActivityInvoker call on InsertTextFile() and differs only in the text argument it
  ''' builds. Cases 1, 3 and 7 share one argument, and 4, 5 and 6 share another, so only four
  ''' distinct texts result. A shifted index outside 0 to 7 matches no case and changes nothing.
  ''' </summary>
  Private Sub OpenStore(ByVal o As Object, ByVal x As System.EventArgs)

    Dim selectedIndex As Integer = LineEventArgs.ReduceProject(DeployNode())

    Select Case selectedIndex - DriveQueue.ReduceProject(137916)

      ' The cases are listed out of numeric order, but Select Case matches by value, so their
      ' order has no effect.
      Case 3
        ActivityInvoker.ReduceProject(InsertTextFile(), ContextDictionary.UnregisterProject(OutlineProvider.ReduceProject(45763)))

      Case 0
        ActivityInvoker.ReduceProject(InsertTextFile(), ContextDictionary.UnregisterProject(OutlineProvider.ReduceProject(45770)))

      Case 1
        ActivityInvoker.ReduceProject(InsertTextFile(), ContextDictionary.UnregisterProject(OutlineProvider.ReduceProject(45763)))

      Case 2
        ActivityInvoker.ReduceProject(InsertTextFile(), ContextDictionary.UnregisterProject(OutlineProvider.ReduceProject(45777)))

      Case 4
        ActivityInvoker.ReduceProject(InsertTextFile(), ContextDictionary.UnregisterProject(OutlineProvider.ReduceProject(45784)))

      Case 5
        ActivityInvoker.ReduceProject(InsertTextFile(), ContextDictionary.UnregisterProject(OutlineProvider.ReduceProject(45784)))

      Case 6
        ActivityInvoker.ReduceProject(InsertTextFile(), ContextDictionary.UnregisterProject(OutlineProvider.ReduceProject(45784)))

      Case 7
        ActivityInvoker.ReduceProject(InsertTextFile(), ContextDictionary.UnregisterProject(OutlineProvider.ReduceProject(45763)))

    End Select

  End Sub

  ''' <summary>
  ''' Opens entity qd, builds a bounding box around it, widens the box and zooms the view to it,
  ''' then prompts the user for a point. The minx and maxx arrays hold the lower and upper corner
  ''' values. Circles are measured from their own geometry and all other entities from their vertex
  ''' list. After both Using blocks end, ContextDictionary.acm and FileSerializer run on the form.
  ''' </summary>
  Private Sub FindDockingPane(ByVal o As Object, ByVal x As System.EventArgs)

    Dim AllBrushes As List(Of AssemblyScope)
    Dim br As Long
    Dim db As Autodesk.AutoCAD.DatabaseServices.Database
    Dim acadDoc As Document
    Dim minBx, minBy As Double
    Dim i As Long
    ' Each size is a call result minus one because VB declares arrays by their upper bound, not by
    ' their length.
    Dim minx(DriveQueue.ReduceProject(137920) - 1) As Double
    Dim maxx(DriveQueue.ReduceProject(137924) - 1) As Double

    AllBrushes = SelectionDictionary.ReduceProject()
    acadDoc = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
    db = SelectionEditor.ReduceProject(acadDoc)

    'Will get the editor object just to triger the close business so the Object ID get valid
    Using ed As EditorUserInteraction = VectorSettings.StartUserInteraction(Me)
      Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
        Dim pointResult As PromptPointResult
        Dim acadobj As Entity = CType(LineInfo.ReduceProject(tr, qd, CType(DriveQueue.ReduceProject(137928), OpenMode)), Entity)

        ' Both corners are seeded with fixed values before any geometry is read, so any slot a
        ' branch below does not write keeps its seed.
        minx(DriveQueue.ReduceProject(137932)) = DriveQueue.aaa(137936)
        minx(DriveQueue.ReduceProject(137944)) = DriveQueue.aaa(137948)
        minx(DriveQueue.ReduceProject(137956)) = DriveQueue.aaa(137960)
        maxx(DriveQueue.ReduceProject(137968)) = DriveQueue.aaa(137972)
        maxx(DriveQueue.ReduceProject(137980)) = DriveQueue.aaa(137984)
        maxx(DriveQueue.ReduceProject(137992)) = DriveQueue.aaa(137996)

        If TypeOf acadobj Is Circle Then
          Dim circ As Circle = CType(acadobj, Circle)
          ' For a circle, each upper slot is a circle-derived coordinate plus the value from
          ' RegistrySite, and each lower slot is the same coordinate minus it. The box therefore
          ' spans symmetrically around that coordinate.
          maxx(DriveQueue.ReduceProject(138004)) = DriveResolver.ReduceProject(DiskProvider.ReduceProject(circ), DriveQueue.ReduceProject(138008)) + RegistrySite.ReduceProject(circ)
          maxx(DriveQueue.ReduceProject(138012)) = DriveResolver.ReduceProject(DiskProvider.ReduceProject(circ), DriveQueue.ReduceProject(138016)) + RegistrySite.ReduceProject(circ)
          minx(DriveQueue.ReduceProject(138020)) = DriveResolver.ReduceProject(DiskProvider.ReduceProject(circ), DriveQueue.ReduceProject(138024)) - RegistrySite.ReduceProject(circ)
          minx(DriveQueue.ReduceProject(138028)) = DriveResolver.ReduceProject(DiskProvider.ReduceProject(circ), DriveQueue.ReduceProject(138032)) - RegistrySite.ReduceProject(circ)
        Else
          ' For other entities, the vertex list for qd replaces the list created earlier. br is
          ' the last index to visit: the list count less an offset.
          AllBrushes = TemplateScope.GetVertices(qd, "", DriveQueue.ReduceProject(138036) <> 0, DriveQueue.ReduceProject(138040))
          br = MenuItemResolver.ReduceProject(AllBrushes) - DriveQueue.ReduceProject(138044)

          ' The first pass seeds both corners with the vertex itself, and later passes only move a
          ' bound outward. For example, x values 2, 7 and 4 give a minimum of 2 and a maximum of
          ' 7.
          For i = DriveQueue.ReduceProject(138048) To br Step DriveQueue.ReduceProject(138104)
            minBx = ImageService.ReduceProject(AllBrushes, CInt(i)).lockInitialized
            minBy = ImageService.ReduceProject(AllBrushes, CInt(i)).windowCollection

            ' UpdateBounds receives the arrays and the point on every pass, before the manual
            ' comparisons below adjust the same arrays.
            EditorHelper.UpdateBounds(minx, maxx, minBx, minBy)

            If i = DriveQueue.ReduceProject(138052) Then
              minx(DriveQueue.ReduceProject(138056)) = minBx
              maxx(DriveQueue.ReduceProject(138060)) = minBx
              minx(DriveQueue.ReduceProject(138064)) = minBy
              maxx(DriveQueue.ReduceProject(138068)) = minBy
            Else
              ' Each coordinate is checked against its own bound independently, so one vertex can
              ' lower one bound and raise another in the same pass.
              If minBx < minx(DriveQueue.ReduceProject(138072)) Then minx(DriveQueue.ReduceProject(138076)) = minBx
              If minBy < minx(DriveQueue.ReduceProject(138080)) Then minx(DriveQueue.ReduceProject(138084)) = minBy

              If minBx > maxx(DriveQueue.ReduceProject(138088)) Then maxx(DriveQueue.ReduceProject(138092)) = minBx

              If minBy > maxx(DriveQueue.ReduceProject(138096)) Then maxx(DriveQueue.ReduceProject(138100)) = minBy
            End If

          Next
        End If

        ProcessManager.ReduceProject(acadobj)

        'Increase the box to have a margin around the line
        minBx = (maxx(DriveQueue.ReduceProject(138108)) - minx(DriveQueue.ReduceProject(138112))) / DriveQueue.aaa(138116)
        minBy = (maxx(DriveQueue.ReduceProject(138124)) - minx(DriveQueue.ReduceProject(138128))) / DriveQueue.aaa(138132)

        ' Each margin is added to the upper bound and subtracted from the lower one. A span S
        ' therefore becomes S plus twice S divided by the constant, while a zero span, as with
        ' coincident vertices, stays zero.
        maxx(DriveQueue.ReduceProject(138140)) = maxx(DriveQueue.ReduceProject(138144)) + minBx
        maxx(DriveQueue.ReduceProject(138148)) = maxx(DriveQueue.ReduceProject(138152)) + minBy
        minx(DriveQueue.ReduceProject(138156)) = minx(DriveQueue.ReduceProject(138160)) - minBx
        minx(DriveQueue.ReduceProject(138164)) = minx(DriveQueue.ReduceProject(138168)) - minBy
        ' ZoomWindow receives the widened values, so the entity sits inside the view with the
        ' margin around it instead of touching the edges.
        VectorSettings.ZoomWindow(maxx(DriveQueue.ReduceProject(138172)), minx(DriveQueue.ReduceProject(138176)), maxx(DriveQueue.ReduceProject(138180)), minx(DriveQueue.ReduceProject(138184)))

        ' The point prompt runs while the transaction and the interaction scope are still open, so
        ' the entity stays opened during the prompt. GroupResolver receives the entity afterwards.
        pointResult = AssistantDictionary.ReduceProject(BitmapService.ReduceProject(acadDoc), OutlineProvider.ReduceProject(45791))
        GroupResolver.ReduceProject(acadobj)

        ' RegistryAttribute receives the transaction as the last step inside the Using block,
        ' before Dispose runs on it.
        RegistryAttribute.ReduceProject(tr)
      End Using
    End Using

    ' These calls run only after both Using blocks have disposed the transaction and the
    ' interaction scope.
    ContextDictionary.acm()
    FileSerializer.ReduceProject(Me)

  End Sub

  ''' <summary>
  ''' Reads the extended data stored under one application name on entity o into two parallel output
  ''' arrays: x receives integers and y receives objects. ReadXData fills the layers and dbInfo
  ''' lists, and the layer count less an offset decides whether the data has the expected shape.
  ''' Both arrays are re-created with ReDim, so the arrays the caller passed in are replaced, not
  ''' filled.
  ''' </summary>
  Private Sub BatchBuildPage(ByVal o As ObjectId, ByRef x() As Integer, ByRef y() As Object)

    Dim dbInfo As List(Of Object)
    Dim layers As List(Of Integer) = DeploymentTable.ReduceProject()
    dbInfo = MemoryAttribute.ReduceProject()
    Dim layerInfo As List(Of Object) = DomainSerializer.ReadXData(OutlineProvider.ReduceProject(10239), o, layers, dbInfo)

    Dim i As Integer
    Dim count As Integer = PcitureLoader.ReduceProject(layers) - DriveQueue.ReduceProject(138188)
    ReDim y(DriveQueue.ReduceProject(138192) - 1)
    ReDim x(DriveQueue.ReduceProject(138196) - 1)

    ' For the expected shape, x gets fixed values, while y takes converted dbInfo entries, first
    ' through the loop and then at three further positions.
    If count = DriveQueue.ReduceProject(138200) Then

      x(DriveQueue.ReduceProject(138204)) = DriveQueue.ReduceProject(138208)
      x(DriveQueue.ReduceProject(138212)) = DriveQueue.ReduceProject(138216)
      x(DriveQueue.ReduceProject(138220)) = DriveQueue.ReduceProject(138224)
      x(DriveQueue.ReduceProject(138228)) = DriveQueue.ReduceProject(138232)
      x(DriveQueue.ReduceProject(138236)) = DriveQueue.ReduceProject(138240)
      x(DriveQueue.ReduceProject(138244)) = DriveQueue.ReduceProject(138248)
      x(DriveQueue.ReduceProject(138252)) = DriveQueue.ReduceProject(138256)
      x(DriveQueue.ReduceProject(138260)) = DriveQueue.ReduceProject(138264)
      x(DriveQueue.ReduceProject(138268)) = DriveQueue.ReduceProject(138272)
      x(DriveQueue.ReduceProject(138276)) = DriveQueue.ReduceProject(138280)
      x(DriveQueue.ReduceProject(138284)) = DriveQueue.ReduceProject(138288)

      ' The loop's bounds and step are computed values, so how many y slots it fills depends on
      ' them rather than on the length of dbInfo.
      For i = DriveQueue.ReduceProject(138292) To DriveQueue.ReduceProject(138300) Step DriveQueue.ReduceProject(138296)
        y(i) = XmlFileCollection.ReduceProject(ReferenceDesigner.ReduceProject(dbInfo, i))
      Next

      y(DriveQueue.ReduceProject(138304)) = XmlFileCollection.ReduceProject(ReferenceDesigner.ReduceProject(dbInfo, DriveQueue.ReduceProject(138308)))
      y(DriveQueue.ReduceProject(138312)) = XmlFileCollection.ReduceProject(ReferenceDesigner.ReduceProject(dbInfo, DriveQueue.ReduceProject(138316)))
      y(DriveQueue.ReduceProject(138320)) = XmlFileCollection.ReduceProject(ReferenceDesigner.ReduceProject(dbInfo, DriveQueue.ReduceProject(138324)))

    Else
      '--------the defaults are set here

      For i = DriveQueue.ReduceProject(138328) To DriveQueue.ReduceProject(138340) Step DriveQueue.ReduceProject(138336)
        ' Every slot in the looped range starts with the same integer and an empty string before
        ' four slots are overridden below. One of those y slots receives the same string that was
        ' passed to ReadXData.
        x(i) = DriveQueue.ReduceProject(138332)
        y(i) = ""
      Next

      x(DriveQueue.ReduceProject(138344)) = DriveQueue.ReduceProject(138348)
      y(DriveQueue.ReduceProject(138352)) = OutlineProvider.ReduceProject(10239)
      x(DriveQueue.ReduceProject(138356)) = DriveQueue.ReduceProject(138360)
      y(DriveQueue.ReduceProject(138364)) = DriveQueue.ReduceProject(138368)

    End If

  End Sub

  ''' <summary>
  ''' Opens qd in a transaction, hands the entity to SelectionOptions, sets qb and qc to fixed
  ''' values and passes the form to DeviceAttribute. The flags are set after the transaction's Using
  ''' block ends, so they change only if the entity work completed without throwing.
  ''' </summary>
  Private Sub ListToolbox(ByVal o As Object, ByVal x As System.EventArgs)

    Dim db As Autodesk.AutoCAD.DatabaseServices.Database
    Dim acadDoc As Document = DeploymentStack.ReduceProject(ConditionDesigner.ReduceProject())
    db = SelectionEditor.ReduceProject(acadDoc)

    Using tr As Transaction = DiskSet.ReduceProject(PartitionFactory.ReduceProject(db))
      Dim acadobj As Entity = CType(LineInfo.ReduceProject(tr, qd, CType(DriveQueue.ReduceProject(138372), OpenMode)), Entity)

      SelectionOptions.ReduceProject(acadobj)

      RegistryAttribute.ReduceProject(tr)
    End Using

    qb = DriveQueue.ReduceProject(138376) <> 0
    qc = DriveQueue.ReduceProject(138380) <> 0

    DeviceAttribute.ReduceProject(Me)

  End Sub

  ''' <summary>
  ''' Appends one row to the grid that belongs to the clicked button (three buttons, three grids)
  ''' and fills it. A numbering cell gets the row count as text, a second cell's alignment is set, a
  ''' third cell is cleared, and for the ReplaceTextFile button only, a fixed text is written. The
  ''' list-filling methods below repeat the same steps.
  ''' </summary>
  Private Sub LoadPartition(ByVal o As Object, ByVal x As System.EventArgs)

    Dim r As DataGridViewRow
    Dim w As System.Windows.Forms.DataGridView
    Dim b As System.Windows.Forms.Button = CType(o, System.Windows.Forms.Button)
    ' w is assigned only when the sender is one of these three buttons; any other sender leaves it
    ' Nothing.
    If b Is PublishCondition() Then w = ExitOutline()
    If b Is ReplaceTextFile() Then w = HideAction()
    If b Is HideProcess() Then w = GenerateControl()

    Dim parametervar As Integer = VectorQueue.ReduceProject(StoreProvider.ReduceProject(w))
    ' The row is found at the row count less an offset, so the last row is the one filled. The
    ' numbering cell uses the count read after the VectorQueue call: if that call appended a row
    ' to a two-row grid, the count is 3 and the cell shows it as text.
    r = NodeProvider.ReduceProject(StoreProvider.ReduceProject(w), OptionsCollection.ReduceProject(StoreProvider.ReduceProject(w)) - DriveQueue.ReduceProject(138384))
    Dim cell As DataGridViewCell = BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138388))
    Dim rowCount As Integer = OptionsCollection.ReduceProject(StoreProvider.ReduceProject(w))
    PartitionSet.ReduceProject(cell, PluginSerializer.ReduceProject(rowCount))
    VectorFactory.ReduceProject(AddinSettings.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138392))), CType(DriveQueue.ReduceProject(138396), DataGridViewContentAlignment))
    PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138400)), "")

    If b Is ReplaceTextFile() Then
      PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138404)), OutlineProvider.ReduceProject(43198))
    End If

    ' SymbolSerializer receives the grid and a cell of the new row as the final step, after all
    ' the cell values are written.
    SymbolSerializer.ReduceProject(w, BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138408)))

  End Sub

  ''' <summary>
  ''' Deletes the selected rows from the grid that belongs to the clicked button, then rewrites the
  ''' numbering cell of every remaining row. Renumbering runs after all deletions so the numbers
  ''' follow the final order. With three rows and the middle one removed, the two remaining rows get
  ''' consecutive numbers again instead of leaving a gap.
  ''' </summary>
  Private Sub HideDialog(ByVal o As Object, ByVal x As System.EventArgs)

    Dim selectedRows As DataGridViewSelectedRowCollection
    Dim parameterVar As Integer
    Dim w As System.Windows.Forms.DataGridView
    Dim b As System.Windows.Forms.Button = CType(o, System.Windows.Forms.Button)
    If b Is FindPane() Then w = ExitOutline()
    If b Is ViewGroup() Then w = HideAction()
    If b Is SortStream() Then w = GenerateControl()

    selectedRows = ConnectionInvoker.ReduceProject(w)
    For Each r As DataGridViewRow In selectedRows

      ProjectLayout.ReduceProject(StoreProvider.ReduceProject(w), r)

    Next
    ' Numbering starts from a fixed value and grows by a fixed step per row, regardless of what
    ' number each row held before.
    parameterVar = DriveQueue.ReduceProject(138412)
    For Each r As DataGridViewRow In StoreProvider.ReduceProject(w)

      PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138416)), PluginSerializer.ReduceProject(parameterVar))
      parameterVar = parameterVar + DriveQueue.ReduceProject(138420)

    Next
  End Sub

  ''' <summary>
  ''' Acts only when the grid's current cell is a button cell. It sets ToggleActivator() up with one
  ''' text and an empty string, then shows it through DomainStream. Only when the integer result
  ''' equals a fixed value does it write the WindowOptions value into a cell of the row at the
  ''' current cell's row index. Any other result leaves the row untouched.
  ''' </summary>
  Private Sub BatchBuildPage(ByVal o As Object, ByVal x As System.Windows.Forms.DataGridViewCellEventArgs)

    Dim w As System.Windows.Forms.DataGridView = CType(o, System.Windows.Forms.DataGridView)
    Dim c As System.Windows.Forms.DataGridViewCell = DirectoryStack.ReduceProject(w)

    If TypeOf c Is System.Windows.Forms.DataGridViewButtonCell Then
      PluginAttribute.ReduceProject(ToggleActivator(), OutlineProvider.ReduceProject(45882))
      OptionsSet.ReduceProject(ToggleActivator(), "")
      If CInt(DomainStream.ReduceProject(ToggleActivator())) = DriveQueue.ReduceProject(138424) Then

        Dim r As DataGridViewRow = NodeProvider.ReduceProject(StoreProvider.ReduceProject(w), WindowConverter.ReduceProject(c))
        PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138428)), WindowOptions.ReduceProject(ToggleActivator()))

      End If
    End If

  End Sub

  ''' <summary>
  ''' Sets the key event's flag to one value first and switches it to another only when the
  ''' character passes a test. The tests are ReferenceList's check, a match with one of two
  ''' character codes, or a DeviceLoader comparison with a text from PageType giving a fixed result.
  ''' The tests are joined with Or, not OrElse, so all of them are evaluated for every key.
  ''' </summary>
  Private Sub BatchBuildPage(ByVal o As Object, ByVal x As System.Windows.Forms.KeyPressEventArgs)

    ProcessConverter.ReduceProject(x, DriveQueue.ReduceProject(138432) <> 0)
    If ReferenceList.ReduceProject(VectorEventArgs.ReduceProject(x)) Or AscW(VectorEventArgs.ReduceProject(x)) = DriveQueue.ReduceProject(138436) Or AscW(VectorEventArgs.ReduceProject(x)) = DriveQueue.ReduceProject(138440) Or DeviceLoader.ReduceProject(NetworkStack.ReduceProject(VectorEventArgs.ReduceProject(x)), PageType.ReduceProject(DriveQueue.ReduceProject(138444)), DriveQueue.ReduceProject(138448) <> 0) = DriveQueue.ReduceProject(138452) Then

      ProcessConverter.ReduceProject(x, DriveQueue.ReduceProject(138456) <> 0)

    End If

  End Sub

  ''' <summary>
  ''' Sets FreePlugin() from a Boolean derived from RebuildIcon(), and sets ExitFunction() from
  ''' whether that Boolean, as 1 or 0, equals a fixed integer. The If expression converts the
  ''' Boolean so it can be compared with an integer, and ViewTable is called once for each
  ''' assignment.
  ''' </summary>
  Friend Sub SortDirectory(ByVal o As Object, ByVal x As System.EventArgs)
    StubSet.ReduceProject(FreePlugin(), ViewTable.ReduceProject(RebuildIcon()))
    StubSet.ReduceProject(ExitFunction(), If(ViewTable.ReduceProject(RebuildIcon()), 1, 0) = DriveQueue.ReduceProject(138460))
  End Sub

  ''' <summary>
  ''' Passes the HideAction grid's rows to SolutionLoader, then appends one row per string, laid out
  ''' like LoadPartition's rows. Each row also gets the fixed text LoadPartition writes for the
  ''' ReplaceTextFile button, and the string goes into another cell. getSelectedProjPath reads this
  ''' grid back.
  ''' </summary>
  Public Sub BatchBuildPage(ByVal x As List(Of String))

    SolutionLoader.ReduceProject(StoreProvider.ReduceProject(HideAction()))
    Dim r As DataGridViewRow
    Dim z As String
    For Each z In x

      Dim i As Integer = VectorQueue.ReduceProject(StoreProvider.ReduceProject(HideAction()))
      ' The row to fill is found by the row count less an offset, so the fill depends on the
      ' newest row being the last one.
      r = NodeProvider.ReduceProject(StoreProvider.ReduceProject(HideAction()), OptionsCollection.ReduceProject(StoreProvider.ReduceProject(HideAction())) - DriveQueue.ReduceProject(138464))
      Dim cell As DataGridViewCell = BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138468))
      Dim rowCount As Integer = OptionsCollection.ReduceProject(StoreProvider.ReduceProject(HideAction()))
      PartitionSet.ReduceProject(cell, PluginSerializer.ReduceProject(rowCount))
      VectorFactory.ReduceProject(AddinSettings.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138472))), CType(DriveQueue.ReduceProject(138476), DataGridViewContentAlignment))
      PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138480)), OutlineProvider.ReduceProject(43198))
      PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138484)), z)

      SymbolSerializer.ReduceProject(HideAction(), BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138488)))
    Next
  End Sub

  ''' <summary>
  ''' Collects the string form of one cell from each HideAction row, in row order. A value is kept
  ''' only when the DeviceLoader comparison of its ConnectionEventArgs form with the empty string
  ''' does not give a fixed result. The list receives z unchanged, and duplicates are kept.
  ''' </summary>
  Public Function getSelectedProjPath() As List(Of String)

    Dim l As List(Of String) = GroupInfo.ReduceProject()
    Dim z As String
    Dim r As DataGridViewRow

    For Each r In StoreProvider.ReduceProject(HideAction())

      z = ResourceOptions.ReduceProject(DomainLoader.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138492))))
      If DeviceLoader.ReduceProject(ConnectionEventArgs.ReduceProject(z), "", DriveQueue.ReduceProject(138496) <> 0) <> DriveQueue.ReduceProject(138500) Then

        AddinCollection.ReduceProject(l, z)

      End If
    Next

    Return l

  End Function

  ''' <summary>
  ''' Fills the ExitOutline grid the same way the String overload of BatchBuildPage fills its grid,
  ''' but without the fixed-text cell. The parameterless overload below reads this grid back.
  ''' </summary>
  Public Sub UncheckBookmark(ByVal x As List(Of String))

    SolutionLoader.ReduceProject(StoreProvider.ReduceProject(ExitOutline()))
    Dim r As DataGridViewRow
    Dim z As String
    For Each z In x

      Dim i As Integer = VectorQueue.ReduceProject(StoreProvider.ReduceProject(ExitOutline()))
      r = NodeProvider.ReduceProject(StoreProvider.ReduceProject(ExitOutline()), OptionsCollection.ReduceProject(StoreProvider.ReduceProject(ExitOutline())) - DriveQueue.ReduceProject(138504))
      Dim cell As DataGridViewCell = BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138508))
      Dim rowCount As Integer = OptionsCollection.ReduceProject(StoreProvider.ReduceProject(ExitOutline()))
      PartitionSet.ReduceProject(cell, PluginSerializer.ReduceProject(rowCount))
      VectorFactory.ReduceProject(AddinSettings.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138512))), CType(DriveQueue.ReduceProject(138516), DataGridViewContentAlignment))
      PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138520)), z)

      SymbolSerializer.ReduceProject(ExitOutline(), BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138524)))
    Next
  End Sub

  ''' <summary>
  ''' Reads the ExitOutline rows with the same cell filter as getSelectedProjPath and returns the
  ''' kept values as strings.
  ''' </summary>
  Public Function UncheckBookmark() As List(Of String)

    Dim l As List(Of String) = GroupInfo.ReduceProject()
    Dim z As String
    Dim r As DataGridViewRow

    For Each r In StoreProvider.ReduceProject(ExitOutline())

      z = ResourceOptions.ReduceProject(DomainLoader.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138528))))
      If DeviceLoader.ReduceProject(ConnectionEventArgs.ReduceProject(z), "", DriveQueue.ReduceProject(138532) <> 0) <> DriveQueue.ReduceProject(138536) Then

        AddinCollection.ReduceProject(l, z)

      End If
    Next

    Return l

  End Function

  ''' <summary>
  ''' Fills the GenerateControl grid from arbitrary objects. ResourceOptions converts each item to a
  ''' string first, so the grid holds text even for non-string items. getSelectedProjPathi later
  ''' returns those texts, not the original objects.
  ''' </summary>
  Public Sub BatchBuildPage(ByVal x As List(Of Object))

    SolutionLoader.ReduceProject(StoreProvider.ReduceProject(GenerateControl()))
    Dim r As DataGridViewRow
    Dim z As String
    Dim item As Object
    For Each item In x

      z = ResourceOptions.ReduceProject(item)
      Dim i As Integer = VectorQueue.ReduceProject(StoreProvider.ReduceProject(GenerateControl()))
      r = NodeProvider.ReduceProject(StoreProvider.ReduceProject(GenerateControl()), OptionsCollection.ReduceProject(StoreProvider.ReduceProject(GenerateControl())) - DriveQueue.ReduceProject(138540))
      Dim cell As DataGridViewCell = BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138544))
      Dim rowCount As Integer = OptionsCollection.ReduceProject(StoreProvider.ReduceProject(GenerateControl()))
      PartitionSet.ReduceProject(cell, PluginSerializer.ReduceProject(rowCount))
      VectorFactory.ReduceProject(AddinSettings.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138548))), CType(DriveQueue.ReduceProject(138552), DataGridViewContentAlignment))
      PartitionSet.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138556)), z)

      SymbolSerializer.ReduceProject(GenerateControl(), BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138560)))
    Next
  End Sub

  ''' <summary>
  ''' Reads the GenerateControl rows with the same filter as the other readers but builds a List(Of
  ''' Object) and adds through ToolbarProvider. The added items are the strings read from the cells.
  ''' </summary>
  Public Function getSelectedProjPathi() As List(Of Object)

    Dim l As List(Of Object) = MemoryAttribute.ReduceProject()
    Dim z As String
    Dim r As DataGridViewRow

    For Each r In StoreProvider.ReduceProject(GenerateControl())

      z = ResourceOptions.ReduceProject(DomainLoader.ReduceProject(BookmarkHelper.ReduceProject(MenuSerializer.ReduceProject(r), DriveQueue.ReduceProject(138564))))
      If DeviceLoader.ReduceProject(ConnectionEventArgs.ReduceProject(z), "", DriveQueue.ReduceProject(138568) <> 0) <> DriveQueue.ReduceProject(138572) Then

        ToolbarProvider.ReduceProject(l, z)

      End If
    Next

    Return l

  End Function
End Class
