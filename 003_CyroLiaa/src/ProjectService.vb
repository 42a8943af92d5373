Partial Public Class ProjectService
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents fields wire any Handles-clause handlers when the field is assigned, and unwire
    ''' them when it is reassigned or set to Nothing. Replace these controls through the field, not
    ''' behind it, or their handlers stop firing.
    ''' </summary>
    Friend WithEvents GenerateControl As System.Windows.Forms.ComboBox
    Friend WithEvents SearchFile As System.Windows.Forms.Label
    ''' <summary>
    ''' A group box is only a visual and container boundary; it holds no values of its own.
    ''' </summary>
    Friend WithEvents DeleteTemplate As System.Windows.Forms.GroupBox
    Friend WithEvents SaveDeployment As System.Windows.Forms.ComboBox
    Friend WithEvents RebuildIcon As System.Windows.Forms.Label
    Friend WithEvents FreePlugin As System.Windows.Forms.ComboBox
    Friend WithEvents PublishTemplate As System.Windows.Forms.Label
    Friend WithEvents SearchResource As System.Windows.Forms.TextBox
    Friend WithEvents OrderAssembly As System.Windows.Forms.Label
    Friend WithEvents EnableSolution As System.Windows.Forms.TextBox
    Friend WithEvents ExitFunction As System.Windows.Forms.TextBox
    Friend WithEvents ExitToolbar As System.Windows.Forms.Label
    Friend WithEvents UnregisterDeployment As System.Windows.Forms.Label
    Friend WithEvents RebuildPackage As System.Windows.Forms.CheckBox
    Friend WithEvents PrintControl As System.Windows.Forms.CheckBox
    Friend WithEvents FormatComponent As System.Windows.Forms.GroupBox
    Friend WithEvents SelectView As System.Windows.Forms.TextBox
    Friend WithEvents EditPlugin As System.Windows.Forms.ComboBox
    Friend WithEvents NavigateContext As System.Windows.Forms.ComboBox
    Friend WithEvents RebuildNetwork As System.Windows.Forms.Label
    Friend WithEvents UncheckWindow As System.Windows.Forms.Label
    Friend WithEvents CopyAssistant As System.Windows.Forms.Label
    Friend WithEvents JoinMethod As System.Windows.Forms.CheckBox
    Friend WithEvents IncreaseMenu As System.Windows.Forms.CheckBox
    Friend WithEvents FindAssembly As System.Windows.Forms.CheckBox
    Friend WithEvents BatchBuildActivator As System.Windows.Forms.GroupBox
    Friend WithEvents SearchProject As System.Windows.Forms.CheckBox
    Friend WithEvents CloneOptions As System.Windows.Forms.TextBox
    Friend WithEvents ClearDevice As System.Windows.Forms.Label
    Friend WithEvents AttachResource As System.Windows.Forms.ComboBox
    Friend WithEvents GenerateNode As System.Windows.Forms.Label
    ''' <summary>
    ''' Radio buttons are mutually exclusive only among siblings in the same parent container.
    ''' Moving one to another group box changes which choices clear each other.
    ''' </summary>
    Friend WithEvents SearchProcess As System.Windows.Forms.RadioButton
    Friend WithEvents ResolveQueue As System.Windows.Forms.RadioButton
    Friend WithEvents CopyStub As System.Windows.Forms.GroupBox
    Friend WithEvents BatchBuildPage As System.Windows.Forms.CheckBox
    Friend WithEvents EnableView As System.Windows.Forms.TextBox
    Friend WithEvents ResolvePackage As System.Windows.Forms.Label
    Friend WithEvents FindDockingPane As System.Windows.Forms.Label
    Friend WithEvents LoadPartition As System.Windows.Forms.ComboBox
    Friend WithEvents SortDirectory As System.Windows.Forms.GroupBox
    Friend WithEvents CloneMethod As System.Windows.Forms.Label
    Friend WithEvents DisableTextFile As System.Windows.Forms.ComboBox
    Friend WithEvents DeleteVector As System.Windows.Forms.ComboBox
    Friend WithEvents CheckReference As System.Windows.Forms.Label
    ''' <summary>
    ''' The two action buttons raise Click through their WithEvents fields.
    ''' </summary>
    Friend WithEvents ExtractContext As System.Windows.Forms.Button
    Friend WithEvents EnableAction As System.Windows.Forms.Button
    Friend WithEvents NavigateDirectory As System.Windows.Forms.Label
    Friend WithEvents Open As System.Windows.Forms.ComboBox
    Friend WithEvents ReplaceProject As System.Windows.Forms.Label
    Friend WithEvents ConnectCondition As System.Windows.Forms.ComboBox
    Friend WithEvents DisableComponent As System.Windows.Forms.ComboBox
    Friend WithEvents CopyAspect As System.Windows.Forms.Label
    Friend WithEvents AddSymbol As System.Windows.Forms.Label
    Friend WithEvents NavigatePlugin As System.Windows.Forms.ComboBox
    Friend WithEvents CleanOutline As System.Windows.Forms.Label
    Friend WithEvents IncreaseToolbox As System.Windows.Forms.ComboBox
    Friend WithEvents JoinBookmark As System.Windows.Forms.ComboBox
    Friend WithEvents ExitDevice As System.Windows.Forms.Label
    Friend WithEvents NavigateFunction As System.Windows.Forms.Label
    Friend WithEvents TestFile As System.Windows.Forms.ComboBox
    Friend WithEvents Join As System.Windows.Forms.GroupBox
    Friend WithEvents InsertTreeNode As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These six radio buttons form one exclusive set only if they share a parent. Checking one
    ''' clears the others there.
    ''' </summary>
    Friend WithEvents BuildDialog As System.Windows.Forms.RadioButton
    Friend WithEvents BatchBuildMethod As System.Windows.Forms.RadioButton
    Friend WithEvents NavigateTemplate As System.Windows.Forms.RadioButton
    Friend WithEvents DeployPciture As System.Windows.Forms.RadioButton
    Friend WithEvents BuildView As System.Windows.Forms.RadioButton
    Friend WithEvents DisposeLine As System.Windows.Forms.RadioButton
    Friend WithEvents QuoteAssembly As System.Windows.Forms.CheckBox
End Class
