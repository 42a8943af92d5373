<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TemplateDictionary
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
Me.Frame7 = New System.Windows.Forms.GroupBox
Me.txtGridZone42 = New System.Windows.Forms.TextBox
Me.Label80 = New System.Windows.Forms.Label
Me.Label78 = New System.Windows.Forms.Label
Me.Label21 = New System.Windows.Forms.Label
Me.Label20 = New System.Windows.Forms.Label
Me.Label18 = New System.Windows.Forms.Label
Me.Label19 = New System.Windows.Forms.Label
Me.Label17 = New System.Windows.Forms.Label
Me.Label16 = New System.Windows.Forms.Label
Me.Label15 = New System.Windows.Forms.Label
Me.Label14 = New System.Windows.Forms.Label
Me.txtGridLng3 = New System.Windows.Forms.TextBox
Me.txtGridLat3 = New System.Windows.Forms.TextBox
Me.txtGridLng2 = New System.Windows.Forms.TextBox
Me.txtGridLat2 = New System.Windows.Forms.TextBox
Me.txtGridLng1 = New System.Windows.Forms.TextBox
Me.txtGridLat1 = New System.Windows.Forms.TextBox
Me.Label1 = New System.Windows.Forms.Label
Me.cboGridScaleDrw = New System.Windows.Forms.ComboBox
Me.BtnGridClose = New System.Windows.Forms.Button
Me.btnGridOK = New System.Windows.Forms.Button
Me.Frame7.SuspendLayout()
Me.SuspendLayout()
'
'Frame7
'
Me.Frame7.Controls.Add(Me.txtGridZone42)
Me.Frame7.Controls.Add(Me.Label80)
Me.Frame7.Controls.Add(Me.Label78)
Me.Frame7.Location = New System.Drawing.Point(0, 0)
Me.Frame7.Name = "Frame7"
Me.Frame7.Size = New System.Drawing.Size(1232, 639)
Me.Frame7.TabIndex = 0
Me.Frame7.TabStop = False
'
'txtGridZone42
'
Me.txtGridZone42.Location = New System.Drawing.Point(659, 274)
Me.txtGridZone42.Name = "txtGridZone42"
Me.txtGridZone42.Size = New System.Drawing.Size(12, 20)
Me.txtGridZone42.TabIndex = 37
Me.txtGridZone42.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
'
'Label80
'
Me.Label80.AutoSize = True
Me.Label80.Location = New System.Drawing.Point(519, 57)
Me.Label80.Name = "Label80"
Me.Label80.Size = New System.Drawing.Size(132, 17)
Me.Label80.TabIndex = 38
Me.Label80.Text = "Latitude"
'
'Label78
'
Me.Label78.AutoSize = True
Me.Label78.Location = New System.Drawing.Point(380, 57)
Me.Label78.Name = "Label78"
Me.Label78.Size = New System.Drawing.Size(132, 17)
Me.Label78.TabIndex = 39
Me.Label78.Text = "Longtitude"
'
'Label21
'
Me.Label21.AutoSize = True
Me.Label21.Location = New System.Drawing.Point(299, 77)
Me.Label21.Name = "Label21"
Me.Label21.Size = New System.Drawing.Size(69, 21)
Me.Label21.TabIndex = 20
Me.Label21.Text = "2"
'
'Label20
'
Me.Label20.AutoSize = True
Me.Label20.Location = New System.Drawing.Point(168, 77)
Me.Label20.Name = "Label20"
Me.Label20.Size = New System.Drawing.Size(110, 21)
Me.Label20.TabIndex = 19
Me.Label20.Text = "Row"
'
'Label18
'
Me.Label18.AutoSize = True
Me.Label18.Font = New System.Drawing.Font("Dialog", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label18.Location = New System.Drawing.Point(299, 97)
Me.Label18.Name = "Label18"
Me.Label18.Size = New System.Drawing.Size(69, 20)
Me.Label18.TabIndex = 18
Me.Label18.Text = "1"
'
'Label19
'
Me.Label19.AutoSize = True
Me.Label19.Font = New System.Drawing.Font("Dialog", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label19.Location = New System.Drawing.Point(168, 97)
Me.Label19.Name = "Label19"
Me.Label19.Size = New System.Drawing.Size(110, 20)
Me.Label19.TabIndex = 17
Me.Label19.Text = "1"
'
'Label17
'
Me.Label17.AutoSize = True
Me.Label17.Font = New System.Drawing.Font("Dialog", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label17.Location = New System.Drawing.Point(299, 38)
Me.Label17.Name = "Label17"
Me.Label17.Size = New System.Drawing.Size(69, 20)
Me.Label17.TabIndex = 16
Me.Label17.Text = "0"
'
'Label16
'
Me.Label16.AutoSize = True
Me.Label16.Font = New System.Drawing.Font("Dialog", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label16.Location = New System.Drawing.Point(168, 38)
Me.Label16.Name = "Label16"
Me.Label16.Size = New System.Drawing.Size(110, 20)
Me.Label16.TabIndex = 15
Me.Label16.Text = "0"
'
'Label15
'
Me.Label15.AutoSize = True
Me.Label15.Font = New System.Drawing.Font("Dialog", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label15.Location = New System.Drawing.Point(85, 38)
Me.Label15.Name = "Label15"
Me.Label15.Size = New System.Drawing.Size(66, 20)
Me.Label15.TabIndex = 14
Me.Label15.Text = "BL"
'
'Label14
'
Me.Label14.AutoSize = True
Me.Label14.Font = New System.Drawing.Font("Dialog", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label14.Location = New System.Drawing.Point(85, 57)
Me.Label14.Name = "Label14"
Me.Label14.Size = New System.Drawing.Size(66, 20)
Me.Label14.TabIndex = 13
Me.Label14.Text = "BL"
'
'txtGridLng3
'
Me.txtGridLng3.Location = New System.Drawing.Point(380, 118)
Me.txtGridLng3.Name = "txtGridLng3"
Me.txtGridLng3.Size = New System.Drawing.Size(132, 20)
Me.txtGridLng3.TabIndex = 12
Me.txtGridLng3.Text = "0"
Me.txtGridLng3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
'
'txtGridLat3
'
Me.txtGridLat3.Location = New System.Drawing.Point(519, 118)
Me.txtGridLat3.Name = "txtGridLat3"
Me.txtGridLat3.Size = New System.Drawing.Size(132, 20)
Me.txtGridLat3.TabIndex = 11
Me.txtGridLat3.Text = "0"
Me.txtGridLat3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
'
'txtGridLng2
'
Me.txtGridLng2.Location = New System.Drawing.Point(380, 97)
Me.txtGridLng2.Name = "txtGridLng2"
Me.txtGridLng2.Size = New System.Drawing.Size(132, 20)
Me.txtGridLng2.TabIndex = 10
Me.txtGridLng2.Text = "0"
Me.txtGridLng2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
'
'txtGridLat2
'
Me.txtGridLat2.Location = New System.Drawing.Point(519, 97)
Me.txtGridLat2.Name = "txtGridLat2"
Me.txtGridLat2.Size = New System.Drawing.Size(132, 20)
Me.txtGridLat2.TabIndex = 9
Me.txtGridLat2.Text = "0"
Me.txtGridLat2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
'
'txtGridLng1
'
Me.txtGridLng1.Location = New System.Drawing.Point(380, 38)
Me.txtGridLng1.Name = "txtGridLng1"
Me.txtGridLng1.Size = New System.Drawing.Size(132, 20)
Me.txtGridLng1.TabIndex = 8
Me.txtGridLng1.Text = "0"
Me.txtGridLng1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
'
'txtGridLat1
'
Me.txtGridLat1.Location = New System.Drawing.Point(519, 38)
Me.txtGridLat1.Name = "txtGridLat1"
Me.txtGridLat1.Size = New System.Drawing.Size(132, 20)
Me.txtGridLat1.TabIndex = 7
Me.txtGridLat1.Text = "0"
Me.txtGridLat1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
'
'Label1
'
Me.Label1.AutoSize = True
Me.Label1.Location = New System.Drawing.Point(24, 18)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(127, 17)
Me.Label1.TabIndex = 0
Me.Label1.Text = "Scale of Drawing:"
'
'cboGridScaleDrw
'
Me.cboGridScaleDrw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cboGridScaleDrw.FormattingEnabled = True
Me.cboGridScaleDrw.Location = New System.Drawing.Point(156, 13)
Me.cboGridScaleDrw.Name = "cboGridScaleDrw"
Me.cboGridScaleDrw.Size = New System.Drawing.Size(175, 21)
Me.cboGridScaleDrw.TabIndex = 6
'
'BtnGridClose
'
Me.BtnGridClose.Location = New System.Drawing.Point(277, 196)
Me.BtnGridClose.Name = "BtnGridClose"
Me.BtnGridClose.Size = New System.Drawing.Size(55, 25)
Me.BtnGridClose.TabIndex = 4
Me.BtnGridClose.Text = "Close"
Me.BtnGridClose.UseVisualStyleBackColor = True
'
'btnGridOK
'
Me.btnGridOK.Location = New System.Drawing.Point(198, 196)
Me.btnGridOK.Name = "btnGridOK"
Me.btnGridOK.Size = New System.Drawing.Size(55, 25)
Me.btnGridOK.TabIndex = 3
Me.btnGridOK.Text = "OK"
Me.btnGridOK.UseVisualStyleBackColor = True
'
'TemplateDictionary
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(5.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.ClientSize = New System.Drawing.Size(1232, 639)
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
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "TemplateDictionary"
Me.ShowInTaskbar = False
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "Insert Grid"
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
