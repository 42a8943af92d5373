<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SolutionToken
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label
        Me.TypeParcel = New System.Windows.Forms.ComboBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.chkWithoutNumer = New System.Windows.Forms.CheckBox
        Me.cboNumbers = New System.Windows.Forms.ComboBox
        Me.rbtNoDelXdata = New System.Windows.Forms.RadioButton
        Me.rbtExistXdata = New System.Windows.Forms.RadioButton
        Me.rbtNewXdata = New System.Windows.Forms.RadioButton
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.chkAllWithoutN = New System.Windows.Forms.CheckBox
        Me.chkRename = New System.Windows.Forms.CheckBox
        Me.chkDelOtherBlocks = New System.Windows.Forms.CheckBox
        Me.chkNumberChange = New System.Windows.Forms.CheckBox
        Me.chkNumeration = New System.Windows.Forms.CheckBox
        Me.chkNumber = New System.Windows.Forms.CheckBox
        Me.txtNumbers = New System.Windows.Forms.TextBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Automatic = New System.Windows.Forms.RadioButton
        Me.Manual = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button3 = New System.Windows.Forms.Button
        Me.Frame2.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = ""
        '
        'TypeParcel
        '
        Me.TypeParcel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeParcel.FormattingEnabled = True
        Me.TypeParcel.Location = New System.Drawing.Point(10, 30)
        Me.TypeParcel.Name = "TypeParcel"
        Me.TypeParcel.Size = New System.Drawing.Size(454, 21)
        Me.TypeParcel.TabIndex = 1
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Button3)
        Me.Frame2.Controls.Add(Me.chkWithoutNumer)
        Me.Frame2.Controls.Add(Me.cboNumbers)
        Me.Frame2.Controls.Add(Me.rbtNoDelXdata)
        Me.Frame2.Controls.Add(Me.rbtExistXdata)
        Me.Frame2.Controls.Add(Me.rbtNewXdata)
        Me.Frame2.Controls.Add(Me.TextBox2)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Location = New System.Drawing.Point(10, 60)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(454, 120)
        Me.Frame2.TabIndex = 2
        Me.Frame2.TabStop = False
        Me.Frame2.Text = ""
        '
        'chkWithoutNumer
        '
        Me.chkWithoutNumer.AutoSize = True
        Me.chkWithoutNumer.Enabled = False
        Me.chkWithoutNumer.Location = New System.Drawing.Point(10, 92)
        Me.chkWithoutNumer.Name = "chkWithoutNumer"
        Me.chkWithoutNumer.Size = New System.Drawing.Size(81, 17)
        Me.chkWithoutNumer.TabIndex = 7
        Me.chkWithoutNumer.Text = ""
        Me.chkWithoutNumer.UseVisualStyleBackColor = True
        Me.chkWithoutNumer.Visible = False
        '
        'cboNumbers
        '
        Me.cboNumbers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNumbers.FormattingEnabled = True
        Me.cboNumbers.Location = New System.Drawing.Point(160, 19)
        Me.cboNumbers.Name = "cboNumbers"
        Me.cboNumbers.Size = New System.Drawing.Size(180, 21)
        Me.cboNumbers.TabIndex = 3
        '
        'rbtNoDelXdata
        '
        Me.rbtNoDelXdata.AutoSize = True
        Me.rbtNoDelXdata.Location = New System.Drawing.Point(10, 66)
        Me.rbtNoDelXdata.Name = "rbtNoDelXdata"
        Me.rbtNoDelXdata.Size = New System.Drawing.Size(85, 17)
        Me.rbtNoDelXdata.TabIndex = 2
        Me.rbtNoDelXdata.Text = ""
        Me.rbtNoDelXdata.UseVisualStyleBackColor = True
        '
        'rbtExistXdata
        '
        Me.rbtExistXdata.AutoSize = True
        Me.rbtExistXdata.Location = New System.Drawing.Point(10, 43)
        Me.rbtExistXdata.Name = "rbtExistXdata"
        Me.rbtExistXdata.Size = New System.Drawing.Size(85, 17)
        Me.rbtExistXdata.TabIndex = 1
        Me.rbtExistXdata.Text = ""
        Me.rbtExistXdata.UseVisualStyleBackColor = True
        '
        'rbtNewXdata
        '
        Me.rbtNewXdata.AutoSize = True
        Me.rbtNewXdata.Checked = True
        Me.rbtNewXdata.Location = New System.Drawing.Point(10, 20)
        Me.rbtNewXdata.Name = "rbtNewXdata"
        Me.rbtNewXdata.Size = New System.Drawing.Size(85, 17)
        Me.rbtNewXdata.TabIndex = 0
        Me.rbtNewXdata.TabStop = True
        Me.rbtNewXdata.Text = ""
        Me.rbtNewXdata.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(160, 66)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(180, 20)
        Me.TextBox2.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(160, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = ""
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.Frame1)
        Me.Frame4.Controls.Add(Me.Frame3)
        Me.Frame4.Location = New System.Drawing.Point(10, 186)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(454, 264)
        Me.Frame4.TabIndex = 3
        Me.Frame4.TabStop = False
        Me.Frame4.Text = ""
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.chkAllWithoutN)
        Me.Frame1.Controls.Add(Me.chkRename)
        Me.Frame1.Controls.Add(Me.chkDelOtherBlocks)
        Me.Frame1.Controls.Add(Me.chkNumberChange)
        Me.Frame1.Controls.Add(Me.chkNumeration)
        Me.Frame1.Controls.Add(Me.chkNumber)
        Me.Frame1.Controls.Add(Me.txtNumbers)
        Me.Frame1.Controls.Add(Me.CheckBox3)
        Me.Frame1.Controls.Add(Me.CheckBox2)
        Me.Frame1.Controls.Add(Me.CheckBox1)
        Me.Frame1.Location = New System.Drawing.Point(8, 18)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(240, 238)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = ""
        '
        'chkAllWithoutN
        '
        Me.chkAllWithoutN.AutoSize = True
        Me.chkAllWithoutN.Location = New System.Drawing.Point(10, 115)
        Me.chkAllWithoutN.Name = "chkAllWithoutN"
        Me.chkAllWithoutN.Size = New System.Drawing.Size(81, 17)
        Me.chkAllWithoutN.TabIndex = 4
        Me.chkAllWithoutN.Text = ""
        Me.chkAllWithoutN.UseVisualStyleBackColor = True
        '
        'chkRename
        '
        Me.chkRename.AutoSize = True
        Me.chkRename.Location = New System.Drawing.Point(10, 138)
        Me.chkRename.Name = "chkRename"
        Me.chkRename.Size = New System.Drawing.Size(81, 17)
        Me.chkRename.TabIndex = 5
        Me.chkRename.Text = ""
        Me.chkRename.UseVisualStyleBackColor = True
        '
        'chkDelOtherBlocks
        '
        Me.chkDelOtherBlocks.AutoSize = True
        Me.chkDelOtherBlocks.Location = New System.Drawing.Point(10, 161)
        Me.chkDelOtherBlocks.Name = "chkDelOtherBlocks"
        Me.chkDelOtherBlocks.Size = New System.Drawing.Size(81, 17)
        Me.chkDelOtherBlocks.TabIndex = 6
        Me.chkDelOtherBlocks.Text = ""
        Me.chkDelOtherBlocks.UseVisualStyleBackColor = True
        '
        'chkNumberChange
        '
        Me.chkNumberChange.AutoSize = True
        Me.chkNumberChange.Checked = True
        Me.chkNumberChange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNumberChange.Enabled = False
        Me.chkNumberChange.Location = New System.Drawing.Point(10, 92)
        Me.chkNumberChange.Name = "chkNumberChange"
        Me.chkNumberChange.Size = New System.Drawing.Size(81, 17)
        Me.chkNumberChange.TabIndex = 3
        Me.chkNumberChange.Text = ""
        Me.chkNumberChange.UseVisualStyleBackColor = True
        '
        'chkNumeration
        '
        Me.chkNumeration.AutoSize = True
        Me.chkNumeration.Enabled = False
        Me.chkNumeration.Location = New System.Drawing.Point(10, 20)
        Me.chkNumeration.Name = "chkNumeration"
        Me.chkNumeration.Size = New System.Drawing.Size(81, 17)
        Me.chkNumeration.TabIndex = 0
        Me.chkNumeration.Text = ""
        Me.chkNumeration.UseVisualStyleBackColor = True
        '
        'chkNumber
        '
        Me.chkNumber.AutoSize = True
        Me.chkNumber.Enabled = False
        Me.chkNumber.Location = New System.Drawing.Point(10, 43)
        Me.chkNumber.Name = "chkNumber"
        Me.chkNumber.Size = New System.Drawing.Size(81, 17)
        Me.chkNumber.TabIndex = 1
        Me.chkNumber.Text = ""
        Me.chkNumber.UseVisualStyleBackColor = True
        '
        'txtNumbers
        '
        Me.txtNumbers.Enabled = False
        Me.txtNumbers.Location = New System.Drawing.Point(30, 66)
        Me.txtNumbers.Name = "txtNumbers"
        Me.txtNumbers.Size = New System.Drawing.Size(80, 20)
        Me.txtNumbers.TabIndex = 2
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(120, 184)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox3.TabIndex = 9
        Me.CheckBox3.Text = ""
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(10, 207)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox2.TabIndex = 8
        Me.CheckBox2.Text = ""
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(10, 184)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox1.TabIndex = 7
        Me.CheckBox1.Text = ""
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.GroupBox1)
        Me.Frame3.Controls.Add(Me.Automatic)
        Me.Frame3.Controls.Add(Me.Manual)
        Me.Frame3.Location = New System.Drawing.Point(256, 18)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(190, 238)
        Me.Frame3.TabIndex = 1
        Me.Frame3.TabStop = False
        Me.Frame3.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 70)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(170, 100)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = ""
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(10, 66)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(85, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = ""
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(10, 43)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(85, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = ""
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(10, 20)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(85, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = ""
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Automatic
        '
        Me.Automatic.AutoSize = True
        Me.Automatic.Checked = True
        Me.Automatic.Location = New System.Drawing.Point(10, 20)
        Me.Automatic.Name = "Automatic"
        Me.Automatic.Size = New System.Drawing.Size(85, 17)
        Me.Automatic.TabIndex = 0
        Me.Automatic.TabStop = True
        Me.Automatic.Text = ""
        Me.Automatic.UseVisualStyleBackColor = True
        '
        'Manual
        '
        Me.Manual.AutoSize = True
        Me.Manual.Location = New System.Drawing.Point(10, 43)
        Me.Manual.Name = "Manual"
        Me.Manual.Size = New System.Drawing.Size(85, 17)
        Me.Manual.TabIndex = 1
        Me.Manual.Text = ""
        Me.Manual.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(332, 482)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = ""
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(413, 482)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = ""
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TypeParcel)
        Me.Panel1.Controls.Add(Me.Frame2)
        Me.Panel1.Controls.Add(Me.Frame4)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(476, 460)
        Me.Panel1.TabIndex = 0
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(350, 64)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 23)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = ""
        Me.Button3.UseVisualStyleBackColor = True
        '
        'SolutionToken
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 517)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SolutionToken"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TypeParcel As System.Windows.Forms.ComboBox
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboNumbers As System.Windows.Forms.ComboBox
    Friend WithEvents rbtNoDelXdata As System.Windows.Forms.RadioButton
    Friend WithEvents rbtExistXdata As System.Windows.Forms.RadioButton
    Friend WithEvents rbtNewXdata As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Manual As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Automatic As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chkNumber As System.Windows.Forms.CheckBox
    Friend WithEvents txtNumbers As System.Windows.Forms.TextBox
    Friend WithEvents chkWithoutNumer As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelOtherBlocks As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkRename As System.Windows.Forms.CheckBox
    Friend WithEvents chkNumeration As System.Windows.Forms.CheckBox
    Friend WithEvents chkNumberChange As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllWithoutN As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
