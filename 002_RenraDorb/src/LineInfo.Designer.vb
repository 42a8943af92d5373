<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LineInfo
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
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
        Me.Label2.Location = New System.Drawing.Point(1, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Draw Shape?"
        '
        'TypeParcel
        '
        Me.TypeParcel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeParcel.FormattingEnabled = True
        Me.TypeParcel.Location = New System.Drawing.Point(100, 60)
        Me.TypeParcel.Name = "TypeParcel"
        Me.TypeParcel.Size = New System.Drawing.Size(200, 21)
        Me.TypeParcel.TabIndex = 3
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.chkWithoutNumer)
        Me.Frame2.Controls.Add(Me.cboNumbers)
        Me.Frame2.Controls.Add(Me.rbtNoDelXdata)
        Me.Frame2.Controls.Add(Me.rbtExistXdata)
        Me.Frame2.Controls.Add(Me.rbtNewXdata)
        Me.Frame2.Controls.Add(Me.TextBox2)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Location = New System.Drawing.Point(0, 0)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(200, 61)
        Me.Frame2.TabIndex = 5
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Selection the parcels"
        '
        'chkWithoutNumer
        '
        Me.chkWithoutNumer.AutoSize = True
        Me.chkWithoutNumer.Enabled = False
        Me.chkWithoutNumer.Location = New System.Drawing.Point(0, 22)
        Me.chkWithoutNumer.Name = "chkWithoutNumer"
        Me.chkWithoutNumer.Size = New System.Drawing.Size(185, 48)
        Me.chkWithoutNumer.TabIndex = 13
        Me.chkWithoutNumer.Text = "Without numer"
        Me.chkWithoutNumer.UseVisualStyleBackColor = True
        Me.chkWithoutNumer.Visible = False
        '
        'cboNumbers
        '
        Me.cboNumbers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNumbers.FormattingEnabled = True
        Me.cboNumbers.Location = New System.Drawing.Point(107, 11)
        Me.cboNumbers.Name = "cboNumbers"
        Me.cboNumbers.Size = New System.Drawing.Size(87, 21)
        Me.cboNumbers.TabIndex = 4
        '
        'rbtNoDelXdata
        '
        Me.rbtNoDelXdata.AutoSize = True
        Me.rbtNoDelXdata.Location = New System.Drawing.Point(-1, 60)
        Me.rbtNoDelXdata.Name = "rbtNoDelXdata"
        Me.rbtNoDelXdata.Size = New System.Drawing.Size(47, 1)
        Me.rbtNoDelXdata.TabIndex = 3
        Me.rbtNoDelXdata.Text = "Do not delete Xdata"
        Me.rbtNoDelXdata.UseVisualStyleBackColor = True
        '
        'rbtExistXdata
        '
        Me.rbtExistXdata.AutoSize = True
        Me.rbtExistXdata.Location = New System.Drawing.Point(-1, 48)
        Me.rbtExistXdata.Name = "rbtExistXdata"
        Me.rbtExistXdata.Size = New System.Drawing.Size(56, 2)
        Me.rbtExistXdata.TabIndex = 2
        Me.rbtExistXdata.Text = "Existing Xdata"
        Me.rbtExistXdata.UseVisualStyleBackColor = True
        '
        'rbtNewXdata
        '
        Me.rbtNewXdata.AutoSize = True
        Me.rbtNewXdata.Checked = True
        Me.rbtNewXdata.Location = New System.Drawing.Point(-1, 46)
        Me.rbtNewXdata.Name = "rbtNewXdata"
        Me.rbtNewXdata.Size = New System.Drawing.Size(59, 1)
        Me.rbtNewXdata.TabIndex = 1
        Me.rbtNewXdata.TabStop = True
        Me.rbtNewXdata.Text = "New Xdata"
        Me.rbtNewXdata.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(107, 11)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(87, 20)
        Me.TextBox2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(-1, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Parcel Number: "
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.Frame3)
        Me.Frame4.Location = New System.Drawing.Point(0, 80)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(200, 98)
        Me.Frame4.TabIndex = 6
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Parcel with Calculated Area"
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
        Me.Frame1.Location = New System.Drawing.Point(0, 179)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(200, 124)
        Me.Frame1.TabIndex = 7
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Parcels fitting to polylines fitting to Number"
        '
        'chkAllWithoutN
        '
        Me.chkAllWithoutN.AutoSize = True
        Me.chkAllWithoutN.Location = New System.Drawing.Point(0, 101)
        Me.chkAllWithoutN.Name = "chkAllWithoutN"
        Me.chkAllWithoutN.Size = New System.Drawing.Size(183, 78)
        Me.chkAllWithoutN.TabIndex = 17
        Me.chkAllWithoutN.Text = "All without numbers"
        Me.chkAllWithoutN.UseVisualStyleBackColor = True
        '
        'chkRename
        '
        Me.chkRename.AutoSize = True
        Me.chkRename.Location = New System.Drawing.Point(0, 276)
        Me.chkRename.Name = "chkRename"
        Me.chkRename.Size = New System.Drawing.Size(183, 24)
        Me.chkRename.TabIndex = 20
        Me.chkRename.Text = "Rename parcels"
        Me.chkRename.UseVisualStyleBackColor = True
        '
        'chkDelOtherBlocks
        '
        Me.chkDelOtherBlocks.AutoSize = True
        Me.chkDelOtherBlocks.Location = New System.Drawing.Point(0, 79)
        Me.chkDelOtherBlocks.Name = "chkDelOtherBlocks"
        Me.chkDelOtherBlocks.Size = New System.Drawing.Size(183, 24)
        Me.chkDelOtherBlocks.TabIndex = 14
        Me.chkDelOtherBlocks.Text = "Delete other blocks"
        Me.chkDelOtherBlocks.UseVisualStyleBackColor = True
        '
        'chkNumberChange
        '
        Me.chkNumberChange.AutoSize = True
        Me.chkNumberChange.Checked = True
        Me.chkNumberChange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNumberChange.Enabled = False
        Me.chkNumberChange.Location = New System.Drawing.Point(0, 182)
        Me.chkNumberChange.Name = "chkNumberChange"
        Me.chkNumberChange.Size = New System.Drawing.Size(185, 22)
        Me.chkNumberChange.TabIndex = 18
        Me.chkNumberChange.Text = "Change numbers"
        Me.chkNumberChange.UseVisualStyleBackColor = True
        '
        'chkNumeration
        '
        Me.chkNumeration.AutoSize = True
        Me.chkNumeration.Enabled = False
        Me.chkNumeration.Location = New System.Drawing.Point(0, 205)
        Me.chkNumeration.Name = "chkNumeration"
        Me.chkNumeration.Size = New System.Drawing.Size(183, 24)
        Me.chkNumeration.TabIndex = 19
        Me.chkNumeration.Text = "by Numeration"
        Me.chkNumeration.UseVisualStyleBackColor = True
        '
        'chkNumber
        '
        Me.chkNumber.AutoSize = True
        Me.chkNumber.Enabled = False
        Me.chkNumber.Location = New System.Drawing.Point(0, 7)
        Me.chkNumber.Name = "chkNumber"
        Me.chkNumber.Size = New System.Drawing.Size(100, 27)
        Me.chkNumber.TabIndex = 11
        Me.chkNumber.Text = "Numbers"
        Me.chkNumber.UseVisualStyleBackColor = True
        '
        'txtNumbers
        '
        Me.txtNumbers.Enabled = False
        Me.txtNumbers.Location = New System.Drawing.Point(100, 11)
        Me.txtNumbers.Name = "txtNumbers"
        Me.txtNumbers.Size = New System.Drawing.Size(87, 20)
        Me.txtNumbers.TabIndex = 12
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(13, 63)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(104, 24)
        Me.CheckBox3.TabIndex = 4
        Me.CheckBox3.Text = "All Polylines"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(13, 32)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(115, 21)
        Me.CheckBox2.TabIndex = 3
        Me.CheckBox2.Text = "Parcel by number"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(13, 11)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(104, 24)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.Text = "All Parcels"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.GroupBox1)
        Me.Frame3.Controls.Add(Me.Automatic)
        Me.Frame3.Controls.Add(Me.Manual)
        Me.Frame3.Location = New System.Drawing.Point(19, 41)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(181, 57)
        Me.Frame3.TabIndex = 5
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Calculated Area"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(181, 57)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Automatic"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(-1, 63)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(26, 25)
        Me.RadioButton3.TabIndex = 3
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Distances"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(-1, 6)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(26, 23)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Coordinates"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(-1, 32)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(26, 25)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Polyline"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Automatic
        '
        Me.Automatic.AutoSize = True
        Me.Automatic.Checked = True
        Me.Automatic.Location = New System.Drawing.Point(33, 16)
        Me.Automatic.Name = "Automatic"
        Me.Automatic.Size = New System.Drawing.Size(121, 17)
        Me.Automatic.TabIndex = 5
        Me.Automatic.TabStop = True
        Me.Automatic.Text = "Automatic"
        Me.Automatic.UseVisualStyleBackColor = True
        '
        'Manual
        '
        Me.Manual.AutoSize = True
        Me.Manual.Location = New System.Drawing.Point(33, 37)
        Me.Manual.Name = "Manual"
        Me.Manual.Size = New System.Drawing.Size(121, 17)
        Me.Manual.TabIndex = 5
        Me.Manual.Text = "Manual Area"
        Me.Manual.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(103, 310)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 17)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Execute"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(3, 310)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 17)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TypeParcel)
        Me.Panel1.Controls.Add(Me.Frame2)
        Me.Panel1.Controls.Add(Me.Frame4)
        Me.Panel1.Controls.Add(Me.Frame1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 303)
        Me.Panel1.TabIndex = 15
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(0, 326)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(198, 17)
        Me.Button3.TabIndex = 21
        Me.Button3.Text = "Close Info"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'LineInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(200, 341)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LineInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Line Info"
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
