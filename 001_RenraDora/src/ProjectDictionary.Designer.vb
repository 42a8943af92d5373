<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectDictionary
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
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.txtZone42 = New System.Windows.Forms.TextBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboGroupAtr = New System.Windows.Forms.ComboBox
        Me.btnCalcLB = New System.Windows.Forms.Button
        Me.BtnCalcLBClose = New System.Windows.Forms.Button
        Me.Frame7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame7
        '
        Me.Frame7.Controls.Add(Me.txtZone42)
        Me.Frame7.Controls.Add(Me.Label80)
        Me.Frame7.Controls.Add(Me.Label78)
        Me.Frame7.Location = New System.Drawing.Point(PackageScope.FreeView(118832), PackageScope.FreeView(118836))
        Me.Frame7.Name = NodeEventArgs.FreeView(32655)
        Me.Frame7.Size = New System.Drawing.Size(PackageScope.FreeView(118840), PackageScope.FreeView(118844))
        Me.Frame7.TabIndex = PackageScope.FreeView(118848)
        Me.Frame7.TabStop = PackageScope.FreeView(118852) <> 0
        Me.Frame7.Text = NodeEventArgs.FreeView(32668)
        '
        'txtZone42
        '
        Me.txtZone42.Location = New System.Drawing.Point(PackageScope.FreeView(118856), PackageScope.FreeView(118860))
        Me.txtZone42.Name = NodeEventArgs.FreeView(32717)
        Me.txtZone42.Size = New System.Drawing.Size(PackageScope.FreeView(118864), PackageScope.FreeView(118868))
        Me.txtZone42.TabIndex = PackageScope.FreeView(118872)
        '
        'Label80
        '
        Me.Label80.AutoSize = PackageScope.FreeView(118876) <> 0
        Me.Label80.Location = New System.Drawing.Point(PackageScope.FreeView(118880), PackageScope.FreeView(118884))
        Me.Label80.Name = NodeEventArgs.FreeView(32736)
        Me.Label80.Size = New System.Drawing.Size(PackageScope.FreeView(118888), PackageScope.FreeView(118892))
        Me.Label80.TabIndex = PackageScope.FreeView(118896)
        Me.Label80.Text = NodeEventArgs.FreeView(32751)
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(PackageScope.FreeView(118900), PackageScope.FreeView(118904))
        Me.Label78.Name = NodeEventArgs.FreeView(32784)
        Me.Label78.Size = New System.Drawing.Size(PackageScope.FreeView(118908), PackageScope.FreeView(118912))
        Me.Label78.TabIndex = PackageScope.FreeView(118916)
        Me.Label78.Text = NodeEventArgs.FreeView(32799)
        '
        'Label1
        '
        Me.Label1.AutoSize = PackageScope.FreeView(118920) <> 0
        Me.Label1.Location = New System.Drawing.Point(PackageScope.FreeView(118924), PackageScope.FreeView(118928))
        Me.Label1.Name = NodeEventArgs.FreeView(27888)
        Me.Label1.Size = New System.Drawing.Size(PackageScope.FreeView(118932), PackageScope.FreeView(118936))
        Me.Label1.TabIndex = PackageScope.FreeView(118940)
        Me.Label1.Text = NodeEventArgs.FreeView(32820)
        '
        'cboGroupAtr
        '
        Me.cboGroupAtr.DropDownStyle = CType(PackageScope.FreeView(118944), System.Windows.Forms.ComboBoxStyle)
        Me.cboGroupAtr.FormattingEnabled = PackageScope.FreeView(118948) <> 0
        Me.cboGroupAtr.Location = New System.Drawing.Point(PackageScope.FreeView(118952), PackageScope.FreeView(118956))
        Me.cboGroupAtr.Name = NodeEventArgs.FreeView(32845)
        Me.cboGroupAtr.Size = New System.Drawing.Size(PackageScope.FreeView(118960), PackageScope.FreeView(118964))
        Me.cboGroupAtr.TabIndex = PackageScope.FreeView(118968)
        '
        'btnCalcLB
        '
        Me.btnCalcLB.Location = New System.Drawing.Point(PackageScope.FreeView(118972), PackageScope.FreeView(118976))
        Me.btnCalcLB.Name = NodeEventArgs.FreeView(32868)
        Me.btnCalcLB.Size = New System.Drawing.Size(PackageScope.FreeView(118980), PackageScope.FreeView(118984))
        Me.btnCalcLB.TabIndex = PackageScope.FreeView(118988)
        Me.btnCalcLB.Text = NodeEventArgs.FreeView(32887)
        Me.btnCalcLB.UseVisualStyleBackColor = PackageScope.FreeView(118992) <> 0
        '
        'BtnCalcLBClose
        '
        Me.BtnCalcLBClose.Location = New System.Drawing.Point(PackageScope.FreeView(118996), PackageScope.FreeView(119000))
        Me.BtnCalcLBClose.Name = NodeEventArgs.FreeView(32906)
        Me.BtnCalcLBClose.Size = New System.Drawing.Size(PackageScope.FreeView(119004), PackageScope.FreeView(119008))
        Me.BtnCalcLBClose.TabIndex = PackageScope.FreeView(119012)
        Me.BtnCalcLBClose.Text = NodeEventArgs.FreeView(1795)
        Me.BtnCalcLBClose.UseVisualStyleBackColor = PackageScope.FreeView(119016) <> 0
        '
        'ProjectDictionary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(PackageScope.zz(119020), PackageScope.zz(119024))
        Me.AutoScaleMode = CType(PackageScope.FreeView(119028), System.Windows.Forms.AutoScaleMode)
        Me.ClientSize = New System.Drawing.Size(PackageScope.FreeView(119032), PackageScope.FreeView(119036))
        Me.Controls.Add(Me.BtnCalcLBClose)
        Me.Controls.Add(Me.btnCalcLB)
        Me.Controls.Add(Me.cboGroupAtr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Frame7)
        Me.FormBorderStyle = CType(PackageScope.FreeView(119040), System.Windows.Forms.FormBorderStyle)
        Me.MaximizeBox = PackageScope.FreeView(119044) <> 0
        Me.MinimizeBox = PackageScope.FreeView(119048) <> 0
        Me.Name = NodeEventArgs.FreeView(32935)
        Me.ShowIcon = PackageScope.FreeView(119052) <> 0
        Me.StartPosition = CType(PackageScope.FreeView(119056), System.Windows.Forms.FormStartPosition)
        Me.Text = NodeEventArgs.FreeView(32954)
        Me.Frame7.ResumeLayout(PackageScope.FreeView(119060) <> 0)
        Me.Frame7.PerformLayout()
        Me.ResumeLayout(PackageScope.FreeView(119064) <> 0)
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
