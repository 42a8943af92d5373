' What frmGridRect (a grid-block form of another version) calls and no file of any part holds: its host
' helpers (product name, caption, grid settings, block loading, block insertion), the
' open-drawing dialog and the BlockPoint record. The progress meter joins what the
' part's other forms call for it (DiskFactory), the layer helper ActionTable's; the rest throws NotSupportedException naming itself.

Partial Public Class frmGridRect
    Private ReadOnly Property ProgressCancelled As Boolean
        Get
            Return CBool(DiskFactory.ez)
        End Get
    End Property

    Private Sub ProgressStart(ByVal caption As String, ByVal minimum As Integer, ByVal maximum As Long)
        DiskFactory.NavigateReference(caption, minimum, maximum)
    End Sub

    Private Sub ProgressUpdate(ByVal caption As String, ByVal minimum As Integer, ByVal maximum As Long, ByVal value As Long)
        DiskFactory.NavigateReference(caption, minimum, maximum, value)
    End Sub

    Private Sub ProgressEnd()
        DiskFactory.NavigateReference()
    End Sub

    ' A drawing is open in the host.
    Private Function ExecOK() As Boolean
        Return HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument IsNot Nothing
    End Function

    Private ReadOnly Property CadProductName As String
        Get
            Throw New NotSupportedException("frmGridRect.CadProductName")
        End Get
    End Property

    Private ReadOnly Property AcCaption As String
        Get
            Throw New NotSupportedException("frmGridRect.AcCaption")
        End Get
    End Property

    Private ReadOnly Property GridSettings As Object()
        Get
            Throw New NotSupportedException("frmGridRect.GridSettings")
        End Get
    End Property

    ' The part's layer helper (ActionTable.TableExists): switches the layer on or creates it; True when it existed.
    Private Function CreateLayer(ByVal layerName As String, ByVal flag As Boolean) As Boolean
        Return ActionTable.TableExists(layerName)
    End Function

    Private Function LoadBlock(ByVal blockName As String) As Boolean
        Throw New NotSupportedException("frmGridRect.LoadBlock")
    End Function

    Private Function InsertBlock(ByVal layerName As String, ByVal position As BlockPoint, ByVal blockName As String, ByVal rotation As Double, ByVal xText As String, ByVal yText As String, ByVal text As String, ByVal scale As Integer) As Teigha.DatabaseServices.ObjectId
        Throw New NotSupportedException("frmGridRect.InsertBlock")
    End Function

    Private Sub txtGridCell_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("frmGridRect.txtGridCell_TextChanged")
    End Sub
End Class

Friend Structure BlockPoint
    Friend X As Double
    Friend Y As Double
End Structure

Friend Class frmOpenDrawing
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Throw New NotSupportedException("frmOpenDrawing")
    End Sub
End Class
