' Dialog and module members the files call that no file of any part holds: each throws NotSupportedException naming itself.

Partial Public Class LineInfo
    Private Function RebuildPackage(ByVal tag As String, ByVal layerName As Object) As Object
        Throw New NotSupportedException("LineInfo.RebuildPackage")
    End Function

    Private Sub CleanPciture(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotSupportedException("LineInfo.CleanPciture")
    End Sub

    Private Function DetermineBlockInformation(ByVal blockName As Object, ByVal blockId As Object, ByVal level As Object, ByVal references As Object) As Object
        Throw New NotSupportedException("LineInfo.DetermineBlockInformation")
    End Function
End Class

Partial Public Class LineInfo
    ' FormContext reads these options of the dialog through getters no file of any part holds; which
    ' of the dialog's controls each one is cannot be told from the call sites.
    Friend Function DeployMemory() As System.Windows.Forms.CheckBox
        Throw New NotSupportedException("LineInfo.DeployMemory")
    End Function

    Friend Function RemoveActivity() As System.Windows.Forms.TextBox
        Throw New NotSupportedException("LineInfo.RemoveActivity")
    End Function

    Friend Function LoadEditor() As System.Windows.Forms.CheckBox
        Throw New NotSupportedException("LineInfo.LoadEditor")
    End Function

    Friend Function PublishBuilder() As System.Windows.Forms.ComboBox
        Throw New NotSupportedException("LineInfo.PublishBuilder")
    End Function

    Friend Function CleanMenuItem() As System.Windows.Forms.CheckBox
        Throw New NotSupportedException("LineInfo.CleanMenuItem")
    End Function

    Friend Function ListStream() As System.Windows.Forms.CheckBox
        Throw New NotSupportedException("LineInfo.ListStream")
    End Function

    Friend Function OrderFile() As System.Windows.Forms.ComboBox
        Throw New NotSupportedException("LineInfo.OrderFile")
    End Function
End Class
