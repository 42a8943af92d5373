' StreamLayout's controls as StreamLayout.InitializeLayout.vb reads and sets them: the n-th control it creates is the n-th it sets up, and each getter and setter pair reaches one field of the form.
Partial Class StreamLayout

    Friend Function ReduceProject() As System.Windows.Forms.TabControl
        Return TabControl1
    End Function

    Friend Sub OrderBookmark(ByVal value As System.Windows.Forms.TabControl)
        TabControl1 = value
    End Sub

    Friend Function UnregisterProject() As System.Windows.Forms.TabPage
        Return TabPage1
    End Function

    Friend Sub DisposeAspect(ByVal value As System.Windows.Forms.TabPage)
        TabPage1 = value
    End Sub

    Friend Function ChangeReference() As System.Windows.Forms.GroupBox
        Return GroupBox1
    End Function

    Friend Sub DeleteAspect(ByVal value As System.Windows.Forms.GroupBox)
        GroupBox1 = value
    End Sub

    Friend Function CloneClient() As System.Windows.Forms.ComboBox
        Return cboLayerPointDrw
    End Function

    Friend Sub CheckMenuItem(ByVal value As System.Windows.Forms.ComboBox)
        cboLayerPointDrw = value
    End Sub

    Friend Function DisableControl() As System.Windows.Forms.Label
        Return Label27
    End Function

    Friend Sub AllocateBitmap(ByVal value As System.Windows.Forms.Label)
        Label27 = value
    End Sub

    Friend Function ChangeDevice() As System.Windows.Forms.Label
        Return Label28
    End Function

    Friend Sub AllocateFunction(ByVal value As System.Windows.Forms.Label)
        Label28 = value
    End Sub

    Friend Function DisposeNode() As System.Windows.Forms.ComboBox
        Return UslZnakiPoint
    End Function

    Friend Sub EditOptions(ByVal value As System.Windows.Forms.ComboBox)
        UslZnakiPoint = value
    End Sub

    Friend Function NavigateFunction() As System.Windows.Forms.Label
        Return Label29
    End Function

    Friend Sub AddCondition(ByVal value As System.Windows.Forms.Label)
        Label29 = value
    End Sub

    Friend Function TestFile() As System.Windows.Forms.ComboBox
        Return OboznachParcel
    End Function

    Friend Sub ProcessEmulator(ByVal value As System.Windows.Forms.ComboBox)
        OboznachParcel = value
    End Sub

    Friend Function JoinBookmark() As System.Windows.Forms.ComboBox
        Return cboLayerPointDrwParc
    End Function

    Friend Sub ReduceAddin(ByVal value As System.Windows.Forms.ComboBox)
        cboLayerPointDrwParc = value
    End Sub

    Friend Function ExitDevice() As System.Windows.Forms.Label
        Return Label30
    End Function

    Friend Sub BuildVector(ByVal value As System.Windows.Forms.Label)
        Label30 = value
    End Sub

    Friend Function CleanOutline() As System.Windows.Forms.Label
        Return Label32
    End Function

    Friend Sub FreeBuilder(ByVal value As System.Windows.Forms.Label)
        Label32 = value
    End Sub

    Friend Function IncreaseToolbox() As System.Windows.Forms.ComboBox
        Return cboLayerDefRule
    End Function

    Friend Sub UnregisterDomain(ByVal value As System.Windows.Forms.ComboBox)
        cboLayerDefRule = value
    End Sub

    Friend Function AddSymbol() As System.Windows.Forms.Label
        Return Label31
    End Function

    Friend Sub FreePath(ByVal value As System.Windows.Forms.Label)
        Label31 = value
    End Sub

    Friend Function NavigatePlugin() As System.Windows.Forms.ComboBox
        Return cboLayerDefRuleGeo
    End Function

    Friend Sub LoadTemplate(ByVal value As System.Windows.Forms.ComboBox)
        cboLayerDefRuleGeo = value
    End Sub

    Friend Function DisableComponent() As System.Windows.Forms.ComboBox
        Return cboGroupRuleDKK
    End Function

    Friend Sub PublishMenu(ByVal value As System.Windows.Forms.ComboBox)
        cboGroupRuleDKK = value
    End Sub

    Friend Function CopyAspect() As System.Windows.Forms.Label
        Return Label33
    End Function

    Friend Sub BatchBuildAssembly(ByVal value As System.Windows.Forms.Label)
        Label33 = value
    End Sub

    Friend Function NavigateDirectory() As System.Windows.Forms.Label
        Return Label35
    End Function

    Friend Sub DeleteIcon(ByVal value As System.Windows.Forms.Label)
        Label35 = value
    End Sub

    Friend Function Open() As System.Windows.Forms.ComboBox
        Return cboLayerRuleDKK
    End Function

    Friend Sub EditTextFile(ByVal value As System.Windows.Forms.ComboBox)
        cboLayerRuleDKK = value
    End Sub

    Friend Function NavigateBitmap() As System.Windows.Forms.Label
        Return Label34
    End Function

    Friend Sub ReplaceProject(ByVal value As System.Windows.Forms.Label)
        Label34 = value
    End Sub

    Friend Function ConnectCondition() As System.Windows.Forms.ComboBox
        Return cboLayerBndOKS
    End Function

    Friend Sub PrintStore(ByVal value As System.Windows.Forms.ComboBox)
        cboLayerBndOKS = value
    End Sub

    Friend Function UpdateFunction() As System.Windows.Forms.Label
        Return Label9
    End Function

    Friend Sub ReplacePane(ByVal value As System.Windows.Forms.Label)
        Label9 = value
    End Sub

    Friend Function FindImage() As System.Windows.Forms.ComboBox
        Return cboGroupBnd2
    End Function

    Friend Sub DeleteToolbar(ByVal value As System.Windows.Forms.ComboBox)
        cboGroupBnd2 = value
    End Sub

    Friend Function InsertTextFile() As System.Windows.Forms.Label
        Return Label8
    End Function

    Friend Sub ChangeActivator(ByVal value As System.Windows.Forms.Label)
        Label8 = value
    End Sub

    Friend Function BuildActivator() As System.Windows.Forms.ComboBox
        Return cboGroupBnd1
    End Function

    Friend Sub RebuildPciture(ByVal value As System.Windows.Forms.ComboBox)
        cboGroupBnd1 = value
    End Sub

    Friend Function GenerateDialog() As System.Windows.Forms.ComboBox
        Return cboGroupBndOld
    End Function

    Friend Sub ToggleRegistry(ByVal value As System.Windows.Forms.ComboBox)
        cboGroupBndOld = value
    End Sub

    Friend Function OrderSolution() As System.Windows.Forms.Label
        Return Label7
    End Function

    Friend Sub ExitToolbox(ByVal value As System.Windows.Forms.Label)
        Label7 = value
    End Sub

    Friend Function ShowStream() As System.Windows.Forms.ComboBox
        Return cboGroupBnd
    End Function

    Friend Sub CloneCondition(ByVal value As System.Windows.Forms.ComboBox)
        cboGroupBnd = value
    End Sub

    Friend Function EditPane() As System.Windows.Forms.Label
        Return Label6
    End Function

    Friend Sub NavigateSelection(ByVal value As System.Windows.Forms.Label)
        Label6 = value
    End Sub

    Friend Function BuildSelection() As System.Windows.Forms.CheckBox
        Return chkAddGroupBnd
    End Function

    Friend Sub PublishActivity(ByVal value As System.Windows.Forms.CheckBox)
        chkAddGroupBnd = value
    End Sub

    Friend Function InsertOutline() As System.Windows.Forms.ComboBox
        Return cboLayerBnd
    End Function

    Friend Sub BatchBuildGroup(ByVal value As System.Windows.Forms.ComboBox)
        cboLayerBnd = value
    End Sub

    Friend Function RebuildGroup() As System.Windows.Forms.Label
        Return Label5
    End Function

    Friend Sub BuildPartition(ByVal value As System.Windows.Forms.Label)
        Label5 = value
    End Sub

    Friend Function AttachComponent() As System.Windows.Forms.CheckBox
        Return chkTransLayerBnd
    End Function

    Friend Sub EnableOutline(ByVal value As System.Windows.Forms.CheckBox)
        chkTransLayerBnd = value
    End Sub

    Friend Function DisposeResource() As System.Windows.Forms.TextBox
        Return EpsForCreatePoint
    End Function

    Friend Sub DetachDirectory(ByVal value As System.Windows.Forms.TextBox)
        EpsForCreatePoint = value
    End Sub

    Friend Function UncheckControl() As System.Windows.Forms.Label
        Return Label4
    End Function

    Friend Sub SelectClient(ByVal value As System.Windows.Forms.Label)
        Label4 = value
    End Sub

    Friend Function ViewXmlFile() As System.Windows.Forms.TextBox
        Return txtVertexUnite
    End Function

    Friend Sub RemoveReference(ByVal value As System.Windows.Forms.TextBox)
        txtVertexUnite = value
    End Sub

    Friend Function DetachFunction() As System.Windows.Forms.Label
        Return Label3
    End Function

    Friend Sub SelectRegistry(ByVal value As System.Windows.Forms.Label)
        Label3 = value
    End Sub

    Friend Function EditCommand() As System.Windows.Forms.ComboBox
        Return cboFormatUnitVertex
    End Function

    Friend Sub QuoteDialog(ByVal value As System.Windows.Forms.ComboBox)
        cboFormatUnitVertex = value
    End Sub

    Friend Function DisableServer() As System.Windows.Forms.Label
        Return Label2
    End Function

    Friend Sub Attach(ByVal value As System.Windows.Forms.Label)
        Label2 = value
    End Sub

    Friend Function DeployNode() As System.Windows.Forms.CheckBox
        Return chkRoundCoordVertex
    End Function

    Friend Sub OpenServer(ByVal value As System.Windows.Forms.CheckBox)
        chkRoundCoordVertex = value
    End Sub

    Friend Function FormatActivator() As System.Windows.Forms.TextBox
        Return txtMinBnd
    End Function

    Friend Sub BuildPackage(ByVal value As System.Windows.Forms.TextBox)
        txtMinBnd = value
    End Sub

    Friend Function PrintTextFile() As System.Windows.Forms.Label
        Return Label1
    End Function

    Friend Sub HideWindow(ByVal value As System.Windows.Forms.Label)
        Label1 = value
    End Sub

    Friend Function CloneMemory() As System.Windows.Forms.TabPage
        Return TabPage2
    End Function

    Friend Sub FreeReference(ByVal value As System.Windows.Forms.TabPage)
        TabPage2 = value
    End Sub

    Friend Function Join() As System.Windows.Forms.GroupBox
        Return GroupBox7
    End Function

    Friend Sub SaveNetwork(ByVal value As System.Windows.Forms.GroupBox)
        GroupBox7 = value
    End Sub

    Friend Function DisposeLine() As System.Windows.Forms.RadioButton
        Return optRuleTypeCredo
    End Function

    Friend Sub OpenStub(ByVal value As System.Windows.Forms.RadioButton)
        optRuleTypeCredo = value
    End Sub

    Friend Function InsertTreeNode() As System.Windows.Forms.GroupBox
        Return GroupBox8
    End Function

    Friend Sub HideTemplate(ByVal value As System.Windows.Forms.GroupBox)
        GroupBox8 = value
    End Sub

    Friend Function BuildDialog() As System.Windows.Forms.RadioButton
        Return optRuleType
    End Function

    Friend Sub RegisterConnection(ByVal value As System.Windows.Forms.RadioButton)
        optRuleType = value
    End Sub

    Friend Function BatchBuildMethod() As System.Windows.Forms.RadioButton
        Return rbtNE
    End Function

    Friend Sub ResolveServer(ByVal value As System.Windows.Forms.RadioButton)
        rbtNE = value
    End Sub

    Friend Function NavigateTemplate() As System.Windows.Forms.RadioButton
        Return rbtN
    End Function

    Friend Sub SortToolbox(ByVal value As System.Windows.Forms.RadioButton)
        rbtN = value
    End Sub

    Friend Function DeployPciture() As System.Windows.Forms.RadioButton
        Return rbtE
    End Function

    Friend Sub CloseMemory(ByVal value As System.Windows.Forms.RadioButton)
        rbtE = value
    End Sub

    Friend Function BuildView() As System.Windows.Forms.RadioButton
        Return rbtAutomatic
    End Function

    Friend Sub JoinSymbol(ByVal value As System.Windows.Forms.RadioButton)
        rbtAutomatic = value
    End Sub

    Friend Function AddNode() As System.Windows.Forms.CheckBox
        Return ChkClosePline
    End Function

    Friend Sub ShowPackage(ByVal value As System.Windows.Forms.CheckBox)
        ChkClosePline = value
    End Sub

    Friend Function OrderPage() As System.Windows.Forms.TextBox
        Return GKNOnline
    End Function

    Friend Sub Edit(ByVal value As System.Windows.Forms.TextBox)
        GKNOnline = value
    End Sub

    Friend Function UpdateActivity() As System.Windows.Forms.Label
        Return Label19
    End Function

    Friend Sub ResolveVector(ByVal value As System.Windows.Forms.Label)
        Label19 = value
    End Sub

    Friend Function RebuildTemplate() As System.Windows.Forms.GroupBox
        Return GroupBox3
    End Function

    Friend Sub CheckEditor(ByVal value As System.Windows.Forms.GroupBox)
        GroupBox3 = value
    End Sub

    Friend Function AddProject() As System.Windows.Forms.Label
        Return Label18
    End Function

    Friend Sub FindPartition(ByVal value As System.Windows.Forms.Label)
        Label18 = value
    End Sub

    Friend Function InsertPane() As System.Windows.Forms.ComboBox
        Return cboLayerAbut
    End Function

    Friend Sub DeployDrive(ByVal value As System.Windows.Forms.ComboBox)
        cboLayerAbut = value
    End Sub

    Friend Function ProcessNode() As System.Windows.Forms.ComboBox
        Return cboGroupAbut
    End Function

    Friend Sub ChangeAddin(ByVal value As System.Windows.Forms.ComboBox)
        cboGroupAbut = value
    End Sub

    Friend Function PrintDatabase() As System.Windows.Forms.Label
        Return Label17
    End Function

    Friend Sub SortFunction(ByVal value As System.Windows.Forms.Label)
        Label17 = value
    End Sub

    Friend Function OrderStream() As System.Windows.Forms.GroupBox
        Return GroupBox2
    End Function

    Friend Sub SelectDockingPane(ByVal value As System.Windows.Forms.GroupBox)
        GroupBox2 = value
    End Sub

    Friend Function UnregisterStub() As System.Windows.Forms.ComboBox
        Return CboPatrZakr
    End Function

    Friend Sub AttachForm(ByVal value As System.Windows.Forms.ComboBox)
        CboPatrZakr = value
    End Sub

    Friend Function CloseFunction() As System.Windows.Forms.Label
        Return Label16
    End Function

    Friend Sub InsertContext(ByVal value As System.Windows.Forms.Label)
        Label16 = value
    End Sub

    Friend Function AddReference() As System.Windows.Forms.TextBox
        Return txtSysCoor
    End Function

    Friend Sub DisposePage(ByVal value As System.Windows.Forms.TextBox)
        txtSysCoor = value
    End Sub

    Friend Function DeleteMethod() As System.Windows.Forms.Label
        Return Label15
    End Function

    Friend Sub SaveTreeNode(ByVal value As System.Windows.Forms.Label)
        Label15 = value
    End Sub

    Friend Function IncreaseTextFile() As System.Windows.Forms.TextBox
        Return txtRadAtr
    End Function

    Friend Sub PublishToolbar(ByVal value As System.Windows.Forms.TextBox)
        txtRadAtr = value
    End Sub

    Friend Function FreeStream() As System.Windows.Forms.Label
        Return Label14
    End Function

    Friend Sub UpdateDialog(ByVal value As System.Windows.Forms.Label)
        Label14 = value
    End Sub

    Friend Function ExtractPciture() As System.Windows.Forms.TextBox
        Return txtHgtAtr
    End Function

    Friend Sub ReduceBitmap(ByVal value As System.Windows.Forms.TextBox)
        txtHgtAtr = value
    End Sub

    Friend Function GenerateImage() As System.Windows.Forms.Label
        Return Label13
    End Function

    Friend Sub DetachPage(ByVal value As System.Windows.Forms.Label)
        Label13 = value
    End Sub

    Friend Function NavigateLine() As System.Windows.Forms.ComboBox
        Return cboLayerAtr
    End Function

    Friend Sub ProcessPartition(ByVal value As System.Windows.Forms.ComboBox)
        cboLayerAtr = value
    End Sub

    Friend Function ExtractPane() As System.Windows.Forms.Label
        Return Label12
    End Function

    Friend Sub ChangePciture(ByVal value As System.Windows.Forms.Label)
        Label12 = value
    End Sub

    Friend Function ResolveConfig() As System.Windows.Forms.ComboBox
        Return cboLayerNmb
    End Function

    Friend Sub DetachNetwork(ByVal value As System.Windows.Forms.ComboBox)
        cboLayerNmb = value
    End Sub

    Friend Function CopyMemory() As System.Windows.Forms.Label
        Return Label11
    End Function

    Friend Sub ClearPath(ByVal value As System.Windows.Forms.Label)
        Label11 = value
    End Sub

    Friend Function OrderMethod() As System.Windows.Forms.ComboBox
        Return cboGroupAtr
    End Function

    Friend Sub CheckSelection(ByVal value As System.Windows.Forms.ComboBox)
        cboGroupAtr = value
    End Sub

    Friend Function ExitWindow() As System.Windows.Forms.Label
        Return Label10
    End Function

    Friend Sub ToggleOptions(ByVal value As System.Windows.Forms.Label)
        Label10 = value
    End Sub

    Friend Function UncheckView() As System.Windows.Forms.TabPage
        Return TabPage3
    End Function

    Friend Sub FindPackage(ByVal value As System.Windows.Forms.TabPage)
        TabPage3 = value
    End Sub

    Friend Function JoinServer() As System.Windows.Forms.GroupBox
        Return GroupBox6
    End Function

    Friend Sub SelectOptions(ByVal value As System.Windows.Forms.GroupBox)
        GroupBox6 = value
    End Sub

    Friend Function HideProcess() As System.Windows.Forms.CheckBox
        Return chkUsTitleRow
    End Function

    Friend Sub IncreaseIcon(ByVal value As System.Windows.Forms.CheckBox)
        chkUsTitleRow = value
    End Sub

    Friend Function Print() As System.Windows.Forms.RadioButton
        Return optTblCSV
    End Function

    Friend Sub PrintQueue(ByVal value As System.Windows.Forms.RadioButton)
        optTblCSV = value
    End Sub

    Friend Function SortStream() As System.Windows.Forms.RadioButton
        Return optTblExcel
    End Function

    Friend Sub UncheckEmulator(ByVal value As System.Windows.Forms.RadioButton)
        optTblExcel = value
    End Sub

    Friend Function ViewGroup() As System.Windows.Forms.GroupBox
        Return GroupBox5
    End Function

    Friend Sub LoadProject(ByVal value As System.Windows.Forms.GroupBox)
        GroupBox5 = value
    End Sub

    Friend Function CheckMenu() As System.Windows.Forms.CheckBox
        Return chkAbutTblDetail
    End Function

    Friend Sub ViewResource(ByVal value As System.Windows.Forms.CheckBox)
        chkAbutTblDetail = value
    End Sub

    Friend Function Search() As System.Windows.Forms.Label
        Return Label26
    End Function

    Friend Sub FindTemplate(ByVal value As System.Windows.Forms.Label)
        Label26 = value
    End Sub

    Friend Function ReplaceTextFile() As System.Windows.Forms.TextBox
        Return txtAbutToPnt
    End Function

    Friend Sub RemoveBuilder(ByVal value As System.Windows.Forms.TextBox)
        txtAbutToPnt = value
    End Sub

    Friend Function HideAction() As System.Windows.Forms.Label
        Return Label25
    End Function

    Friend Sub UncheckFunction(ByVal value As System.Windows.Forms.Label)
        Label25 = value
    End Sub

    Friend Function ToggleActivator() As System.Windows.Forms.TextBox
        Return txtAbutFromPnt
    End Function

    Friend Sub RegisterIcon(ByVal value As System.Windows.Forms.TextBox)
        txtAbutFromPnt = value
    End Sub

    Friend Function UnregisterProcess() As System.Windows.Forms.Label
        Return Label24
    End Function

    Friend Sub RemovePackage(ByVal value As System.Windows.Forms.Label)
        Label24 = value
    End Sub

    Friend Function JoinContext() As System.Windows.Forms.GroupBox
        Return GroupBox4
    End Function

    Friend Sub ListEditor(ByVal value As System.Windows.Forms.GroupBox)
        GroupBox4 = value
    End Sub

    Friend Function DisablePath() As System.Windows.Forms.TextBox
        Return txtDistNumDrw
    End Function

    Friend Sub ExitConfig(ByVal value As System.Windows.Forms.TextBox)
        txtDistNumDrw = value
    End Sub

    Friend Function PublishMemory() As System.Windows.Forms.Label
        Return Label36
    End Function

    Friend Sub TogglePage(ByVal value As System.Windows.Forms.Label)
        Label36 = value
    End Sub

    Friend Function PublishCondition() As System.Windows.Forms.Label
        Return Label23
    End Function

    Friend Sub DeployConfig(ByVal value As System.Windows.Forms.Label)
        Label23 = value
    End Sub

    Friend Function FindPane() As System.Windows.Forms.ComboBox
        Return cboFormatUnitLong
    End Function

    Friend Sub Format(ByVal value As System.Windows.Forms.ComboBox)
        cboFormatUnitLong = value
    End Sub

    Friend Function LoadAssembly() As System.Windows.Forms.ComboBox
        Return cboFormatUnitAngle
    End Function

    Friend Sub AddPane(ByVal value As System.Windows.Forms.ComboBox)
        cboFormatUnitAngle = value
    End Sub

    Friend Function SelectPath() As System.Windows.Forms.Label
        Return Label22
    End Function

    Friend Sub ClearDatabase(ByVal value As System.Windows.Forms.Label)
        Label22 = value
    End Sub

    Friend Function AllocateComponent() As System.Windows.Forms.ComboBox
        Return cboFormatGeoCoord
    End Function

    Friend Sub GenerateBitmap(ByVal value As System.Windows.Forms.ComboBox)
        cboFormatGeoCoord = value
    End Sub

    Friend Function ExitOutline() As System.Windows.Forms.Label
        Return Label21
    End Function

    Friend Sub UpdateLine(ByVal value As System.Windows.Forms.Label)
        Label21 = value
    End Sub

    Friend Function OrderStore() As System.Windows.Forms.ComboBox
        Return cboFormatDirAngle
    End Function

    Friend Sub CloseXmlFile(ByVal value As System.Windows.Forms.ComboBox)
        cboFormatDirAngle = value
    End Sub

    Friend Function CleanMethod() As System.Windows.Forms.Label
        Return Label20
    End Function

    Friend Sub Build(ByVal value As System.Windows.Forms.Label)
        Label20 = value
    End Sub

    Friend Function FormatGroup() As System.Windows.Forms.TabPage
        Return TabPage4
    End Function

    Friend Sub EnableBookmark(ByVal value As System.Windows.Forms.TabPage)
        TabPage4 = value
    End Sub

    Friend Function BuildDrive() As System.Windows.Forms.Panel
        Return Panel1
    End Function

    Friend Sub SaveStream(ByVal value As System.Windows.Forms.Panel)
        Panel1 = value
    End Sub

    Friend Function SplitWindow() As System.Windows.Forms.GroupBox
        Return GroupBox9
    End Function

    Friend Sub QuoteAspect(ByVal value As System.Windows.Forms.GroupBox)
        GroupBox9 = value
    End Sub

    Friend Function NavigateView() As System.Windows.Forms.CheckBox
        Return chkHatchPoint
    End Function

    Friend Sub AttachPage(ByVal value As System.Windows.Forms.CheckBox)
        chkHatchPoint = value
    End Sub

    Friend Function RebuildTreeNode() As System.Windows.Forms.TextBox
        Return txtRadPointDrw
    End Function

    Friend Sub ClearBitmap(ByVal value As System.Windows.Forms.TextBox)
        txtRadPointDrw = value
    End Sub

    Friend Function SplitOutline() As System.Windows.Forms.Label
        Return Label37
    End Function

    Friend Sub AttachTreeNode(ByVal value As System.Windows.Forms.Label)
        Label37 = value
    End Sub

    Friend Function SaveDomain() As System.Windows.Forms.TextBox
        Return txtHgtPointDrw
    End Function

    Friend Sub EditStore(ByVal value As System.Windows.Forms.TextBox)
        txtHgtPointDrw = value
    End Sub

    Friend Function ViewDeployment() As System.Windows.Forms.Label
        Return Label38
    End Function

    Friend Sub DisposeDeployment(ByVal value As System.Windows.Forms.Label)
        Label38 = value
    End Sub

    Friend Function ClearQueue() As System.Windows.Forms.CheckBox
        Return ChkHideFrontPoint
    End Function

    Friend Sub ChangeResource(ByVal value As System.Windows.Forms.CheckBox)
        ChkHideFrontPoint = value
    End Sub

    Friend Function FormatComponent() As System.Windows.Forms.GroupBox
        Return GroupBox10
    End Function

    Friend Sub ViewServer(ByVal value As System.Windows.Forms.GroupBox)
        GroupBox10 = value
    End Sub

    Friend Function JoinMethod() As System.Windows.Forms.CheckBox
        Return chkWriteKad
    End Function

    Friend Sub SelectContext(ByVal value As System.Windows.Forms.CheckBox)
        chkWriteKad = value
    End Sub

    Friend Function IncreaseMenu() As System.Windows.Forms.CheckBox
        Return ChkHideFront
    End Function

    Friend Sub SplitLine(ByVal value As System.Windows.Forms.CheckBox)
        ChkHideFront = value
    End Sub

    Friend Function FindAssembly() As System.Windows.Forms.CheckBox
        Return AddArea
    End Function

    Friend Sub CleanActivity(ByVal value As System.Windows.Forms.CheckBox)
        AddArea = value
    End Sub

    Friend Function UncheckWindow() As System.Windows.Forms.Label
        Return Label39
    End Function

    Friend Sub FreeLine(ByVal value As System.Windows.Forms.Label)
        Label39 = value
    End Sub

    Friend Function CopyAssistant() As System.Windows.Forms.Label
        Return Label40
    End Function

    Friend Sub OrderSymbol(ByVal value As System.Windows.Forms.Label)
        Label40 = value
    End Sub

    Friend Function RebuildNetwork() As System.Windows.Forms.Label
        Return Label41
    End Function

    Friend Sub PublishSolution(ByVal value As System.Windows.Forms.Label)
        Label41 = value
    End Sub

    Friend Function SelectView() As System.Windows.Forms.TextBox
        Return txtHTextNumb
    End Function

    Friend Sub OpenPage(ByVal value As System.Windows.Forms.TextBox)
        txtHTextNumb = value
    End Sub

    Friend Function EditPlugin() As System.Windows.Forms.ComboBox
        Return cboLayerBndOZ
    End Function

    Friend Sub UncheckVector(ByVal value As System.Windows.Forms.ComboBox)
        cboLayerBndOZ = value
    End Sub

    Friend Function NavigateContext() As System.Windows.Forms.ComboBox
        Return cboLayerBndKad
    End Function

    Friend Sub UnregisterContext(ByVal value As System.Windows.Forms.ComboBox)
        cboLayerBndKad = value
    End Sub

    Friend Function DeleteTemplate() As System.Windows.Forms.GroupBox
        Return GroupBox11
    End Function

    Friend Sub SelectSelection(ByVal value As System.Windows.Forms.GroupBox)
        GroupBox11 = value
    End Sub

    Friend Function ReplaceCondition() As System.Windows.Forms.TextBox
        Return txtNameRule
    End Function

    Friend Sub GenerateDeployment(ByVal value As System.Windows.Forms.TextBox)
        txtNameRule = value
    End Sub

    Friend Function IncreasePciture() As System.Windows.Forms.Label
        Return Label43
    End Function

    Friend Sub UnregisterTextFile(ByVal value As System.Windows.Forms.Label)
        Label43 = value
    End Sub

    Friend Function QuoteAssembly() As System.Windows.Forms.CheckBox
        Return chkDefBlokRule
    End Function

    Friend Sub ReduceAction(ByVal value As System.Windows.Forms.CheckBox)
        chkDefBlokRule = value
    End Sub

    Friend Function PrintControl() As System.Windows.Forms.CheckBox
        Return chkDefBlokRuleGeo
    End Function

    Friend Sub DisableClient(ByVal value As System.Windows.Forms.CheckBox)
        chkDefBlokRuleGeo = value
    End Sub

    Friend Function RebuildPackage() As System.Windows.Forms.CheckBox
        Return chkDrawNumbWithCoord
    End Function

    Friend Sub AddServer(ByVal value As System.Windows.Forms.CheckBox)
        chkDrawNumbWithCoord = value
    End Sub

    Friend Function ExitToolbar() As System.Windows.Forms.Label
        Return Label42
    End Function

    Friend Sub ConnectStream(ByVal value As System.Windows.Forms.Label)
        Label42 = value
    End Sub

    Friend Function UnregisterDeployment() As System.Windows.Forms.Label
        Return Label44
    End Function

    Friend Sub EditDisk(ByVal value As System.Windows.Forms.Label)
        Label44 = value
    End Sub

    Friend Function EnableSolution() As System.Windows.Forms.TextBox
        Return txtNameRuleGeo
    End Function

    Friend Sub DeleteDialog(ByVal value As System.Windows.Forms.TextBox)
        txtNameRuleGeo = value
    End Sub

    Friend Function ExitFunction() As System.Windows.Forms.TextBox
        Return txtLenghtCoord
    End Function

    Friend Sub RemoveDisk(ByVal value As System.Windows.Forms.TextBox)
        txtLenghtCoord = value
    End Sub

    Friend Function SearchResource() As System.Windows.Forms.TextBox
        Return txtTableDelPoint
    End Function

    Friend Sub GenerateDirectory(ByVal value As System.Windows.Forms.TextBox)
        txtTableDelPoint = value
    End Sub

    Friend Function OrderAssembly() As System.Windows.Forms.Label
        Return Label45
    End Function

    Friend Sub ShowPane(ByVal value As System.Windows.Forms.Label)
        Label45 = value
    End Sub

    Friend Function FreePlugin() As System.Windows.Forms.ComboBox
        Return cboLayerBndGP
    End Function

    Friend Sub OrderDialog(ByVal value As System.Windows.Forms.ComboBox)
        cboLayerBndGP = value
    End Sub

    Friend Function PublishTemplate() As System.Windows.Forms.Label
        Return Label46
    End Function

    Friend Sub RemoveStream(ByVal value As System.Windows.Forms.Label)
        Label46 = value
    End Sub

    Friend Function SaveDeployment() As System.Windows.Forms.ComboBox
        Return cboGroupBndKad
    End Function

    Friend Sub FreeCommand(ByVal value As System.Windows.Forms.ComboBox)
        cboGroupBndKad = value
    End Sub

    Friend Function RebuildIcon() As System.Windows.Forms.Label
        Return Label47
    End Function

    Friend Sub CopyProcess(ByVal value As System.Windows.Forms.Label)
        Label47 = value
    End Sub

    Friend Function CloseTemplate() As System.Windows.Forms.Label
        Return Label48
    End Function

    Friend Sub SearchFile(ByVal value As System.Windows.Forms.Label)
        Label48 = value
    End Sub

    Friend Function GenerateControl() As System.Windows.Forms.ComboBox
        Return cboScaleDrw
    End Function

    Friend Sub CloseIcon(ByVal value As System.Windows.Forms.ComboBox)
        cboScaleDrw = value
    End Sub

    Friend Function LoadMethod() As System.Windows.Forms.TabPage
        Return TabPage5
    End Function

    Friend Sub CopyPath(ByVal value As System.Windows.Forms.TabPage)
        TabPage5 = value
    End Sub

    Friend Function SortDirectory() As System.Windows.Forms.GroupBox
        Return Frame3
    End Function

    Friend Sub EnableAspect(ByVal value As System.Windows.Forms.GroupBox)
        Frame3 = value
    End Sub

    Friend Function CheckReference() As System.Windows.Forms.Label
        Return Label49
    End Function

    Friend Sub ListEmulator(ByVal value As System.Windows.Forms.Label)
        Label49 = value
    End Sub

    Friend Function DisableTextFile() As System.Windows.Forms.ComboBox
        Return cboGroupBndPart
    End Function

    Friend Sub FindRegistry(ByVal value As System.Windows.Forms.ComboBox)
        cboGroupBndPart = value
    End Sub

    Friend Function DeleteVector() As System.Windows.Forms.ComboBox
        Return cboLayerBndCHZU
    End Function

    Friend Sub CheckGroup(ByVal value As System.Windows.Forms.ComboBox)
        cboLayerBndCHZU = value
    End Sub

    Friend Function CloneMethod() As System.Windows.Forms.Label
        Return Label50
    End Function

    Friend Sub UncheckProcess(ByVal value As System.Windows.Forms.Label)
        Label50 = value
    End Sub

    Friend Function BatchBuildActivator() As System.Windows.Forms.GroupBox
        Return grpAutomatic
    End Function

    Friend Sub BatchBuildStream(ByVal value As System.Windows.Forms.GroupBox)
        grpAutomatic = value
    End Sub

    Friend Function GenerateNode() As System.Windows.Forms.Label
        Return Label51
    End Function

    Friend Sub UncheckConfig(ByVal value As System.Windows.Forms.Label)
        Label51 = value
    End Sub

    Friend Function AttachResource() As System.Windows.Forms.ComboBox
        Return cboNewGroupSmeg
    End Function

    Friend Sub UnregisterDevice(ByVal value As System.Windows.Forms.ComboBox)
        cboNewGroupSmeg = value
    End Sub

    Friend Function CloneOptions() As System.Windows.Forms.TextBox
        Return txtDwgTableTxtHeight
    End Function

    Friend Sub InsertServer(ByVal value As System.Windows.Forms.TextBox)
        txtDwgTableTxtHeight = value
    End Sub

    Friend Function ClearDevice() As System.Windows.Forms.Label
        Return Label52
    End Function

    Friend Sub Increase(ByVal value As System.Windows.Forms.Label)
        Label52 = value
    End Sub

    Friend Function SearchProject() As System.Windows.Forms.CheckBox
        Return chkInsertKadInDwgTable
    End Function

    Friend Sub FormatSolution(ByVal value As System.Windows.Forms.CheckBox)
        chkInsertKadInDwgTable = value
    End Sub

    Friend Function CopyStub() As System.Windows.Forms.GroupBox
        Return GroupBox12
    End Function

    Friend Sub ResolveEditor(ByVal value As System.Windows.Forms.GroupBox)
        GroupBox12 = value
    End Sub

    Friend Function FindDockingPane() As System.Windows.Forms.Label
        Return Label53
    End Function

    Friend Sub ListToolbox(ByVal value As System.Windows.Forms.Label)
        Label53 = value
    End Sub

    Friend Function LoadPartition() As System.Windows.Forms.ComboBox
        Return cboGroupSmeg
    End Function

    Friend Sub HideDialog(ByVal value As System.Windows.Forms.ComboBox)
        cboGroupSmeg = value
    End Sub

    Friend Function ResolvePackage() As System.Windows.Forms.Label
        Return Label54
    End Function

    Friend Sub OpenStore(ByVal value As System.Windows.Forms.Label)
        Label54 = value
    End Sub

    Friend Function EnableView() As System.Windows.Forms.TextBox
        Return txtDwgTableCellHeight
    End Function

    Friend Sub ExitTextFile(ByVal value As System.Windows.Forms.TextBox)
        txtDwgTableCellHeight = value
    End Sub

    Friend Function BatchBuildPage() As System.Windows.Forms.CheckBox
        Return chkRoundTable
    End Function

    Friend Sub UncheckBookmark(ByVal value As System.Windows.Forms.CheckBox)
        chkRoundTable = value
    End Sub

    Friend Function SearchProcess() As System.Windows.Forms.RadioButton
        Return rbtManual
    End Function

    Friend Sub JoinDirectory(ByVal value As System.Windows.Forms.RadioButton)
        rbtManual = value
    End Sub

    Friend Function ResolveQueue() As System.Windows.Forms.RadioButton
        Return rbtWithoutChange
    End Function

    Friend Sub OpenPciture(ByVal value As System.Windows.Forms.RadioButton)
        rbtWithoutChange = value
    End Sub

    Friend Function ExtractContext() As System.Windows.Forms.Button
        Return Button1
    End Function

    Friend Sub ListPciture(ByVal value As System.Windows.Forms.Button)
        Button1 = value
    End Sub

    Friend Function EnableAction() As System.Windows.Forms.Button
        Return Button2
    End Function

    Friend Sub QuoteDrive(ByVal value As System.Windows.Forms.Button)
        Button2 = value
    End Sub

End Class
