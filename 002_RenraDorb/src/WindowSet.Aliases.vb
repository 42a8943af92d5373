' WindowSet's field licver under the name the files set it by.

Partial Class WindowSet
    Public Property wn As Boolean
        Get
            Return licver
        End Get
        Set(ByVal value As Boolean)
            licver = value
        End Set
    End Property
End Class
