Namespace DaldaTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGridRect
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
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
        Me.Label81.Location = New System.Drawing.Point(9, 8)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(98, 13)
        Me.Label81.TabIndex = 0
        Me.Label81.Text = "Produce Grid Scale"
        '
        'cboGridScaleDrw
        '
        Me.cboGridScaleDrw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGridScaleDrw.FormattingEnabled = True
        Me.cboGridScaleDrw.Location = New System.Drawing.Point(113, 5)
        Me.cboGridScaleDrw.Name = "cboGridScaleDrw"
        Me.cboGridScaleDrw.Size = New System.Drawing.Size(199, 21)
        Me.cboGridScaleDrw.TabIndex = 1
        '
        'txtGridCell
        '
        Me.txtGridCell.Location = New System.Drawing.Point(113, 32)
        Me.txtGridCell.Name = "txtGridCell"
        Me.txtGridCell.Size = New System.Drawing.Size(199, 20)
        Me.txtGridCell.TabIndex = 2
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(9, 35)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(84, 13)
        Me.Label82.TabIndex = 3
        Me.Label82.Text = "Produce Amount"
        '
        'BtnGridClose
        '
        Me.BtnGridClose.Location = New System.Drawing.Point(159, 58)
        Me.BtnGridClose.Name = "BtnGridClose"
        Me.BtnGridClose.Size = New System.Drawing.Size(101, 24)
        Me.BtnGridClose.TabIndex = 4
        Me.BtnGridClose.Text = "Close"
        Me.BtnGridClose.UseVisualStyleBackColor = True
        '
        'btnGridOK
        '
        Me.btnGridOK.Location = New System.Drawing.Point(52, 58)
        Me.btnGridOK.Name = "btnGridOK"
        Me.btnGridOK.Size = New System.Drawing.Size(101, 24)
        Me.btnGridOK.TabIndex = 5
        Me.btnGridOK.Text = "Execute"
        Me.btnGridOK.UseVisualStyleBackColor = True
        '
        'frmGridRect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 88)
        Me.Controls.Add(Me.btnGridOK)
        Me.Controls.Add(Me.BtnGridClose)
        Me.Controls.Add(Me.Label82)
        Me.Controls.Add(Me.txtGridCell)
        Me.Controls.Add(Me.cboGridScaleDrw)
        Me.Controls.Add(Me.Label81)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGridRect"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Spatial Lattice"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents cboGridScaleDrw As System.Windows.Forms.ComboBox
    Friend WithEvents txtGridCell As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents BtnGridClose As System.Windows.Forms.Button
    Friend WithEvents btnGridOK As System.Windows.Forms.Button
End Class
End Namespace
