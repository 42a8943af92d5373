' frmParameter's constructor and layout: creates the controls that its two designer halves declare, groups each container with the controls declared after it, and wires the load routine.
Namespace DaldaTor
    Partial Public Class frmParameter

        Public Sub New()
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Me.BatchBuildCommand = New System.Windows.Forms.TabControl With {.Name = "BatchBuildCommand"}
            Me.UncheckAspect = New System.Windows.Forms.TabPage With {.Name = "UncheckAspect"}
            Me.ChangeMethod = New System.Windows.Forms.TabPage With {.Name = "ChangeMethod"}
            Me.ExitDialog = New System.Windows.Forms.TabPage With {.Name = "ExitDialog"}
            Me.BatchBuildForm = New System.Windows.Forms.TabPage With {.Name = "BatchBuildForm"}
            Me.DisableAspect = New System.Windows.Forms.TabPage With {.Name = "DisableAspect"}
            Me.FreeSymbol = New System.Windows.Forms.GroupBox With {.Name = "FreeSymbol"}
            Me.SelectPackage = New System.Windows.Forms.Label With {.Name = "SelectPackage"}
            Me.FindActivator = New System.Windows.Forms.ComboBox With {.Name = "FindActivator"}
            Me.OrderFunction = New System.Windows.Forms.Label With {.Name = "OrderFunction"}
            Me.ConnectPackage = New System.Windows.Forms.CheckBox With {.Name = "ConnectPackage"}
            Me.PublishEditor = New System.Windows.Forms.TextBox With {.Name = "PublishEditor"}
            Me.NavigateDeployment = New System.Windows.Forms.TextBox With {.Name = "NavigateDeployment"}
            Me.BatchBuildStub = New System.Windows.Forms.Label With {.Name = "BatchBuildStub"}
            Me.QuoteProject = New System.Windows.Forms.TextBox With {.Name = "QuoteProject"}
            Me.BatchBuildActivity = New System.Windows.Forms.Label With {.Name = "BatchBuildActivity"}
            Me.ExtractBookmark = New System.Windows.Forms.CheckBox With {.Name = "ExtractBookmark"}
            Me.CloseImage = New System.Windows.Forms.ComboBox With {.Name = "CloseImage"}
            Me.SaveNetwork = New System.Windows.Forms.Label With {.Name = "SaveNetwork"}
            Me.ToggleEmulator = New System.Windows.Forms.CheckBox With {.Name = "ToggleEmulator"}
            Me.CleanView = New System.Windows.Forms.ComboBox With {.Name = "CleanView"}
            Me.ClonePage = New System.Windows.Forms.Label With {.Name = "ClonePage"}
            Me.CleanComponent = New System.Windows.Forms.Label With {.Name = "CleanComponent"}
            Me.PrintAspect = New System.Windows.Forms.ComboBox With {.Name = "PrintAspect"}
            Me.CleanSymbol = New System.Windows.Forms.Label With {.Name = "CleanSymbol"}
            Me.DeployLine = New System.Windows.Forms.ComboBox With {.Name = "DeployLine"}
            Me.ListBuilder = New System.Windows.Forms.ComboBox With {.Name = "ListBuilder"}
            Me.PrintPartition = New System.Windows.Forms.Label With {.Name = "PrintPartition"}
            Me.SearchCommand = New System.Windows.Forms.GroupBox With {.Name = "SearchCommand"}
            Me.LoadDrive = New System.Windows.Forms.ComboBox With {.Name = "LoadDrive"}
            Me.GenerateClient = New System.Windows.Forms.Label With {.Name = "GenerateClient"}
            Me.FormatSelection = New System.Windows.Forms.ComboBox With {.Name = "FormatSelection"}
            Me.EnableAssembly = New System.Windows.Forms.Label With {.Name = "EnableAssembly"}
            Me.BuildPage = New System.Windows.Forms.ComboBox With {.Name = "BuildPage"}
            Me.HideAssistant = New System.Windows.Forms.Label With {.Name = "HideAssistant"}
            Me.DisposeForm = New System.Windows.Forms.TextBox With {.Name = "DisposeForm"}
            Me.CopyXmlFile = New System.Windows.Forms.Label With {.Name = "CopyXmlFile"}
            Me.ClearContext = New System.Windows.Forms.TextBox With {.Name = "ClearContext"}
            Me.ConnectTreeNode = New System.Windows.Forms.Label With {.Name = "ConnectTreeNode"}
            Me.ToggleDialog = New System.Windows.Forms.TextBox With {.Name = "ToggleDialog"}
            Me.FreeAspect = New System.Windows.Forms.Label With {.Name = "FreeAspect"}
            Me.RegisterOutline = New System.Windows.Forms.ComboBox With {.Name = "RegisterOutline"}
            Me.NavigateSelection = New System.Windows.Forms.Label With {.Name = "NavigateSelection"}
            Me.SplitGroup = New System.Windows.Forms.GroupBox With {.Name = "SplitGroup"}
            Me.PrintAssistant = New System.Windows.Forms.ComboBox With {.Name = "PrintAssistant"}
            Me.ChangeProject = New System.Windows.Forms.Label With {.Name = "ChangeProject"}
            Me.SplitAspect = New System.Windows.Forms.Label With {.Name = "SplitAspect"}
            Me.CheckPath = New System.Windows.Forms.ComboBox With {.Name = "CheckPath"}
            Me.DisableTreeNode = New System.Windows.Forms.Label With {.Name = "DisableTreeNode"}
            Me.LoadPath = New System.Windows.Forms.TextBox With {.Name = "LoadPath"}
            Me.ClearDomain = New System.Windows.Forms.CheckBox With {.Name = "ClearDomain"}
            Me.AttachFunction = New System.Windows.Forms.GroupBox With {.Name = "AttachFunction"}
            Me.Publish = New System.Windows.Forms.Label With {.Name = "Publish"}
            Me.ListPartition = New System.Windows.Forms.ComboBox With {.Name = "ListPartition"}
            Me.SortRegistry = New System.Windows.Forms.ComboBox With {.Name = "SortRegistry"}
            Me.UpdateBookmark = New System.Windows.Forms.Label With {.Name = "UpdateBookmark"}
            Me.FormatStub = New System.Windows.Forms.ComboBox With {.Name = "FormatStub"}
            Me.Print = New System.Windows.Forms.Label With {.Name = "Print"}
            Me.ResolveStub = New System.Windows.Forms.ComboBox With {.Name = "ResolveStub"}
            Me.RegisterConnection = New System.Windows.Forms.Label With {.Name = "RegisterConnection"}
            Me.ChangeProcess = New System.Windows.Forms.GroupBox With {.Name = "ChangeProcess"}
            Me.JoinImage = New System.Windows.Forms.TextBox With {.Name = "JoinImage"}
            Me.UpdateSelection = New System.Windows.Forms.Label With {.Name = "UpdateSelection"}
            Me.BatchBuildDevice = New System.Windows.Forms.TextBox With {.Name = "BatchBuildDevice"}
            Me.HideContext = New System.Windows.Forms.Label With {.Name = "HideContext"}
            Me.SearchXmlFile = New System.Windows.Forms.Label With {.Name = "SearchXmlFile"}
            Me.UpdatePath = New System.Windows.Forms.CheckBox With {.Name = "UpdatePath"}
            Me.ConnectPane = New System.Windows.Forms.GroupBox With {.Name = "ConnectPane"}
            Me.CloneFile = New System.Windows.Forms.RadioButton With {.Name = "CloneFile"}
            Me.ExitToolbar = New System.Windows.Forms.RadioButton With {.Name = "ExitToolbar"}
            Me.AllocateNetwork = New System.Windows.Forms.CheckBox With {.Name = "AllocateNetwork"}
            Me.CleanStream = New System.Windows.Forms.ComboBox With {.Name = "CleanStream"}
            Me.SortDirectory = New System.Windows.Forms.Label With {.Name = "SortDirectory"}
            Me.PublishAspect = New System.Windows.Forms.GroupBox With {.Name = "PublishAspect"}
            Me.CleanProject = New System.Windows.Forms.ComboBox With {.Name = "CleanProject"}
            Me.FormatReference = New System.Windows.Forms.Label With {.Name = "FormatReference"}
            Me.AllocateMenuItem = New System.Windows.Forms.ComboBox With {.Name = "AllocateMenuItem"}
            Me.SaveStub = New System.Windows.Forms.Label With {.Name = "SaveStub"}
            Me.ViewDialog = New System.Windows.Forms.TextBox With {.Name = "ViewDialog"}
            Me.JoinFile = New System.Windows.Forms.Label With {.Name = "JoinFile"}
            Me.DisposeMemory = New System.Windows.Forms.TextBox With {.Name = "DisposeMemory"}
            Me.TogglePackage = New System.Windows.Forms.TextBox With {.Name = "TogglePackage"}
            Me.FindStream = New System.Windows.Forms.Label With {.Name = "FindStream"}
            Me.AddProject = New System.Windows.Forms.Label With {.Name = "AddProject"}
            Me.RegisterBookmark = New System.Windows.Forms.CheckBox With {.Name = "RegisterBookmark"}
            Me.FindCommand = New System.Windows.Forms.CheckBox With {.Name = "FindCommand"}
            Me.UncheckActivator = New System.Windows.Forms.GroupBox With {.Name = "UncheckActivator"}
            Me.CheckMemory = New System.Windows.Forms.TextBox With {.Name = "CheckMemory"}
            Me.AddBuilder = New System.Windows.Forms.ComboBox With {.Name = "AddBuilder"}
            Me.ReplaceEditor = New System.Windows.Forms.ComboBox With {.Name = "ReplaceEditor"}
            Me.PrintPane = New System.Windows.Forms.Label With {.Name = "PrintPane"}
            Me.UnregisterAspect = New System.Windows.Forms.Label With {.Name = "UnregisterAspect"}
            Me.DisableMenu = New System.Windows.Forms.Label With {.Name = "DisableMenu"}
            Me.DisableProject = New System.Windows.Forms.CheckBox With {.Name = "DisableProject"}
            Me.ReplaceAssistant = New System.Windows.Forms.CheckBox With {.Name = "ReplaceAssistant"}
            Me.OpenSymbol = New System.Windows.Forms.CheckBox With {.Name = "OpenSymbol"}
            Me.CopyMemory = New System.Windows.Forms.GroupBox With {.Name = "CopyMemory"}
            Me.DisposeSolution = New System.Windows.Forms.CheckBox With {.Name = "DisposeSolution"}
            Me.ResolveDeployment = New System.Windows.Forms.TextBox With {.Name = "ResolveDeployment"}
            Me.ClearResource = New System.Windows.Forms.Label With {.Name = "ClearResource"}
            Me.EditStore = New System.Windows.Forms.ComboBox With {.Name = "EditStore"}
            Me.GenerateToolbar = New System.Windows.Forms.Label With {.Name = "GenerateToolbar"}
            Me.RebuildVector = New System.Windows.Forms.RadioButton With {.Name = "RebuildVector"}
            Me.UnregisterConnection = New System.Windows.Forms.RadioButton With {.Name = "UnregisterConnection"}
            Me.RebuildToolbox = New System.Windows.Forms.GroupBox With {.Name = "RebuildToolbox"}
            Me.SaveResource = New System.Windows.Forms.CheckBox With {.Name = "SaveResource"}
            Me.LoadToolbox = New System.Windows.Forms.TextBox With {.Name = "LoadToolbox"}
            Me.InsertGroup = New System.Windows.Forms.Label With {.Name = "InsertGroup"}
            Me.ReduceToolbar = New System.Windows.Forms.Label With {.Name = "ReduceToolbar"}
            Me.NavigateTreeNode = New System.Windows.Forms.ComboBox With {.Name = "NavigateTreeNode"}
            Me.DetachProject = New System.Windows.Forms.GroupBox With {.Name = "DetachProject"}
            Me.PrintServer = New System.Windows.Forms.Label With {.Name = "PrintServer"}
            Me.DisconnectDeployment = New System.Windows.Forms.ComboBox With {.Name = "DisconnectDeployment"}
            Me.CleanPage = New System.Windows.Forms.ComboBox With {.Name = "CleanPage"}
            Me.EditPackage = New System.Windows.Forms.Label With {.Name = "EditPackage"}
            Me.DeployActivator = New System.Windows.Forms.Button With {.Name = "DeployActivator"}
            Me.BatchBuildMethod = New System.Windows.Forms.Button With {.Name = "BatchBuildMethod"}
            Me.RebuildPane = New System.Windows.Forms.Label With {.Name = "RebuildPane"}
            Me.IncreaseNetwork = New System.Windows.Forms.ComboBox With {.Name = "IncreaseNetwork"}
            Me.UnregisterDevice = New System.Windows.Forms.Label With {.Name = "UnregisterDevice"}
            Me.RemoveSelection = New System.Windows.Forms.ComboBox With {.Name = "RemoveSelection"}
            Me.BuildDialog = New System.Windows.Forms.ComboBox With {.Name = "BuildDialog"}
            Me.ReduceDevice = New System.Windows.Forms.Label With {.Name = "ReduceDevice"}
            Me.CopyAssistant = New System.Windows.Forms.Label With {.Name = "CopyAssistant"}
            Me.QuoteMethod = New System.Windows.Forms.ComboBox With {.Name = "QuoteMethod"}
            Me.ViewActivator = New System.Windows.Forms.Label With {.Name = "ViewActivator"}
            Me.SavePciture = New System.Windows.Forms.ComboBox With {.Name = "SavePciture"}
            Me.RebuildActivity = New System.Windows.Forms.ComboBox With {.Name = "RebuildActivity"}
            Me.FreeResource = New System.Windows.Forms.Label With {.Name = "FreeResource"}
            Me.ConnectWindow = New System.Windows.Forms.Label With {.Name = "ConnectWindow"}
            Me.EnableNetwork = New System.Windows.Forms.ComboBox With {.Name = "EnableNetwork"}
            Me.DeleteEmulator = New System.Windows.Forms.GroupBox With {.Name = "DeleteEmulator"}
            Me.JoinDisk = New System.Windows.Forms.GroupBox With {.Name = "JoinDisk"}
            Me.OpenQueue = New System.Windows.Forms.RadioButton With {.Name = "OpenQueue"}
            Me.NavigatePage = New System.Windows.Forms.RadioButton With {.Name = "NavigatePage"}
            Me.IncreaseComponent = New System.Windows.Forms.RadioButton With {.Name = "IncreaseComponent"}
            Me.IncreaseBitmap = New System.Windows.Forms.RadioButton With {.Name = "IncreaseBitmap"}
            Me.ShowOptions = New System.Windows.Forms.RadioButton With {.Name = "ShowOptions"}
            Me.ExtractTemplate = New System.Windows.Forms.RadioButton With {.Name = "ExtractTemplate"}
            Me.CloneServer = New System.Windows.Forms.CheckBox With {.Name = "CloneServer"}
            Me.SavePage = New System.Windows.Forms.Panel With {.Name = "SavePage"}
            Me.ReduceDialog = New System.Windows.Forms.TextBox With {.Name = "ReduceDialog"}
            Me.DeployPackage = New System.Windows.Forms.Label With {.Name = "DeployPackage"}
            Me.PublishReference = New System.Windows.Forms.Label With {.Name = "PublishReference"}
            Me.BatchBuildClient = New System.Windows.Forms.ComboBox With {.Name = "BatchBuildClient"}
            Me.CheckTreeNode = New System.Windows.Forms.Label With {.Name = "CheckTreeNode"}
            Me.QuoteComponent = New System.Windows.Forms.ComboBox With {.Name = "QuoteComponent"}
            Me.FindConfig = New System.Windows.Forms.TextBox With {.Name = "FindConfig"}
            Me.SortActivity = New System.Windows.Forms.Label With {.Name = "SortActivity"}
            Me.SelectTreeNode = New System.Windows.Forms.GroupBox With {.Name = "SelectTreeNode"}
            Me.LoadNode = New System.Windows.Forms.CheckBox With {.Name = "LoadNode"}
            Me.SaveDeployment = New System.Windows.Forms.TextBox With {.Name = "SaveDeployment"}
            Me.CleanPath = New System.Windows.Forms.Label With {.Name = "CleanPath"}
            Me.CleanBitmap = New System.Windows.Forms.TextBox With {.Name = "CleanBitmap"}
            Me.RemoveFile = New System.Windows.Forms.Label With {.Name = "RemoveFile"}
            Me.NavigatePackage = New System.Windows.Forms.CheckBox With {.Name = "NavigatePackage"}
            Dim flow As System.Windows.Forms.FlowLayoutPanel
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.SelectPackage, Me.FindActivator, Me.OrderFunction, Me.ConnectPackage, Me.PublishEditor, Me.NavigateDeployment, Me.BatchBuildStub, Me.QuoteProject, Me.BatchBuildActivity, Me.ExtractBookmark, Me.CloseImage, Me.SaveNetwork, Me.ToggleEmulator, Me.CleanView, Me.ClonePage, Me.CleanComponent, Me.PrintAspect, Me.CleanSymbol, Me.DeployLine, Me.ListBuilder, Me.PrintPartition})
            Me.FreeSymbol.Controls.Add(flow)
            Me.FreeSymbol.Size = New System.Drawing.Size(360, 40 + 30 * 11)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.LoadDrive, Me.GenerateClient, Me.FormatSelection, Me.EnableAssembly, Me.BuildPage, Me.HideAssistant, Me.DisposeForm, Me.CopyXmlFile, Me.ClearContext, Me.ConnectTreeNode, Me.ToggleDialog, Me.FreeAspect, Me.RegisterOutline, Me.NavigateSelection})
            Me.SearchCommand.Controls.Add(flow)
            Me.SearchCommand.Size = New System.Drawing.Size(360, 40 + 30 * 7)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.PrintAssistant, Me.ChangeProject, Me.SplitAspect, Me.CheckPath, Me.DisableTreeNode, Me.LoadPath, Me.ClearDomain})
            Me.SplitGroup.Controls.Add(flow)
            Me.SplitGroup.Size = New System.Drawing.Size(360, 40 + 30 * 4)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.Publish, Me.ListPartition, Me.SortRegistry, Me.UpdateBookmark, Me.FormatStub, Me.Print, Me.ResolveStub, Me.RegisterConnection})
            Me.AttachFunction.Controls.Add(flow)
            Me.AttachFunction.Size = New System.Drawing.Size(360, 40 + 30 * 4)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.JoinImage, Me.UpdateSelection, Me.BatchBuildDevice, Me.HideContext, Me.SearchXmlFile, Me.UpdatePath})
            Me.ChangeProcess.Controls.Add(flow)
            Me.ChangeProcess.Size = New System.Drawing.Size(360, 40 + 30 * 3)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.CloneFile, Me.ExitToolbar, Me.AllocateNetwork, Me.CleanStream, Me.SortDirectory})
            Me.ConnectPane.Controls.Add(flow)
            Me.ConnectPane.Size = New System.Drawing.Size(360, 40 + 30 * 3)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.CleanProject, Me.FormatReference, Me.AllocateMenuItem, Me.SaveStub, Me.ViewDialog, Me.JoinFile, Me.DisposeMemory, Me.TogglePackage, Me.FindStream, Me.AddProject, Me.RegisterBookmark, Me.FindCommand})
            Me.PublishAspect.Controls.Add(flow)
            Me.PublishAspect.Size = New System.Drawing.Size(360, 40 + 30 * 6)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.CheckMemory, Me.AddBuilder, Me.ReplaceEditor, Me.PrintPane, Me.UnregisterAspect, Me.DisableMenu, Me.DisableProject, Me.ReplaceAssistant, Me.OpenSymbol})
            Me.UncheckActivator.Controls.Add(flow)
            Me.UncheckActivator.Size = New System.Drawing.Size(360, 40 + 30 * 5)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.DisposeSolution, Me.ResolveDeployment, Me.ClearResource, Me.EditStore, Me.GenerateToolbar, Me.RebuildVector, Me.UnregisterConnection})
            Me.CopyMemory.Controls.Add(flow)
            Me.CopyMemory.Size = New System.Drawing.Size(360, 40 + 30 * 4)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.SaveResource, Me.LoadToolbox, Me.InsertGroup, Me.ReduceToolbar, Me.NavigateTreeNode})
            Me.RebuildToolbox.Controls.Add(flow)
            Me.RebuildToolbox.Size = New System.Drawing.Size(360, 40 + 30 * 3)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.PrintServer})
            Me.DetachProject.Controls.Add(flow)
            Me.DetachProject.Size = New System.Drawing.Size(360, 40 + 30 * 1)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            Me.DeleteEmulator.Controls.Add(flow)
            Me.DeleteEmulator.Size = New System.Drawing.Size(360, 40 + 30 * 1)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.OpenQueue, Me.NavigatePage, Me.IncreaseComponent, Me.IncreaseBitmap, Me.ShowOptions, Me.ExtractTemplate, Me.CloneServer})
            Me.JoinDisk.Controls.Add(flow)
            Me.JoinDisk.Size = New System.Drawing.Size(360, 40 + 30 * 4)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.ReduceDialog, Me.DeployPackage, Me.PublishReference, Me.BatchBuildClient, Me.CheckTreeNode, Me.QuoteComponent, Me.FindConfig, Me.SortActivity})
            Me.SavePage.Controls.Add(flow)
            Me.SavePage.Size = New System.Drawing.Size(360, 40 + 30 * 4)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.LoadNode, Me.SaveDeployment, Me.CleanPath, Me.CleanBitmap, Me.RemoveFile, Me.NavigatePackage})
            Me.SelectTreeNode.Controls.Add(flow)
            Me.SelectTreeNode.Size = New System.Drawing.Size(360, 40 + 30 * 3)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.DisconnectDeployment, Me.CleanPage, Me.EditPackage, Me.RebuildPane, Me.IncreaseNetwork, Me.UnregisterDevice, Me.RemoveSelection, Me.BuildDialog, Me.ReduceDevice, Me.CopyAssistant, Me.QuoteMethod, Me.ViewActivator, Me.SavePciture, Me.RebuildActivity, Me.FreeResource, Me.ConnectWindow, Me.EnableNetwork, Me.FreeSymbol, Me.SearchCommand, Me.SplitGroup})
            Me.UncheckAspect.Controls.Add(flow)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.AttachFunction, Me.ChangeProcess, Me.ConnectPane})
            Me.ChangeMethod.Controls.Add(flow)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.PublishAspect, Me.UncheckActivator, Me.CopyMemory})
            Me.ExitDialog.Controls.Add(flow)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.RebuildToolbox, Me.DetachProject, Me.DeleteEmulator})
            Me.BatchBuildForm.Controls.Add(flow)
            flow = New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
            flow.Controls.AddRange(New System.Windows.Forms.Control() {Me.JoinDisk, Me.SavePage, Me.SelectTreeNode})
            Me.DisableAspect.Controls.Add(flow)
            Me.BatchBuildCommand.Dock = System.Windows.Forms.DockStyle.Fill
            Me.BatchBuildCommand.TabPages.AddRange(New System.Windows.Forms.TabPage() {Me.UncheckAspect, Me.ChangeMethod, Me.ExitDialog, Me.BatchBuildForm, Me.DisableAspect})
            Dim bottom As New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Bottom, .Height = 34}
            bottom.Controls.AddRange(New System.Windows.Forms.Control() {Me.DeployActivator, Me.BatchBuildMethod})
            Me.Controls.Add(Me.BatchBuildCommand)
            Me.Controls.Add(bottom)
            Me.ClientSize = New System.Drawing.Size(800, 600)
            AddHandler Me.Load, AddressOf Me.ClearVector
        End Sub
    End Class
End Namespace
