<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConnectionDesigner
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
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
        Me.Label1.Location = New System.Drawing.Point(8, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Diseño cliente rojo"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(104, 124)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(288, 21)
        Me.ComboBox1.TabIndex = 3
        '
        'CommandButton5
        '
        Me.CommandButton5.Location = New System.Drawing.Point(104, 53)
        Me.CommandButton5.Name = "CommandButton5"
        Me.CommandButton5.Size = New System.Drawing.Size(32, 32)
        Me.CommandButton5.TabIndex = 5
        Me.CommandButton5.Text = "Seleccionar"
        Me.CommandButton5.UseVisualStyleBackColor = True
        '
        'CommandButton4
        '
        Me.CommandButton4.Location = New System.Drawing.Point(32, 53)
        Me.CommandButton4.Name = "CommandButton4"
        Me.CommandButton4.Size = New System.Drawing.Size(32, 32)
        Me.CommandButton4.TabIndex = 20
        Me.CommandButton4.Text = "Cancelar"
        Me.CommandButton4.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(48, 16)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox1.TabIndex = 21
        Me.CheckBox1.Text = "Rutas todas"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'chkRemovePoints
        '
        Me.chkRemovePoints.AutoSize = True
        Me.chkRemovePoints.Location = New System.Drawing.Point(160, 16)
        Me.chkRemovePoints.Name = "chkRemovePoints"
        Me.chkRemovePoints.Size = New System.Drawing.Size(92, 17)
        Me.chkRemovePoints.TabIndex = 22
        Me.chkRemovePoints.Text = "Borrar Puntos"
        Me.chkRemovePoints.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Parcela actual"
        '
        'cboNumbers
        '
        Me.cboNumbers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNumbers.FormattingEnabled = True
        Me.cboNumbers.Location = New System.Drawing.Point(104, 85)
        Me.cboNumbers.Name = "cboNumbers"
        Me.cboNumbers.Size = New System.Drawing.Size(96, 21)
        Me.cboNumbers.TabIndex = 24
        '
        'CommandButton2
        '
        Me.CommandButton2.Location = New System.Drawing.Point(8, 53)
        Me.CommandButton2.Name = "CommandButton2"
        Me.CommandButton2.Size = New System.Drawing.Size(32, 32)
        Me.CommandButton2.TabIndex = 25
        Me.CommandButton2.Text = "Aceptar"
        Me.CommandButton2.UseVisualStyleBackColor = True
        '
        'TypeParcel
        '
        Me.TypeParcel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeParcel.FormattingEnabled = True
        Me.TypeParcel.Location = New System.Drawing.Point(104, 160)
        Me.TypeParcel.Name = "TypeParcel"
        Me.TypeParcel.Size = New System.Drawing.Size(121, 21)
        Me.TypeParcel.TabIndex = 26
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 167)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Tipo de servicio"
        '
        'ConnectionDesigner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(402, 220)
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
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConnectionDesigner"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Diseño de ramal"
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
