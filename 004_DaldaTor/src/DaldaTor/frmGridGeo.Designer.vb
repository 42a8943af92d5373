Namespace DaldaTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGridGeo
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

    'ПРИМЕЧАНИЕ: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.txtGridZone42 = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtGridLng3 = New System.Windows.Forms.TextBox()
        Me.txtGridLat3 = New System.Windows.Forms.TextBox()
        Me.txtGridLng2 = New System.Windows.Forms.TextBox()
        Me.txtGridLat2 = New System.Windows.Forms.TextBox()
        Me.txtGridLng1 = New System.Windows.Forms.TextBox()
        Me.txtGridLat1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboGridScaleDrw = New System.Windows.Forms.ComboBox()
        Me.BtnGridClose = New System.Windows.Forms.Button()
        Me.btnGridOK = New System.Windows.Forms.Button()
        Me.Frame7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame7
        '
        Me.Frame7.Controls.Add(Me.txtGridZone42)
        Me.Frame7.Controls.Add(Me.Label80)
        Me.Frame7.Controls.Add(Me.Label78)
        Me.Frame7.Location = New System.Drawing.Point(6, 4)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(325, 64)
        Me.Frame7.TabIndex = 0
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Система координат"
        '
        'txtGridZone42
        '
        Me.txtGridZone42.Location = New System.Drawing.Point(120, 35)
        Me.txtGridZone42.Name = "txtGridZone42"
        Me.txtGridZone42.Size = New System.Drawing.Size(199, 20)
        Me.txtGridZone42.TabIndex = 2
        Me.txtGridZone42.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(6, 38)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(96, 13)
        Me.Label80.TabIndex = 1
        Me.Label80.Text = "Система высот:"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(123, 16)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(70, 13)
        Me.Label78.TabIndex = 0
        Me.Label78.Text = "Зона (6 или 3)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(5, 103)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 13)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "Ордината Y:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(5, 77)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(61, 13)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "Абсцисса X:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label18.Location = New System.Drawing.Point(318, 99)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(15, 20)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = ""
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label19.Location = New System.Drawing.Point(318, 73)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(15, 20)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = ""
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label17.Location = New System.Drawing.Point(236, 98)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(12, 20)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = ""
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label16.Location = New System.Drawing.Point(236, 72)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(12, 20)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = ""
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.Location = New System.Drawing.Point(153, 98)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(14, 20)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "o"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label14.Location = New System.Drawing.Point(153, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(14, 20)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "o"
        '
        'txtGridLng3
        '
        Me.txtGridLng3.Location = New System.Drawing.Point(254, 101)
        Me.txtGridLng3.Name = "txtGridLng3"
        Me.txtGridLng3.Size = New System.Drawing.Size(61, 20)
        Me.txtGridLng3.TabIndex = 21
        Me.txtGridLng3.Text = "00"
        Me.txtGridLng3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGridLat3
        '
        Me.txtGridLat3.Location = New System.Drawing.Point(254, 75)
        Me.txtGridLat3.Name = "txtGridLat3"
        Me.txtGridLat3.Size = New System.Drawing.Size(61, 20)
        Me.txtGridLat3.TabIndex = 20
        Me.txtGridLat3.Text = "00"
        Me.txtGridLat3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGridLng2
        '
        Me.txtGridLng2.Location = New System.Drawing.Point(172, 101)
        Me.txtGridLng2.Name = "txtGridLng2"
        Me.txtGridLng2.Size = New System.Drawing.Size(61, 20)
        Me.txtGridLng2.TabIndex = 19
        Me.txtGridLng2.Text = "00"
        Me.txtGridLng2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGridLat2
        '
        Me.txtGridLat2.Location = New System.Drawing.Point(172, 75)
        Me.txtGridLat2.Name = "txtGridLat2"
        Me.txtGridLat2.Size = New System.Drawing.Size(61, 20)
        Me.txtGridLat2.TabIndex = 18
        Me.txtGridLat2.Text = "00"
        Me.txtGridLat2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGridLng1
        '
        Me.txtGridLng1.Location = New System.Drawing.Point(88, 101)
        Me.txtGridLng1.Name = "txtGridLng1"
        Me.txtGridLng1.Size = New System.Drawing.Size(61, 20)
        Me.txtGridLng1.TabIndex = 17
        Me.txtGridLng1.Text = "00"
        Me.txtGridLng1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGridLat1
        '
        Me.txtGridLat1.Location = New System.Drawing.Point(88, 75)
        Me.txtGridLat1.Name = "txtGridLat1"
        Me.txtGridLat1.Size = New System.Drawing.Size(61, 20)
        Me.txtGridLat1.TabIndex = 16
        Me.txtGridLat1.Text = "00"
        Me.txtGridLat1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 133)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Масштабный ряд"
        '
        'cboGridScaleDrw
        '
        Me.cboGridScaleDrw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGridScaleDrw.FormattingEnabled = True
        Me.cboGridScaleDrw.Location = New System.Drawing.Point(126, 130)
        Me.cboGridScaleDrw.Name = "cboGridScaleDrw"
        Me.cboGridScaleDrw.Size = New System.Drawing.Size(189, 21)
        Me.cboGridScaleDrw.TabIndex = 31
        '
        'BtnGridClose
        '
        Me.BtnGridClose.Location = New System.Drawing.Point(172, 157)
        Me.BtnGridClose.Name = "BtnGridClose"
        Me.BtnGridClose.Size = New System.Drawing.Size(101, 26)
        Me.BtnGridClose.TabIndex = 32
        Me.BtnGridClose.Text = "ПРИНТ"
        Me.BtnGridClose.UseVisualStyleBackColor = True
        '
        'btnGridOK
        '
        Me.btnGridOK.Location = New System.Drawing.Point(65, 157)
        Me.btnGridOK.Name = "btnGridOK"
        Me.btnGridOK.Size = New System.Drawing.Size(101, 26)
        Me.btnGridOK.TabIndex = 33
        Me.btnGridOK.Text = "Далее>>"
        Me.btnGridOK.UseVisualStyleBackColor = True
        '
        'frmGridGeo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(338, 191)
        Me.Controls.Add(Me.btnGridOK)
        Me.Controls.Add(Me.BtnGridClose)
        Me.Controls.Add(Me.cboGridScaleDrw)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtGridLng3)
        Me.Controls.Add(Me.txtGridLat3)
        Me.Controls.Add(Me.txtGridLng2)
        Me.Controls.Add(Me.txtGridLat2)
        Me.Controls.Add(Me.txtGridLng1)
        Me.Controls.Add(Me.txtGridLat1)
        Me.Controls.Add(Me.Frame7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGridGeo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Каркас"
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents txtGridZone42 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtGridLng3 As System.Windows.Forms.TextBox
    Friend WithEvents txtGridLat3 As System.Windows.Forms.TextBox
    Friend WithEvents txtGridLng2 As System.Windows.Forms.TextBox
    Friend WithEvents txtGridLat2 As System.Windows.Forms.TextBox
    Friend WithEvents txtGridLng1 As System.Windows.Forms.TextBox
    Friend WithEvents txtGridLat1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboGridScaleDrw As System.Windows.Forms.ComboBox
    Friend WithEvents BtnGridClose As System.Windows.Forms.Button
    Friend WithEvents btnGridOK As System.Windows.Forms.Button
End Class
End Namespace
