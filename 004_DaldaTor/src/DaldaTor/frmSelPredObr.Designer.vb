Imports CyroLia
Namespace DaldaTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelPredObr
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BatchBuildCommand = New System.Windows.Forms.Label()
        Me.UncheckAspect = New System.Windows.Forms.ComboBox()
        Me.ChangeMethod = New System.Windows.Forms.Button()
        Me.ExitDialog = New System.Windows.Forms.Button()
        Me.BatchBuildForm = New System.Windows.Forms.CheckBox()
        Me.DisableAspect = New System.Windows.Forms.CheckBox()
        Me.FreeSymbol = New System.Windows.Forms.Label()
        Me.SelectPackage = New System.Windows.Forms.ComboBox()
        Me.FindActivator = New System.Windows.Forms.Button()
        Me.OrderFunction = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'BatchBuildCommand
        '
        Me.BatchBuildCommand.AutoSize = True
        Me.BatchBuildCommand.Location = New System.Drawing.Point(9, 72)
        Me.BatchBuildCommand.Name = iMainForm.SolutionStream.BatchBuildCommand(27921)
        Me.BatchBuildCommand.Size = New System.Drawing.Size(292, 13)
        Me.BatchBuildCommand.TabIndex = 0
        Me.BatchBuildCommand.Text = iMainForm.SolutionStream.BatchBuildCommand(58897)
        '
        'UncheckAspect
        '
        Me.UncheckAspect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UncheckAspect.FormattingEnabled = True
        Me.UncheckAspect.Location = New System.Drawing.Point(12, 88)
        Me.UncheckAspect.Name = iMainForm.SolutionStream.BatchBuildCommand(29147)
        Me.UncheckAspect.Size = New System.Drawing.Size(322, 21)
        Me.UncheckAspect.TabIndex = 1
        '
        'ChangeMethod
        '
        Me.ChangeMethod.Location = New System.Drawing.Point(9, 158)
        Me.ChangeMethod.Name = iMainForm.SolutionStream.BatchBuildCommand(27437)
        Me.ChangeMethod.Size = New System.Drawing.Size(116, 26)
        Me.ChangeMethod.TabIndex = 2
        Me.ChangeMethod.Text = iMainForm.SolutionStream.BatchBuildCommand(27466)
        Me.ChangeMethod.UseVisualStyleBackColor = True
        '
        'ExitDialog
        '
        Me.ExitDialog.Location = New System.Drawing.Point(220, 158)
        Me.ExitDialog.Name = iMainForm.SolutionStream.BatchBuildCommand(27281)
        Me.ExitDialog.Size = New System.Drawing.Size(114, 26)
        Me.ExitDialog.TabIndex = 3
        Me.ExitDialog.Text = iMainForm.SolutionStream.BatchBuildCommand(27310)
        Me.ExitDialog.UseVisualStyleBackColor = True
        '
        'BatchBuildForm
        '
        Me.BatchBuildForm.AutoSize = True
        Me.BatchBuildForm.Location = New System.Drawing.Point(12, 115)
        Me.BatchBuildForm.Name = iMainForm.SolutionStream.BatchBuildCommand(27739)
        Me.BatchBuildForm.Size = New System.Drawing.Size(161, 17)
        Me.BatchBuildForm.TabIndex = 4
        Me.BatchBuildForm.Text = iMainForm.SolutionStream.BatchBuildCommand(59000)
        Me.BatchBuildForm.UseVisualStyleBackColor = True
        '
        'DisableAspect
        '
        Me.DisableAspect.AutoSize = True
        Me.DisableAspect.Location = New System.Drawing.Point(12, 138)
        Me.DisableAspect.Name = iMainForm.SolutionStream.BatchBuildCommand(59047)
        Me.DisableAspect.Size = New System.Drawing.Size(260, 17)
        Me.DisableAspect.TabIndex = 5
        Me.DisableAspect.Text = iMainForm.SolutionStream.BatchBuildCommand(59078)
        Me.DisableAspect.UseVisualStyleBackColor = True
        '
        'FreeSymbol
        '
        Me.FreeSymbol.AutoSize = True
        Me.FreeSymbol.Location = New System.Drawing.Point(9, 47)
        Me.FreeSymbol.Name = iMainForm.SolutionStream.BatchBuildCommand(27532)
        Me.FreeSymbol.Size = New System.Drawing.Size(96, 13)
        Me.FreeSymbol.TabIndex = 16
        Me.FreeSymbol.Text = iMainForm.SolutionStream.BatchBuildCommand(35870)
        '
        'SelectPackage
        '
        Me.SelectPackage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SelectPackage.FormattingEnabled = True
        Me.SelectPackage.Location = New System.Drawing.Point(111, 44)
        Me.SelectPackage.Name = iMainForm.SolutionStream.BatchBuildCommand(35828)
        Me.SelectPackage.Size = New System.Drawing.Size(223, 21)
        Me.SelectPackage.TabIndex = 15
        '
        'FindActivator
        '
        Me.FindActivator.Location = New System.Drawing.Point(131, 158)
        Me.FindActivator.Name = iMainForm.SolutionStream.BatchBuildCommand(367)
        Me.FindActivator.Size = New System.Drawing.Size(83, 26)
        Me.FindActivator.TabIndex = 14
        Me.FindActivator.Text = iMainForm.SolutionStream.BatchBuildCommand(50268)
        Me.FindActivator.UseVisualStyleBackColor = True
        '
        'OrderFunction
        '
        Me.OrderFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OrderFunction.FormattingEnabled = True
        Me.OrderFunction.Location = New System.Drawing.Point(12, 17)
        Me.OrderFunction.Name = iMainForm.SolutionStream.BatchBuildCommand(35750)
        Me.OrderFunction.Size = New System.Drawing.Size(322, 21)
        Me.OrderFunction.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 1)
        Me.Label3.Name = iMainForm.SolutionStream.BatchBuildCommand(27216)
        Me.Label3.Size = New System.Drawing.Size(325, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = iMainForm.SolutionStream.BatchBuildCommand(58467)
        '
        'frmSelPredObr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(341, 191)
        Me.Controls.Add(Me.FreeSymbol)
        Me.Controls.Add(Me.SelectPackage)
        Me.Controls.Add(Me.FindActivator)
        Me.Controls.Add(Me.OrderFunction)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DisableAspect)
        Me.Controls.Add(Me.BatchBuildForm)
        Me.Controls.Add(Me.ExitDialog)
        Me.Controls.Add(Me.ChangeMethod)
        Me.Controls.Add(Me.UncheckAspect)
        Me.Controls.Add(Me.BatchBuildCommand)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = iMainForm.SolutionStream.BatchBuildCommand(59157)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = iMainForm.SolutionStream.BatchBuildCommand(59184)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BatchBuildCommand As System.Windows.Forms.Label
    Friend WithEvents UncheckAspect As System.Windows.Forms.ComboBox
    Friend WithEvents ChangeMethod As System.Windows.Forms.Button
    Friend WithEvents ExitDialog As System.Windows.Forms.Button
    Friend WithEvents BatchBuildForm As System.Windows.Forms.CheckBox
    Friend WithEvents DisableAspect As System.Windows.Forms.CheckBox
    Friend WithEvents FreeSymbol As System.Windows.Forms.Label
    Friend WithEvents SelectPackage As System.Windows.Forms.ComboBox
    Friend WithEvents FindActivator As System.Windows.Forms.Button
    Friend WithEvents OrderFunction As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
End Class
End Namespace
