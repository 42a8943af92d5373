' DockingPaneTable's zone check and its zone-text handler, which no file of any part holds under these names: written
' from its twin 004's frmCalcLB (CheckZoneEmpty, txtZone42_TextChanged). The handler's message is the dialog's own
' invalid-zone message (strings 33172 and 33421, which btnCalcLB shows where the twin shows the same text).

Partial Public Class DockingPaneTable
    ''' <summary>Sets invalid when the zone text is empty once string 4436 is taken out (or reading it fails); never clears it.</summary>
    Private Sub ExitCommand(ByRef invalid As Boolean)
        On Error GoTo L0
        If txtZone42.Text.Replace(DeviceSite.NavigateReference(4436), "") = "" Then
            invalid = True
        End If
        Exit Sub
L0:
        invalid = True
    End Sub

    ''' <summary>
    ''' Keeps the zone a whole number in 1..32: a valid entry is written back as the number and
    ''' remembered in textValue, an invalid one is reported and replaced by textValue, as is one
    ''' that fails to parse.
    ''' </summary>
    Private Sub ResolveDirectory(ByVal sender As Object, ByVal e As EventArgs)
        On Error GoTo L0
        If txtZone42.Text <> "" Then
            Dim zoneNumber As Integer = CInt(ToolboxEditor.aaz(txtZone42.Text))
            If (zoneNumber <= 32 And zoneNumber >= 1) Then
                txtZone42.Text = zoneNumber
                textValue = txtZone42.Text
            Else
                MessageBox.Show(DeviceSite.NavigateReference(33172), DeviceSite.NavigateReference(33421), MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtZone42.Text = textValue
            End If
        Else
            textValue = ""
        End If
        Exit Sub
L0:
        txtZone42.Text = textValue
    End Sub
End Class
