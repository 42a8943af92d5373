<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SolutionOptions
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.cboGridScaleDrw = New System.Windows.Forms.ComboBox()
        Me.txtGridCell = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.BtnGridClose = New System.Windows.Forms.Button()
        Me.btnGridOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(40, 24)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(113, 12)
        Me.Label81.TabIndex = 16
        Me.Label81.Text = "栅格已打印到比例：1："
        '
        'cboGridScaleDrw
        '
        Me.cboGridScaleDrw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGridScaleDrw.FormattingEnabled = True
        Me.cboGridScaleDrw.Location = New System.Drawing.Point(160, 20)
        Me.cboGridScaleDrw.Name = "cboGridScaleDrw"
        Me.cboGridScaleDrw.Size = New System.Drawing.Size(104, 20)
        Me.cboGridScaleDrw.TabIndex = 19
        '
        'txtGridCell
        '
        Me.txtGridCell.Location = New System.Drawing.Point(160, 64)
        Me.txtGridCell.Name = "txtGridCell"
        Me.txtGridCell.Size = New System.Drawing.Size(104, 21)
        Me.txtGridCell.TabIndex = 29
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(40, 68)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(113, 12)
        Me.Label82.TabIndex = 26
        Me.Label82.Text = "栅格间距（厘米）："
        '
        'BtnGridClose
        '
        Me.BtnGridClose.Location = New System.Drawing.Point(154, 120)
        Me.BtnGridClose.Name = "BtnGridClose"
        Me.BtnGridClose.Size = New System.Drawing.Size(70, 23)
        Me.BtnGridClose.TabIndex = 31
        Me.BtnGridClose.Text = "取消"
        Me.BtnGridClose.UseVisualStyleBackColor = True
        '
        'btnGridOK
        '
        Me.btnGridOK.Location = New System.Drawing.Point(46, 120)
        Me.btnGridOK.Name = "btnGridOK"
        Me.btnGridOK.Size = New System.Drawing.Size(70, 23)
        Me.btnGridOK.TabIndex = 30
        Me.btnGridOK.Text = "确定"
        Me.btnGridOK.UseVisualStyleBackColor = True
        '
        'SolutionOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 175)
        Me.Controls.Add(Me.btnGridOK)
        Me.Controls.Add(Me.BtnGridClose)
        Me.Controls.Add(Me.Label82)
        Me.Controls.Add(Me.txtGridCell)
        Me.Controls.Add(Me.cboGridScaleDrw)
        Me.Controls.Add(Me.Label81)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SolutionOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "打印栅格"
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
