<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelObjProperty
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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
        Me.CommandButton1.Location = New System.Drawing.Point(150, 96)
        Me.CommandButton1.Name = "CommandButton1"
        Me.CommandButton1.Size = New System.Drawing.Size(75, 23)
        Me.CommandButton1.TabIndex = 0
        Me.CommandButton1.Text = "Empty All"
        Me.CommandButton1.UseVisualStyleBackColor = True
        '
        'CommandButton2
        '
        Me.CommandButton2.Location = New System.Drawing.Point(249, 96)
        Me.CommandButton2.Name = "CommandButton2"
        Me.CommandButton2.Size = New System.Drawing.Size(75, 23)
        Me.CommandButton2.TabIndex = 1
        Me.CommandButton2.Text = "Select"
        Me.CommandButton2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(347, 96)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Change Mode"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'chkLicvid
        '
        Me.chkLicvid.AutoSize = True
        Me.chkLicvid.Location = New System.Drawing.Point(12, 12)
        Me.chkLicvid.Name = "chkLicvid"
        Me.chkLicvid.Size = New System.Drawing.Size(159, 17)
        Me.chkLicvid.TabIndex = 4
        Me.chkLicvid.Text = "Include text of enclosed blocks"
        Me.chkLicvid.UseVisualStyleBackColor = True
        Me.chkLicvid.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Number of Details"
        '
        'cboNumbers
        '
        Me.cboNumbers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNumbers.FormattingEnabled = True
        Me.cboNumbers.Location = New System.Drawing.Point(165, 37)
        Me.cboNumbers.Name = "cboNumbers"
        Me.cboNumbers.Size = New System.Drawing.Size(100, 21)
        Me.cboNumbers.TabIndex = 7
        '
        'TypeParcel
        '
        Me.TypeParcel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeParcel.FormattingEnabled = True
        Me.TypeParcel.Location = New System.Drawing.Point(165, 10)
        Me.TypeParcel.Name = "TypeParcel"
        Me.TypeParcel.Size = New System.Drawing.Size(100, 21)
        Me.TypeParcel.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(168, -2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Abreviation Template"
        '
        'DialogSite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 127)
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
        Me.Name = "DialogSite"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DialogSite"
        Me.TopMost = True
        Me.ResumeLayout()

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
