' Fills the parameter form when the handler runs: it collects the active drawing's layer names and
' group names into list controls, then, if MenuSettings.BatchBuildCommand() returns True, copies
' indexed values from NetworkToken.cq into the controls. After that it picks a radio option from
' index 73 and turns groups of controls on or off from checkbox values. DatabaseQueue checks can
' also disable controls. Defaults are set first so the restore step can override them, and the
' lists are filled before the restore step so selections set by value can find their entries.
Imports CyroLia.c
Imports Teigha.DatabaseServices
Imports HostMgd.ApplicationServices
Namespace DaldaTor
Partial Public Class frmParameter
    Inherits System.Windows.Forms.Form

    Private Sub ClearVector(ByVal userData As Object, ByVal pathDisposed As System.EventArgs)
        ' These defaults apply when the restore block below is skipped; when it runs, several of
        ' these controls are overwritten.
        Me.FindActivator.SelectedItem = SolutionStream.BatchBuildCommand(5885)
        Me.RegisterOutline.SelectedIndex = 2
        Me.FormatStub.SelectedIndex = 1
        Me.ResolveStub.SelectedIndex = 2
        Me.CleanStream.SelectedIndex = 3

        ' From here on, any failing statement is skipped and execution continues with the next
        ' line. A missing document or a bad conversion therefore leaves that control at its
        ' current state instead of aborting the form.
        On Error Resume Next
        If DatabaseQueue.BatchBuildCommand(False) Then
            Me.ClearContext.Enabled = False
            Me.DisposeForm.Enabled = False
            Me.BuildPage.Enabled = False
        End If

        Dim isLocked As Boolean
        ' One list is reused for two passes: layer names first, then group names after the Clear
        ' below.
        Dim layernames As New List(Of String)
        Dim acDoc As Document = HostMgd.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim acCurDb As Database = acDoc.Database

        ' The layer table is read in its own read-only transaction, and the names are copied out
        ' before any control is touched, so no database object stays open while the UI is filled.
        Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
            Dim acLyrTbl As LayerTable
            acLyrTbl = acTrans.GetObject(acCurDb.LayerTableId, OpenMode.ForRead)

            For Each objID As ObjectId In acLyrTbl
                Dim acLyrTblRec As LayerTableRecord
                acLyrTblRec = acTrans.GetObject(objID, OpenMode.ForRead)
                layernames.Add(acLyrTblRec.Name)
            Next
            acTrans.Commit()
        End Using

        ' Each layer name goes into the same 14 lists, in table order.
        For Each layername As String In layernames
            Me.BuildPage.Items.Add(layername)
            Me.FormatSelection.Items.Add(layername)
            Me.CheckPath.Items.Add(layername)
            Me.CloseImage.Items.Add(layername)
            Me.EnableNetwork.Items.Add(layername)
            Me.IncreaseNetwork.Items.Add(layername)
            Me.RemoveSelection.Items.Add(layername)
            Me.BuildDialog.Items.Add(layername)
            Me.QuoteMethod.Items.Add(layername)
            Me.CleanProject.Items.Add(layername)
            Me.ReplaceEditor.Items.Add(layername)
            Me.EditStore.Items.Add(layername)
            Me.NavigateTreeNode.Items.Add(layername)
            Me.CleanPage.Items.Add(layername)
        Next
        layernames.Clear()

        ' A second read-only transaction walks the group dictionary; each entry's Value is the
        ' ObjectId of a Group.
        Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
            Dim acGrpDic As DBDictionary
            acGrpDic = acTrans.GetObject(acCurDb.GroupDictionaryId, OpenMode.ForRead)

            For Each dbde As DBDictionaryEntry In acGrpDic
                Dim acGrp As Group

                acGrp = acTrans.GetObject(dbde.Value, OpenMode.ForRead)

                layernames.Add(acGrp.Name)
            Next
            acTrans.Commit()
        End Using

        ' Group names fill 13 different lists. AllocateMenuItem and AddBuilder are among them, so
        ' their SelectedItem assignments below can match a group name.
        For Each layername As String In layernames
            Me.AllocateMenuItem.Items.Add(layername)
            Me.CleanView.Items.Add(layername)
            Me.SavePciture.Items.Add(layername)
            Me.AddBuilder.Items.Add(layername)
            Me.QuoteComponent.Items.Add(layername)
            Me.BatchBuildClient.Items.Add(layername)
            Me.LoadDrive.Items.Add(layername)
            Me.PrintAssistant.Items.Add(layername)
            Me.DeployLine.Items.Add(layername)
            Me.RebuildActivity.Items.Add(layername)
            Me.ListBuilder.Items.Add(layername)
            Me.PrintAspect.Items.Add(layername)
            Me.DisconnectDeployment.Items.Add(layername)
        Next

        ' The restore block runs only when this returns True; otherwise the defaults above and the
        ' designer values remain.
        If MenuSettings.BatchBuildCommand() Then
            Me.LoadDrive.Text = NetworkToken.cq(0)
            Me.BuildPage.Text = NetworkToken.cq(1)
            Me.ClearContext.Text = NetworkToken.cq(2)
            Me.DisposeForm.Text = NetworkToken.cq(3)
            Me.ToggleDialog.Text = NetworkToken.cq(4)
            Me.CleanStream.Text = NetworkToken.cq(5)
            Me.CleanProject.Text = NetworkToken.cq(6)
            Me.ViewDialog.Text = NetworkToken.cq(7)
            Me.TogglePackage.Text = NetworkToken.cq(8)
            Me.DisposeMemory.Text = NetworkToken.cq(9)
            ' Checked is a Boolean, so the absolute numeric value is converted implicitly: "-1"
            ' gives 1 and becomes True, "0" becomes False. Non-numeric text raises an error, and
            ' that assignment is skipped.
            Me.RegisterBookmark.Checked = Math.Abs(Convert.ToDouble(NetworkToken.cq(10)))
            Me.SortRegistry.Text = NetworkToken.cq(11)
            Me.FormatSelection.Text = NetworkToken.cq(12)
            Me.FormatStub.Text = NetworkToken.cq(13)
            Me.ResolveStub.Text = NetworkToken.cq(14)
            Me.EditStore.Text = NetworkToken.cq(15)
            Me.ListPartition.Text = NetworkToken.cq(16)
            Me.AllocateNetwork.Checked = Math.Abs(Convert.ToDouble(NetworkToken.cq(17)))
            Me.CloseImage.Text = NetworkToken.cq(18)
            Me.PublishEditor.Text = NetworkToken.cq(19)
            Me.ExtractBookmark.Checked = Math.Abs(Convert.ToDouble(NetworkToken.cq(21)))
            Me.ConnectPackage.Checked = Math.Abs(Convert.ToDouble(NetworkToken.cq(22)))
            Me.FindActivator.Text = NetworkToken.cq(23)
            Me.ToggleEmulator.Checked = Math.Abs(Convert.ToDouble(NetworkToken.cq(24)))
            Me.CleanView.Text = NetworkToken.cq(25)
            Me.QuoteProject.Text = NetworkToken.cq(26)
            Me.PrintAssistant.Text = NetworkToken.cq(27)
            Me.CheckPath.Text = NetworkToken.cq(28)
            ' Index 31 writes EditStore.Text again, so it replaces the value set from index 15.
            Me.EditStore.Text = NetworkToken.cq(31)
            Me.ResolveDeployment.Text = NetworkToken.cq(32)
            Me.NavigateTreeNode.Text = NetworkToken.cq(34)
            Me.LoadToolbox.Text = NetworkToken.cq(35)
            Me.CleanPage.Text = NetworkToken.cq(37)
            Me.DisconnectDeployment.Text = NetworkToken.cq(38)
            Me.BatchBuildDevice.Text = NetworkToken.cq(39)
            Me.JoinImage.Text = NetworkToken.cq(40)
            Me.UpdatePath.Checked = Math.Abs(Convert.ToDouble(NetworkToken.cq(41)))
            Me.ExitToolbar.Checked = Math.Abs(Convert.ToDouble(NetworkToken.cq(42)))
            Me.CloneFile.Checked = Math.Abs(Convert.ToDouble(NetworkToken.cq(43)))
            Me.UnregisterConnection.Checked = Math.Abs(Convert.ToDouble(NetworkToken.cq(44)))
            Me.RebuildVector.Checked = Math.Abs(Convert.ToDouble(NetworkToken.cq(45)))
            Me.CheckMemory.Text = NetworkToken.cq(46)
            ' SelectedItem is matched by equality against the Items added above, so the stored
            ' text must equal one of the listed names to select it.
            Me.AllocateMenuItem.SelectedItem = NetworkToken.cq(50)
            Me.RegisterOutline.SelectedItem = NetworkToken.cq(51)
            Me.ListBuilder.Text = NetworkToken.cq(52)
            Me.AddBuilder.SelectedItem = NetworkToken.cq(53)
            Me.NavigateDeployment.Text = NetworkToken.cq(54)
            Me.DeployLine.Text = NetworkToken.cq(57)
            Me.PrintAspect.Text = NetworkToken.cq(58)
            ' A string is assigned straight to a Boolean here, so text such as "True" or "False",
            ' or a numeric string, is converted implicitly.
            Me.ClearDomain.Checked = NetworkToken.cq(59)
            Me.LoadPath.Text = NetworkToken.cq(60)
            Me.OpenSymbol.Checked = NetworkToken.cq(61)
            Me.ReplaceAssistant.Checked = NetworkToken.cq(62)
            Me.FindCommand.Checked = NetworkToken.cq(63)
            Me.ReplaceEditor.Text = NetworkToken.cq(64)
            Me.DisableProject.Checked = NetworkToken.cq(65)
            Me.IncreaseNetwork.Text = NetworkToken.cq(67)
            Me.RemoveSelection.Text = NetworkToken.cq(66)
            Me.BuildDialog.Text = NetworkToken.cq(68)
            Me.QuoteMethod.Text = NetworkToken.cq(69)
            Me.SavePciture.Text = NetworkToken.cq(70)
            Me.RebuildActivity.Text = NetworkToken.cq(71)
            Me.EnableNetwork.Text = NetworkToken.cq(72)
            Me.CloneServer.Checked = NetworkToken.cq(74)
            Me.ReduceDialog.Text = NetworkToken.cq(75)
            Me.QuoteComponent.Text = NetworkToken.cq(76)
            Me.BatchBuildClient.Text = NetworkToken.cq(77)
            Me.FindConfig.Text = NetworkToken.cq(78)
            Me.LoadNode.Checked = NetworkToken.cq(79)
            Me.SaveDeployment.Text = NetworkToken.cq(80)
            Me.CleanBitmap.Text = NetworkToken.cq(81)
            ' This checkbox is set from SolutionStream.BatchBuildCommand rather than from an
            ' indexed value.
            Me.NavigatePackage.Checked = SolutionStream.BatchBuildCommand(15726)
        End If

        On Error Resume Next
        ' Or evaluates every operand. An empty or Nothing value at index 73 falls into the first
        ' branch, the same as the first compared value.
        If NetworkToken.cq(73) = SolutionStream.BatchBuildCommand(5894) Or NetworkToken.cq(73) = "" Or NetworkToken.cq(73) Is Nothing Then
            Me.ExtractTemplate.Checked = True
        ElseIf NetworkToken.cq(73) = SolutionStream.BatchBuildCommand(5891) Then
            Me.ShowOptions.Checked = True
        Else
            ' Any other value checks IncreaseBitmap. One of three sub-options is then checked too;
            ' a value matching none of them leaves only IncreaseBitmap checked.
            Me.IncreaseBitmap.Checked = True

            If NetworkToken.cq(73) = SolutionStream.BatchBuildCommand(5882) Then
                Me.IncreaseComponent.Checked = True
            ElseIf NetworkToken.cq(73) = SolutionStream.BatchBuildCommand(5885) Then
                Me.NavigatePage.Checked = True
            ElseIf NetworkToken.cq(73) = SolutionStream.BatchBuildCommand(5888) Then
                Me.OpenQueue.Checked = True
            End If
        End If

        ' Enabling depends on either the value at index 22 or the checkbox. When the restore block
        ' is skipped, the checkbox keeps its designer state, but index 22 is still read. For
        ' example, a value of "0" with the box unchecked disables all four controls.
        If Convert.ToDouble(NetworkToken.cq(22)) <> 0 Or Me.ConnectPackage.Checked Then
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

        ' The same rule as above, driven by index 21 and ExtractBookmark, controls the two
        ' dependent controls.
        If Convert.ToDouble(NetworkToken.cq(21)) <> 0 Or Me.ExtractBookmark.Checked Then
            Me.CloseImage.Enabled = True
            Me.ChangeProject.Enabled = True
        Else
            Me.CloseImage.Enabled = False
            Me.ChangeProject.Enabled = False
        End If

        ' Six controls follow index 24 or ToggleEmulator. If either is nonzero or checked, all six
        ' are enabled.
        If Convert.ToDouble(NetworkToken.cq(24)) <> 0 Or Me.ToggleEmulator.Checked Then
            Me.CleanView.Enabled = True
            Me.DeployLine.Enabled = True
            Me.PrintAspect.Enabled = True
            Me.ListBuilder.Enabled = True
            Me.RebuildActivity.Enabled = True
            Me.DisableMenu.Enabled = True
        Else
            Me.CleanView.Enabled = False
            Me.DeployLine.Enabled = False
            Me.PrintAspect.Enabled = False
            Me.ListBuilder.Enabled = False
            Me.RebuildActivity.Enabled = False
            Me.DisableMenu.Enabled = False
        End If

        ' A True result only disables these six controls; a False result leaves their existing
        ' Enabled state as it is.
        isLocked = DatabaseQueue.BuildCrossBlock(NetworkToken.cq(32).ToString, False)
        If isLocked Then
            Me.EditStore.Enabled = False
            Me.Print.Enabled = False
            Me.ResolveDeployment.Enabled = False
            Me.NavigateSelection.Enabled = False
            Me.UnregisterConnection.Enabled = False
            Me.RebuildVector.Enabled = False
        End If

        ' The same pattern applies, keyed on the value at index 35 and a different DatabaseQueue
        ' check, and it affects four controls.
        isLocked = DatabaseQueue.BuildFourAttributeCrossBlock(NetworkToken.cq(35).ToString, False)
        If isLocked Then
            Me.NavigateTreeNode.Enabled = False
            Me.HideContext.Enabled = False
            Me.LoadToolbox.Enabled = False
            Me.RegisterConnection.Enabled = False
        End If
    End Sub
End Class
End Namespace
