' Members that the files call and that no file of this part declares. Those whose job the part holds under another name, or whose readable twin in part 004 shows it, are written or handed on; each of the others stops with NotSupportedException naming itself.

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
