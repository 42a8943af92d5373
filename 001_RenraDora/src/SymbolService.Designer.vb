<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SymbolService
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        TypeParcel = ToolboxContext.ReduceProject()
        Label2 = BitmapSerializer.ReduceProject()
        cboNumbers = ToolboxContext.ReduceProject()
        Button2 = PartitionTable.ReduceProject()
        Button1 = PartitionTable.ReduceProject()
        Label1 = BitmapSerializer.ReduceProject()
        chkNotRename = FileTable.ReduceProject()
        PathProvider.ReduceProject(Me)
        ActivatorCollection.ReduceProject(TypeParcel, CType(DriveQueue.ReduceProject(120972), ComboBoxStyle))
        ResourceSettings.ReduceProject(TypeParcel, DriveQueue.ReduceProject(120976) <> 0)
        Dim locationBase As Point
        DriveEventArgs.ReduceProject(locationBase, DriveQueue.ReduceProject(120980), DriveQueue.ReduceProject(120984))
        AssistantTable.ReduceProject(TypeParcel, locationBase)
        NodeSettings.ReduceProject(TypeParcel, OutlineProvider.ReduceProject(35637))
        Dim sizeBase As Size
        ToolbarLoader.ReduceProject(sizeBase, DriveQueue.ReduceProject(120988), DriveQueue.ReduceProject(120992))
        Stream.ReduceProject(TypeParcel, sizeBase)
        MenuHelper.ReduceProject(TypeParcel, DriveQueue.ReduceProject(120996))
        MenuItemOptions.ReduceProject(Label2, DriveQueue.ReduceProject(121000) <> 0)
        DriveEventArgs.ReduceProject(locationBase, DriveQueue.ReduceProject(121004), DriveQueue.ReduceProject(121008))
        AssistantTable.ReduceProject(Label2, locationBase)
        NodeSettings.ReduceProject(Label2, OutlineProvider.ReduceProject(27419))
        ToolbarLoader.ReduceProject(sizeBase, DriveQueue.ReduceProject(121012), DriveQueue.ReduceProject(121016))
        Stream.ReduceProject(Label2, sizeBase)
        MenuHelper.ReduceProject(Label2, DriveQueue.ReduceProject(121020))
        MenuStack.ReduceProject(Label2, OutlineProvider.ReduceProject(35658))
        ActivatorCollection.ReduceProject(cboNumbers, CType(DriveQueue.ReduceProject(121024), ComboBoxStyle))
        ResourceSettings.ReduceProject(cboNumbers, DriveQueue.ReduceProject(121028) <> 0)
        DriveEventArgs.ReduceProject(locationBase, DriveQueue.ReduceProject(121032), DriveQueue.ReduceProject(121036))
        AssistantTable.ReduceProject(cboNumbers, locationBase)
        NodeSettings.ReduceProject(cboNumbers, OutlineProvider.ReduceProject(35715))
        ToolbarLoader.ReduceProject(sizeBase, DriveQueue.ReduceProject(121040), DriveQueue.ReduceProject(121044))
        Stream.ReduceProject(cboNumbers, sizeBase)
        MenuHelper.ReduceProject(cboNumbers, DriveQueue.ReduceProject(121048))
        DriveEventArgs.ReduceProject(locationBase, DriveQueue.ReduceProject(121052), DriveQueue.ReduceProject(121056))
        AssistantTable.ReduceProject(Button2, locationBase)
        NodeSettings.ReduceProject(Button2, OutlineProvider.ReduceProject(729))
        ToolbarLoader.ReduceProject(sizeBase, DriveQueue.ReduceProject(121060), DriveQueue.ReduceProject(121064))
        Stream.ReduceProject(Button2, sizeBase)
        MenuHelper.ReduceProject(Button2, DriveQueue.ReduceProject(121068))
        SolutionService.ReduceProject(Button2, OutlineProvider.ReduceProject(27197))
        DomainContext.ReduceProject(Button2, DriveQueue.ReduceProject(121072) <> 0)
        DriveEventArgs.ReduceProject(locationBase, DriveQueue.ReduceProject(121076), DriveQueue.ReduceProject(121080))
        AssistantTable.ReduceProject(Button1, locationBase)
        NodeSettings.ReduceProject(Button1, OutlineProvider.ReduceProject(2206))
        ToolbarLoader.ReduceProject(sizeBase, DriveQueue.ReduceProject(121084), DriveQueue.ReduceProject(121088))
        Stream.ReduceProject(Button1, sizeBase)
        MenuHelper.ReduceProject(Button1, DriveQueue.ReduceProject(121092))
        SolutionService.ReduceProject(Button1, OutlineProvider.ReduceProject(35736))
        DomainContext.ReduceProject(Button1, DriveQueue.ReduceProject(121096) <> 0)
        MenuItemOptions.ReduceProject(Label1, DriveQueue.ReduceProject(121100) <> 0)
        DriveEventArgs.ReduceProject(locationBase, DriveQueue.ReduceProject(121104), DriveQueue.ReduceProject(121108))
        AssistantTable.ReduceProject(Label1, locationBase)
        NodeSettings.ReduceProject(Label1, OutlineProvider.ReduceProject(27808))
        ToolbarLoader.ReduceProject(sizeBase, DriveQueue.ReduceProject(121112), DriveQueue.ReduceProject(121116))
        Stream.ReduceProject(Label1, sizeBase)
        MenuHelper.ReduceProject(Label1, DriveQueue.ReduceProject(121120))
        MenuStack.ReduceProject(Label1, OutlineProvider.ReduceProject(35757))
        SymbolProvider.ReduceProject(chkNotRename, DriveQueue.ReduceProject(121124) <> 0)
        DriveEventArgs.ReduceProject(locationBase, DriveQueue.ReduceProject(121128), DriveQueue.ReduceProject(121132))
        AssistantTable.ReduceProject(chkNotRename, locationBase)
        NodeSettings.ReduceProject(chkNotRename, OutlineProvider.ReduceProject(35788))
        ToolbarLoader.ReduceProject(sizeBase, DriveQueue.ReduceProject(121136), DriveQueue.ReduceProject(121140))
        Stream.ReduceProject(chkNotRename, sizeBase)
        MenuHelper.ReduceProject(chkNotRename, DriveQueue.ReduceProject(121144))
        SolutionService.ReduceProject(chkNotRename, OutlineProvider.ReduceProject(35813))
        DomainContext.ReduceProject(chkNotRename, DriveQueue.ReduceProject(121148) <> 0)
        Dim scaleBase As SizeF
        ActivatorLoader.ReduceProject(scaleBase, DriveQueue.zz(121152), DriveQueue.zz(121156))
        AssemblyFactory.ReduceProject(Me, scaleBase)
        DatabaseStack.ReduceProject(Me, CType(DriveQueue.ReduceProject(121160), AutoScaleMode))
        ToolbarLoader.ReduceProject(sizeBase, DriveQueue.ReduceProject(121164), DriveQueue.ReduceProject(121168))
        QueueConverter.ReduceProject(Me, sizeBase)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), chkNotRename)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Label1)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), cboNumbers)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Button2)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Button1)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), TypeParcel)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Label2)
        SolutionAttribute.ReduceProject(Me, CType(DriveQueue.ReduceProject(121172), FormBorderStyle))
        FileEditor.ReduceProject(Me, DriveQueue.ReduceProject(121176) <> 0)
        CommandScope.ReduceProject(Me, DriveQueue.ReduceProject(121180) <> 0)
        NodeSettings.ReduceProject(Me, OutlineProvider.ReduceProject(35878))
        ActivatorSerializer.ReduceProject(Me, DriveQueue.ReduceProject(121184) <> 0)
        BuilderType.ReduceProject(Me, CType(DriveQueue.ReduceProject(121188), FormStartPosition))
        PartitionSite.ReduceProject(Me, OutlineProvider.ReduceProject(35913))
        XmlFileConverter.ReduceProject(Me, DriveQueue.ReduceProject(121192) <> 0)
        ReferenceTable.ReduceProject(Me)
    End Sub
    Friend WithEvents TypeParcel As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboNumbers As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkNotRename As System.Windows.Forms.CheckBox
End Class
