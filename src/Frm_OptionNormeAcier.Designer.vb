<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OptionNormeAcier
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmd_Annuler = New System.Windows.Forms.Button()
        Me.cmd_Valider = New System.Windows.Forms.Button()
        Me.grp_Norme = New System.Windows.Forms.GroupBox()
        Me.opt_EN1993 = New System.Windows.Forms.RadioButton()
        Me.opt_EN10025 = New System.Windows.Forms.RadioButton()
        Me.etq_Norme = New System.Windows.Forms.Label()
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        Me.grp_Entete = New System.Windows.Forms.GroupBox()
        Me.etq_Entete = New System.Windows.Forms.Label()
        Me.grp_Norme.SuspendLayout()
        Me.grp_Entete.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(144, 201)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 12
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(232, 201)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 11
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_Norme
        '
        Me.grp_Norme.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Norme.Controls.Add(Me.opt_EN1993)
        Me.grp_Norme.Controls.Add(Me.opt_EN10025)
        Me.grp_Norme.Controls.Add(Me.etq_Norme)
        Me.grp_Norme.Location = New System.Drawing.Point(12, 77)
        Me.grp_Norme.Name = "grp_Norme"
        Me.grp_Norme.Size = New System.Drawing.Size(302, 118)
        Me.grp_Norme.TabIndex = 13
        Me.grp_Norme.TabStop = False
        '
        'opt_EN1993
        '
        Me.opt_EN1993.AutoSize = True
        Me.opt_EN1993.Location = New System.Drawing.Point(26, 77)
        Me.opt_EN1993.Name = "opt_EN1993"
        Me.opt_EN1993.Size = New System.Drawing.Size(85, 17)
        Me.opt_EN1993.TabIndex = 2
        Me.opt_EN1993.TabStop = True
        Me.opt_EN1993.Text = "opt_EN1993"
        Me.opt_EN1993.UseVisualStyleBackColor = True
        '
        'opt_EN10025
        '
        Me.opt_EN10025.AutoSize = True
        Me.opt_EN10025.Location = New System.Drawing.Point(26, 54)
        Me.opt_EN10025.Name = "opt_EN10025"
        Me.opt_EN10025.Size = New System.Drawing.Size(91, 17)
        Me.opt_EN10025.TabIndex = 1
        Me.opt_EN10025.TabStop = True
        Me.opt_EN10025.Text = "opt_EN10025"
        Me.opt_EN10025.UseVisualStyleBackColor = True
        '
        'etq_Norme
        '
        Me.etq_Norme.ForeColor = System.Drawing.Color.MediumBlue
        Me.etq_Norme.Location = New System.Drawing.Point(14, 23)
        Me.etq_Norme.Name = "etq_Norme"
        Me.etq_Norme.Size = New System.Drawing.Size(270, 24)
        Me.etq_Norme.TabIndex = 0
        Me.etq_Norme.Text = "etq_Norme"
        '
        'grp_Entete
        '
        Me.grp_Entete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Entete.Controls.Add(Me.etq_Entete)
        Me.grp_Entete.Location = New System.Drawing.Point(12, 12)
        Me.grp_Entete.Name = "grp_Entete"
        Me.grp_Entete.Size = New System.Drawing.Size(302, 59)
        Me.grp_Entete.TabIndex = 14
        Me.grp_Entete.TabStop = False
        Me.grp_Entete.Text = "grp_Entete"
        '
        'etq_Entete
        '
        Me.etq_Entete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Entete.ForeColor = System.Drawing.Color.RoyalBlue
        Me.etq_Entete.Location = New System.Drawing.Point(6, 22)
        Me.etq_Entete.Name = "etq_Entete"
        Me.etq_Entete.Size = New System.Drawing.Size(290, 17)
        Me.etq_Entete.TabIndex = 0
        Me.etq_Entete.Text = "etq_Entete"
        Me.etq_Entete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Frm_OptionNormeAcier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(326, 237)
        Me.Controls.Add(Me.grp_Entete)
        Me.Controls.Add(Me.grp_Norme)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "340")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_OptionNormeAcier"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_OptionNormeAcier"
        Me.grp_Norme.ResumeLayout(False)
        Me.grp_Norme.PerformLayout()
        Me.grp_Entete.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents grp_Norme As System.Windows.Forms.GroupBox
    Friend WithEvents opt_EN1993 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_EN10025 As System.Windows.Forms.RadioButton
    Friend WithEvents etq_Norme As System.Windows.Forms.Label
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents grp_Entete As System.Windows.Forms.GroupBox
    Friend WithEvents etq_Entete As System.Windows.Forms.Label
End Class
