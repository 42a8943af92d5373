Namespace DaldaTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContourParcelUpdate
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContourParcelUpdate))
        Me.rbtCurArea2 = New System.Windows.Forms.RadioButton
        Me.rbtCurArea1 = New System.Windows.Forms.RadioButton
        Me.txtCurArea2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCurArea1 = New System.Windows.Forms.TextBox
        Me.CommandButton2 = New System.Windows.Forms.Button
        Me.CommandButton4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtAngle = New System.Windows.Forms.TextBox
        Me.CommandButton5 = New System.Windows.Forms.Button
        Me.txtXmlArea = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'rbtCurArea2
        '
        Me.rbtCurArea2.AutoSize = True
        Me.rbtCurArea2.Checked = True
        Me.rbtCurArea2.Location = New System.Drawing.Point(10, 48)
        Me.rbtCurArea2.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27101)
        Me.rbtCurArea2.Size = New System.Drawing.Size(81, 17)
        Me.rbtCurArea2.TabIndex = 61
        Me.rbtCurArea2.TabStop = True
        Me.rbtCurArea2.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27124)
        Me.rbtCurArea2.UseVisualStyleBackColor = True
        '
        'rbtCurArea1
        '
        Me.rbtCurArea1.AutoSize = True
        Me.rbtCurArea1.Location = New System.Drawing.Point(10, 25)
        Me.rbtCurArea1.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27145)
        Me.rbtCurArea1.Size = New System.Drawing.Size(98, 17)
        Me.rbtCurArea1.TabIndex = 60
        Me.rbtCurArea1.TabStop = True
        Me.rbtCurArea1.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27168)
        Me.rbtCurArea1.UseVisualStyleBackColor = True
        '
        'txtCurArea2
        '
        Me.txtCurArea2.Location = New System.Drawing.Point(109, 46)
        Me.txtCurArea2.MaxLength = 20
        Me.txtCurArea2.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27193)
        Me.txtCurArea2.ReadOnly = True
        Me.txtCurArea2.Size = New System.Drawing.Size(151, 20)
        Me.txtCurArea2.TabIndex = 59
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 8)
        Me.Label3.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27216)
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 58
        Me.Label3.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(3980)
        '
        'txtCurArea1
        '
        Me.txtCurArea1.Location = New System.Drawing.Point(109, 24)
        Me.txtCurArea1.MaxLength = 20
        Me.txtCurArea1.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27229)
        Me.txtCurArea1.ReadOnly = True
        Me.txtCurArea1.Size = New System.Drawing.Size(151, 20)
        Me.txtCurArea1.TabIndex = 57
        '
        'CommandButton2
        '
        Me.CommandButton2.Location = New System.Drawing.Point(280, 8)
        Me.CommandButton2.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(367)
        Me.CommandButton2.Size = New System.Drawing.Size(118, 26)
        Me.CommandButton2.TabIndex = 56
        Me.CommandButton2.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27252)
        Me.CommandButton2.UseVisualStyleBackColor = True
        '
        'CommandButton4
        '
        Me.CommandButton4.Location = New System.Drawing.Point(268, 167)
        Me.CommandButton4.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27281)
        Me.CommandButton4.Size = New System.Drawing.Size(130, 26)
        Me.CommandButton4.TabIndex = 62
        Me.CommandButton4.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27310)
        Me.CommandButton4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(280, 65)
        Me.Button3.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(752)
        Me.Button3.Size = New System.Drawing.Size(118, 24)
        Me.Button3.TabIndex = 65
        Me.Button3.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27323)
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font(Global.CyroLia.c.SolutionStream.BatchBuildCommand(27346), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(262, 67)
        Me.Label6.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27387)
        Me.Label6.Size = New System.Drawing.Size(15, 20)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27400)
        '
        'txtAngle
        '
        Me.txtAngle.Location = New System.Drawing.Point(109, 69)
        Me.txtAngle.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(28895)
        Me.txtAngle.Size = New System.Drawing.Size(151, 20)
        Me.txtAngle.TabIndex = 63
        Me.txtAngle.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(1158)
        '
        'CommandButton5
        '
        Me.CommandButton5.Enabled = False
        Me.CommandButton5.Location = New System.Drawing.Point(10, 167)
        Me.CommandButton5.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27437)
        Me.CommandButton5.Size = New System.Drawing.Size(126, 26)
        Me.CommandButton5.TabIndex = 68
        Me.CommandButton5.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27466)
        Me.CommandButton5.UseVisualStyleBackColor = True
        '
        'txtXmlArea
        '
        Me.txtXmlArea.Location = New System.Drawing.Point(12, 110)
        Me.txtXmlArea.MaxLength = 20
        Me.txtXmlArea.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27471)
        Me.txtXmlArea.Size = New System.Drawing.Size(123, 20)
        Me.txtXmlArea.TabIndex = 66
        Me.txtXmlArea.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27492)
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(280, 95)
        Me.Button1.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(700)
        Me.Button1.Size = New System.Drawing.Size(118, 35)
        Me.Button1.TabIndex = 69
        Me.Button1.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27501)
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(280, 42)
        Me.Label2.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27532)
        Me.Label2.Size = New System.Drawing.Size(118, 15)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27545)
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {Global.CyroLia.c.SolutionStream.BatchBuildCommand(28912), Global.CyroLia.c.SolutionStream.BatchBuildCommand(28983), Global.CyroLia.c.SolutionStream.BatchBuildCommand(29080)})
        Me.ComboBox1.Location = New System.Drawing.Point(10, 138)
        Me.ComboBox1.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(29147)
        Me.ComboBox1.Size = New System.Drawing.Size(388, 21)
        Me.ComboBox1.TabIndex = 72
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(139, 92)
        Me.Label4.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27576)
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 73
        Me.Label4.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27589)
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString(Global.CyroLia.c.SolutionStream.BatchBuildCommand(27628)))
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(142, 110)
        Me.TextBox1.MaxLength = 20
        Me.TextBox1.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27657)
        Me.TextBox1.Size = New System.Drawing.Size(118, 20)
        Me.TextBox1.TabIndex = 74
        Me.TextBox1.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(5885)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(29, 71)
        Me.Label5.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27679)
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 75
        Me.Label5.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(29166)
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(12, 91)
        Me.CheckBox1.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27739)
        Me.CheckBox1.Size = New System.Drawing.Size(120, 17)
        Me.CheckBox1.TabIndex = 76
        Me.CheckBox1.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27758)
        Me.ToolTip1.SetToolTip(Me.CheckBox1, resources.GetString(Global.CyroLia.c.SolutionStream.BatchBuildCommand(27789)))
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 32000
        Me.ToolTip1.InitialDelay = 250
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(142, 167)
        Me.Button2.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(728)
        Me.Button2.Size = New System.Drawing.Size(120, 26)
        Me.Button2.TabIndex = 77
        Me.Button2.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(27824)
        Me.Button2.UseVisualStyleBackColor = True
        '
        'frmContourParcelUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 202)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CommandButton5)
        Me.Controls.Add(Me.txtXmlArea)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtAngle)
        Me.Controls.Add(Me.CommandButton4)
        Me.Controls.Add(Me.rbtCurArea2)
        Me.Controls.Add(Me.rbtCurArea1)
        Me.Controls.Add(Me.txtCurArea2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCurArea1)
        Me.Controls.Add(Me.CommandButton2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = Global.CyroLia.c.SolutionStream.BatchBuildCommand(29175)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Global.CyroLia.c.SolutionStream.BatchBuildCommand(29220)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbtCurArea2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCurArea1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtCurArea2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCurArea1 As System.Windows.Forms.TextBox
    Friend WithEvents CommandButton2 As System.Windows.Forms.Button
    Friend WithEvents CommandButton4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAngle As System.Windows.Forms.TextBox
    Friend WithEvents CommandButton5 As System.Windows.Forms.Button
    Friend WithEvents txtXmlArea As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
End Namespace
