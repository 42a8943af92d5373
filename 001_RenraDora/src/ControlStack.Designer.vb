<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlStack
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label81 = New System.Windows.Forms.Label
        Me.cboGridScaleDrw = New System.Windows.Forms.ComboBox
        Me.txtGridCell = New System.Windows.Forms.TextBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.BtnGridClose = New System.Windows.Forms.Button
        Me.btnGridOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(113, 11)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(18, 13)
        Me.Label81.TabIndex = 80
        Me.Label81.Text = "cm"
        '
        'cboGridScaleDrw
        '
        Me.cboGridScaleDrw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGridScaleDrw.FormattingEnabled = True
        Me.cboGridScaleDrw.Location = New System.Drawing.Point(12, 32)
        Me.cboGridScaleDrw.Name = "cboGridScaleDrw"
        Me.cboGridScaleDrw.Size = New System.Drawing.Size(101, 21)
        Me.cboGridScaleDrw.TabIndex = 133
        '
        'txtGridCell
        '
        Me.txtGridCell.Location = New System.Drawing.Point(117, 33)
        Me.txtGridCell.Name = "txtGridCell"
        Me.txtGridCell.Size = New System.Drawing.Size(78, 20)
        Me.txtGridCell.TabIndex = 132
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(11, 11)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(54, 13)
        Me.Label82.TabIndex = 131
        Me.Label82.Text = "Grid Scale"
        '
        'BtnGridClose
        '
        Me.BtnGridClose.Location = New System.Drawing.Point(117, 66)
        Me.BtnGridClose.Name = "BtnGridClose"
        Me.BtnGridClose.Size = New System.Drawing.Size(78, 26)
        Me.BtnGridClose.TabIndex = 128
        Me.BtnGridClose.Text = "Cancel"
        Me.BtnGridClose.UseVisualStyleBackColor = True
        '
        'btnGridOK
        '
        Me.btnGridOK.Location = New System.Drawing.Point(12, 66)
        Me.btnGridOK.Name = "btnGridOK"
        Me.btnGridOK.Size = New System.Drawing.Size(99, 26)
        Me.btnGridOK.TabIndex = 127
        Me.btnGridOK.Text = "OK"
        Me.btnGridOK.UseVisualStyleBackColor = True
        '
        'ControlStack
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(209, 100)
        Me.Controls.Add(Me.btnGridOK)
        Me.Controls.Add(Me.BtnGridClose)
        Me.Controls.Add(Me.Label82)
        Me.Controls.Add(Me.txtGridCell)
        Me.Controls.Add(Me.cboGridScaleDrw)
        Me.Controls.Add(Me.Label81)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ControlStack"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Grid Scale Factor"
        Me.TopMost = True
        Me.ResumeLayout()

    End Sub
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents cboGridScaleDrw As System.Windows.Forms.ComboBox
    Friend WithEvents txtGridCell As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents BtnGridClose As System.Windows.Forms.Button
    Friend WithEvents btnGridOK As System.Windows.Forms.Button
End Class
