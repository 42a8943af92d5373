Namespace DaldaTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPointAtrr
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtPatrS = New System.Windows.Forms.TextBox
        Me.CboPatrZakr = New System.Windows.Forms.ComboBox
        Me.CboPatrType = New System.Windows.Forms.ComboBox
        Me.Cbo_Geopoint_Opred = New System.Windows.Forms.ComboBox
        Me.TxtFormula = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(206, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Объем и спектр сигнала:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Тип сигнализации:"
        '
        'TxtPatrS
        '
        Me.TxtPatrS.Location = New System.Drawing.Point(224, 6)
        Me.TxtPatrS.Name = "TxtPatrS"
        Me.TxtPatrS.Size = New System.Drawing.Size(306, 20)
        Me.TxtPatrS.TabIndex = 2
        Me.TxtPatrS.Text = "а"
        Me.TxtPatrS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CboPatrZakr
        '
        Me.CboPatrZakr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPatrZakr.FormattingEnabled = True
        Me.CboPatrZakr.Location = New System.Drawing.Point(224, 32)
        Me.CboPatrZakr.Name = "CboPatrZakr"
        Me.CboPatrZakr.Size = New System.Drawing.Size(306, 21)
        Me.CboPatrZakr.TabIndex = 3
        '
        'CboPatrType
        '
        Me.CboPatrType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPatrType.FormattingEnabled = True
        Me.CboPatrType.Location = New System.Drawing.Point(224, 59)
        Me.CboPatrType.Name = "CboPatrType"
        Me.CboPatrType.Size = New System.Drawing.Size(306, 21)
        Me.CboPatrType.TabIndex = 4
        '
        'Cbo_Geopoint_Opred
        '
        Me.Cbo_Geopoint_Opred.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_Geopoint_Opred.FormattingEnabled = True
        Me.Cbo_Geopoint_Opred.Location = New System.Drawing.Point(224, 86)
        Me.Cbo_Geopoint_Opred.Name = "Cbo_Geopoint_Opred"
        Me.Cbo_Geopoint_Opred.Size = New System.Drawing.Size(306, 21)
        Me.Cbo_Geopoint_Opred.TabIndex = 5
        '
        'TxtFormula
        '
        Me.TxtFormula.Location = New System.Drawing.Point(224, 113)
        Me.TxtFormula.Name = "TxtFormula"
        Me.TxtFormula.Size = New System.Drawing.Size(306, 20)
        Me.TxtFormula.TabIndex = 6
        Me.TxtFormula.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(157, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Вид защищаемого объекта:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Вид тестирования:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Позиция:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(83, 139)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(154, 26)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Создать таблицу"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(297, 139)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(154, 26)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Отмена"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'frmPointAtrr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(542, 173)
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
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPointAtrr"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Параметры изыскания"
        Me.ResumeLayout(False)
        Me.PerformLayout()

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
End Namespace
