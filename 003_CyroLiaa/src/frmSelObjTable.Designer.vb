<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelObjTable
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    PageTable.ReduceProject(components)
                End If
            End If
        Finally
            BuilderFactory.ReduceProject(Me, disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button3 = QueueManager.ReduceProject()
        Me.CommandButton2 = QueueManager.ReduceProject()
        Me.CommandButton1 = QueueManager.ReduceProject()
        Me.TypeParcel = LineDesigner.ReduceProject()
        Me.Label1 = RegistryToken.ReduceProject()
        Me.Label2 = RegistryToken.ReduceProject()
        Me.cboNumbers = LineDesigner.ReduceProject()
        Me.chkSearch = MethodListDatabaseLayout.ReduceProject()
        Store.ReduceProject(Me)
        '
        'Button3
        '
        Dim controlLocation As System.Drawing.Point
        XmlFileType.ReduceProject(controlLocation, SolutionSite.ReduceProject(151544), SolutionSite.ReduceProject(151548))
        ActivatorStream.ReduceProject(Me.Button3, controlLocation)
        AspectOptions.ReduceProject(Me.Button3, VectorDesigner.ReduceProject(5428))
        Dim controlSize As System.Drawing.Size
        StubProvider.ReduceProject(controlSize, SolutionSite.ReduceProject(151552), SolutionSite.ReduceProject(151556))
        DockingPaneInfo.ReduceProject(Me.Button3, controlSize)
        DeploymentSettings.ReduceProject(Me.Button3, SolutionSite.ReduceProject(151560))
        ContextLoader.ReduceProject(Me.Button3, VectorDesigner.ReduceProject(27206))
        EmulatorContext.ReduceProject(Me.Button3, SolutionSite.ReduceProject(151564) <> 0)
        '
        'CommandButton2
        '
        XmlFileType.ReduceProject(controlLocation, SolutionSite.ReduceProject(151568), SolutionSite.ReduceProject(151572))
        ActivatorStream.ReduceProject(Me.CommandButton2, controlLocation)
        AspectOptions.ReduceProject(Me.CommandButton2, VectorDesigner.ReduceProject(5073))
        StubProvider.ReduceProject(controlSize, SolutionSite.ReduceProject(151576), SolutionSite.ReduceProject(151580))
        DockingPaneInfo.ReduceProject(Me.CommandButton2, controlSize)
        DeploymentSettings.ReduceProject(Me.CommandButton2, SolutionSite.ReduceProject(151584))
        ContextLoader.ReduceProject(Me.CommandButton2, VectorDesigner.ReduceProject(50164))
        EmulatorContext.ReduceProject(Me.CommandButton2, SolutionSite.ReduceProject(151588) <> 0)
        '
        'CommandButton1
        '
        XmlFileType.ReduceProject(controlLocation, SolutionSite.ReduceProject(151592), SolutionSite.ReduceProject(151596))
        ActivatorStream.ReduceProject(Me.CommandButton1, controlLocation)
        AspectOptions.ReduceProject(Me.CommandButton1, VectorDesigner.ReduceProject(40839))
        StubProvider.ReduceProject(controlSize, SolutionSite.ReduceProject(151600), SolutionSite.ReduceProject(151604))
        DockingPaneInfo.ReduceProject(Me.CommandButton1, controlSize)
        DeploymentSettings.ReduceProject(Me.CommandButton1, SolutionSite.ReduceProject(151608))
        ContextLoader.ReduceProject(Me.CommandButton1, VectorDesigner.ReduceProject(27362))
        EmulatorContext.ReduceProject(Me.CommandButton1, SolutionSite.ReduceProject(151612) <> 0)
        '
        'TypeParcel
        '
        DomainType.ReduceProject(Me.TypeParcel, CType(SolutionSite.ReduceProject(151616), System.Windows.Forms.ComboBoxStyle))
        PluginResolver.ReduceProject(Me.TypeParcel, SolutionSite.ReduceProject(151620) <> 0)
        XmlFileType.ReduceProject(controlLocation, SolutionSite.ReduceProject(151624), SolutionSite.ReduceProject(151628))
        ActivatorStream.ReduceProject(Me.TypeParcel, controlLocation)
        AspectOptions.ReduceProject(Me.TypeParcel, VectorDesigner.ReduceProject(35646))
        StubProvider.ReduceProject(controlSize, SolutionSite.ReduceProject(151632), SolutionSite.ReduceProject(151636))
        DockingPaneInfo.ReduceProject(Me.TypeParcel, controlSize)
        DeploymentSettings.ReduceProject(Me.TypeParcel, SolutionSite.ReduceProject(151640))
        '
        'Label1
        '
        PageEventArgs.ReduceProject(Me.Label1, SolutionSite.ReduceProject(151644) <> 0)
        XmlFileType.ReduceProject(controlLocation, SolutionSite.ReduceProject(151648), SolutionSite.ReduceProject(151652))
        ActivatorStream.ReduceProject(Me.Label1, controlLocation)
        AspectOptions.ReduceProject(Me.Label1, VectorDesigner.ReduceProject(27817))
        StubProvider.ReduceProject(controlSize, SolutionSite.ReduceProject(151656), SolutionSite.ReduceProject(151660))
        DockingPaneInfo.ReduceProject(Me.Label1, controlSize)
        DeploymentSettings.ReduceProject(Me.Label1, SolutionSite.ReduceProject(151664))
        DialogEditor.ReduceProject(Me.Label1, VectorDesigner.ReduceProject(58363))
        '
        'Label2
        '
        PageEventArgs.ReduceProject(Me.Label2, SolutionSite.ReduceProject(151668) <> 0)
        XmlFileType.ReduceProject(controlLocation, SolutionSite.ReduceProject(151672), SolutionSite.ReduceProject(151676))
        ActivatorStream.ReduceProject(Me.Label2, controlLocation)
        AspectOptions.ReduceProject(Me.Label2, VectorDesigner.ReduceProject(27428))
        StubProvider.ReduceProject(controlSize, SolutionSite.ReduceProject(151680), SolutionSite.ReduceProject(151684))
        DockingPaneInfo.ReduceProject(Me.Label2, controlSize)
        DeploymentSettings.ReduceProject(Me.Label2, SolutionSite.ReduceProject(151688))
        DialogEditor.ReduceProject(Me.Label2, VectorDesigner.ReduceProject(35766))
        '
        'cboNumbers
        '
        DomainType.ReduceProject(Me.cboNumbers, CType(SolutionSite.ReduceProject(151692), System.Windows.Forms.ComboBoxStyle))
        PluginResolver.ReduceProject(Me.cboNumbers, SolutionSite.ReduceProject(151696) <> 0)
        XmlFileType.ReduceProject(controlLocation, SolutionSite.ReduceProject(151700), SolutionSite.ReduceProject(151704))
        ActivatorStream.ReduceProject(Me.cboNumbers, controlLocation)
        AspectOptions.ReduceProject(Me.cboNumbers, VectorDesigner.ReduceProject(35724))
        StubProvider.ReduceProject(controlSize, SolutionSite.ReduceProject(151708), SolutionSite.ReduceProject(151712))
        DockingPaneInfo.ReduceProject(Me.cboNumbers, controlSize)
        DeploymentSettings.ReduceProject(Me.cboNumbers, SolutionSite.ReduceProject(151716))
        '
        'chkSearch
        '
        TemplateAttributeDatabaseLayout.ReduceProject(Me.chkSearch, SolutionSite.ReduceProject(151720) <> 0)
        XmlFileType.ReduceProject(controlLocation, SolutionSite.ReduceProject(151724), SolutionSite.ReduceProject(151728))
        ActivatorStream.ReduceProject(Me.chkSearch, controlLocation)
        AspectOptions.ReduceProject(Me.chkSearch, VectorDesigner.ReduceProject(58641))
        StubProvider.ReduceProject(controlSize, SolutionSite.ReduceProject(151732), SolutionSite.ReduceProject(151736))
        DockingPaneInfo.ReduceProject(Me.chkSearch, controlSize)
        DeploymentSettings.ReduceProject(Me.chkSearch, SolutionSite.ReduceProject(151740))
        ContextLoader.ReduceProject(Me.chkSearch, VectorDesigner.ReduceProject(58660))
        EmulatorContext.ReduceProject(Me.chkSearch, SolutionSite.ReduceProject(151744) <> 0)
        '
        'StoreEditor
        '
        Dim scaleDimensions As System.Drawing.SizeF
        ComponentStream.ReduceProject(scaleDimensions, SolutionSite.zz(151748), SolutionSite.zz(151752))
        PageInfo.ReduceProject(Me, scaleDimensions)
        ActivityOptions.ReduceProject(Me, CType(SolutionSite.ReduceProject(151756), System.Windows.Forms.AutoScaleMode))
        StubProvider.ReduceProject(controlSize, SolutionSite.ReduceProject(151760), SolutionSite.ReduceProject(151764))
        BookmarkInvoker.ReduceProject(Me, controlSize)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.chkSearch)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.Label2)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.cboNumbers)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.Button3)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.CommandButton2)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.CommandButton1)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.TypeParcel)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.Label1)
        Connection.ReduceProject(Me, CType(SolutionSite.ReduceProject(151768), System.Windows.Forms.FormBorderStyle))
        ToolboxEditor.ReduceProject(Me, SolutionSite.ReduceProject(151772) <> 0)
        ContextSite.ReduceProject(Me, SolutionSite.ReduceProject(151776) <> 0)
        AspectOptions.ReduceProject(Me, VectorDesigner.ReduceProject(58705))
        PaneProvider.ReduceProject(Me, SolutionSite.ReduceProject(151780) <> 0)
        EmulatorResolver.ReduceProject(Me, CType(SolutionSite.ReduceProject(151784), System.Windows.Forms.FormStartPosition))
        SelectionEventArgs.ReduceProject(Me, VectorDesigner.ReduceProject(58734))
        SolutionEditor.ReduceProject(Me, SolutionSite.ReduceProject(151788) <> 0)
        DiskEventArgs.ReduceProject(Me)
    End Sub
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CommandButton2 As System.Windows.Forms.Button
    Friend WithEvents CommandButton1 As System.Windows.Forms.Button
    Friend WithEvents TypeParcel As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboNumbers As System.Windows.Forms.ComboBox
    Friend WithEvents chkSearch As System.Windows.Forms.CheckBox
End Class
