' What ConnectionDesigner's code names and no file of this part declares: the other program's
' layer table, block lookups and selection helpers, and the form's own
' TypeParcel handler. ToolboxAttribute is the same window in the other build, where the lookups
' reach DeploymentLoader and ContextDictionary.fp, but this program's table and helpers are in no
' file of this part; each stops with NotSupportedException naming itself.
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class ConnectionDesigner

    Private ReadOnly Property layer_table(ByVal index As Integer) As Object
        Get
            Throw New NotSupportedException("ConnectionDesigner.layer_table: the other program's layer table is in no file of this part")
        End Get
    End Property

    Private Sub check_layer(ByVal layerName As String)
        Throw New NotSupportedException("ConnectionDesigner.check_layer: it is in no file of this part")
    End Sub

    Private Function get_block_values(ByVal blockName As String, ByVal layerName As String, Optional ByVal alternate As Boolean = False) As List(Of Object)
        Throw New NotSupportedException("ConnectionDesigner.get_block_values: it is in no file of this part")
    End Function

    Private Function select_by_layer(ByVal layerName As String) As List(Of ObjectId)
        Throw New NotSupportedException("ConnectionDesigner.select_by_layer: it is in no file of this part")
    End Function

    Private Function select_blocks(ByVal blockName As String, ByVal layerName As String, ByVal value As String) As List(Of ObjectId)
        Throw New NotSupportedException("ConnectionDesigner.select_blocks(blockName, layerName, value): it is in no file of this part")
    End Function

    Private Function select_blocks(ByVal blockName As String, ByVal layerName As String, ByVal alternate As Boolean, ByVal value As Object) As List(Of ObjectId)
        Throw New NotSupportedException("ConnectionDesigner.select_blocks(blockName, layerName, alternate, value): it is in no file of this part")
    End Function

    Private Sub update_selection(ByVal owner As System.Windows.Forms.Form, ByVal ids As List(Of ObjectId))
        Throw New NotSupportedException("ConnectionDesigner.update_selection: it is in no file of this part")
    End Sub

    Private Sub TypeParcel_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("ConnectionDesigner.TypeParcel_SelectedIndexChanged: its body is in no file of this part")
    End Sub

End Class
