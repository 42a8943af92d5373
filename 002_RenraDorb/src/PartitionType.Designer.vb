<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PartitionType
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
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CommandButton2 As System.Windows.Forms.Button
    Friend WithEvents CommandButton1 As System.Windows.Forms.Button
    Friend WithEvents TypeParcel As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents cboNumbers As System.Windows.Forms.ComboBox
    Friend WithEvents chkSearch As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.CommandButton2 = New System.Windows.Forms.Button()
        Me.CommandButton1 = New System.Windows.Forms.Button()
        Me.TypeParcel = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboNumbers = New System.Windows.Forms.ComboBox()
        Me.chkSearch = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(DirectorySet.NavigateReference(151556), DirectorySet.NavigateReference(151560))
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(DirectorySet.NavigateReference(151564), DirectorySet.NavigateReference(151568))
        Me.Button3.TabIndex = DirectorySet.NavigateReference(151572)
        Me.Button3.Text = DeviceSite.NavigateReference(27390)
        Me.Button3.UseVisualStyleBackColor = DirectorySet.NavigateReference(151576) <> 0
        '
        'CommandButton2
        '
        Me.CommandButton2.Location = New System.Drawing.Point(DirectorySet.NavigateReference(151580), DirectorySet.NavigateReference(151584))
        Me.CommandButton2.Name = "CommandButton2"
        Me.CommandButton2.Size = New System.Drawing.Size(DirectorySet.NavigateReference(151588), DirectorySet.NavigateReference(151592))
        Me.CommandButton2.TabIndex = DirectorySet.NavigateReference(151596)
        Me.CommandButton2.Text = DeviceSite.NavigateReference(50333)
        Me.CommandButton2.UseVisualStyleBackColor = DirectorySet.NavigateReference(151600) <> 0
        '
        'CommandButton1
        '
        Me.CommandButton1.Location = New System.Drawing.Point(DirectorySet.NavigateReference(151604), DirectorySet.NavigateReference(151608))
        Me.CommandButton1.Name = "CommandButton1"
        Me.CommandButton1.Size = New System.Drawing.Size(DirectorySet.NavigateReference(151612), DirectorySet.NavigateReference(151616))
        Me.CommandButton1.TabIndex = DirectorySet.NavigateReference(151620)
        Me.CommandButton1.Text = DeviceSite.NavigateReference(27546)
        Me.CommandButton1.UseVisualStyleBackColor = DirectorySet.NavigateReference(151624) <> 0
        '
        'TypeParcel
        '
        Me.TypeParcel.DropDownStyle = CType(DirectorySet.NavigateReference(151628), System.Windows.Forms.ComboBoxStyle)
        Me.TypeParcel.FormattingEnabled = DirectorySet.NavigateReference(151632) <> 0
        Me.TypeParcel.Location = New System.Drawing.Point(DirectorySet.NavigateReference(151636), DirectorySet.NavigateReference(151640))
        Me.TypeParcel.Name = "TypeParcel"
        Me.TypeParcel.Size = New System.Drawing.Size(DirectorySet.NavigateReference(151644), DirectorySet.NavigateReference(151648))
        Me.TypeParcel.TabIndex = DirectorySet.NavigateReference(151652)
        '
        'Label1
        '
        Me.Label1.AutoSize = DirectorySet.NavigateReference(151656) <> 0
        Me.Label1.Location = New System.Drawing.Point(DirectorySet.NavigateReference(151660), DirectorySet.NavigateReference(151664))
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(DirectorySet.NavigateReference(151668), DirectorySet.NavigateReference(151672))
        Me.Label1.TabIndex = DirectorySet.NavigateReference(151676)
        Me.Label1.Text = DeviceSite.NavigateReference(58532)
        '
        'Label2
        '
        Me.Label2.AutoSize = DirectorySet.NavigateReference(151680) <> 0
        Me.Label2.Location = New System.Drawing.Point(DirectorySet.NavigateReference(151684), DirectorySet.NavigateReference(151688))
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(DirectorySet.NavigateReference(151692), DirectorySet.NavigateReference(151696))
        Me.Label2.TabIndex = DirectorySet.NavigateReference(151700)
        Me.Label2.Text = DeviceSite.NavigateReference(35950)
        '
        'cboNumbers
        '
        Me.cboNumbers.DropDownStyle = CType(DirectorySet.NavigateReference(151704), System.Windows.Forms.ComboBoxStyle)
        Me.cboNumbers.FormattingEnabled = DirectorySet.NavigateReference(151708) <> 0
        Me.cboNumbers.Location = New System.Drawing.Point(DirectorySet.NavigateReference(151712), DirectorySet.NavigateReference(151716))
        Me.cboNumbers.Name = "cboNumbers"
        Me.cboNumbers.Size = New System.Drawing.Size(DirectorySet.NavigateReference(151720), DirectorySet.NavigateReference(151724))
        Me.cboNumbers.TabIndex = DirectorySet.NavigateReference(151728)
        '
        'chkSearch
        '
        Me.chkSearch.AutoSize = DirectorySet.NavigateReference(151732) <> 0
        Me.chkSearch.Location = New System.Drawing.Point(DirectorySet.NavigateReference(151736), DirectorySet.NavigateReference(151740))
        Me.chkSearch.Name = "chkSearch"
        Me.chkSearch.Size = New System.Drawing.Size(DirectorySet.NavigateReference(151744), DirectorySet.NavigateReference(151748))
        Me.chkSearch.TabIndex = DirectorySet.NavigateReference(151752)
        Me.chkSearch.Text = DeviceSite.NavigateReference(58829)
        Me.chkSearch.UseVisualStyleBackColor = DirectorySet.NavigateReference(151756) <> 0
        '
        'PartitionType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(DirectorySet.zu(151760), DirectorySet.zu(151764))
        Me.AutoScaleMode = CType(DirectorySet.NavigateReference(151768), System.Windows.Forms.AutoScaleMode)
        Me.ClientSize = New System.Drawing.Size(DirectorySet.NavigateReference(151772), DirectorySet.NavigateReference(151776))
        Me.Controls.Add(Me.chkSearch)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboNumbers)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.CommandButton2)
        Me.Controls.Add(Me.CommandButton1)
        Me.Controls.Add(Me.TypeParcel)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = CType(DirectorySet.NavigateReference(151780), System.Windows.Forms.FormBorderStyle)
        Me.MaximizeBox = DirectorySet.NavigateReference(151784) <> 0
        Me.MinimizeBox = DirectorySet.NavigateReference(151788) <> 0
        Me.Name = "PartitionType"
        Me.ShowInTaskbar = DirectorySet.NavigateReference(151792) <> 0
        Me.StartPosition = CType(DirectorySet.NavigateReference(151796), System.Windows.Forms.FormStartPosition)
        Me.Text = DeviceSite.NavigateReference(58903)
        Me.TopMost = DirectorySet.NavigateReference(151800) <> 0
        Me.ResumeLayout()

    End Sub
End Class
