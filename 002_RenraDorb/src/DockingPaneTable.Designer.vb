<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DockingPaneTable
    Inherits System.Windows.Forms.Form

    'Form ghi đè dispose để dọn dẹp danh sách thành phần.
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

    'Bắt buộc cho Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Ghi chú: Thủ tục sau là bắt buộc đối với Windows Form Designer
    'Có thể được chỉnh sửa bằng cách sử dụng Windows Form Designer.  
    'Không chỉnh sửa chúng bằng trình biên tập mã.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.txtZone42 = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboGroupAtr = New System.Windows.Forms.ComboBox()
        Me.btnCalcLB = New System.Windows.Forms.Button()
        Me.BtnCalcLBClose = New System.Windows.Forms.Button()
        Me.Frame7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame7
        '
        Me.Frame7.Controls.Add(Me.txtZone42)
        Me.Frame7.Controls.Add(Me.Label80)
        Me.Frame7.Controls.Add(Me.Label78)
        Me.Frame7.Location = New System.Drawing.Point(28, 106)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(414, 168)
        Me.Frame7.TabIndex = 16
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Tên Khối diện tích"
        '
        'txtZone42
        '
        Me.txtZone42.Location = New System.Drawing.Point(144, 68)
        Me.txtZone42.Name = "txtZone42"
        Me.txtZone42.Size = New System.Drawing.Size(62, 20)
        Me.txtZone42.TabIndex = 17
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(34, 68)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(43, 17)
        Me.Label80.TabIndex = 18
        Me.Label80.Text = "Diện tích :"
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(34, 31)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(43, 18)
        Me.Label78.TabIndex = 20
        Me.Label78.Text = "Tên Layer :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 14)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Layer :"
        '
        'cboGroupAtr
        '
        Me.cboGroupAtr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGroupAtr.FormattingEnabled = True
        Me.cboGroupAtr.Location = New System.Drawing.Point(118, 24)
        Me.cboGroupAtr.Name = "cboGroupAtr"
        Me.cboGroupAtr.Size = New System.Drawing.Size(312, 21)
        Me.cboGroupAtr.TabIndex = 8
        '
        'btnCalcLB
        '
        Me.btnCalcLB.Location = New System.Drawing.Point(172, 293)
        Me.btnCalcLB.Name = "btnCalcLB"
        Me.btnCalcLB.Size = New System.Drawing.Size(57, 57)
        Me.btnCalcLB.TabIndex = 19
        Me.btnCalcLB.Text = "&T"
        Me.btnCalcLB.UseVisualStyleBackColor = True
        '
        'BtnCalcLBClose
        '
        Me.BtnCalcLBClose.Location = New System.Drawing.Point(299, 293)
        Me.BtnCalcLBClose.Name = "BtnCalcLBClose"
        Me.BtnCalcLBClose.Size = New System.Drawing.Size(57, 57)
        Me.BtnCalcLBClose.TabIndex = 22
        Me.BtnCalcLBClose.Text = "&ĐC "
        Me.BtnCalcLBClose.UseVisualStyleBackColor = True
        '
        'DockingPaneTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(461, 376)
        Me.Controls.Add(Me.BtnCalcLBClose)
        Me.Controls.Add(Me.btnCalcLB)
        Me.Controls.Add(Me.cboGroupAtr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Frame7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DockingPaneTable"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tính diện tích"
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents txtZone42 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboGroupAtr As System.Windows.Forms.ComboBox
    Friend WithEvents btnCalcLB As System.Windows.Forms.Button
    Friend WithEvents BtnCalcLBClose As System.Windows.Forms.Button
End Class
