<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPointAtrr
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If False Then
                End If
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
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
        Me.Label1.Location = New System.Drawing.Point(58, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Тип патруления"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(58, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Площадь м2"
        '
        'TxtPatrS
        '
        Me.TxtPatrS.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPatrS.Location = New System.Drawing.Point(145, 39)
        Me.TxtPatrS.Name = "TxtPatrS"
        Me.TxtPatrS.Size = New System.Drawing.Size(100, 20)
        Me.TxtPatrS.TabIndex = 3
        Me.TxtPatrS.Text = ""
        Me.TxtPatrS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CboPatrZakr
        '
        Me.CboPatrZakr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPatrZakr.FormattingEnabled = True
        Me.CboPatrZakr.Location = New System.Drawing.Point(145, 81)
        Me.CboPatrZakr.Name = "CboPatrZakr"
        Me.CboPatrZakr.Size = New System.Drawing.Size(100, 21)
        Me.CboPatrZakr.TabIndex = 4
        '
        'CboPatrType
        '
        Me.CboPatrType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPatrType.FormattingEnabled = True
        Me.CboPatrType.Location = New System.Drawing.Point(145, 12)
        Me.CboPatrType.Name = "CboPatrType"
        Me.CboPatrType.Size = New System.Drawing.Size(100, 21)
        Me.CboPatrType.TabIndex = 5
        '
        'Cbo_Geopoint_Opred
        '
        Me.Cbo_Geopoint_Opred.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_Geopoint_Opred.FormattingEnabled = True
        Me.Cbo_Geopoint_Opred.Location = New System.Drawing.Point(145, 123)
        Me.Cbo_Geopoint_Opred.Name = "Cbo_Geopoint_Opred"
        Me.Cbo_Geopoint_Opred.Size = New System.Drawing.Size(100, 21)
        Me.Cbo_Geopoint_Opred.TabIndex = 6
        '
        'TxtFormula
        '
        Me.TxtFormula.Location = New System.Drawing.Point(255, 152)
        Me.TxtFormula.Multiline = True
        Me.TxtFormula.Name = "TxtFormula"
        Me.TxtFormula.Size = New System.Drawing.Size(435, 20)
        Me.TxtFormula.TabIndex = 8
        Me.TxtFormula.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtFormula.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(58, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Наблюдение за"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(58, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Вид патруляка"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(258, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Формула"
        Me.Label5.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(76, 152)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Сохранить"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(163, 152)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(82, 23)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "Отменить"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'AssemblyHelper
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(338, 187)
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
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AssemblyHelper"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = ""
        Me.TopMost = True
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
