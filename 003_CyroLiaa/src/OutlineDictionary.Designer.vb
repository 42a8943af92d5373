<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class OutlineDictionary
    Inherits System.Windows.Forms.Form

    ' Clean up any resources being used.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    ' form codes
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button5 = QueueManager.ReduceProject()
        Me.Button1 = QueueManager.ReduceProject()
        Me.Button2 = QueueManager.ReduceProject()
        Me.Button3 = QueueManager.ReduceProject()
        Me.Button4 = QueueManager.ReduceProject()
        Me.Button6 = QueueManager.ReduceProject()
        Me.Button7 = QueueManager.ReduceProject()
        Me.Button8 = QueueManager.ReduceProject()
        Me.Button9 = QueueManager.ReduceProject()
        Me.Button10 = QueueManager.ReduceProject()
        Me.Button11 = QueueManager.ReduceProject()
        Store.ReduceProject(Me)
        Dim buttonLocation As System.Drawing.Point
        Dim buttonSize As System.Drawing.Size
        '
        'Button5
        '
        XmlFileType.ReduceProject(buttonLocation, SolutionSite.ReduceProject(5024), SolutionSite.ReduceProject(5028))
        ActivatorStream.ReduceProject(Me.Button5, buttonLocation)
        AspectOptions.ReduceProject(Me.Button5, VectorDesigner.ReduceProject(5358))
        StubProvider.ReduceProject(buttonSize, SolutionSite.ReduceProject(5032), SolutionSite.ReduceProject(5036))
        DockingPaneInfo.ReduceProject(Me.Button5, buttonSize)
        DeploymentSettings.ReduceProject(Me.Button5, SolutionSite.ReduceProject(5040))
        ContextLoader.ReduceProject(Me.Button5, VectorDesigner.ReduceProject(5373))
        EmulatorContext.ReduceProject(Me.Button5, SolutionSite.ReduceProject(5044) <> 0)
        '
        'Button1
        '
        XmlFileType.ReduceProject(buttonLocation, SolutionSite.ReduceProject(5048), SolutionSite.ReduceProject(5052))
        ActivatorStream.ReduceProject(Me.Button1, buttonLocation)
        AspectOptions.ReduceProject(Me.Button1, VectorDesigner.ReduceProject(2206))
        StubProvider.ReduceProject(buttonSize, SolutionSite.ReduceProject(5056), SolutionSite.ReduceProject(5060))
        DockingPaneInfo.ReduceProject(Me.Button1, buttonSize)
        DeploymentSettings.ReduceProject(Me.Button1, SolutionSite.ReduceProject(5064))
        ContextLoader.ReduceProject(Me.Button1, VectorDesigner.ReduceProject(5406))
        EmulatorContext.ReduceProject(Me.Button1, SolutionSite.ReduceProject(5068) <> 0)
        '
        'Button2
        '
        XmlFileType.ReduceProject(buttonLocation, SolutionSite.ReduceProject(5072), SolutionSite.ReduceProject(5076))
        ActivatorStream.ReduceProject(Me.Button2, buttonLocation)
        AspectOptions.ReduceProject(Me.Button2, VectorDesigner.ReduceProject(729))
        StubProvider.ReduceProject(buttonSize, SolutionSite.ReduceProject(5080), SolutionSite.ReduceProject(5084))
        DockingPaneInfo.ReduceProject(Me.Button2, buttonSize)
        DeploymentSettings.ReduceProject(Me.Button2, SolutionSite.ReduceProject(5088))
        ContextLoader.ReduceProject(Me.Button2, VectorDesigner.ReduceProject(5419))
        EmulatorContext.ReduceProject(Me.Button2, SolutionSite.ReduceProject(5092) <> 0)
        '
        'Button3
        '
        XmlFileType.ReduceProject(buttonLocation, SolutionSite.ReduceProject(5096), SolutionSite.ReduceProject(5100))
        ActivatorStream.ReduceProject(Me.Button3, buttonLocation)
        AspectOptions.ReduceProject(Me.Button3, VectorDesigner.ReduceProject(5428))
        StubProvider.ReduceProject(buttonSize, SolutionSite.ReduceProject(5104), SolutionSite.ReduceProject(5108))
        DockingPaneInfo.ReduceProject(Me.Button3, buttonSize)
        DeploymentSettings.ReduceProject(Me.Button3, SolutionSite.ReduceProject(5112))
        ContextLoader.ReduceProject(Me.Button3, VectorDesigner.ReduceProject(5443))
        EmulatorContext.ReduceProject(Me.Button3, SolutionSite.ReduceProject(5116) <> 0)
        '
        'Button4
        '
        XmlFileType.ReduceProject(buttonLocation, SolutionSite.ReduceProject(5120), SolutionSite.ReduceProject(5124))
        ActivatorStream.ReduceProject(Me.Button4, buttonLocation)
        AspectOptions.ReduceProject(Me.Button4, VectorDesigner.ReduceProject(2234))
        StubProvider.ReduceProject(buttonSize, SolutionSite.ReduceProject(5128), SolutionSite.ReduceProject(5132))
        DockingPaneInfo.ReduceProject(Me.Button4, buttonSize)
        DeploymentSettings.ReduceProject(Me.Button4, SolutionSite.ReduceProject(5136))
        ContextLoader.ReduceProject(Me.Button4, VectorDesigner.ReduceProject(5456))
        EmulatorContext.ReduceProject(Me.Button4, SolutionSite.ReduceProject(5140) <> 0)
        '
        'Button6
        '
        XmlFileType.ReduceProject(buttonLocation, SolutionSite.ReduceProject(5144), SolutionSite.ReduceProject(5148))
        ActivatorStream.ReduceProject(Me.Button6, buttonLocation)
        AspectOptions.ReduceProject(Me.Button6, VectorDesigner.ReduceProject(5465))
        StubProvider.ReduceProject(buttonSize, SolutionSite.ReduceProject(5152), SolutionSite.ReduceProject(5156))
        DockingPaneInfo.ReduceProject(Me.Button6, buttonSize)
        DeploymentSettings.ReduceProject(Me.Button6, SolutionSite.ReduceProject(5160))
        ContextLoader.ReduceProject(Me.Button6, VectorDesigner.ReduceProject(5480))
        EmulatorContext.ReduceProject(Me.Button6, SolutionSite.ReduceProject(5164) <> 0)
        '
        'Button7
        '
        XmlFileType.ReduceProject(buttonLocation, SolutionSite.ReduceProject(5168), SolutionSite.ReduceProject(5172))
        ActivatorStream.ReduceProject(Me.Button7, buttonLocation)
        AspectOptions.ReduceProject(Me.Button7, VectorDesigner.ReduceProject(5489))
        StubProvider.ReduceProject(buttonSize, SolutionSite.ReduceProject(5176), SolutionSite.ReduceProject(5180))
        DockingPaneInfo.ReduceProject(Me.Button7, buttonSize)
        DeploymentSettings.ReduceProject(Me.Button7, SolutionSite.ReduceProject(5184))
        ContextLoader.ReduceProject(Me.Button7, VectorDesigner.ReduceProject(5504))
        EmulatorContext.ReduceProject(Me.Button7, SolutionSite.ReduceProject(5188) <> 0)
        '
        'Button8
        '
        XmlFileType.ReduceProject(buttonLocation, SolutionSite.ReduceProject(5192), SolutionSite.ReduceProject(5196))
        ActivatorStream.ReduceProject(Me.Button8, buttonLocation)
        AspectOptions.ReduceProject(Me.Button8, VectorDesigner.ReduceProject(5517))
        StubProvider.ReduceProject(buttonSize, SolutionSite.ReduceProject(5200), SolutionSite.ReduceProject(5204))
        DockingPaneInfo.ReduceProject(Me.Button8, buttonSize)
        DeploymentSettings.ReduceProject(Me.Button8, SolutionSite.ReduceProject(5208))
        ContextLoader.ReduceProject(Me.Button8, VectorDesigner.ReduceProject(5532))
        EmulatorContext.ReduceProject(Me.Button8, SolutionSite.ReduceProject(5212) <> 0)
        '
        'Button9
        '
        XmlFileType.ReduceProject(buttonLocation, SolutionSite.ReduceProject(5216), SolutionSite.ReduceProject(5220))
        ActivatorStream.ReduceProject(Me.Button9, buttonLocation)
        AspectOptions.ReduceProject(Me.Button9, VectorDesigner.ReduceProject(5541))
        StubProvider.ReduceProject(buttonSize, SolutionSite.ReduceProject(5224), SolutionSite.ReduceProject(5228))
        DockingPaneInfo.ReduceProject(Me.Button9, buttonSize)
        DeploymentSettings.ReduceProject(Me.Button9, SolutionSite.ReduceProject(5232))
        ContextLoader.ReduceProject(Me.Button9, VectorDesigner.ReduceProject(5556))
        EmulatorContext.ReduceProject(Me.Button9, SolutionSite.ReduceProject(5236) <> 0)
        '
        'Button10
        '
        XmlFileType.ReduceProject(buttonLocation, SolutionSite.ReduceProject(5240), SolutionSite.ReduceProject(5244))
        ActivatorStream.ReduceProject(Me.Button10, buttonLocation)
        AspectOptions.ReduceProject(Me.Button10, VectorDesigner.ReduceProject(5569))
        StubProvider.ReduceProject(buttonSize, SolutionSite.ReduceProject(5248), SolutionSite.ReduceProject(5252))
        DockingPaneInfo.ReduceProject(Me.Button10, buttonSize)
        DeploymentSettings.ReduceProject(Me.Button10, SolutionSite.ReduceProject(5256))
        ContextLoader.ReduceProject(Me.Button10, VectorDesigner.ReduceProject(5586))
        EmulatorContext.ReduceProject(Me.Button10, SolutionSite.ReduceProject(5260) <> 0)
        '
        'Button11
        '
        AddinSet.ReduceProject(Me.Button11, SolutionSite.ReduceProject(5264) <> 0)
        XmlFileType.ReduceProject(buttonLocation, SolutionSite.ReduceProject(5268), SolutionSite.ReduceProject(5272))
        ActivatorStream.ReduceProject(Me.Button11, buttonLocation)
        AspectOptions.ReduceProject(Me.Button11, VectorDesigner.ReduceProject(5617))
        StubProvider.ReduceProject(buttonSize, SolutionSite.ReduceProject(5276), SolutionSite.ReduceProject(5280))
        DockingPaneInfo.ReduceProject(Me.Button11, buttonSize)
        DeploymentSettings.ReduceProject(Me.Button11, SolutionSite.ReduceProject(5284))
        ContextLoader.ReduceProject(Me.Button11, VectorDesigner.ReduceProject(5634))
        EmulatorContext.ReduceProject(Me.Button11, SolutionSite.ReduceProject(5288) <> 0)
        '
        'OutlineDictionary
        '
        Dim scaleDimensions As System.Drawing.SizeF
        ComponentStream.ReduceProject(scaleDimensions, SolutionSite.zz(5292), SolutionSite.zz(5296))
        PageInfo.ReduceProject(Me, scaleDimensions)
        ActivityOptions.ReduceProject(Me, CType(SolutionSite.ReduceProject(5300), System.Windows.Forms.AutoScaleMode))
        StubProvider.ReduceProject(buttonSize, SolutionSite.ReduceProject(5304), SolutionSite.ReduceProject(5308))
        BookmarkInvoker.ReduceProject(Me, buttonSize)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.Button11)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.Button10)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.Button9)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.Button8)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.Button7)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.Button6)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.Button4)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.Button3)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.Button2)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.Button1)
        ReferenceEventArgs.ReduceProject(DiskManager.ReduceProject(Me), Me.Button5)
        Connection.ReduceProject(Me, CType(SolutionSite.ReduceProject(5312), System.Windows.Forms.FormBorderStyle))
        ToolboxEditor.ReduceProject(Me, SolutionSite.ReduceProject(5316) <> 0)
        ContextSite.ReduceProject(Me, SolutionSite.ReduceProject(5320) <> 0)
        AspectOptions.ReduceProject(Me, VectorDesigner.ReduceProject(5669))
        PaneProvider.ReduceProject(Me, SolutionSite.ReduceProject(5324) <> 0)
        EmulatorResolver.ReduceProject(Me, CType(SolutionSite.ReduceProject(5328), System.Windows.Forms.FormStartPosition))
        SelectionEventArgs.ReduceProject(Me, VectorDesigner.ReduceProject(5694))
        SolutionEditor.ReduceProject(Me, SolutionSite.ReduceProject(5332) <> 0)
    End Sub

    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button

End Class
