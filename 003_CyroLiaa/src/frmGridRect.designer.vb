<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGridRect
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.cboGridScaleDrw = New System.Windows.Forms.ComboBox()
        Me.txtGridCell = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.BtnGridClose = New System.Windows.Forms.Button()
        Me.btnGridOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label81
        '
        Me.Label81.AutoSize = SolutionSite.ReduceProject(130436) <> 0
        Me.Label81.Location = New System.Drawing.Point(SolutionSite.ReduceProject(130440), SolutionSite.ReduceProject(130444))
        Me.Label81.Name = VectorDesigner.ReduceProject(38472)
        Me.Label81.Size = New System.Drawing.Size(SolutionSite.ReduceProject(130448), SolutionSite.ReduceProject(130452))
        Me.Label81.TabIndex = SolutionSite.ReduceProject(130456)
        Me.Label81.Text = VectorDesigner.ReduceProject(37897)
        '
        'cboGridScaleDrw
        '
        Me.cboGridScaleDrw.DropDownStyle = CType(SolutionSite.ReduceProject(130460), System.Windows.Forms.ComboBoxStyle)
        Me.cboGridScaleDrw.FormattingEnabled = SolutionSite.ReduceProject(130464) <> 0
        Me.cboGridScaleDrw.Location = New System.Drawing.Point(SolutionSite.ReduceProject(130468), SolutionSite.ReduceProject(130472))
        Me.cboGridScaleDrw.Name = VectorDesigner.ReduceProject(37928)
        Me.cboGridScaleDrw.Size = New System.Drawing.Size(SolutionSite.ReduceProject(130476), SolutionSite.ReduceProject(130480))
        Me.cboGridScaleDrw.TabIndex = SolutionSite.ReduceProject(130484)
        '
        'txtGridCell
        '
        Me.txtGridCell.Location = New System.Drawing.Point(SolutionSite.ReduceProject(130488), SolutionSite.ReduceProject(130492))
        Me.txtGridCell.Name = VectorDesigner.ReduceProject(38487)
        Me.txtGridCell.Size = New System.Drawing.Size(SolutionSite.ReduceProject(130496), SolutionSite.ReduceProject(130500))
        Me.txtGridCell.TabIndex = SolutionSite.ReduceProject(130504)
        '
        'Label82
        '
        Me.Label82.AutoSize = SolutionSite.ReduceProject(130508) <> 0
        Me.Label82.Location = New System.Drawing.Point(SolutionSite.ReduceProject(130512), SolutionSite.ReduceProject(130516))
        Me.Label82.Name = VectorDesigner.ReduceProject(38510)
        Me.Label82.Size = New System.Drawing.Size(SolutionSite.ReduceProject(130520), SolutionSite.ReduceProject(130524))
        Me.Label82.TabIndex = SolutionSite.ReduceProject(130528)
        Me.Label82.Text = VectorDesigner.ReduceProject(38525)
        '
        'BtnGridClose
        '
        Me.BtnGridClose.Location = New System.Drawing.Point(SolutionSite.ReduceProject(130532), SolutionSite.ReduceProject(130536))
        Me.BtnGridClose.Name = VectorDesigner.ReduceProject(37959)
        Me.BtnGridClose.Size = New System.Drawing.Size(SolutionSite.ReduceProject(130540), SolutionSite.ReduceProject(130544))
        Me.BtnGridClose.TabIndex = SolutionSite.ReduceProject(130548)
        Me.BtnGridClose.Text = VectorDesigner.ReduceProject(1779)
        Me.BtnGridClose.UseVisualStyleBackColor = SolutionSite.ReduceProject(130552) <> 0
        '
        'btnGridOK
        '
        Me.btnGridOK.Location = New System.Drawing.Point(SolutionSite.ReduceProject(130556), SolutionSite.ReduceProject(130560))
        Me.btnGridOK.Name = VectorDesigner.ReduceProject(37984)
        Me.btnGridOK.Size = New System.Drawing.Size(SolutionSite.ReduceProject(130564), SolutionSite.ReduceProject(130568))
        Me.btnGridOK.TabIndex = SolutionSite.ReduceProject(130572)
        Me.btnGridOK.Text = VectorDesigner.ReduceProject(27362)
        Me.btnGridOK.UseVisualStyleBackColor = SolutionSite.ReduceProject(130576) <> 0
        '
        'NetworkQueue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(SolutionSite.zz(130580), SolutionSite.zz(130584))
        Me.AutoScaleMode = CType(SolutionSite.ReduceProject(130588), System.Windows.Forms.AutoScaleMode)
        Me.ClientSize = New System.Drawing.Size(SolutionSite.ReduceProject(130592), SolutionSite.ReduceProject(130596))
        Me.Controls.Add(Me.btnGridOK)
        Me.Controls.Add(Me.BtnGridClose)
        Me.Controls.Add(Me.Label82)
        Me.Controls.Add(Me.txtGridCell)
        Me.Controls.Add(Me.cboGridScaleDrw)
        Me.Controls.Add(Me.Label81)
        Me.FormBorderStyle = CType(SolutionSite.ReduceProject(130600), System.Windows.Forms.FormBorderStyle)
        Me.MaximizeBox = SolutionSite.ReduceProject(130604) <> 0
        Me.MinimizeBox = SolutionSite.ReduceProject(130608) <> 0
        Me.Name = VectorDesigner.ReduceProject(38552)
        Me.ShowInTaskbar = SolutionSite.ReduceProject(130612) <> 0
        Me.StartPosition = CType(SolutionSite.ReduceProject(130616), System.Windows.Forms.FormStartPosition)
        Me.Text = VectorDesigner.ReduceProject(21192)
        Me.TopMost = SolutionSite.ReduceProject(130620) <> 0
        Me.ResumeLayout()
    End Sub

    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents cboGridScaleDrw As System.Windows.Forms.ComboBox
    Friend WithEvents txtGridCell As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents BtnGridClose As System.Windows.Forms.Button
    Friend WithEvents btnGridOK As System.Windows.Forms.Button
End Class
