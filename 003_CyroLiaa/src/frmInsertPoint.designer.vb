<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInsertPoint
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
        Me.mpaInsPntCoord = New System.Windows.Forms.TabControl
        Me.PageLocal = New System.Windows.Forms.TabPage
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.btnGetCoordLocal = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtLocalE = New System.Windows.Forms.TextBox
        Me.txtLocalN = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.txtZonePlkv = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.cboFormatGeoCoordPlkv = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtLngPlkv3 = New System.Windows.Forms.TextBox
        Me.txtLatPlkv3 = New System.Windows.Forms.TextBox
        Me.txtLngPlkv2 = New System.Windows.Forms.TextBox
        Me.txtLatPlkv2 = New System.Windows.Forms.TextBox
        Me.txtLngPlkv1 = New System.Windows.Forms.TextBox
        Me.txtLatPlkv1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblPointGr = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPointName = New System.Windows.Forms.TextBox
        Me.chkPointAuto = New System.Windows.Forms.CheckBox
        Me.chkNew = New System.Windows.Forms.CheckBox
        Me.chkLinePoint = New System.Windows.Forms.CheckBox
        Me.fraReport = New System.Windows.Forms.GroupBox
        Me.lblPointName = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblReportCount = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnInsert = New System.Windows.Forms.Button
        Me.BtnAboutClose = New System.Windows.Forms.Button
        Me.LblIns_Zona = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.LblIns_E = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.LblIns_N = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.LblInsL = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.LblInsB = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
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
        Me.mpaInsPntCoord.Location = New System.Drawing.Point(0, 1)
        Me.mpaInsPntCoord.Name = "mpaInsPntCoord"
        Me.mpaInsPntCoord.SelectedIndex = 0
        Me.mpaInsPntCoord.Size = New System.Drawing.Size(813, 242)
        Me.mpaInsPntCoord.TabIndex = 6
        '
        'PageLocal
        '
        Me.PageLocal.BackColor = System.Drawing.SystemColors.Window
        Me.PageLocal.Controls.Add(Me.Frame5)
        Me.PageLocal.Location = New System.Drawing.Point(4, 22)
        Me.PageLocal.Name = "PageLocal"
        Me.PageLocal.Padding = New System.Windows.Forms.Padding(3)
        Me.PageLocal.Size = New System.Drawing.Size(805, 216)
        Me.PageLocal.TabIndex = 0
        Me.PageLocal.Text = ""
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
        Me.Frame5.Location = New System.Drawing.Point(1, 24)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(277, 187)
        Me.Frame5.TabIndex = 7
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Titik"
        '
        'btnGetCoordLocal
        '
        Me.btnGetCoordLocal.Location = New System.Drawing.Point(106, 12)
        Me.btnGetCoordLocal.Name = "btnGetCoordLocal"
        Me.btnGetCoordLocal.Size = New System.Drawing.Size(159, 31)
        Me.btnGetCoordLocal.TabIndex = 0
        Me.btnGetCoordLocal.Text = "Add Data Save As"
        Me.btnGetCoordLocal.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Koordinat"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Koordinat"
        '
        'txtLocalE
        '
        Me.txtLocalE.Location = New System.Drawing.Point(90, 138)
        Me.txtLocalE.Name = "txtLocalE"
        Me.txtLocalE.Size = New System.Drawing.Size(114, 20)
        Me.txtLocalE.TabIndex = 15
        Me.txtLocalE.Text = "0"
        Me.txtLocalE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLocalN
        '
        Me.txtLocalN.Location = New System.Drawing.Point(91, 107)
        Me.txtLocalN.Name = "txtLocalN"
        Me.txtLocalN.Size = New System.Drawing.Size(114, 20)
        Me.txtLocalN.TabIndex = 14
        Me.txtLocalN.Text = "0"
        Me.txtLocalN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 141)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Border (m)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 111)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Hari"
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
        Me.Frame6.Location = New System.Drawing.Point(159, 348)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(811, 104)
        Me.Frame6.TabIndex = 20
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Titik"
        '
        'txtZonePlkv
        '
        Me.txtZonePlkv.Location = New System.Drawing.Point(449, 81)
        Me.txtZonePlkv.Name = "txtZonePlkv"
        Me.txtZonePlkv.Size = New System.Drawing.Size(349, 20)
        Me.txtZonePlkv.TabIndex = 19
        Me.txtZonePlkv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(9, 83)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(86, 13)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Koordinat Patok"
        '
        'cboFormatGeoCoordPlkv
        '
        Me.cboFormatGeoCoordPlkv.FormattingEnabled = True
        Me.cboFormatGeoCoordPlkv.Location = New System.Drawing.Point(101, 79)
        Me.cboFormatGeoCoordPlkv.Name = "cboFormatGeoCoordPlkv"
        Me.cboFormatGeoCoordPlkv.Size = New System.Drawing.Size(157, 21)
        Me.cboFormatGeoCoordPlkv.TabIndex = 17
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(593, 59)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(13, 13)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "E"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(593, 38)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(13, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "E"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(593, 14)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(13, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "E"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(770, 39)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(34, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "m km"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(769, 62)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(34, 13)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "m km"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(772, 14)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 13)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "m km"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(757, 14)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 13)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "m km"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(256, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Lat 3 -->"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(256, 38)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Lat 3 -->"
        '
        'txtLngPlkv3
        '
        Me.txtLngPlkv3.Location = New System.Drawing.Point(629, 56)
        Me.txtLngPlkv3.Name = "txtLngPlkv3"
        Me.txtLngPlkv3.Size = New System.Drawing.Size(137, 20)
        Me.txtLngPlkv3.TabIndex = 20
        Me.txtLngPlkv3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLatPlkv3
        '
        Me.txtLatPlkv3.Location = New System.Drawing.Point(113, 56)
        Me.txtLatPlkv3.Name = "txtLatPlkv3"
        Me.txtLatPlkv3.Size = New System.Drawing.Size(136, 20)
        Me.txtLatPlkv3.TabIndex = 17
        Me.txtLatPlkv3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLngPlkv2
        '
        Me.txtLngPlkv2.Location = New System.Drawing.Point(628, 33)
        Me.txtLngPlkv2.Name = "txtLngPlkv2"
        Me.txtLngPlkv2.Size = New System.Drawing.Size(137, 20)
        Me.txtLngPlkv2.TabIndex = 25
        Me.txtLngPlkv2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLatPlkv2
        '
        Me.txtLatPlkv2.Location = New System.Drawing.Point(113, 34)
        Me.txtLatPlkv2.Name = "txtLatPlkv2"
        Me.txtLatPlkv2.Size = New System.Drawing.Size(136, 20)
        Me.txtLatPlkv2.TabIndex = 16
        Me.txtLatPlkv2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLngPlkv1
        '
        Me.txtLngPlkv1.Location = New System.Drawing.Point(623, 10)
        Me.txtLngPlkv1.Name = "txtLngPlkv1"
        Me.txtLngPlkv1.Size = New System.Drawing.Size(139, 20)
        Me.txtLngPlkv1.TabIndex = 26
        Me.txtLngPlkv1.Text = "0"
        Me.txtLngPlkv1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLatPlkv1
        '
        Me.txtLatPlkv1.Location = New System.Drawing.Point(113, 12)
        Me.txtLatPlkv1.Name = "txtLatPlkv1"
        Me.txtLatPlkv1.Size = New System.Drawing.Size(137, 20)
        Me.txtLatPlkv1.TabIndex = 18
        Me.txtLatPlkv1.Text = "0"
        Me.txtLatPlkv1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Border (m)"
        '
        'lblPointGr
        '
        Me.lblPointGr.Location = New System.Drawing.Point(529, 56)
        Me.lblPointGr.Name = "lblPointGr"
        Me.lblPointGr.Size = New System.Drawing.Size(124, 13)
        Me.lblPointGr.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 177)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Border (m)"
        '
        'txtPointName
        '
        Me.txtPointName.Enabled = False
        Me.txtPointName.Location = New System.Drawing.Point(114, 74)
        Me.txtPointName.Name = "txtPointName"
        Me.txtPointName.Size = New System.Drawing.Size(151, 20)
        Me.txtPointName.TabIndex = 15
        '
        'chkPointAuto
        '
        Me.chkPointAuto.AutoSize = True
        Me.chkPointAuto.Checked = True
        Me.chkPointAuto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPointAuto.Location = New System.Drawing.Point(101, 26)
        Me.chkPointAuto.Name = "chkPointAuto"
        Me.chkPointAuto.Size = New System.Drawing.Size(67, 17)
        Me.chkPointAuto.TabIndex = 13
        Me.chkPointAuto.Text = "Add Text"
        Me.chkPointAuto.UseVisualStyleBackColor = True
        '
        'chkNew
        '
        Me.chkNew.AutoSize = True
        Me.chkNew.Location = New System.Drawing.Point(595, 379)
        Me.chkNew.Name = "chkNew"
        Me.chkNew.Size = New System.Drawing.Size(131, 17)
        Me.chkNew.TabIndex = 14
        Me.chkNew.Text = "@Titik Kontrol Perhitungan"
        Me.chkNew.UseVisualStyleBackColor = True
        '
        'chkLinePoint
        '
        Me.chkLinePoint.AutoSize = True
        Me.chkLinePoint.Checked = True
        Me.chkLinePoint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLinePoint.Location = New System.Drawing.Point(181, 26)
        Me.chkLinePoint.Name = "chkLinePoint"
        Me.chkLinePoint.Size = New System.Drawing.Size(79, 17)
        Me.chkLinePoint.TabIndex = 12
        Me.chkLinePoint.Text = "Multi Polis"
        Me.chkLinePoint.UseVisualStyleBackColor = True
        '
        'fraReport
        '
        Me.fraReport.Controls.Add(Me.lblPointName)
        Me.fraReport.Controls.Add(Me.Label8)
        Me.fraReport.Controls.Add(Me.lblReportCount)
        Me.fraReport.Controls.Add(Me.Label7)
        Me.fraReport.Location = New System.Drawing.Point(431, 24)
        Me.fraReport.Name = "fraReport"
        Me.fraReport.Size = New System.Drawing.Size(378, 63)
        Me.fraReport.TabIndex = 8
        Me.fraReport.TabStop = False
        Me.fraReport.Text = "Insert"
        '
        'lblPointName
        '
        Me.lblPointName.Location = New System.Drawing.Point(529, 105)
        Me.lblPointName.Name = "lblPointName"
        Me.lblPointName.Size = New System.Drawing.Size(78, 13)
        Me.lblPointName.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(533, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Titik Tekstual 1"
        '
        'lblReportCount
        '
        Me.lblReportCount.AutoSize = True
        Me.lblReportCount.Location = New System.Drawing.Point(11, -163)
        Me.lblReportCount.Name = "lblReportCount"
        Me.lblReportCount.Size = New System.Drawing.Size(117, 13)
        Me.lblReportCount.TabIndex = 18
        Me.lblReportCount.Text = "-"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, -123)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(117, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "dlgCoordinateVB6Label5"
        '
        'btnInsert
        '
        Me.btnInsert.Location = New System.Drawing.Point(255, 138)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(125, 34)
        Me.btnInsert.TabIndex = 11
        Me.btnInsert.Text = "Build"
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'BtnAboutClose
        '
        Me.BtnAboutClose.Location = New System.Drawing.Point(130, 137)
        Me.BtnAboutClose.Name = "BtnAboutClose"
        Me.BtnAboutClose.Size = New System.Drawing.Size(115, 33)
        Me.BtnAboutClose.TabIndex = 11
        Me.BtnAboutClose.Text = "Tutup"
        Me.BtnAboutClose.UseVisualStyleBackColor = True
        '
        'LblIns_Zona
        '
        Me.LblIns_Zona.Enabled = False
        Me.LblIns_Zona.Location = New System.Drawing.Point(122, 26)
        Me.LblIns_Zona.Name = "LblIns_Zona"
        Me.LblIns_Zona.Size = New System.Drawing.Size(22, 17)
        Me.LblIns_Zona.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Enabled = False
        Me.Label13.Location = New System.Drawing.Point(129, 27)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Direct"
        '
        'LblIns_E
        '
        Me.LblIns_E.Enabled = False
        Me.LblIns_E.Location = New System.Drawing.Point(533, 131)
        Me.LblIns_E.Name = "LblIns_E"
        Me.LblIns_E.Size = New System.Drawing.Size(91, 13)
        Me.LblIns_E.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Enabled = False
        Me.Label12.Location = New System.Drawing.Point(518, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(119, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Border (m)"
        '
        'LblIns_N
        '
        Me.LblIns_N.Enabled = False
        Me.LblIns_N.Location = New System.Drawing.Point(534, 31)
        Me.LblIns_N.Name = "LblIns_N"
        Me.LblIns_N.Size = New System.Drawing.Size(78, 13)
        Me.LblIns_N.TabIndex = 1
        Me.LblIns_N.Text = "-"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Enabled = False
        Me.Label11.Location = New System.Drawing.Point(8, 278)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(115, 13)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Hari"
        '
        'LblInsL
        '
        Me.LblInsL.Enabled = False
        Me.LblInsL.Location = New System.Drawing.Point(536, 17)
        Me.LblInsL.Name = "LblInsL"
        Me.LblInsL.Size = New System.Drawing.Size(78, 13)
        Me.LblInsL.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Enabled = False
        Me.Label10.Location = New System.Drawing.Point(518, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "E"
        '
        'LblInsB
        '
        Me.LblInsB.Enabled = False
        Me.LblInsB.Location = New System.Drawing.Point(519, 117)
        Me.LblInsB.Name = "LblInsB"
        Me.LblInsB.Size = New System.Drawing.Size(62, 13)
        Me.LblInsB.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Enabled = False
        Me.Label9.Location = New System.Drawing.Point(521, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(114, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "E"
        '
        'InsertPntCoord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(813, 243)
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
        Me.Name = "InsertPntCoord"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Insert Point Coordinates"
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
