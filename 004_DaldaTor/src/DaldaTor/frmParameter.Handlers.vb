' Event handlers for a parameter form. Changing the scale choice turns the selected text into a
' numeric factor and recalculates five text boxes from fixed base values. Three check boxes each
' enable or disable their own group of dependent controls. The apply button copies every control's
' value into fixed slots of the shared NetworkToken.Partition array, then asks a Yes/No/Cancel
' question: Yes also calls MenuSettings.DisplayImage, and both Yes and No close the form. The
' close button just closes the form and writes nothing to Partition.
Imports CyroLia.Common

Namespace DaldaTor
Partial Public Class frmParameter
    Inherits System.Windows.Forms.Form

    'BEGIN OF SLICE: RegisterContext
    Private Sub RegisterContext(ByVal userData As Object, _
        ByVal pathDisposed As EventArgs) _
        Handles BatchBuildMethod.Click
        ' Closing here skips the copy into NetworkToken.Partition done by EnableImage, so edits
        ' made on the form are not stored.
        Me.Close()

    End Sub
    'END OF SLICE: RegisterContext

    'BEGIN OF SLICE: DisableControl
    Private Sub DisableControl(ByVal userData As Object, _
        ByVal pathDisposed As EventArgs) _
        Handles CleanStream.SelectedIndexChanged
        With Me
            Dim sScale As String
            ' The same selected text is passed to ScaleToFactor once for each of the five lines
            ' below, so each box is the base value divided by one shared factor.
            sScale = Me.CleanStream.Text

            ' The Double quotients are assigned straight to Text, which relies on implicit
            ' number-to-string conversion. Example: a factor of 2.0 gives 2, 1, 0.375, 1.5 and 5
            ' in the five boxes. Unmatched text gives a factor of 1.0, so the boxes show the bare
            ' base values 4, 2, 0.75, 3 and 10.
            Me.ViewDialog.Text = 4.0# / Me.ScaleToFactor(sScale)
            Me.TogglePackage.Text = 2.0# / Me.ScaleToFactor(sScale)
            Me.DisposeMemory.Text = 0.75# / Me.ScaleToFactor(sScale)
            Me.CheckMemory.Text = 3.0# / Me.ScaleToFactor(sScale)
            Me.ReduceDialog.Text = 10.0# / Me.ScaleToFactor(sScale)

        End With

    End Sub
    'END OF SLICE: DisableControl

    Public Overloads Function ScaleToFactor(ByVal sScale As String) As Double

        ' Matches the text against thirteen strings fetched from SolutionStream.BatchBuildCommand
        ' by index and returns a factor that falls from 10 to 0.001 in that order. The first
        ' matching case wins, and any other text, including an empty string, returns 1.0 so
        ' callers always get a nonzero divisor.
        Select Case sScale
            Case SolutionStream.BatchBuildCommand(38389)
                ScaleToFactor = 10.0#
            Case SolutionStream.BatchBuildCommand(38400)
                ScaleToFactor = 5.0#
            Case SolutionStream.BatchBuildCommand(38411)
                ScaleToFactor = 2.0#
            Case SolutionStream.BatchBuildCommand(38422)
                ScaleToFactor = 1.0#
            Case SolutionStream.BatchBuildCommand(38435)
                ScaleToFactor = 0.5#
            Case SolutionStream.BatchBuildCommand(38448)
                ScaleToFactor = 0.2#
            Case SolutionStream.BatchBuildCommand(38461)
                ScaleToFactor = 0.1#
            Case SolutionStream.BatchBuildCommand(38476)
                ScaleToFactor = 0.04#
            Case SolutionStream.BatchBuildCommand(38491)
                ScaleToFactor = 0.02#
            Case SolutionStream.BatchBuildCommand(38506)
                ScaleToFactor = 0.01#
            Case SolutionStream.BatchBuildCommand(38523)
                ScaleToFactor = 0.005#
            Case SolutionStream.BatchBuildCommand(38540)
                ScaleToFactor = 0.002#
            Case SolutionStream.BatchBuildCommand(38557)
                ScaleToFactor = 0.001#
            Case Else
                ' A default of 1.0 keeps the divisions in DisableControl from dividing by zero
                ' when no case matches.
                ScaleToFactor = 1.0#

        End Select

    End Function

    'BEGIN OF SLICE: EnableReference
    Private Sub EnableReference(ByVal userData As Object, _
        ByVal pathDisposed As EventArgs) _
        Handles ToggleEmulator.CheckedChanged
        ' The four controls always follow the check box state, so they can be used only while
        ' ToggleEmulator is checked.
        If Me.ToggleEmulator.Checked = True Then
            Me.CleanView.Enabled = True
            Me.ListBuilder.Enabled = True
            Me.RebuildActivity.Enabled = True
            Me.DisableMenu.Enabled = True

        Else
            Me.CleanView.Enabled = False
            Me.ListBuilder.Enabled = False
            Me.RebuildActivity.Enabled = False
            Me.DisableMenu.Enabled = False

        End If

    End Sub
    'END OF SLICE: EnableReference

    'BEGIN OF SLICE: SearchResource
    Private Sub SearchResource(ByVal userData As Object, _
        ByVal pathDisposed As EventArgs) _
        Handles ConnectPackage.CheckedChanged
        ' Same pattern as EnableReference, for the four controls that depend on ConnectPackage.
        If Me.ConnectPackage.Checked = True Then
            Me.FindActivator.Enabled = True
            Me.Publish.Enabled = True
            Me.QuoteProject.Enabled = True
            Me.UpdateBookmark.Enabled = True

        Else
            Me.FindActivator.Enabled = False
            Me.Publish.Enabled = False
            Me.QuoteProject.Enabled = False
            Me.UpdateBookmark.Enabled = False

        End If

    End Sub
    'END OF SLICE: SearchResource

    'BEGIN OF SLICE: TogglePciture
    Private Sub TogglePciture(ByVal userData As Object, _
        ByVal pathDisposed As EventArgs) _
        Handles ExtractBookmark.CheckedChanged
        ' Only two controls depend on ExtractBookmark. CloneImage's text is still written to slot
        ' 18 in EnableImage whether or not the box is enabled.
        If Me.ExtractBookmark.Checked = True Then
            Me.CloseImage.Enabled = True
            Me.ChangeProject.Enabled = True

        Else
            Me.CloseImage.Enabled = False
            Me.ChangeProject.Enabled = False

        End If

    End Sub
    'END OF SLICE: TogglePciture

    'BEGIN OF SLICE: EnableImage
    Private Sub EnableImage(ByVal userData As Object, _
        ByVal pathDisposed As EventArgs) _
        Handles DeployActivator.Click
        Dim bOldChoice As Boolean = _
            MenuSettings.BatchBuildCommand()

        ' Each control is written to a fixed Partition index, and the writes are grouped by topic
        ' rather than in index order. Changing an index moves that value into a different slot for
        ' any code that reads Partition.
        NetworkToken.Partition(0) = LoadDrive.Text
        NetworkToken.Partition(1) = BuildPage.Text
        NetworkToken.Partition(15) = EditStore.Text
        NetworkToken.Partition(18) = CloseImage.Text

        NetworkToken.Partition(2) = ClearContext.Text
        NetworkToken.Partition(3) = DisposeForm.Text

        NetworkToken.Partition(4) = ToggleDialog.Text
        NetworkToken.Partition(5) = CleanStream.Text
        NetworkToken.Partition(6) = CleanProject.Text
        NetworkToken.Partition(7) = ViewDialog.Text
        NetworkToken.Partition(8) = TogglePackage.Text
        NetworkToken.Partition(9) = DisposeMemory.Text

        ' Convert.ToInt32 turns the check state into 1 for checked and 0 for unchecked. Later
        ' slots such as 59 use Checked.ToString() instead, which stores the text True or False, so
        ' the two forms must not be mixed up when reading a slot.
        NetworkToken.Partition(10) = Convert.ToInt32(RegisterBookmark.Checked)

        NetworkToken.Partition(11) = SortRegistry.Text
        NetworkToken.Partition(12) = FormatSelection.Text
        NetworkToken.Partition(13) = FormatStub.Text
        NetworkToken.Partition(14) = ResolveStub.Text

        NetworkToken.Partition(16) = ListPartition.Text
        NetworkToken.Partition(17) = Convert.ToInt32(AllocateNetwork.Checked)

        NetworkToken.Partition(19) = PublishEditor.Text

        NetworkToken.Partition(21) = Convert.ToInt32(ExtractBookmark.Checked)
        NetworkToken.Partition(22) = Convert.ToInt32(ConnectPackage.Checked)
        NetworkToken.Partition(23) = FindActivator.Text

        NetworkToken.Partition(24) = Convert.ToInt32(ToggleEmulator.Checked)
        NetworkToken.Partition(25) = CleanView.Text
        NetworkToken.Partition(26) = QuoteProject.Text
        NetworkToken.Partition(27) = PrintAssistant.Text
        NetworkToken.Partition(28) = CheckPath.Text

        NetworkToken.Partition(31) = EditStore.Text

        Dim sPath As String = _
            NetworkToken.Partition(32)

        NetworkToken.Partition(32) = ResolveDeployment.Text

        NetworkToken.Partition(34) = NavigateTreeNode.Text

        Dim sImage As String = _
            NetworkToken.Partition(35)
        NetworkToken.Partition(35) = LoadToolbox.Text

        NetworkToken.Partition(37) = CleanPage.Text

        NetworkToken.Partition(38) = DisconnectDeployment.Text
        NetworkToken.Partition(39) = BatchBuildDevice.Text
        NetworkToken.Partition(40) = JoinImage.Text

        NetworkToken.Partition(41) = Convert.ToInt32(UpdatePath.Checked)
        NetworkToken.Partition(42) = Convert.ToInt32(ExitToolbar.Checked)
        NetworkToken.Partition(43) = Convert.ToInt32(CloneFile.Checked)
        NetworkToken.Partition(44) = Convert.ToInt32(UnregisterConnection.Checked)
        NetworkToken.Partition(45) = Convert.ToInt32(RebuildVector.Checked)
        NetworkToken.Partition(46) = CheckMemory.Text

        ' Slot 49 is set to the constant 1 on every apply, whatever the controls hold.
        NetworkToken.Partition(49) = 1
        NetworkToken.Partition(50) = AllocateMenuItem.Text
        NetworkToken.Partition(51) = RegisterOutline.Text
        NetworkToken.Partition(52) = ListBuilder.Text
        NetworkToken.Partition(53) = AddBuilder.Text
        NetworkToken.Partition(54) = NavigateDeployment.Text

        NetworkToken.Partition(57) = DeployLine.Text
        NetworkToken.Partition(58) = PrintAspect.Text

        NetworkToken.Partition(59) = ClearDomain.Checked.ToString()
        NetworkToken.Partition(60) = LoadPath.Text

        NetworkToken.Partition(61) = OpenSymbol.Checked.ToString()
        NetworkToken.Partition(62) = ReplaceAssistant.Checked.ToString()
        NetworkToken.Partition(63) = FindCommand.Checked.ToString()
        NetworkToken.Partition(64) = ReplaceEditor.Text

        NetworkToken.Partition(65) = DisableProject.Checked.ToString()
        NetworkToken.Partition(66) = RemoveSelection.Text
        NetworkToken.Partition(67) = IncreaseNetwork.Text
        NetworkToken.Partition(68) = BuildDialog.Text
        NetworkToken.Partition(69) = QuoteMethod.Text
        NetworkToken.Partition(70) = SavePciture.Text

        NetworkToken.Partition(71) = RebuildActivity.Text
        NetworkToken.Partition(72) = EnableNetwork.Text
        ' 2009/07/23
        If Me.ExtractTemplate.Checked = True Then
            ' The branches are tested in order, and the first checked option decides slot 73. If
            ' none of the five options is checked, slot 73 keeps whatever it held before.
            NetworkToken.Partition(73) = SolutionStream.BatchBuildCommand(5894)
        ElseIf Me.ShowOptions.Checked = True Then
            NetworkToken.Partition(73) = SolutionStream.BatchBuildCommand(5891)
        ElseIf Me.IncreaseComponent.Checked = True Then
            NetworkToken.Partition(73) = SolutionStream.BatchBuildCommand(5882)
        ElseIf Me.NavigatePage.Checked = True Then
            NetworkToken.Partition(73) = SolutionStream.BatchBuildCommand(5885)
        ElseIf Me.OpenQueue.Checked = True Then
            NetworkToken.Partition(73) = SolutionStream.BatchBuildCommand(5888)
        End If
        ' Like slots 59 to 65, this slot holds True or False as text rather than 1 or 0.
        NetworkToken.Partition(74) = CloneServer.Checked.ToString()

        NetworkToken.Partition(75) = ReduceDialog.Text
        NetworkToken.Partition(76) = QuoteComponent.Text

        NetworkToken.Partition(77) = BatchBuildClient.Text
        NetworkToken.Partition(78) = FindConfig.Text

        NetworkToken.Partition(79) = LoadNode.Checked.ToString()
        NetworkToken.Partition(80) = SaveDeployment.Text

        NetworkToken.Partition(81) = CleanBitmap.Text

        NetworkToken.Partition(82) = NavigatePackage.Checked.ToString()
        Dim cChoice As Integer

        ' Both message strings come from SolutionStream.BatchBuildCommand by index. The
        ' DialogResult returned is kept as an Integer and compared with the enum values below.
        cChoice = MessageBox.Show(SolutionStream.BatchBuildCommand(55038), SolutionStream.BatchBuildCommand(54997), _
            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)

        ' Yes calls MenuSettings.DisplayImage before closing. No closes without it. Cancel matches
        ' neither branch, so the form stays open with the Partition values already written above.
        If cChoice = Windows.Forms.DialogResult.Yes Then
            Call MenuSettings.DisplayImage()
            Me.Close()
        ElseIf cChoice = Windows.Forms.DialogResult.No Then
            Me.Close()
        End If
    End Sub
    'END OF SLICE: EnableImage

    'BEGIN OF SLICE: ProcessTemplate
    Private Sub ProcessTemplate(ByVal userData As Object, _
        ByVal pathDisposed As EventArgs) _
        Handles IncreaseBitmap.CheckedChanged, _
            ExtractTemplate.CheckedChanged, ShowOptions.CheckedChanged
        ' All three check boxes raise this handler, but JoinDisk's state is always recomputed from
        ' IncreaseBitmap alone, whichever box changed.
        If Me.IncreaseBitmap.Checked = True Then
            Me.JoinDisk.Enabled = True

        Else
            Me.JoinDisk.Enabled = False

        End If

    End Sub
    'END OF SLICE: ProcessTemplate

End Class
End Namespace
