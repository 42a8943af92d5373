<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ToolbarDesigner
    Inherits System.Windows.Forms.Form

    'Le Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (Me.components Is Nothing) Then
                    Me.components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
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
        Me.Frame7.Location = New System.Drawing.Point(8, 80)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(328, 216)
        Me.Frame7.TabIndex = 65
        Me.Frame7.TabStop = False
        Me.Frame7.Text = ""
        '
        'txtZone42
        '
        Me.txtZone42.Location = New System.Drawing.Point(16, 40)
        Me.txtZone42.Name = "txtZone42"
        Me.txtZone42.Size = New System.Drawing.Size(208, 20)
        Me.txtZone42.TabIndex = 67
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(248, 176)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(79, 13)
        Me.Label80.TabIndex = 72
        Me.Label80.Text = "Hauteur du Txt :"
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(216, 176)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(35, 13)
        Me.Label78.TabIndex = 73
        Me.Label78.Text = "Label6"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Label1"
        '
        'cboGroupAtr
        '
        Me.cboGroupAtr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGroupAtr.FormattingEnabled = True
        Me.cboGroupAtr.Location = New System.Drawing.Point(16, 128)
        Me.cboGroupAtr.Name = "cboGroupAtr"
        Me.cboGroupAtr.Size = New System.Drawing.Size(184, 21)
        Me.cboGroupAtr.TabIndex = 74
        '
        'btnCalcLB
        '
        Me.btnCalcLB.Location = New System.Drawing.Point(8, 408)
        Me.btnCalcLB.Name = "btnCalcLB"
        Me.btnCalcLB.Size = New System.Drawing.Size(160, 32)
        Me.btnCalcLB.TabIndex = 76
        Me.btnCalcLB.Text = "CalcHTxt"
        Me.btnCalcLB.UseVisualStyleBackColor = True
        '
        'BtnCalcLBClose
        '
        Me.BtnCalcLBClose.Location = New System.Drawing.Point(176, 408)
        Me.BtnCalcLBClose.Name = "BtnCalcLBClose"
        Me.BtnCalcLBClose.Size = New System.Drawing.Size(160, 32)
        Me.BtnCalcLBClose.TabIndex = 77
        Me.BtnCalcLBClose.Text = "Annuler"
        Me.BtnCalcLBClose.UseVisualStyleBackColor = True
        '
        'ToolbarDesigner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 449)
        Me.Controls.Add(Me.BtnCalcLBClose)
        Me.Controls.Add(Me.btnCalcLB)
        Me.Controls.Add(Me.cboGroupAtr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Frame7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ToolbarDesigner"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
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
