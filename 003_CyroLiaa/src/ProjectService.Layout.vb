' ProjectService's layout code: every declared control is made; the controls that the handlers use sit on the first page of the tab control, and the handlers are wired.
Partial Class ProjectService
    Private Sub InitializeComponent()
        Me.ReduceProject = New System.Windows.Forms.TabControl() With {.Name = "ReduceProject"}
        Me.UnregisterProject = New System.Windows.Forms.TabPage() With {.Name = "UnregisterProject"}
        Me.CloneMemory = New System.Windows.Forms.TabPage() With {.Name = "CloneMemory"}
        Me.UncheckView = New System.Windows.Forms.TabPage() With {.Name = "UncheckView"}
        Me.FormatGroup = New System.Windows.Forms.TabPage() With {.Name = "FormatGroup"}
        Me.LoadMethod = New System.Windows.Forms.TabPage() With {.Name = "LoadMethod"}
        Me.ChangeReference = New System.Windows.Forms.GroupBox() With {.Name = "ChangeReference"}
        Me.PrintTextFile = New System.Windows.Forms.Label() With {.Name = "PrintTextFile"}
        Me.EditCommand = New System.Windows.Forms.ComboBox() With {.Name = "EditCommand"}
        Me.DisableServer = New System.Windows.Forms.Label() With {.Name = "DisableServer"}
        Me.DeployNode = New System.Windows.Forms.CheckBox() With {.Name = "DeployNode"}
        Me.FormatActivator = New System.Windows.Forms.TextBox() With {.Name = "FormatActivator"}
        Me.DisposeResource = New System.Windows.Forms.TextBox() With {.Name = "DisposeResource"}
        Me.UncheckControl = New System.Windows.Forms.Label() With {.Name = "UncheckControl"}
        Me.ViewXmlFile = New System.Windows.Forms.TextBox() With {.Name = "ViewXmlFile"}
        Me.DetachFunction = New System.Windows.Forms.Label() With {.Name = "DetachFunction"}
        Me.AttachComponent = New System.Windows.Forms.CheckBox() With {.Name = "AttachComponent"}
        Me.InsertOutline = New System.Windows.Forms.ComboBox() With {.Name = "InsertOutline"}
        Me.RebuildGroup = New System.Windows.Forms.Label() With {.Name = "RebuildGroup"}
        Me.BuildSelection = New System.Windows.Forms.CheckBox() With {.Name = "BuildSelection"}
        Me.ShowStream = New System.Windows.Forms.ComboBox() With {.Name = "ShowStream"}
        Me.EditPane = New System.Windows.Forms.Label() With {.Name = "EditPane"}
        Me.UpdateFunction = New System.Windows.Forms.Label() With {.Name = "UpdateFunction"}
        Me.FindImage = New System.Windows.Forms.ComboBox() With {.Name = "FindImage"}
        Me.InsertTextFile = New System.Windows.Forms.Label() With {.Name = "InsertTextFile"}
        Me.BuildActivator = New System.Windows.Forms.ComboBox() With {.Name = "BuildActivator"}
        Me.GenerateDialog = New System.Windows.Forms.ComboBox() With {.Name = "GenerateDialog"}
        Me.OrderSolution = New System.Windows.Forms.Label() With {.Name = "OrderSolution"}
        Me.OrderStream = New System.Windows.Forms.GroupBox() With {.Name = "OrderStream"}
        Me.OrderMethod = New System.Windows.Forms.ComboBox() With {.Name = "OrderMethod"}
        Me.ExitWindow = New System.Windows.Forms.Label() With {.Name = "ExitWindow"}
        Me.ResolveConfig = New System.Windows.Forms.ComboBox() With {.Name = "ResolveConfig"}
        Me.CopyMemory = New System.Windows.Forms.Label() With {.Name = "CopyMemory"}
        Me.NavigateLine = New System.Windows.Forms.ComboBox() With {.Name = "NavigateLine"}
        Me.ExtractPane = New System.Windows.Forms.Label() With {.Name = "ExtractPane"}
        Me.IncreaseTextFile = New System.Windows.Forms.TextBox() With {.Name = "IncreaseTextFile"}
        Me.FreeStream = New System.Windows.Forms.Label() With {.Name = "FreeStream"}
        Me.ExtractPciture = New System.Windows.Forms.TextBox() With {.Name = "ExtractPciture"}
        Me.GenerateImage = New System.Windows.Forms.Label() With {.Name = "GenerateImage"}
        Me.AddReference = New System.Windows.Forms.TextBox() With {.Name = "AddReference"}
        Me.DeleteMethod = New System.Windows.Forms.Label() With {.Name = "DeleteMethod"}
        Me.UnregisterStub = New System.Windows.Forms.ComboBox() With {.Name = "UnregisterStub"}
        Me.CloseFunction = New System.Windows.Forms.Label() With {.Name = "CloseFunction"}
        Me.RebuildTemplate = New System.Windows.Forms.GroupBox() With {.Name = "RebuildTemplate"}
        Me.ProcessNode = New System.Windows.Forms.ComboBox() With {.Name = "ProcessNode"}
        Me.PrintDatabase = New System.Windows.Forms.Label() With {.Name = "PrintDatabase"}
        Me.AddProject = New System.Windows.Forms.Label() With {.Name = "AddProject"}
        Me.InsertPane = New System.Windows.Forms.ComboBox() With {.Name = "InsertPane"}
        Me.UpdateActivity = New System.Windows.Forms.Label() With {.Name = "UpdateActivity"}
        Me.OrderPage = New System.Windows.Forms.TextBox() With {.Name = "OrderPage"}
        Me.AddNode = New System.Windows.Forms.CheckBox() With {.Name = "AddNode"}
        Me.JoinContext = New System.Windows.Forms.GroupBox() With {.Name = "JoinContext"}
        Me.CleanMethod = New System.Windows.Forms.Label() With {.Name = "CleanMethod"}
        Me.OrderStore = New System.Windows.Forms.ComboBox() With {.Name = "OrderStore"}
        Me.AllocateComponent = New System.Windows.Forms.ComboBox() With {.Name = "AllocateComponent"}
        Me.ExitOutline = New System.Windows.Forms.Label() With {.Name = "ExitOutline"}
        Me.LoadAssembly = New System.Windows.Forms.ComboBox() With {.Name = "LoadAssembly"}
        Me.SelectPath = New System.Windows.Forms.Label() With {.Name = "SelectPath"}
        Me.FindPane = New System.Windows.Forms.ComboBox() With {.Name = "FindPane"}
        Me.PublishCondition = New System.Windows.Forms.Label() With {.Name = "PublishCondition"}
        Me.ViewGroup = New System.Windows.Forms.GroupBox() With {.Name = "ViewGroup"}
        Me.ReplaceTextFile = New System.Windows.Forms.TextBox() With {.Name = "ReplaceTextFile"}
        Me.HideAction = New System.Windows.Forms.Label() With {.Name = "HideAction"}
        Me.ToggleActivator = New System.Windows.Forms.TextBox() With {.Name = "ToggleActivator"}
        Me.UnregisterProcess = New System.Windows.Forms.Label() With {.Name = "UnregisterProcess"}
        Me.Search = New System.Windows.Forms.Label() With {.Name = "Search"}
        Me.CheckMenu = New System.Windows.Forms.CheckBox() With {.Name = "CheckMenu"}
        Me.JoinServer = New System.Windows.Forms.GroupBox() With {.Name = "JoinServer"}
        Me.Print = New System.Windows.Forms.RadioButton() With {.Name = "Print"}
        Me.SortStream = New System.Windows.Forms.RadioButton() With {.Name = "SortStream"}
        Me.HideProcess = New System.Windows.Forms.CheckBox() With {.Name = "HideProcess"}
        Me.GenerateControl = New System.Windows.Forms.ComboBox() With {.Name = "GenerateControl"}
        Me.SearchFile = New System.Windows.Forms.Label() With {.Name = "SearchFile"}
        Me.DeleteTemplate = New System.Windows.Forms.GroupBox() With {.Name = "DeleteTemplate"}
        Me.SaveDeployment = New System.Windows.Forms.ComboBox() With {.Name = "SaveDeployment"}
        Me.RebuildIcon = New System.Windows.Forms.Label() With {.Name = "RebuildIcon"}
        Me.FreePlugin = New System.Windows.Forms.ComboBox() With {.Name = "FreePlugin"}
        Me.PublishTemplate = New System.Windows.Forms.Label() With {.Name = "PublishTemplate"}
        Me.SearchResource = New System.Windows.Forms.TextBox() With {.Name = "SearchResource"}
        Me.OrderAssembly = New System.Windows.Forms.Label() With {.Name = "OrderAssembly"}
        Me.EnableSolution = New System.Windows.Forms.TextBox() With {.Name = "EnableSolution"}
        Me.ExitFunction = New System.Windows.Forms.TextBox() With {.Name = "ExitFunction"}
        Me.ExitToolbar = New System.Windows.Forms.Label() With {.Name = "ExitToolbar"}
        Me.UnregisterDeployment = New System.Windows.Forms.Label() With {.Name = "UnregisterDeployment"}
        Me.RebuildPackage = New System.Windows.Forms.CheckBox() With {.Name = "RebuildPackage"}
        Me.PrintControl = New System.Windows.Forms.CheckBox() With {.Name = "PrintControl"}
        Me.FormatComponent = New System.Windows.Forms.GroupBox() With {.Name = "FormatComponent"}
        Me.SelectView = New System.Windows.Forms.TextBox() With {.Name = "SelectView"}
        Me.EditPlugin = New System.Windows.Forms.ComboBox() With {.Name = "EditPlugin"}
        Me.NavigateContext = New System.Windows.Forms.ComboBox() With {.Name = "NavigateContext"}
        Me.RebuildNetwork = New System.Windows.Forms.Label() With {.Name = "RebuildNetwork"}
        Me.UncheckWindow = New System.Windows.Forms.Label() With {.Name = "UncheckWindow"}
        Me.CopyAssistant = New System.Windows.Forms.Label() With {.Name = "CopyAssistant"}
        Me.JoinMethod = New System.Windows.Forms.CheckBox() With {.Name = "JoinMethod"}
        Me.IncreaseMenu = New System.Windows.Forms.CheckBox() With {.Name = "IncreaseMenu"}
        Me.FindAssembly = New System.Windows.Forms.CheckBox() With {.Name = "FindAssembly"}
        Me.BatchBuildActivator = New System.Windows.Forms.GroupBox() With {.Name = "BatchBuildActivator"}
        Me.SearchProject = New System.Windows.Forms.CheckBox() With {.Name = "SearchProject"}
        Me.CloneOptions = New System.Windows.Forms.TextBox() With {.Name = "CloneOptions"}
        Me.ClearDevice = New System.Windows.Forms.Label() With {.Name = "ClearDevice"}
        Me.AttachResource = New System.Windows.Forms.ComboBox() With {.Name = "AttachResource"}
        Me.GenerateNode = New System.Windows.Forms.Label() With {.Name = "GenerateNode"}
        Me.SearchProcess = New System.Windows.Forms.RadioButton() With {.Name = "SearchProcess"}
        Me.ResolveQueue = New System.Windows.Forms.RadioButton() With {.Name = "ResolveQueue"}
        Me.CopyStub = New System.Windows.Forms.GroupBox() With {.Name = "CopyStub"}
        Me.BatchBuildPage = New System.Windows.Forms.CheckBox() With {.Name = "BatchBuildPage"}
        Me.EnableView = New System.Windows.Forms.TextBox() With {.Name = "EnableView"}
        Me.ResolvePackage = New System.Windows.Forms.Label() With {.Name = "ResolvePackage"}
        Me.FindDockingPane = New System.Windows.Forms.Label() With {.Name = "FindDockingPane"}
        Me.LoadPartition = New System.Windows.Forms.ComboBox() With {.Name = "LoadPartition"}
        Me.SortDirectory = New System.Windows.Forms.GroupBox() With {.Name = "SortDirectory"}
        Me.CloneMethod = New System.Windows.Forms.Label() With {.Name = "CloneMethod"}
        Me.DisableTextFile = New System.Windows.Forms.ComboBox() With {.Name = "DisableTextFile"}
        Me.DeleteVector = New System.Windows.Forms.ComboBox() With {.Name = "DeleteVector"}
        Me.CheckReference = New System.Windows.Forms.Label() With {.Name = "CheckReference"}
        Me.ExtractContext = New System.Windows.Forms.Button() With {.Name = "ExtractContext"}
        Me.EnableAction = New System.Windows.Forms.Button() With {.Name = "EnableAction"}
        Me.NavigateDirectory = New System.Windows.Forms.Label() With {.Name = "NavigateDirectory"}
        Me.Open = New System.Windows.Forms.ComboBox() With {.Name = "Open"}
        Me.ReplaceProject = New System.Windows.Forms.Label() With {.Name = "ReplaceProject"}
        Me.ConnectCondition = New System.Windows.Forms.ComboBox() With {.Name = "ConnectCondition"}
        Me.DisableComponent = New System.Windows.Forms.ComboBox() With {.Name = "DisableComponent"}
        Me.CopyAspect = New System.Windows.Forms.Label() With {.Name = "CopyAspect"}
        Me.AddSymbol = New System.Windows.Forms.Label() With {.Name = "AddSymbol"}
        Me.NavigatePlugin = New System.Windows.Forms.ComboBox() With {.Name = "NavigatePlugin"}
        Me.CleanOutline = New System.Windows.Forms.Label() With {.Name = "CleanOutline"}
        Me.IncreaseToolbox = New System.Windows.Forms.ComboBox() With {.Name = "IncreaseToolbox"}
        Me.JoinBookmark = New System.Windows.Forms.ComboBox() With {.Name = "JoinBookmark"}
        Me.ExitDevice = New System.Windows.Forms.Label() With {.Name = "ExitDevice"}
        Me.NavigateFunction = New System.Windows.Forms.Label() With {.Name = "NavigateFunction"}
        Me.TestFile = New System.Windows.Forms.ComboBox() With {.Name = "TestFile"}
        Me.Join = New System.Windows.Forms.GroupBox() With {.Name = "Join"}
        Me.InsertTreeNode = New System.Windows.Forms.GroupBox() With {.Name = "InsertTreeNode"}
        Me.BuildDialog = New System.Windows.Forms.RadioButton() With {.Name = "BuildDialog"}
        Me.BatchBuildMethod = New System.Windows.Forms.RadioButton() With {.Name = "BatchBuildMethod"}
        Me.NavigateTemplate = New System.Windows.Forms.RadioButton() With {.Name = "NavigateTemplate"}
        Me.DeployPciture = New System.Windows.Forms.RadioButton() With {.Name = "DeployPciture"}
        Me.BuildView = New System.Windows.Forms.RadioButton() With {.Name = "BuildView"}
        Me.DisposeLine = New System.Windows.Forms.RadioButton() With {.Name = "DisposeLine"}
        Me.QuoteAssembly = New System.Windows.Forms.CheckBox() With {.Name = "QuoteAssembly"}
        Me.TabControl1 = New System.Windows.Forms.TabControl() With {.Name = "TabControl1"}
        Me.TabPage1 = New System.Windows.Forms.TabPage() With {.Name = "TabPage1"}
        Me.TabPage2 = New System.Windows.Forms.TabPage() With {.Name = "TabPage2"}
        Me.TabPage3 = New System.Windows.Forms.TabPage() With {.Name = "TabPage3"}
        Me.TabPage4 = New System.Windows.Forms.TabPage() With {.Name = "TabPage4"}
        Me.TabPage5 = New System.Windows.Forms.TabPage() With {.Name = "TabPage5"}
        Me.GroupBox1 = New System.Windows.Forms.GroupBox() With {.Name = "GroupBox1"}
        Me.Label1 = New System.Windows.Forms.Label() With {.Name = "Label1"}
        Me.cboFormatUnitVertex = New System.Windows.Forms.ComboBox() With {.Name = "cboFormatUnitVertex"}
        Me.Label2 = New System.Windows.Forms.Label() With {.Name = "Label2"}
        Me.chkRoundCoordVertex = New System.Windows.Forms.CheckBox() With {.Name = "chkRoundCoordVertex"}
        Me.txtMinBnd = New System.Windows.Forms.TextBox() With {.Name = "txtMinBnd"}
        Me.EpsForCreatePoint = New System.Windows.Forms.TextBox() With {.Name = "EpsForCreatePoint"}
        Me.Label4 = New System.Windows.Forms.Label() With {.Name = "Label4"}
        Me.txtVertexUnite = New System.Windows.Forms.TextBox() With {.Name = "txtVertexUnite"}
        Me.Label3 = New System.Windows.Forms.Label() With {.Name = "Label3"}
        Me.chkTransLayerBnd = New System.Windows.Forms.CheckBox() With {.Name = "chkTransLayerBnd"}
        Me.cboLayerBnd = New System.Windows.Forms.ComboBox() With {.Name = "cboLayerBnd"}
        Me.Label5 = New System.Windows.Forms.Label() With {.Name = "Label5"}
        Me.chkAddGroupBnd = New System.Windows.Forms.CheckBox() With {.Name = "chkAddGroupBnd"}
        Me.cboGroupBnd = New System.Windows.Forms.ComboBox() With {.Name = "cboGroupBnd"}
        Me.Label6 = New System.Windows.Forms.Label() With {.Name = "Label6"}
        Me.Label9 = New System.Windows.Forms.Label() With {.Name = "Label9"}
        Me.cboGroupBnd2 = New System.Windows.Forms.ComboBox() With {.Name = "cboGroupBnd2"}
        Me.Label8 = New System.Windows.Forms.Label() With {.Name = "Label8"}
        Me.cboGroupBnd1 = New System.Windows.Forms.ComboBox() With {.Name = "cboGroupBnd1"}
        Me.cboGroupBndOld = New System.Windows.Forms.ComboBox() With {.Name = "cboGroupBndOld"}
        Me.Label7 = New System.Windows.Forms.Label() With {.Name = "Label7"}
        Me.GroupBox2 = New System.Windows.Forms.GroupBox() With {.Name = "GroupBox2"}
        Me.cboGroupAtr = New System.Windows.Forms.ComboBox() With {.Name = "cboGroupAtr"}
        Me.Label10 = New System.Windows.Forms.Label() With {.Name = "Label10"}
        Me.cboLayerNmb = New System.Windows.Forms.ComboBox() With {.Name = "cboLayerNmb"}
        Me.Label11 = New System.Windows.Forms.Label() With {.Name = "Label11"}
        Me.cboLayerAtr = New System.Windows.Forms.ComboBox() With {.Name = "cboLayerAtr"}
        Me.Label12 = New System.Windows.Forms.Label() With {.Name = "Label12"}
        Me.txtRadAtr = New System.Windows.Forms.TextBox() With {.Name = "txtRadAtr"}
        Me.Label14 = New System.Windows.Forms.Label() With {.Name = "Label14"}
        Me.txtHgtAtr = New System.Windows.Forms.TextBox() With {.Name = "txtHgtAtr"}
        Me.Label13 = New System.Windows.Forms.Label() With {.Name = "Label13"}
        Me.txtSysCoor = New System.Windows.Forms.TextBox() With {.Name = "txtSysCoor"}
        Me.Label15 = New System.Windows.Forms.Label() With {.Name = "Label15"}
        Me.CboPatrZakr = New System.Windows.Forms.ComboBox() With {.Name = "CboPatrZakr"}
        Me.Label16 = New System.Windows.Forms.Label() With {.Name = "Label16"}
        Me.GroupBox3 = New System.Windows.Forms.GroupBox() With {.Name = "GroupBox3"}
        Me.cboGroupAbut = New System.Windows.Forms.ComboBox() With {.Name = "cboGroupAbut"}
        Me.Label17 = New System.Windows.Forms.Label() With {.Name = "Label17"}
        Me.Label18 = New System.Windows.Forms.Label() With {.Name = "Label18"}
        Me.cboLayerAbut = New System.Windows.Forms.ComboBox() With {.Name = "cboLayerAbut"}
        Me.Label19 = New System.Windows.Forms.Label() With {.Name = "Label19"}
        Me.GKNOnline = New System.Windows.Forms.TextBox() With {.Name = "GKNOnline"}
        Me.ChkClosePline = New System.Windows.Forms.CheckBox() With {.Name = "ChkClosePline"}
        Me.GroupBox4 = New System.Windows.Forms.GroupBox() With {.Name = "GroupBox4"}
        Me.Label20 = New System.Windows.Forms.Label() With {.Name = "Label20"}
        Me.cboFormatDirAngle = New System.Windows.Forms.ComboBox() With {.Name = "cboFormatDirAngle"}
        Me.cboFormatGeoCoord = New System.Windows.Forms.ComboBox() With {.Name = "cboFormatGeoCoord"}
        Me.Label21 = New System.Windows.Forms.Label() With {.Name = "Label21"}
        Me.cboFormatUnitAngle = New System.Windows.Forms.ComboBox() With {.Name = "cboFormatUnitAngle"}
        Me.Label22 = New System.Windows.Forms.Label() With {.Name = "Label22"}
        Me.cboFormatUnitLong = New System.Windows.Forms.ComboBox() With {.Name = "cboFormatUnitLong"}
        Me.Label23 = New System.Windows.Forms.Label() With {.Name = "Label23"}
        Me.GroupBox5 = New System.Windows.Forms.GroupBox() With {.Name = "GroupBox5"}
        Me.txtAbutToPnt = New System.Windows.Forms.TextBox() With {.Name = "txtAbutToPnt"}
        Me.Label25 = New System.Windows.Forms.Label() With {.Name = "Label25"}
        Me.txtAbutFromPnt = New System.Windows.Forms.TextBox() With {.Name = "txtAbutFromPnt"}
        Me.Label24 = New System.Windows.Forms.Label() With {.Name = "Label24"}
        Me.Label26 = New System.Windows.Forms.Label() With {.Name = "Label26"}
        Me.chkAbutTblDetail = New System.Windows.Forms.CheckBox() With {.Name = "chkAbutTblDetail"}
        Me.GroupBox6 = New System.Windows.Forms.GroupBox() With {.Name = "GroupBox6"}
        Me.optTblCSV = New System.Windows.Forms.RadioButton() With {.Name = "optTblCSV"}
        Me.optTblExcel = New System.Windows.Forms.RadioButton() With {.Name = "optTblExcel"}
        Me.chkUsTitleRow = New System.Windows.Forms.CheckBox() With {.Name = "chkUsTitleRow"}
        Me.cboScaleDrw = New System.Windows.Forms.ComboBox() With {.Name = "cboScaleDrw"}
        Me.Label27 = New System.Windows.Forms.Label() With {.Name = "Label27"}
        Me.GroupBox7 = New System.Windows.Forms.GroupBox() With {.Name = "GroupBox7"}
        Me.cboLayerPointDrw = New System.Windows.Forms.ComboBox() With {.Name = "cboLayerPointDrw"}
        Me.Label28 = New System.Windows.Forms.Label() With {.Name = "Label28"}
        Me.UslZnakiPoint = New System.Windows.Forms.ComboBox() With {.Name = "UslZnakiPoint"}
        Me.Label29 = New System.Windows.Forms.Label() With {.Name = "Label29"}
        Me.txtDistNumDrw = New System.Windows.Forms.TextBox() With {.Name = "txtDistNumDrw"}
        Me.Label30 = New System.Windows.Forms.Label() With {.Name = "Label30"}
        Me.txtRadPointDrw = New System.Windows.Forms.TextBox() With {.Name = "txtRadPointDrw"}
        Me.txtHgtPointDrw = New System.Windows.Forms.TextBox() With {.Name = "txtHgtPointDrw"}
        Me.Label32 = New System.Windows.Forms.Label() With {.Name = "Label32"}
        Me.Label31 = New System.Windows.Forms.Label() With {.Name = "Label31"}
        Me.chkHatchPoint = New System.Windows.Forms.CheckBox() With {.Name = "chkHatchPoint"}
        Me.ChkHideFrontPoint = New System.Windows.Forms.CheckBox() With {.Name = "ChkHideFrontPoint"}
        Me.GroupBox8 = New System.Windows.Forms.GroupBox() With {.Name = "GroupBox8"}
        Me.txtHTextNumb = New System.Windows.Forms.TextBox() With {.Name = "txtHTextNumb"}
        Me.OboznachParcel = New System.Windows.Forms.ComboBox() With {.Name = "OboznachParcel"}
        Me.cboLayerPointDrwParc = New System.Windows.Forms.ComboBox() With {.Name = "cboLayerPointDrwParc"}
        Me.Label33 = New System.Windows.Forms.Label() With {.Name = "Label33"}
        Me.Label35 = New System.Windows.Forms.Label() With {.Name = "Label35"}
        Me.Label34 = New System.Windows.Forms.Label() With {.Name = "Label34"}
        Me.chkWriteKad = New System.Windows.Forms.CheckBox() With {.Name = "chkWriteKad"}
        Me.ChkHideFront = New System.Windows.Forms.CheckBox() With {.Name = "ChkHideFront"}
        Me.AddArea = New System.Windows.Forms.CheckBox() With {.Name = "AddArea"}
        Me.GroupBox9 = New System.Windows.Forms.GroupBox() With {.Name = "GroupBox9"}
        Me.chkDefBlokRule = New System.Windows.Forms.CheckBox() With {.Name = "chkDefBlokRule"}
        Me.txtNameRule = New System.Windows.Forms.TextBox() With {.Name = "txtNameRule"}
        Me.Label36 = New System.Windows.Forms.Label() With {.Name = "Label36"}
        Me.cboLayerDefRule = New System.Windows.Forms.ComboBox() With {.Name = "cboLayerDefRule"}
        Me.Label37 = New System.Windows.Forms.Label() With {.Name = "Label37"}
        Me.optRuleTypeCredo = New System.Windows.Forms.RadioButton() With {.Name = "optRuleTypeCredo"}
        Me.optRuleType = New System.Windows.Forms.RadioButton() With {.Name = "optRuleType"}
        Me.GroupBox10 = New System.Windows.Forms.GroupBox() With {.Name = "GroupBox10"}
        Me.chkDefBlokRuleGeo = New System.Windows.Forms.CheckBox() With {.Name = "chkDefBlokRuleGeo"}
        Me.txtNameRuleGeo = New System.Windows.Forms.TextBox() With {.Name = "txtNameRuleGeo"}
        Me.Label38 = New System.Windows.Forms.Label() With {.Name = "Label38"}
        Me.Label39 = New System.Windows.Forms.Label() With {.Name = "Label39"}
        Me.cboLayerDefRuleGeo = New System.Windows.Forms.ComboBox() With {.Name = "cboLayerDefRuleGeo"}
        Me.GroupBox11 = New System.Windows.Forms.GroupBox() With {.Name = "GroupBox11"}
        Me.Label40 = New System.Windows.Forms.Label() With {.Name = "Label40"}
        Me.cboGroupRuleDKK = New System.Windows.Forms.ComboBox() With {.Name = "cboGroupRuleDKK"}
        Me.cboLayerRuleDKK = New System.Windows.Forms.ComboBox() With {.Name = "cboLayerRuleDKK"}
        Me.Label41 = New System.Windows.Forms.Label() With {.Name = "Label41"}
        Me.Button1 = New System.Windows.Forms.Button() With {.Name = "Button1"}
        Me.Button2 = New System.Windows.Forms.Button() With {.Name = "Button2"}
        Me.Label43 = New System.Windows.Forms.Label() With {.Name = "Label43"}
        Me.cboLayerBndOKS = New System.Windows.Forms.ComboBox() With {.Name = "cboLayerBndOKS"}
        Me.Label42 = New System.Windows.Forms.Label() With {.Name = "Label42"}
        Me.cboLayerBndOZ = New System.Windows.Forms.ComboBox() With {.Name = "cboLayerBndOZ"}
        Me.cboLayerBndKad = New System.Windows.Forms.ComboBox() With {.Name = "cboLayerBndKad"}
        Me.Label44 = New System.Windows.Forms.Label() With {.Name = "Label44"}
        Me.Label45 = New System.Windows.Forms.Label() With {.Name = "Label45"}
        Me.cboLayerBndGP = New System.Windows.Forms.ComboBox() With {.Name = "cboLayerBndGP"}
        Me.Label46 = New System.Windows.Forms.Label() With {.Name = "Label46"}
        Me.cboGroupBndKad = New System.Windows.Forms.ComboBox() With {.Name = "cboGroupBndKad"}
        Me.cboGroupBndPart = New System.Windows.Forms.ComboBox() With {.Name = "cboGroupBndPart"}
        Me.Label47 = New System.Windows.Forms.Label() With {.Name = "Label47"}
        Me.Label48 = New System.Windows.Forms.Label() With {.Name = "Label48"}
        Me.cboLayerBndCHZU = New System.Windows.Forms.ComboBox() With {.Name = "cboLayerBndCHZU"}
        Me.Frame3 = New System.Windows.Forms.GroupBox() With {.Name = "Frame3"}
        Me.grpAutomatic = New System.Windows.Forms.GroupBox() With {.Name = "grpAutomatic"}
        Me.rbtNE = New System.Windows.Forms.RadioButton() With {.Name = "rbtNE"}
        Me.rbtN = New System.Windows.Forms.RadioButton() With {.Name = "rbtN"}
        Me.rbtE = New System.Windows.Forms.RadioButton() With {.Name = "rbtE"}
        Me.rbtAutomatic = New System.Windows.Forms.RadioButton() With {.Name = "rbtAutomatic"}
        Me.rbtManual = New System.Windows.Forms.RadioButton() With {.Name = "rbtManual"}
        Me.rbtWithoutChange = New System.Windows.Forms.RadioButton() With {.Name = "rbtWithoutChange"}
        Me.chkDrawNumbWithCoord = New System.Windows.Forms.CheckBox() With {.Name = "chkDrawNumbWithCoord"}
        Me.Panel1 = New System.Windows.Forms.Panel() With {.Name = "Panel1"}
        Me.txtLenghtCoord = New System.Windows.Forms.TextBox() With {.Name = "txtLenghtCoord"}
        Me.Label49 = New System.Windows.Forms.Label() With {.Name = "Label49"}
        Me.Label50 = New System.Windows.Forms.Label() With {.Name = "Label50"}
        Me.cboNewGroupSmeg = New System.Windows.Forms.ComboBox() With {.Name = "cboNewGroupSmeg"}
        Me.Label51 = New System.Windows.Forms.Label() With {.Name = "Label51"}
        Me.cboGroupSmeg = New System.Windows.Forms.ComboBox() With {.Name = "cboGroupSmeg"}
        Me.txtTableDelPoint = New System.Windows.Forms.TextBox() With {.Name = "txtTableDelPoint"}
        Me.Label52 = New System.Windows.Forms.Label() With {.Name = "Label52"}
        Me.GroupBox12 = New System.Windows.Forms.GroupBox() With {.Name = "GroupBox12"}
        Me.chkInsertKadInDwgTable = New System.Windows.Forms.CheckBox() With {.Name = "chkInsertKadInDwgTable"}
        Me.txtDwgTableTxtHeight = New System.Windows.Forms.TextBox() With {.Name = "txtDwgTableTxtHeight"}
        Me.Label53 = New System.Windows.Forms.Label() With {.Name = "Label53"}
        Me.txtDwgTableCellHeight = New System.Windows.Forms.TextBox() With {.Name = "txtDwgTableCellHeight"}
        Me.Label54 = New System.Windows.Forms.Label() With {.Name = "Label54"}
        Me.chkRoundTable = New System.Windows.Forms.CheckBox() With {.Name = "chkRoundTable"}
        Me.SuspendLayout()
        Me.ReduceProject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UnregisterProject.Text = "UnregisterProject"
        Me.ReduceProject.TabPages.Add(Me.UnregisterProject)
        Me.CloneMemory.Text = "CloneMemory"
        Me.ReduceProject.TabPages.Add(Me.CloneMemory)
        Me.UncheckView.Text = "UncheckView"
        Me.ReduceProject.TabPages.Add(Me.UncheckView)
        Me.FormatGroup.Text = "FormatGroup"
        Me.ReduceProject.TabPages.Add(Me.FormatGroup)
        Me.LoadMethod.Text = "LoadMethod"
        Me.ReduceProject.TabPages.Add(Me.LoadMethod)
        Dim panel As New System.Windows.Forms.FlowLayoutPanel With {.Dock = System.Windows.Forms.DockStyle.Fill, .AutoScroll = True}
        Me.UnregisterProject.Controls.Add(panel)
        panel.Controls.Add(Me.ChangeReference)
        Me.PrintTextFile.AutoSize = True
        panel.Controls.Add(Me.PrintTextFile)
        panel.Controls.Add(Me.EditCommand)
        Me.DisableServer.AutoSize = True
        panel.Controls.Add(Me.DisableServer)
        panel.Controls.Add(Me.DeployNode)
        panel.Controls.Add(Me.FormatActivator)
        panel.Controls.Add(Me.DisposeResource)
        Me.UncheckControl.AutoSize = True
        panel.Controls.Add(Me.UncheckControl)
        panel.Controls.Add(Me.ViewXmlFile)
        Me.DetachFunction.AutoSize = True
        panel.Controls.Add(Me.DetachFunction)
        panel.Controls.Add(Me.AttachComponent)
        panel.Controls.Add(Me.InsertOutline)
        Me.RebuildGroup.AutoSize = True
        panel.Controls.Add(Me.RebuildGroup)
        panel.Controls.Add(Me.BuildSelection)
        panel.Controls.Add(Me.ShowStream)
        Me.EditPane.AutoSize = True
        panel.Controls.Add(Me.EditPane)
        Me.UpdateFunction.AutoSize = True
        panel.Controls.Add(Me.UpdateFunction)
        panel.Controls.Add(Me.FindImage)
        Me.InsertTextFile.AutoSize = True
        panel.Controls.Add(Me.InsertTextFile)
        panel.Controls.Add(Me.BuildActivator)
        panel.Controls.Add(Me.GenerateDialog)
        Me.OrderSolution.AutoSize = True
        panel.Controls.Add(Me.OrderSolution)
        panel.Controls.Add(Me.OrderStream)
        panel.Controls.Add(Me.OrderMethod)
        Me.ExitWindow.AutoSize = True
        panel.Controls.Add(Me.ExitWindow)
        panel.Controls.Add(Me.ResolveConfig)
        Me.CopyMemory.AutoSize = True
        panel.Controls.Add(Me.CopyMemory)
        panel.Controls.Add(Me.NavigateLine)
        Me.ExtractPane.AutoSize = True
        panel.Controls.Add(Me.ExtractPane)
        panel.Controls.Add(Me.IncreaseTextFile)
        Me.FreeStream.AutoSize = True
        panel.Controls.Add(Me.FreeStream)
        panel.Controls.Add(Me.ExtractPciture)
        Me.GenerateImage.AutoSize = True
        panel.Controls.Add(Me.GenerateImage)
        panel.Controls.Add(Me.AddReference)
        Me.DeleteMethod.AutoSize = True
        panel.Controls.Add(Me.DeleteMethod)
        panel.Controls.Add(Me.UnregisterStub)
        Me.CloseFunction.AutoSize = True
        panel.Controls.Add(Me.CloseFunction)
        panel.Controls.Add(Me.RebuildTemplate)
        panel.Controls.Add(Me.ProcessNode)
        Me.PrintDatabase.AutoSize = True
        panel.Controls.Add(Me.PrintDatabase)
        Me.AddProject.AutoSize = True
        panel.Controls.Add(Me.AddProject)
        panel.Controls.Add(Me.InsertPane)
        Me.UpdateActivity.AutoSize = True
        panel.Controls.Add(Me.UpdateActivity)
        panel.Controls.Add(Me.OrderPage)
        panel.Controls.Add(Me.AddNode)
        panel.Controls.Add(Me.JoinContext)
        Me.CleanMethod.AutoSize = True
        panel.Controls.Add(Me.CleanMethod)
        panel.Controls.Add(Me.OrderStore)
        panel.Controls.Add(Me.AllocateComponent)
        Me.ExitOutline.AutoSize = True
        panel.Controls.Add(Me.ExitOutline)
        panel.Controls.Add(Me.LoadAssembly)
        Me.SelectPath.AutoSize = True
        panel.Controls.Add(Me.SelectPath)
        panel.Controls.Add(Me.FindPane)
        Me.PublishCondition.AutoSize = True
        panel.Controls.Add(Me.PublishCondition)
        panel.Controls.Add(Me.ViewGroup)
        panel.Controls.Add(Me.ReplaceTextFile)
        Me.HideAction.AutoSize = True
        panel.Controls.Add(Me.HideAction)
        panel.Controls.Add(Me.ToggleActivator)
        Me.UnregisterProcess.AutoSize = True
        panel.Controls.Add(Me.UnregisterProcess)
        Me.Search.AutoSize = True
        panel.Controls.Add(Me.Search)
        panel.Controls.Add(Me.CheckMenu)
        panel.Controls.Add(Me.JoinServer)
        panel.Controls.Add(Me.Print)
        panel.Controls.Add(Me.SortStream)
        panel.Controls.Add(Me.HideProcess)
        panel.Controls.Add(Me.GenerateControl)
        Me.SearchFile.AutoSize = True
        panel.Controls.Add(Me.SearchFile)
        panel.Controls.Add(Me.DeleteTemplate)
        panel.Controls.Add(Me.SaveDeployment)
        Me.RebuildIcon.AutoSize = True
        panel.Controls.Add(Me.RebuildIcon)
        panel.Controls.Add(Me.FreePlugin)
        Me.PublishTemplate.AutoSize = True
        panel.Controls.Add(Me.PublishTemplate)
        panel.Controls.Add(Me.SearchResource)
        Me.OrderAssembly.AutoSize = True
        panel.Controls.Add(Me.OrderAssembly)
        panel.Controls.Add(Me.EnableSolution)
        panel.Controls.Add(Me.ExitFunction)
        Me.ExitToolbar.AutoSize = True
        panel.Controls.Add(Me.ExitToolbar)
        Me.UnregisterDeployment.AutoSize = True
        panel.Controls.Add(Me.UnregisterDeployment)
        panel.Controls.Add(Me.RebuildPackage)
        panel.Controls.Add(Me.PrintControl)
        panel.Controls.Add(Me.FormatComponent)
        panel.Controls.Add(Me.SelectView)
        panel.Controls.Add(Me.EditPlugin)
        panel.Controls.Add(Me.NavigateContext)
        Me.RebuildNetwork.AutoSize = True
        panel.Controls.Add(Me.RebuildNetwork)
        Me.UncheckWindow.AutoSize = True
        panel.Controls.Add(Me.UncheckWindow)
        Me.CopyAssistant.AutoSize = True
        panel.Controls.Add(Me.CopyAssistant)
        panel.Controls.Add(Me.JoinMethod)
        panel.Controls.Add(Me.IncreaseMenu)
        panel.Controls.Add(Me.FindAssembly)
        panel.Controls.Add(Me.BatchBuildActivator)
        panel.Controls.Add(Me.SearchProject)
        panel.Controls.Add(Me.CloneOptions)
        Me.ClearDevice.AutoSize = True
        panel.Controls.Add(Me.ClearDevice)
        panel.Controls.Add(Me.AttachResource)
        Me.GenerateNode.AutoSize = True
        panel.Controls.Add(Me.GenerateNode)
        panel.Controls.Add(Me.SearchProcess)
        panel.Controls.Add(Me.ResolveQueue)
        panel.Controls.Add(Me.CopyStub)
        panel.Controls.Add(Me.BatchBuildPage)
        panel.Controls.Add(Me.EnableView)
        Me.ResolvePackage.AutoSize = True
        panel.Controls.Add(Me.ResolvePackage)
        Me.FindDockingPane.AutoSize = True
        panel.Controls.Add(Me.FindDockingPane)
        panel.Controls.Add(Me.LoadPartition)
        panel.Controls.Add(Me.SortDirectory)
        Me.CloneMethod.AutoSize = True
        panel.Controls.Add(Me.CloneMethod)
        panel.Controls.Add(Me.DisableTextFile)
        panel.Controls.Add(Me.DeleteVector)
        Me.CheckReference.AutoSize = True
        panel.Controls.Add(Me.CheckReference)
        panel.Controls.Add(Me.ExtractContext)
        panel.Controls.Add(Me.EnableAction)
        Me.NavigateDirectory.AutoSize = True
        panel.Controls.Add(Me.NavigateDirectory)
        panel.Controls.Add(Me.Open)
        Me.ReplaceProject.AutoSize = True
        panel.Controls.Add(Me.ReplaceProject)
        panel.Controls.Add(Me.ConnectCondition)
        panel.Controls.Add(Me.DisableComponent)
        Me.CopyAspect.AutoSize = True
        panel.Controls.Add(Me.CopyAspect)
        Me.AddSymbol.AutoSize = True
        panel.Controls.Add(Me.AddSymbol)
        panel.Controls.Add(Me.NavigatePlugin)
        Me.CleanOutline.AutoSize = True
        panel.Controls.Add(Me.CleanOutline)
        panel.Controls.Add(Me.IncreaseToolbox)
        panel.Controls.Add(Me.JoinBookmark)
        Me.ExitDevice.AutoSize = True
        panel.Controls.Add(Me.ExitDevice)
        Me.NavigateFunction.AutoSize = True
        panel.Controls.Add(Me.NavigateFunction)
        panel.Controls.Add(Me.TestFile)
        panel.Controls.Add(Me.Join)
        panel.Controls.Add(Me.InsertTreeNode)
        panel.Controls.Add(Me.BuildDialog)
        panel.Controls.Add(Me.BatchBuildMethod)
        panel.Controls.Add(Me.NavigateTemplate)
        panel.Controls.Add(Me.DeployPciture)
        panel.Controls.Add(Me.BuildView)
        panel.Controls.Add(Me.DisposeLine)
        panel.Controls.Add(Me.QuoteAssembly)
        panel.Controls.Add(Me.txtLenghtCoord)
        Me.ExtractContext.Text = "OK"
        Me.ExtractContext.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.EnableAction.Text = "Close"
        AddHandler Me.EnableAction.Click, AddressOf ExtractAction
        AddHandler Me.Load, AddressOf EnableDockingPane
        AddHandler Me.BuildSelection.CheckedChanged, AddressOf EnableRegistry
        AddHandler Me.DeployNode.CheckedChanged, AddressOf EditVector
        AddHandler Me.AttachComponent.CheckedChanged, AddressOf ShowResource
        Me.Controls.Add(Me.ReduceProject)
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
    End Sub
End Class
