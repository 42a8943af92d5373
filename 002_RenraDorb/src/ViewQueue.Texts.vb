' The region dialog's (ViewQueue) caption and prompt texts, read from two text modules no file of any part
' declares (userText, UserMesages), and the test-mode flag it reads: each throws NotSupportedException naming itself.

Friend Class userText
    Friend Shared ReadOnly Property areaSp1 As String
        Get
            Throw New NotSupportedException("userText.areaSp1")
        End Get
    End Property
    Friend Shared ReadOnly Property areaSp2 As String
        Get
            Throw New NotSupportedException("userText.areaSp2")
        End Get
    End Property
    Friend Shared ReadOnly Property currentArea As String
        Get
            Throw New NotSupportedException("userText.currentArea")
        End Get
    End Property
    Friend Shared ReadOnly Property msg1 As String
        Get
            Throw New NotSupportedException("userText.msg1")
        End Get
    End Property
    Friend Shared ReadOnly Property parfeevo As String
        Get
            Throw New NotSupportedException("userText.parfeevo")
        End Get
    End Property
    Friend Shared ReadOnly Property poseok As String
        Get
            Throw New NotSupportedException("userText.poseok")
        End Get
    End Property
End Class

Friend Class UserMesages
    Friend Shared ReadOnly Property zoomSp1 As String
        Get
            Throw New NotSupportedException("UserMesages.zoomSp1")
        End Get
    End Property
    Friend Shared ReadOnly Property zoomSp2 As String
        Get
            Throw New NotSupportedException("UserMesages.zoomSp2")
        End Get
    End Property
End Class

Partial Class ViewQueue
    Private ReadOnly Property dnTestMode As Boolean
        Get
            Throw New NotSupportedException("ViewQueue.dnTestMode")
        End Get
    End Property
End Class
