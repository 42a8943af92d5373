' ViewQueue's members whose body no file of the part holds: each throws NotSupportedException naming itself.

Partial Class ViewQueue
    Friend Property vg As Boolean
        Get
            Throw New NotSupportedException("ViewQueue.vg")
        End Get
        Set(ByVal value As Boolean)
            Throw New NotSupportedException("ViewQueue.vg")
        End Set
    End Property

    Friend Function ShowPath() As System.Windows.Forms.ProgressBar
        Throw New NotSupportedException("ViewQueue.ShowPath")
    End Function
End Class

' The option boxes ConfigList reads on the dialog, which no file of any part declares on it.
Partial Class ViewQueue
    Friend Function ReplaceOptions() As System.Windows.Forms.CheckBox
        Throw New NotSupportedException("ViewQueue.ReplaceOptions")
    End Function

    Friend Function PublishStore() As System.Windows.Forms.CheckBox
        Throw New NotSupportedException("ViewQueue.PublishStore")
    End Function

    Friend Function UnregisterEmulator() As System.Windows.Forms.CheckBox
        Throw New NotSupportedException("ViewQueue.UnregisterEmulator")
    End Function

    Friend Function DisposeEmulator() As System.Windows.Forms.CheckBox
        Throw New NotSupportedException("ViewQueue.DisposeEmulator")
    End Function

    Friend Function ShowView() As System.Windows.Forms.CheckBox
        Throw New NotSupportedException("ViewQueue.ShowView")
    End Function

    Friend Function ListStream() As System.Windows.Forms.CheckBox
        Throw New NotSupportedException("ViewQueue.ListStream")
    End Function
End Class
