' Declares the controls of a Windows Forms form as Friend WithEvents fields: combo boxes, labels,
' text boxes, check boxes, radio buttons, group boxes, two buttons and a panel. Friend lets other
' code in the same assembly read and set them. WithEvents means that any method naming one of
' these fields in a Handles clause is attached to whichever control the field holds, and is moved
' to the new control when the field is reassigned. Each field is Nothing until a control is
' assigned to it, so it must be set before any of its properties are read.
Imports System.Web.Script.Serialization
Imports System.Web.Script
Imports System.ComponentModel

Partial Public Class XmlFileDictionary
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' A ComboBox exposes its choice through SelectedIndex, which is -1 when nothing is selected,
    ''' and through SelectedItem or Text, so code that reads the choice has to handle that empty
    ''' case.
    ''' </summary>
    Friend WithEvents ClearWindow As System.Windows.Forms.ComboBox
    Friend WithEvents TestBuilder As System.Windows.Forms.Label
    Friend WithEvents RebuildSymbol As System.Windows.Forms.GroupBox
    Friend WithEvents QuotePlugin As System.Windows.Forms.ComboBox
    Friend WithEvents Navigate As System.Windows.Forms.Label
    Friend WithEvents UnregisterStream As System.Windows.Forms.ComboBox
    Friend WithEvents ProcessSolution As System.Windows.Forms.Label
    Friend WithEvents JoinClient As System.Windows.Forms.TextBox
    Friend WithEvents JoinMenu As System.Windows.Forms.Label
    Friend WithEvents AttachToolbar As System.Windows.Forms.TextBox
    Friend WithEvents DisableEditor As System.Windows.Forms.TextBox
    Friend WithEvents UnregisterNetwork As System.Windows.Forms.Label
    Friend WithEvents ConnectProject As System.Windows.Forms.Label
    ''' <summary>
    ''' Checked is the plain on or off value. When ThreeState is on, CheckState can also be
    ''' Indeterminate. CheckedChanged fires on every change, including changes made from code.
    ''' </summary>
    Friend WithEvents IncreaseProject As System.Windows.Forms.CheckBox
    Friend WithEvents ChangeCondition As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A GroupBox is a container: the controls in its Controls collection move, hide and disable
    ''' with it, and the radio buttons inside it form their own exclusive set.
    ''' </summary>
    Friend WithEvents CloneTreeNode As System.Windows.Forms.GroupBox
    Friend WithEvents HidePlugin As System.Windows.Forms.TextBox
    Friend WithEvents DisconnectEditor As System.Windows.Forms.ComboBox
    Friend WithEvents DetachActivity As System.Windows.Forms.ComboBox
    Friend WithEvents FormatAddin As System.Windows.Forms.Label
    Friend WithEvents CloneDockingPane As System.Windows.Forms.Label
    Friend WithEvents SelectCondition As System.Windows.Forms.Label
    Friend WithEvents SplitIcon As System.Windows.Forms.CheckBox
    Friend WithEvents AttachRegistry As System.Windows.Forms.CheckBox
    Friend WithEvents QuoteActivator As System.Windows.Forms.CheckBox
    Friend WithEvents FormatFunction As System.Windows.Forms.GroupBox
    Friend WithEvents UncheckReference As System.Windows.Forms.CheckBox
    Friend WithEvents AllocateProcess As System.Windows.Forms.TextBox
    Friend WithEvents TestNode As System.Windows.Forms.Label
    Friend WithEvents ConnectPciture As System.Windows.Forms.ComboBox
    Friend WithEvents ViewCommand As System.Windows.Forms.Label
    ''' <summary>
    ''' These two RadioButtons exclude each other only if they share one parent container. With
    ''' AutoCheck on, clicking one unchecks its checked siblings in that parent.
    ''' </summary>
    Friend WithEvents UnregisterXmlFile As System.Windows.Forms.RadioButton
    Friend WithEvents ProcessSymbol As System.Windows.Forms.RadioButton
    Friend WithEvents GenerateOutline As System.Windows.Forms.GroupBox
    Friend WithEvents SearchAddin As System.Windows.Forms.CheckBox
    Friend WithEvents CopyActivator As System.Windows.Forms.TextBox
    Friend WithEvents ToggleImage As System.Windows.Forms.Label
    Friend WithEvents InsertBuilder As System.Windows.Forms.Label
    Friend WithEvents RegisterNode As System.Windows.Forms.ComboBox
    Friend WithEvents QuoteConfig As System.Windows.Forms.GroupBox
    Friend WithEvents ListPciture As System.Windows.Forms.Label
    Friend WithEvents Rebuild As System.Windows.Forms.ComboBox
    Friend WithEvents CloneDomain As System.Windows.Forms.ComboBox
    Friend WithEvents InsertPackage As System.Windows.Forms.Label
    ''' <summary>
    ''' Both buttons raise Click when activated by mouse or keyboard. A form's AcceptButton or
    ''' CancelButton property can also route Enter or Escape to one of them.
    ''' </summary>
    Friend WithEvents ProcessTemplate As System.Windows.Forms.Button
    Friend WithEvents FormatStream As System.Windows.Forms.Button
    Friend WithEvents FindTemplate As System.Windows.Forms.Label
    Friend WithEvents UncheckImage As System.Windows.Forms.ComboBox
    Friend WithEvents AddDevice As System.Windows.Forms.Label
    Friend WithEvents RemoveForm As System.Windows.Forms.ComboBox
    Friend WithEvents ClearStream As System.Windows.Forms.ComboBox
    Friend WithEvents SelectWindow As System.Windows.Forms.Label
    Friend WithEvents OpenPlugin As System.Windows.Forms.Label
    Friend WithEvents UncheckDevice As System.Windows.Forms.ComboBox
    Friend WithEvents ProcessConnection As System.Windows.Forms.Label
    Friend WithEvents AttachDialog As System.Windows.Forms.ComboBox
    Friend WithEvents DisconnectProcess As System.Windows.Forms.ComboBox
    Friend WithEvents JoinDockingPane As System.Windows.Forms.Label
    Friend WithEvents UnregisterActivity As System.Windows.Forms.Label
    Friend WithEvents InsertIcon As System.Windows.Forms.ComboBox
    Friend WithEvents InsertDevice As System.Windows.Forms.GroupBox
    Friend WithEvents TestDirectory As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These six RadioButtons follow the same rule: only siblings in one container uncheck each
    ''' other, so the parent each is added to decides which choices are exclusive.
    ''' </summary>
    Friend WithEvents UpdateSolution As System.Windows.Forms.RadioButton
    Friend WithEvents OpenDirectory As System.Windows.Forms.RadioButton
    Friend WithEvents DeployActivator As System.Windows.Forms.RadioButton
    Friend WithEvents ConnectEditor As System.Windows.Forms.RadioButton
    Friend WithEvents ViewSymbol As System.Windows.Forms.RadioButton
    Friend WithEvents FreeToolbar As System.Windows.Forms.RadioButton
    Friend WithEvents BatchBuildAssembly As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A Panel groups child controls without a caption. Like a GroupBox, it limits radio-button
    ''' exclusivity to its own children, and it can scroll them when AutoScroll is on.
    ''' </summary>
    Friend WithEvents EditMenuItem As System.Windows.Forms.Panel

#End Region

End Class
