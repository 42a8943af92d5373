' A Multicad custom entity that holds a list of AspectContext items, a thickness and a cursor
' position, and hands the geometry builder a list of points gathered from that list. PlaceObject
' runs an input jig whose mouse-move handler keeps position up to date. OnDraw uses that position
' to look up a start index in the list, rebuilds points from there, and records the index in gg.
' NavigateCondition turns the hresult of a helper called on this object into a PromptStatus.
Imports HostMgd.ApplicationServices
Imports Multicad
Imports Multicad.Geometry
Imports Multicad.CustomObjectBase
Imports Multicad.DatabaseServices
Imports HostMgd.EditorInput
Imports System

Friend Class StoreStream
    Inherits McCustomBase
    ''' <summary>
    ''' Set only by the constructor. OnDraw reads items from it by index, using each item's
    ''' pathHeader and messageEnabled to make one point.
    ''' </summary>
    Private pathHeader As List(Of AspectContext)
    ''' <summary>
    ''' Written only by the jig's mouse-move handler. OnDraw reads it to build the AspectContext it
    ''' searches for.
    ''' </summary>
    Private position As Point3d
    ''' <summary>
    ''' Refilled during OnDraw and then passed to the builder.
    ''' </summary>
    Private points As New List(Of Point3d)
    ''' <summary>
    ''' Overwritten with the index found in OnDraw whenever that index is not the first sentinel
    ''' constant.
    ''' </summary>
    Public gg As Integer = ConditionFactory.NavigateCondition(103224)
    Private lineThickness As Double
    ''' <summary>
    ''' Keeps the thickness and the list itself, not a copy, so later changes to the caller's list
    ''' show up in drawing.
    ''' </summary>
    Public Sub New(ByVal pl As Teigha.DatabaseServices.Polyline, ByVal sides As List(Of AspectContext), ByVal thickness As Double)
        lineThickness = thickness
        pathHeader = sides
    End Sub
    Public Overrides Sub OnDraw(ByVal dc As GeometryBuilder)
        StreamLoader.NavigateCondition(dc)
        TextFileSite.NavigateCondition(dc, WindowSerializer.NavigateCondition())
        PackageStream.NavigateCondition(dc, CInt(ActivityContext.NavigateCondition(lineThickness)))
        Dim loader As DeploymentLoader = AssemblySet.ee
        Dim sides As List(Of AspectContext) = pathHeader
        Dim index As Integer
        Dim i As Integer
        ' Finds the start index by matching a new AspectContext built from the current position
        ' against the stored list.
        index = CInt(loader.NavigateCondition(sides, New AspectContext With {.pathHeader = Store.NavigateCondition(position), .messageEnabled = ToolbarResolver.NavigateCondition(position)}))
        Dim point As Point3d
        ' When the lookup gives this sentinel, the points-handling calls and the loop are skipped,
        ' but the builder call at the end still runs.
        If index <> ConditionFactory.NavigateCondition(103156) Then
            TemplateToken.NavigateCondition(points)
            ' This second sentinel is swapped for a value derived from pathHeader, so the loop
            ' gets a real start index.
            If index = ConditionFactory.NavigateCondition(103160) Then
                index = Assistant.NavigateCondition(pathHeader) - ConditionFactory.NavigateCondition(103164)
            End If
            ' Bounds and step come from constants, so the number of points depends only on the
            ' start index.
            For i = index To ConditionFactory.NavigateCondition(103180) Step ConditionFactory.NavigateCondition(103176)
                FunctionAttribute.NavigateCondition(point, QueueCollection.NavigateCondition(pathHeader, i).pathHeader, QueueCollection.NavigateCondition(pathHeader, i).messageEnabled, ConditionFactory.zw(103168))
                StreamType.NavigateCondition(points, point)
            Next
            gg = index
        End If
        ' Receives the points and the stored thickness, even when the block above was skipped.
        PathDictionary.NavigateCondition(dc, PageEditor.NavigateCondition(points), lineThickness)
    End Sub

    ''' <summary>
    ''' Maps two specific input result codes to their own hresult values, and returns a third value
    ''' for any other code.
    ''' </summary>
    Public Overrides Function PlaceObject(lInsertType As McEntity.PlaceFlags) As hresult
        Dim code As InputResult.ResultCode
        Dim jig As InputJig = WindowDesigner.NavigateCondition()
        DirectoryCollection.NavigateCondition(ActivityToken.NavigateCondition(Me))
        AssemblyService.NavigateCondition(jig, DockingPaneDesigner.NavigateCondition(Me))
        jig.MouseMove = Sub(sender As Object, e As InputEventArgs)
                            '' Проверяем, изменилась ли точка?
                            If DomainDesigner.NavigateCondition(position, PackageResolver.NavigateCondition(e)) Then
                                ' Runs only when the helper reports a difference between the
                                ' stored position and the event's point.
                                ProjectManager.NavigateCondition(Me)
                                '' Установили новые координаты
                                position = PackageResolver.NavigateCondition(e)
                                ' Called with the same argument as the calls made before input
                                ' starts and after it ends.
                                StubDictionary.NavigateCondition(ActivityToken.NavigateCondition(Me))
                            End If
                        End Sub
        '' Выполняем ввод 
        Dim res As InputResult = DatabaseLayout.NavigateCondition(jig, Emulator.NavigateCondition(DomainConverter.NavigateCondition(PageLayout.pathHeader, TreeNodeSerializer.NavigateCondition(27072))))
        code = EmulatorManager.NavigateCondition(res)
        DialogStream.NavigateCondition(ActivityToken.NavigateCondition(Me))
        If code = ConditionFactory.NavigateCondition(103184) Then
            Return CType(ConditionFactory.NavigateCondition(103188), hresult)
        End If
        If code = ConditionFactory.NavigateCondition(103192) Then
            Return CType(ConditionFactory.NavigateCondition(103196), hresult)
        End If
        Return CType(ConditionFactory.NavigateCondition(103200), hresult)
    End Function

    ''' <summary>
    ''' Two hresult values each map to their own PromptStatus, and any other value gives a third
    ''' status.
    ''' </summary>
    Public Function NavigateCondition() As PromptStatus
        Dim hr As hresult = PcitureHelper.NavigateCondition(Me)
        If hr = ConditionFactory.NavigateCondition(103204) Then
            Return CType(ConditionFactory.NavigateCondition(103208), PromptStatus)
        End If
        If hr = ConditionFactory.NavigateCondition(103212) Then
            Return CType(ConditionFactory.NavigateCondition(103216), PromptStatus)
        End If
        Return CType(ConditionFactory.NavigateCondition(103220), PromptStatus)
    End Function
End Class
