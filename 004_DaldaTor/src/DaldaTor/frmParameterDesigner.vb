Namespace DaldaTor
    Partial Class frmParameter
        Inherits System.Windows.Forms.Form
        ''' <summary>
        ''' WithEvents makes every Handles clause that names one of these fields follow the object
        ''' currently stored in it. Assigning a new control moves those handlers to it, and
        ''' assigning Nothing detaches them, so replace a control by assigning the field rather than
        ''' by adding a second instance.
        ''' </summary>
        Friend WithEvents BatchBuildCommand As System.Windows.Forms.TabControl
        Friend WithEvents UncheckAspect As System.Windows.Forms.TabPage
        Friend WithEvents ChangeMethod As System.Windows.Forms.TabPage
        Friend WithEvents ExitDialog As System.Windows.Forms.TabPage
        Friend WithEvents BatchBuildForm As System.Windows.Forms.TabPage
        Friend WithEvents DisableAspect As System.Windows.Forms.TabPage
        ''' <summary>
        ''' A GroupBox declared WithEvents raises its own events separately from the controls placed
        ''' inside it. A handler on it does not see clicks or changes in its child controls.
        ''' </summary>
        Friend WithEvents FreeSymbol As System.Windows.Forms.GroupBox
        Friend WithEvents SelectPackage As System.Windows.Forms.Label
        Friend WithEvents FindActivator As System.Windows.Forms.ComboBox
        Friend WithEvents OrderFunction As System.Windows.Forms.Label
        Friend WithEvents ConnectPackage As System.Windows.Forms.CheckBox
        Friend WithEvents PublishEditor As System.Windows.Forms.TextBox
        Friend WithEvents NavigateDeployment As System.Windows.Forms.TextBox
        Friend WithEvents BatchBuildStub As System.Windows.Forms.Label
        Friend WithEvents QuoteProject As System.Windows.Forms.TextBox
        Friend WithEvents BatchBuildActivity As System.Windows.Forms.Label
        Friend WithEvents ExtractBookmark As System.Windows.Forms.CheckBox
        Friend WithEvents CloseImage As System.Windows.Forms.ComboBox
        Friend WithEvents SaveNetwork As System.Windows.Forms.Label
        Friend WithEvents ToggleEmulator As System.Windows.Forms.CheckBox
        Friend WithEvents CleanView As System.Windows.Forms.ComboBox
        Friend WithEvents ClonePage As System.Windows.Forms.Label
        Friend WithEvents CleanComponent As System.Windows.Forms.Label
        Friend WithEvents PrintAspect As System.Windows.Forms.ComboBox
        Friend WithEvents CleanSymbol As System.Windows.Forms.Label
        Friend WithEvents DeployLine As System.Windows.Forms.ComboBox
        Friend WithEvents ListBuilder As System.Windows.Forms.ComboBox
        Friend WithEvents PrintPartition As System.Windows.Forms.Label
        Friend WithEvents SearchCommand As System.Windows.Forms.GroupBox
        Friend WithEvents LoadDrive As System.Windows.Forms.ComboBox
        Friend WithEvents GenerateClient As System.Windows.Forms.Label
        Friend WithEvents FormatSelection As System.Windows.Forms.ComboBox
        Friend WithEvents EnableAssembly As System.Windows.Forms.Label
        Friend WithEvents BuildPage As System.Windows.Forms.ComboBox
        Friend WithEvents HideAssistant As System.Windows.Forms.Label
        Friend WithEvents DisposeForm As System.Windows.Forms.TextBox
        Friend WithEvents CopyXmlFile As System.Windows.Forms.Label
        Friend WithEvents ClearContext As System.Windows.Forms.TextBox
        Friend WithEvents ConnectTreeNode As System.Windows.Forms.Label
        Friend WithEvents ToggleDialog As System.Windows.Forms.TextBox
        Friend WithEvents FreeAspect As System.Windows.Forms.Label
        Friend WithEvents RegisterOutline As System.Windows.Forms.ComboBox
        Friend WithEvents NavigateSelection As System.Windows.Forms.Label
        Friend WithEvents SplitGroup As System.Windows.Forms.GroupBox
        Friend WithEvents PrintAssistant As System.Windows.Forms.ComboBox
        Friend WithEvents ChangeProject As System.Windows.Forms.Label
        Friend WithEvents SplitAspect As System.Windows.Forms.Label
        Friend WithEvents CheckPath As System.Windows.Forms.ComboBox
        Friend WithEvents DisableTreeNode As System.Windows.Forms.Label
        Friend WithEvents LoadPath As System.Windows.Forms.TextBox
        Friend WithEvents ClearDomain As System.Windows.Forms.CheckBox
        Friend WithEvents AttachFunction As System.Windows.Forms.GroupBox
        ''' <summary>
        ''' The field names Publish and Print are used exactly as written. Keep any Handles clause
        ''' in step with them if either is renamed.
        ''' </summary>
        Friend WithEvents Publish As System.Windows.Forms.Label
        Friend WithEvents ListPartition As System.Windows.Forms.ComboBox
        Friend WithEvents SortRegistry As System.Windows.Forms.ComboBox
        Friend WithEvents UpdateBookmark As System.Windows.Forms.Label
        Friend WithEvents FormatStub As System.Windows.Forms.ComboBox
        Friend WithEvents Print As System.Windows.Forms.Label
        Friend WithEvents ResolveStub As System.Windows.Forms.ComboBox
        Friend WithEvents RegisterConnection As System.Windows.Forms.Label
        Friend WithEvents ChangeProcess As System.Windows.Forms.GroupBox
        Friend WithEvents JoinImage As System.Windows.Forms.TextBox
        Friend WithEvents UpdateSelection As System.Windows.Forms.Label
        Friend WithEvents BatchBuildDevice As System.Windows.Forms.TextBox
        Friend WithEvents HideContext As System.Windows.Forms.Label
        Friend WithEvents SearchXmlFile As System.Windows.Forms.Label
        Friend WithEvents UpdatePath As System.Windows.Forms.CheckBox
        Friend WithEvents ConnectPane As System.Windows.Forms.GroupBox
        ''' <summary>
        ''' This RadioButton and the next only exclude each other if they share a parent container.
        ''' Keep them in the same group when moving either one.
        ''' </summary>
        Friend WithEvents CloneFile As System.Windows.Forms.RadioButton
        Friend WithEvents ExitToolbar As System.Windows.Forms.RadioButton
        Friend WithEvents AllocateNetwork As System.Windows.Forms.CheckBox
        Friend WithEvents CleanStream As System.Windows.Forms.ComboBox
        Friend WithEvents SortDirectory As System.Windows.Forms.Label
        Friend WithEvents PublishAspect As System.Windows.Forms.GroupBox
        Friend WithEvents CleanProject As System.Windows.Forms.ComboBox
        Friend WithEvents FormatReference As System.Windows.Forms.Label
        Friend WithEvents AllocateMenuItem As System.Windows.Forms.ComboBox
        Friend WithEvents SaveStub As System.Windows.Forms.Label
        Friend WithEvents ViewDialog As System.Windows.Forms.TextBox
        Friend WithEvents JoinFile As System.Windows.Forms.Label
        Friend WithEvents DisposeMemory As System.Windows.Forms.TextBox
        Friend WithEvents TogglePackage As System.Windows.Forms.TextBox
        Friend WithEvents FindStream As System.Windows.Forms.Label
        Friend WithEvents AddProject As System.Windows.Forms.Label
        Friend WithEvents RegisterBookmark As System.Windows.Forms.CheckBox
        Friend WithEvents FindCommand As System.Windows.Forms.CheckBox
        Friend WithEvents UncheckActivator As System.Windows.Forms.GroupBox
        Friend WithEvents CheckMemory As System.Windows.Forms.TextBox
        Friend WithEvents AddBuilder As System.Windows.Forms.ComboBox
        Friend WithEvents ReplaceEditor As System.Windows.Forms.ComboBox
        Friend WithEvents PrintPane As System.Windows.Forms.Label
        Friend WithEvents UnregisterAspect As System.Windows.Forms.Label
        Friend WithEvents DisableMenu As System.Windows.Forms.Label
        Friend WithEvents DisableProject As System.Windows.Forms.CheckBox
        Friend WithEvents ReplaceAssistant As System.Windows.Forms.CheckBox
        Friend WithEvents OpenSymbol As System.Windows.Forms.CheckBox
        Friend WithEvents CopyMemory As System.Windows.Forms.GroupBox
        Friend WithEvents DisposeSolution As System.Windows.Forms.CheckBox
        Friend WithEvents ResolveDeployment As System.Windows.Forms.TextBox
        Friend WithEvents ClearResource As System.Windows.Forms.Label
        Friend WithEvents EditStore As System.Windows.Forms.ComboBox
        Friend WithEvents GenerateToolbar As System.Windows.Forms.Label
        ''' <summary>
        ''' This pair of option buttons follows the same rule: they switch each other off only while
        ''' they share one parent.
        ''' </summary>
        Friend WithEvents RebuildVector As System.Windows.Forms.RadioButton
        Friend WithEvents UnregisterConnection As System.Windows.Forms.RadioButton
        Friend WithEvents RebuildToolbox As System.Windows.Forms.GroupBox
        Friend WithEvents SaveResource As System.Windows.Forms.CheckBox
        Friend WithEvents LoadToolbox As System.Windows.Forms.TextBox
        Friend WithEvents InsertGroup As System.Windows.Forms.Label
        Friend WithEvents ReduceToolbar As System.Windows.Forms.Label
        Friend WithEvents NavigateTreeNode As System.Windows.Forms.ComboBox
        Friend WithEvents DetachProject As System.Windows.Forms.GroupBox
        Friend WithEvents PrintServer As System.Windows.Forms.Label

    End Class
End Namespace
