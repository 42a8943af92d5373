<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalcLB
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.txtZone42 = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboGroupAtr = New System.Windows.Forms.ComboBox()
        Me.btnCalcLB = New System.Windows.Forms.Button()
        Me.BtnCalcLBClose = New System.Windows.Forms.Button()
        Me.Frame7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame7
        '
        Me.Frame7.Controls.Add(Me.txtZone42)
        Me.Frame7.Controls.Add(Me.Label80)
        Me.Frame7.Controls.Add(Me.Label78)
        Me.Frame7.Location = New System.Drawing.Point(12, 39)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(436, 56)
        Me.Frame7.TabIndex = 50
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Система координат"
        '
        'txtZone42
        '
        Me.txtZone42.Location = New System.Drawing.Point(110, 19)
        Me.txtZone42.Name = "txtZone42"
        Me.txtZone42.Size = New System.Drawing.Size(72, 20)
        Me.txtZone42.TabIndex = 45
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(6, 22)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(73, 13)
        Me.Label80.TabIndex = 46
        Me.Label80.Text = "Номер зоны:"
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(190, 22)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(64, 20)
        Me.Label78.TabIndex = 47
        Me.Label78.Text = "(1 - 60)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Группа атрибутов:"
        '
        'cboGroupAtr
        '
        Me.cboGroupAtr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGroupAtr.FormattingEnabled = True
        Me.cboGroupAtr.Location = New System.Drawing.Point(192, 12)
        Me.cboGroupAtr.Name = "cboGroupAtr"
        Me.cboGroupAtr.Size = New System.Drawing.Size(256, 21)
        Me.cboGroupAtr.TabIndex = 43
        '
        'btnCalcLB
        '
        Me.btnCalcLB.Location = New System.Drawing.Point(186, 108)
        Me.btnCalcLB.Name = "btnCalcLB"
        Me.btnCalcLB.Size = New System.Drawing.Size(128, 32)
        Me.btnCalcLB.TabIndex = 5
        Me.btnCalcLB.Text = "Создать надпись"
        Me.btnCalcLB.UseVisualStyleBackColor = True
        '
        'BtnCalcLBClose
        '
        Me.BtnCalcLBClose.Location = New System.Drawing.Point(320, 108)
        Me.BtnCalcLBClose.Name = "BtnCalcLBClose"
        Me.BtnCalcLBClose.Size = New System.Drawing.Size(128, 32)
        Me.BtnCalcLBClose.TabIndex = 2
        Me.BtnCalcLBClose.Text = "Закрыть"
        Me.BtnCalcLBClose.UseVisualStyleBackColor = True
        '
        'TemplateInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 152)
        Me.Controls.Add(Me.BtnCalcLBClose)
        Me.Controls.Add(Me.btnCalcLB)
        Me.Controls.Add(Me.cboGroupAtr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Frame7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TemplateInfo"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Форма"
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents txtZone42 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboGroupAtr As System.Windows.Forms.ComboBox
    Friend WithEvents btnCalcLB As System.Windows.Forms.Button
    Friend WithEvents BtnCalcLBClose As System.Windows.Forms.Button
End Class
