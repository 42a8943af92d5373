' StreamLayout's load routine.

Partial Class StreamLayout

    ''' <summary>
    ''' The form's Load handler, which the constructor hands to IconTable.ReduceProject before it
    ''' builds the layout (SearchDialog()). Its twin (part 004, frmParameter.ClearVector) fills the
    ''' controls from the settings slots at table offsets that no file of this part shows.
    ''' </summary>
    Private Sub SearchDialog(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("StreamLayout.SearchDialog(Object, EventArgs)")
    End Sub

End Class
