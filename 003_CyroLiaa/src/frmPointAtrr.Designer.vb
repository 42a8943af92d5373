<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPointAtrr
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPatrS = New System.Windows.Forms.TextBox()
        Me.CboPatrZakr = New System.Windows.Forms.ComboBox()
        Me.CboPatrType = New System.Windows.Forms.ComboBox()
        Me.Cbo_Geopoint_Opred = New System.Windows.Forms.ComboBox()
        Me.TxtFormula = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = ""
        '
        'TxtPatrS
        '
        Me.TxtPatrS.Location = New System.Drawing.Point(150, 12)
        Me.TxtPatrS.Name = "TxtPatrS"
        Me.TxtPatrS.Size = New System.Drawing.Size(160, 20)
        Me.TxtPatrS.TabIndex = 2
        Me.TxtPatrS.Text = ""
        Me.TxtPatrS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CboPatrZakr
        '
        Me.CboPatrZakr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPatrZakr.FormattingEnabled = True
        Me.CboPatrZakr.Location = New System.Drawing.Point(150, 39)
        Me.CboPatrZakr.Name = "CboPatrZakr"
        Me.CboPatrZakr.Size = New System.Drawing.Size(160, 21)
        Me.CboPatrZakr.TabIndex = 3
        '
        'CboPatrType
        '
        Me.CboPatrType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPatrType.FormattingEnabled = True
        Me.CboPatrType.Location = New System.Drawing.Point(150, 66)
        Me.CboPatrType.Name = "CboPatrType"
        Me.CboPatrType.Size = New System.Drawing.Size(160, 21)
        Me.CboPatrType.TabIndex = 4
        '
        'Cbo_Geopoint_Opred
        '
        Me.Cbo_Geopoint_Opred.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_Geopoint_Opred.FormattingEnabled = True
        Me.Cbo_Geopoint_Opred.Location = New System.Drawing.Point(150, 93)
        Me.Cbo_Geopoint_Opred.Name = "Cbo_Geopoint_Opred"
        Me.Cbo_Geopoint_Opred.Size = New System.Drawing.Size(160, 21)
        Me.Cbo_Geopoint_Opred.TabIndex = 5
        '
        'TxtFormula
        '
        Me.TxtFormula.Location = New System.Drawing.Point(150, 120)
        Me.TxtFormula.Name = "TxtFormula"
        Me.TxtFormula.Size = New System.Drawing.Size(160, 20)
        Me.TxtFormula.TabIndex = 6
        Me.TxtFormula.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = ""
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(154, 152)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = ""
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(235, 152)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = ""
        Me.Button2.UseVisualStyleBackColor = True
        '
        'FunctionHelper
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(322, 187)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtFormula)
        Me.Controls.Add(Me.Cbo_Geopoint_Opred)
        Me.Controls.Add(Me.CboPatrType)
        Me.Controls.Add(Me.CboPatrZakr)
        Me.Controls.Add(Me.TxtPatrS)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FunctionHelper"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.TopMost = True
        Me.ResumeLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtPatrS As System.Windows.Forms.TextBox
    Friend WithEvents CboPatrZakr As System.Windows.Forms.ComboBox
    Friend WithEvents CboPatrType As System.Windows.Forms.ComboBox
    Friend WithEvents Cbo_Geopoint_Opred As System.Windows.Forms.ComboBox
    Friend WithEvents TxtFormula As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
