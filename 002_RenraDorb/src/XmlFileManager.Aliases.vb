' XmlFileManager's members under the names its callers read them by.

Partial Class XmlFileManager
    Public ReadOnly Property ko As Boolean
        Get
            Return FlagReaded
        End Get
    End Property
End Class

Partial Class XmlFileManager
    Public ReadOnly Property kp As Boolean
        Get
            Return CheckRename
        End Get
    End Property

    Public ReadOnly Property kr As List(Of Teigha.DatabaseServices.ObjectId)
        Get
            Return CreatId
        End Get
    End Property

    Public ReadOnly Property ks As String
        Get
            Return strCreat
        End Get
    End Property

    Public Function NavigateReference() As System.Windows.Forms.ComboBox
        Return TypeParcel
    End Function

    Public Function LoadEditor() As System.Windows.Forms.CheckBox
        Return chkNotRename
    End Function
End Class
