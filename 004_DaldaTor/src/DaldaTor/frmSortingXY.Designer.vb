Namespace DaldaTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSortingXY
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BatchBuildCommand = New System.Windows.Forms.Button()
        Me.UncheckAspect = New System.Windows.Forms.Button()
        Me.ChangeMethod = New System.Windows.Forms.Button()
        Me.ExitDialog = New System.Windows.Forms.Button()
        Me.BatchBuildForm = New System.Windows.Forms.Button()
        Me.DisableAspect = New System.Windows.Forms.Button()
        Me.FreeSymbol = New System.Windows.Forms.Button()
        Me.SelectPackage = New System.Windows.Forms.Button()
        Me.FindActivator = New System.Windows.Forms.Button()
        Me.OrderFunction = New System.Windows.Forms.Button()
        Me.ConnectPackage = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BatchBuildCommand
        '
        Me.BatchBuildCommand.Location = New System.Drawing.Point(107, 34)
        Me.BatchBuildCommand.Name = "BatchBuildCommand"
        Me.BatchBuildCommand.Size = New System.Drawing.Size(108, 35)
        Me.BatchBuildCommand.TabIndex = 0
        Me.BatchBuildCommand.Text = "Centro"
        Me.BatchBuildCommand.UseVisualStyleBackColor = True
        '
        'UncheckAspect
        '
        Me.UncheckAspect.Location = New System.Drawing.Point(0, 0)
        Me.UncheckAspect.Name = "UncheckAspect"
        Me.UncheckAspect.Size = New System.Drawing.Size(108, 35)
        Me.UncheckAspect.TabIndex = 1
        Me.UncheckAspect.Text = "Esquina Superior Izquierda"
        Me.UncheckAspect.UseVisualStyleBackColor = True
        '
        'ChangeMethod
        '
        Me.ChangeMethod.Location = New System.Drawing.Point(107, 0)
        Me.ChangeMethod.Name = "ChangeMethod"
        Me.ChangeMethod.Size = New System.Drawing.Size(108, 35)
        Me.ChangeMethod.TabIndex = 2
        Me.ChangeMethod.Text = "Esquina SuperiorDerecha"
        Me.ChangeMethod.UseVisualStyleBackColor = True
        '
        'ExitDialog
        '
        Me.ExitDialog.Location = New System.Drawing.Point(214, 0)
        Me.ExitDialog.Name = "ExitDialog"
        Me.ExitDialog.Size = New System.Drawing.Size(108, 35)
        Me.ExitDialog.TabIndex = 3
        Me.ExitDialog.Text = "Esquina Inferior Izquierda"
        Me.ExitDialog.UseVisualStyleBackColor = True
        '
        'BatchBuildForm
        '
        Me.BatchBuildForm.Location = New System.Drawing.Point(0, 34)
        Me.BatchBuildForm.Name = "BatchBuildForm"
        Me.BatchBuildForm.Size = New System.Drawing.Size(108, 35)
        Me.BatchBuildForm.TabIndex = 4
        Me.BatchBuildForm.Text = "Esquina Superior Derecha"
        Me.BatchBuildForm.UseVisualStyleBackColor = True
        '
        'DisableAspect
        '
        Me.DisableAspect.Location = New System.Drawing.Point(214, 34)
        Me.DisableAspect.Name = "DisableAspect"
        Me.DisableAspect.Size = New System.Drawing.Size(108, 35)
        Me.DisableAspect.TabIndex = 5
        Me.DisableAspect.Text = "Esquina Inferior Derecha "
        Me.DisableAspect.UseVisualStyleBackColor = True
        '
        'FreeSymbol
        '
        Me.FreeSymbol.Location = New System.Drawing.Point(0, 68)
        Me.FreeSymbol.Name = "FreeSymbol"
        Me.FreeSymbol.Size = New System.Drawing.Size(108, 35)
        Me.FreeSymbol.TabIndex = 6
        Me.FreeSymbol.Text = "Girar"
        Me.FreeSymbol.UseVisualStyleBackColor = True
        '
        'SelectPackage
        '
        Me.SelectPackage.Location = New System.Drawing.Point(107, 68)
        Me.SelectPackage.Name = "SelectPackage"
        Me.SelectPackage.Size = New System.Drawing.Size(108, 35)
        Me.SelectPackage.TabIndex = 7
        Me.SelectPackage.Text = "Invertir"
        Me.SelectPackage.UseVisualStyleBackColor = True
        '
        'FindActivator
        '
        Me.FindActivator.Location = New System.Drawing.Point(214, 68)
        Me.FindActivator.Name = "FindActivator"
        Me.FindActivator.Size = New System.Drawing.Size(108, 35)
        Me.FindActivator.TabIndex = 8
        Me.FindActivator.Text = "Seleccionar"
        Me.FindActivator.UseVisualStyleBackColor = True
        '
        'OrderFunction
        '
        Me.OrderFunction.Location = New System.Drawing.Point(50, 105)
        Me.OrderFunction.Name = "OrderFunction"
        Me.OrderFunction.Size = New System.Drawing.Size(108, 35)
        Me.OrderFunction.TabIndex = 9
        Me.OrderFunction.Text = "Traer Numeración"
        Me.OrderFunction.UseVisualStyleBackColor = True
        '
        'ConnectPackage
        '
        Me.ConnectPackage.Enabled = False
        Me.ConnectPackage.Location = New System.Drawing.Point(161, 105)
        Me.ConnectPackage.Name = "ConnectPackage"
        Me.ConnectPackage.Size = New System.Drawing.Size(108, 35)
        Me.ConnectPackage.TabIndex = 10
        Me.ConnectPackage.Text = "Renombrar"
        Me.ConnectPackage.UseVisualStyleBackColor = True
        '
        'frmSortingXY
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(322, 144)
        Me.Controls.Add(Me.ConnectPackage)
        Me.Controls.Add(Me.OrderFunction)
        Me.Controls.Add(Me.FindActivator)
        Me.Controls.Add(Me.SelectPackage)
        Me.Controls.Add(Me.FreeSymbol)
        Me.Controls.Add(Me.DisableAspect)
        Me.Controls.Add(Me.BatchBuildForm)
        Me.Controls.Add(Me.ExitDialog)
        Me.Controls.Add(Me.ChangeMethod)
        Me.Controls.Add(Me.UncheckAspect)
        Me.Controls.Add(Me.BatchBuildCommand)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSortingXY"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opciones de Numeración"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BatchBuildCommand As System.Windows.Forms.Button
    Friend WithEvents UncheckAspect As System.Windows.Forms.Button
    Friend WithEvents ChangeMethod As System.Windows.Forms.Button
    Friend WithEvents ExitDialog As System.Windows.Forms.Button
    Friend WithEvents BatchBuildForm As System.Windows.Forms.Button
    Friend WithEvents DisableAspect As System.Windows.Forms.Button
    Friend WithEvents FreeSymbol As System.Windows.Forms.Button
    Friend WithEvents SelectPackage As System.Windows.Forms.Button
    Friend WithEvents FindActivator As System.Windows.Forms.Button
    Friend WithEvents OrderFunction As System.Windows.Forms.Button
    Friend WithEvents ConnectPackage As System.Windows.Forms.Button
End Class
End Namespace
