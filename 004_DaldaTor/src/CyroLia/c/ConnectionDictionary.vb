' Shows, updates and closes one modeless progress window through three overloads of
' BatchBuildCommand, which share the progressWindow and UserExited state. The three-argument
' overload opens the window and sets its range. The four-argument overload sets the text, maximum
' and value. The parameterless overload closes the window, so calls must go open, update, then
' close.
Namespace CyroLia.c
Module ConnectionDictionary
    Private progressWindow As DaldaTor.frmProgress
    Private userData As Long = 0
    ' Set when the user closed the progress window.
    Public UserExited As Object = False
    Public Sub BatchBuildCommand(ByVal userData As String, ByVal pathDisposed As Integer, ByVal syncObjectSet As Long)
        ' Any window left from an earlier run is closed first, so only one is ever tracked.
        If progressWindow IsNot Nothing Then
            progressWindow.Close()
        End If
        progressWindow = New DaldaTor.frmProgress
        progressWindow.Text = userData
        progressWindow.isClosed = False
        UserExited = False
        progressWindow.ProgressBar1.Value = 0
        progressWindow.ProgressBar1.Minimum = pathDisposed
        progressWindow.ProgressBar1.Maximum = CInt(syncObjectSet)
        HostMgd.ApplicationServices.Application.ShowModelessDialog(progressWindow)
    End Sub

    Public Sub BatchBuildCommand()
        ' Closing goes on past errors, so it also runs when no window is open or it is already
        ' closed.
        On Error Resume Next
        progressWindow.Hide()
        progressWindow.Close()
        progressWindow = Nothing

    End Sub

    ''' <summary>
    ''' progressWindow is used without a Nothing check, so the opening overload must run first.
    ''' </summary>
    Public Sub BatchBuildCommand(ByVal userData As String, ByVal pathDisposed As Integer, ByVal syncObjectSet As Long, ByVal pathCache As Long)
        progressWindow.Text = userData
        progressWindow.ProgressBar1.Maximum = CInt(syncObjectSet)
        Try
            ' Values outside Minimum..Maximum throw, and the catch pins them to the nearer end, so a
            ' count of 120 against a maximum of 100 shows 100.
            progressWindow.ProgressBar1.Value = CInt(pathCache)
        Catch ex As Exception
            If pathCache < progressWindow.ProgressBar1.Minimum Then
                progressWindow.ProgressBar1.Value = progressWindow.ProgressBar1.Minimum
            Else
                progressWindow.ProgressBar1.Value = CInt(syncObjectSet)
            End If
        End Try
        ' The window's closed flag is copied into UserExited, which only the opening overload
        ' resets to False.
        If progressWindow.isClosed Then
            UserExited = True
        End If
        NetworkToken.ProcessPending()
    End Sub

End Module
End Namespace
