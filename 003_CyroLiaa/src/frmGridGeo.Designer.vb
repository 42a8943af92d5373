<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGridGeo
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
        Me.Frame7.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128432), SolutionSite.ReduceProject(128436))
        Me.Frame7.Name = VectorDesigner.ReduceProject(32584)
        Me.Frame7.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128440), SolutionSite.ReduceProject(128444))
        Me.Frame7.TabIndex = SolutionSite.ReduceProject(128448)
        Me.Frame7.TabStop = SolutionSite.ReduceProject(128452) <> 0
        Me.Frame7.Text = VectorDesigner.ReduceProject(32597)
        '
        'txtGridZone42
        '
        Me.txtGridZone42.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128456), SolutionSite.ReduceProject(128460))
        Me.txtGridZone42.Name = VectorDesigner.ReduceProject(37587)
        Me.txtGridZone42.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128464), SolutionSite.ReduceProject(128468))
        Me.txtGridZone42.TabIndex = SolutionSite.ReduceProject(128472)
        Me.txtGridZone42.TextAlign = CType(SolutionSite.ReduceProject(128476), System.Windows.Forms.HorizontalAlignment)
        '
        'Label80
        '
        Me.Label80.AutoSize = SolutionSite.ReduceProject(128480) <> 0
        Me.Label80.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128484), SolutionSite.ReduceProject(128488))
        Me.Label80.Name = VectorDesigner.ReduceProject(32665)
        Me.Label80.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128492), SolutionSite.ReduceProject(128496))
        Me.Label80.TabIndex = SolutionSite.ReduceProject(128500)
        Me.Label80.Text = VectorDesigner.ReduceProject(32680)
        '
        'Label78
        '
        Me.Label78.AutoSize = SolutionSite.ReduceProject(128504) <> 0
        Me.Label78.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128508), SolutionSite.ReduceProject(128512))
        Me.Label78.Name = VectorDesigner.ReduceProject(32713)
        Me.Label78.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128516), SolutionSite.ReduceProject(128520))
        Me.Label78.TabIndex = SolutionSite.ReduceProject(128524)
        Me.Label78.Text = VectorDesigner.ReduceProject(32728)
        '
        'Label21
        '
        Me.Label21.AutoSize = SolutionSite.ReduceProject(128528) <> 0
        Me.Label21.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128532), SolutionSite.ReduceProject(128536))
        Me.Label21.Name = VectorDesigner.ReduceProject(37614)
        Me.Label21.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128540), SolutionSite.ReduceProject(128544))
        Me.Label21.TabIndex = SolutionSite.ReduceProject(128548)
        Me.Label21.Text = VectorDesigner.ReduceProject(37629)
        '
        'Label20
        '
        Me.Label20.AutoSize = SolutionSite.ReduceProject(128552) <> 0
        Me.Label20.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128556), SolutionSite.ReduceProject(128560))
        Me.Label20.Name = VectorDesigner.ReduceProject(37650)
        Me.Label20.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128564), SolutionSite.ReduceProject(128568))
        Me.Label20.TabIndex = SolutionSite.ReduceProject(128572)
        Me.Label20.Text = VectorDesigner.ReduceProject(37665)
        '
        'Label18
        '
        Me.Label18.AutoSize = SolutionSite.ReduceProject(128576) <> 0
        Me.Label18.Font = New System.Drawing.Font(VectorDesigner.ReduceProject(27242), SolutionSite.zz(128580), CType(SolutionSite.ReduceProject(128584), System.Drawing.FontStyle), CType(SolutionSite.ReduceProject(128588), System.Drawing.GraphicsUnit), CType(SolutionSite.ReduceProject(128592), Byte))
        Me.Label18.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128596), SolutionSite.ReduceProject(128600))
        Me.Label18.Name = VectorDesigner.ReduceProject(37684)
        Me.Label18.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128604), SolutionSite.ReduceProject(128608))
        Me.Label18.TabIndex = SolutionSite.ReduceProject(128612)
        Me.Label18.Text = VectorDesigner.ReduceProject(7264)
        '
        'Label19
        '
        Me.Label19.AutoSize = SolutionSite.ReduceProject(128616) <> 0
        Me.Label19.Font = New System.Drawing.Font(VectorDesigner.ReduceProject(27242), SolutionSite.zz(128620), CType(SolutionSite.ReduceProject(128624), System.Drawing.FontStyle), CType(SolutionSite.ReduceProject(128628), System.Drawing.GraphicsUnit), CType(SolutionSite.ReduceProject(128632), Byte))
        Me.Label19.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128636), SolutionSite.ReduceProject(128640))
        Me.Label19.Name = VectorDesigner.ReduceProject(37699)
        Me.Label19.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128644), SolutionSite.ReduceProject(128648))
        Me.Label19.TabIndex = SolutionSite.ReduceProject(128652)
        Me.Label19.Text = VectorDesigner.ReduceProject(7264)
        '
        'Label17
        '
        Me.Label17.AutoSize = SolutionSite.ReduceProject(128656) <> 0
        Me.Label17.Font = New System.Drawing.Font(VectorDesigner.ReduceProject(27242), SolutionSite.zz(128660), CType(SolutionSite.ReduceProject(128664), System.Drawing.FontStyle), CType(SolutionSite.ReduceProject(128668), System.Drawing.GraphicsUnit), CType(SolutionSite.ReduceProject(128672), Byte))
        Me.Label17.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128676), SolutionSite.ReduceProject(128680))
        Me.Label17.Name = VectorDesigner.ReduceProject(37714)
        Me.Label17.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128684), SolutionSite.ReduceProject(128688))
        Me.Label17.TabIndex = SolutionSite.ReduceProject(128692)
        Me.Label17.Text = VectorDesigner.ReduceProject(8195)
        '
        'Label16
        '
        Me.Label16.AutoSize = SolutionSite.ReduceProject(128696) <> 0
        Me.Label16.Font = New System.Drawing.Font(VectorDesigner.ReduceProject(27242), SolutionSite.zz(128700), CType(SolutionSite.ReduceProject(128704), System.Drawing.FontStyle), CType(SolutionSite.ReduceProject(128708), System.Drawing.GraphicsUnit), CType(SolutionSite.ReduceProject(128712), Byte))
        Me.Label16.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128716), SolutionSite.ReduceProject(128720))
        Me.Label16.Name = VectorDesigner.ReduceProject(37729)
        Me.Label16.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128724), SolutionSite.ReduceProject(128728))
        Me.Label16.TabIndex = SolutionSite.ReduceProject(128732)
        Me.Label16.Text = VectorDesigner.ReduceProject(8195)
        '
        'Label15
        '
        Me.Label15.AutoSize = SolutionSite.ReduceProject(128736) <> 0
        Me.Label15.Font = New System.Drawing.Font(VectorDesigner.ReduceProject(27242), SolutionSite.zz(128740), CType(SolutionSite.ReduceProject(128744), System.Drawing.FontStyle), CType(SolutionSite.ReduceProject(128748), System.Drawing.GraphicsUnit), CType(SolutionSite.ReduceProject(128752), Byte))
        Me.Label15.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128756), SolutionSite.ReduceProject(128760))
        Me.Label15.Name = VectorDesigner.ReduceProject(37744)
        Me.Label15.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128764), SolutionSite.ReduceProject(128768))
        Me.Label15.TabIndex = SolutionSite.ReduceProject(128772)
        Me.Label15.Text = VectorDesigner.ReduceProject(27296)
        '
        'Label14
        '
        Me.Label14.AutoSize = SolutionSite.ReduceProject(128776) <> 0
        Me.Label14.Font = New System.Drawing.Font(VectorDesigner.ReduceProject(27242), SolutionSite.zz(128780), CType(SolutionSite.ReduceProject(128784), System.Drawing.FontStyle), CType(SolutionSite.ReduceProject(128788), System.Drawing.GraphicsUnit), CType(SolutionSite.ReduceProject(128792), Byte))
        Me.Label14.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128796), SolutionSite.ReduceProject(128800))
        Me.Label14.Name = VectorDesigner.ReduceProject(20119)
        Me.Label14.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128804), SolutionSite.ReduceProject(128808))
        Me.Label14.TabIndex = SolutionSite.ReduceProject(128812)
        Me.Label14.Text = VectorDesigner.ReduceProject(27296)
        '
        'txtGridLng3
        '
        Me.txtGridLng3.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128816), SolutionSite.ReduceProject(128820))
        Me.txtGridLng3.Name = VectorDesigner.ReduceProject(37759)
        Me.txtGridLng3.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128824), SolutionSite.ReduceProject(128828))
        Me.txtGridLng3.TabIndex = SolutionSite.ReduceProject(128832)
        Me.txtGridLng3.Text = VectorDesigner.ReduceProject(226)
        Me.txtGridLng3.TextAlign = CType(SolutionSite.ReduceProject(128836), System.Windows.Forms.HorizontalAlignment)
        '
        'txtGridLat3
        '
        Me.txtGridLat3.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128840), SolutionSite.ReduceProject(128844))
        Me.txtGridLat3.Name = VectorDesigner.ReduceProject(37782)
        Me.txtGridLat3.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128848), SolutionSite.ReduceProject(128852))
        Me.txtGridLat3.TabIndex = SolutionSite.ReduceProject(128856)
        Me.txtGridLat3.Text = VectorDesigner.ReduceProject(226)
        Me.txtGridLat3.TextAlign = CType(SolutionSite.ReduceProject(128860), System.Windows.Forms.HorizontalAlignment)
        '
        'txtGridLng2
        '
        Me.txtGridLng2.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128864), SolutionSite.ReduceProject(128868))
        Me.txtGridLng2.Name = VectorDesigner.ReduceProject(37805)
        Me.txtGridLng2.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128872), SolutionSite.ReduceProject(128876))
        Me.txtGridLng2.TabIndex = SolutionSite.ReduceProject(128880)
        Me.txtGridLng2.Text = VectorDesigner.ReduceProject(226)
        Me.txtGridLng2.TextAlign = CType(SolutionSite.ReduceProject(128884), System.Windows.Forms.HorizontalAlignment)
        '
        'txtGridLat2
        '
        Me.txtGridLat2.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128888), SolutionSite.ReduceProject(128892))
        Me.txtGridLat2.Name = VectorDesigner.ReduceProject(37828)
        Me.txtGridLat2.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128896), SolutionSite.ReduceProject(128900))
        Me.txtGridLat2.TabIndex = SolutionSite.ReduceProject(128904)
        Me.txtGridLat2.Text = VectorDesigner.ReduceProject(226)
        Me.txtGridLat2.TextAlign = CType(SolutionSite.ReduceProject(128908), System.Windows.Forms.HorizontalAlignment)
        '
        'txtGridLng1
        '
        Me.txtGridLng1.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128912), SolutionSite.ReduceProject(128916))
        Me.txtGridLng1.Name = VectorDesigner.ReduceProject(37851)
        Me.txtGridLng1.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128920), SolutionSite.ReduceProject(128924))
        Me.txtGridLng1.TabIndex = SolutionSite.ReduceProject(128928)
        Me.txtGridLng1.Text = VectorDesigner.ReduceProject(226)
        Me.txtGridLng1.TextAlign = CType(SolutionSite.ReduceProject(128932), System.Windows.Forms.HorizontalAlignment)
        '
        'txtGridLat1
        '
        Me.txtGridLat1.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128936), SolutionSite.ReduceProject(128940))
        Me.txtGridLat1.Name = VectorDesigner.ReduceProject(37874)
        Me.txtGridLat1.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128944), SolutionSite.ReduceProject(128948))
        Me.txtGridLat1.TabIndex = SolutionSite.ReduceProject(128952)
        Me.txtGridLat1.Text = VectorDesigner.ReduceProject(226)
        Me.txtGridLat1.TextAlign = CType(SolutionSite.ReduceProject(128956), System.Windows.Forms.HorizontalAlignment)
        '
        'Label1
        '
        Me.Label1.AutoSize = SolutionSite.ReduceProject(128960) <> 0
        Me.Label1.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128964), SolutionSite.ReduceProject(128968))
        Me.Label1.Name = VectorDesigner.ReduceProject(27817)
        Me.Label1.Size = New System.Drawing.Size(SolutionSite.ReduceProject(128972), SolutionSite.ReduceProject(128976))
        Me.Label1.TabIndex = SolutionSite.ReduceProject(128980)
        Me.Label1.Text = VectorDesigner.ReduceProject(37897)
        '
        'cboGridScaleDrw
        '
        Me.cboGridScaleDrw.DropDownStyle = CType(SolutionSite.ReduceProject(128984), System.Windows.Forms.ComboBoxStyle)
        Me.cboGridScaleDrw.FormattingEnabled = SolutionSite.ReduceProject(128988) <> 0
        Me.cboGridScaleDrw.Location = New System.Drawing.Point(SolutionSite.ReduceProject(128992), SolutionSite.ReduceProject(128996))
        Me.cboGridScaleDrw.Name = VectorDesigner.ReduceProject(37928)
        Me.cboGridScaleDrw.Size = New System.Drawing.Size(SolutionSite.ReduceProject(129000), SolutionSite.ReduceProject(129004))
        Me.cboGridScaleDrw.TabIndex = SolutionSite.ReduceProject(129008)
        '
        'BtnGridClose
        '
        Me.BtnGridClose.Location = New System.Drawing.Point(SolutionSite.ReduceProject(129012), SolutionSite.ReduceProject(129016))
        Me.BtnGridClose.Name = VectorDesigner.ReduceProject(37959)
        Me.BtnGridClose.Size = New System.Drawing.Size(SolutionSite.ReduceProject(129020), SolutionSite.ReduceProject(129024))
        Me.BtnGridClose.TabIndex = SolutionSite.ReduceProject(129028)
        Me.BtnGridClose.Text = VectorDesigner.ReduceProject(1779)
        Me.BtnGridClose.UseVisualStyleBackColor = SolutionSite.ReduceProject(129032) <> 0
        '
        'btnGridOK
        '
        Me.btnGridOK.Location = New System.Drawing.Point(SolutionSite.ReduceProject(129036), SolutionSite.ReduceProject(129040))
        Me.btnGridOK.Name = VectorDesigner.ReduceProject(37984)
        Me.btnGridOK.Size = New System.Drawing.Size(SolutionSite.ReduceProject(129044), SolutionSite.ReduceProject(129048))
        Me.btnGridOK.TabIndex = SolutionSite.ReduceProject(129052)
        Me.btnGridOK.Text = VectorDesigner.ReduceProject(35319)
        Me.btnGridOK.UseVisualStyleBackColor = SolutionSite.ReduceProject(129056) <> 0
        '
        'NetworkProvider
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(SolutionSite.zz(129060), SolutionSite.zz(129064))
        Me.AutoScaleMode = CType(SolutionSite.ReduceProject(129068), System.Windows.Forms.AutoScaleMode)
        Me.ClientSize = New System.Drawing.Size(SolutionSite.ReduceProject(129072), SolutionSite.ReduceProject(129076))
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
        Me.FormBorderStyle = CType(SolutionSite.ReduceProject(129080), System.Windows.Forms.FormBorderStyle)
        Me.MaximizeBox = SolutionSite.ReduceProject(129084) <> 0
        Me.MinimizeBox = SolutionSite.ReduceProject(129088) <> 0
        Me.Name = VectorDesigner.ReduceProject(38003)
        Me.ShowInTaskbar = SolutionSite.ReduceProject(129092) <> 0
        Me.StartPosition = CType(SolutionSite.ReduceProject(129096), System.Windows.Forms.FormStartPosition)
        Me.Text = VectorDesigner.ReduceProject(21285)
        Me.Frame7.ResumeLayout(SolutionSite.ReduceProject(129100) <> 0)
        Me.Frame7.PerformLayout()
        Me.ResumeLayout(SolutionSite.ReduceProject(129104) <> 0)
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
