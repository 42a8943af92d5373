<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComponentEditor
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
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.CommandButton5 = New System.Windows.Forms.Button()
        Me.CommandButton4 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.chkRemovePoints = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboNumbers = New System.Windows.Forms.ComboBox()
        Me.CommandButton2 = New System.Windows.Forms.Button()
        Me.TypeParcel = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Adresse:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(89, 34)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(208, 21)
        Me.ComboBox1.TabIndex = 20
        '
        'CommandButton5
        '
        Me.CommandButton5.Location = New System.Drawing.Point(384, 35)
        Me.CommandButton5.Name = "CommandButton5"
        Me.CommandButton5.Size = New System.Drawing.Size(24, 20)
        Me.CommandButton5.TabIndex = 19
        Me.CommandButton5.Text = "<"
        Me.CommandButton5.UseVisualStyleBackColor = True
        '
        'CommandButton4
        '
        Me.CommandButton4.Location = New System.Drawing.Point(196, 179)
        Me.CommandButton4.Name = "CommandButton4"
        Me.CommandButton4.Size = New System.Drawing.Size(51, 20)
        Me.CommandButton4.TabIndex = 18
        Me.CommandButton4.Text = "Sett"
        Me.CommandButton4.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(310, 84)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(79, 17)
        Me.CheckBox1.TabIndex = 17
        Me.CheckBox1.Text = "Slå av / på"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'chkRemovePoints
        '
        Me.chkRemovePoints.AutoSize = True
        Me.chkRemovePoints.Location = New System.Drawing.Point(310, 61)
        Me.chkRemovePoints.Name = "chkRemovePoints"
        Me.chkRemovePoints.Size = New System.Drawing.Size(98, 17)
        Me.chkRemovePoints.TabIndex = 16
        Me.chkRemovePoints.Text = "Fjern punkter"
        Me.chkRemovePoints.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Teksthøyde"
        '
        'cboNumbers
        '
        Me.cboNumbers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNumbers.FormattingEnabled = True
        Me.cboNumbers.Location = New System.Drawing.Point(89, 157)
        Me.cboNumbers.Name = "cboNumbers"
        Me.cboNumbers.Size = New System.Drawing.Size(208, 21)
        Me.cboNumbers.TabIndex = 14
        '
        'CommandButton2
        '
        Me.CommandButton2.Location = New System.Drawing.Point(384, 158)
        Me.CommandButton2.Name = "CommandButton2"
        Me.CommandButton2.Size = New System.Drawing.Size(24, 20)
        Me.CommandButton2.TabIndex = 13
        Me.CommandButton2.Text = "<"
        Me.CommandButton2.UseVisualStyleBackColor = True
        '
        'TypeParcel
        '
        Me.TypeParcel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeParcel.FormattingEnabled = True
        Me.TypeParcel.Location = New System.Drawing.Point(89, 61)
        Me.TypeParcel.Name = "TypeParcel"
        Me.TypeParcel.Size = New System.Drawing.Size(208, 21)
        Me.TypeParcel.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Type gnr"
        '
        'ComponentEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 206)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboNumbers)
        Me.Controls.Add(Me.CommandButton2)
        Me.Controls.Add(Me.TypeParcel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkRemovePoints)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.CommandButton4)
        Me.Controls.Add(Me.CommandButton5)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ComponentEditor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Redigering av punkter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents CommandButton5 As System.Windows.Forms.Button
    Friend WithEvents CommandButton4 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRemovePoints As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboNumbers As System.Windows.Forms.ComboBox
    Friend WithEvents CommandButton2 As System.Windows.Forms.Button
    Friend WithEvents TypeParcel As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label

End Class
