Imports MyPlugin.myFunctions2
Imports RenraDor.myFunctions3
Imports RenraDor.My_classes
Imports RenraDor.KR_Setting_project
Imports RenraDor.ModuleProjectSetting
Imports RenraDor.TagFunctions

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Stub
    Inherits System.Windows.Forms.Form

    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                NetworkEditor.ReduceProject(components)
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Frame7 = QueueProvider.ReduceProject()
        Me.txtZone42 = ContextScope.ReduceProject()
        Me.Label80 = BitmapSerializer.ReduceProject()
        Me.Label78 = BitmapSerializer.ReduceProject()
        Me.Label1 = BitmapSerializer.ReduceProject()
        Me.cboGroupAtr = ToolboxContext.ReduceProject()
        Me.btnCalcLB = PartitionTable.ReduceProject()
        Me.BtnCalcLBClose = PartitionTable.ReduceProject()
        PathProvider.ReduceProject(Me.Frame7)
        PathProvider.ReduceProject(Me)
        '
        'Frame7
        '
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Frame7), Me.txtZone42)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Frame7), Me.Label80)
        DomainSet.ReduceProject(Resource.ReduceProject(Me.Frame7), Me.Label78)
        Dim pt As Point
        DriveEventArgs.ReduceProject(pt, DriveQueue.ReduceProject(118808), DriveQueue.ReduceProject(118812))
        AssistantTable.ReduceProject(Me.Frame7, pt)
        NodeSettings.ReduceProject(Me.Frame7, OutlineProvider.ReduceProject(32575))
        Dim sz As Size
        ToolbarLoader.ReduceProject(sz, DriveQueue.ReduceProject(118816), DriveQueue.ReduceProject(118820))
        Stream.ReduceProject(Me.Frame7, sz)
        MenuHelper.ReduceProject(Me.Frame7, DriveQueue.ReduceProject(118824))
        AddinFactory.ReduceProject(Me.Frame7, DriveQueue.ReduceProject(118828) <> 0)
        MenuCollection.ReduceProject(Me.Frame7, OutlineProvider.ReduceProject(32588))
        '
        'txtZone42
        '
        DriveEventArgs.ReduceProject(pt, DriveQueue.ReduceProject(118832), DriveQueue.ReduceProject(118836))
        AssistantTable.ReduceProject(Me.txtZone42, pt)
        NodeSettings.ReduceProject(Me.txtZone42, OutlineProvider.ReduceProject(32637))
        ToolbarLoader.ReduceProject(sz, DriveQueue.ReduceProject(118840), DriveQueue.ReduceProject(118844))
        Stream.ReduceProject(Me.txtZone42, sz)
        MenuHelper.ReduceProject(Me.txtZone42, DriveQueue.ReduceProject(118848))
        '
        'Label80
        '
        MenuItemOptions.ReduceProject(Me.Label80, DriveQueue.ReduceProject(118852) <> 0)
        DriveEventArgs.ReduceProject(pt, DriveQueue.ReduceProject(118856), DriveQueue.ReduceProject(118860))
        AssistantTable.ReduceProject(Me.Label80, pt)
        NodeSettings.ReduceProject(Me.Label80, OutlineProvider.ReduceProject(32656))
        ToolbarLoader.ReduceProject(sz, DriveQueue.ReduceProject(118864), DriveQueue.ReduceProject(118868))
        Stream.ReduceProject(Me.Label80, sz)
        MenuHelper.ReduceProject(Me.Label80, DriveQueue.ReduceProject(118872))
        MenuStack.ReduceProject(Me.Label80, OutlineProvider.ReduceProject(32671))
        '
        'Label78
        '
        DriveEventArgs.ReduceProject(pt, DriveQueue.ReduceProject(118876), DriveQueue.ReduceProject(118880))
        AssistantTable.ReduceProject(Me.Label78, pt)
        NodeSettings.ReduceProject(Me.Label78, OutlineProvider.ReduceProject(32704))
        ToolbarLoader.ReduceProject(sz, DriveQueue.ReduceProject(118884), DriveQueue.ReduceProject(118888))
        Stream.ReduceProject(Me.Label78, sz)
        MenuHelper.ReduceProject(Me.Label78, DriveQueue.ReduceProject(118892))
        MenuStack.ReduceProject(Me.Label78, OutlineProvider.ReduceProject(32719))
        '
        'Label1
        '
        MenuItemOptions.ReduceProject(Me.Label1, DriveQueue.ReduceProject(118896) <> 0)
        DriveEventArgs.ReduceProject(pt, DriveQueue.ReduceProject(118900), DriveQueue.ReduceProject(118904))
        AssistantTable.ReduceProject(Me.Label1, pt)
        NodeSettings.ReduceProject(Me.Label1, OutlineProvider.ReduceProject(27808))
        ToolbarLoader.ReduceProject(sz, DriveQueue.ReduceProject(118908), DriveQueue.ReduceProject(118912))
        Stream.ReduceProject(Me.Label1, sz)
        MenuHelper.ReduceProject(Me.Label1, DriveQueue.ReduceProject(118916))
        MenuStack.ReduceProject(Me.Label1, OutlineProvider.ReduceProject(32740))
        '
        'cboGroupAtr
        '
        ActivatorCollection.ReduceProject(Me.cboGroupAtr, DriveQueue.ReduceProject(118920))
        ResourceSettings.ReduceProject(Me.cboGroupAtr, DriveQueue.ReduceProject(118924) <> 0)
        DriveEventArgs.ReduceProject(pt, DriveQueue.ReduceProject(118928), DriveQueue.ReduceProject(118932))
        AssistantTable.ReduceProject(Me.cboGroupAtr, pt)
        NodeSettings.ReduceProject(Me.cboGroupAtr, OutlineProvider.ReduceProject(32765))
        ToolbarLoader.ReduceProject(sz, DriveQueue.ReduceProject(118936), DriveQueue.ReduceProject(118940))
        Stream.ReduceProject(Me.cboGroupAtr, sz)
        MenuHelper.ReduceProject(Me.cboGroupAtr, DriveQueue.ReduceProject(118944))
        '
        'btnCalcLB
        '
        DriveEventArgs.ReduceProject(pt, DriveQueue.ReduceProject(118948), DriveQueue.ReduceProject(118952))
        AssistantTable.ReduceProject(Me.btnCalcLB, pt)
        NodeSettings.ReduceProject(Me.btnCalcLB, OutlineProvider.ReduceProject(32788))
        ToolbarLoader.ReduceProject(sz, DriveQueue.ReduceProject(118956), DriveQueue.ReduceProject(118960))
        Stream.ReduceProject(Me.btnCalcLB, sz)
        MenuHelper.ReduceProject(Me.btnCalcLB, DriveQueue.ReduceProject(118964))
        SolutionService.ReduceProject(Me.btnCalcLB, OutlineProvider.ReduceProject(32807))
        DomainContext.ReduceProject(Me.btnCalcLB, DriveQueue.ReduceProject(118968) <> 0)
        '
        'BtnCalcLBClose
        '
        DriveEventArgs.ReduceProject(pt, DriveQueue.ReduceProject(118972), DriveQueue.ReduceProject(118976))
        AssistantTable.ReduceProject(Me.BtnCalcLBClose, pt)
        NodeSettings.ReduceProject(Me.BtnCalcLBClose, OutlineProvider.ReduceProject(32826))
        ToolbarLoader.ReduceProject(sz, DriveQueue.ReduceProject(118980), DriveQueue.ReduceProject(118984))
        Stream.ReduceProject(Me.BtnCalcLBClose, sz)
        MenuHelper.ReduceProject(Me.BtnCalcLBClose, DriveQueue.ReduceProject(118988))
        SolutionService.ReduceProject(Me.BtnCalcLBClose, OutlineProvider.ReduceProject(1779))
        DomainContext.ReduceProject(Me.BtnCalcLBClose, DriveQueue.ReduceProject(118992) <> 0)
        '
        'Stub
        '
        Dim szf As SizeF
        ActivatorLoader.ReduceProject(szf, DriveQueue.zz(118996), DriveQueue.zz(119000))
        AssemblyFactory.ReduceProject(Me, szf)
        DatabaseStack.ReduceProject(Me, DriveQueue.ReduceProject(119004))
        ToolbarLoader.ReduceProject(sz, DriveQueue.ReduceProject(119008), DriveQueue.ReduceProject(119012))
        QueueConverter.ReduceProject(Me, sz)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.BtnCalcLBClose)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.btnCalcLB)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.cboGroupAtr)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.Label1)
        DomainSet.ReduceProject(Resource.ReduceProject(Me), Me.Frame7)
        SolutionAttribute.ReduceProject(Me, DriveQueue.ReduceProject(119016))
        FileEditor.ReduceProject(Me, DriveQueue.ReduceProject(119020) <> 0)
        CommandScope.ReduceProject(Me, DriveQueue.ReduceProject(119024) <> 0)
        NodeSettings.ReduceProject(Me, OutlineProvider.ReduceProject(32855))
        ActivatorSerializer.ReduceProject(Me, DriveQueue.ReduceProject(119028) <> 0)
        BuilderType.ReduceProject(Me, DriveQueue.ReduceProject(119032))
        PartitionSite.ReduceProject(Me, OutlineProvider.ReduceProject(32874))
        XmlFileConverter.ReduceProject(Me.Frame7, DriveQueue.ReduceProject(119036) <> 0)
        ReferenceTable.ReduceProject(Me.Frame7)
        XmlFileConverter.ReduceProject(Me, DriveQueue.ReduceProject(119040) <> 0)
        ReferenceTable.ReduceProject(Me)

    End Sub
    Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents txtZone42 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboGroupAtr As System.Windows.Forms.ComboBox
    Friend WithEvents btnCalcLB As System.Windows.Forms.Button
    Friend WithEvents BtnCalcLBClose As System.Windows.Forms.Button
End Class
