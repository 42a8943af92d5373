Namespace DaldaTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabOrder
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub BuildPage()
        Me.BatchBuildCommand = New System.Windows.Forms.Label()
        Me.UncheckAspect = New System.Windows.Forms.ComboBox()
        Me.ChangeMethod = New System.Windows.Forms.GroupBox()
        Me.DeployLine = New System.Windows.Forms.CheckBox()
        Me.ExitDialog = New System.Windows.Forms.ComboBox()
        Me.BatchBuildForm = New System.Windows.Forms.RadioButton()
        Me.DisableAspect = New System.Windows.Forms.RadioButton()
        Me.FreeSymbol = New System.Windows.Forms.RadioButton()
        Me.SelectPackage = New System.Windows.Forms.TextBox()
        Me.FindActivator = New System.Windows.Forms.Label()
        Me.OrderFunction = New System.Windows.Forms.GroupBox()
        Me.CloseImage = New System.Windows.Forms.GroupBox()
        Me.FormatSelection = New System.Windows.Forms.CheckBox()
        Me.SearchCommand = New System.Windows.Forms.CheckBox()
        Me.ListBuilder = New System.Windows.Forms.CheckBox()
        Me.GenerateClient = New System.Windows.Forms.CheckBox()
        Me.LoadDrive = New System.Windows.Forms.CheckBox()
        Me.PrintAspect = New System.Windows.Forms.CheckBox()
        Me.CleanSymbol = New System.Windows.Forms.TextBox()
        Me.SaveNetwork = New System.Windows.Forms.CheckBox()
        Me.ToggleEmulator = New System.Windows.Forms.CheckBox()
        Me.CleanView = New System.Windows.Forms.CheckBox()
        Me.ConnectPackage = New System.Windows.Forms.GroupBox()
        Me.NavigateDeployment = New System.Windows.Forms.GroupBox()
        Me.QuoteProject = New System.Windows.Forms.RadioButton()
        Me.BatchBuildActivity = New System.Windows.Forms.RadioButton()
        Me.ExtractBookmark = New System.Windows.Forms.RadioButton()
        Me.BatchBuildStub = New System.Windows.Forms.RadioButton()
        Me.PublishEditor = New System.Windows.Forms.RadioButton()
        Me.ClonePage = New System.Windows.Forms.Button()
        Me.CleanComponent = New System.Windows.Forms.Button()
        Me.PrintPartition = New System.Windows.Forms.Panel()
        Me.EnableAssembly = New System.Windows.Forms.Button()
        Me.ChangeMethod.SuspendLayout()
        Me.OrderFunction.SuspendLayout()
        Me.CloseImage.SuspendLayout()
        Me.ConnectPackage.SuspendLayout()
        Me.NavigateDeployment.SuspendLayout()
        Me.PrintPartition.SuspendLayout()
        Me.SuspendLayout()
        '
        'BatchBuildCommand
        '
        Me.BatchBuildCommand.AutoSize = True
        Me.BatchBuildCommand.Location = New System.Drawing.Point(3, 4)
        Me.BatchBuildCommand.Name = "Label2"
        Me.BatchBuildCommand.Size = New System.Drawing.Size(270, 13)
        Me.BatchBuildCommand.TabIndex = 0
        Me.BatchBuildCommand.Text = "Редактор порядка вызова функций при преобразованиии"
        '
        'UncheckAspect
        '
        Me.UncheckAspect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UncheckAspect.FormattingEnabled = True
        Me.UncheckAspect.Location = New System.Drawing.Point(6, 22)
        Me.UncheckAspect.Name = "TypeParcel"
        Me.UncheckAspect.Size = New System.Drawing.Size(332, 21)
        Me.UncheckAspect.TabIndex = 1
        '
        'ChangeMethod
        '
        Me.ChangeMethod.Controls.Add(Me.EnableAssembly)
        Me.ChangeMethod.Controls.Add(Me.DeployLine)
        Me.ChangeMethod.Controls.Add(Me.ExitDialog)
        Me.ChangeMethod.Controls.Add(Me.BatchBuildForm)
        Me.ChangeMethod.Controls.Add(Me.DisableAspect)
        Me.ChangeMethod.Controls.Add(Me.FreeSymbol)
        Me.ChangeMethod.Controls.Add(Me.SelectPackage)
        Me.ChangeMethod.Controls.Add(Me.FindActivator)
        Me.ChangeMethod.Location = New System.Drawing.Point(6, 49)
        Me.ChangeMethod.Name = "Frame2"
        Me.ChangeMethod.Size = New System.Drawing.Size(332, 130)
        Me.ChangeMethod.TabIndex = 2
        Me.ChangeMethod.TabStop = False
        Me.ChangeMethod.Text = "По номеру итерации"
        '
        'DeployLine
        '
        Me.DeployLine.AutoSize = True
        Me.DeployLine.Enabled = False
        Me.DeployLine.Location = New System.Drawing.Point(152, 81)
        Me.DeployLine.Name = "chkWithoutNumer"
        Me.DeployLine.Size = New System.Drawing.Size(153, 17)
        Me.DeployLine.TabIndex = 6
        Me.DeployLine.Text = "Не удалять Xdata объекта"
        Me.DeployLine.UseVisualStyleBackColor = True
        Me.DeployLine.Visible = False
        '
        'ExitDialog
        '
        Me.ExitDialog.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ExitDialog.FormattingEnabled = True
        Me.ExitDialog.Location = New System.Drawing.Point(153, 57)
        Me.ExitDialog.Name = "cboNumbers"
        Me.ExitDialog.Size = New System.Drawing.Size(173, 21)
        Me.ExitDialog.TabIndex = 5
        '
        'BatchBuildForm
        '
        Me.BatchBuildForm.AutoSize = True
        Me.BatchBuildForm.Location = New System.Drawing.Point(9, 104)
        Me.BatchBuildForm.Name = "rbtNoDelXdata"
        Me.BatchBuildForm.Size = New System.Drawing.Size(103, 17)
        Me.BatchBuildForm.TabIndex = 4
        Me.BatchBuildForm.Text = "Добавить Xdata"
        Me.BatchBuildForm.UseVisualStyleBackColor = True
        '
        'DisableAspect
        '
        Me.DisableAspect.AutoSize = True
        Me.DisableAspect.Location = New System.Drawing.Point(9, 81)
        Me.DisableAspect.Name = "rbtExistXdata"
        Me.DisableAspect.Size = New System.Drawing.Size(103, 17)
        Me.DisableAspect.TabIndex = 3
        Me.DisableAspect.Text = "Новые Xdata"
        Me.DisableAspect.UseVisualStyleBackColor = True
        '
        'FreeSymbol
        '
        Me.FreeSymbol.AutoSize = True
        Me.FreeSymbol.Checked = True
        Me.FreeSymbol.Location = New System.Drawing.Point(9, 58)
        Me.FreeSymbol.Name = "rbtNewXdata"
        Me.FreeSymbol.Size = New System.Drawing.Size(121, 17)
        Me.FreeSymbol.TabIndex = 2
        Me.FreeSymbol.TabStop = True
        Me.FreeSymbol.Text = "Существующие"
        Me.FreeSymbol.UseVisualStyleBackColor = True
        '
        'SelectPackage
        '
        Me.SelectPackage.Location = New System.Drawing.Point(9, 32)
        Me.SelectPackage.Name = "TextBox2"
        Me.SelectPackage.Size = New System.Drawing.Size(229, 20)
        Me.SelectPackage.TabIndex = 1
        '
        'FindActivator
        '
        Me.FindActivator.AutoSize = True
        Me.FindActivator.Location = New System.Drawing.Point(6, 16)
        Me.FindActivator.Name = "Label1"
        Me.FindActivator.Size = New System.Drawing.Size(226, 13)
        Me.FindActivator.TabIndex = 0
        Me.FindActivator.Text = "Вызывать функции после 0-го номера (н-р 1-56)"
        '
        'OrderFunction
        '
        Me.OrderFunction.Controls.Add(Me.CloseImage)
        Me.OrderFunction.Controls.Add(Me.ConnectPackage)
        Me.OrderFunction.Location = New System.Drawing.Point(6, 185)
        Me.OrderFunction.Name = "Frame4"
        Me.OrderFunction.Size = New System.Drawing.Size(332, 412)
        Me.OrderFunction.TabIndex = 3
        Me.OrderFunction.TabStop = False
        Me.OrderFunction.Text = "Вызывать функции"
        '
        'CloseImage
        '
        Me.CloseImage.Controls.Add(Me.FormatSelection)
        Me.CloseImage.Controls.Add(Me.SearchCommand)
        Me.CloseImage.Controls.Add(Me.ListBuilder)
        Me.CloseImage.Controls.Add(Me.GenerateClient)
        Me.CloseImage.Controls.Add(Me.LoadDrive)
        Me.CloseImage.Controls.Add(Me.PrintAspect)
        Me.CloseImage.Controls.Add(Me.CleanSymbol)
        Me.CloseImage.Controls.Add(Me.SaveNetwork)
        Me.CloseImage.Controls.Add(Me.ToggleEmulator)
        Me.CloseImage.Controls.Add(Me.CleanView)
        Me.CloseImage.Location = New System.Drawing.Point(9, 179)
        Me.CloseImage.Name = "Frame1"
        Me.CloseImage.Size = New System.Drawing.Size(315, 227)
        Me.CloseImage.TabIndex = 1
        Me.CloseImage.TabStop = False
        Me.CloseImage.Text = "Специальные опции"
        '
        'FormatSelection
        '
        Me.FormatSelection.AutoSize = True
        Me.FormatSelection.Location = New System.Drawing.Point(12, 19)
        Me.FormatSelection.Name = "chkAllWithoutN"
        Me.FormatSelection.Size = New System.Drawing.Size(237, 17)
        Me.FormatSelection.TabIndex = 9
        Me.FormatSelection.Text = "Переименовать объект по номеру в блоке"
        Me.FormatSelection.UseVisualStyleBackColor = True
        '
        'SearchCommand
        '
        Me.SearchCommand.AutoSize = True
        Me.SearchCommand.Location = New System.Drawing.Point(12, 108)
        Me.SearchCommand.Name = "chkRename"
        Me.SearchCommand.Size = New System.Drawing.Size(204, 17)
        Me.SearchCommand.TabIndex = 8
        Me.SearchCommand.Text = "Не изменять номер на примитивах"
        Me.SearchCommand.UseVisualStyleBackColor = True
        '
        'ListBuilder
        '
        Me.ListBuilder.AutoSize = True
        Me.ListBuilder.Location = New System.Drawing.Point(12, 86)
        Me.ListBuilder.Name = "chkDelOtherBlocks"
        Me.ListBuilder.Size = New System.Drawing.Size(298, 17)
        Me.ListBuilder.TabIndex = 7
        Me.ListBuilder.Text = "Построить номера во вложенных блоках также как у дов"
        Me.ListBuilder.UseVisualStyleBackColor = True
        '
        'GenerateClient
        '
        Me.GenerateClient.AutoSize = True
        Me.GenerateClient.Checked = True
        Me.GenerateClient.CheckState = System.Windows.Forms.CheckState.Checked
        Me.GenerateClient.Enabled = False
        Me.GenerateClient.Location = New System.Drawing.Point(12, 183)
        Me.GenerateClient.Name = "chkNumberChange"
        Me.GenerateClient.Size = New System.Drawing.Size(220, 17)
        Me.GenerateClient.TabIndex = 6
        Me.GenerateClient.Text = "Запись номера без символов объекта"
        Me.GenerateClient.UseVisualStyleBackColor = True
        '
        'LoadDrive
        '
        Me.LoadDrive.AutoSize = True
        Me.LoadDrive.Enabled = False
        Me.LoadDrive.Location = New System.Drawing.Point(12, 203)
        Me.LoadDrive.Name = "chkNumeration"
        Me.LoadDrive.Size = New System.Drawing.Size(180, 17)
        Me.LoadDrive.TabIndex = 5
        Me.LoadDrive.Text = "Перебить номера вставленного"
        Me.LoadDrive.UseVisualStyleBackColor = True
        '
        'PrintAspect
        '
        Me.PrintAspect.AutoSize = True
        Me.PrintAspect.Enabled = False
        Me.PrintAspect.Location = New System.Drawing.Point(12, 160)
        Me.PrintAspect.Name = "chkNumber"
        Me.PrintAspect.Size = New System.Drawing.Size(215, 17)
        Me.PrintAspect.TabIndex = 4
        Me.PrintAspect.Text = "Задать фиксированные символы номера"
        Me.PrintAspect.UseVisualStyleBackColor = True
        '
        'CleanSymbol
        '
        Me.CleanSymbol.Enabled = False
        Me.CleanSymbol.Location = New System.Drawing.Point(236, 159)
        Me.CleanSymbol.Name = "txtNumbers"
        Me.CleanSymbol.Size = New System.Drawing.Size(70, 20)
        Me.CleanSymbol.TabIndex = 3
        '
        'SaveNetwork
        '
        Me.SaveNetwork.AutoSize = True
        Me.SaveNetwork.Location = New System.Drawing.Point(12, 63)
        Me.SaveNetwork.Name = "CheckBox3"
        Me.SaveNetwork.Size = New System.Drawing.Size(235, 17)
        Me.SaveNetwork.TabIndex = 2
        Me.SaveNetwork.Text = "Удалить старые номера объектов в блоке"
        Me.SaveNetwork.UseVisualStyleBackColor = True
        '
        'ToggleEmulator
        '
        Me.ToggleEmulator.AutoSize = True
        Me.ToggleEmulator.Checked = True
        Me.ToggleEmulator.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToggleEmulator.Location = New System.Drawing.Point(12, 132)
        Me.ToggleEmulator.Name = "CheckBox2"
        Me.ToggleEmulator.Size = New System.Drawing.Size(263, 17)
        Me.ToggleEmulator.TabIndex = 1
        Me.ToggleEmulator.Text = "Проверить номера примитив в блоках/серийных"
        Me.ToggleEmulator.UseVisualStyleBackColor = True
        '
        'CleanView
        '
        Me.CleanView.AutoSize = True
        Me.CleanView.Location = New System.Drawing.Point(12, 40)
        Me.CleanView.Name = "CheckBox1"
        Me.CleanView.Size = New System.Drawing.Size(223, 17)
        Me.CleanView.TabIndex = 0
        Me.CleanView.Text = "Очистить отработанные данные этапа"
        Me.CleanView.UseVisualStyleBackColor = True
        '
        'ConnectPackage
        '
        Me.ConnectPackage.Controls.Add(Me.NavigateDeployment)
        Me.ConnectPackage.Controls.Add(Me.BatchBuildStub)
        Me.ConnectPackage.Controls.Add(Me.PublishEditor)
        Me.ConnectPackage.Location = New System.Drawing.Point(7, 15)
        Me.ConnectPackage.Name = "Frame3"
        Me.ConnectPackage.Size = New System.Drawing.Size(317, 158)
        Me.ConnectPackage.TabIndex = 0
        Me.ConnectPackage.TabStop = False
        Me.ConnectPackage.Text = "Список этапов"
        '
        'NavigateDeployment
        '
        Me.NavigateDeployment.Controls.Add(Me.QuoteProject)
        Me.NavigateDeployment.Controls.Add(Me.BatchBuildActivity)
        Me.NavigateDeployment.Controls.Add(Me.ExtractBookmark)
        Me.NavigateDeployment.Location = New System.Drawing.Point(6, 65)
        Me.NavigateDeployment.Name = "GroupBox1"
        Me.NavigateDeployment.Size = New System.Drawing.Size(305, 85)
        Me.NavigateDeployment.TabIndex = 2
        Me.NavigateDeployment.TabStop = False
        Me.NavigateDeployment.Text = "Этап"
        '
        'QuoteProject
        '
        Me.QuoteProject.AutoSize = True
        Me.QuoteProject.Location = New System.Drawing.Point(9, 61)
        Me.QuoteProject.Name = "RadioButton3"
        Me.QuoteProject.Size = New System.Drawing.Size(254, 17)
        Me.QuoteProject.TabIndex = 2
        Me.QuoteProject.TabStop = True
        Me.QuoteProject.Text = "Маскировка изображения раздвоением линий"
        Me.QuoteProject.UseVisualStyleBackColor = True
        '
        'BatchBuildActivity
        '
        Me.BatchBuildActivity.AutoSize = True
        Me.BatchBuildActivity.Location = New System.Drawing.Point(9, 38)
        Me.BatchBuildActivity.Name = "RadioButton2"
        Me.BatchBuildActivity.Size = New System.Drawing.Size(209, 17)
        Me.BatchBuildActivity.TabIndex = 1
        Me.BatchBuildActivity.TabStop = True
        Me.BatchBuildActivity.Text = "Перебить измененные номера объектов"
        Me.BatchBuildActivity.UseVisualStyleBackColor = True
        '
        'ExtractBookmark
        '
        Me.ExtractBookmark.AutoSize = True
        Me.ExtractBookmark.Checked = True
        Me.ExtractBookmark.Location = New System.Drawing.Point(9, 15)
        Me.ExtractBookmark.Name = "RadioButton1"
        Me.ExtractBookmark.Size = New System.Drawing.Size(209, 17)
        Me.ExtractBookmark.TabIndex = 0
        Me.ExtractBookmark.TabStop = True
        Me.ExtractBookmark.Text = "Построить номера на пустом чертеже"
        Me.ExtractBookmark.UseVisualStyleBackColor = True
        '
        'BatchBuildStub
        '
        Me.BatchBuildStub.AutoSize = True
        Me.BatchBuildStub.Checked = True
        Me.BatchBuildStub.Location = New System.Drawing.Point(6, 42)
        Me.BatchBuildStub.Name = "Automatic"
        Me.BatchBuildStub.Size = New System.Drawing.Size(103, 17)
        Me.BatchBuildStub.TabIndex = 1
        Me.BatchBuildStub.TabStop = True
        Me.BatchBuildStub.Text = "Этап"
        Me.BatchBuildStub.UseVisualStyleBackColor = True
        '
        'PublishEditor
        '
        Me.PublishEditor.AutoSize = True
        Me.PublishEditor.Location = New System.Drawing.Point(6, 19)
        Me.PublishEditor.Name = "Manual"
        Me.PublishEditor.Size = New System.Drawing.Size(244, 17)
        Me.PublishEditor.TabIndex = 0
        Me.PublishEditor.Text = "Составление актов страхового обоснования"
        Me.PublishEditor.UseVisualStyleBackColor = True
        '
        'ClonePage
        '
        Me.ClonePage.Location = New System.Drawing.Point(9, 396)
        Me.ClonePage.Name = "Button1"
        Me.ClonePage.Size = New System.Drawing.Size(123, 27)
        Me.ClonePage.TabIndex = 4
        Me.ClonePage.Text = "Скопировать"
        Me.ClonePage.UseVisualStyleBackColor = True
        '
        'CleanComponent
        '
        Me.CleanComponent.Location = New System.Drawing.Point(218, 396)
        Me.CleanComponent.Name = "Button2"
        Me.CleanComponent.Size = New System.Drawing.Size(123, 27)
        Me.CleanComponent.TabIndex = 5
        Me.CleanComponent.Text = "OK"
        Me.CleanComponent.UseVisualStyleBackColor = True
        '
        'PrintPartition
        '
        Me.PrintPartition.AutoScroll = True
        Me.PrintPartition.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PrintPartition.Controls.Add(Me.BatchBuildCommand)
        Me.PrintPartition.Controls.Add(Me.UncheckAspect)
        Me.PrintPartition.Controls.Add(Me.ChangeMethod)
        Me.PrintPartition.Controls.Add(Me.OrderFunction)
        Me.PrintPartition.Location = New System.Drawing.Point(3, 4)
        Me.PrintPartition.Name = "Panel1"
        Me.PrintPartition.Size = New System.Drawing.Size(359, 384)
        Me.PrintPartition.TabIndex = 6
        '
        'EnableAssembly
        '
        Me.EnableAssembly.Location = New System.Drawing.Point(244, 30)
        Me.EnableAssembly.Name = "Button3"
        Me.EnableAssembly.Size = New System.Drawing.Size(82, 23)
        Me.EnableAssembly.TabIndex = 7
        Me.EnableAssembly.Text = "Найти слева"
        Me.EnableAssembly.UseVisualStyleBackColor = True
        '
        'frmTabOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 432)
        Me.Controls.Add(Me.PrintPartition)
        Me.Controls.Add(Me.CleanComponent)
        Me.Controls.Add(Me.ClonePage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTabOrder"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Добавить вызов функции по шаблону"
        Me.ChangeMethod.ResumeLayout(False)
        Me.ChangeMethod.PerformLayout()
        Me.OrderFunction.ResumeLayout(False)
        Me.CloseImage.ResumeLayout(False)
        Me.CloseImage.PerformLayout()
        Me.ConnectPackage.ResumeLayout(False)
        Me.ConnectPackage.PerformLayout()
        Me.NavigateDeployment.ResumeLayout(False)
        Me.NavigateDeployment.PerformLayout()
        Me.PrintPartition.ResumeLayout(False)
        Me.PrintPartition.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BatchBuildCommand As System.Windows.Forms.Label
    Friend WithEvents UncheckAspect As System.Windows.Forms.ComboBox
    Friend WithEvents ChangeMethod As System.Windows.Forms.GroupBox
    Friend WithEvents ExitDialog As System.Windows.Forms.ComboBox
    Friend WithEvents BatchBuildForm As System.Windows.Forms.RadioButton
    Friend WithEvents DisableAspect As System.Windows.Forms.RadioButton
    Friend WithEvents FreeSymbol As System.Windows.Forms.RadioButton
    Friend WithEvents SelectPackage As System.Windows.Forms.TextBox
    Friend WithEvents FindActivator As System.Windows.Forms.Label
    Friend WithEvents OrderFunction As System.Windows.Forms.GroupBox
    Friend WithEvents ConnectPackage As System.Windows.Forms.GroupBox
    Friend WithEvents PublishEditor As System.Windows.Forms.RadioButton
    Friend WithEvents NavigateDeployment As System.Windows.Forms.GroupBox
    Friend WithEvents BatchBuildStub As System.Windows.Forms.RadioButton
    Friend WithEvents QuoteProject As System.Windows.Forms.RadioButton
    Friend WithEvents BatchBuildActivity As System.Windows.Forms.RadioButton
    Friend WithEvents ExtractBookmark As System.Windows.Forms.RadioButton
    Friend WithEvents CloseImage As System.Windows.Forms.GroupBox
    Friend WithEvents SaveNetwork As System.Windows.Forms.CheckBox
    Friend WithEvents ToggleEmulator As System.Windows.Forms.CheckBox
    Friend WithEvents CleanView As System.Windows.Forms.CheckBox
    Friend WithEvents ClonePage As System.Windows.Forms.Button
    Friend WithEvents CleanComponent As System.Windows.Forms.Button
    Friend WithEvents PrintAspect As System.Windows.Forms.CheckBox
    Friend WithEvents CleanSymbol As System.Windows.Forms.TextBox
    Friend WithEvents DeployLine As System.Windows.Forms.CheckBox
    Friend WithEvents ListBuilder As System.Windows.Forms.CheckBox
    Friend WithEvents PrintPartition As System.Windows.Forms.Panel
    Friend WithEvents SearchCommand As System.Windows.Forms.CheckBox
    Friend WithEvents LoadDrive As System.Windows.Forms.CheckBox
    Friend WithEvents GenerateClient As System.Windows.Forms.CheckBox
    Friend WithEvents FormatSelection As System.Windows.Forms.CheckBox
    Friend WithEvents EnableAssembly As System.Windows.Forms.Button
End Class
End Namespace
