' NetworkList's picture for the registration window.

Partial Class NetworkList
    ''' <summary>
    ''' The picture of the registration window: the resource bitmap the readable twin (004
    ''' frmRegistration) shows in the same picture box. The build holds no resource file, so the
    ''' read fails at run time.
    ''' </summary>
    Friend Shared Function ReduceProject() As System.Drawing.Image
        Return ServerEventArgs.Безымянный1
    End Function
End Class
