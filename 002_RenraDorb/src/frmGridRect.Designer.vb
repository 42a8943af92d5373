<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGridRect
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If (Not (Me.components) Is Nothing) Then
                    Me.components.Dispose()
                End If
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
        Me.Label81.Location = New System.Drawing.Point(13, 33)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(237, 13)
        Me.Label81.TabIndex = 15
        Me.Label81.Text = "Select a function and Click to produce a Grid ..."
        '
        'cboGridScaleDrw
        '
        Me.cboGridScaleDrw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGridScaleDrw.FormattingEnabled = True
        Me.cboGridScaleDrw.Location = New System.Drawing.Point(16, 69)
        Me.cboGridScaleDrw.Name = "cboGridScaleDrw"
        Me.cboGridScaleDrw.Size = New System.Drawing.Size(234, 21)
        Me.cboGridScaleDrw.TabIndex = 22
        '
        'txtGridCell
        '
        Me.txtGridCell.Location = New System.Drawing.Point(17, 155)
        Me.txtGridCell.Name = "txtGridCell"
        Me.txtGridCell.Size = New System.Drawing.Size(233, 20)
        Me.txtGridCell.TabIndex = 23
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(13, 116)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(127, 13)
        Me.Label82.TabIndex = 24
        Me.Label82.Text = "Enter size of Grid Cell ..."
        '
        'BtnGridClose
        '
        Me.BtnGridClose.Location = New System.Drawing.Point(180, 181)
        Me.BtnGridClose.Name = "BtnGridClose"
        Me.BtnGridClose.Size = New System.Drawing.Size(70, 20)
        Me.BtnGridClose.TabIndex = 25
        Me.BtnGridClose.Text = "&Close"
        Me.BtnGridClose.UseVisualStyleBackColor = True
        '
        'btnGridOK
        '
        Me.btnGridOK.Location = New System.Drawing.Point(99, 181)
        Me.btnGridOK.Name = "btnGridOK"
        Me.btnGridOK.Size = New System.Drawing.Size(70, 20)
        Me.btnGridOK.TabIndex = 26
        Me.btnGridOK.Text = "OK"
        Me.btnGridOK.UseVisualStyleBackColor = True
        '
        'DeviceDesigner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(267, 210)
        Me.Controls.Add(Me.btnGridOK)
        Me.Controls.Add(Me.BtnGridClose)
        Me.Controls.Add(Me.Label82)
        Me.Controls.Add(Me.txtGridCell)
        Me.Controls.Add(Me.cboGridScaleDrw)
        Me.Controls.Add(Me.Label81)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeviceDesigner"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Grid Blocks"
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
