' What frmAbutOwn's code names and no file of this part declares: the other program's project
' report, its project window, its layer settings and two layer helpers. They are nested, so they
' stand only for the names as frmAbutOwn sees them; each stops with NotSupportedException
' naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class frmAbutOwn

    Private NotInheritable Class Report
        Friend Shared Function ckVal() As Boolean
            Throw New NotSupportedException("Report.ckVal: the other program's project check is in no file of this part")
        End Function
        Friend Shared ReadOnly Property ProjectName As String
            Get
                Throw New NotSupportedException("Report.ProjectName: the other program's project name is in no file of this part")
            End Get
        End Property
    End Class

    Private Class Project
        Inherits System.Windows.Forms.Form
        Public Sub New()
            Throw New NotSupportedException("Project: the other program's project window is in no file of this part")
        End Sub
    End Class

    Private NotInheritable Class SetLayer
        Friend Shared ReadOnly Property LayerName(ByVal index As Integer) As String
            Get
                Throw New NotSupportedException("SetLayer.LayerName: the other program's layer settings are in no file of this part")
            End Get
        End Property
    End Class

    Private Function IsLayerExists(ByVal layerName As String) As Boolean
        Throw New NotSupportedException("frmAbutOwn.IsLayerExists: it is in no file of this part")
    End Function

    Private Function GetSelectionSetListAsList(ByVal layerName As String) As List(Of ObjectId)
        Throw New NotSupportedException("frmAbutOwn.GetSelectionSetListAsList: it is in no file of this part")
    End Function

End Class
