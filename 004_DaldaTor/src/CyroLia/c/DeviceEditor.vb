Imports Teigha.Geometry
Imports Teigha
Imports Teigha.DatabaseServices


Namespace CyroLia.c
Module DeviceEditor
    Public Const userData As String = "н"
    Public Const pathDisposed As String = "н"
    Public ec As Double = 0
    Public ed As Double = 0
    ''' <summary>
    ''' Zooms the active view to the rectangle. The centre is moved by fixed offsets of 208 and 148,
    ''' so a box from (0,0) to (420,297) gets the centre (2, 0.5).
    ''' </summary>
    Public Sub BatchBuildCommand(ByVal maxY As Double, ByVal minY As Double, ByVal maxX As Double, ByVal minX As Double)
        Dim db As Database
        Dim doc As HostMgd.ApplicationServices.Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument

        db = doc.Database
        Using tr As Transaction = db.TransactionManager.StartTransaction()
            Dim view As ViewTableRecord = doc.Editor.GetCurrentView()

            Try

                Dim centerPt As New Point2d(((maxX - minX) / 2) + minX - 208, ((maxY - minY) / 2) + minY - 148)
                view.CenterPoint = centerPt
                ' Absolute values let swapped bounds give the same size, and the centre formula is
                ' symmetric too.
                view.Height = Math.Abs(maxY - minY)
                view.Width = Math.Abs(maxX - minX)
                doc.Editor.SetCurrentView(view)

            Finally
                view?.Dispose()
            End Try
            tr.Commit()
        End Using
    End Sub
    ''' <summary>
    ''' Requires an active document, because Editor is read from MdiActiveDocument.
    ''' </summary>
    Public Function BatchBuildCommand(ByVal form As Windows.Forms.Form) As HostMgd.EditorInput.EditorUserInteraction
        Dim doc As HostMgd.ApplicationServices.Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Return doc.Editor.StartUserInteraction(form)

    End Function

End Module
End Namespace
