<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ConfigNEW_ModeExpert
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_Desactiver = New System.Windows.Forms.Button()
        Me.cmd_Valider = New System.Windows.Forms.Button()
        Me.etq_ActiverExpert = New System.Windows.Forms.Label()
        Me.txt_Expert = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btn_Desactiver)
        Me.Panel1.Controls.Add(Me.cmd_Valider)
        Me.Panel1.Controls.Add(Me.etq_ActiverExpert)
        Me.Panel1.Controls.Add(Me.txt_Expert)
        Me.Panel1.Location = New System.Drawing.Point(145, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(547, 359)
        Me.Panel1.TabIndex = 5
        '
        'btn_Desactiver
        '
        Me.btn_Desactiver.Location = New System.Drawing.Point(33, 58)
        Me.btn_Desactiver.Name = "btn_Desactiver"
        Me.btn_Desactiver.Size = New System.Drawing.Size(241, 23)
        Me.btn_Desactiver.TabIndex = 8
        Me.btn_Desactiver.Text = "btn_Desactiver"
        Me.btn_Desactiver.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Location = New System.Drawing.Point(280, 30)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 7
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'etq_ActiverExpert
        '
        Me.etq_ActiverExpert.AutoSize = True
        Me.etq_ActiverExpert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_ActiverExpert.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_ActiverExpert.Location = New System.Drawing.Point(14, 12)
        Me.etq_ActiverExpert.Name = "etq_ActiverExpert"
        Me.etq_ActiverExpert.Size = New System.Drawing.Size(52, 13)
        Me.etq_ActiverExpert.TabIndex = 2
        Me.etq_ActiverExpert.Text = "etq_Units"
        '
        'txt_Expert
        '
        Me.txt_Expert.Location = New System.Drawing.Point(33, 32)
        Me.txt_Expert.Name = "txt_Expert"
        Me.txt_Expert.Size = New System.Drawing.Size(241, 20)
        Me.txt_Expert.TabIndex = 6
        '
        'Frm_ConfigNEW_ModeExpert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 398)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_ConfigNEW_ModeExpert"
        Me.Text = "Frm_OptionsNEW_ModeExpert"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents etq_ActiverExpert As System.Windows.Forms.Label
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents txt_Expert As System.Windows.Forms.TextBox
    Friend WithEvents btn_Desactiver As System.Windows.Forms.Button
End Class
