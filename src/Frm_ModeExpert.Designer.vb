<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ModeExpert
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.etq_Expert = New System.Windows.Forms.Label
        Me.txt_Expert = New System.Windows.Forms.TextBox
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'etq_Expert
        '
        Me.etq_Expert.AutoSize = True
        Me.etq_Expert.Location = New System.Drawing.Point(12, 15)
        Me.etq_Expert.Name = "etq_Expert"
        Me.etq_Expert.TabIndex = 0
        Me.etq_Expert.Text = "etq_Expert"
        '
        'txt_Expert
        '
        Me.txt_Expert.Location = New System.Drawing.Point(12, 36)
        Me.txt_Expert.Name = "txt_Expert"
        Me.txt_Expert.Size = New System.Drawing.Size(276, 20)
        Me.txt_Expert.TabIndex = 1
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Location = New System.Drawing.Point(126, 68)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(78, 24)
        Me.cmd_Valider.TabIndex = 2
        Me.cmd_Valider.Text = "OK"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(210, 68)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(78, 24)
        Me.cmd_Annuler.TabIndex = 3
        Me.cmd_Annuler.Text = "Cancel"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'Frm_ModeExpert
        '
        Me.AcceptButton = Me.cmd_Valider
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Annuler
        Me.ClientSize = New System.Drawing.Size(300, 104)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.Controls.Add(Me.txt_Expert)
        Me.Controls.Add(Me.etq_Expert)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_ModeExpert"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Expert"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents etq_Expert As System.Windows.Forms.Label
    Friend WithEvents txt_Expert As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
End Class
