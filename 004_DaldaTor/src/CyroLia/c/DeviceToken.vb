' Shows a yellow polyline that runs back along a stored path from the point under the cursor while
' the user picks a point. PlaceObject puts the entity in the document and runs an input jig. Each
' mouse move stores the cursor position and updates the entity, which redraws it through OnDraw.
' The entity is erased when the pick ends, and the pick result becomes an hresult and then a
' prompt status.
Imports Multicad.CustomObjectBase
Imports Multicad.Geometry
Imports Multicad.DatabaseServices
Imports Multicad
Imports DaldaTor

Namespace CyroLia.c
Class DeviceToken
    Inherits CustomObjectBase.McCustomBase

    ''данные
    Private pathPoints As List(Of MyPoint3d)
    Private cursorPoint As Multicad.Geometry.Point3d
    Private drawPoints As List(Of Point3d)

    ''' <summary>
    ''' Index of the path point that the cursor matched on the last draw, or -1 before any match.
    ''' </summary>
    Public eg As Integer
    Private lineWidth As Double

    Public Sub New(polyline As Teigha.DatabaseServices.Polyline, points As List(Of MyPoint3d), width As Double)
        Me.eg = -1
        Me.pathPoints = points
        ' Starts empty, so a draw before any match still passes a valid, empty array.
        Me.drawPoints = New List(Of Multicad.Geometry.Point3d)()
        Me.lineWidth = width
    End Sub

    ''' <summary>
    ''' Отрисовка объекта
    ''' </summary>
    Public Overrides Sub OnDraw(dc As GeometryBuilder)
        dc.Clear()
        dc.Color = System.Drawing.Color.Yellow
        dc.LineWidth = CInt(Me.lineWidth)
        Dim index As Integer = CInt(NetworkToken.cf.IndexPoint(pathPoints, New MyPoint3d() With {.x = Me.cursorPoint.X, .y = Me.cursorPoint.Y}))

        ' If the cursor matches no path point, the previous drawPoints are drawn again unchanged.
        If index <> -1 Then
            Me.drawPoints.Clear()

            ' Example with four path points: a match at 2 draws points 2, 1, 0 and sets eg to 2. A
            ' match at 0 is treated as 3, so the whole path is drawn in reverse.
            If index = 0 Then
                index = pathPoints.Count - 1
            End If

            For i As Integer = index To 0 Step -1
                Me.drawPoints.Add(New Multicad.Geometry.Point3d(Me.pathPoints(i).x, Me.pathPoints(i).y, 0))
            Next

            Me.eg = index
        End If

        dc.DrawPolyline(Me.drawPoints.ToArray(), Me.lineWidth)
    End Sub

    Public Overrides Function PlaceObject(lInsertType As McEntity.PlaceFlags) As hresult
        Dim inputJig As New InputJig()
        Me.DbEntity.AddToCurrentDocument()
        inputJig.ExcludeObject(ID)
        inputJig.MouseMove = New EventHandler(Of InputEventArgs)(AddressOf OnJigMouseMove)
        Dim inputResult As InputResult = inputJig.GetPoint(CStr(MenuSettings.userData + SolutionStream.BatchBuildCommand(26992)))
        Dim code = inputResult.Result
        ' The entity is erased for every result code, so it stays in the document only while the
        ' pick runs.
        Me.DbEntity.Erase()

        If code = InputResult.ResultCode.Cancel Then
            Return hresult.S_FALSE
        ElseIf code = InputResult.ResultCode.Normal Then
            Return hresult.S_OK
        Else
            Return hresult.E_FAIL
        End If
    End Function

    ''' <summary>
    ''' Cancel becomes None, a normal pick becomes OK, and any other result becomes Other.
    ''' </summary>
    Public Function BatchBuildCommand() As HostMgd.EditorInput.PromptStatus
        Select Case Me.PlaceObject()
            Case hresult.S_FALSE
                Return HostMgd.EditorInput.PromptStatus.None
            Case hresult.S_OK
                Return HostMgd.EditorInput.PromptStatus.OK
            Case Else
                Return HostMgd.EditorInput.PromptStatus.Other
        End Select
    End Function

    Private Function OnJigMouseMove(sender As Object, e As InputEventArgs)
        ' Unchanged mouse positions cause no modify and no redraw.
        If Me.cursorPoint <> e.Point Then
            Dim flag As Boolean = Me.TryModify()
            Me.cursorPoint = e.Point
            Me.DbEntity.Update()
        End If
    End Function
End Class
End Namespace
