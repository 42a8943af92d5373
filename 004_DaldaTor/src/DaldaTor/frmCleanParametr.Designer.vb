Namespace DaldaTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCleanParametr
  Inherits System.Windows.Forms.Form

  'Форма переопределяет dispose для очистки списка компонентов.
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

  'Является обязательной для конструктора форм Windows Forms
  Private components As System.ComponentModel.IContainer

  'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
  'Для ее изменения используйте конструктор форм Windows Form.  
  'Не изменяйте ее в редакторе исходного кода.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.BatchBuildCommand = New System.Windows.Forms.GroupBox()
    Me.ListBuilder = New System.Windows.Forms.CheckBox()
    Me.PrintPartition = New System.Windows.Forms.CheckBox()
    Me.CleanSymbol = New System.Windows.Forms.CheckBox()
    Me.DeployLine = New System.Windows.Forms.CheckBox()
    Me.FindActivator = New System.Windows.Forms.CheckBox()
    Me.OrderFunction = New System.Windows.Forms.CheckBox()
    Me.ConnectPackage = New System.Windows.Forms.CheckBox()
    Me.PublishEditor = New System.Windows.Forms.CheckBox()
    Me.NavigateDeployment = New System.Windows.Forms.CheckBox()
    Me.BatchBuildStub = New System.Windows.Forms.CheckBox()
    Me.QuoteProject = New System.Windows.Forms.CheckBox()
    Me.BatchBuildActivity = New System.Windows.Forms.CheckBox()
    Me.UncheckAspect = New System.Windows.Forms.GroupBox()
    Me.BatchBuildForm = New System.Windows.Forms.CheckBox()
    Me.DisableAspect = New System.Windows.Forms.CheckBox()
    Me.FreeSymbol = New System.Windows.Forms.CheckBox()
    Me.SelectPackage = New System.Windows.Forms.CheckBox()
    Me.ChangeMethod = New System.Windows.Forms.GroupBox()
    Me.ExtractBookmark = New System.Windows.Forms.CheckBox()
    Me.CloseImage = New System.Windows.Forms.CheckBox()
    Me.ExitDialog = New System.Windows.Forms.GroupBox()
    Me.SaveNetwork = New System.Windows.Forms.CheckBox()
    Me.ToggleEmulator = New System.Windows.Forms.CheckBox()
    Me.CleanView = New System.Windows.Forms.CheckBox()
    Me.ClonePage = New System.Windows.Forms.Button()
    Me.CleanComponent = New System.Windows.Forms.Button()
    Me.PrintAspect = New System.Windows.Forms.Panel()
    Me.SearchCommand = New System.Windows.Forms.CheckBox()
    Me.LoadDrive = New System.Windows.Forms.CheckBox()
    Me.BatchBuildCommand.SuspendLayout()
    Me.UncheckAspect.SuspendLayout()
    Me.ChangeMethod.SuspendLayout()
    Me.ExitDialog.SuspendLayout()
    Me.PrintAspect.SuspendLayout()
    Me.SuspendLayout()
    '
    'BatchBuildCommand
    '
    Me.BatchBuildCommand.Controls.Add(Me.SearchCommand)
    Me.BatchBuildCommand.Controls.Add(Me.LoadDrive)
    Me.BatchBuildCommand.Controls.Add(Me.ListBuilder)
    Me.BatchBuildCommand.Controls.Add(Me.PrintPartition)
    Me.BatchBuildCommand.Controls.Add(Me.CleanSymbol)
    Me.BatchBuildCommand.Controls.Add(Me.FindActivator)
    Me.BatchBuildCommand.Controls.Add(Me.DeployLine)
    Me.BatchBuildCommand.Controls.Add(Me.OrderFunction)
    Me.BatchBuildCommand.Controls.Add(Me.ConnectPackage)
    Me.BatchBuildCommand.Controls.Add(Me.PublishEditor)
    Me.BatchBuildCommand.Controls.Add(Me.NavigateDeployment)
    Me.BatchBuildCommand.Controls.Add(Me.BatchBuildStub)
    Me.BatchBuildCommand.Controls.Add(Me.QuoteProject)
    Me.BatchBuildCommand.Controls.Add(Me.BatchBuildActivity)
    Me.BatchBuildCommand.Location = New System.Drawing.Point(3, 4)
    Me.BatchBuildCommand.Name = "BatchBuildCommand"
    Me.BatchBuildCommand.Size = New System.Drawing.Size(369, 345)
    Me.BatchBuildCommand.TabIndex = 0
    Me.BatchBuildCommand.TabStop = False
    Me.BatchBuildCommand.Text = "Групповые команды"
    '
    'ListBuilder
    '
    Me.ListBuilder.AutoSize = True
    Me.ListBuilder.Location = New System.Drawing.Point(10, 160)
    Me.ListBuilder.Name = "ListBuilder"
    Me.ListBuilder.Size = New System.Drawing.Size(202, 17)
    Me.ListBuilder.TabIndex = 11
    Me.ListBuilder.Text = "Расположение новых элементов"
    Me.ListBuilder.UseVisualStyleBackColor = True
    '
    'PrintPartition
    '
    Me.PrintPartition.AutoSize = True
    Me.PrintPartition.Location = New System.Drawing.Point(10, 183)
    Me.PrintPartition.Name = "PrintPartition"
    Me.PrintPartition.Size = New System.Drawing.Size(146, 17)
    Me.PrintPartition.TabIndex = 10
    Me.PrintPartition.Text = "Размещение объектов"
    Me.PrintPartition.UseVisualStyleBackColor = True
    '
    'CleanSymbol
    '
    Me.CleanSymbol.AutoSize = True
    Me.CleanSymbol.Location = New System.Drawing.Point(10, 323)
    Me.CleanSymbol.Name = "CleanSymbol"
    Me.CleanSymbol.Size = New System.Drawing.Size(230, 17)
    Me.CleanSymbol.TabIndex = 9
    Me.CleanSymbol.Text = "Расположение графического символа"
    Me.CleanSymbol.UseVisualStyleBackColor = True
    '
    'DeployLine
    '
    Me.DeployLine.AutoSize = True
    Me.DeployLine.Location = New System.Drawing.Point(10, 300)
    Me.DeployLine.Name = "DeployLine"
    Me.DeployLine.Size = New System.Drawing.Size(286, 17)
    Me.DeployLine.TabIndex = 8
    Me.DeployLine.Text = "Расположение объектов в ограниченном блоке"
    Me.DeployLine.UseVisualStyleBackColor = True
    '
    'FindActivator
    '
    Me.FindActivator.AutoSize = True
    Me.FindActivator.Location = New System.Drawing.Point(10, 42)
    Me.FindActivator.Name = "FindActivator"
    Me.FindActivator.Size = New System.Drawing.Size(183, 17)
    Me.FindActivator.TabIndex = 7
    Me.FindActivator.Text = "Установка позиции изменений"
    Me.FindActivator.UseVisualStyleBackColor = True
    '
    'OrderFunction
    '
    Me.OrderFunction.AutoSize = True
    Me.OrderFunction.Location = New System.Drawing.Point(10, 19)
    Me.OrderFunction.Name = "OrderFunction"
    Me.OrderFunction.Size = New System.Drawing.Size(239, 17)
    Me.OrderFunction.TabIndex = 6
    Me.OrderFunction.Text = "Добавление списка каталоговой станицы"
    Me.OrderFunction.UseVisualStyleBackColor = True
    '
    'ConnectPackage
    '
    Me.ConnectPackage.AutoSize = True
    Me.ConnectPackage.Location = New System.Drawing.Point(10, 275)
    Me.ConnectPackage.Name = "ConnectPackage"
    Me.ConnectPackage.Size = New System.Drawing.Size(134, 17)
    Me.ConnectPackage.TabIndex = 5
    Me.ConnectPackage.Text = "Установка разделов"
    Me.ConnectPackage.UseVisualStyleBackColor = True
    '
    'PublishEditor
    '
    Me.PublishEditor.AutoSize = True
    Me.PublishEditor.Location = New System.Drawing.Point(10, 252)
    Me.PublishEditor.Name = "PublishEditor"
    Me.PublishEditor.Size = New System.Drawing.Size(190, 17)
    Me.PublishEditor.TabIndex = 4
    Me.PublishEditor.Text = "Установка макросов и свойств"
    Me.PublishEditor.UseVisualStyleBackColor = True
    '
    'NavigateDeployment
    '
    Me.NavigateDeployment.AutoSize = True
    Me.NavigateDeployment.Location = New System.Drawing.Point(10, 229)
    Me.NavigateDeployment.Name = "NavigateDeployment"
    Me.NavigateDeployment.Size = New System.Drawing.Size(127, 17)
    Me.NavigateDeployment.TabIndex = 3
    Me.NavigateDeployment.Text = "Блокировка сетки"
    Me.NavigateDeployment.UseVisualStyleBackColor = True
    '
    'BatchBuildStub
    '
    Me.BatchBuildStub.AutoSize = True
    Me.BatchBuildStub.Location = New System.Drawing.Point(10, 206)
    Me.BatchBuildStub.Name = "BatchBuildStub"
    Me.BatchBuildStub.Size = New System.Drawing.Size(183, 17)
    Me.BatchBuildStub.TabIndex = 2
    Me.BatchBuildStub.Text = "Выравнивание объектов"
    Me.BatchBuildStub.UseVisualStyleBackColor = True
    '
    'QuoteProject
    '
    Me.QuoteProject.AutoSize = True
    Me.QuoteProject.Location = New System.Drawing.Point(10, 67)
    Me.QuoteProject.Name = "QuoteProject"
    Me.QuoteProject.Size = New System.Drawing.Size(268, 17)
    Me.QuoteProject.TabIndex = 1
    Me.QuoteProject.Text = "Добавление ячейки в таблицу спецификации"
    Me.QuoteProject.UseVisualStyleBackColor = True
    '
    'BatchBuildActivity
    '
    Me.BatchBuildActivity.AutoSize = True
    Me.BatchBuildActivity.Location = New System.Drawing.Point(10, 90)
    Me.BatchBuildActivity.Name = "BatchBuildActivity"
    Me.BatchBuildActivity.Size = New System.Drawing.Size(212, 17)
    Me.BatchBuildActivity.TabIndex = 0
    Me.BatchBuildActivity.Text = "Установка класса вызываемой команды"
    Me.BatchBuildActivity.UseVisualStyleBackColor = True
    '
    'UncheckAspect
    '
    Me.UncheckAspect.Controls.Add(Me.BatchBuildForm)
    Me.UncheckAspect.Controls.Add(Me.DisableAspect)
    Me.UncheckAspect.Controls.Add(Me.FreeSymbol)
    Me.UncheckAspect.Controls.Add(Me.SelectPackage)
    Me.UncheckAspect.Location = New System.Drawing.Point(3, 355)
    Me.UncheckAspect.Name = "UncheckAspect"
    Me.UncheckAspect.Size = New System.Drawing.Size(369, 113)
    Me.UncheckAspect.TabIndex = 1
    Me.UncheckAspect.TabStop = False
    Me.UncheckAspect.Text = "Параметры объектов при отмене выделения"
    '
    'BatchBuildForm
    '
    Me.BatchBuildForm.AutoSize = True
    Me.BatchBuildForm.Location = New System.Drawing.Point(10, 88)
    Me.BatchBuildForm.Name = "BatchBuildForm"
    Me.BatchBuildForm.Size = New System.Drawing.Size(99, 17)
    Me.BatchBuildForm.TabIndex = 3
    Me.BatchBuildForm.Text = "Форматирование"
    Me.BatchBuildForm.UseVisualStyleBackColor = True
    '
    'DisableAspect
    '
    Me.DisableAspect.AutoSize = True
    Me.DisableAspect.Location = New System.Drawing.Point(10, 65)
    Me.DisableAspect.Name = "DisableAspect"
    Me.DisableAspect.Size = New System.Drawing.Size(155, 17)
    Me.DisableAspect.TabIndex = 2
    Me.DisableAspect.Text = "Поворот и отражение"
    Me.DisableAspect.UseVisualStyleBackColor = True
    '
    'FreeSymbol
    '
    Me.FreeSymbol.AutoSize = True
    Me.FreeSymbol.Location = New System.Drawing.Point(10, 42)
    Me.FreeSymbol.Name = "FreeSymbol"
    Me.FreeSymbol.Size = New System.Drawing.Size(149, 17)
    Me.FreeSymbol.TabIndex = 1
    Me.FreeSymbol.Text = "Размещение объекта"
    Me.FreeSymbol.UseVisualStyleBackColor = True
    '
    'SelectPackage
    '
    Me.SelectPackage.AutoSize = True
    Me.SelectPackage.Location = New System.Drawing.Point(10, 19)
    Me.SelectPackage.Name = "SelectPackage"
    Me.SelectPackage.Size = New System.Drawing.Size(205, 17)
    Me.SelectPackage.TabIndex = 0
    Me.SelectPackage.Text = "Индикатор состояния функции"
    Me.SelectPackage.UseVisualStyleBackColor = True
    '
    'ChangeMethod
    '
    Me.ChangeMethod.Controls.Add(Me.ExtractBookmark)
    Me.ChangeMethod.Controls.Add(Me.CloseImage)
    Me.ChangeMethod.Location = New System.Drawing.Point(3, 474)
    Me.ChangeMethod.Name = "ChangeMethod"
    Me.ChangeMethod.Size = New System.Drawing.Size(369, 65)
    Me.ChangeMethod.TabIndex = 2
    Me.ChangeMethod.TabStop = False
    Me.ChangeMethod.Text = "Изменения объектов при отладки"
    '
    'ExtractBookmark
    '
    Me.ExtractBookmark.AutoSize = True
    Me.ExtractBookmark.Location = New System.Drawing.Point(10, 42)
    Me.ExtractBookmark.Name = "ExtractBookmark"
    Me.ExtractBookmark.Size = New System.Drawing.Size(182, 17)
    Me.ExtractBookmark.TabIndex = 8
    Me.ExtractBookmark.Text = "Открытие режима изображения"
    Me.ExtractBookmark.UseVisualStyleBackColor = True
    '
    'CloseImage
    '
    Me.CloseImage.AutoSize = True
    Me.CloseImage.Location = New System.Drawing.Point(10, 19)
    Me.CloseImage.Name = "CloseImage"
    Me.CloseImage.Size = New System.Drawing.Size(238, 17)
    Me.CloseImage.TabIndex = 9
    Me.CloseImage.Text = "Добавление расширенного объекта"
    Me.CloseImage.UseVisualStyleBackColor = True
    '
    'ExitDialog
    '
    Me.ExitDialog.Controls.Add(Me.SaveNetwork)
    Me.ExitDialog.Controls.Add(Me.ToggleEmulator)
    Me.ExitDialog.Location = New System.Drawing.Point(3, 545)
    Me.ExitDialog.Name = "ExitDialog"
    Me.ExitDialog.Size = New System.Drawing.Size(369, 64)
    Me.ExitDialog.TabIndex = 3
    Me.ExitDialog.TabStop = False
    Me.ExitDialog.Text = "Параметры при окончании изменения"
    '
    'SaveNetwork
    '
    Me.SaveNetwork.AutoSize = True
    Me.SaveNetwork.Location = New System.Drawing.Point(10, 42)
    Me.SaveNetwork.Name = "SaveNetwork"
    Me.SaveNetwork.Size = New System.Drawing.Size(171, 17)
    Me.SaveNetwork.TabIndex = 11
    Me.SaveNetwork.Text = "Закрытие процедуры выбора"
    Me.SaveNetwork.UseVisualStyleBackColor = True
    '
    'ToggleEmulator
    '
    Me.ToggleEmulator.AutoSize = True
    Me.ToggleEmulator.Location = New System.Drawing.Point(10, 19)
    Me.ToggleEmulator.Name = "ToggleEmulator"
    Me.ToggleEmulator.Size = New System.Drawing.Size(227, 17)
    Me.ToggleEmulator.TabIndex = 10
    Me.ToggleEmulator.Text = "Окончание состояния состояния объекта"
    Me.ToggleEmulator.UseVisualStyleBackColor = True
    '
    'CleanView
    '
    Me.CleanView.AutoSize = True
    Me.CleanView.Location = New System.Drawing.Point(13, 615)
    Me.CleanView.Name = "CleanView"
    Me.CleanView.Size = New System.Drawing.Size(215, 17)
    Me.CleanView.TabIndex = 12
    Me.CleanView.Text = "Отключить отображения элементов "
    Me.CleanView.UseVisualStyleBackColor = True
    '
    'ClonePage
    '
    Me.ClonePage.Location = New System.Drawing.Point(37, 495)
    Me.ClonePage.Name = "ClonePage"
    Me.ClonePage.Size = New System.Drawing.Size(103, 27)
    Me.ClonePage.TabIndex = 13
    Me.ClonePage.Text = "Применить"
    Me.ClonePage.UseVisualStyleBackColor = True
    '
    'CleanComponent
    '
    Me.CleanComponent.Location = New System.Drawing.Point(242, 495)
    Me.CleanComponent.Name = "CleanComponent"
    Me.CleanComponent.Size = New System.Drawing.Size(103, 27)
    Me.CleanComponent.TabIndex = 14
    Me.CleanComponent.Text = "Закрыть"
    Me.CleanComponent.UseVisualStyleBackColor = True
    '
    'PrintAspect
    '
    Me.PrintAspect.AutoScroll = True
    Me.PrintAspect.Controls.Add(Me.BatchBuildCommand)
    Me.PrintAspect.Controls.Add(Me.UncheckAspect)
    Me.PrintAspect.Controls.Add(Me.ChangeMethod)
    Me.PrintAspect.Controls.Add(Me.CleanView)
    Me.PrintAspect.Controls.Add(Me.ExitDialog)
    Me.PrintAspect.Location = New System.Drawing.Point(3, 3)
    Me.PrintAspect.Name = "PrintAspect"
    Me.PrintAspect.Size = New System.Drawing.Size(393, 486)
    Me.PrintAspect.TabIndex = 15
    '
    'SearchCommand
    '
    Me.SearchCommand.AutoSize = True
    Me.SearchCommand.Location = New System.Drawing.Point(10, 113)
    Me.SearchCommand.Name = "SearchCommand"
    Me.SearchCommand.Size = New System.Drawing.Size(249, 17)
    Me.SearchCommand.TabIndex = 13
    Me.SearchCommand.Text = "Команды активного элемента и редактора"
    Me.SearchCommand.UseVisualStyleBackColor = True
    '
    'LoadDrive
    '
    Me.LoadDrive.AutoSize = True
    Me.LoadDrive.Location = New System.Drawing.Point(10, 136)
    Me.LoadDrive.Name = "LoadDrive"
    Me.LoadDrive.Size = New System.Drawing.Size(193, 17)
    Me.LoadDrive.TabIndex = 12
    Me.LoadDrive.Text = "Команды активного документа"
    Me.LoadDrive.UseVisualStyleBackColor = True
    '
    'frmCleanParametr
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(400, 533)
    Me.Controls.Add(Me.PrintAspect)
    Me.Controls.Add(Me.CleanComponent)
    Me.Controls.Add(Me.ClonePage)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmCleanParametr"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Настройка команда"
    Me.BatchBuildCommand.ResumeLayout(False)
    Me.BatchBuildCommand.PerformLayout()
    Me.UncheckAspect.ResumeLayout(False)
    Me.UncheckAspect.PerformLayout()
    Me.ChangeMethod.ResumeLayout(False)
    Me.ChangeMethod.PerformLayout()
    Me.ExitDialog.ResumeLayout(False)
    Me.ExitDialog.PerformLayout()
    Me.PrintAspect.ResumeLayout(False)
    Me.PrintAspect.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents BatchBuildCommand As System.Windows.Forms.GroupBox
  Friend WithEvents UncheckAspect As System.Windows.Forms.GroupBox
  Friend WithEvents ChangeMethod As System.Windows.Forms.GroupBox
  Friend WithEvents ExitDialog As System.Windows.Forms.GroupBox
  Friend WithEvents BatchBuildForm As System.Windows.Forms.CheckBox
  Friend WithEvents DisableAspect As System.Windows.Forms.CheckBox
  Friend WithEvents FreeSymbol As System.Windows.Forms.CheckBox
  Friend WithEvents SelectPackage As System.Windows.Forms.CheckBox
  Friend WithEvents FindActivator As System.Windows.Forms.CheckBox
  Friend WithEvents OrderFunction As System.Windows.Forms.CheckBox
  Friend WithEvents ConnectPackage As System.Windows.Forms.CheckBox
  Friend WithEvents PublishEditor As System.Windows.Forms.CheckBox
  Friend WithEvents NavigateDeployment As System.Windows.Forms.CheckBox
  Friend WithEvents BatchBuildStub As System.Windows.Forms.CheckBox
  Friend WithEvents QuoteProject As System.Windows.Forms.CheckBox
  Friend WithEvents BatchBuildActivity As System.Windows.Forms.CheckBox
  Friend WithEvents ExtractBookmark As System.Windows.Forms.CheckBox
  Friend WithEvents CloseImage As System.Windows.Forms.CheckBox
  Friend WithEvents SaveNetwork As System.Windows.Forms.CheckBox
  Friend WithEvents ToggleEmulator As System.Windows.Forms.CheckBox
  Friend WithEvents CleanView As System.Windows.Forms.CheckBox
  Friend WithEvents ClonePage As System.Windows.Forms.Button
  Friend WithEvents CleanComponent As System.Windows.Forms.Button
  Friend WithEvents PrintAspect As System.Windows.Forms.Panel
  Friend WithEvents CleanSymbol As System.Windows.Forms.CheckBox
  Friend WithEvents DeployLine As System.Windows.Forms.CheckBox
  Friend WithEvents ListBuilder As System.Windows.Forms.CheckBox
  Friend WithEvents PrintPartition As System.Windows.Forms.CheckBox
  Friend WithEvents SearchCommand As System.Windows.Forms.CheckBox
  Friend WithEvents LoadDrive As System.Windows.Forms.CheckBox
End Class
End Namespace
