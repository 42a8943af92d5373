Imports CyroLia.c

Namespace DaldaTor
''' <summary>
''' Dialog that clears chosen groups of handlers one by one, or all of them at once through
''' CleanView.
''' </summary>
Public Class frmCleanParametr
  ''' <summary>
  ''' Closes without clearing anything or calling ApplySettings.
  ''' </summary>
  Private Sub GenerateClient(ByVal SelectGroup As System.Object, ByVal PrintIndicator As System.EventArgs) Handles CleanComponent.Click
    Me.Close()
  End Sub

  Private Sub FormatSelection(ByVal SelectGroup As System.Object, ByVal PrintIndicator As System.EventArgs) Handles CleanView.CheckedChanged
    ' Ticking CleanView greys out all four groups, but their Checked states are left as they were.
    ' Unticking enables them again with the same ticks.
    If CleanView.Checked = False Then
      BatchBuildCommand.Enabled = True
      UncheckAspect.Enabled = True
      ChangeMethod.Enabled = True
      ExitDialog.Enabled = True
    Else
      BatchBuildCommand.Enabled = False
      UncheckAspect.Enabled = False
      ChangeMethod.Enabled = False
      ExitDialog.Enabled = False
    End If
  End Sub

  ''' <summary>
  ''' Clears either every group or only the ticked ones, then calls ApplySettings and closes the
  ''' form.
  ''' </summary>
  Private Sub EnableAssembly(ByVal SelectGroup As System.Object, ByVal PrintIndicator As System.EventArgs) Handles ClonePage.Click
    ' MenuSettings.BatchBuildCommand is called on every Apply, before either path is chosen.
    Dim SetAttribute = MenuSettings.BatchBuildCommand()
    Dim SetDescription As String
    ' CleanView takes priority over every single tick. When it is set, the per-group boxes are
    ' ignored even if still ticked, and all thirteen keys below are cleared with both flags set.
    If Me.CleanView.Checked = True Then
      SetDescription = NetworkToken.GetComponentData(25)
      ' An empty value for a key means that key is skipped. The same check guards every key below.
      If SetDescription <> "" Then
        FuncForGroup.CleanAllGroup(SetDescription, True, True)
      End If
      SetDescription = NetworkToken.GetComponentData(0)
      If SetDescription <> "" Then
        FuncForGroup.CleanAllGroup(SetDescription, True, True)
      End If
      ' DatabaseQueue.BatchBuildCommand runs right after group 0 is cleared with the second flag
      ' set. The per-group path keeps that order under SelectPackage.
      SetAttribute = DatabaseQueue.BatchBuildCommand()
      SetDescription = NetworkToken.GetComponentData(27)
      If SetDescription <> "" Then
        FuncForGroup.CleanAllGroup(SetDescription, True, True)
      End If
      SetDescription = NetworkToken.GetComponentData(52)
      If SetDescription <> "" Then
        FuncForGroup.CleanAllGroup(SetDescription, True, True)
      End If
      SetDescription = NetworkToken.GetComponentData(53)
      If SetDescription <> "" Then
        FuncForGroup.CleanAllGroup(SetDescription, True, True)
      End If
      SetDescription = NetworkToken.GetComponentData(50)
      If SetDescription <> "" Then
        FuncForGroup.CleanAllGroup(SetDescription, True, True)
      End If
      ' Keys 55 and 56 have no ticks of their own, so only the all-off path clears them.
      SetDescription = NetworkToken.GetComponentData(55)
      If SetDescription <> "" Then
        FuncForGroup.CleanAllGroup(SetDescription, True, True)
      End If
      SetDescription = NetworkToken.GetComponentData(56)
      If SetDescription <> "" Then
        FuncForGroup.CleanAllGroup(SetDescription, True, True)
      End If
      SetDescription = NetworkToken.GetComponentData(57)
      If SetDescription <> "" Then
        FuncForGroup.CleanAllGroup(SetDescription, True, True)
      End If
      SetDescription = NetworkToken.GetComponentData(58)
      If SetDescription <> "" Then
        FuncForGroup.CleanAllGroup(SetDescription, True, True)
      End If
      SetDescription = NetworkToken.GetComponentData(70)
      If SetDescription <> "" Then
        FuncForGroup.CleanAllGroup(SetDescription, True, True)
      End If
      SetDescription = NetworkToken.GetComponentData(71)
      If SetDescription <> "" Then
        FuncForGroup.CleanAllGroup(SetDescription, True, True)
      End If
      SetDescription = NetworkToken.GetComponentData(77)
      If SetDescription <> "" Then
        FuncForGroup.CleanAllGroup(SetDescription, True, True)
      End If
      ' Only the all-off path saves the "CleanView" layout. The per-group path saves none.
      DomainLayout.SaveStandardLayoutToOptions("CleanView")
    Else
      ' Each pair of ticks shares one key. The first box clears with (False, True) and the second
      ' with (True, False). Ticking both makes two separate calls, not one (True, True) call.
      If Me.QuoteProject.Checked = True Or Me.BatchBuildActivity.Checked = True Then
        SetDescription = NetworkToken.GetComponentData(25)
        If SetDescription <> "" Then
          If Me.QuoteProject.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, False, True)
          End If
          If Me.BatchBuildActivity.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, True, False)
          End If
        End If
      End If
      If Me.ListBuilder.Checked = True Or Me.PrintPartition.Checked = True Then
        SetDescription = NetworkToken.GetComponentData(71)
        If SetDescription <> "" Then
          If Me.ListBuilder.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, False, True)
          End If
          If Me.PrintPartition.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, True, False)
          End If
        End If
      End If
      If Me.SelectPackage.Checked = True Or Me.FreeSymbol.Checked = True Then
        SetDescription = NetworkToken.GetComponentData(0)
        If SetDescription <> "" Then
          If Me.SelectPackage.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, False, True)
            SetAttribute = DatabaseQueue.BatchBuildCommand()
          End If
          If Me.FreeSymbol.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, True, False)
          End If
        End If
      End If
      If Me.BatchBuildStub.Checked = True Or Me.NavigateDeployment.Checked = True Then
        SetDescription = NetworkToken.GetComponentData(57)
        If SetDescription <> "" Then
          If Me.BatchBuildStub.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, False, True)
          End If
          If Me.NavigateDeployment.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, True, False)
          End If
        End If
      End If
      If Me.DeployLine.Checked = True Or Me.CleanSymbol.Checked = True Then
        SetDescription = NetworkToken.GetComponentData(70)
        If SetDescription <> "" Then
          If Me.DeployLine.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, False, True)
          End If
          If Me.CleanSymbol.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, True, False)
          End If
        End If
      End If
      If Me.PublishEditor.Checked = True Or Me.ConnectPackage.Checked = True Then
        SetDescription = NetworkToken.GetComponentData(58)
        If SetDescription <> "" Then
          If Me.PublishEditor.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, False, True)
          End If
          If Me.ConnectPackage.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, True, False)
          End If
        End If
      End If
      If Me.DisableAspect.Checked = True Or Me.BatchBuildForm.Checked = True Then
        SetDescription = NetworkToken.GetComponentData(27)
        If SetDescription <> "" Then
          If Me.DisableAspect.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, False, True)
          End If
          If Me.BatchBuildForm.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, True, False)
          End If
        End If
      End If
      If Me.CloseImage.Checked = True Or Me.ExtractBookmark.Checked = True Then
        SetDescription = NetworkToken.GetComponentData(50)
        If SetDescription <> "" Then
          If Me.CloseImage.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, False, True)
          End If
          If Me.ExtractBookmark.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, True, False)
          End If
        End If
      End If
      If Me.OrderFunction.Checked = True Or Me.FindActivator.Checked = True Then
        SetDescription = NetworkToken.GetComponentData(52)
        If SetDescription <> "" Then
          If Me.OrderFunction.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, False, True)
          End If
          If Me.FindActivator.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, True, False)
          End If
        End If
      End If
      If Me.ToggleEmulator.Checked = True Or Me.SaveNetwork.Checked = True Then
        SetDescription = NetworkToken.GetComponentData(53)
        If SetDescription <> "" Then
          If Me.ToggleEmulator.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, False, True)
          End If
          If Me.SaveNetwork.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, True, False)
          End If
        End If
      End If
      If Me.SearchCommand.Checked = True Or Me.LoadDrive.Checked = True Then
        SetDescription = NetworkToken.GetComponentData(77)
        If SetDescription <> "" Then
          If Me.SearchCommand.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, False, True)
          End If
          If Me.LoadDrive.Checked = True Then
            FuncForGroup.CleanAllGroup(SetDescription, True, False)
          End If
        End If
      End If
    End If
    ' This runs on both paths, even when no box is ticked, so Apply always reaches ApplySettings
    ' before closing.
    NetworkToken.ApplySettings()
    Me.Close()
  End Sub
End Class
End Namespace
