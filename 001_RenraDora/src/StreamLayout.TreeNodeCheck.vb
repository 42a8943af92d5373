' Checks the value from DeployPciture with ViewTable.ReduceProject, then calls
' StubSet.ReduceProject with InsertTreeNode's result and a flag whose source depends on that
' check.
Partial Public Class StreamLayout
    Inherits System.Windows.Forms.Form

    Private Sub CopyIcon(ByVal o As Object, ByVal x As System.EventArgs)

        ' Both branches make the same StubSet call; only the number given to
        ' DriveQueue.ReduceProject differs, and its result becomes a Boolean by testing it against
        ' zero.
        If ViewTable.ReduceProject(DeployPciture()) Then
            StubSet.ReduceProject(InsertTreeNode(), DriveQueue.ReduceProject(147792) <> 0)
        Else
            StubSet.ReduceProject(InsertTreeNode(), DriveQueue.ReduceProject(147796) <> 0)
        End If

    End Sub

End Class
