<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WindowLayout
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.CommandButton5 = New System.Windows.Forms.Button
        Me.CommandButton4 = New System.Windows.Forms.Button
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.chkRemovePoints = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboNumbers = New System.Windows.Forms.ComboBox
        Me.CommandButton2 = New System.Windows.Forms.Button
        Me.TypeParcel = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4589, 4588)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 43)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Parcel"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(4588, 4615)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(366, 21)
        Me.ComboBox1.TabIndex = 1
        '
        'CommandButton5
        '
        Me.CommandButton5.Location = New System.Drawing.Point(4954, 4575)
        Me.CommandButton5.Name = "CommandButton5"
        Me.CommandButton5.Size = New System.Drawing.Size(84, 53)
        Me.CommandButton5.TabIndex = 3
        Me.CommandButton5.Text = "OK"
        Me.CommandButton5.UseVisualStyleBackColor = True
        '
        'CommandButton4
        '
        Me.CommandButton4.Location = New System.Drawing.Point(5082, 4548)
        Me.CommandButton4.Name = "CommandButton4"
        Me.CommandButton4.Size = New System.Drawing.Size(90, 36)
        Me.CommandButton4.TabIndex = 2
        Me.CommandButton4.Text = "Container set :"
        Me.CommandButton4.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(4603, 4528)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(93, 29)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "Copy tables"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'chkRemovePoints
        '
        Me.chkRemovePoints.AutoSize = True
        Me.chkRemovePoints.Location = New System.Drawing.Point(4603, 4504)
        Me.chkRemovePoints.Name = "chkRemovePoints"
        Me.chkRemovePoints.Size = New System.Drawing.Size(118, 24)
        Me.chkRemovePoints.TabIndex = 5
        Me.chkRemovePoints.Text = "Remove points"
        Me.chkRemovePoints.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4598, 4479)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 15)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "................."
        '
        'cboNumbers
        '
        Me.cboNumbers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNumbers.FormattingEnabled = True
        Me.cboNumbers.Location = New System.Drawing.Point(4588, 4456)
        Me.cboNumbers.Name = "cboNumbers"
        Me.cboNumbers.Size = New System.Drawing.Size(366, 21)
        Me.cboNumbers.TabIndex = 0
        '
        'CommandButton2
        '
        Me.CommandButton2.Location = New System.Drawing.Point(4954, 4416)
        Me.CommandButton2.Name = "CommandButton2"
        Me.CommandButton2.Size = New System.Drawing.Size(84, 51)
        Me.CommandButton2.TabIndex = 1
        Me.CommandButton2.Text = "OK"
        Me.CommandButton2.UseVisualStyleBackColor = True
        '
        'TypeParcel
        '
        Me.TypeParcel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeParcel.FormattingEnabled = True
        Me.TypeParcel.Location = New System.Drawing.Point(4588, 4400)
        Me.TypeParcel.Name = "TypeParcel"
        Me.TypeParcel.Size = New System.Drawing.Size(366, 21)
        Me.TypeParcel.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4606, 4375)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "................."
        '
        'frmParcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(40, 44)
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
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmParcel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Native"
        Me.TopMost = True
        Me.ResumeLayout()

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
