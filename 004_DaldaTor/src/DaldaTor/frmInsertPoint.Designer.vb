Imports CyroLia

Namespace DaldaTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInsertPoint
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
		Me.mpaInsPntCoord = New System.Windows.Forms.TabControl()
		Me.PageLocal = New System.Windows.Forms.TabPage()
		Me.Frame5 = New System.Windows.Forms.GroupBox()
		Me.btnGetCoordLocal = New System.Windows.Forms.Button()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.txtLocalE = New System.Windows.Forms.TextBox()
		Me.txtLocalN = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Frame6 = New System.Windows.Forms.GroupBox()
		Me.txtZonePlkv = New System.Windows.Forms.TextBox()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.cboFormatGeoCoordPlkv = New System.Windows.Forms.ComboBox()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.txtLngPlkv3 = New System.Windows.Forms.TextBox()
		Me.txtLatPlkv3 = New System.Windows.Forms.TextBox()
		Me.txtLngPlkv2 = New System.Windows.Forms.TextBox()
		Me.txtLatPlkv2 = New System.Windows.Forms.TextBox()
		Me.txtLngPlkv1 = New System.Windows.Forms.TextBox()
		Me.txtLatPlkv1 = New System.Windows.Forms.TextBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.lblPointGr = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.txtPointName = New System.Windows.Forms.TextBox()
		Me.chkPointAuto = New System.Windows.Forms.CheckBox()
		Me.chkNew = New System.Windows.Forms.CheckBox()
		Me.chkLinePoint = New System.Windows.Forms.CheckBox()
		Me.fraReport = New System.Windows.Forms.GroupBox()
		Me.lblPointName = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.lblReportCount = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.btnInsert = New System.Windows.Forms.Button()
		Me.BtnAboutClose = New System.Windows.Forms.Button()
		Me.LblIns_Zona = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.LblIns_E = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.LblIns_N = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.LblInsL = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.LblInsB = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.mpaInsPntCoord.SuspendLayout()
		Me.PageLocal.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me.fraReport.SuspendLayout()
		Me.SuspendLayout()
		'
		'mpaInsPntCoord
		'
		Me.mpaInsPntCoord.Controls.Add(Me.PageLocal)
		Me.mpaInsPntCoord.Location = New System.Drawing.Point(3, 3)
		Me.mpaInsPntCoord.Name = c.SolutionStream.BatchBuildCommand(38834)
		Me.mpaInsPntCoord.SelectedIndex = 0
		Me.mpaInsPntCoord.Size = New System.Drawing.Size(364, 170)
		Me.mpaInsPntCoord.TabIndex = 0
		'
		'PageLocal
		'
		Me.PageLocal.BackColor = System.Drawing.SystemColors.Control
		Me.PageLocal.Controls.Add(Me.Frame5)
		Me.PageLocal.Location = New System.Drawing.Point(4, 22)
		Me.PageLocal.Name = c.SolutionStream.BatchBuildCommand(38863)
		Me.PageLocal.Padding = New System.Windows.Forms.Padding(3)
		Me.PageLocal.Size = New System.Drawing.Size(356, 144)
		Me.PageLocal.TabIndex = 0
		Me.PageLocal.Text = c.SolutionStream.BatchBuildCommand(38882)
		'
		'Frame5
		'
		Me.Frame5.Controls.Add(Me.btnGetCoordLocal)
		Me.Frame5.Controls.Add(Me.Label4)
		Me.Frame5.Controls.Add(Me.Label3)
		Me.Frame5.Controls.Add(Me.txtLocalE)
		Me.Frame5.Controls.Add(Me.txtLocalN)
		Me.Frame5.Controls.Add(Me.Label2)
		Me.Frame5.Controls.Add(Me.Label1)
		Me.Frame5.Location = New System.Drawing.Point(3, 4)
		Me.Frame5.Name = c.SolutionStream.BatchBuildCommand(38903)
		Me.Frame5.Size = New System.Drawing.Size(347, 132)
		Me.Frame5.TabIndex = 0
		Me.Frame5.TabStop = False
		Me.Frame5.Text = c.SolutionStream.BatchBuildCommand(38916)
		'
		'btnGetCoordLocal
		'
		Me.btnGetCoordLocal.Location = New System.Drawing.Point(93, 91)
		Me.btnGetCoordLocal.Name = c.SolutionStream.BatchBuildCommand(38947)
		Me.btnGetCoordLocal.Size = New System.Drawing.Size(146, 30)
		Me.btnGetCoordLocal.TabIndex = 6
		Me.btnGetCoordLocal.Text = c.SolutionStream.BatchBuildCommand(38980)
		Me.btnGetCoordLocal.UseVisualStyleBackColor = True
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(290, 60)
		Me.Label4.Name = c.SolutionStream.BatchBuildCommand(27576)
		Me.Label4.Size = New System.Drawing.Size(15, 13)
		Me.Label4.TabIndex = 5
		Me.Label4.Text = c.SolutionStream.BatchBuildCommand(38995)
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(290, 34)
		Me.Label3.Name = c.SolutionStream.BatchBuildCommand(27216)
		Me.Label3.Size = New System.Drawing.Size(15, 13)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = c.SolutionStream.BatchBuildCommand(38995)
		'
		'txtLocalE
		'
		Me.txtLocalE.Location = New System.Drawing.Point(117, 57)
		Me.txtLocalE.Name = c.SolutionStream.BatchBuildCommand(38998)
		Me.txtLocalE.Size = New System.Drawing.Size(167, 20)
		Me.txtLocalE.TabIndex = 3
		Me.txtLocalE.Text = c.SolutionStream.BatchBuildCommand(39017)
		Me.txtLocalE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtLocalN
		'
		Me.txtLocalN.Location = New System.Drawing.Point(117, 31)
		Me.txtLocalN.Name = c.SolutionStream.BatchBuildCommand(39024)
		Me.txtLocalN.Size = New System.Drawing.Size(167, 20)
		Me.txtLocalN.TabIndex = 2
		Me.txtLocalN.Text = c.SolutionStream.BatchBuildCommand(39017)
		Me.txtLocalN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(36, 60)
		Me.Label2.Name = c.SolutionStream.BatchBuildCommand(27532)
		Me.Label2.Size = New System.Drawing.Size(58, 13)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = c.SolutionStream.BatchBuildCommand(39043)
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(36, 34)
		Me.Label1.Name = c.SolutionStream.BatchBuildCommand(27921)
		Me.Label1.Size = New System.Drawing.Size(54, 13)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = c.SolutionStream.BatchBuildCommand(39064)
		'
		'Frame6
		'
		Me.Frame6.Controls.Add(Me.txtZonePlkv)
		Me.Frame6.Controls.Add(Me.Label23)
		Me.Frame6.Controls.Add(Me.cboFormatGeoCoordPlkv)
		Me.Frame6.Controls.Add(Me.Label22)
		Me.Frame6.Controls.Add(Me.Label21)
		Me.Frame6.Controls.Add(Me.Label20)
		Me.Frame6.Controls.Add(Me.Label18)
		Me.Frame6.Controls.Add(Me.Label19)
		Me.Frame6.Controls.Add(Me.Label17)
		Me.Frame6.Controls.Add(Me.Label16)
		Me.Frame6.Controls.Add(Me.Label15)
		Me.Frame6.Controls.Add(Me.Label14)
		Me.Frame6.Controls.Add(Me.txtLngPlkv3)
		Me.Frame6.Controls.Add(Me.txtLatPlkv3)
		Me.Frame6.Controls.Add(Me.txtLngPlkv2)
		Me.Frame6.Controls.Add(Me.txtLatPlkv2)
		Me.Frame6.Controls.Add(Me.txtLngPlkv1)
		Me.Frame6.Controls.Add(Me.txtLatPlkv1)
		Me.Frame6.Enabled = False
		Me.Frame6.Location = New System.Drawing.Point(408, 150)
		Me.Frame6.Name = c.SolutionStream.BatchBuildCommand(39083)
		Me.Frame6.Size = New System.Drawing.Size(347, 132)
		Me.Frame6.TabIndex = 0
		Me.Frame6.TabStop = False
		Me.Frame6.Text = c.SolutionStream.BatchBuildCommand(38916)
		'
		'txtZonePlkv
		'
		Me.txtZonePlkv.Location = New System.Drawing.Point(223, 104)
		Me.txtZonePlkv.Name = c.SolutionStream.BatchBuildCommand(39096)
		Me.txtZonePlkv.Size = New System.Drawing.Size(61, 20)
		Me.txtZonePlkv.TabIndex = 19
		Me.txtZonePlkv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.Location = New System.Drawing.Point(15, 107)
		Me.Label23.Name = c.SolutionStream.BatchBuildCommand(39119)
		Me.Label23.Size = New System.Drawing.Size(166, 13)
		Me.Label23.TabIndex = 18
		Me.Label23.Text = c.SolutionStream.BatchBuildCommand(39134)
		'
		'cboFormatGeoCoordPlkv
		'
		Me.cboFormatGeoCoordPlkv.FormattingEnabled = True
		Me.cboFormatGeoCoordPlkv.Location = New System.Drawing.Point(182, 75)
		Me.cboFormatGeoCoordPlkv.Name = c.SolutionStream.BatchBuildCommand(39193)
		Me.cboFormatGeoCoordPlkv.Size = New System.Drawing.Size(143, 21)
		Me.cboFormatGeoCoordPlkv.TabIndex = 17
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.Location = New System.Drawing.Point(15, 78)
		Me.Label22.Name = c.SolutionStream.BatchBuildCommand(39236)
		Me.Label22.Size = New System.Drawing.Size(137, 13)
		Me.Label22.TabIndex = 16
		Me.Label22.Text = c.SolutionStream.BatchBuildCommand(39251)
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.Location = New System.Drawing.Point(15, 47)
		Me.Label21.Name = c.SolutionStream.BatchBuildCommand(37718)
		Me.Label21.Size = New System.Drawing.Size(62, 13)
		Me.Label21.TabIndex = 15
		Me.Label21.Text = c.SolutionStream.BatchBuildCommand(2024)
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.Location = New System.Drawing.Point(15, 21)
		Me.Label20.Name = c.SolutionStream.BatchBuildCommand(37754)
		Me.Label20.Size = New System.Drawing.Size(60, 13)
		Me.Label20.TabIndex = 14
		Me.Label20.Text = c.SolutionStream.BatchBuildCommand(39296)
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.Font = New System.Drawing.Font(c.SolutionStream.BatchBuildCommand(27346), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label18.Location = New System.Drawing.Point(328, 43)
		Me.Label18.Name = c.SolutionStream.BatchBuildCommand(37788)
		Me.Label18.Size = New System.Drawing.Size(15, 20)
		Me.Label18.TabIndex = 13
		Me.Label18.Text = c.SolutionStream.BatchBuildCommand(2612)
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.Font = New System.Drawing.Font(c.SolutionStream.BatchBuildCommand(27346), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label19.Location = New System.Drawing.Point(328, 17)
		Me.Label19.Name = c.SolutionStream.BatchBuildCommand(37803)
		Me.Label19.Size = New System.Drawing.Size(15, 20)
		Me.Label19.TabIndex = 12
		Me.Label19.Text = c.SolutionStream.BatchBuildCommand(2612)
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.Font = New System.Drawing.Font(c.SolutionStream.BatchBuildCommand(27346), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label17.Location = New System.Drawing.Point(246, 42)
		Me.Label17.Name = c.SolutionStream.BatchBuildCommand(37818)
		Me.Label17.Size = New System.Drawing.Size(12, 20)
		Me.Label17.TabIndex = 11
		Me.Label17.Text = c.SolutionStream.BatchBuildCommand(3555)
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.Font = New System.Drawing.Font(c.SolutionStream.BatchBuildCommand(27346), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label16.Location = New System.Drawing.Point(246, 16)
		Me.Label16.Name = c.SolutionStream.BatchBuildCommand(37833)
		Me.Label16.Size = New System.Drawing.Size(12, 20)
		Me.Label16.TabIndex = 10
		Me.Label16.Text = c.SolutionStream.BatchBuildCommand(3555)
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.Font = New System.Drawing.Font(c.SolutionStream.BatchBuildCommand(27346), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label15.Location = New System.Drawing.Point(163, 42)
		Me.Label15.Name = c.SolutionStream.BatchBuildCommand(37848)
		Me.Label15.Size = New System.Drawing.Size(14, 20)
		Me.Label15.TabIndex = 9
		Me.Label15.Text = c.SolutionStream.BatchBuildCommand(27400)
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.Font = New System.Drawing.Font(c.SolutionStream.BatchBuildCommand(27346), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.Label14.Location = New System.Drawing.Point(163, 16)
		Me.Label14.Name = c.SolutionStream.BatchBuildCommand(15519)
		Me.Label14.Size = New System.Drawing.Size(14, 20)
		Me.Label14.TabIndex = 8
		Me.Label14.Text = c.SolutionStream.BatchBuildCommand(27400)
		'
		'txtLngPlkv3
		'
		Me.txtLngPlkv3.Location = New System.Drawing.Point(264, 45)
		Me.txtLngPlkv3.Name = c.SolutionStream.BatchBuildCommand(39317)
		Me.txtLngPlkv3.Size = New System.Drawing.Size(61, 20)
		Me.txtLngPlkv3.TabIndex = 7
		Me.txtLngPlkv3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtLatPlkv3
		'
		Me.txtLatPlkv3.Location = New System.Drawing.Point(264, 19)
		Me.txtLatPlkv3.Name = c.SolutionStream.BatchBuildCommand(39340)
		Me.txtLatPlkv3.Size = New System.Drawing.Size(61, 20)
		Me.txtLatPlkv3.TabIndex = 6
		Me.txtLatPlkv3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtLngPlkv2
		'
		Me.txtLngPlkv2.Location = New System.Drawing.Point(182, 45)
		Me.txtLngPlkv2.Name = c.SolutionStream.BatchBuildCommand(39363)
		Me.txtLngPlkv2.Size = New System.Drawing.Size(61, 20)
		Me.txtLngPlkv2.TabIndex = 4
		Me.txtLngPlkv2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtLatPlkv2
		'
		Me.txtLatPlkv2.Location = New System.Drawing.Point(182, 19)
		Me.txtLatPlkv2.Name = c.SolutionStream.BatchBuildCommand(39386)
		Me.txtLatPlkv2.Size = New System.Drawing.Size(61, 20)
		Me.txtLatPlkv2.TabIndex = 3
		Me.txtLatPlkv2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtLngPlkv1
		'
		Me.txtLngPlkv1.Location = New System.Drawing.Point(98, 45)
		Me.txtLngPlkv1.Name = c.SolutionStream.BatchBuildCommand(39409)
		Me.txtLngPlkv1.Size = New System.Drawing.Size(61, 20)
		Me.txtLngPlkv1.TabIndex = 1
		Me.txtLngPlkv1.Text = c.SolutionStream.BatchBuildCommand(39017)
		Me.txtLngPlkv1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtLatPlkv1
		'
		Me.txtLatPlkv1.Location = New System.Drawing.Point(98, 19)
		Me.txtLatPlkv1.Name = c.SolutionStream.BatchBuildCommand(39432)
		Me.txtLatPlkv1.Size = New System.Drawing.Size(61, 20)
		Me.txtLatPlkv1.TabIndex = 0
		Me.txtLatPlkv1.Text = c.SolutionStream.BatchBuildCommand(39017)
		Me.txtLatPlkv1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(12, 185)
		Me.Label5.Name = c.SolutionStream.BatchBuildCommand(27679)
		Me.Label5.Size = New System.Drawing.Size(73, 13)
		Me.Label5.TabIndex = 1
		Me.Label5.Text = c.SolutionStream.BatchBuildCommand(32853)
		'
		'lblPointGr
		'
		Me.lblPointGr.Location = New System.Drawing.Point(91, 185)
		Me.lblPointGr.Name = c.SolutionStream.BatchBuildCommand(39455)
		Me.lblPointGr.Size = New System.Drawing.Size(266, 13)
		Me.lblPointGr.TabIndex = 2
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(12, 219)
		Me.Label6.Name = c.SolutionStream.BatchBuildCommand(27387)
		Me.Label6.Size = New System.Drawing.Size(88, 13)
		Me.Label6.TabIndex = 3
		Me.Label6.Text = c.SolutionStream.BatchBuildCommand(39476)
		'
		'txtPointName
		'
		Me.txtPointName.Enabled = False
		Me.txtPointName.Location = New System.Drawing.Point(110, 216)
		Me.txtPointName.Name = c.SolutionStream.BatchBuildCommand(39505)
		Me.txtPointName.Size = New System.Drawing.Size(100, 20)
		Me.txtPointName.TabIndex = 4
		'
		'chkPointAuto
		'
		Me.chkPointAuto.AutoSize = True
		Me.chkPointAuto.Checked = True
		Me.chkPointAuto.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkPointAuto.Location = New System.Drawing.Point(216, 219)
		Me.chkPointAuto.Name = c.SolutionStream.BatchBuildCommand(39530)
		Me.chkPointAuto.Size = New System.Drawing.Size(105, 17)
		Me.chkPointAuto.TabIndex = 5
		Me.chkPointAuto.Text = c.SolutionStream.BatchBuildCommand(39555)
		Me.chkPointAuto.UseVisualStyleBackColor = True
		'
		'chkNew
		'
		Me.chkNew.AutoSize = True
		Me.chkNew.Location = New System.Drawing.Point(15, 242)
		Me.chkNew.Name = c.SolutionStream.BatchBuildCommand(39582)
		Me.chkNew.Size = New System.Drawing.Size(194, 17)
		Me.chkNew.TabIndex = 6
		Me.chkNew.Text = c.SolutionStream.BatchBuildCommand(39595)
		Me.chkNew.UseVisualStyleBackColor = True
		'
		'chkLinePoint
		'
		Me.chkLinePoint.AutoSize = True
		Me.chkLinePoint.Checked = True
		Me.chkLinePoint.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkLinePoint.Location = New System.Drawing.Point(15, 265)
		Me.chkLinePoint.Name = c.SolutionStream.BatchBuildCommand(39656)
		Me.chkLinePoint.Size = New System.Drawing.Size(325, 17)
		Me.chkLinePoint.TabIndex = 7
		Me.chkLinePoint.Text = c.SolutionStream.BatchBuildCommand(39681)
		Me.chkLinePoint.UseVisualStyleBackColor = True
		'
		'fraReport
		'
		Me.fraReport.Controls.Add(Me.lblPointName)
		Me.fraReport.Controls.Add(Me.Label8)
		Me.fraReport.Controls.Add(Me.lblReportCount)
		Me.fraReport.Controls.Add(Me.Label7)
		Me.fraReport.Location = New System.Drawing.Point(10, 288)
		Me.fraReport.Name = c.SolutionStream.BatchBuildCommand(39786)
		Me.fraReport.Size = New System.Drawing.Size(353, 37)
		Me.fraReport.TabIndex = 8
		Me.fraReport.TabStop = False
		Me.fraReport.Text = c.SolutionStream.BatchBuildCommand(39805)
		'
		'lblPointName
		'
		Me.lblPointName.Location = New System.Drawing.Point(238, 16)
		Me.lblPointName.Name = c.SolutionStream.BatchBuildCommand(39816)
		Me.lblPointName.Size = New System.Drawing.Size(103, 16)
		Me.lblPointName.TabIndex = 3
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(142, 16)
		Me.Label8.Name = c.SolutionStream.BatchBuildCommand(27849)
		Me.Label8.Size = New System.Drawing.Size(97, 13)
		Me.Label8.TabIndex = 2
		Me.Label8.Text = c.SolutionStream.BatchBuildCommand(39841)
		'
		'lblReportCount
		'
		Me.lblReportCount.AutoSize = True
		Me.lblReportCount.Location = New System.Drawing.Point(90, 16)
		Me.lblReportCount.Name = c.SolutionStream.BatchBuildCommand(39874)
		Me.lblReportCount.Size = New System.Drawing.Size(13, 13)
		Me.lblReportCount.TabIndex = 1
		Me.lblReportCount.Text = c.SolutionStream.BatchBuildCommand(1158)
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(6, 16)
		Me.Label7.Name = c.SolutionStream.BatchBuildCommand(27975)
		Me.Label7.Size = New System.Drawing.Size(84, 13)
		Me.Label7.TabIndex = 0
		Me.Label7.Text = c.SolutionStream.BatchBuildCommand(39903)
		'
		'btnInsert
		'
		Me.btnInsert.Location = New System.Drawing.Point(40, 331)
		Me.btnInsert.Name = c.SolutionStream.BatchBuildCommand(39932)
		Me.btnInsert.Size = New System.Drawing.Size(116, 29)
		Me.btnInsert.TabIndex = 9
		Me.btnInsert.Text = c.SolutionStream.BatchBuildCommand(39951)
		Me.btnInsert.UseVisualStyleBackColor = True
		'
		'BtnAboutClose
		'
		Me.BtnAboutClose.Location = New System.Drawing.Point(224, 331)
		Me.BtnAboutClose.Name = c.SolutionStream.BatchBuildCommand(39960)
		Me.BtnAboutClose.Size = New System.Drawing.Size(116, 29)
		Me.BtnAboutClose.TabIndex = 10
		Me.BtnAboutClose.Text = c.SolutionStream.BatchBuildCommand(23573)
		Me.BtnAboutClose.UseVisualStyleBackColor = True
		'
		'LblIns_Zona
		'
		Me.LblIns_Zona.Enabled = False
		Me.LblIns_Zona.Location = New System.Drawing.Point(530, 106)
		Me.LblIns_Zona.Name = c.SolutionStream.BatchBuildCommand(39987)
		Me.LblIns_Zona.Size = New System.Drawing.Size(69, 13)
		Me.LblIns_Zona.TabIndex = 13
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.Enabled = False
		Me.Label13.Location = New System.Drawing.Point(489, 106)
		Me.Label13.Name = c.SolutionStream.BatchBuildCommand(31595)
		Me.Label13.Size = New System.Drawing.Size(32, 13)
		Me.Label13.TabIndex = 12
		Me.Label13.Text = c.SolutionStream.BatchBuildCommand(40010)
		'
		'LblIns_E
		'
		Me.LblIns_E.Enabled = False
		Me.LblIns_E.Location = New System.Drawing.Point(609, 82)
		Me.LblIns_E.Name = c.SolutionStream.BatchBuildCommand(40019)
		Me.LblIns_E.Size = New System.Drawing.Size(120, 15)
		Me.LblIns_E.TabIndex = 11
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.Enabled = False
		Me.Label12.Location = New System.Drawing.Point(545, 82)
		Me.Label12.Name = c.SolutionStream.BatchBuildCommand(40036)
		Me.Label12.Size = New System.Drawing.Size(58, 13)
		Me.Label12.TabIndex = 10
		Me.Label12.Text = c.SolutionStream.BatchBuildCommand(39043)
		'
		'LblIns_N
		'
		Me.LblIns_N.Enabled = False
		Me.LblIns_N.Location = New System.Drawing.Point(465, 82)
		Me.LblIns_N.Name = c.SolutionStream.BatchBuildCommand(40051)
		Me.LblIns_N.Size = New System.Drawing.Size(74, 13)
		Me.LblIns_N.TabIndex = 9
		Me.LblIns_N.Text = c.SolutionStream.BatchBuildCommand(1158)
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.Enabled = False
		Me.Label11.Location = New System.Drawing.Point(405, 82)
		Me.Label11.Name = c.SolutionStream.BatchBuildCommand(40068)
		Me.Label11.Size = New System.Drawing.Size(54, 13)
		Me.Label11.TabIndex = 8
		Me.Label11.Text = c.SolutionStream.BatchBuildCommand(39064)
		'
		'LblInsL
		'
		Me.LblInsL.Enabled = False
		Me.LblInsL.Location = New System.Drawing.Point(616, 55)
		Me.LblInsL.Name = c.SolutionStream.BatchBuildCommand(40083)
		Me.LblInsL.Size = New System.Drawing.Size(94, 15)
		Me.LblInsL.TabIndex = 7
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Enabled = False
		Me.Label10.Location = New System.Drawing.Point(545, 55)
		Me.Label10.Name = c.SolutionStream.BatchBuildCommand(40098)
		Me.Label10.Size = New System.Drawing.Size(62, 13)
		Me.Label10.TabIndex = 6
		Me.Label10.Text = c.SolutionStream.BatchBuildCommand(2024)
		'
		'LblInsB
		'
		Me.LblInsB.Enabled = False
		Me.LblInsB.Location = New System.Drawing.Point(471, 55)
		Me.LblInsB.Name = c.SolutionStream.BatchBuildCommand(40113)
		Me.LblInsB.Size = New System.Drawing.Size(68, 14)
		Me.LblInsB.TabIndex = 5
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Enabled = False
		Me.Label9.Location = New System.Drawing.Point(405, 55)
		Me.Label9.Name = c.SolutionStream.BatchBuildCommand(40128)
		Me.Label9.Size = New System.Drawing.Size(60, 13)
		Me.Label9.TabIndex = 4
		Me.Label9.Text = c.SolutionStream.BatchBuildCommand(39296)
		'
		'frmInsertPoint
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(370, 367)
		Me.Controls.Add(Me.Frame6)
		Me.Controls.Add(Me.LblIns_Zona)
		Me.Controls.Add(Me.BtnAboutClose)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.btnInsert)
		Me.Controls.Add(Me.LblIns_E)
		Me.Controls.Add(Me.fraReport)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.chkLinePoint)
		Me.Controls.Add(Me.LblIns_N)
		Me.Controls.Add(Me.chkNew)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.chkPointAuto)
		Me.Controls.Add(Me.LblInsL)
		Me.Controls.Add(Me.txtPointName)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.LblInsB)
		Me.Controls.Add(Me.lblPointGr)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.mpaInsPntCoord)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = c.SolutionStream.BatchBuildCommand(40141)
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = c.SolutionStream.BatchBuildCommand(40170)
		Me.mpaInsPntCoord.ResumeLayout(False)
		Me.PageLocal.ResumeLayout(False)
		Me.Frame5.ResumeLayout(False)
		Me.Frame5.PerformLayout()
		Me.Frame6.ResumeLayout(False)
		Me.Frame6.PerformLayout()
		Me.fraReport.ResumeLayout(False)
		Me.fraReport.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents mpaInsPntCoord As System.Windows.Forms.TabControl
    Friend WithEvents PageLocal As System.Windows.Forms.TabPage
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLocalE As System.Windows.Forms.TextBox
    Friend WithEvents txtLocalN As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnGetCoordLocal As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblPointGr As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPointName As System.Windows.Forms.TextBox
    Friend WithEvents chkPointAuto As System.Windows.Forms.CheckBox
    Friend WithEvents chkNew As System.Windows.Forms.CheckBox
    Friend WithEvents chkLinePoint As System.Windows.Forms.CheckBox
    Friend WithEvents fraReport As System.Windows.Forms.GroupBox
    Friend WithEvents lblReportCount As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblPointName As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents BtnAboutClose As System.Windows.Forms.Button
    Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLngPlkv3 As System.Windows.Forms.TextBox
    Friend WithEvents txtLatPlkv3 As System.Windows.Forms.TextBox
    Friend WithEvents txtLngPlkv2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLatPlkv2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLngPlkv1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLatPlkv1 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboFormatGeoCoordPlkv As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtZonePlkv As System.Windows.Forms.TextBox
    Friend WithEvents LblIns_Zona As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LblIns_E As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LblIns_N As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LblInsL As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LblInsB As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
End Namespace
