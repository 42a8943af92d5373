<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PartitionAttribute
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    CommandQueue.NavigateReference(components)
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CloseToolbox = Addin.NavigateReference()
        Me.EnableControl = Addin.NavigateReference()
        Me.OrderFile = BuilderSettings.NavigateReference()
        Me.RebuildPackage = PathDesigner.NavigateReference()
        Me.uriCache = Addin.NavigateReference()
        Me.variableToken = Addin.NavigateReference()
        Me.syncObjectHeader = Addin.NavigateReference()
        Me.ToggleStream = BookmarkAttribute.NavigateReference()
        Me.cancelToken = Addin.NavigateReference()
        Me.Order = StoreConverter.NavigateReference()
        Me.DisposeEmulator = BuilderSettings.NavigateReference()
        Me.UnregisterEmulator = StoreConverter.NavigateReference()
        Me.PublishStore = Addin.NavigateReference()
        Me.ShowView = Addin.NavigateReference()
        Me.CloseOptions = BookmarkAttribute.NavigateReference()
        Me.ListBitmap = Addin.NavigateReference()
        Me.DeployForm = StoreConverter.NavigateReference()
        Me.ReplaceOptions = Addin.NavigateReference()
        Me.SelectStore = Addin.NavigateReference()
        Me.ListStream = BuilderSettings.NavigateReference()
        Me.ExtractActivator = StoreConverter.NavigateReference()
        Me.Unregister = Addin.NavigateReference()
        Me.DisableProject = Addin.NavigateReference()
        Me.IncreasePartition = StoreConverter.NavigateReference()
        Me.ToggleAssistant = StoreConverter.NavigateReference()
        Me.CleanMenuItem = Addin.NavigateReference()
        Me.JoinAspect = StoreConverter.NavigateReference()
        Me.InsertClient = Addin.NavigateReference()
        Me.CloseWindow = PathDesigner.NavigateReference()
        Me.DisableMenuItem = PathDesigner.NavigateReference()
        Me.UnregisterImage = PathDesigner.NavigateReference()
        Me.FindConfig = Addin.NavigateReference()
        Me.SearchImage = PathDesigner.NavigateReference()
        Me.ExitFile = Addin.NavigateReference()
        Me.UnregisterWindow = PathDesigner.NavigateReference()
        Me.ReduceSelection = DatabaseToken.NavigateReference()
        Me.ChangeControl = Addin.NavigateReference()
        DialogContext.NavigateReference(Me.OrderFile)
        DialogContext.NavigateReference(Me.DisposeEmulator)
        DialogContext.NavigateReference(Me.ListStream)
        ActivatorType.NavigateReference(Me.ReduceSelection)
        DialogContext.NavigateReference(Me)
        '
        'CloseToolbox
        '
        ToolboxOptions.NavigateReference(Me.CloseToolbox, DirectorySet.NavigateReference(98984) <> 0)
        Dim controlLocation As System.Drawing.Point
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(98988), DirectorySet.NavigateReference(98992))
        GroupDesigner.NavigateReference(Me.CloseToolbox, controlLocation)
        VectorSite.NavigateReference(Me.CloseToolbox, DeviceSite.NavigateReference(22407))
        Dim controlSize As System.Drawing.Size
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(98996), DirectorySet.NavigateReference(99000))
        PaneLayout.NavigateReference(Me.CloseToolbox, controlSize)
        ConfigManager.NavigateReference(Me.CloseToolbox, DirectorySet.NavigateReference(99004))
        TextFileDesigner.NavigateReference(Me.CloseToolbox, DeviceSite.NavigateReference(22426))
        '
        'EnableControl
        '
        ToolboxOptions.NavigateReference(Me.EnableControl, DirectorySet.NavigateReference(99008) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99012), DirectorySet.NavigateReference(99016))
        GroupDesigner.NavigateReference(Me.EnableControl, controlLocation)
        VectorSite.NavigateReference(Me.EnableControl, DeviceSite.NavigateReference(22447))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99020), DirectorySet.NavigateReference(99024))
        PaneLayout.NavigateReference(Me.EnableControl, controlSize)
        ConfigManager.NavigateReference(Me.EnableControl, DirectorySet.NavigateReference(99028))
        TextFileDesigner.NavigateReference(Me.EnableControl, DeviceSite.NavigateReference(22426))
        '
        'OrderFile
        '
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.OrderFile), Me.RebuildPackage)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.OrderFile), Me.CloseToolbox)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.OrderFile), Me.EnableControl)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.OrderFile), Me.uriCache)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.OrderFile), Me.variableToken)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.OrderFile), Me.syncObjectHeader)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99032), DirectorySet.NavigateReference(99036))
        GroupDesigner.NavigateReference(Me.OrderFile, controlLocation)
        VectorSite.NavigateReference(Me.OrderFile, DeviceSite.NavigateReference(22462))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99040), DirectorySet.NavigateReference(99044))
        PaneLayout.NavigateReference(Me.OrderFile, controlSize)
        ConfigManager.NavigateReference(Me.OrderFile, DirectorySet.NavigateReference(99048))
        TextFileSerializer.NavigateReference(Me.OrderFile, DirectorySet.NavigateReference(99052) <> 0)
        DiskAttribute.NavigateReference(Me.OrderFile, DeviceSite.NavigateReference(22475))
        '
        'RebuildPackage
        '
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99056), DirectorySet.NavigateReference(99060))
        GroupDesigner.NavigateReference(Me.RebuildPackage, controlLocation)
        VectorSite.NavigateReference(Me.RebuildPackage, DeviceSite.NavigateReference(728))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99064), DirectorySet.NavigateReference(99068))
        PaneLayout.NavigateReference(Me.RebuildPackage, controlSize)
        ConfigManager.NavigateReference(Me.RebuildPackage, DirectorySet.NavigateReference(99072))
        DatabaseManager.NavigateReference(Me.RebuildPackage, DeviceSite.NavigateReference(22538))
        MemoryQueue.NavigateReference(Me.RebuildPackage, DirectorySet.NavigateReference(99076) <> 0)
        '
        'uriCache
        '
        ToolboxOptions.NavigateReference(Me.uriCache, DirectorySet.NavigateReference(99080) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99084), DirectorySet.NavigateReference(99088))
        GroupDesigner.NavigateReference(Me.uriCache, controlLocation)
        VectorSite.NavigateReference(Me.uriCache, DeviceSite.NavigateReference(22595))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99092), DirectorySet.NavigateReference(99096))
        PaneLayout.NavigateReference(Me.uriCache, controlSize)
        ConfigManager.NavigateReference(Me.uriCache, DirectorySet.NavigateReference(99100))
        TextFileDesigner.NavigateReference(Me.uriCache, DeviceSite.NavigateReference(22608))
        '
        'variableToken
        '
        ToolboxOptions.NavigateReference(Me.variableToken, DirectorySet.NavigateReference(99104) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99108), DirectorySet.NavigateReference(99112))
        GroupDesigner.NavigateReference(Me.variableToken, controlLocation)
        VectorSite.NavigateReference(Me.variableToken, DeviceSite.NavigateReference(22669))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99116), DirectorySet.NavigateReference(99120))
        PaneLayout.NavigateReference(Me.variableToken, controlSize)
        ConfigManager.NavigateReference(Me.variableToken, DirectorySet.NavigateReference(99124))
        TextFileDesigner.NavigateReference(Me.variableToken, DeviceSite.NavigateReference(22682))
        '
        'syncObjectHeader
        '
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99128), DirectorySet.NavigateReference(99132))
        GroupDesigner.NavigateReference(Me.syncObjectHeader, controlLocation)
        VectorSite.NavigateReference(Me.syncObjectHeader, DeviceSite.NavigateReference(22717))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99136), DirectorySet.NavigateReference(99140))
        PaneLayout.NavigateReference(Me.syncObjectHeader, controlSize)
        ConfigManager.NavigateReference(Me.syncObjectHeader, DirectorySet.NavigateReference(99144))
        TextFileDesigner.NavigateReference(Me.syncObjectHeader, DeviceSite.NavigateReference(22732))
        DialogScope.NavigateReference(Me.syncObjectHeader, CType(DirectorySet.NavigateReference(99148), System.Drawing.ContentAlignment))
        '
        'ToggleStream
        '
        ToolboxOptions.NavigateReference(Me.ToggleStream, DirectorySet.NavigateReference(99152) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99156), DirectorySet.NavigateReference(99160))
        GroupDesigner.NavigateReference(Me.ToggleStream, controlLocation)
        VectorSite.NavigateReference(Me.ToggleStream, DeviceSite.NavigateReference(22785))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99164), DirectorySet.NavigateReference(99168))
        PaneLayout.NavigateReference(Me.ToggleStream, controlSize)
        ConfigManager.NavigateReference(Me.ToggleStream, DirectorySet.NavigateReference(99172))
        EmulatorOptions.NavigateReference(Me.ToggleStream, DirectorySet.NavigateReference(99176) <> 0)
        WindowEditor.NavigateReference(Me.ToggleStream, DeviceSite.NavigateReference(22806))
        '
        'cancelToken
        '
        ToolboxOptions.NavigateReference(Me.cancelToken, DirectorySet.NavigateReference(99180) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99184), DirectorySet.NavigateReference(99188))
        GroupDesigner.NavigateReference(Me.cancelToken, controlLocation)
        VectorSite.NavigateReference(Me.cancelToken, DeviceSite.NavigateReference(22833))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99192), DirectorySet.NavigateReference(99196))
        PaneLayout.NavigateReference(Me.cancelToken, controlSize)
        ConfigManager.NavigateReference(Me.cancelToken, DirectorySet.NavigateReference(99200))
        TextFileDesigner.NavigateReference(Me.cancelToken, DeviceSite.NavigateReference(22848))
        '
        'Order
        '
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99204), DirectorySet.NavigateReference(99208))
        GroupDesigner.NavigateReference(Me.Order, controlLocation)
        IconStream.NavigateReference(Me.Order, DirectorySet.NavigateReference(99212) <> 0)
        VectorSite.NavigateReference(Me.Order, DeviceSite.NavigateReference(22881))
        DirectorySite.NavigateReference(Me.Order, CType(DirectorySet.NavigateReference(99216), System.Windows.Forms.ScrollBars))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99220), DirectorySet.NavigateReference(99224))
        PaneLayout.NavigateReference(Me.Order, controlSize)
        ConfigManager.NavigateReference(Me.Order, DirectorySet.NavigateReference(99228))
        '
        'DisposeEmulator
        '
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.DisposeEmulator), Me.Order)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.DisposeEmulator), Me.UnregisterEmulator)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.DisposeEmulator), Me.PublishStore)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.DisposeEmulator), Me.ShowView)
        DriveAttribute.NavigateReference(Me.DisposeEmulator, DirectorySet.NavigateReference(99232) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99236), DirectorySet.NavigateReference(99240))
        GroupDesigner.NavigateReference(Me.DisposeEmulator, controlLocation)
        VectorSite.NavigateReference(Me.DisposeEmulator, DeviceSite.NavigateReference(22910))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99244), DirectorySet.NavigateReference(99248))
        PaneLayout.NavigateReference(Me.DisposeEmulator, controlSize)
        ConfigManager.NavigateReference(Me.DisposeEmulator, DirectorySet.NavigateReference(99252))
        TextFileSerializer.NavigateReference(Me.DisposeEmulator, DirectorySet.NavigateReference(99256) <> 0)
        DiskAttribute.NavigateReference(Me.DisposeEmulator, DeviceSite.NavigateReference(22929))
        '
        'UnregisterEmulator
        '
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99260), DirectorySet.NavigateReference(99264))
        GroupDesigner.NavigateReference(Me.UnregisterEmulator, controlLocation)
        IconStream.NavigateReference(Me.UnregisterEmulator, DirectorySet.NavigateReference(99268) <> 0)
        VectorSite.NavigateReference(Me.UnregisterEmulator, DeviceSite.NavigateReference(22952))
        DirectorySite.NavigateReference(Me.UnregisterEmulator, CType(DirectorySet.NavigateReference(99272), System.Windows.Forms.ScrollBars))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99276), DirectorySet.NavigateReference(99280))
        PaneLayout.NavigateReference(Me.UnregisterEmulator, controlSize)
        ConfigManager.NavigateReference(Me.UnregisterEmulator, DirectorySet.NavigateReference(99284))
        '
        'PublishStore
        '
        ToolboxOptions.NavigateReference(Me.PublishStore, DirectorySet.NavigateReference(99288) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99292), DirectorySet.NavigateReference(99296))
        GroupDesigner.NavigateReference(Me.PublishStore, controlLocation)
        VectorSite.NavigateReference(Me.PublishStore, DeviceSite.NavigateReference(22975))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99300), DirectorySet.NavigateReference(99304))
        PaneLayout.NavigateReference(Me.PublishStore, controlSize)
        ConfigManager.NavigateReference(Me.PublishStore, DirectorySet.NavigateReference(99308))
        TextFileDesigner.NavigateReference(Me.PublishStore, DeviceSite.NavigateReference(22990))
        '
        'ShowView
        '
        ToolboxOptions.NavigateReference(Me.ShowView, DirectorySet.NavigateReference(99312) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99316), DirectorySet.NavigateReference(99320))
        GroupDesigner.NavigateReference(Me.ShowView, controlLocation)
        VectorSite.NavigateReference(Me.ShowView, DeviceSite.NavigateReference(23033))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99324), DirectorySet.NavigateReference(99328))
        PaneLayout.NavigateReference(Me.ShowView, controlSize)
        ConfigManager.NavigateReference(Me.ShowView, DirectorySet.NavigateReference(99332))
        TextFileDesigner.NavigateReference(Me.ShowView, DeviceSite.NavigateReference(23048))
        '
        'CloseOptions
        '
        ToolboxOptions.NavigateReference(Me.CloseOptions, DirectorySet.NavigateReference(99336) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99340), DirectorySet.NavigateReference(99344))
        GroupDesigner.NavigateReference(Me.CloseOptions, controlLocation)
        VectorSite.NavigateReference(Me.CloseOptions, DeviceSite.NavigateReference(23083))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99348), DirectorySet.NavigateReference(99352))
        PaneLayout.NavigateReference(Me.CloseOptions, controlSize)
        ConfigManager.NavigateReference(Me.CloseOptions, DirectorySet.NavigateReference(99356))
        EmulatorOptions.NavigateReference(Me.CloseOptions, DirectorySet.NavigateReference(99360) <> 0)
        WindowEditor.NavigateReference(Me.CloseOptions, DeviceSite.NavigateReference(23104))
        '
        'ListBitmap
        '
        ToolboxOptions.NavigateReference(Me.ListBitmap, DirectorySet.NavigateReference(99364) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99368), DirectorySet.NavigateReference(99372))
        GroupDesigner.NavigateReference(Me.ListBitmap, controlLocation)
        VectorSite.NavigateReference(Me.ListBitmap, DeviceSite.NavigateReference(23147))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99376), DirectorySet.NavigateReference(99380))
        PaneLayout.NavigateReference(Me.ListBitmap, controlSize)
        ConfigManager.NavigateReference(Me.ListBitmap, DirectorySet.NavigateReference(99384))
        TextFileDesigner.NavigateReference(Me.ListBitmap, DeviceSite.NavigateReference(23162))
        '
        'DeployForm
        '
        DriveAttribute.NavigateReference(Me.DeployForm, DirectorySet.NavigateReference(99388) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99392), DirectorySet.NavigateReference(99396))
        GroupDesigner.NavigateReference(Me.DeployForm, controlLocation)
        VectorSite.NavigateReference(Me.DeployForm, DeviceSite.NavigateReference(23179))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99400), DirectorySet.NavigateReference(99404))
        PaneLayout.NavigateReference(Me.DeployForm, controlSize)
        ConfigManager.NavigateReference(Me.DeployForm, DirectorySet.NavigateReference(99408))
        '
        'ReplaceOptions
        '
        ToolboxOptions.NavigateReference(Me.ReplaceOptions, DirectorySet.NavigateReference(99412) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99416), DirectorySet.NavigateReference(99420))
        GroupDesigner.NavigateReference(Me.ReplaceOptions, controlLocation)
        VectorSite.NavigateReference(Me.ReplaceOptions, DeviceSite.NavigateReference(23196))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99424), DirectorySet.NavigateReference(99428))
        PaneLayout.NavigateReference(Me.ReplaceOptions, controlSize)
        ConfigManager.NavigateReference(Me.ReplaceOptions, DirectorySet.NavigateReference(99432))
        TextFileDesigner.NavigateReference(Me.ReplaceOptions, DeviceSite.NavigateReference(23209))
        '
        'SelectStore
        '
        ToolboxOptions.NavigateReference(Me.SelectStore, DirectorySet.NavigateReference(99436) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99440), DirectorySet.NavigateReference(99444))
        GroupDesigner.NavigateReference(Me.SelectStore, controlLocation)
        VectorSite.NavigateReference(Me.SelectStore, DeviceSite.NavigateReference(23254))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99448), DirectorySet.NavigateReference(99452))
        PaneLayout.NavigateReference(Me.SelectStore, controlSize)
        ConfigManager.NavigateReference(Me.SelectStore, DirectorySet.NavigateReference(99456))
        TextFileDesigner.NavigateReference(Me.SelectStore, DeviceSite.NavigateReference(23269))
        '
        'ListStream
        '
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.ListStream), Me.DeployForm)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.ListStream), Me.ReplaceOptions)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.ListStream), Me.ExtractActivator)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.ListStream), Me.Unregister)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.ListStream), Me.DisableProject)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.ListStream), Me.IncreasePartition)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.ListStream), Me.ToggleAssistant)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.ListStream), Me.CleanMenuItem)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.ListStream), Me.JoinAspect)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.ListStream), Me.InsertClient)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99460), DirectorySet.NavigateReference(99464))
        GroupDesigner.NavigateReference(Me.ListStream, controlLocation)
        VectorSite.NavigateReference(Me.ListStream, DeviceSite.NavigateReference(23314))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99468), DirectorySet.NavigateReference(99472))
        PaneLayout.NavigateReference(Me.ListStream, controlSize)
        ConfigManager.NavigateReference(Me.ListStream, DirectorySet.NavigateReference(99476))
        TextFileSerializer.NavigateReference(Me.ListStream, DirectorySet.NavigateReference(99480) <> 0)
        DiskAttribute.NavigateReference(Me.ListStream, DeviceSite.NavigateReference(23323))
        '
        'ExtractActivator
        '
        DriveAttribute.NavigateReference(Me.ExtractActivator, DirectorySet.NavigateReference(99484) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99488), DirectorySet.NavigateReference(99492))
        GroupDesigner.NavigateReference(Me.ExtractActivator, controlLocation)
        VectorSite.NavigateReference(Me.ExtractActivator, DeviceSite.NavigateReference(23374))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99496), DirectorySet.NavigateReference(99500))
        PaneLayout.NavigateReference(Me.ExtractActivator, controlSize)
        ConfigManager.NavigateReference(Me.ExtractActivator, DirectorySet.NavigateReference(99504))
        '
        'Unregister
        '
        ToolboxOptions.NavigateReference(Me.Unregister, DirectorySet.NavigateReference(99508) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99512), DirectorySet.NavigateReference(99516))
        GroupDesigner.NavigateReference(Me.Unregister, controlLocation)
        VectorSite.NavigateReference(Me.Unregister, DeviceSite.NavigateReference(23391))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99520), DirectorySet.NavigateReference(99524))
        PaneLayout.NavigateReference(Me.Unregister, controlSize)
        ConfigManager.NavigateReference(Me.Unregister, DirectorySet.NavigateReference(99528))
        TextFileDesigner.NavigateReference(Me.Unregister, DeviceSite.NavigateReference(23404))
        '
        'DisableProject
        '
        ToolboxOptions.NavigateReference(Me.DisableProject, DirectorySet.NavigateReference(99532) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99536), DirectorySet.NavigateReference(99540))
        GroupDesigner.NavigateReference(Me.DisableProject, controlLocation)
        VectorSite.NavigateReference(Me.DisableProject, DeviceSite.NavigateReference(23445))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99544), DirectorySet.NavigateReference(99548))
        PaneLayout.NavigateReference(Me.DisableProject, controlSize)
        ConfigManager.NavigateReference(Me.DisableProject, DirectorySet.NavigateReference(99552))
        TextFileDesigner.NavigateReference(Me.DisableProject, DeviceSite.NavigateReference(23458))
        '
        'IncreasePartition
        '
        DriveAttribute.NavigateReference(Me.IncreasePartition, DirectorySet.NavigateReference(99556) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99560), DirectorySet.NavigateReference(99564))
        GroupDesigner.NavigateReference(Me.IncreasePartition, controlLocation)
        VectorSite.NavigateReference(Me.IncreasePartition, DeviceSite.NavigateReference(23471))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99568), DirectorySet.NavigateReference(99572))
        PaneLayout.NavigateReference(Me.IncreasePartition, controlSize)
        ConfigManager.NavigateReference(Me.IncreasePartition, DirectorySet.NavigateReference(99576))
        '
        'ToggleAssistant
        '
        DriveAttribute.NavigateReference(Me.ToggleAssistant, DirectorySet.NavigateReference(99580) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99584), DirectorySet.NavigateReference(99588))
        GroupDesigner.NavigateReference(Me.ToggleAssistant, controlLocation)
        VectorSite.NavigateReference(Me.ToggleAssistant, DeviceSite.NavigateReference(23488))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99592), DirectorySet.NavigateReference(99596))
        PaneLayout.NavigateReference(Me.ToggleAssistant, controlSize)
        ConfigManager.NavigateReference(Me.ToggleAssistant, DirectorySet.NavigateReference(99600))
        '
        'CleanMenuItem
        '
        ToolboxOptions.NavigateReference(Me.CleanMenuItem, DirectorySet.NavigateReference(99604) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99608), DirectorySet.NavigateReference(99612))
        GroupDesigner.NavigateReference(Me.CleanMenuItem, controlLocation)
        VectorSite.NavigateReference(Me.CleanMenuItem, DeviceSite.NavigateReference(23505))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99616), DirectorySet.NavigateReference(99620))
        PaneLayout.NavigateReference(Me.CleanMenuItem, controlSize)
        ConfigManager.NavigateReference(Me.CleanMenuItem, DirectorySet.NavigateReference(99624))
        TextFileDesigner.NavigateReference(Me.CleanMenuItem, DeviceSite.NavigateReference(23518))
        '
        'JoinAspect
        '
        DriveAttribute.NavigateReference(Me.JoinAspect, DirectorySet.NavigateReference(99628) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99632), DirectorySet.NavigateReference(99636))
        GroupDesigner.NavigateReference(Me.JoinAspect, controlLocation)
        VectorSite.NavigateReference(Me.JoinAspect, DeviceSite.NavigateReference(23533))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99640), DirectorySet.NavigateReference(99644))
        PaneLayout.NavigateReference(Me.JoinAspect, controlSize)
        ConfigManager.NavigateReference(Me.JoinAspect, DirectorySet.NavigateReference(99648))
        '
        'InsertClient
        '
        ToolboxOptions.NavigateReference(Me.InsertClient, DirectorySet.NavigateReference(99652) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99656), DirectorySet.NavigateReference(99660))
        GroupDesigner.NavigateReference(Me.InsertClient, controlLocation)
        VectorSite.NavigateReference(Me.InsertClient, DeviceSite.NavigateReference(23550))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99664), DirectorySet.NavigateReference(99668))
        PaneLayout.NavigateReference(Me.InsertClient, controlSize)
        ConfigManager.NavigateReference(Me.InsertClient, DirectorySet.NavigateReference(99672))
        TextFileDesigner.NavigateReference(Me.InsertClient, DeviceSite.NavigateReference(23563))
        '
        'CloseWindow
        '
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99676), DirectorySet.NavigateReference(99680))
        GroupDesigner.NavigateReference(Me.CloseWindow, controlLocation)
        VectorSite.NavigateReference(Me.CloseWindow, DeviceSite.NavigateReference(23574))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99684), DirectorySet.NavigateReference(99688))
        PaneLayout.NavigateReference(Me.CloseWindow, controlSize)
        ConfigManager.NavigateReference(Me.CloseWindow, DirectorySet.NavigateReference(99692))
        DatabaseManager.NavigateReference(Me.CloseWindow, DeviceSite.NavigateReference(23589))
        MemoryQueue.NavigateReference(Me.CloseWindow, DirectorySet.NavigateReference(99696) <> 0)
        '
        'DisableMenuItem
        '
        DriveAttribute.NavigateReference(Me.DisableMenuItem, DirectorySet.NavigateReference(99700) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99704), DirectorySet.NavigateReference(99708))
        GroupDesigner.NavigateReference(Me.DisableMenuItem, controlLocation)
        VectorSite.NavigateReference(Me.DisableMenuItem, DeviceSite.NavigateReference(23604))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99712), DirectorySet.NavigateReference(99716))
        PaneLayout.NavigateReference(Me.DisableMenuItem, controlSize)
        ConfigManager.NavigateReference(Me.DisableMenuItem, DirectorySet.NavigateReference(99720))
        DatabaseManager.NavigateReference(Me.DisableMenuItem, DeviceSite.NavigateReference(23621))
        MemoryQueue.NavigateReference(Me.DisableMenuItem, DirectorySet.NavigateReference(99724) <> 0)
        '
        'UnregisterImage
        '
        DriveAttribute.NavigateReference(Me.UnregisterImage, DirectorySet.NavigateReference(99728) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99732), DirectorySet.NavigateReference(99736))
        GroupDesigner.NavigateReference(Me.UnregisterImage, controlLocation)
        VectorSite.NavigateReference(Me.UnregisterImage, DeviceSite.NavigateReference(23732))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99740), DirectorySet.NavigateReference(99744))
        PaneLayout.NavigateReference(Me.UnregisterImage, controlSize)
        ConfigManager.NavigateReference(Me.UnregisterImage, DirectorySet.NavigateReference(99748))
        DatabaseManager.NavigateReference(Me.UnregisterImage, DeviceSite.NavigateReference(23749))
        MemoryQueue.NavigateReference(Me.UnregisterImage, DirectorySet.NavigateReference(99752) <> 0)
        '
        'FindConfig
        '
        ToolboxOptions.NavigateReference(Me.FindConfig, DirectorySet.NavigateReference(99756) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99760), DirectorySet.NavigateReference(99764))
        GroupDesigner.NavigateReference(Me.FindConfig, controlLocation)
        VectorSite.NavigateReference(Me.FindConfig, DeviceSite.NavigateReference(23862))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99768), DirectorySet.NavigateReference(99772))
        PaneLayout.NavigateReference(Me.FindConfig, controlSize)
        ConfigManager.NavigateReference(Me.FindConfig, DirectorySet.NavigateReference(99776))
        TextFileDesigner.NavigateReference(Me.FindConfig, DeviceSite.NavigateReference(23875))
        '
        'SearchImage
        '
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99780), DirectorySet.NavigateReference(99784))
        GroupDesigner.NavigateReference(Me.SearchImage, controlLocation)
        VectorSite.NavigateReference(Me.SearchImage, DeviceSite.NavigateReference(700))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99788), DirectorySet.NavigateReference(99792))
        PaneLayout.NavigateReference(Me.SearchImage, controlSize)
        ConfigManager.NavigateReference(Me.SearchImage, DirectorySet.NavigateReference(99796))
        DatabaseManager.NavigateReference(Me.SearchImage, DeviceSite.NavigateReference(23962))
        MemoryQueue.NavigateReference(Me.SearchImage, DirectorySet.NavigateReference(99800) <> 0)
        '
        'ExitFile
        '
        ToolboxOptions.NavigateReference(Me.ExitFile, DirectorySet.NavigateReference(99804) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99808), DirectorySet.NavigateReference(99812))
        GroupDesigner.NavigateReference(Me.ExitFile, controlLocation)
        VectorSite.NavigateReference(Me.ExitFile, DeviceSite.NavigateReference(23975))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99816), DirectorySet.NavigateReference(99820))
        PaneLayout.NavigateReference(Me.ExitFile, controlSize)
        ConfigManager.NavigateReference(Me.ExitFile, DirectorySet.NavigateReference(99824))
        TextFileDesigner.NavigateReference(Me.ExitFile, DeviceSite.NavigateReference(23990))
        '
        'UnregisterWindow
        '
        DriveAttribute.NavigateReference(Me.UnregisterWindow, DirectorySet.NavigateReference(99828) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99832), DirectorySet.NavigateReference(99836))
        GroupDesigner.NavigateReference(Me.UnregisterWindow, controlLocation)
        VectorSite.NavigateReference(Me.UnregisterWindow, DeviceSite.NavigateReference(780))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99840), DirectorySet.NavigateReference(99844))
        PaneLayout.NavigateReference(Me.UnregisterWindow, controlSize)
        ConfigManager.NavigateReference(Me.UnregisterWindow, DirectorySet.NavigateReference(99848))
        DatabaseManager.NavigateReference(Me.UnregisterWindow, DeviceSite.NavigateReference(24033))
        MemoryQueue.NavigateReference(Me.UnregisterWindow, DirectorySet.NavigateReference(99852) <> 0)
        '
        'ReduceSelection
        '
        ToolboxSettings.NavigateReference(Me.ReduceSelection, EmulatorList.NavigateReference())
        ComponentResolver.NavigateReference(Me.ReduceSelection, EmulatorList.NavigateReference())
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99856), DirectorySet.NavigateReference(99860))
        GroupDesigner.NavigateReference(Me.ReduceSelection, controlLocation)
        VectorSite.NavigateReference(Me.ReduceSelection, DeviceSite.NavigateReference(24074))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99864), DirectorySet.NavigateReference(99868))
        PaneLayout.NavigateReference(Me.ReduceSelection, controlSize)
        ActivatorSettings.NavigateReference(Me.ReduceSelection, CType(DirectorySet.NavigateReference(99872), System.Windows.Forms.PictureBoxSizeMode))
        DriveQueue.NavigateReference(Me.ReduceSelection, DirectorySet.NavigateReference(99876))
        AspectStream.NavigateReference(Me.ReduceSelection, DirectorySet.NavigateReference(99880) <> 0)
        '
        'ChangeControl
        '
        ToolboxOptions.NavigateReference(Me.ChangeControl, DirectorySet.NavigateReference(99884) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(99888), DirectorySet.NavigateReference(99892))
        GroupDesigner.NavigateReference(Me.ChangeControl, controlLocation)
        VectorSite.NavigateReference(Me.ChangeControl, DeviceSite.NavigateReference(24097))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99896), DirectorySet.NavigateReference(99900))
        PaneLayout.NavigateReference(Me.ChangeControl, controlSize)
        ConfigManager.NavigateReference(Me.ChangeControl, DirectorySet.NavigateReference(99904))
        TextFileDesigner.NavigateReference(Me.ChangeControl, DeviceSite.NavigateReference(24110))
        '
        'PartitionAttribute
        '
        Dim scaleDimensions As System.Drawing.SizeF
        TreeNodeEventArgs.NavigateReference(scaleDimensions, DirectorySet.zu(99908), DirectorySet.zu(99912))
        ClientManager.NavigateReference(Me, scaleDimensions)
        MenuItemManager.NavigateReference(Me, CType(DirectorySet.NavigateReference(99916), System.Windows.Forms.AutoScaleMode))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(99920), DirectorySet.NavigateReference(99924))
        ActionSettings.NavigateReference(Me, controlSize)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.UnregisterWindow)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.ExitFile)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.SearchImage)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.ReduceSelection)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.OrderFile)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.ToggleStream)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.cancelToken)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.DisposeEmulator)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.CloseOptions)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.ListBitmap)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.SelectStore)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.ListStream)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.CloseWindow)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.DisableMenuItem)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.UnregisterImage)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.FindConfig)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.ChangeControl)
        FormDictionary.NavigateReference(Me, CType(DirectorySet.NavigateReference(99928), System.Windows.Forms.FormBorderStyle))
        ConfigAttribute.NavigateReference(Me, DirectorySet.NavigateReference(99932) <> 0)
        VectorSite.NavigateReference(Me, DeviceSite.NavigateReference(24159))
        ContextStream.NavigateReference(Me, CType(DirectorySet.NavigateReference(99936), System.Windows.Forms.FormStartPosition))
        ResourceResolver.NavigateReference(Me, DeviceSite.NavigateReference(24190))
        BitmapSite.NavigateReference(Me.OrderFile, DirectorySet.NavigateReference(99940) <> 0)
        ViewTable.NavigateReference(Me.OrderFile)
        BitmapSite.NavigateReference(Me.DisposeEmulator, DirectorySet.NavigateReference(99944) <> 0)
        ViewTable.NavigateReference(Me.DisposeEmulator)
        BitmapSite.NavigateReference(Me.ListStream, DirectorySet.NavigateReference(99948) <> 0)
        ViewTable.NavigateReference(Me.ListStream)
        RegistryType.NavigateReference(Me.ReduceSelection)
        BitmapSite.NavigateReference(Me, DirectorySet.NavigateReference(99952) <> 0)
        ViewTable.NavigateReference(Me)

    End Sub
    Private WithEvents CloseToolbox As System.Windows.Forms.Label
    Private WithEvents EnableControl As System.Windows.Forms.Label
    Private WithEvents ReduceSelection As System.Windows.Forms.PictureBox
    Private WithEvents OrderFile As System.Windows.Forms.GroupBox
    Private WithEvents uriCache As System.Windows.Forms.Label
    Private WithEvents variableToken As System.Windows.Forms.Label
    Private WithEvents syncObjectHeader As System.Windows.Forms.Label
    Private WithEvents ToggleStream As System.Windows.Forms.LinkLabel
    Private WithEvents cancelToken As System.Windows.Forms.Label
    Private WithEvents Order As System.Windows.Forms.TextBox
    Private WithEvents DisposeEmulator As System.Windows.Forms.GroupBox
    Private WithEvents UnregisterEmulator As System.Windows.Forms.TextBox
    Private WithEvents PublishStore As System.Windows.Forms.Label
    Private WithEvents ShowView As System.Windows.Forms.Label
    Private WithEvents CloseOptions As System.Windows.Forms.LinkLabel
    Private WithEvents ListBitmap As System.Windows.Forms.Label
    Public WithEvents DeployForm As System.Windows.Forms.TextBox
    Private WithEvents ReplaceOptions As System.Windows.Forms.Label
    Private WithEvents SelectStore As System.Windows.Forms.Label
    Private WithEvents ListStream As System.Windows.Forms.GroupBox
    Public WithEvents ExtractActivator As System.Windows.Forms.TextBox
    Private WithEvents Unregister As System.Windows.Forms.Label
    Private WithEvents DisableProject As System.Windows.Forms.Label
    Public WithEvents IncreasePartition As System.Windows.Forms.TextBox
    Public WithEvents ToggleAssistant As System.Windows.Forms.TextBox
    Private WithEvents CleanMenuItem As System.Windows.Forms.Label
    Public WithEvents JoinAspect As System.Windows.Forms.TextBox
    Private WithEvents InsertClient As System.Windows.Forms.Label
    Private WithEvents CloseWindow As System.Windows.Forms.Button
    Private WithEvents DisableMenuItem As System.Windows.Forms.Button
    Private WithEvents UnregisterImage As System.Windows.Forms.Button
    Private WithEvents FindConfig As System.Windows.Forms.Label
    Private WithEvents SearchImage As System.Windows.Forms.Button
    Friend WithEvents RebuildPackage As System.Windows.Forms.Button
    Private WithEvents ExitFile As System.Windows.Forms.Label
    Private WithEvents UnregisterWindow As System.Windows.Forms.Button
    Private WithEvents ChangeControl As System.Windows.Forms.Label
End Class
