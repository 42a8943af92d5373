Namespace DaldaTor
Partial Class frmParameter
    Inherits System.Windows.Forms.Form

    Friend WithEvents DisconnectDeployment As System.Windows.Forms.ComboBox
    Friend WithEvents CleanPage As System.Windows.Forms.ComboBox
    Friend WithEvents EditPackage As System.Windows.Forms.Label
    Friend WithEvents DeployActivator As System.Windows.Forms.Button
    Friend WithEvents BatchBuildMethod As System.Windows.Forms.Button
    Friend WithEvents RebuildPane As System.Windows.Forms.Label
    Friend WithEvents IncreaseNetwork As System.Windows.Forms.ComboBox
    Friend WithEvents UnregisterDevice As System.Windows.Forms.Label
    Friend WithEvents RemoveSelection As System.Windows.Forms.ComboBox
    Friend WithEvents BuildDialog As System.Windows.Forms.ComboBox
    Friend WithEvents ReduceDevice As System.Windows.Forms.Label
    Friend WithEvents CopyAssistant As System.Windows.Forms.Label
    Friend WithEvents QuoteMethod As System.Windows.Forms.ComboBox
    Friend WithEvents ViewActivator As System.Windows.Forms.Label
    Friend WithEvents SavePciture As System.Windows.Forms.ComboBox
    Friend WithEvents RebuildActivity As System.Windows.Forms.ComboBox
    Friend WithEvents FreeResource As System.Windows.Forms.Label
    Friend WithEvents ConnectWindow As System.Windows.Forms.Label
    Friend WithEvents EnableNetwork As System.Windows.Forms.ComboBox
    Friend WithEvents DeleteEmulator As System.Windows.Forms.GroupBox
    Friend WithEvents JoinDisk As System.Windows.Forms.GroupBox
    Friend WithEvents OpenQueue As System.Windows.Forms.RadioButton
    Friend WithEvents NavigatePage As System.Windows.Forms.RadioButton
    Friend WithEvents IncreaseComponent As System.Windows.Forms.RadioButton
    Friend WithEvents IncreaseBitmap As System.Windows.Forms.RadioButton
    Friend WithEvents ShowOptions As System.Windows.Forms.RadioButton
    Friend WithEvents ExtractTemplate As System.Windows.Forms.RadioButton
    Friend WithEvents CloneServer As System.Windows.Forms.CheckBox
    Friend WithEvents SavePage As System.Windows.Forms.Panel
    Friend WithEvents ReduceDialog As System.Windows.Forms.TextBox
    Friend WithEvents DeployPackage As System.Windows.Forms.Label
    Friend WithEvents PublishReference As System.Windows.Forms.Label
    Friend WithEvents BatchBuildClient As System.Windows.Forms.ComboBox
    Friend WithEvents CheckTreeNode As System.Windows.Forms.Label
    Friend WithEvents QuoteComponent As System.Windows.Forms.ComboBox
    Friend WithEvents FindConfig As System.Windows.Forms.TextBox
    Friend WithEvents SortActivity As System.Windows.Forms.Label
    Friend WithEvents SelectTreeNode As System.Windows.Forms.GroupBox
    Friend WithEvents LoadNode As System.Windows.Forms.CheckBox
    Friend WithEvents SaveDeployment As System.Windows.Forms.TextBox
    Friend WithEvents CleanPath As System.Windows.Forms.Label
    Friend WithEvents CleanBitmap As System.Windows.Forms.TextBox
    Friend WithEvents RemoveFile As System.Windows.Forms.Label
    Friend WithEvents NavigatePackage As System.Windows.Forms.CheckBox
End Class
End Namespace
