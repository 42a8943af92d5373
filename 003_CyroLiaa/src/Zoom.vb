' The zoom and bounds helpers of another version that the forms and Builder call (ZoomWindow, OptionsDictionary with
' four values, EmissionToken, StoreSettings.OrderBookmark with bounds), written with the host calls they stand for.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Friend Module Zoom
    ''' <summary>Shows the window between the two corners in the current view.</summary>
    Friend Sub ZoomWindow(ByVal maxX As Double, ByVal minX As Double, ByVal maxY As Double, ByVal minY As Double)
        Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor
        Using view As ViewTableRecord = ed.GetCurrentView()
            view.CenterPoint = New Point2d((maxX + minX) / 2, (maxY + minY) / 2)
            view.Width = Math.Abs(maxX - minX)
            view.Height = Math.Abs(maxY - minY)
            ed.SetCurrentView(view)
        End Using
    End Sub

    Friend Sub EmissionToken(ByVal maxX As Double, ByVal minX As Double, ByVal maxY As Double, ByVal minY As Double)
        ZoomWindow(maxX, minX, maxY, minY)
    End Sub
End Module

Partial Class OptionsDictionary
    Friend Shared Sub ReduceProject(ByVal maxX As Double, ByVal minX As Double, ByVal maxY As Double, ByVal minY As Double)
        Zoom.ZoomWindow(maxX, minX, maxY, minY)
    End Sub
End Class

Partial Module StoreSettings
    ''' <summary>Widens the bounds (min and max points, x at 0 and y at 1) to hold the point.</summary>
    Friend Sub OrderBookmark(ByRef minPoint As Double(), ByRef maxPoint As Double(), ByVal x As Double, ByVal y As Double)
        minPoint(0) = Math.Min(minPoint(0), x)
        minPoint(1) = Math.Min(minPoint(1), y)
        maxPoint(0) = Math.Max(maxPoint(0), x)
        maxPoint(1) = Math.Max(maxPoint(1), y)
    End Sub
End Module

Partial Module NodeInfo
    ''' <summary>Whether a point of the list already carries the number.</summary>
    Friend Function ReduceProject(ByVal points As List(Of FormSerializer), ByVal number As Long) As Boolean
        Return points.Exists(Function(p) p.au = CStr(number))
    End Function

    ''' <summary>Whether a point of the list of the given color already carries the number.</summary>
    Friend Function ReduceProject(ByVal points As List(Of FormSerializer), ByVal number As Long, ByVal color As Integer) As Boolean
        Return points.Exists(Function(p) p.au = CStr(number) AndAlso p.aq = color)
    End Function
End Module
