<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NodeFactory
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (pathHeader Is Nothing) Then
                    pathHeader.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub


    'Required by the Windows Form Designer
    Private pathHeader As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TypeParcel = StubType.NavigateCondition()
        Me.Label2 = EditorDesigner.NavigateCondition()
        Me.cboNumbers = StubType.NavigateCondition()
        Me.Button2 = ViewSet.NavigateCondition()
        Me.Button1 = ViewSet.NavigateCondition()
        Me.Label1 = EditorDesigner.NavigateCondition()
        Me.chkNotRename = ConfigInvoker.NavigateCondition()
        WindowQueue.NavigateCondition(Me)
        '
        'TypeParcel
        '
        PaneCollection.NavigateCondition(Me.TypeParcel, ConditionFactory.NavigateCondition(120992))
        MemorySettings.NavigateCondition(Me.TypeParcel, ConditionFactory.NavigateCondition(120996) <> 0)
        Dim pointValue As System.Drawing.Point = Nothing
        TextFileService.NavigateCondition(pointValue, ConditionFactory.NavigateCondition(121000), ConditionFactory.NavigateCondition(121004))
        DockingPaneTable.NavigateCondition(Me.TypeParcel, pointValue)
        Symbol.NavigateCondition(Me.TypeParcel, TreeNodeSerializer.NavigateCondition(35830))
        Dim sizeValue As System.Drawing.Size = Nothing
        ImageHelper.NavigateCondition(sizeValue, ConditionFactory.NavigateCondition(121008), ConditionFactory.NavigateCondition(121012))
        ActionStream.NavigateCondition(Me.TypeParcel, sizeValue)
        Database.NavigateCondition(Me.TypeParcel, ConditionFactory.NavigateCondition(121016))
        '
        'Label2
        '
        DeviceResolver.NavigateCondition(Me.Label2, ConditionFactory.NavigateCondition(121020) <> 0)
        TextFileService.NavigateCondition(pointValue, ConditionFactory.NavigateCondition(121024), ConditionFactory.NavigateCondition(121028))
        DockingPaneTable.NavigateCondition(Me.Label2, pointValue)
        Symbol.NavigateCondition(Me.Label2, TreeNodeSerializer.NavigateCondition(27612))
        ImageHelper.NavigateCondition(sizeValue, ConditionFactory.NavigateCondition(121032), ConditionFactory.NavigateCondition(121036))
        ActionStream.NavigateCondition(Me.Label2, sizeValue)
        Database.NavigateCondition(Me.Label2, ConditionFactory.NavigateCondition(121040))
        ActionStack.NavigateCondition(Me.Label2, TreeNodeSerializer.NavigateCondition(35851))
        '
        'cboNumbers
        '
        PaneCollection.NavigateCondition(Me.cboNumbers, ConditionFactory.NavigateCondition(121044))
        MemorySettings.NavigateCondition(Me.cboNumbers, ConditionFactory.NavigateCondition(121048) <> 0)
        TextFileService.NavigateCondition(pointValue, ConditionFactory.NavigateCondition(121052), ConditionFactory.NavigateCondition(121056))
        DockingPaneTable.NavigateCondition(Me.cboNumbers, pointValue)
        Symbol.NavigateCondition(Me.cboNumbers, TreeNodeSerializer.NavigateCondition(35908))
        ImageHelper.NavigateCondition(sizeValue, ConditionFactory.NavigateCondition(121060), ConditionFactory.NavigateCondition(121064))
        ActionStream.NavigateCondition(Me.cboNumbers, sizeValue)
        Database.NavigateCondition(Me.cboNumbers, ConditionFactory.NavigateCondition(121068))
        '
        'Button2
        '
        TextFileService.NavigateCondition(pointValue, ConditionFactory.NavigateCondition(121072), ConditionFactory.NavigateCondition(121076))
        DockingPaneTable.NavigateCondition(Me.Button2, pointValue)
        Symbol.NavigateCondition(Me.Button2, TreeNodeSerializer.NavigateCondition(728))
        ImageHelper.NavigateCondition(sizeValue, ConditionFactory.NavigateCondition(121080), ConditionFactory.NavigateCondition(121084))
        ActionStream.NavigateCondition(Me.Button2, sizeValue)
        Database.NavigateCondition(Me.Button2, ConditionFactory.NavigateCondition(121088))
        MenuScope.NavigateCondition(Me.Button2, TreeNodeSerializer.NavigateCondition(27390))
        WindowSettings.NavigateCondition(Me.Button2, ConditionFactory.NavigateCondition(121092) <> 0)
        '
        'Button1
        '
        TextFileService.NavigateCondition(pointValue, ConditionFactory.NavigateCondition(121096), ConditionFactory.NavigateCondition(121100))
        DockingPaneTable.NavigateCondition(Me.Button1, pointValue)
        Symbol.NavigateCondition(Me.Button1, TreeNodeSerializer.NavigateCondition(700))
        ImageHelper.NavigateCondition(sizeValue, ConditionFactory.NavigateCondition(121104), ConditionFactory.NavigateCondition(121108))
        ActionStream.NavigateCondition(Me.Button1, sizeValue)
        Database.NavigateCondition(Me.Button1, ConditionFactory.NavigateCondition(121112))
        MenuScope.NavigateCondition(Me.Button1, TreeNodeSerializer.NavigateCondition(35929))
        WindowSettings.NavigateCondition(Me.Button1, ConditionFactory.NavigateCondition(121116) <> 0)
        '
        'Label1
        '
        DeviceResolver.NavigateCondition(Me.Label1, ConditionFactory.NavigateCondition(121120) <> 0)
        TextFileService.NavigateCondition(pointValue, ConditionFactory.NavigateCondition(121124), ConditionFactory.NavigateCondition(121128))
        DockingPaneTable.NavigateCondition(Me.Label1, pointValue)
        Symbol.NavigateCondition(Me.Label1, TreeNodeSerializer.NavigateCondition(28001))
        ImageHelper.NavigateCondition(sizeValue, ConditionFactory.NavigateCondition(121132), ConditionFactory.NavigateCondition(121136))
        ActionStream.NavigateCondition(Me.Label1, sizeValue)
        Database.NavigateCondition(Me.Label1, ConditionFactory.NavigateCondition(121140))
        ActionStack.NavigateCondition(Me.Label1, TreeNodeSerializer.NavigateCondition(35950))
        '
        'chkNotRename
        '
        SelectionInvoker.NavigateCondition(Me.chkNotRename, ConditionFactory.NavigateCondition(121144) <> 0)
        TextFileService.NavigateCondition(pointValue, ConditionFactory.NavigateCondition(121148), ConditionFactory.NavigateCondition(121152))
        DockingPaneTable.NavigateCondition(Me.chkNotRename, pointValue)
        Symbol.NavigateCondition(Me.chkNotRename, TreeNodeSerializer.NavigateCondition(35981))
        ImageHelper.NavigateCondition(sizeValue, ConditionFactory.NavigateCondition(121156), ConditionFactory.NavigateCondition(121160))
        ActionStream.NavigateCondition(Me.chkNotRename, sizeValue)
        Database.NavigateCondition(Me.chkNotRename, ConditionFactory.NavigateCondition(121164))
        MenuScope.NavigateCondition(Me.chkNotRename, TreeNodeSerializer.NavigateCondition(36006))
        WindowSettings.NavigateCondition(Me.chkNotRename, ConditionFactory.NavigateCondition(121168) <> 0)
        '
        'NodeFactory
        '
        Dim scaleValue As System.Drawing.SizeF = Nothing
        SolutionSerializer.NavigateCondition(scaleValue, ConditionFactory.zv(121172), ConditionFactory.zv(121176))
        TemplateManager.NavigateCondition(Me, scaleValue)
        NetworkSettings.NavigateCondition(Me, ConditionFactory.NavigateCondition(121180))
        ImageHelper.NavigateCondition(sizeValue, ConditionFactory.NavigateCondition(121184), ConditionFactory.NavigateCondition(121188))
        ReferenceCollection.NavigateCondition(Me, sizeValue)
        MenuItemManager.NavigateCondition(ComponentSerializer.NavigateCondition(Me), Me.chkNotRename)
        MenuItemManager.NavigateCondition(ComponentSerializer.NavigateCondition(Me), Me.Label1)
        MenuItemManager.NavigateCondition(ComponentSerializer.NavigateCondition(Me), Me.cboNumbers)
        MenuItemManager.NavigateCondition(ComponentSerializer.NavigateCondition(Me), Me.Button2)
        MenuItemManager.NavigateCondition(ComponentSerializer.NavigateCondition(Me), Me.Button1)
        MenuItemManager.NavigateCondition(ComponentSerializer.NavigateCondition(Me), Me.TypeParcel)
        MenuItemManager.NavigateCondition(ComponentSerializer.NavigateCondition(Me), Me.Label2)
        BuilderCollection.NavigateCondition(Me, ConditionFactory.NavigateCondition(121192))
        AspectStream.NavigateCondition(Me, ConditionFactory.NavigateCondition(121196) <> 0)
        GroupFactory.NavigateCondition(Me, ConditionFactory.NavigateCondition(121200) <> 0)
        Symbol.NavigateCondition(Me, TreeNodeSerializer.NavigateCondition(36071))
        PaneEventArgs.NavigateCondition(Me, ConditionFactory.NavigateCondition(121204) <> 0)
        MenuItemDictionary.NavigateCondition(Me, ConditionFactory.NavigateCondition(121208))
        FunctionHelper.NavigateCondition(Me, TreeNodeSerializer.NavigateCondition(36106))
        DockingPaneScope.NavigateCondition(Me, ConditionFactory.NavigateCondition(121212) <> 0)
        TextFileProvider.NavigateCondition(Me)
    End Sub

    Friend WithEvents TypeParcel As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboNumbers As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label

    Friend WithEvents chkNotRename As System.Windows.Forms.CheckBox
End Class
