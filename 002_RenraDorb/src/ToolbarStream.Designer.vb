<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ToolbarStream
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = DirectoryLayout.NavigateReference()
        Me.dataGridView1 = ActionLayout.NavigateReference()
        Me.btnSelect = PathDesigner.NavigateReference()
        Me.btnClose = PathDesigner.NavigateReference()
        Me.contextMenuStripFiles = QueueHelper.NavigateReference(Me.components)
        Me.получитьToolStripMenuItem = PluginInvoker.NavigateReference()
        Me.Button1 = PathDesigner.NavigateReference()
        Me.SaveFileDialog1 = AssemblyLoader.NavigateReference()
        Me.ListSertificates = BuilderInvoker.NavigateReference()
        Me.Button2 = PathDesigner.NavigateReference()
        Me.label1 = Addin.NavigateReference()
        Me.GroupBox1 = BuilderSettings.NavigateReference()
        Me.Panel1 = DeploymentService.NavigateReference()
        Me.CheckBox1 = VectorScope.NavigateReference()
        Me.progressBar1 = DialogStack.NavigateReference()
        Me.lblProgress = Addin.NavigateReference()
        Me.chkSelect = StreamDictionary.NavigateReference()
        Me.txtNumber = TextFileList.NavigateReference()
        Me.Column1 = TextFileList.NavigateReference()
        Me.txtArea = TextFileList.NavigateReference()
        Me.Column2 = VectorAttribute.NavigateReference()
        ActivatorType.NavigateReference(Me.dataGridView1)
        DialogContext.NavigateReference(Me.contextMenuStripFiles)
        DialogContext.NavigateReference(Me.GroupBox1)
        DialogContext.NavigateReference(Me.Panel1)
        DialogContext.NavigateReference(Me)
        '
        'dataGridView1
        '
        NodeTable.NavigateReference(Me.dataGridView1, DirectorySet.NavigateReference(148316) <> 0)
        NetworkDesigner.NavigateReference(Me.dataGridView1, DirectorySet.NavigateReference(148320) <> 0)
        StubInfo.NavigateReference(Me.dataGridView1, DirectorySet.NavigateReference(148324) <> 0)
        ClientInvoker.NavigateReference(Me.dataGridView1, DirectorySet.NavigateReference(148328) <> 0)
        PackageSerializer.NavigateReference(Me.dataGridView1, CType(DirectorySet.NavigateReference(148332), System.Windows.Forms.BorderStyle))
        ConditionCollection.NavigateReference(Me.dataGridView1, CType(DirectorySet.NavigateReference(148336), System.Windows.Forms.DataGridViewHeaderBorderStyle))
        ToolbarConverter.NavigateReference(Me.dataGridView1, CType(DirectorySet.NavigateReference(148340), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode))
        Dim gridColumns As System.Windows.Forms.DataGridViewColumnCollection = NodeCollection.NavigateReference(Me.dataGridView1)
        Dim columnArray As System.Windows.Forms.DataGridViewColumn() = New System.Windows.Forms.DataGridViewColumn(DirectorySet.NavigateReference(148344) - 1) {}
        columnArray(DirectorySet.NavigateReference(148348)) = Me.chkSelect
        columnArray(DirectorySet.NavigateReference(148352)) = Me.txtNumber
        columnArray(DirectorySet.NavigateReference(148356)) = Me.Column1
        columnArray(DirectorySet.NavigateReference(148360)) = Me.txtArea
        columnArray(DirectorySet.NavigateReference(148364)) = Me.Column2
        PackageContext.NavigateReference(gridColumns, columnArray)
        Dim controlLocation As System.Drawing.Point
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(148368), DirectorySet.NavigateReference(148372))
        GroupDesigner.NavigateReference(Me.dataGridView1, controlLocation)
        VectorSite.NavigateReference(Me.dataGridView1, DeviceSite.NavigateReference(55708))
        NetworkHelper.NavigateReference(Me.dataGridView1, CType(DirectorySet.NavigateReference(148376), System.Windows.Forms.DataGridViewHeaderBorderStyle))
        VectorEventArgs.NavigateReference(Me.dataGridView1, DirectorySet.NavigateReference(148380) <> 0)
        AspectList.NavigateReference(Me.dataGridView1, CType(DirectorySet.NavigateReference(148384), System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode))
        StreamManager.NavigateReference(Me.dataGridView1, CType(DirectorySet.NavigateReference(148388), System.Windows.Forms.DataGridViewSelectionMode))
        Dim controlSize As System.Drawing.Size
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(148392), DirectorySet.NavigateReference(148396))
        PaneLayout.NavigateReference(Me.dataGridView1, controlSize)
        ConfigManager.NavigateReference(Me.dataGridView1, DirectorySet.NavigateReference(148400))
        '
        'btnSelect
        '
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(148404), DirectorySet.NavigateReference(148408))
        GroupDesigner.NavigateReference(Me.btnSelect, controlLocation)
        VectorSite.NavigateReference(Me.btnSelect, DeviceSite.NavigateReference(55735))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(148412), DirectorySet.NavigateReference(148416))
        PaneLayout.NavigateReference(Me.btnSelect, controlSize)
        ConfigManager.NavigateReference(Me.btnSelect, DirectorySet.NavigateReference(148420))
        DatabaseManager.NavigateReference(Me.btnSelect, DeviceSite.NavigateReference(55754))
        MemoryQueue.NavigateReference(Me.btnSelect, DirectorySet.NavigateReference(148424) <> 0)
        '
        'btnClose
        '
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(148428), DirectorySet.NavigateReference(148432))
        GroupDesigner.NavigateReference(Me.btnClose, controlLocation)
        VectorSite.NavigateReference(Me.btnClose, DeviceSite.NavigateReference(55779))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(148436), DirectorySet.NavigateReference(148440))
        PaneLayout.NavigateReference(Me.btnClose, controlSize)
        ConfigManager.NavigateReference(Me.btnClose, DirectorySet.NavigateReference(148444))
        DatabaseManager.NavigateReference(Me.btnClose, DeviceSite.NavigateReference(23589))
        MemoryQueue.NavigateReference(Me.btnClose, DirectorySet.NavigateReference(148448) <> 0)
        '
        'contextMenuStripFiles
        '
        Dim menuItems As System.Windows.Forms.ToolStripItemCollection = OptionsScope.NavigateReference(Me.contextMenuStripFiles)
        Dim itemArray As System.Windows.Forms.ToolStripItem() = New System.Windows.Forms.ToolStripItem(DirectorySet.NavigateReference(148452) - 1) {}
        itemArray(DirectorySet.NavigateReference(148456)) = Me.получитьToolStripMenuItem
        NetworkContext.NavigateReference(menuItems, itemArray)
        VectorSite.NavigateReference(Me.contextMenuStripFiles, DeviceSite.NavigateReference(55796))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(148460), DirectorySet.NavigateReference(148464))
        PaneLayout.NavigateReference(Me.contextMenuStripFiles, controlSize)
        '
        'получитьToolStripMenuItem
        '
        ResourceTable.NavigateReference(Me.получитьToolStripMenuItem, DeviceSite.NavigateReference(55839))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(148468), DirectorySet.NavigateReference(148472))
        FileSet.NavigateReference(Me.получитьToolStripMenuItem, controlSize)
        ImageConverter.NavigateReference(Me.получитьToolStripMenuItem, DeviceSite.NavigateReference(55890))
        '
        'Button1
        '
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(148476), DirectorySet.NavigateReference(148480))
        GroupDesigner.NavigateReference(Me.Button1, controlLocation)
        VectorSite.NavigateReference(Me.Button1, DeviceSite.NavigateReference(700))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(148484), DirectorySet.NavigateReference(148488))
        PaneLayout.NavigateReference(Me.Button1, controlSize)
        ConfigManager.NavigateReference(Me.Button1, DirectorySet.NavigateReference(148492))
        DatabaseManager.NavigateReference(Me.Button1, DeviceSite.NavigateReference(55917))
        MemoryQueue.NavigateReference(Me.Button1, DirectorySet.NavigateReference(148496) <> 0)
        '
        'SaveFileDialog1
        '
        ActionToken.NavigateReference(Me.SaveFileDialog1, DeviceSite.NavigateReference(55932))
        IconSet.NavigateReference(Me.SaveFileDialog1, DirectorySet.NavigateReference(148500) <> 0)
        '
        'ListSertificates
        '
        SelectionDesigner.NavigateReference(Me.ListSertificates, DirectorySet.NavigateReference(148504) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(148508), DirectorySet.NavigateReference(148512))
        GroupDesigner.NavigateReference(Me.ListSertificates, controlLocation)
        VectorSite.NavigateReference(Me.ListSertificates, DeviceSite.NavigateReference(37074))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(148516), DirectorySet.NavigateReference(148520))
        PaneLayout.NavigateReference(Me.ListSertificates, controlSize)
        ConfigManager.NavigateReference(Me.ListSertificates, DirectorySet.NavigateReference(148524))
        '
        'Button2
        '
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(148528), DirectorySet.NavigateReference(148532))
        GroupDesigner.NavigateReference(Me.Button2, controlLocation)
        VectorSite.NavigateReference(Me.Button2, DeviceSite.NavigateReference(728))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(148536), DirectorySet.NavigateReference(148540))
        PaneLayout.NavigateReference(Me.Button2, controlSize)
        ConfigManager.NavigateReference(Me.Button2, DirectorySet.NavigateReference(148544))
        DatabaseManager.NavigateReference(Me.Button2, DeviceSite.NavigateReference(37122))
        MemoryQueue.NavigateReference(Me.Button2, DirectorySet.NavigateReference(148548) <> 0)
        '
        'label1
        '
        ToolboxOptions.NavigateReference(Me.label1, DirectorySet.NavigateReference(148552) <> 0)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(148556), DirectorySet.NavigateReference(148560))
        GroupDesigner.NavigateReference(Me.label1, controlLocation)
        VectorSite.NavigateReference(Me.label1, DeviceSite.NavigateReference(22669))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(148564), DirectorySet.NavigateReference(148568))
        PaneLayout.NavigateReference(Me.label1, controlSize)
        ConfigManager.NavigateReference(Me.label1, DirectorySet.NavigateReference(148572))
        TextFileDesigner.NavigateReference(Me.label1, DeviceSite.NavigateReference(37243))
        '
        'GroupBox1
        '
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.GroupBox1), Me.Panel1)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.GroupBox1), Me.CheckBox1)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(148576), DirectorySet.NavigateReference(148580))
        GroupDesigner.NavigateReference(Me.GroupBox1, controlLocation)
        VectorSite.NavigateReference(Me.GroupBox1, DeviceSite.NavigateReference(319))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(148584), DirectorySet.NavigateReference(148588))
        PaneLayout.NavigateReference(Me.GroupBox1, controlSize)
        ConfigManager.NavigateReference(Me.GroupBox1, DirectorySet.NavigateReference(148592))
        TextFileSerializer.NavigateReference(Me.GroupBox1, DirectorySet.NavigateReference(148596) <> 0)
        DiskAttribute.NavigateReference(Me.GroupBox1, DeviceSite.NavigateReference(55979))
        '
        'Panel1
        '
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.Panel1), Me.Button2)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.Panel1), Me.ListSertificates)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me.Panel1), Me.label1)
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(148600), DirectorySet.NavigateReference(148604))
        GroupDesigner.NavigateReference(Me.Panel1, controlLocation)
        VectorSite.NavigateReference(Me.Panel1, DeviceSite.NavigateReference(29597))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(148608), DirectorySet.NavigateReference(148612))
        PaneLayout.NavigateReference(Me.Panel1, controlSize)
        ConfigManager.NavigateReference(Me.Panel1, DirectorySet.NavigateReference(148616))
        '
        'CheckBox1
        '
        Template.NavigateReference(Me.CheckBox1, DirectorySet.NavigateReference(148620) <> 0)
        ViewProvider.NavigateReference(Me.CheckBox1, DirectorySet.NavigateReference(148624) <> 0)
        TextFileManager.NavigateReference(Me.CheckBox1, CType(DirectorySet.NavigateReference(148628), System.Windows.Forms.CheckState))
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(148632), DirectorySet.NavigateReference(148636))
        GroupDesigner.NavigateReference(Me.CheckBox1, controlLocation)
        VectorSite.NavigateReference(Me.CheckBox1, DeviceSite.NavigateReference(27819))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(148640), DirectorySet.NavigateReference(148644))
        PaneLayout.NavigateReference(Me.CheckBox1, controlSize)
        ConfigManager.NavigateReference(Me.CheckBox1, DirectorySet.NavigateReference(148648))
        DatabaseManager.NavigateReference(Me.CheckBox1, DeviceSite.NavigateReference(55979))
        MemoryQueue.NavigateReference(Me.CheckBox1, DirectorySet.NavigateReference(148652) <> 0)
        '
        'progressBar1
        '
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(148656), DirectorySet.NavigateReference(148660))
        GroupDesigner.NavigateReference(Me.progressBar1, controlLocation)
        VectorSite.NavigateReference(Me.progressBar1, DeviceSite.NavigateReference(36836))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(148664), DirectorySet.NavigateReference(148668))
        PaneLayout.NavigateReference(Me.progressBar1, controlSize)
        ConfigManager.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(148672))
        DatabaseSet.NavigateReference(Me.progressBar1, DirectorySet.NavigateReference(148676) <> 0)
        '
        'lblProgress
        '
        DirectoryInfo.NavigateReference(controlLocation, DirectorySet.NavigateReference(148680), DirectorySet.NavigateReference(148684))
        GroupDesigner.NavigateReference(Me.lblProgress, controlLocation)
        VectorSite.NavigateReference(Me.lblProgress, DeviceSite.NavigateReference(56010))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(148688), DirectorySet.NavigateReference(148692))
        PaneLayout.NavigateReference(Me.lblProgress, controlSize)
        ConfigManager.NavigateReference(Me.lblProgress, DirectorySet.NavigateReference(148696))
        TextFileDesigner.NavigateReference(Me.lblProgress, DeviceSite.NavigateReference(56033))
        DialogScope.NavigateReference(Me.lblProgress, CType(DirectorySet.NavigateReference(148700), System.Drawing.ContentAlignment))
        '
        'chkSelect
        '
        ActivatorCollection.NavigateReference(Me.chkSelect, DirectorySet.NavigateReference(148704) <> 0)
        AspectEventArgs.NavigateReference(Me.chkSelect, DeviceSite.NavigateReference(43376))
        ProcessHelper.NavigateReference(Me.chkSelect, DeviceSite.NavigateReference(56146))
        StubList.NavigateReference(Me.chkSelect, CType(DirectorySet.NavigateReference(148708), System.Windows.Forms.DataGridViewTriState))
        FunctionManager.NavigateReference(Me.chkSelect, DirectorySet.NavigateReference(148712))
        '
        'txtNumber
        '
        ActivatorCollection.NavigateReference(Me.txtNumber, DirectorySet.NavigateReference(148716) <> 0)
        AspectEventArgs.NavigateReference(Me.txtNumber, DeviceSite.NavigateReference(56165))
        ProcessHelper.NavigateReference(Me.txtNumber, DeviceSite.NavigateReference(56200))
        DirectoryScope.NavigateReference(Me.txtNumber, DirectorySet.NavigateReference(148720) <> 0)
        FunctionManager.NavigateReference(Me.txtNumber, DirectorySet.NavigateReference(148724))
        '
        'Column1
        '
        ActivatorCollection.NavigateReference(Me.Column1, DirectorySet.NavigateReference(148728) <> 0)
        AspectEventArgs.NavigateReference(Me.Column1, DeviceSite.NavigateReference(56219))
        ProcessHelper.NavigateReference(Me.Column1, DeviceSite.NavigateReference(43361))
        DirectoryScope.NavigateReference(Me.Column1, DirectorySet.NavigateReference(148732) <> 0)
        WindowToken.NavigateReference(Me.Column1, CType(DirectorySet.NavigateReference(148736), System.Windows.Forms.DataGridViewColumnSortMode))
        FunctionManager.NavigateReference(Me.Column1, DirectorySet.NavigateReference(148740))
        '
        'txtArea
        '
        ActivatorCollection.NavigateReference(Me.txtArea, DirectorySet.NavigateReference(148744) <> 0)
        AspectEventArgs.NavigateReference(Me.txtArea, DeviceSite.NavigateReference(3980))
        ProcessHelper.NavigateReference(Me.txtArea, DeviceSite.NavigateReference(56238))
        DirectoryScope.NavigateReference(Me.txtArea, DirectorySet.NavigateReference(148748) <> 0)
        WindowToken.NavigateReference(Me.txtArea, CType(DirectorySet.NavigateReference(148752), System.Windows.Forms.DataGridViewColumnSortMode))
        FunctionManager.NavigateReference(Me.txtArea, DirectorySet.NavigateReference(148756))
        '
        'Column2
        '
        ActivatorCollection.NavigateReference(Me.Column2, DirectorySet.NavigateReference(148760) <> 0)
        AspectEventArgs.NavigateReference(Me.Column2, DeviceSite.NavigateReference(56253))
        ProcessHelper.NavigateReference(Me.Column2, DeviceSite.NavigateReference(56278))
        StubList.NavigateReference(Me.Column2, CType(DirectorySet.NavigateReference(148764), System.Windows.Forms.DataGridViewTriState))
        FunctionManager.NavigateReference(Me.Column2, DirectorySet.NavigateReference(148768))
        '
        'ToolbarStream
        '
        Dim scaleDimensions As System.Drawing.SizeF
        TreeNodeEventArgs.NavigateReference(scaleDimensions, DirectorySet.zu(148772), DirectorySet.zu(148776))
        ClientManager.NavigateReference(Me, scaleDimensions)
        MenuItemManager.NavigateReference(Me, CType(DirectorySet.NavigateReference(148780), System.Windows.Forms.AutoScaleMode))
        ServerStream.NavigateReference(controlSize, DirectorySet.NavigateReference(148784), DirectorySet.NavigateReference(148788))
        ActionSettings.NavigateReference(Me, controlSize)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.lblProgress)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.progressBar1)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.GroupBox1)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.dataGridView1)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.btnSelect)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.Button1)
        ProjectDictionary.NavigateReference(BuilderStack.NavigateReference(Me), Me.btnClose)
        FormDictionary.NavigateReference(Me, CType(DirectorySet.NavigateReference(148792), System.Windows.Forms.FormBorderStyle))
        ConfigAttribute.NavigateReference(Me, DirectorySet.NavigateReference(148796) <> 0)
        Path.NavigateReference(Me, DirectorySet.NavigateReference(148800) <> 0)
        VectorSite.NavigateReference(Me, DeviceSite.NavigateReference(56293))
        PageAttribute.NavigateReference(Me, DirectorySet.NavigateReference(148804) <> 0)
        ContextStream.NavigateReference(Me, CType(DirectorySet.NavigateReference(148808), System.Windows.Forms.FormStartPosition))
        ResourceResolver.NavigateReference(Me, DeviceSite.NavigateReference(56314))
        RegistryType.NavigateReference(Me.dataGridView1)
        BitmapSite.NavigateReference(Me.contextMenuStripFiles, DirectorySet.NavigateReference(148812) <> 0)
        BitmapSite.NavigateReference(Me.GroupBox1, DirectorySet.NavigateReference(148816) <> 0)
        ViewTable.NavigateReference(Me.GroupBox1)
        BitmapSite.NavigateReference(Me.Panel1, DirectorySet.NavigateReference(148820) <> 0)
        ViewTable.NavigateReference(Me.Panel1)
        BitmapSite.NavigateReference(Me, DirectorySet.NavigateReference(148824) <> 0)
    End Sub

    Private WithEvents dataGridView1 As System.Windows.Forms.DataGridView
    Private WithEvents btnSelect As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents contextMenuStripFiles As System.Windows.Forms.ContextMenuStrip
    Private WithEvents получитьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Private WithEvents ListSertificates As System.Windows.Forms.ListBox
    Private WithEvents Button2 As System.Windows.Forms.Button
    Private WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents progressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents chkSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents txtNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtArea As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewButtonColumn
End Class
