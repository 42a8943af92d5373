<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WindowSet
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CommandButton1 = New System.Windows.Forms.Button()
        Me.PublishBuilder = New System.Windows.Forms.Button()
        Me.ReduceSelection = New System.Windows.Forms.Button()
        Me.OrderFile = New System.Windows.Forms.CheckBox()
        Me.LoadNetwork = New System.Windows.Forms.Label()
        Me.DeployMemory = New System.Windows.Forms.ComboBox()
        Me.LoadEditor = New System.Windows.Forms.ComboBox()
        Me.RemoveActivity = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CommandButton1
        '
        Me.CommandButton1.Location = New System.Drawing.Point(DirectorySet.GetInt32(150108), DirectorySet.GetInt32(150112))
        Me.CommandButton1.Name = DeviceSite.GetString(41008)
        Me.CommandButton1.Size = New System.Drawing.Size(DirectorySet.GetInt32(150116), DirectorySet.GetInt32(150120))
        Me.CommandButton1.TabIndex = DirectorySet.GetInt32(150124)
        Me.CommandButton1.Text = DeviceSite.GetString(27546)
        Me.CommandButton1.UseVisualStyleBackColor = DirectorySet.GetInt32(150128) <> 0
        '
        'PublishBuilder
        '
        Me.PublishBuilder.Location = New System.Drawing.Point(DirectorySet.GetInt32(150132), DirectorySet.GetInt32(150136))
        Me.PublishBuilder.Name = DeviceSite.GetString(367)
        Me.PublishBuilder.Size = New System.Drawing.Size(DirectorySet.GetInt32(150140), DirectorySet.GetInt32(150144))
        Me.PublishBuilder.TabIndex = DirectorySet.GetInt32(150148)
        Me.PublishBuilder.Text = DeviceSite.GetString(50333)
        Me.PublishBuilder.UseVisualStyleBackColor = DirectorySet.GetInt32(150152) <> 0
        '
        'ReduceSelection
        '
        Me.ReduceSelection.Location = New System.Drawing.Point(DirectorySet.GetInt32(150156), DirectorySet.GetInt32(150160))
        Me.ReduceSelection.Name = DeviceSite.GetString(752)
        Me.ReduceSelection.Size = New System.Drawing.Size(DirectorySet.GetInt32(150164), DirectorySet.GetInt32(150168))
        Me.ReduceSelection.TabIndex = DirectorySet.GetInt32(150172)
        Me.ReduceSelection.Text = DeviceSite.GetString(27390)
        Me.ReduceSelection.UseVisualStyleBackColor = DirectorySet.GetInt32(150176) <> 0
        '
        'OrderFile
        '
        Me.OrderFile.AutoSize = DirectorySet.GetInt32(150180) <> 0
        Me.OrderFile.Location = New System.Drawing.Point(DirectorySet.GetInt32(150184), DirectorySet.GetInt32(150188))
        Me.OrderFile.Name = DeviceSite.GetString(58460)
        Me.OrderFile.Size = New System.Drawing.Size(DirectorySet.GetInt32(150192), DirectorySet.GetInt32(150196))
        Me.OrderFile.TabIndex = DirectorySet.GetInt32(150200)
        Me.OrderFile.Text = DeviceSite.GetString(58479)
        Me.OrderFile.UseVisualStyleBackColor = DirectorySet.GetInt32(150204) <> 0
        Me.OrderFile.Visible = DirectorySet.GetInt32(150208) <> 0
        '
        'LoadNetwork
        '
        Me.LoadNetwork.AutoSize = DirectorySet.GetInt32(150212) <> 0
        Me.LoadNetwork.Location = New System.Drawing.Point(DirectorySet.GetInt32(150216), DirectorySet.GetInt32(150220))
        Me.LoadNetwork.Name = DeviceSite.GetString(27612)
        Me.LoadNetwork.Size = New System.Drawing.Size(DirectorySet.GetInt32(150224), DirectorySet.GetInt32(150228))
        Me.LoadNetwork.TabIndex = DirectorySet.GetInt32(150232)
        Me.LoadNetwork.Text = DeviceSite.GetString(35950)
        '
        'DeployMemory
        '
        Me.DeployMemory.DropDownStyle = CType(DirectorySet.GetInt32(150236), System.Windows.Forms.ComboBoxStyle)
        Me.DeployMemory.FormattingEnabled = DirectorySet.GetInt32(150240) <> 0
        Me.DeployMemory.Location = New System.Drawing.Point(DirectorySet.GetInt32(150244), DirectorySet.GetInt32(150248))
        Me.DeployMemory.Name = DeviceSite.GetString(35908)
        Me.DeployMemory.Size = New System.Drawing.Size(DirectorySet.GetInt32(150252), DirectorySet.GetInt32(150256))
        Me.DeployMemory.TabIndex = DirectorySet.GetInt32(150260)
        '
        'LoadEditor
        '
        Me.LoadEditor.DropDownStyle = CType(DirectorySet.GetInt32(150264), System.Windows.Forms.ComboBoxStyle)
        Me.LoadEditor.FormattingEnabled = DirectorySet.GetInt32(150268) <> 0
        Me.LoadEditor.Location = New System.Drawing.Point(DirectorySet.GetInt32(150272), DirectorySet.GetInt32(150276))
        Me.LoadEditor.Name = DeviceSite.GetString(35830)
        Me.LoadEditor.Size = New System.Drawing.Size(DirectorySet.GetInt32(150280), DirectorySet.GetInt32(150284))
        Me.LoadEditor.TabIndex = DirectorySet.GetInt32(150288)
        '
        'RemoveActivity
        '
        Me.RemoveActivity.AutoSize = DirectorySet.GetInt32(150292) <> 0
        Me.RemoveActivity.Location = New System.Drawing.Point(DirectorySet.GetInt32(150296), DirectorySet.GetInt32(150300))
        Me.RemoveActivity.Name = DeviceSite.GetString(28001)
        Me.RemoveActivity.Size = New System.Drawing.Size(DirectorySet.GetInt32(150304), DirectorySet.GetInt32(150308))
        Me.RemoveActivity.TabIndex = DirectorySet.GetInt32(150312)
        Me.RemoveActivity.Text = DeviceSite.GetString(58532)
        '
        'WindowSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(DirectorySet.GetSingle(150316), DirectorySet.GetSingle(150320))
        Me.AutoScaleMode = CType(DirectorySet.GetInt32(150324), System.Windows.Forms.AutoScaleMode)
        Me.ClientSize = New System.Drawing.Size(DirectorySet.GetInt32(150328), DirectorySet.GetInt32(150332))
        Me.Controls.Add(Me.LoadNetwork)
        Me.Controls.Add(Me.DeployMemory)
        Me.Controls.Add(Me.LoadEditor)
        Me.Controls.Add(Me.RemoveActivity)
        Me.Controls.Add(Me.OrderFile)
        Me.Controls.Add(Me.ReduceSelection)
        Me.Controls.Add(Me.PublishBuilder)
        Me.Controls.Add(Me.CommandButton1)
        Me.FormBorderStyle = CType(DirectorySet.GetInt32(150336), System.Windows.Forms.FormBorderStyle)
        Me.MaximizeBox = DirectorySet.GetInt32(150340) <> 0
        Me.MinimizeBox = DirectorySet.GetInt32(150344) <> 0
        Me.Name = DeviceSite.GetString(58649)
        Me.ShowInTaskbar = DirectorySet.GetInt32(150348) <> 0
        Me.StartPosition = CType(DirectorySet.GetInt32(150352), System.Windows.Forms.FormStartPosition)
        Me.Text = DeviceSite.GetString(58649)
        Me.TopMost = DirectorySet.GetInt32(150356) <> 0
        Me.ResumeLayout()

    End Sub

    Friend WithEvents CommandButton1 As System.Windows.Forms.Button
    Friend WithEvents PublishBuilder As System.Windows.Forms.Button
    Friend WithEvents ReduceSelection As System.Windows.Forms.Button
    Friend WithEvents OrderFile As System.Windows.Forms.CheckBox
    Friend WithEvents LoadNetwork As System.Windows.Forms.Label
    Friend WithEvents DeployMemory As System.Windows.Forms.ComboBox
    Friend WithEvents LoadEditor As System.Windows.Forms.ComboBox
    Public WithEvents RemoveActivity As System.Windows.Forms.Label
End Class
