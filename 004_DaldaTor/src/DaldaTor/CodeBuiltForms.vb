' Forms built in code, without designer files: frmLogin, frmInfoParcel, frmQuestTechn, SolutionList and frmLotData.
Namespace DaldaTor

    ''' <summary>Online registration: user name, company, and the choice the caller reads.</summary>
    Public Class frmLogin
        Inherits System.Windows.Forms.Form
        Friend WithEvents ChangeMethod As New TextBox
        Friend WithEvents ExitDialog As New TextBox
        Friend WithEvents BatchBuildForm As New CheckBox
        Friend WithEvents OK As New Button
        Friend WithEvents Cancel As New Button

        Public Sub New()
            Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown}
            OK.Text = "OK" : OK.DialogResult = DialogResult.OK
            Cancel.Text = "Cancel" : Cancel.DialogResult = DialogResult.Cancel
            panel.Controls.AddRange(New Control() {ChangeMethod, ExitDialog, BatchBuildForm, OK, Cancel})
            Controls.Add(panel)
            AcceptButton = OK
            CancelButton = Cancel
        End Sub
    End Class

    ''' <summary>Shows a parcel summary: the caption in Label1, the text in ChangeMethod.</summary>
    Public Class frmInfoParcel
        Inherits System.Windows.Forms.Form
        Friend WithEvents Label1 As New Label
        Friend WithEvents ChangeMethod As New TextBox

        Public Sub New()
            Label1.Dock = DockStyle.Top
            ChangeMethod.Multiline = True
            ChangeMethod.ReadOnly = True
            ChangeMethod.ScrollBars = ScrollBars.Both
            ChangeMethod.Dock = DockStyle.Fill
            Controls.Add(ChangeMethod)
            Controls.Add(Label1)
        End Sub
    End Class

    ''' <summary>Asks which column set a report of type 6 gets; the caller reads Combo1's index.</summary>
    Public Class frmQuestTechn
        Inherits System.Windows.Forms.Form
        Friend WithEvents Combo1 As New ComboBox
        Friend WithEvents OK As New Button

        Public Sub New()
            Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown}
            Combo1.DropDownStyle = ComboBoxStyle.DropDownList
            Combo1.Items.AddRange(New Object() {"1", "2", "3"})
            OK.Text = "OK" : OK.DialogResult = DialogResult.OK
            panel.Controls.AddRange(New Control() {Combo1, OK})
            Controls.Add(panel)
            AcceptButton = OK
        End Sub
    End Class

    ''' <summary>
    ''' Options for reading point files: vt is the name typed (empty when cancelled), SelectPackage
    ''' the mode, vu the view the points must lie in (mode 2; otherwise empty: no window).
    ''' </summary>
    Public Class SolutionList
        Inherits System.Windows.Forms.Form
        Friend vt As String = ""
        Friend vu As System.Windows.Rect
        Friend WithEvents txtName As New TextBox
        Friend WithEvents SelectPackage As New ComboBox
        Friend WithEvents ConnectPackage As New CheckBox
        Friend WithEvents OrderFunction As New CheckBox
        Friend WithEvents OK As New Button
        Friend WithEvents Cancel As New Button

        Public Sub New()
            Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown}
            SelectPackage.DropDownStyle = ComboBoxStyle.DropDownList
            SelectPackage.Items.AddRange(New Object() {"0", "1", "2"})
            SelectPackage.SelectedIndex = 0
            OK.Text = "OK" : OK.DialogResult = DialogResult.OK
            Cancel.Text = "Cancel" : Cancel.DialogResult = DialogResult.Cancel
            panel.Controls.AddRange(New Control() {txtName, SelectPackage, ConnectPackage, OrderFunction, OK, Cancel})
            Controls.Add(panel)
            AcceptButton = OK
            CancelButton = Cancel
        End Sub

        Private Sub OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK.Click
            vt = txtName.Text
            ' Mode 2 keeps only the points inside the current view.
            If SelectPackage.SelectedIndex = 2 Then vu = CyroLia.c.FileHelper.BatchBuildCommand()
            Me.Close()
        End Sub
    End Class

    ''' <summary>
    ''' Edits one object's 26-item lot record. isClosed: the user left the whole run; isDeleted: skip
    ''' this object. DisableTreeNode is the extra tab the caller adds or removes.
    ''' </summary>
    Public Class frmLotData
        Inherits System.Windows.Forms.Form
        Friend CurrentObj As Teigha.DatabaseServices.ObjectId
        Friend verify As Boolean
        Friend isClosed As Boolean
        Friend isDeleted As Boolean

        Friend WithEvents SplitAspect As New TabControl
        Friend WithEvents MainPage As New TabPage
        Friend WithEvents DisableTreeNode As New TabPage
        Friend WithEvents CopyXmlFile As New Label
        Friend WithEvents HideAssistant As New Label
        Friend WithEvents UncheckAspect As New TextBox
        Friend WithEvents ClearResource As New TextBox
        Friend WithEvents ChangeMethod As New TextBox
        Friend WithEvents ToggleDialog As New TextBox
        Friend WithEvents ExitDialog As New TextBox
        Friend WithEvents FreeSymbol As New TextBox
        Friend WithEvents RegisterOutline As New TextBox
        Friend WithEvents FreeAspect As New TextBox
        Friend WithEvents PrintAssistant As New CheckBox
        Friend WithEvents QuoteProject As New TextBox
        Friend WithEvents ConnectPackage As New ComboBox
        Friend WithEvents CleanComponent As New TextBox
        Friend WithEvents ClonePage As New TextBox
        Friend WithEvents CleanView As New TextBox
        Friend WithEvents CleanSymbol As New TextBox
        Friend WithEvents PrintAspect As New TextBox
        Friend WithEvents NavigateDeployment As New TextBox
        Friend WithEvents BatchBuildStub As New TextBox
        Friend WithEvents ReplaceAssistant As New TextBox
        Friend WithEvents UnregisterAspect As New TextBox
        Friend WithEvents AddBuilder As New TextBox
        Friend WithEvents OpenSymbol As New TextBox
        Friend WithEvents FindStream As New TextBox
        Friend WithEvents FindCommand As New ComboBox
        Friend WithEvents CleanProject As New RadioButton
        Friend WithEvents FormatReference As New RadioButton
        Friend WithEvents ViewDialog As New TextBox
        Friend WithEvents SaveStub As New TextBox
        Friend WithEvents RebuildToolbox As New RadioButton
        Friend WithEvents RebuildVector As New RadioButton
        Friend WithEvents UnregisterConnection As New RadioButton
        Friend WithEvents LoadPath As New ComboBox
        Friend WithEvents Publish As New ComboBox
        Friend WithEvents ListPartition As New DateTimePicker
        Friend WithEvents ConnectPane As New TextBox
        Friend WithEvents SearchXmlFile As New TextBox
        Friend WithEvents PrevNums As New ListBox
        Friend WithEvents OK As New Button
        Friend WithEvents Skip As New Button
        Friend WithEvents Cancel As New Button

        Public Sub New()
            Dim main As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
            Dim extra As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 32}
            ConnectPackage.DropDownStyle = ComboBoxStyle.DropDownList
            ConnectPackage.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8"})
            FindCommand.DropDownStyle = ComboBoxStyle.DropDownList
            FindCommand.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
            main.Controls.AddRange(New Control() {CopyXmlFile, HideAssistant, UncheckAspect, ClearResource, ChangeMethod, ToggleDialog, ExitDialog, FreeSymbol, RegisterOutline, FreeAspect, PrintAssistant, QuoteProject, ConnectPackage, CleanComponent, ClonePage, CleanView, CleanSymbol, PrintAspect, NavigateDeployment, BatchBuildStub})
            Dim group1 As New FlowLayoutPanel With {.AutoSize = True}
            group1.Controls.AddRange(New Control() {CleanProject, FormatReference})
            Dim group2 As New FlowLayoutPanel With {.AutoSize = True}
            group2.Controls.AddRange(New Control() {RebuildToolbox, RebuildVector, UnregisterConnection})
            extra.Controls.AddRange(New Control() {ReplaceAssistant, UnregisterAspect, AddBuilder, OpenSymbol, FindStream, FindCommand, group1, ViewDialog, SaveStub, group2, LoadPath, Publish, ListPartition, ConnectPane, SearchXmlFile, PrevNums})
            MainPage.Controls.Add(main)
            DisableTreeNode.Controls.Add(extra)
            SplitAspect.Dock = DockStyle.Fill
            SplitAspect.TabPages.Add(MainPage)
            SplitAspect.TabPages.Add(DisableTreeNode)
            OK.Text = "OK" : Skip.Text = ">>" : Cancel.Text = "Cancel"
            buttons.Controls.AddRange(New Control() {OK, Skip, Cancel})
            Controls.Add(SplitAspect)
            Controls.Add(buttons)
            AcceptButton = OK
        End Sub

        Friend Sub SetListPrevNums(ByVal values As List(Of Object))
            PrevNums.Items.Clear()
            PrevNums.Items.AddRange(values.ToArray())
        End Sub

        Friend Sub SetListFiles(ByVal values As List(Of String))
            LoadPath.Items.Clear()
            LoadPath.Items.AddRange(values.ToArray())
        End Sub

        Friend Sub SetListOrgans(ByVal values As List(Of String))
            Publish.Items.Clear()
            Publish.Items.AddRange(values.ToArray())
        End Sub

        Friend Sub DeployActivator(ByVal sender As Object, ByVal e As EventArgs) Handles CleanProject.CheckedChanged
            FindCommand.Enabled = CleanProject.Checked
        End Sub

        Private Sub OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK.Click
            isClosed = False : isDeleted = False
            Me.Hide()
        End Sub

        Private Sub Skip_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Skip.Click
            isClosed = False : isDeleted = True
            Me.Hide()
        End Sub

        Private Sub Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel.Click
            isClosed = True
            Me.Hide()
        End Sub

        Private Sub frmLotData_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
            If e.CloseReason = CloseReason.UserClosing AndAlso Me.Visible Then isClosed = True
        End Sub
    End Class

End Namespace
