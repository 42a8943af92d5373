' NetworkToken's six Class* helpers (cf, cg, coordTransform, ci, cj, ck) under the other version's member names; each member calls the member of the part's modules that does the job.
Imports DaldaTor

Namespace CyroLia.c

    Public Class ClassMyFunc
        Function IndexPoint(ByVal points As List(Of MyPoint3d), ByVal pt As MyPoint3d) As Long
            Return ViewStack.FindPointIndex(points, pt)
        End Function
        Function IndexPointWithParent(ByVal points As List(Of MyPoint3d), ByVal pt As MyPoint3d) As Long
            Return ViewStack.UncheckAspect(points, pt)
        End Function
        Function IsRegist() As Boolean
            Return Connection.BatchBuildCommand()
        End Function
        Function frmRegistrationShow() As frmRegistration
            Return New frmRegistration
        End Function
        Function frmSortingXYShow() As Integer
            Dim frm As New frmSortingXY
            HostMgd.ApplicationServices.Application.ShowModalDialog(frm)
            Return frm.Sorting
        End Function
        Function GetNumbTable(ByVal label As String, ByVal prefix As String) As Long
            Return ViewStack.BatchBuildCommand(label, prefix)
        End Function
        Function GetNumbDigit(ByVal label As String, ByVal prefix As String) As Long
            Return ViewStack.UncheckAspect(label, prefix)
        End Function
        Function GetCadString(ByVal label As String, ByVal prefix As String, ByVal add As Long) As String
            Return ViewStack.BatchBuildCommand(label, prefix, add)
        End Function
        Function PolygonAreaForNumeration(ByVal points As List(Of MyPoint3d)) As Double
            Return ViewStack.PolygonArea(points)
        End Function
        Function PolygonArea(ByVal parcels() As Parcel) As Double
            Return ViewStack.BatchBuildCommand(parcels)
        End Function
        Function SortingPointArray(ByRef points As List(Of MyPoint3d), ByVal first As Integer) As List(Of MyPoint3d)
            Return ViewStack.BatchBuildCommand(points, first)
        End Function
        Function Val(ByVal label As String) As Double
            Return ViewStack.ParseNumber(label)
        End Function
        Function GetNumberWithoutPref(ByVal label As String) As Integer
            Return ViewStack.BatchBuildCommand(label)
        End Function
        Function PointInPolygon(ByVal ring As MyPoint3d(), ByVal x As Double, ByVal y As Double) As Boolean
            Return ViewStack.BatchBuildCommand(ring, x, y)
        End Function
        Function OldPointStartNumb(ByRef points As List(Of MyPoint3d), ByVal pointType As Integer, ByRef foundNew As Boolean, Optional ByVal start As Integer = 1, Optional ByVal keep As Boolean = False) As Long
            Return ViewStack.BatchBuildCommand(points, pointType, foundNew, start, keep)
        End Function
        Function NewPointStartNumb(ByVal points As List(Of MyPoint3d)) As Long
            Return ViewStack.BatchBuildCommand(points)
        End Function
        Function StructedObjectForArea(ByRef parcels As List(Of Parcel), ByVal depth As Long) As List(Of Parcel)
            Return ViewStack.BatchBuildCommand(parcels, depth)
        End Function
        Function SortingParcel(ByRef parcels As List(Of Parcel), ByVal mode As Integer) As List(Of Parcel)
            Return ViewStack.BatchBuildCommand(parcels, mode)
        End Function
        Function StructedByCadNumb(ByRef table As String(,)) As String(,)
            Return ViewStack.BatchBuildCommand(table)
        End Function
        Sub SortOneArray(ByRef keys As Object(), ByVal first As Long, ByVal last As Long)
            ViewStack.BatchBuildCommand(keys, first, last)
        End Sub
        Function TextCircleExist(ByVal pt() As Double, ByVal points As List(Of MyPoint3d), ByVal number As String) As Boolean
            Return ViewStack.BatchBuildCommand(pt, points, number)
        End Function
        Function IsNewPointLine(ByVal p1 As MyPoint3d, ByVal p2 As MyPoint3d, ByVal points As List(Of MyPoint3d), ByVal kind As String) As Boolean
            Return ViewStack.BatchBuildCommand(p1, p2, points, kind)
        End Function
        Function GetNumPointMinX1(ByVal pt As MyPoint3d, ByVal points As List(Of MyPoint3d)) As Integer
            Return ViewStack.BatchBuildCommand(pt, points)
        End Function
        Function PointInList(ByVal coords As List(Of Double), ByVal pt As MyPoint3d) As Boolean
            Return ViewStack.BatchBuildCommand(coords, pt)
        End Function
        Function IsExistNewBlock(ByVal points As List(Of MyPoint3d), ByVal number As Long) As Boolean
            Return ViewStack.BatchBuildCommand(points, number)
        End Function
        Function IsContainsLine(ByVal lines() As MyLine, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double) As Long
            Return ViewStack.BatchBuildCommand(lines, x1, y1, x2, y2)
        End Function
        Sub CreatePointoNPolyline1(ByVal coords() As Double, ByRef found As MyPoint3d(), ByRef distances() As Double, ByVal tolerance As Double, ByVal p1 As MyPoint3d, ByVal p2 As MyPoint3d)
            ViewStack.BatchBuildCommand(coords, found, distances, tolerance, p1, p2)
        End Sub
        Sub CreatePointoNPolyline1(ByVal coords As List(Of Double), ByRef found As MyPoint3d(), ByRef distances() As Double, ByVal tolerance As Double, ByVal p1 As MyPoint3d, ByVal p2 As MyPoint3d)
            ViewStack.BatchBuildCommand(coords, found, distances, tolerance, p1, p2)
        End Sub
        Sub SortArray(ByRef keys As Double(), ByRef points As MyPoint3d(), ByVal first As Long, ByVal last As Long)
            ViewStack.BatchBuildCommand(keys, points, first, last)
        End Sub
        Function Contains(ByVal items As Object, ByVal item As Object) As Boolean
            Return ViewStack.BatchBuildCommand(items, item)
        End Function
    End Class

    Public Class ClassFuncOpen
        Function GetParcelString(ByVal text As String, ByVal flag As String) As String
            Return AspectDesigner.BatchBuildCommand(text, flag)
        End Function
    End Class

    Public Class ClassConvSK42
        Function PlkovoToSK42_N(ByVal lat As Double, ByVal lng As Double, ByVal zone As Integer) As Double
            Return ImageScope.BatchBuildCommand(lat, lng, zone)
        End Function
        Function PlkovoToSK42_E(ByVal lat As Double, ByVal lng As Double, ByVal zone As Integer) As Double
            Return ImageScope.UncheckAspect(lat, lng, zone)
        End Function
        Function SK42toPlkovo_lat(ByVal x As Double, ByVal y As Double, ByVal zone As Integer) As Double
            Return ImageScope.ChangeMethod(x, y, zone)
        End Function
        Function SK42toPlkovo_lng(ByVal x As Double, ByVal y As Double, ByVal zone As Integer) As Double
            Return ImageScope.ExitDialog(x, y, zone)
        End Function
    End Class

    Public Class ClassOtherRumbFunc
        Function BisecAngle(ByVal dx1 As Double, ByVal dy1 As Double, ByVal dx2 As Double, ByVal dy2 As Double) As Double
            Return CommandSet.xe(dx1, dy1, dx2, dy2)
        End Function
        Function BisecAngleFull(ByVal dx1 As Double, ByVal dy1 As Double, ByVal dx2 As Double, ByVal dy2 As Double) As Decimal
            Return CommandSet.BatchBuildCommand(dx1, dy1, dx2, dy2)
        End Function
        Function DegToMinSec(ByVal angle As Double, ByVal layout As Integer) As String
            Return CommandSet.BatchBuildCommand(angle, layout)
        End Function
        Function GetNumPointMinX(ByRef coords() As Double, ByVal count As Integer, ByVal minX As Double) As Integer
            Return CommandSet.BatchBuildCommand(coords, count, minX)
        End Function
        Function GetNumPointMinX(ByRef points As List(Of MyPoint3d), ByVal count As Integer, ByVal minX As Double) As Integer
            Return CommandSet.BatchBuildCommand(points, count, minX)
        End Function
        Sub ShiftLeft(ByRef points As List(Of MyPoint3d), ByVal last As Integer, ByVal times As Integer)
            CommandSet.BatchBuildCommand(points, last, times)
        End Sub
        Sub ShiftRight(ByRef points As List(Of MyPoint3d), ByVal last As Integer, ByVal times As Integer)
            CommandSet.UncheckAspect(points, last, times)
        End Sub
    End Class

    Public Class ClassFuncExcel
        Function PovAngle(ByVal north1 As Double, ByVal east1 As Double, ByVal north2 As Double, ByVal east2 As Double, ByVal north3 As Double, ByVal east3 As Double) As Double
            Return ViewLoader.BatchBuildCommand(north1, east1, north2, east2, north3, east3)
        End Function
        Function DirAngle(ByVal north1 As Double, ByVal east1 As Double, ByVal north2 As Double, ByVal east2 As Double) As Double
            Return ViewLoader.UncheckAspect(north1, east1, north2, east2)
        End Function
        Sub addSegmToList(ByRef segments() As TSegment1, ByVal segment As TSegment1)
            ViewLoader.BatchBuildCommand(segments, segment)
        End Sub
        Sub modifyParcCad(ByRef parcels() As ParcelCad, ByVal resetOrder As Integer)
            ViewLoader.BatchBuildCommand(parcels, resetOrder)
        End Sub
        Sub modifyParcCad1(ByRef parcels() As ParcelCad)
            ViewLoader.BatchBuildCommand(parcels)
        End Sub
        Sub addStringOneSegm(ByRef rows(,) As String, ByVal segment As TSegment1, ByVal name As String, ByVal rowCount As Integer, ByVal value As String)
            ViewLoader.BatchBuildCommand(rows, segment, name, rowCount, value)
        End Sub
    End Class

    Public Class ClassFuncExcel1
        Sub PntFromFile(ByRef count As Long, ByRef points() As TPoint, ByVal path As String, ByVal layout As Integer)
            DeploymentAttribute.BatchBuildCommand(count, points, path, layout)
        End Sub
        Sub TblCSV(ByRef segments() As TSegment, ByVal kind As Integer, ByRef rows As String(,), ByRef settings As Object, ByVal parcels() As ParcelCad, ByVal lines As List(Of MyLine), ByVal preset As Integer)
            DeploymentAttribute.BatchBuildCommand(segments, kind, rows, settings, parcels, lines, preset)
        End Sub
        Sub TblExcel(ByRef segments() As TSegment, ByVal kind As Integer, ByRef rows As String(,), ByRef settings As Object, ByVal lines As List(Of MyLine), ByVal preset As Integer)
            Throw New NotSupportedException("TblExcel")
        End Sub
        Sub TblAbutCSV(ByVal rows(,) As String, ByRef settings() As Object)
            DeploymentAttribute.BatchBuildCommand(rows, settings)
        End Sub
        Sub TblAbutExcel(ByVal rows(,) As String, ByRef settings() As Object)
            DeploymentAttribute.UncheckAspect(rows, settings)
        End Sub
        Sub TblExtCSV(ByVal rows(,) As String, ByRef settings() As Object)
            DeploymentAttribute.ChangeMethod(rows, settings)
        End Sub
        Sub TblExtExcel(ByVal rows(,) As String, ByRef settings() As Object)
            DeploymentAttribute.ExitDialog(rows, settings)
        End Sub
    End Class

End Namespace
