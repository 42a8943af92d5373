<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbutOwn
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
        Me.Label1.Location = New System.Drawing.Point(45, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "WarranDefcat-Category:"
        '
        'cboLandCategory
        '
        Me.cboLandCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cboLandCategory.FormattingEnabled = True
        Me.cboLandCategory.Location = New System.Drawing.Point(161, 46)
        Me.cboLandCategory.Name = "cboLandCategory"
        Me.cboLandCategory.Size = New System.Drawing.Size(169, 18)
        Me.cboLandCategory.TabIndex = 2
        '
        'cboAbutName
        '
        Me.cboAbutName.Location = New System.Drawing.Point(161, 74)
        Me.cboAbutName.Name = "cboAbutName"
        Me.cboAbutName.Size = New System.Drawing.Size(169, 18)
        Me.cboAbutName.TabIndex = 3
        '
        'cboAbutOwner
        '
        Me.cboAbutOwner.Location = New System.Drawing.Point(161, 101)
        Me.cboAbutOwner.Name = "cboAbutOwner"
        Me.cboAbutOwner.Size = New System.Drawing.Size(169, 18)
        Me.cboAbutOwner.TabIndex = 4
        '
        'cboAbutLocation
        '
        Me.cboAbutLocation.Location = New System.Drawing.Point(161, 127)
        Me.cboAbutLocation.Name = "cboAbutLocation"
        Me.cboAbutLocation.Size = New System.Drawing.Size(169, 18)
        Me.cboAbutLocation.TabIndex = 5
        '
        'cboKadSquare
        '
        Me.cboKadSquare.Location = New System.Drawing.Point(297, 28)
        Me.cboKadSquare.Name = "cboKadSquare"
        Me.cboKadSquare.Size = New System.Drawing.Size(39, 18)
        Me.cboKadSquare.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(81, 129)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Wharram Location"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(123, 103)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Owner"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(88, 76)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Wharram Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(335, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Kad.."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(214, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Kad. Numb..."
        '
        'btnAbutOwnClose
        '
        Me.btnAbutOwnClose.Location = New System.Drawing.Point(92, 378)
        Me.btnAbutOwnClose.Name = "btnAbutOwnClose"
        Me.btnAbutOwnClose.Size = New System.Drawing.Size(65, 23)
        Me.btnAbutOwnClose.TabIndex = 17
        Me.btnAbutOwnClose.Text = "OK"
        Me.btnAbutOwnClose.UseVisualStyleBackColor = True
        '
        'btnAbutOwnOK
        '
        Me.btnAbutOwnOK.Location = New System.Drawing.Point(238, 378)
        Me.btnAbutOwnOK.Name = "btnAbutOwnOK"
        Me.btnAbutOwnOK.Size = New System.Drawing.Size(67, 23)
        Me.btnAbutOwnOK.TabIndex = 18
        Me.btnAbutOwnOK.Text = "Cancel"
        Me.btnAbutOwnOK.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(18, 151)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(141, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Programme Of Handling:"
        '
        'Prohogd
        '
        Me.Prohogd.Location = New System.Drawing.Point(20, 180)
        Me.Prohogd.Name = "Prohogd"
        Me.Prohogd.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.Prohogd.Size = New System.Drawing.Size(310, 167)
        Me.Prohogd.TabIndex = 26
        Me.Prohogd.Text = ""
        '
        'cboAbutKadNumb
        '
        Me.cboAbutKadNumb.DropDownHeight = 150
        Me.cboAbutKadNumb.FormattingEnabled = True
        Me.cboAbutKadNumb.Location = New System.Drawing.Point(161, 27)
        Me.cboAbutKadNumb.Name = "cboAbutKadNumb"
        Me.cboAbutKadNumb.Size = New System.Drawing.Size(50, 18)
        Me.cboAbutKadNumb.TabIndex = 27
        '
        'Page
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(370, 406)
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
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Page"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Page"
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
