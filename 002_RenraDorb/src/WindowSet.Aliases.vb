' WindowSet's fields under the names the files read them by.

Partial Class WindowSet
    Public Property wm As List(Of Teigha.DatabaseServices.ObjectId)
        Get
            Return dueSet
        End Get
        Set(ByVal value As List(Of Teigha.DatabaseServices.ObjectId))
            dueSet = value
        End Set
    End Property

    Public Property wn As Boolean
        Get
            Return licver
        End Get
        Set(ByVal value As Boolean)
            licver = value
        End Set
    End Property

    Public Property wo As Boolean
        Get
            Return SelectCommand
        End Get
        Set(ByVal value As Boolean)
            SelectCommand = value
        End Set
    End Property

    Public Property wp As Boolean
        Get
            Return removeitem
        End Get
        Set(ByVal value As Boolean)
            removeitem = value
        End Set
    End Property

    Public Property wq As String
        Get
            Return endleft
        End Get
        Set(ByVal value As String)
            endleft = value
        End Set
    End Property
End Class
