' What TextFileConverter (a lat/long grid form of another version) calls and no file of any part holds: the
' exporter check, the interval check and bound helper overloads of DisableProject, the layer and text-style
' helpers, the titles, the projection and angle formatting, the cell creation and the GridPoint record. The
' progress meter (mdlProgress) joins what the part's other forms call for it (DiskFactory); the rest throws NotSupportedException naming itself.

Partial Public Class TextFileConverter
    Private Function IsBitmapExporterInstalled() As Boolean
        Throw New NotSupportedException("TextFileConverter.IsBitmapExporterInstalled")
    End Function

    Private Sub DisableProject(ByVal longitudeInterval As Double, ByVal latitudeInterval As Double, ByRef invalid As Boolean)
        Throw New NotSupportedException("TextFileConverter.DisableProject(interval check)")
    End Sub

    Private Function DisableProject(ByVal first As Teigha.Geometry.Point3d, ByVal second As Object, ByVal longitudeInterval As Double, ByVal latitudeInterval As Double, ByVal selector As Integer) As Double
        Throw New NotSupportedException("TextFileConverter.DisableProject(bounds)")
    End Function

    Private Sub DisableProject(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("TextFileConverter.DisableProject(handler)")
    End Sub

    Private ReadOnly Property gLayerNames As Object()
        Get
            Throw New NotSupportedException("TextFileConverter.gLayerNames")
        End Get
    End Property

    Private ReadOnly Property gAppTitle As String
        Get
            Throw New NotSupportedException("TextFileConverter.gAppTitle")
        End Get
    End Property

    Private Function CreateLayer(ByVal layerName As String, ByVal flag As Boolean) As Boolean
        Throw New NotSupportedException("TextFileConverter.CreateLayer")
    End Function

    Private Function CreateTextStyle(ByVal styleName As String) As Boolean
        Throw New NotSupportedException("TextFileConverter.CreateTextStyle")
    End Function

    Private Function CreateGridCell(ByVal drawingName As String, ByVal position As GridPoint, ByVal drawingId As String, ByVal kind As Integer, ByVal longitude1 As String, ByVal longitude2 As String, ByVal latitude As String, ByVal zone As String, ByVal rotation As Double) As Teigha.DatabaseServices.ObjectId
        Throw New NotSupportedException("TextFileConverter.CreateGridCell")
    End Function
End Class

Friend Structure GridPoint
    Friend X As Double
    Friend Y As Double
End Structure

Friend Class mdlProgress
    Friend Shared ReadOnly Property bCancel As Boolean
        Get
            Return CBool(DiskFactory.ez)
        End Get
    End Property

    Friend Shared Sub ShowProgress(ByVal caption As String, ByVal minimum As Integer, ByVal maximum As Long)
        DiskFactory.NavigateReference(caption, minimum, maximum)
    End Sub

    Friend Shared Sub UpdateProgress(ByVal caption As String, ByVal minimum As Integer, ByVal maximum As Long, ByVal value As Long)
        DiskFactory.NavigateReference(caption, minimum, maximum, value)
    End Sub

    Friend Shared Sub CloseProgress()
        DiskFactory.NavigateReference()
    End Sub
End Class

Friend Class coordFormatter
    Friend Shared Function FormatAngle(ByVal angle As Double, ByVal mode As Integer) As String
        Throw New NotSupportedException("coordFormatter.FormatAngle")
    End Function
End Class

Partial Friend Class CadUtils
    Friend Shared Function LatLongToPrjX(ByVal latitude As Double, ByVal longitude As Double, ByVal zone As Integer) As Double
        Throw New NotSupportedException("CadUtils.LatLongToPrjX")
    End Function

    Friend Shared Function LatLongToPrjY(ByVal latitude As Double, ByVal longitude As Double, ByVal zone As Integer) As Double
        Throw New NotSupportedException("CadUtils.LatLongToPrjY")
    End Function
End Class
