Namespace DaldaTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelObjProperty
	Inherits System.Windows.Forms.Form

	'Form 重写 Dispose，以清理组件列表。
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

	'Windows 窗体设计器所必需的
	Private components As System.ComponentModel.IContainer

	'注意: 以下过程是 Windows 窗体设计器所必需的
	'可以使用 Windows 窗体设计器修改它。  
	'不要使用代码编辑器修改它。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.CommandButton1 = New System.Windows.Forms.Button()
		Me.CommandButton2 = New System.Windows.Forms.Button()
		Me.Button3 = New System.Windows.Forms.Button()
		Me.chkLicvid = New System.Windows.Forms.CheckBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.cboNumbers = New System.Windows.Forms.ComboBox()
		Me.TypeParcel = New System.Windows.Forms.ComboBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'CommandButton1
		'
		Me.CommandButton1.Location = New System.Drawing.Point(12, 98)
		Me.CommandButton1.Name = "CommandButton1"
		Me.CommandButton1.Size = New System.Drawing.Size(83, 25)
		Me.CommandButton1.TabIndex = 2
		Me.CommandButton1.Text = "确定"
		Me.CommandButton1.UseVisualStyleBackColor = True
		'
		'CommandButton2
		'
		Me.CommandButton2.Location = New System.Drawing.Point(132, 98)
		Me.CommandButton2.Name = "CommandButton2"
		Me.CommandButton2.Size = New System.Drawing.Size(83, 25)
		Me.CommandButton2.TabIndex = 3
		Me.CommandButton2.Text = "点选对象(&P)"
		Me.CommandButton2.UseVisualStyleBackColor = True
		'
		'Button3
		'
		Me.Button3.Location = New System.Drawing.Point(251, 98)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(83, 25)
		Me.Button3.TabIndex = 4
		Me.Button3.Text = "取消"
		Me.Button3.UseVisualStyleBackColor = True
		'
		'chkLicvid
		'
		Me.chkLicvid.AutoSize = True
		Me.chkLicvid.Location = New System.Drawing.Point(12, 77)
		Me.chkLicvid.Name = "chkLicvid"
		Me.chkLicvid.Size = New System.Drawing.Size(178, 17)
		Me.chkLicvid.TabIndex = 5
		Me.chkLicvid.Text = "是否显示对话框(&C):下次不再显示"
		Me.chkLicvid.UseVisualStyleBackColor = True
		Me.chkLicvid.Visible = False
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(9, 53)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(96, 13)
		Me.Label2.TabIndex = 20
		Me.Label2.Text = "属性名称(&A)：   "
		'
		'cboNumbers
		'
		Me.cboNumbers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboNumbers.FormattingEnabled = True
		Me.cboNumbers.Location = New System.Drawing.Point(111, 50)
		Me.cboNumbers.Name = "cboNumbers"
		Me.cboNumbers.Size = New System.Drawing.Size(223, 21)
		Me.cboNumbers.TabIndex = 19
		'
		'TypeParcel
		'
		Me.TypeParcel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.TypeParcel.FormattingEnabled = True
		Me.TypeParcel.Location = New System.Drawing.Point(12, 23)
		Me.TypeParcel.Name = "TypeParcel"
		Me.TypeParcel.Size = New System.Drawing.Size(322, 21)
		Me.TypeParcel.TabIndex = 18
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(9, 7)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(325, 13)
		Me.Label1.TabIndex = 17
		Me.Label1.Text = "选中下拉框如下属性类型中的一个属性进行操作"
		'
		'frmSelObjProperty
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(343, 132)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.cboNumbers)
		Me.Controls.Add(Me.TypeParcel)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.chkLicvid)
		Me.Controls.Add(Me.Button3)
		Me.Controls.Add(Me.CommandButton2)
		Me.Controls.Add(Me.CommandButton1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSelObjProperty"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "frmSelObjProperty"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents CommandButton1 As System.Windows.Forms.Button
	Friend WithEvents CommandButton2 As System.Windows.Forms.Button
	Friend WithEvents Button3 As System.Windows.Forms.Button
	Friend WithEvents chkLicvid As System.Windows.Forms.CheckBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents cboNumbers As System.Windows.Forms.ComboBox
	Friend WithEvents TypeParcel As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
