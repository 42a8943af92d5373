<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConnectionManager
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboLandCategory = New System.Windows.Forms.ComboBox()
        Me.cboAbutName = New System.Windows.Forms.TextBox()
        Me.cboAbutOwner = New System.Windows.Forms.TextBox()
        Me.cboAbutLocation = New System.Windows.Forms.TextBox()
        Me.cboKadSquare = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnAbutOwnClose = New System.Windows.Forms.Button()
        Me.btnAbutOwnOK = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Prohogd = New System.Windows.Forms.RichTextBox()
        Me.cboAbutKadNumb = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(80, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = ""
        '
        'cboLandCategory
        '
        Me.cboLandCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLandCategory.FormattingEnabled = True
        Me.cboLandCategory.Location = New System.Drawing.Point(80, 45)
        Me.cboLandCategory.Name = "cboLandCategory"
        Me.cboLandCategory.Size = New System.Drawing.Size(121, 20)
        Me.cboLandCategory.TabIndex = 2
        '
        'cboAbutName
        '
        Me.cboAbutName.Location = New System.Drawing.Point(80, 75)
        Me.cboAbutName.Name = "cboAbutName"
        Me.cboAbutName.Size = New System.Drawing.Size(121, 20)
        Me.cboAbutName.TabIndex = 1
        '
        'cboAbutOwner
        '
        Me.cboAbutOwner.Location = New System.Drawing.Point(80, 107)
        Me.cboAbutOwner.Name = "cboAbutOwner"
        Me.cboAbutOwner.Size = New System.Drawing.Size(121, 20)
        Me.cboAbutOwner.TabIndex = 1
        '
        'cboAbutLocation
        '
        Me.cboAbutLocation.Location = New System.Drawing.Point(80, 139)
        Me.cboAbutLocation.Name = "cboAbutLocation"
        Me.cboAbutLocation.Size = New System.Drawing.Size(121, 20)
        Me.cboAbutLocation.TabIndex = 1
        '
        'cboKadSquare
        '
        Me.cboKadSquare.Location = New System.Drawing.Point(80, 171)
        Me.cboKadSquare.Name = "cboKadSquare"
        Me.cboKadSquare.Size = New System.Drawing.Size(121, 20)
        Me.cboKadSquare.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(80, 513)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 15)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(80, 545)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 15)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = ""
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(80, 577)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 15)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(80, 609)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(80, 641)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = ""
        '
        'btnAbutOwnClose
        '
        Me.btnAbutOwnClose.Location = New System.Drawing.Point(520, 216)
        Me.btnAbutOwnClose.Name = "btnAbutOwnClose"
        Me.btnAbutOwnClose.Size = New System.Drawing.Size(15, 15)
        Me.btnAbutOwnClose.TabIndex = 1
        Me.btnAbutOwnClose.Text = ""
        Me.btnAbutOwnClose.UseVisualStyleBackColor = False
        '
        'btnAbutOwnOK
        '
        Me.btnAbutOwnOK.Location = New System.Drawing.Point(520, 243)
        Me.btnAbutOwnOK.Name = "btnAbutOwnOK"
        Me.btnAbutOwnOK.Size = New System.Drawing.Size(15, 15)
        Me.btnAbutOwnOK.TabIndex = 1
        Me.btnAbutOwnOK.Text = ""
        Me.btnAbutOwnOK.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(80, 513)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(15, 15)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = ""
        '
        'Prohogd
        '
        Me.Prohogd.Location = New System.Drawing.Point(79, 195)
        Me.Prohogd.Name = "Prohogd"
        Me.Prohogd.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Both
        Me.Prohogd.Size = New System.Drawing.Size(433, 121)
        Me.Prohogd.TabIndex = 0
        Me.Prohogd.Text = ""
        '
        'cboAbutKadNumb
        '
        Me.cboAbutKadNumb.DropDownWidth = 200
        Me.cboAbutKadNumb.FormattingEnabled = True
        Me.cboAbutKadNumb.Location = New System.Drawing.Point(80, 222)
        Me.cboAbutKadNumb.Name = "cboAbutKadNumb"
        Me.cboAbutKadNumb.Size = New System.Drawing.Size(121, 20)
        Me.cboAbutKadNumb.TabIndex = 1
        '
        'ConnectionManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(558, 266)
        Me.Controls.Add(Me.cboAbutKadNumb)
        Me.Controls.Add(Me.Prohogd)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.btnAbutOwnOK)
        Me.Controls.Add(Me.btnAbutOwnClose)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboKadSquare)
        Me.Controls.Add(Me.cboAbutLocation)
        Me.Controls.Add(Me.cboAbutOwner)
        Me.Controls.Add(Me.cboAbutName)
        Me.Controls.Add(Me.cboLandCategory)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConnectionManager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.TopMost = True
        Me.ResumeLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboLandCategory As System.Windows.Forms.ComboBox
    Friend WithEvents cboAbutName As System.Windows.Forms.TextBox
    Friend WithEvents cboAbutOwner As System.Windows.Forms.TextBox
    Friend WithEvents cboAbutLocation As System.Windows.Forms.TextBox
    Friend WithEvents cboKadSquare As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAbutOwnClose As System.Windows.Forms.Button
    Friend WithEvents btnAbutOwnOK As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Prohogd As System.Windows.Forms.RichTextBox
    Friend WithEvents cboAbutKadNumb As System.Windows.Forms.ComboBox
End Class
