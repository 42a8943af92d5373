<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TemplateResolver
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (pathPosition Is Nothing) Then
                    pathPosition.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private pathPosition As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.NavigateReference = New System.Windows.Forms.TabControl
        Me.PublishBuilder = New System.Windows.Forms.TabPage
        Me.ReduceSelection = New System.Windows.Forms.GroupBox
        Me.CopyResource = New System.Windows.Forms.Button
        Me.OrderFile = New System.Windows.Forms.Label
        Me.LoadNetwork = New System.Windows.Forms.Label
        Me.DeployMemory = New System.Windows.Forms.TextBox
        Me.LoadEditor = New System.Windows.Forms.TextBox
        Me.RemoveActivity = New System.Windows.Forms.Label
        Me.ExitCommand = New System.Windows.Forms.Label
        Me.ToggleAssistant = New System.Windows.Forms.GroupBox
        Me.DeployBuilder = New System.Windows.Forms.TextBox
        Me.ReduceLine = New System.Windows.Forms.Label
        Me.ListPackage = New System.Windows.Forms.ComboBox
        Me.UnregisterMenuItem = New System.Windows.Forms.Label
        Me.CopyOutline = New System.Windows.Forms.Label
        Me.RebuildFunction = New System.Windows.Forms.Label
        Me.UnregisterWindow = New System.Windows.Forms.Label
        Me.ChangeControl = New System.Windows.Forms.Label
        Me.RebuildPackage = New System.Windows.Forms.Label
        Me.ExitFile = New System.Windows.Forms.Label
        Me.FindConfig = New System.Windows.Forms.Label
        Me.SearchImage = New System.Windows.Forms.Label
        Me.CleanMenuItem = New System.Windows.Forms.TextBox
        Me.JoinAspect = New System.Windows.Forms.TextBox
        Me.InsertClient = New System.Windows.Forms.TextBox
        Me.CloseWindow = New System.Windows.Forms.TextBox
        Me.DisableMenuItem = New System.Windows.Forms.TextBox
        Me.UnregisterImage = New System.Windows.Forms.TextBox
        Me.DisposeEmulator = New System.Windows.Forms.Label
        Me.UnregisterEmulator = New System.Windows.Forms.Label
        Me.PublishStore = New System.Windows.Forms.Label
        Me.ShowView = New System.Windows.Forms.TextBox
        Me.CloseOptions = New System.Windows.Forms.CheckBox
        Me.ListBitmap = New System.Windows.Forms.CheckBox
        Me.DeployForm = New System.Windows.Forms.CheckBox
        Me.ReplaceOptions = New System.Windows.Forms.GroupBox
        Me.ExtractActivator = New System.Windows.Forms.Label
        Me.Unregister = New System.Windows.Forms.Label
        Me.SelectStore = New System.Windows.Forms.Label
        Me.ListStream = New System.Windows.Forms.Label
        Me.DisableProject = New System.Windows.Forms.Button
        Me.IncreasePartition = New System.Windows.Forms.Button
        Me.ClosePage = New System.Windows.Forms.Label
        Me.ClearDeployment = New System.Windows.Forms.Label
        Me.DisableMemory = New System.Windows.Forms.Label
        Me.UpdatePlugin = New System.Windows.Forms.Label
        Me.FindClient = New System.Windows.Forms.Label
        Me.ResolveStub = New System.Windows.Forms.Label
        Me.CheckTemplate = New System.Windows.Forms.Label
        Me.AllocateDialog = New System.Windows.Forms.Label
        Me.ViewNode = New System.Windows.Forms.Label
        Me.ConnectStream = New System.Windows.Forms.Label
        Me.NavigateReference.SuspendLayout()
        Me.PublishBuilder.SuspendLayout()
        Me.ReduceSelection.SuspendLayout()
        Me.ToggleAssistant.SuspendLayout()
        Me.ReplaceOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'NavigateReference
        '
        Me.NavigateReference.Controls.Add(Me.PublishBuilder)
        Me.NavigateReference.Location = New System.Drawing.Point(136, 4)
        Me.NavigateReference.Name = "NavigateReference"
        Me.NavigateReference.SelectedIndex = 0
        Me.NavigateReference.Size = New System.Drawing.Size(288, 248)
        Me.NavigateReference.TabIndex = 7
        '
        'PublishBuilder
        '
        Me.PublishBuilder.BackColor = System.Drawing.SystemColors.Control
        Me.PublishBuilder.Controls.Add(Me.ReduceSelection)
        Me.PublishBuilder.Location = New System.Drawing.Point(4, 22)
        Me.PublishBuilder.Name = "PublishBuilder"
        Me.PublishBuilder.Padding = New System.Windows.Forms.Padding(3)
        Me.PublishBuilder.Size = New System.Drawing.Size(280, 222)
        Me.PublishBuilder.TabIndex = 0
        Me.PublishBuilder.Text = "Local"
        '
        'ReduceSelection
        '
        Me.ReduceSelection.Controls.Add(Me.CopyResource)
        Me.ReduceSelection.Controls.Add(Me.OrderFile)
        Me.ReduceSelection.Controls.Add(Me.LoadNetwork)
        Me.ReduceSelection.Controls.Add(Me.DeployMemory)
        Me.ReduceSelection.Controls.Add(Me.LoadEditor)
        Me.ReduceSelection.Controls.Add(Me.RemoveActivity)
        Me.ReduceSelection.Controls.Add(Me.ExitCommand)
        Me.ReduceSelection.Location = New System.Drawing.Point(8, 8)
        Me.ReduceSelection.Name = "ReduceSelection"
        Me.ReduceSelection.Size = New System.Drawing.Size(264, 208)
        Me.ReduceSelection.TabIndex = 1
        Me.ReduceSelection.TabStop = False
        Me.ReduceSelection.Text = "Coordinates"
        '
        'CopyResource
        '
        Me.CopyResource.Location = New System.Drawing.Point(8, 16)
        Me.CopyResource.Name = "CopyResource"
        Me.CopyResource.Size = New System.Drawing.Size(24, 16)
        Me.CopyResource.TabIndex = 7
        Me.CopyResource.Text = "H"
        Me.CopyResource.UseVisualStyleBackColor = True
        '
        'OrderFile
        '
        Me.OrderFile.AutoSize = True
        Me.OrderFile.Location = New System.Drawing.Point(40, 24)
        Me.OrderFile.Name = "OrderFile"
        Me.OrderFile.Size = New System.Drawing.Size(28, 13)
        Me.OrderFile.TabIndex = 0
        Me.OrderFile.Text = "Get "
        '
        'LoadNetwork
        '
        Me.LoadNetwork.AutoSize = True
        Me.LoadNetwork.Location = New System.Drawing.Point(40, 72)
        Me.LoadNetwork.Name = "LoadNetwork"
        Me.LoadNetwork.Size = New System.Drawing.Size(53, 13)
        Me.LoadNetwork.TabIndex = 14
        Me.LoadNetwork.Text = "Get "
        '
        'DeployMemory
        '
        Me.DeployMemory.Location = New System.Drawing.Point(128, 176)
        Me.DeployMemory.Name = "DeployMemory"
        Me.DeployMemory.Size = New System.Drawing.Size(24, 20)
        Me.DeployMemory.TabIndex = 11
        Me.DeployMemory.Text = "0"
        Me.DeployMemory.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LoadEditor
        '
        Me.LoadEditor.Location = New System.Drawing.Point(128, 152)
        Me.LoadEditor.Name = "LoadEditor"
        Me.LoadEditor.Size = New System.Drawing.Size(24, 20)
        Me.LoadEditor.TabIndex = 10
        Me.LoadEditor.Text = "0"
        Me.LoadEditor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RemoveActivity
        '
        Me.RemoveActivity.AutoSize = True
        Me.RemoveActivity.Location = New System.Drawing.Point(40, 96)
        Me.RemoveActivity.Name = "RemoveActivity"
        Me.RemoveActivity.Size = New System.Drawing.Size(46, 13)
        Me.RemoveActivity.TabIndex = 4
        Me.RemoveActivity.Text = "Pick Pnt"
        '
        'ExitCommand
        '
        Me.ExitCommand.AutoSize = True
        Me.ExitCommand.Location = New System.Drawing.Point(40, 48)
        Me.ExitCommand.Name = "ExitCommand"
        Me.ExitCommand.Size = New System.Drawing.Size(56, 13)
        Me.ExitCommand.TabIndex = 2
        Me.ExitCommand.Text = "Zoom Win"
        '
        'ToggleAssistant
        '
        Me.ToggleAssistant.Controls.Add(Me.DeployBuilder)
        Me.ToggleAssistant.Controls.Add(Me.ReduceLine)
        Me.ToggleAssistant.Controls.Add(Me.ListPackage)
        Me.ToggleAssistant.Controls.Add(Me.UnregisterMenuItem)
        Me.ToggleAssistant.Controls.Add(Me.CopyOutline)
        Me.ToggleAssistant.Controls.Add(Me.RebuildFunction)
        Me.ToggleAssistant.Controls.Add(Me.UnregisterWindow)
        Me.ToggleAssistant.Controls.Add(Me.ChangeControl)
        Me.ToggleAssistant.Controls.Add(Me.RebuildPackage)
        Me.ToggleAssistant.Controls.Add(Me.ExitFile)
        Me.ToggleAssistant.Controls.Add(Me.FindConfig)
        Me.ToggleAssistant.Controls.Add(Me.SearchImage)
        Me.ToggleAssistant.Controls.Add(Me.CleanMenuItem)
        Me.ToggleAssistant.Controls.Add(Me.JoinAspect)
        Me.ToggleAssistant.Controls.Add(Me.InsertClient)
        Me.ToggleAssistant.Controls.Add(Me.CloseWindow)
        Me.ToggleAssistant.Controls.Add(Me.DisableMenuItem)
        Me.ToggleAssistant.Controls.Add(Me.UnregisterImage)
        Me.ToggleAssistant.Enabled = False
        Me.ToggleAssistant.Location = New System.Drawing.Point(8, 8)
        Me.ToggleAssistant.Name = "ToggleAssistant"
        Me.ToggleAssistant.Size = New System.Drawing.Size(264, 208)
        Me.ToggleAssistant.TabIndex = 0
        Me.ToggleAssistant.TabStop = False
        Me.ToggleAssistant.Text = "Coordinates"
        '
        'DeployBuilder
        '
        Me.DeployBuilder.Location = New System.Drawing.Point(128, 160)
        Me.DeployBuilder.Name = "DeployBuilder"
        Me.DeployBuilder.Size = New System.Drawing.Size(24, 20)
        Me.DeployBuilder.TabIndex = 11
        Me.DeployBuilder.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ReduceLine
        '
        Me.ReduceLine.AutoSize = True
        Me.ReduceLine.Location = New System.Drawing.Point(40, 155)
        Me.ReduceLine.Name = "ReduceLine"
        Me.ReduceLine.Size = New System.Drawing.Size(30, 13)
        Me.ReduceLine.TabIndex = 4
        Me.ReduceLine.Text = "DIST"
        '
        'ListPackage
        '
        Me.ListPackage.FormattingEnabled = True
        Me.ListPackage.Location = New System.Drawing.Point(100, 20)
        Me.ListPackage.Name = "ListPackage"
        Me.ListPackage.Size = New System.Drawing.Size(150, 21)
        Me.ListPackage.TabIndex = 19
        '
        'UnregisterMenuItem
        '
        Me.UnregisterMenuItem.AutoSize = True
        Me.UnregisterMenuItem.Location = New System.Drawing.Point(40, 180)
        Me.UnregisterMenuItem.Name = "UnregisterMenuItem"
        Me.UnregisterMenuItem.Size = New System.Drawing.Size(75, 13)
        Me.UnregisterMenuItem.TabIndex = 6
        Me.UnregisterMenuItem.Text = "Change Prop"
        '
        'CopyOutline
        '
        Me.CopyOutline.AutoSize = True
        Me.CopyOutline.Location = New System.Drawing.Point(40, 45)
        Me.CopyOutline.Name = "CopyOutline"
        Me.CopyOutline.Size = New System.Drawing.Size(30, 13)
        Me.CopyOutline.TabIndex = 0
        Me.CopyOutline.Text = "Quit"
        '
        'RebuildFunction
        '
        Me.RebuildFunction.AutoSize = True
        Me.RebuildFunction.Location = New System.Drawing.Point(40, 21)
        Me.RebuildFunction.Name = "RebuildFunction"
        Me.RebuildFunction.Size = New System.Drawing.Size(30, 13)
        Me.RebuildFunction.TabIndex = 2
        Me.RebuildFunction.Text = "Calc"
        '
        'UnregisterWindow
        '
        Me.UnregisterWindow.AutoSize = True
        Me.UnregisterWindow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnregisterWindow.Location = New System.Drawing.Point(40, 93)
        Me.UnregisterWindow.Name = "UnregisterWindow"
        Me.UnregisterWindow.Size = New System.Drawing.Size(74, 13)
        Me.UnregisterWindow.TabIndex = 0
        Me.UnregisterWindow.Text = "G-V Division"
        '
        'ChangeControl
        '
        Me.ChangeControl.AutoSize = True
        Me.ChangeControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChangeControl.Location = New System.Drawing.Point(40, 69)
        Me.ChangeControl.Name = "ChangeControl"
        Me.ChangeControl.Size = New System.Drawing.Size(74, 13)
        Me.ChangeControl.TabIndex = 2
        Me.ChangeControl.Text = "G-V Division"
        '
        'RebuildPackage
        '
        Me.RebuildPackage.AutoSize = True
        Me.RebuildPackage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RebuildPackage.Location = New System.Drawing.Point(40, 141)
        Me.RebuildPackage.Name = "RebuildPackage"
        Me.RebuildPackage.Size = New System.Drawing.Size(30, 13)
        Me.RebuildPackage.TabIndex = 3
        Me.RebuildPackage.Text = "Blink"
        '
        'ExitFile
        '
        Me.ExitFile.AutoSize = True
        Me.ExitFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitFile.Location = New System.Drawing.Point(40, 117)
        Me.ExitFile.Name = "ExitFile"
        Me.ExitFile.Size = New System.Drawing.Size(56, 13)
        Me.ExitFile.TabIndex = 1
        Me.ExitFile.Text = "Blink"
        '
        'FindConfig
        '
        Me.FindConfig.AutoSize = True
        Me.FindConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FindConfig.Location = New System.Drawing.Point(40, 189)
        Me.FindConfig.Name = "FindConfig"
        Me.FindConfig.Size = New System.Drawing.Size(58, 13)
        Me.FindConfig.TabIndex = 7
        Me.FindConfig.Text = "Measure->"
        '
        'SearchImage
        '
        Me.SearchImage.AutoSize = True
        Me.SearchImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchImage.Location = New System.Drawing.Point(40, 165)
        Me.SearchImage.Name = "SearchImage"
        Me.SearchImage.Size = New System.Drawing.Size(79, 13)
        Me.SearchImage.TabIndex = 5
        Me.SearchImage.Text = "Measure->"
        '
        'CleanMenuItem
        '
        Me.CleanMenuItem.Location = New System.Drawing.Point(128, 184)
        Me.CleanMenuItem.Name = "CleanMenuItem"
        Me.CleanMenuItem.Size = New System.Drawing.Size(24, 20)
        Me.CleanMenuItem.TabIndex = 14
        Me.CleanMenuItem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'JoinAspect
        '
        Me.JoinAspect.Location = New System.Drawing.Point(128, 160)
        Me.JoinAspect.Name = "JoinAspect"
        Me.JoinAspect.Size = New System.Drawing.Size(24, 20)
        Me.JoinAspect.TabIndex = 13
        Me.JoinAspect.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InsertClient
        '
        Me.InsertClient.Location = New System.Drawing.Point(128, 136)
        Me.InsertClient.Name = "InsertClient"
        Me.InsertClient.Size = New System.Drawing.Size(24, 20)
        Me.InsertClient.TabIndex = 12
        Me.InsertClient.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CloseWindow
        '
        Me.CloseWindow.Location = New System.Drawing.Point(128, 112)
        Me.CloseWindow.Name = "CloseWindow"
        Me.CloseWindow.Size = New System.Drawing.Size(24, 20)
        Me.CloseWindow.TabIndex = 11
        Me.CloseWindow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DisableMenuItem
        '
        Me.DisableMenuItem.Location = New System.Drawing.Point(128, 87)
        Me.DisableMenuItem.Name = "DisableMenuItem"
        Me.DisableMenuItem.Size = New System.Drawing.Size(24, 20)
        Me.DisableMenuItem.TabIndex = 10
        Me.DisableMenuItem.Text = "0"
        Me.DisableMenuItem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UnregisterImage
        '
        Me.UnregisterImage.Location = New System.Drawing.Point(128, 63)
        Me.UnregisterImage.Name = "UnregisterImage"
        Me.UnregisterImage.Size = New System.Drawing.Size(24, 20)
        Me.UnregisterImage.TabIndex = 9
        Me.UnregisterImage.Text = "0"
        Me.UnregisterImage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DisposeEmulator
        '
        Me.DisposeEmulator.AutoSize = True
        Me.DisposeEmulator.Location = New System.Drawing.Point(40, 120)
        Me.DisposeEmulator.Name = "DisposeEmulator"
        Me.DisposeEmulator.Size = New System.Drawing.Size(44, 13)
        Me.DisposeEmulator.TabIndex = 1
        Me.DisposeEmulator.Text = "REDLINE"
        '
        'UnregisterEmulator
        '
        Me.UnregisterEmulator.Location = New System.Drawing.Point(40, 144)
        Me.UnregisterEmulator.Name = "UnregisterEmulator"
        Me.UnregisterEmulator.Size = New System.Drawing.Size(56, 13)
        Me.UnregisterEmulator.TabIndex = 3
        '
        'PublishStore
        '
        Me.PublishStore.AutoSize = True
        Me.PublishStore.Location = New System.Drawing.Point(40, 168)
        Me.PublishStore.Name = "PublishStore"
        Me.PublishStore.Size = New System.Drawing.Size(53, 13)
        Me.PublishStore.TabIndex = 8
        Me.PublishStore.Text = "Text File"
        '
        'ShowView
        '
        Me.ShowView.Enabled = False
        Me.ShowView.Location = New System.Drawing.Point(8, 460)
        Me.ShowView.Name = "ShowView"
        Me.ShowView.Size = New System.Drawing.Size(100, 20)
        Me.ShowView.TabIndex = 16
        '
        'CloseOptions
        '
        Me.CloseOptions.AutoSize = True
        Me.CloseOptions.Checked = True
        Me.CloseOptions.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CloseOptions.Location = New System.Drawing.Point(128, 176)
        Me.CloseOptions.Name = "CloseOptions"
        Me.CloseOptions.Size = New System.Drawing.Size(15, 14)
        Me.CloseOptions.TabIndex = 0
        Me.CloseOptions.Text = "Auto"
        Me.CloseOptions.UseVisualStyleBackColor = True
        '
        'ListBitmap
        '
        Me.ListBitmap.AutoSize = True
        Me.ListBitmap.Location = New System.Drawing.Point(128, 152)
        Me.ListBitmap.Name = "ListBitmap"
        Me.ListBitmap.Size = New System.Drawing.Size(15, 14)
        Me.ListBitmap.TabIndex = 1
        Me.ListBitmap.Text = "New"
        Me.ListBitmap.UseVisualStyleBackColor = True
        '
        'DeployForm
        '
        Me.DeployForm.AutoSize = True
        Me.DeployForm.Checked = True
        Me.DeployForm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DeployForm.Location = New System.Drawing.Point(128, 128)
        Me.DeployForm.Name = "DeployForm"
        Me.DeployForm.Size = New System.Drawing.Size(15, 14)
        Me.DeployForm.TabIndex = 2
        Me.DeployForm.Text = "Line"
        Me.DeployForm.UseVisualStyleBackColor = True
        '
        'ReplaceOptions
        '
        Me.ReplaceOptions.Controls.Add(Me.ExtractActivator)
        Me.ReplaceOptions.Controls.Add(Me.Unregister)
        Me.ReplaceOptions.Controls.Add(Me.SelectStore)
        Me.ReplaceOptions.Controls.Add(Me.ListStream)
        Me.ReplaceOptions.Location = New System.Drawing.Point(8, 8)
        Me.ReplaceOptions.Name = "ReplaceOptions"
        Me.ReplaceOptions.Size = New System.Drawing.Size(264, 144)
        Me.ReplaceOptions.TabIndex = 2
        Me.ReplaceOptions.TabStop = False
        Me.ReplaceOptions.Text = "Report"
        '
        'ExtractActivator
        '
        Me.ExtractActivator.Location = New System.Drawing.Point(40, 24)
        Me.ExtractActivator.Name = "ExtractActivator"
        Me.ExtractActivator.Size = New System.Drawing.Size(62, 13)
        Me.ExtractActivator.TabIndex = 0
        '
        'Unregister
        '
        Me.Unregister.AutoSize = True
        Me.Unregister.Location = New System.Drawing.Point(40, 48)
        Me.Unregister.Name = "Unregister"
        Me.Unregister.Size = New System.Drawing.Size(36, 13)
        Me.Unregister.TabIndex = 2
        Me.Unregister.Text = "Create"
        '
        'SelectStore
        '
        Me.SelectStore.AutoSize = True
        Me.SelectStore.Location = New System.Drawing.Point(40, 104)
        Me.SelectStore.Name = "SelectStore"
        Me.SelectStore.Size = New System.Drawing.Size(53, 13)
        Me.SelectStore.TabIndex = 5
        Me.SelectStore.Text = "Zoom Ext"
        '
        'ListStream
        '
        Me.ListStream.AutoSize = True
        Me.ListStream.Location = New System.Drawing.Point(40, 64)
        Me.ListStream.Name = "ListStream"
        Me.ListStream.Size = New System.Drawing.Size(75, 13)
        Me.ListStream.TabIndex = 3
        Me.ListStream.Text = "CANCEL ESC"
        '
        'DisableProject
        '
        Me.DisableProject.Location = New System.Drawing.Point(8, 16)
        Me.DisableProject.Name = "DisableProject"
        Me.DisableProject.Size = New System.Drawing.Size(24, 16)
        Me.DisableProject.TabIndex = 0
        Me.DisableProject.Text = "A"
        Me.DisableProject.UseVisualStyleBackColor = True
        '
        'IncreasePartition
        '
        Me.IncreasePartition.Location = New System.Drawing.Point(8, 96)
        Me.IncreasePartition.Name = "IncreasePartition"
        Me.IncreasePartition.Size = New System.Drawing.Size(24, 16)
        Me.IncreasePartition.TabIndex = 4
        Me.IncreasePartition.Text = "RunRUM"
        Me.IncreasePartition.UseVisualStyleBackColor = True
        '
        'ClosePage
        '
        Me.ClosePage.Enabled = False
        Me.ClosePage.Location = New System.Drawing.Point(40, 213)
        Me.ClosePage.Name = "ClosePage"
        Me.ClosePage.Size = New System.Drawing.Size(29, 13)
        Me.ClosePage.TabIndex = 2
        '
        'ClearDeployment
        '
        Me.ClearDeployment.AutoSize = True
        Me.ClearDeployment.Enabled = False
        Me.ClearDeployment.Location = New System.Drawing.Point(40, 237)
        Me.ClearDeployment.Name = "ClearDeployment"
        Me.ClearDeployment.Size = New System.Drawing.Size(27, 13)
        Me.ClearDeployment.TabIndex = 6
        Me.ClearDeployment.Text = "_ID"
        '
        'DisableMemory
        '
        Me.DisableMemory.Enabled = False
        Me.DisableMemory.Location = New System.Drawing.Point(40, 261)
        Me.DisableMemory.Name = "DisableMemory"
        Me.DisableMemory.Size = New System.Drawing.Size(61, 13)
        Me.DisableMemory.TabIndex = 7
        '
        'UpdatePlugin
        '
        Me.UpdatePlugin.AutoSize = True
        Me.UpdatePlugin.Enabled = False
        Me.UpdatePlugin.Location = New System.Drawing.Point(40, 285)
        Me.UpdatePlugin.Name = "UpdatePlugin"
        Me.UpdatePlugin.Size = New System.Drawing.Size(30, 13)
        Me.UpdatePlugin.TabIndex = 11
        Me.UpdatePlugin.Text = "Pick Pnt"
        '
        'FindClient
        '
        Me.FindClient.Enabled = False
        Me.FindClient.Location = New System.Drawing.Point(40, 309)
        Me.FindClient.Name = "FindClient"
        Me.FindClient.Size = New System.Drawing.Size(59, 13)
        Me.FindClient.TabIndex = 15
        Me.FindClient.Text = "Zoom Ext"
        '
        'ResolveStub
        '
        Me.ResolveStub.AutoSize = True
        Me.ResolveStub.Enabled = False
        Me.ResolveStub.Location = New System.Drawing.Point(40, 333)
        Me.ResolveStub.Name = "ResolveStub"
        Me.ResolveStub.Size = New System.Drawing.Size(53, 13)
        Me.ResolveStub.TabIndex = 10
        Me.ResolveStub.Text = "Zoom Win"
        '
        'CheckTemplate
        '
        Me.CheckTemplate.Enabled = False
        Me.CheckTemplate.Location = New System.Drawing.Point(40, 357)
        Me.CheckTemplate.Name = "CheckTemplate"
        Me.CheckTemplate.Size = New System.Drawing.Size(38, 13)
        Me.CheckTemplate.TabIndex = 9
        '
        'AllocateDialog
        '
        Me.AllocateDialog.AutoSize = True
        Me.AllocateDialog.Enabled = False
        Me.AllocateDialog.Location = New System.Drawing.Point(40, 381)
        Me.AllocateDialog.Name = "AllocateDialog"
        Me.AllocateDialog.Size = New System.Drawing.Size(62, 13)
        Me.AllocateDialog.TabIndex = 8
        Me.AllocateDialog.Text = "Quit"
        '
        'ViewNode
        '
        Me.ViewNode.Enabled = False
        Me.ViewNode.Location = New System.Drawing.Point(40, 405)
        Me.ViewNode.Name = "ViewNode"
        Me.ViewNode.Size = New System.Drawing.Size(30, 13)
        Me.ViewNode.TabIndex = 12
        '
        'ConnectStream
        '
        Me.ConnectStream.AutoSize = True
        Me.ConnectStream.Enabled = False
        Me.ConnectStream.Location = New System.Drawing.Point(40, 429)
        Me.ConnectStream.Name = "ConnectStream"
        Me.ConnectStream.Size = New System.Drawing.Size(53, 13)
        Me.ConnectStream.TabIndex = 3
        Me.ConnectStream.Text = "Calc"
        '
        'TemplateResolver
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(436, 256)
        Me.Controls.Add(Me.ToggleAssistant)
        Me.Controls.Add(Me.ClosePage)
        Me.Controls.Add(Me.IncreasePartition)
        Me.Controls.Add(Me.ClearDeployment)
        Me.Controls.Add(Me.DisableProject)
        Me.Controls.Add(Me.DisableMemory)
        Me.Controls.Add(Me.ReplaceOptions)
        Me.Controls.Add(Me.UpdatePlugin)
        Me.Controls.Add(Me.DeployForm)
        Me.Controls.Add(Me.FindClient)
        Me.Controls.Add(Me.ListBitmap)
        Me.Controls.Add(Me.ResolveStub)
        Me.Controls.Add(Me.CloseOptions)
        Me.Controls.Add(Me.CheckTemplate)
        Me.Controls.Add(Me.ShowView)
        Me.Controls.Add(Me.AllocateDialog)
        Me.Controls.Add(Me.PublishStore)
        Me.Controls.Add(Me.ViewNode)
        Me.Controls.Add(Me.UnregisterEmulator)
        Me.Controls.Add(Me.ConnectStream)
        Me.Controls.Add(Me.DisposeEmulator)
        Me.Controls.Add(Me.NavigateReference)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TemplateResolver"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Structure List"
        Me.NavigateReference.ResumeLayout(False)
        Me.PublishBuilder.ResumeLayout(False)
        Me.ReduceSelection.ResumeLayout(False)
        Me.ReduceSelection.PerformLayout()
        Me.ToggleAssistant.ResumeLayout(False)
        Me.ToggleAssistant.PerformLayout()
        Me.ReplaceOptions.ResumeLayout(False)
        Me.ReplaceOptions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NavigateReference As System.Windows.Forms.TabControl
    Friend WithEvents PublishBuilder As System.Windows.Forms.TabPage
    Friend WithEvents ReduceSelection As System.Windows.Forms.GroupBox
    Friend WithEvents OrderFile As System.Windows.Forms.Label
    Friend WithEvents LoadNetwork As System.Windows.Forms.Label
    Friend WithEvents DeployMemory As System.Windows.Forms.TextBox
    Friend WithEvents LoadEditor As System.Windows.Forms.TextBox
    Friend WithEvents RemoveActivity As System.Windows.Forms.Label
    Friend WithEvents ExitCommand As System.Windows.Forms.Label
    Friend WithEvents CopyResource As System.Windows.Forms.Button
    Friend WithEvents DisposeEmulator As System.Windows.Forms.Label
    Friend WithEvents UnregisterEmulator As System.Windows.Forms.Label
    Friend WithEvents PublishStore As System.Windows.Forms.Label
    Friend WithEvents ShowView As System.Windows.Forms.TextBox
    Friend WithEvents CloseOptions As System.Windows.Forms.CheckBox
    Friend WithEvents ListBitmap As System.Windows.Forms.CheckBox
    Friend WithEvents DeployForm As System.Windows.Forms.CheckBox
    Friend WithEvents ReplaceOptions As System.Windows.Forms.GroupBox
    Friend WithEvents SelectStore As System.Windows.Forms.Label
    Friend WithEvents ListStream As System.Windows.Forms.Label
    Friend WithEvents ExtractActivator As System.Windows.Forms.Label
    Friend WithEvents Unregister As System.Windows.Forms.Label
    Friend WithEvents DisableProject As System.Windows.Forms.Button
    Friend WithEvents IncreasePartition As System.Windows.Forms.Button
    Friend WithEvents ToggleAssistant As System.Windows.Forms.GroupBox
    Friend WithEvents CleanMenuItem As System.Windows.Forms.TextBox
    Friend WithEvents JoinAspect As System.Windows.Forms.TextBox
    Friend WithEvents InsertClient As System.Windows.Forms.TextBox
    Friend WithEvents CloseWindow As System.Windows.Forms.TextBox
    Friend WithEvents DisableMenuItem As System.Windows.Forms.TextBox
    Friend WithEvents UnregisterImage As System.Windows.Forms.TextBox
    Friend WithEvents FindConfig As System.Windows.Forms.Label
    Friend WithEvents SearchImage As System.Windows.Forms.Label
    Friend WithEvents RebuildPackage As System.Windows.Forms.Label
    Friend WithEvents ExitFile As System.Windows.Forms.Label
    Friend WithEvents UnregisterWindow As System.Windows.Forms.Label
    Friend WithEvents ChangeControl As System.Windows.Forms.Label
    Friend WithEvents CopyOutline As System.Windows.Forms.Label
    Friend WithEvents RebuildFunction As System.Windows.Forms.Label
    Friend WithEvents UnregisterMenuItem As System.Windows.Forms.Label
    Friend WithEvents ListPackage As System.Windows.Forms.ComboBox
    Friend WithEvents ReduceLine As System.Windows.Forms.Label
    Friend WithEvents DeployBuilder As System.Windows.Forms.TextBox
    Friend WithEvents ClosePage As System.Windows.Forms.Label
    Friend WithEvents ClearDeployment As System.Windows.Forms.Label
    Friend WithEvents DisableMemory As System.Windows.Forms.Label
    Friend WithEvents UpdatePlugin As System.Windows.Forms.Label
    Friend WithEvents FindClient As System.Windows.Forms.Label
    Friend WithEvents ResolveStub As System.Windows.Forms.Label
    Friend WithEvents CheckTemplate As System.Windows.Forms.Label
    Friend WithEvents AllocateDialog As System.Windows.Forms.Label
    Friend WithEvents ViewNode As System.Windows.Forms.Label
    Friend WithEvents ConnectStream As System.Windows.Forms.Label
End Class
