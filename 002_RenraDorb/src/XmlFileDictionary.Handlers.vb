' Enables the TestDirectory control while the ConnectEditor box is checked and disables it
' otherwise, each time FormatDomain runs.
Partial Public Class XmlFileDictionary
    Inherits System.Windows.Forms.Form

    Private Sub FormatDomain(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ConnectEditor.Checked Then
            TestDirectory.Enabled = True
        Else
            TestDirectory.Enabled = False

        End If

    End Sub

End Class
