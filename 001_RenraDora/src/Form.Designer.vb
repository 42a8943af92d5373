<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (Me.components Is Nothing) Then
                    Me.components.Dispose()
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
        Me.txtXmlArea = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CommandButton2 = New System.Windows.Forms.Button()
        Me.CommandButton4 = New System.Windows.Forms.Button()
        Me.CommandButton5 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCurArea1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSearchedArea = New System.Windows.Forms.TextBox()
        Me.txtCurArea2 = New System.Windows.Forms.TextBox()
        Me.rbtCurArea1 = New System.Windows.Forms.RadioButton()
        Me.rbtCurArea2 = New System.Windows.Forms.RadioButton()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAngle = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtXmlArea
        '
        Me.txtXmlArea.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107444), DriveQueue.ReduceProject(107448))
        Me.txtXmlArea.MaxLength = DriveQueue.ReduceProject(107452)
        Me.txtXmlArea.Name = OutlineProvider.ReduceProject(27358)
        Me.txtXmlArea.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107456), DriveQueue.ReduceProject(107460))
        Me.txtXmlArea.TabIndex = DriveQueue.ReduceProject(107464)
        Me.txtXmlArea.Text = OutlineProvider.ReduceProject(29136)
        '
        'Label1
        '
        Me.Label1.AutoSize = DriveQueue.ReduceProject(107468) <> 0
        Me.Label1.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107472), DriveQueue.ReduceProject(107476))
        Me.Label1.Name = OutlineProvider.ReduceProject(27808)
        Me.Label1.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107480), DriveQueue.ReduceProject(107484))
        Me.Label1.TabIndex = DriveQueue.ReduceProject(107488)
        Me.Label1.Text = OutlineProvider.ReduceProject(29149)
        '
        'CommandButton2
        '
        Me.CommandButton2.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107492), DriveQueue.ReduceProject(107496))
        Me.CommandButton2.Name = OutlineProvider.ReduceProject(5064)
        Me.CommandButton2.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107500), DriveQueue.ReduceProject(107504))
        Me.CommandButton2.TabIndex = DriveQueue.ReduceProject(107508)
        Me.CommandButton2.Text = OutlineProvider.ReduceProject(27139)
        Me.CommandButton2.UseVisualStyleBackColor = DriveQueue.ReduceProject(107512) <> 0
        '
        'CommandButton4
        '
        Me.CommandButton4.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107516), DriveQueue.ReduceProject(107520))
        Me.CommandButton4.Name = OutlineProvider.ReduceProject(27168)
        Me.CommandButton4.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107524), DriveQueue.ReduceProject(107528))
        Me.CommandButton4.TabIndex = DriveQueue.ReduceProject(107532)
        Me.CommandButton4.Text = OutlineProvider.ReduceProject(27197)
        Me.CommandButton4.UseVisualStyleBackColor = DriveQueue.ReduceProject(107536) <> 0
        '
        'CommandButton5
        '
        Me.CommandButton5.Enabled = DriveQueue.ReduceProject(107540) <> 0
        Me.CommandButton5.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107544), DriveQueue.ReduceProject(107548))
        Me.CommandButton5.Name = OutlineProvider.ReduceProject(27324)
        Me.CommandButton5.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107552), DriveQueue.ReduceProject(107556))
        Me.CommandButton5.TabIndex = DriveQueue.ReduceProject(107560)
        Me.CommandButton5.Text = OutlineProvider.ReduceProject(27353)
        Me.CommandButton5.UseVisualStyleBackColor = DriveQueue.ReduceProject(107564) <> 0
        '
        'Button1
        '
        Me.Button1.Enabled = DriveQueue.ReduceProject(107568) <> 0
        Me.Button1.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107572), DriveQueue.ReduceProject(107576))
        Me.Button1.Name = OutlineProvider.ReduceProject(2206)
        Me.Button1.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107580), DriveQueue.ReduceProject(107584))
        Me.Button1.TabIndex = DriveQueue.ReduceProject(107588)
        Me.Button1.Text = OutlineProvider.ReduceProject(29188)
        Me.Button1.UseVisualStyleBackColor = DriveQueue.ReduceProject(107592) <> 0
        '
        'Label2
        '
        Me.Label2.BorderStyle = CType(DriveQueue.ReduceProject(107596), System.Windows.Forms.BorderStyle)
        Me.Label2.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107600), DriveQueue.ReduceProject(107604))
        Me.Label2.Name = OutlineProvider.ReduceProject(27419)
        Me.Label2.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107608), DriveQueue.ReduceProject(107612))
        Me.Label2.TabIndex = DriveQueue.ReduceProject(107616)
        Me.Label2.Text = OutlineProvider.ReduceProject(27432)
        '
        'Label3
        '
        Me.Label3.AutoSize = DriveQueue.ReduceProject(107620) <> 0
        Me.Label3.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107624), DriveQueue.ReduceProject(107628))
        Me.Label3.Name = OutlineProvider.ReduceProject(27103)
        Me.Label3.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107632), DriveQueue.ReduceProject(107636))
        Me.Label3.TabIndex = DriveQueue.ReduceProject(107640)
        Me.Label3.Text = OutlineProvider.ReduceProject(8611)
        '
        'txtCurArea1
        '
        Me.txtCurArea1.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107644), DriveQueue.ReduceProject(107648))
        Me.txtCurArea1.MaxLength = DriveQueue.ReduceProject(107652)
        Me.txtCurArea1.Name = OutlineProvider.ReduceProject(27116)
        Me.txtCurArea1.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107656), DriveQueue.ReduceProject(107660))
        Me.txtCurArea1.TabIndex = DriveQueue.ReduceProject(107664)
        '
        'Label4
        '
        Me.Label4.AutoSize = DriveQueue.ReduceProject(107668) <> 0
        Me.Label4.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107672), DriveQueue.ReduceProject(107676))
        Me.Label4.Name = OutlineProvider.ReduceProject(27463)
        Me.Label4.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107680), DriveQueue.ReduceProject(107684))
        Me.Label4.TabIndex = DriveQueue.ReduceProject(107688)
        Me.Label4.Text = OutlineProvider.ReduceProject(29261)
        '
        'txtSearchedArea
        '
        Me.txtSearchedArea.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107692), DriveQueue.ReduceProject(107696))
        Me.txtSearchedArea.MaxLength = DriveQueue.ReduceProject(107700)
        Me.txtSearchedArea.Name = OutlineProvider.ReduceProject(29300)
        Me.txtSearchedArea.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107704), DriveQueue.ReduceProject(107708))
        Me.txtSearchedArea.TabIndex = DriveQueue.ReduceProject(107712)
        '
        'txtCurArea2
        '
        Me.txtCurArea2.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107716), DriveQueue.ReduceProject(107720))
        Me.txtCurArea2.MaxLength = DriveQueue.ReduceProject(107724)
        Me.txtCurArea2.Name = OutlineProvider.ReduceProject(27080)
        Me.txtCurArea2.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107728), DriveQueue.ReduceProject(107732))
        Me.txtCurArea2.TabIndex = DriveQueue.ReduceProject(107736)
        '
        'rbtCurArea1
        '
        Me.rbtCurArea1.AutoSize = DriveQueue.ReduceProject(107740) <> 0
        Me.rbtCurArea1.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107744), DriveQueue.ReduceProject(107748))
        Me.rbtCurArea1.Name = OutlineProvider.ReduceProject(27032)
        Me.rbtCurArea1.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107752), DriveQueue.ReduceProject(107756))
        Me.rbtCurArea1.TabIndex = DriveQueue.ReduceProject(107760)
        Me.rbtCurArea1.TabStop = DriveQueue.ReduceProject(107764) <> 0
        Me.rbtCurArea1.Text = OutlineProvider.ReduceProject(27055)
        Me.rbtCurArea1.UseVisualStyleBackColor = DriveQueue.ReduceProject(107768) <> 0
        '
        'rbtCurArea2
        '
        Me.rbtCurArea2.AutoSize = DriveQueue.ReduceProject(107772) <> 0
        Me.rbtCurArea2.Checked = DriveQueue.ReduceProject(107776) <> 0
        Me.rbtCurArea2.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107780), DriveQueue.ReduceProject(107784))
        Me.rbtCurArea2.Name = OutlineProvider.ReduceProject(26988)
        Me.rbtCurArea2.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107788), DriveQueue.ReduceProject(107792))
        Me.rbtCurArea2.TabIndex = DriveQueue.ReduceProject(107796)
        Me.rbtCurArea2.TabStop = DriveQueue.ReduceProject(107800) <> 0
        Me.rbtCurArea2.Text = OutlineProvider.ReduceProject(27011)
        Me.rbtCurArea2.UseVisualStyleBackColor = DriveQueue.ReduceProject(107804) <> 0
        '
        'Button2
        '
        Me.Button2.Enabled = DriveQueue.ReduceProject(107808) <> 0
        Me.Button2.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107812), DriveQueue.ReduceProject(107816))
        Me.Button2.Name = OutlineProvider.ReduceProject(729)
        Me.Button2.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107820), DriveQueue.ReduceProject(107824))
        Me.Button2.TabIndex = DriveQueue.ReduceProject(107828)
        Me.Button2.Text = OutlineProvider.ReduceProject(29331)
        Me.Button2.UseVisualStyleBackColor = DriveQueue.ReduceProject(107832) <> 0
        '
        'Label5
        '
        Me.Label5.BorderStyle = CType(DriveQueue.ReduceProject(107836), System.Windows.Forms.BorderStyle)
        Me.Label5.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107840), DriveQueue.ReduceProject(107844))
        Me.Label5.Name = OutlineProvider.ReduceProject(27566)
        Me.Label5.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107848), DriveQueue.ReduceProject(107852))
        Me.Label5.TabIndex = DriveQueue.ReduceProject(107856)
        Me.Label5.TextAlign = CType(DriveQueue.ReduceProject(107860), System.Drawing.ContentAlignment)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtAngle)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Enabled = DriveQueue.ReduceProject(107864) <> 0
        Me.Panel1.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107868), DriveQueue.ReduceProject(107872))
        Me.Panel1.Name = OutlineProvider.ReduceProject(29404)
        Me.Panel1.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107876), DriveQueue.ReduceProject(107880))
        Me.Panel1.TabIndex = DriveQueue.ReduceProject(107884)
        '
        'Button3
        '
        Me.Button3.Enabled = DriveQueue.ReduceProject(107888) <> 0
        Me.Button3.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107892), DriveQueue.ReduceProject(107896))
        Me.Button3.Name = OutlineProvider.ReduceProject(5419)
        Me.Button3.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107900), DriveQueue.ReduceProject(107904))
        Me.Button3.TabIndex = DriveQueue.ReduceProject(107908)
        Me.Button3.Text = OutlineProvider.ReduceProject(27210)
        Me.Button3.UseVisualStyleBackColor = DriveQueue.ReduceProject(107912) <> 0
        '
        'Label6
        '
        Me.Label6.AutoSize = DriveQueue.ReduceProject(107916) <> 0
        Me.Label6.Font = New System.Drawing.Font(OutlineProvider.ReduceProject(27233), DriveQueue.zz(107920), CType(DriveQueue.ReduceProject(107924), System.Drawing.FontStyle), CType(DriveQueue.ReduceProject(107928), System.Drawing.GraphicsUnit), CType(DriveQueue.ReduceProject(107932), Byte))
        Me.Label6.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107936), DriveQueue.ReduceProject(107940))
        Me.Label6.Name = OutlineProvider.ReduceProject(27274)
        Me.Label6.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107944), DriveQueue.ReduceProject(107948))
        Me.Label6.TabIndex = DriveQueue.ReduceProject(107952)
        Me.Label6.Text = OutlineProvider.ReduceProject(27287)
        '
        'txtAngle
        '
        Me.txtAngle.Enabled = DriveQueue.ReduceProject(107956) <> 0
        Me.txtAngle.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107960), DriveQueue.ReduceProject(107964))
        Me.txtAngle.Name = OutlineProvider.ReduceProject(28782)
        Me.txtAngle.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107968), DriveQueue.ReduceProject(107972))
        Me.txtAngle.TabIndex = DriveQueue.ReduceProject(107976)
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = DriveQueue.ReduceProject(107980) <> 0
        Me.CheckBox1.Location = New System.Drawing.Point(DriveQueue.ReduceProject(107984), DriveQueue.ReduceProject(107988))
        Me.CheckBox1.Name = OutlineProvider.ReduceProject(27626)
        Me.CheckBox1.Size = New System.Drawing.Size(DriveQueue.ReduceProject(107992), DriveQueue.ReduceProject(107996))
        Me.CheckBox1.TabIndex = DriveQueue.ReduceProject(108000)
        Me.CheckBox1.Text = OutlineProvider.ReduceProject(27210)
        Me.CheckBox1.UseVisualStyleBackColor = DriveQueue.ReduceProject(108004) <> 0
        '
        'Button4
        '
        Me.Button4.Enabled = DriveQueue.ReduceProject(108008) <> 0
        Me.Button4.Location = New System.Drawing.Point(DriveQueue.ReduceProject(108012), DriveQueue.ReduceProject(108016))
        Me.Button4.Name = OutlineProvider.ReduceProject(2234)
        Me.Button4.Size = New System.Drawing.Size(DriveQueue.ReduceProject(108020), DriveQueue.ReduceProject(108024))
        Me.Button4.TabIndex = DriveQueue.ReduceProject(108028)
        Me.Button4.Text = OutlineProvider.ReduceProject(27711)
        Me.Button4.UseVisualStyleBackColor = DriveQueue.ReduceProject(108032) <> 0
        '
        'Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(DriveQueue.zz(108036), DriveQueue.zz(108040))
        Me.AutoScaleMode = CType(DriveQueue.ReduceProject(108044), System.Windows.Forms.AutoScaleMode)
        Me.ClientSize = New System.Drawing.Size(DriveQueue.ReduceProject(108048), DriveQueue.ReduceProject(108052))
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.rbtCurArea2)
        Me.Controls.Add(Me.rbtCurArea1)
        Me.Controls.Add(Me.txtCurArea2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSearchedArea)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCurArea1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CommandButton2)
        Me.Controls.Add(Me.CommandButton5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtXmlArea)
        Me.Controls.Add(Me.CommandButton4)
        Me.FormBorderStyle = CType(DriveQueue.ReduceProject(108056), System.Windows.Forms.FormBorderStyle)
        Me.MaximizeBox = DriveQueue.ReduceProject(108060) <> 0
        Me.MinimizeBox = DriveQueue.ReduceProject(108064) <> 0
        Me.Name = OutlineProvider.ReduceProject(29417)
        Me.ShowInTaskbar = DriveQueue.ReduceProject(108068) <> 0
        Me.StartPosition = CType(DriveQueue.ReduceProject(108072), System.Windows.Forms.FormStartPosition)
        Me.Text = OutlineProvider.ReduceProject(29470)
        Me.Panel1.ResumeLayout(DriveQueue.ReduceProject(108076) <> 0)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(DriveQueue.ReduceProject(108080) <> 0)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtXmlArea As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CommandButton2 As System.Windows.Forms.Button
    Friend WithEvents CommandButton4 As System.Windows.Forms.Button
    Friend WithEvents CommandButton5 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCurArea1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSearchedArea As System.Windows.Forms.TextBox
    Friend WithEvents txtCurArea2 As System.Windows.Forms.TextBox
    Friend WithEvents rbtCurArea1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCurArea2 As System.Windows.Forms.RadioButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAngle As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button

End Class
