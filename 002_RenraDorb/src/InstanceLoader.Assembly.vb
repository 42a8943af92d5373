' A custom drawable object that builds a list of 3D points from ConfigStream entries and draws
' them through the GeometryBuilder, with placement code that lets the user position it by moving
' the cursor. PlaceObject installs a MouseMove handler that keeps pointSet in step with the
' cursor. OnDraw builds a probe ConfigStream from pointSet to get a starting index into the list.
' So each cursor move can change which entries become points on the next draw.
Imports Multicad.CustomObjectBase
Imports Multicad.DatabaseServices
Imports Multicad.Geometry

Class AssemblyTable
    Inherits McCustomBase

    ''' <summary>
    ''' Entries supplied by the constructor; OnDraw reads them by index through BuilderCollection
    ''' and takes two coordinates of each point from an entry's pathPosition and uriCache fields.
    ''' </summary>
    Private pathPosition As List(Of ConfigStream)

    ''' <summary>
    ''' Written only by the MouseMove handler in PlaceObject and read by OnDraw, which is how cursor
    ''' movement reaches the drawing.
    ''' </summary>
    Private pointSet As Point3d
    ''' <summary>
    ''' Point buffer rebuilt inside OnDraw's main branch and then passed, through
    ''' DirectorySerializer, to EditorInvoker.
    ''' </summary>
    Private point3dCollection As New List(Of Point3d)
    ''' <summary>
    ''' Starts from a constant and is overwritten with the computed start index whenever OnDraw
    ''' takes its main branch.
    ''' </summary>
    Public PolylineName As Integer = DirectorySet.NavigateReference(103224)
    Private Right As Double


    Public Sub New(ByVal pline As Teigha.DatabaseServices.Polyline, ByVal api As List(Of ConfigStream), ByVal d As Double)

        ' The d argument is kept for drawing: ActionInfo turns it into an integer for
        ' EditorFactory, and EditorInvoker receives it as is.
        Right = d
        pathPosition = api
    End Sub

    Public Overrides Sub OnDraw(ByVal Draw As GeometryBuilder)

        ComponentQueue.NavigateReference(Draw)
        ContextDictionary.NavigateReference(Draw, MenuDictionary.NavigateReference())
        EditorFactory.NavigateReference(Draw, CInt(ActionInfo.NavigateReference(Right)))

        Dim res As Integer
        Dim k As Integer

        ' The index comes from the whole list plus a probe ConfigStream whose two fields are taken
        ' from the current pointSet.
        res = CInt(AddinManager.ee.NavigateReference(pathPosition, New ConfigStream With {.pathPosition = EditorSet.NavigateReference(pointSet), .uriCache = ServerHelper.NavigateReference(pointSet)}))

        Dim Point As Point3d

        ' When res equals this value the buffer is not rebuilt, so the points from the previous
        ' draw are drawn again.
        If res <> DirectorySet.NavigateReference(103156) Then

            IconTable.NavigateReference(point3dCollection)

            If res = DirectorySet.NavigateReference(103160) Then

                ' A second special result is replaced by a value derived from the whole list, less
                ' a constant, before it is used as the loop start.
                res = PluginProvider.NavigateReference(pathPosition) - DirectorySet.NavigateReference(103164)

            End If

            ' k is the start index from above and also the element index into pathPosition. VB
            ' evaluates the bound and step once, on entry.
            For k = res To DirectorySet.NavigateReference(103180) Step DirectorySet.NavigateReference(103176)

                NodeHelper.NavigateReference(Point, BuilderCollection.NavigateReference(pathPosition, k).pathPosition, BuilderCollection.NavigateReference(pathPosition, k).uriCache, DirectorySet.zv(103168))
                MethodAttribute.NavigateReference(point3dCollection, Point)

            Next

            PolylineName = res

        End If

        ' Runs on both branches, so the object is always drawn from whatever the buffer holds.
        Dim drawn As Boolean = EditorInvoker.NavigateReference(Draw, DirectorySerializer.NavigateReference(point3dCollection), Right)
    End Sub

    Public Overrides Function PlaceObject(ByVal lInsertType As McEntity.PlaceFlags) As Multicad.hresult

        Dim resultCode As Multicad.DatabaseServices.InputResult.ResultCode
        Dim inputJig As Multicad.DatabaseServices.InputJig = WindowService.NavigateReference()
        Dim started As Boolean = FileSite.NavigateReference(DirectoryProvider.NavigateReference(Me))
        PageResolver.NavigateReference(inputJig, DiskService.NavigateReference(Me))
        ' The handler acts only when DiskLoader accepts the pair of stored and new points. It
        ' calls MenuFactory on the object before pointSet changes and StubType after, bracketing
        ' the update.
        inputJig.MouseMove = Function(sender As Object, e As Multicad.DatabaseServices.InputEventArgs)
                                 'отслеживает смещение точки вставки
                                 If DiskLoader.NavigateReference(pointSet, BookmarkTable.NavigateReference(e)) Then
                                     Dim invalidated As Boolean = MenuFactory.NavigateReference(Me)
                                     pointSet = BookmarkTable.NavigateReference(e)
                                     Dim redrawn As Boolean = StubType.NavigateReference(DirectoryProvider.NavigateReference(Me))
                                 End If
                                 Return Nothing
                             End Function
        ' The jig waits here for the user's input; the prompt text is built from
        ' DatabaseStack.pathPosition and a string from DeviceSite.
        Dim inputResult As Multicad.DatabaseServices.InputResult = ToolbarLayout.NavigateReference(inputJig, NodeConverter.NavigateReference(RegistryEventArgs.NavigateReference(DatabaseStack.pathPosition, DeviceSite.NavigateReference(27072))))
        resultCode = View.NavigateReference(inputResult)

        Dim finished As Boolean = TreeNodeLayout.NavigateReference(DirectoryProvider.NavigateReference(Me))

        ' The jig's result code is mapped onto one of three hresult values, with every unlisted
        ' code falling to the last one.
        Select Case resultCode

            Case DirectorySet.NavigateReference(103184)
                Return CType(DirectorySet.NavigateReference(103188), Multicad.hresult)

            Case DirectorySet.NavigateReference(103192)
                Return CType(DirectorySet.NavigateReference(103196), Multicad.hresult)

            Case Else
                Return CType(DirectorySet.NavigateReference(103200), Multicad.hresult)
        End Select

    End Function

    Public Function NavigateReference() As HostMgd.EditorInput.PromptStatus
        ' Maps EditorType's value for this object onto a PromptStatus, using the same three-way
        ' pattern as PlaceObject.
        Select Case EditorType.NavigateReference(Me)

            Case DirectorySet.NavigateReference(103204)
                Return CType(DirectorySet.NavigateReference(103208), HostMgd.EditorInput.PromptStatus)

            Case DirectorySet.NavigateReference(103212)
                Return CType(DirectorySet.NavigateReference(103216), HostMgd.EditorInput.PromptStatus)

            Case Else
                Return CType(DirectorySet.NavigateReference(103220), HostMgd.EditorInput.PromptStatus)
        End Select
    End Function

End Class
