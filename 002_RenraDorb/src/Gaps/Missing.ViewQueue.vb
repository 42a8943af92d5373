' Dialog and module members the files call that no file of any part holds: each throws NotSupportedException naming itself.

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
