' Helper modules of another version, with the members the files call.

''' <summary>What the signing form (frmEncryptedData) reads: its message title and the user who signs.</summary>
Friend Module SharedState
    Friend Const MESSAGE_TITLE As String = "Подписание файлов"

    ''' <summary>The signing user: the account the program runs under.</summary>
    Friend ReadOnly Property UserName As String
        Get
            Return Environment.UserName
        End Get
    End Property
End Module
