' Event handlers and grid helpers for a Windows Forms dialog that works against the current
' drawing database. ViewDomain picks a source by a configured value and hands it to
' InitializeStream. InsertBuilder opens the entity whose id is in qe, computes its bounding box
' (from the circle, or from the points FetchWriter returns), pads the box, pans to it and then
' prompts. The SearchAddin overloads and RegisterNode/EditAspect edit rows in three grids
' (InsertPane, IncreaseConfig, ClearWindow). Each grid has a fill method and a read-back method
' that trade values through the FileKey column. SelectEmulator also reads qe and sets qc and qd.
Imports Teigha.Runtime
Imports HostMgd.ApplicationServices
Imports HostMgd.EditorInput
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports HostMgd.Windows
Imports RenraDor.a
Imports Teigha.Colors
Imports HostMgd
Imports System.IO
Imports RenraDor.Error

Partial Public Class ActivatorStream
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SelectEmulator assigns qc and qd from CLng of the same constant; a Boolean receives True for
    ''' any nonzero value and False for zero.
    ''' </summary>
    Public qc As Boolean
    Public qd As Boolean
    ''' <summary>
    ''' Entity id that InsertBuilder and SelectEmulator open for reading, and that InsertBuilder
    ''' also passes to FetchWriter to get the entity's points.
    ''' </summary>
    Public qe As ObjectId


#Region "methods"

    ''' <summary>
    ''' Switch domain.
    ''' </summary>
    ''' 
    Private Sub ViewDomain(ByVal a As Object, ByVal o As EventArgs)
        ' The configured value chooses which source PublishBuilder wraps before InitializeStream.
        ' ActivatorType serves three cases and ActivatorRange three more. A value matching no case
        ' does nothing, and if two constants were equal the first matching Case would win.
        Select Case DefineConfig(DisposeEmulator)
            Case RenraDor.Messaging.USER_STORE
                InitializeStream(ToggleAssistant, AddinManager.PublishBuilder(ActivatorType))
            Case RenraDor.Messaging.USER_EMAIL
                InitializeStream(ToggleAssistant, AddinManager.PublishBuilder(ActivatorSettings))
            Case RenraDor.Messaging.USER_TELPHONE
                InitializeStream(ToggleAssistant, AddinManager.PublishBuilder(ActivatorType))
            Case RenraDor.Messaging.USER_MOBILE
                InitializeStream(ToggleAssistant, AddinManager.PublishBuilder(ActivatorClient))
            Case RenraDor.Messaging.USER_COMPANYWEB
                InitializeStream(ToggleAssistant, AddinManager.PublishBuilder(ActivatorRange))
            Case RenraDor.Messaging.USER_IRN
                InitializeStream(ToggleAssistant, AddinManager.PublishBuilder(ActivatorRange))
            Case RenraDor.Messaging.DEVICE_SITE
                InitializeStream(ToggleAssistant, AddinManager.PublishBuilder(ActivatorRange))
            Case RenraDor.Messaging.USER_GSM
                InitializeStream(ToggleAssistant, AddinManager.PublishBuilder(ActivatorType))
        End Select
    End Sub


    ''' <summary>
    ''' Insert Kad square into the database.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InsertBuilder(ByVal a As System.Object, _
                         ByVal o As System.EventArgs)

        Dim list As List(Of ConfigStream)
        Dim i As Long
        Dim doc As Document
        Dim db As Teigha.DatabaseServices.Database
        Dim x, y As Double
        Dim k As Long
        ' writer holds the lower corner of the box and extent the upper one, X at index 0 and Y at
        ' 1; index 2 is written below, so USER_LEADSTATUS must be at least 2.
        Dim writer(Messaging.USER_LEADSTATUS), extent(Messaging.USER_LEADSTATUS) As Double

        list = FetchWriter()

        doc = DefineType()
        db = WaitForStream(doc)

        Using ed As EditorUserInteraction = CheckStream(Me)

            Using Ac As Teigha.DatabaseServices.Transaction = UpdateInterface(db)

                Dim ppr As PromptPointResult
                ' Opened read-only inside the transaction; later calls pass this same object, so
                ' it is only valid until the Using block ends.
                Dim ent As Entity = InsertStream(Ac, qe, OpenMode.ForRead)


                ' Defaults applied before the shape branch. The circle branch overwrites only
                ' indices 0 and 1, and an empty point list overwrites nothing, so these values
                ' then stand.
                writer(0) = StatusXml.MinXmlView
                writer(1) = StatusXml.MaxXmlView
                writer(2) = StatusXml.XmlSpace
                extent(0) = StatusXml.BreadthQuadXmlCode
                extent(1) = StatusXml.XmlColumn
                extent(2) = StatusXml.LengthQuadXmlCode

                ' A circle's box is centre ± radius; e.g. centre (10, 20) with radius 5 gives
                ' writer (5, 15) and extent (15, 25).
                If TypeOf (ent) Is Circle Then

                    With CType(ent, Circle)
                        extent(0) = .Center.X + .Radius
                        extent(1) = .Center.Y + .Radius
                        writer(0) = .Center.X - .Radius
                        writer(1) = .Center.Y - .Radius

                    End With


                Else

                    ' Other entities are bounded by their points, with X in pathPosition and Y in
                    ' uriCache.
                    list = FetchWriter(qe)
                    ' An empty list makes i equal -1, so the loop body never runs and the defaults
                    ' remain.
                    i = list.Count - 1


                    For k = 0 To i

                        x = list(k).pathPosition
                        y = list(k).uriCache

                        ' Called with the bounds as they stood before this point is folded in
                        ' below.
                        ConfigList.CloseToolbox(writer, extent, x, y)


                        ' The first point seeds both corners so the defaults cannot leak into the
                        ' box; later points only widen it. E.g. points (3,7), (1,9), (4,2) give
                        ' writer (1,2) and extent (4,9).
                        If k = 0 Then
                            writer(0) = x
                            extent(0) = x

                            writer(1) = y
                            extent(1) = y

                        Else

                            If x < writer(0) Then
                                writer(0) = x
                            End If

                            If y < writer(1) Then
                                writer(1) = y
                            End If

                            If x > extent(0) Then
                                extent(0) = x
                            End If

                            If y > extent(1) Then
                                extent(1) = y
                            End If

                        End If


                    Next
                End If


                ' Runs on the opened entity once the box is known and before the view changes;
                ' ActionInvoker is applied to it again after the prompt.
                AssemblyManager(ent)

                'get number of intervals and areas
                x = (extent(0) - writer(0)) / StatusXml.LocationQuadXmlCode
                ' Width is divided by LocationQuadXmlCode and height by SizeQuadXmlCode; these are
                ' Double divisions, so a zero divisor yields infinity or NaN rather than an
                ' exception.
                y = (extent(1) - writer(1)) / StatusXml.SizeQuadXmlCode
                ' Each margin is added on both sides. E.g. an X range of 0..10 with a margin of 1
                ' becomes -1..11.
                extent(0) = extent(0) + x
                extent(1) = extent(1) + y
                writer(0) = writer(0) - x
                writer(1) = writer(1) - y

                ' The argument order is max X, min X, max Y, min Y.
                Call PanView(extent(0), writer(0), extent(1), writer(1))

                ppr = ConversionSize(doc, StatusQuery.DiameterNet)

                ActionInvoker(ent)

                ' Called while the transaction is still open, before the Using block disposes it.
                ResourceEventArgs(Ac)

            End Using
        End Using

        ' Runs only after the editor interaction and the transaction have both been disposed.
        AddinManager.SwitchValue()

        SelectDataset(Me)


    End Sub


    ''' <summary>
    ''' Search for reference spatial records
    ''' </summary>
    ''' <param name="CanvasView"></param>
    ''' <param name="index">Reference index containing a new reference index for every selected record.</param>
    ''' <param name="param">Reference list image view of all selected records</param>
    ''' <remarks></remarks>
    Private Sub SearchAddin(ByVal CanvasView As ObjectId, _
                            ByRef index() As Integer, _
                            ByRef param() As Object)

        ' Both lists are read after the FunctionLayout call, so their content comes from that
        ' call.
        Dim SelectionStream As New List(Of Integer)
        Dim XmlSearch As New List(Of System.Object)

        Dim found As List(Of System.Object) = FunctionLayout(FactorySheet.GradientImport, CanvasView, SelectionStream, XmlSearch)

        Dim i As Integer

        i = SelectionStream.Count - 1

        ' Both ByRef arrays are always replaced with fresh ones of upper bound USER_HOMEADDR,
        ' whatever the caller passed in.
        param = New Object(Messaging.USER_HOMEADDR) {}
        index = New Integer(Messaging.USER_HOMEADDR) {}

        ' Real values are copied only when exactly USER_HOMEADDR + 1 selection entries came back;
        ' any other count takes the default branch.
        If i = Messaging.USER_HOMEADDR Then

            ' Copies the first eleven entries one by one, so this branch needs USER_HOMEADDR to be
            ' at least 10.
            index(0) = CLng(SelectionStream(0))
            index(1) = CLng(SelectionStream(1))
            index(2) = CLng(SelectionStream(2))
            index(3) = CLng(SelectionStream(3))
            index(4) = CLng(SelectionStream(4))
            index(5) = CLng(SelectionStream(5))
            index(6) = CLng(SelectionStream(6))
            index(7) = CLng(SelectionStream(7))
            index(8) = CLng(SelectionStream(8))
            index(9) = CLng(SelectionStream(9))
            index(10) = CLng(SelectionStream(10))


            ' Copies a leading run of object values up to GradientProgress, then three named slots
            ' separately.
            For i = 0 To CLng(StatusTable.GradientProgress)

                param(i) = XmlSearch(i)
            Next

            param(CLng(StatusSearchDef.FileUnit)) = XmlSearch(CLng(StatusSearchDef.FileUnit))
            param(CLng(StatusSearchDef.FileDll)) = XmlSearch(CLng(StatusSearchDef.FileDll))
            param(CLng(StatusSearchDef.FileStyle)) = XmlSearch(CLng(StatusSearchDef.FileStyle))


        Else
            ' Default branch: every slot up to GradientExtern gets the WorksheetSheet index and an
            ' empty string, then four named slots are overwritten.
            For i = 0 To CLng(StatusXmlSearch.GradientExtern)
                index(i) = CLng(StatusTable.WorksheetSheet)
                param(i) = ""
            Next

            index(CLng(StatusSearchDef.AliasSource)) = CLng(StatusXml.WorksheetSheet)
            param(CLng(StatusSearchDef.NavigateTrend)) = FactorySheet.GradientImport
            index(CLng(StatusSearchDef.AutoFactor)) = CLng(SelectionOptionSource.MinTagSet)
            param(CLng(StatusSearchDef.RegistryMethodSource)) = ""
        End If
    End Sub


    ''' <summary>
    ''' Change selected Kad square
    ''' </summary>
    ''' <param name="a"></param>
    ''' <param name="o"></param>
    ''' <remarks></remarks>
    Private Sub SelectEmulator(ByVal a As Object, ByVal o As EventArgs)

        Dim doc As Document
        Dim db As Teigha.DatabaseServices.Database

        doc = DefineType()
        db = WaitForStream(doc)

        Using El As Transaction = UpdateInterface(db)
            ' The opened entity is stored in KadXmlStream.BookmarkRefId before ResourceEventArgs
            ' runs on the transaction.
            Dim Ent As Entity = InsertStream(El, qe, OpenMode.ForRead)


            KadXmlStream.BookmarkRefId = Ent
            ResourceEventArgs(El)
        End Using

        qc = CLng(StatusLocation.MinTagObject)
        qd = CLng(StatusLocation.MinTagObject)


        ' Runs after the transaction is disposed and qc and qd are set.
        ValuePosition(Me)
    End Sub


    ''' <summary>
    ''' Query column list values
    ''' </summary>
    ''' <param name="a">Call button</param>
    ''' <param name="o">agument</param>
    ''' <remarks></remarks>
    Private Sub RegisterNode(ByVal a As Object, ByVal o As EventArgs)
        Dim dgv As DataGridView
        Dim cnt As Button
        Dim row As DataGridViewRow

        ' Implicit conversion of the sender, so this handler expects a Button.
        cnt = a

        ' Each of three buttons maps to one grid.
        If cnt Is SelectPlugin Then dgv = InsertPane
        If cnt Is UnregisterBookmark Then dgv = IncreaseConfig
        If cnt Is ConnectDomain Then dgv = ClearWindow

        Dim igBlock As Integer = StyleStream(dgv)

        ' The row is fetched at AreaStack minus LengthQuadXmlCode, the same offset the
        ' list-filling methods use. Its BreadthQuadXmlCode cell then gets ConnectElement of
        ' AreaStack, read again afterwards.
        row = CorePipeline(dgv, AreaStack(dgv) - StatusXml.LengthQuadXmlCode)

        Dim cell As DataGridViewCell = ToolboxConfig(SettingsDocument(row), StatusXml.BreadthQuadXmlCode)
        Dim origin As Integer = AreaStack(dgv)
        ScopePoint(cell, ConnectElement(origin))

        CameraElement(ScopeCache(GradientMenu(row, CType(StatusXmlSearch.GradientExtern, Integer))), DataGridViewContentAlignment.MiddleLeft)
        'add value to mark row
        ScopePoint(ScopeCache(GradientMenu(row, CType(StatusXmlSearch.AutoFactor, Integer))), "")

        ' Only this button writes the ActivatorSettings value, and it puts it in FileKey with
        ' AutoFactor cleared. SearchAddin(List(Of String)) does the reverse, writing that value to
        ' AutoFactor and the string to FileKey.
        If cnt Is UnregisterBookmark Then
            ScopePoint(ScopeCache(GradientMenu(row, CType(StatusXmlSearch.FileKey, Integer))), ActivatorSettings(MenuAspect.ArrowQuadXmlCode))
        End If

        ' Receives the row's GradientIndex cell, the cell just numbered above.
        BoardComponent(dgv, ScopeCache(GradientMenu(row, CType(StatusXmlSearch.GradientIndex, Integer))))

    End Sub

    ''' <summary>
    ''' Query column list values
    ''' </summary>
    ''' <param name="a">Call button</param>
    ''' <param name="o">argument</param>
    ''' <remarks></remarks>
    Private Sub EditAspect(ByVal a As Object, ByVal o As EventArgs)
        Dim dgv As DataGridView
        Dim cnt As Button
        Dim sel As DataGridViewSelectedRowCollection
        Dim row, cRow As DataGridViewRow
        Dim j As Integer

        cnt = a

        ' Maps the pressed button to its grid.
        If cnt Is InsertPane Then dgv = InsertPane
        If cnt Is PublishAspect Then dgv = IncreaseConfig
        If cnt Is HideView Then dgv = ClearWindow


        sel = ViewType(dgv)


        ' Each selected row goes through PathCollection with the grid's row collection.
        For Each row In sel
            PathCollection(ToolboxConfig(dgv), row)
        Next

        ' The remaining rows are renumbered from BreadthQuadXmlCode in steps of LengthQuadXmlCode.
        ' With start s and step d, the rows get s, s+d, s+2d, and so on.
        j = StatusXml.BreadthQuadXmlCode

        For Each cRow In CoreObject(ToolboxConfig(dgv))
            ScopePoint(ScopeCache(GradientMenu(cRow, CType(StatusXmlSearch.GradientIndex, Integer))), ConnectElement(j))
            j = j + StatusXml.LengthQuadXmlCode
        Next


    End Sub


    ''' <summary>
    ''' List vaue after programmatic selection
    ''' </summary>
    ''' <param name="a"></param>
    ''' <param name="o"></param>
    ''' <remarks></remarks>
    Private Sub SearchAddin(ByVal a As Object, ByVal o As DataGridViewCellEventArgs)
        Dim dgv As DataGridView
        Dim dgvc As DataGridViewCell
        Dim row As DataGridViewRow


        ' The sender is taken as the grid, and the current cell comes from FrameObject.
        dgv = a
        dgvc = FrameObject(dgv)


        ' Only button cells act; clicks on any other cell type are ignored.
        If TypeOf dgvc Is DataGridViewButtonCell Then

            ' ExtractSolution is prepared with DRIVE_SITE and an empty string before ShowProperty
            ' is read.
            Call WaitEvent(ExtractSolution, Messaging.DRIVE_SITE)
            Call SelectEvent(ExtractSolution, "")


            ' The row's GradientExtern cell is written only when ShowProperty equals
            ' BreadthQuadXmlCode; any other result leaves the grid unchanged.
            If CInt(ShowProperty(ExtractSolution)) = StatusXml.BreadthQuadXmlCode Then
                row = CorePipeline(dgv, ProcessAspect(dgvc))
                ScopePoint(ScopeCache(GradientMenu(row, CType(StatusXmlSearch.GradientExtern, Integer))), ReadDisplay(ExtractSolution))
            End If


        End If
    End Sub


    ''' <summary>
    ''' List value after keyboard selection
    ''' </summary>
    ''' <param name="a"></param>
    ''' <param name="o"></param>
    ''' <remarks></remarks>
    Private Sub SearchAddin(ByVal a As Object, ByVal o As KeyPressEventArgs)
        ' LengthQuadXmlCode is set first and replaced with SizeQuadXmlCode when a condition below
        ' holds.
        ReadyEvent(o, StatusXml.LengthQuadXmlCode)

        ' VB Or does not short-circuit, so ControlFunction and all four tests run on every key
        ' press.
        If QueryMap(ControlFunction(o)) _
        Or ControlFunction(o) = StatusXml.MinTagObject _
        Or ControlFunction(o) = StatusXml.LengthQuadXmlCode _
        Or ControlSet(ConfigAspect(ControlFunction(o)), AliasQueue(StatusXml.BreadthQuadXmlCode), CBool(StatusXml.MinTagObject)) = StatusXml.MinTagObject Then
            ReadyEvent(o, StatusXml.SizeQuadXmlCode)
        End If

    End Sub


    ''' <summary>
    ''' Query column list values
    ''' </summary>
    ''' <param name="a">Call button</param>
    ''' <param name="o">agument</param>
    ''' <remarks></remarks>
    Friend Sub QuoteConfig(ByVal a As Object, ByVal o As EventArgs)

        'enable fields which deals with the background map
        SelectAspect(UnregisterStream, CodeSet(Navigate))
        ' Both calls read CodeSet(Navigate), so the two controls always receive opposite values.
        SelectAspect(DisableEditor, CodeSet(Navigate) = False)
    End Sub


    ''' <summary>
    ''' Add elements into form grid from a file.
    ''' </summary>
    ''' <param name="col"></param>
    ''' <remarks></remarks>
    Public Sub SearchAddin(ByVal col As List(Of String))
        'the column should always be fitted

        ModifyElement(CorePipeline(IncreaseConfig))
        'update grid


        For Each st As String In col


            Dim indexo As Integer = StyleStream(IncreaseConfig)
            ' Each string adds one row, handled at the same offset as in RegisterNode. The string
            ' goes into FileKey, which ReadObject reads back.
            Dim row As DataGridViewRow = CorePipeline(IncreaseConfig, AreaStack(IncreaseConfig) - StatusXml.LengthQuadXmlCode)

            Dim cell As DataGridViewCell = ToolboxConfig(SettingsDocument(row), StatusXml.BreadthQuadXmlCode)
            Dim origin As Integer = AreaStack(IncreaseConfig)

            ScopePoint(cell, ConnectElement(origin))

            CameraElement(ScopeCache(GradientMenu(row, CType(StatusXmlSearch.GradientExtern, Integer))), DataGridViewContentAlignment.MiddleLeft)
            'add value to mark row
            ScopePoint(ScopeCache(GradientMenu(row, CType(StatusXmlSearch.AutoFactor, Integer))), ActivatorSettings(MenuAspect.ArrowQuadXmlCode))
            'fill style
            ScopePoint(ScopeCache(GradientMenu(row, CType(StatusXmlSearch.FileKey, Integer))), st)
            ' GradientIndex is the cell numbered by ConnectElement(origin) above.
            BoardComponent(IncreaseConfig, ScopeCache(GradientMenu(row, CType(StatusXmlSearch.GradientIndex, Integer))))

        Next
    End Sub


    ''' <summary>
    ''' collect value from the column.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadObject() As List(Of String)
        ' Assigning the function name builds the result in place, so it is returned even when no
        ' rows qualify.
        ReadObject = New List(Of String)
        Dim val As String
        Dim row As DataGridViewRow

        For Each row In CoreObject(ToolboxConfig(IncreaseConfig))
            'get value

            val = ToolboxObject(ToolboxConfig(SettingsDocument(row), CType(StatusXmlSearch.FileKey, Integer)))

            ' Rows whose FileKey is empty or only spaces are skipped; Trim of Nothing gives "", so
            ' null values are skipped too. A SearchAddin then ReadObject round trip therefore
            ' drops blank strings.
            If Trim(val) <> "" Then


                ReadObject.Add(val)
            End If

        Next

    End Function

    ''' <summary>
    ''' Add elements into form grid from a file.
    ''' </summary>
    ''' <param name="col"></param>
    ''' <remarks></remarks>
    Public Sub RemoveClient(ByVal col As List(Of String))
        'the column should always be fitted

        ModifyElement(CorePipeline(InsertPane))
        'update grid


        For Each st As String In col


            Dim indexo As Integer = StyleStream(InsertPane)
            ' Like the IncreaseConfig filler but for InsertPane, and no AutoFactor marker value is
            ' written.
            Dim row As DataGridViewRow = CorePipeline(InsertPane, AreaStack(InsertPane) - StatusXml.LengthQuadXmlCode)

            Dim cell As DataGridViewCell = ToolboxConfig(SettingsDocument(row), StatusXml.BreadthQuadXmlCode)
            Dim origin As Integer = AreaStack(InsertPane)

            ScopePoint(cell, ConnectElement(origin))

            CameraElement(ScopeCache(GradientMenu(row, CType(StatusXmlSearch.GradientExtern, Integer))), DataGridViewContentAlignment.MiddleLeft)
            'fill style
            ScopePoint(ScopeCache(GradientMenu(row, CType(StatusXmlSearch.FileKey, Integer))), st)
            ' Gets the numbered GradientIndex cell of the row just filled.
            BoardComponent(InsertPane, ScopeCache(GradientMenu(row, CType(StatusXmlSearch.GradientIndex, Integer))))

        Next
    End Sub


    ''' <summary>
    ''' collect value from the column.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RemoveClient() As List(Of String)
        ' Reads InsertPane's FileKey column, the counterpart of RemoveClient(List(Of String)).
        RemoveClient = New List(Of String)
        Dim val As String
        Dim row As DataGridViewRow

        For Each row In CoreObject(ToolboxConfig(InsertPane))
            'get value

            val = ToolboxObject(ToolboxConfig(SettingsDocument(row), CType(StatusXmlSearch.FileKey, Integer)))

            ' Blank or whitespace-only values are left out of the result.
            If Trim(val) <> "" Then


                RemoveClient.Add(val)

            End If

        Next

    End Function


    ''' <summary>
    ''' Add elements into form grid from a file.
    ''' </summary>
    ''' <param name="col"></param>
    ''' <remarks></remarks>
    Public Sub SearchAddin(ByVal col As List(Of Object))
        'the column should always be fitted

        ModifyElement(CorePipeline(ClearWindow))
        'update grid


        For Each st As String In col


            ' Each element of the Object list is converted to String by the For Each, then written
            ' to ClearWindow the same way as the other grids.
            Dim indexo As Integer = StyleStream(ClearWindow)
            Dim row As DataGridViewRow = CorePipeline(ClearWindow, AreaStack(ClearWindow) - StatusXml.LengthQuadXmlCode)

            Dim cell As DataGridViewCell = ToolboxConfig(SettingsDocument(row), StatusXml.BreadthQuadXmlCode)
            Dim origin As Integer = AreaStack(ClearWindow)

            ScopePoint(cell, ConnectElement(origin))

            CameraElement(ScopeCache(GradientMenu(row, CType(StatusXmlSearch.GradientExtern, Integer))), DataGridViewContentAlignment.MiddleLeft)
            'fill style
            ScopePoint(ScopeCache(GradientMenu(row, CType(StatusXmlSearch.FileKey, Integer))), st)
            ' Gets the numbered GradientIndex cell of the row just filled.
            BoardComponent(ClearWindow, ScopeCache(GradientMenu(row, CType(StatusXmlSearch.GradientIndex, Integer))))

        Next
    End Sub


    ''' <summary>
    ''' collect value from the column.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadFilter() As List(Of System.Object)
        ' Reads ClearWindow's FileKey column; the List(Of Object) holds only strings.
        ReadFilter = New List(Of System.Object)
        Dim val As String
        Dim row As DataGridViewRow

        For Each row In CoreObject(ToolboxConfig(ClearWindow))
            'get value

            val = ToolboxObject(ToolboxConfig(SettingsDocument(row), CType(StatusXmlSearch.FileKey, Integer)))

            ' Blank or whitespace-only values are left out, as in the other read-back methods.
            If Trim(val) <> "" Then

                ReadFilter.Add(val)

            End If

        Next

    End Function

#End Region


End Class
