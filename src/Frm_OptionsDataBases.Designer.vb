<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OptionsDataBases
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmd_Annuler = New System.Windows.Forms.Button()
        Me.cmd_Valider = New System.Windows.Forms.Button()
        Me.grp_General = New System.Windows.Forms.GroupBox()
        Me.etq_VersionSteel = New System.Windows.Forms.Label()
        Me.etq_VersionProfiles = New System.Windows.Forms.Label()
        Me.chk_GeneralisedDataBases = New System.Windows.Forms.CheckBox()
        Me.grp_Profiles = New System.Windows.Forms.GroupBox()
        Me.txt_FiltreSoft = New System.Windows.Forms.TextBox()
        Me.etq_FiltreSolft = New System.Windows.Forms.Label()
        Me.chk_HideProfileFilter = New System.Windows.Forms.CheckBox()
        Me.grp_Steel = New System.Windows.Forms.GroupBox()
        Me.cmb_ChoixAcier = New System.Windows.Forms.ComboBox()
        Me.chk_AciersNonCompatibleEpaisseur = New System.Windows.Forms.CheckBox()
        Me.etq_ChoixSteel = New System.Windows.Forms.Label()
        Me.grp_Sauvegarde = New System.Windows.Forms.GroupBox()
        Me.chk_Sauvegarde = New System.Windows.Forms.CheckBox()
        Me.grp_FichiersWeb = New System.Windows.Forms.GroupBox()
        Me.btn_EffacerFichiersWeb = New System.Windows.Forms.Button()
        Me.txt_NbFichiersWeb = New System.Windows.Forms.TextBox()
        Me.etq_NbFichiersWeb = New System.Windows.Forms.Label()
        Me.grp_General.SuspendLayout()
        Me.grp_Profiles.SuspendLayout()
        Me.grp_Steel.SuspendLayout()
        Me.grp_Sauvegarde.SuspendLayout()
        Me.grp_FichiersWeb.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(334, 491)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 14
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(422, 491)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 13
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_General
        '
        Me.grp_General.Controls.Add(Me.etq_VersionSteel)
        Me.grp_General.Controls.Add(Me.etq_VersionProfiles)
        Me.grp_General.Controls.Add(Me.chk_GeneralisedDataBases)
        Me.grp_General.Location = New System.Drawing.Point(9, 11)
        Me.grp_General.Name = "grp_General"
        Me.grp_General.Size = New System.Drawing.Size(494, 62)
        Me.grp_General.TabIndex = 15
        Me.grp_General.TabStop = False
        Me.grp_General.Text = "GroupBox1"
        '
        'etq_VersionSteel
        '
        Me.etq_VersionSteel.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_VersionSteel.Location = New System.Drawing.Point(325, 35)
        Me.etq_VersionSteel.Name = "etq_VersionSteel"
        Me.etq_VersionSteel.Size = New System.Drawing.Size(157, 17)
        Me.etq_VersionSteel.TabIndex = 2
        Me.etq_VersionSteel.Text = "etq_VersionSteel"
        Me.etq_VersionSteel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_VersionProfiles
        '
        Me.etq_VersionProfiles.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_VersionProfiles.Location = New System.Drawing.Point(325, 13)
        Me.etq_VersionProfiles.Name = "etq_VersionProfiles"
        Me.etq_VersionProfiles.Size = New System.Drawing.Size(157, 17)
        Me.etq_VersionProfiles.TabIndex = 1
        Me.etq_VersionProfiles.Text = "etq_VersionProfiles"
        Me.etq_VersionProfiles.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk_GeneralisedDataBases
        '
        Me.chk_GeneralisedDataBases.AutoSize = True
        Me.chk_GeneralisedDataBases.Location = New System.Drawing.Point(20, 28)
        Me.chk_GeneralisedDataBases.Name = "chk_GeneralisedDataBases"
        Me.chk_GeneralisedDataBases.Size = New System.Drawing.Size(158, 17)
        Me.chk_GeneralisedDataBases.TabIndex = 0
        Me.chk_GeneralisedDataBases.Text = "chk_GeneralisedDataBases"
        Me.chk_GeneralisedDataBases.UseVisualStyleBackColor = True
        '
        'grp_Profiles
        '
        Me.grp_Profiles.Controls.Add(Me.txt_FiltreSoft)
        Me.grp_Profiles.Controls.Add(Me.etq_FiltreSolft)
        Me.grp_Profiles.Controls.Add(Me.chk_HideProfileFilter)
        Me.grp_Profiles.Location = New System.Drawing.Point(12, 79)
        Me.grp_Profiles.Name = "grp_Profiles"
        Me.grp_Profiles.Size = New System.Drawing.Size(491, 88)
        Me.grp_Profiles.TabIndex = 16
        Me.grp_Profiles.TabStop = False
        Me.grp_Profiles.Text = "grp_Profiles"
        '
        'txt_FiltreSoft
        '
        Me.txt_FiltreSoft.Location = New System.Drawing.Point(147, 18)
        Me.txt_FiltreSoft.Name = "txt_FiltreSoft"
        Me.txt_FiltreSoft.Size = New System.Drawing.Size(100, 20)
        Me.txt_FiltreSoft.TabIndex = 2
        '
        'etq_FiltreSolft
        '
        Me.etq_FiltreSolft.Location = New System.Drawing.Point(11, 21)
        Me.etq_FiltreSolft.Name = "etq_FiltreSolft"
        Me.etq_FiltreSolft.Size = New System.Drawing.Size(130, 17)
        Me.etq_FiltreSolft.TabIndex = 1
        Me.etq_FiltreSolft.Text = "etq_FiltreSolft"
        Me.etq_FiltreSolft.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk_HideProfileFilter
        '
        Me.chk_HideProfileFilter.AutoSize = True
        Me.chk_HideProfileFilter.Location = New System.Drawing.Point(17, 51)
        Me.chk_HideProfileFilter.Name = "chk_HideProfileFilter"
        Me.chk_HideProfileFilter.Size = New System.Drawing.Size(123, 17)
        Me.chk_HideProfileFilter.TabIndex = 0
        Me.chk_HideProfileFilter.Text = "chk_HideProfileFilter"
        Me.chk_HideProfileFilter.UseVisualStyleBackColor = True
        '
        'grp_Steel
        '
        Me.grp_Steel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Steel.Controls.Add(Me.cmb_ChoixAcier)
        Me.grp_Steel.Controls.Add(Me.chk_AciersNonCompatibleEpaisseur)
        Me.grp_Steel.Controls.Add(Me.etq_ChoixSteel)
        Me.grp_Steel.Location = New System.Drawing.Point(12, 173)
        Me.grp_Steel.Name = "grp_Steel"
        Me.grp_Steel.Size = New System.Drawing.Size(491, 123)
        Me.grp_Steel.TabIndex = 17
        Me.grp_Steel.TabStop = False
        Me.grp_Steel.Text = "grp_Steel"
        '
        'cmb_ChoixAcier
        '
        Me.cmb_ChoixAcier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ChoixAcier.FormattingEnabled = True
        Me.cmb_ChoixAcier.Location = New System.Drawing.Point(52, 83)
        Me.cmb_ChoixAcier.Name = "cmb_ChoixAcier"
        Me.cmb_ChoixAcier.Size = New System.Drawing.Size(408, 21)
        Me.cmb_ChoixAcier.TabIndex = 9
        '
        'chk_AciersNonCompatibleEpaisseur
        '
        Me.chk_AciersNonCompatibleEpaisseur.AutoSize = True
        Me.chk_AciersNonCompatibleEpaisseur.Location = New System.Drawing.Point(17, 27)
        Me.chk_AciersNonCompatibleEpaisseur.Name = "chk_AciersNonCompatibleEpaisseur"
        Me.chk_AciersNonCompatibleEpaisseur.Size = New System.Drawing.Size(197, 17)
        Me.chk_AciersNonCompatibleEpaisseur.TabIndex = 8
        Me.chk_AciersNonCompatibleEpaisseur.Text = "chk_AciersNonCompatibleEpaisseur"
        Me.chk_AciersNonCompatibleEpaisseur.UseVisualStyleBackColor = True
        '
        'etq_ChoixSteel
        '
        Me.etq_ChoixSteel.AutoSize = True
        Me.etq_ChoixSteel.Location = New System.Drawing.Point(26, 56)
        Me.etq_ChoixSteel.Name = "etq_ChoixSteel"
        Me.etq_ChoixSteel.Size = New System.Drawing.Size(78, 13)
        Me.etq_ChoixSteel.TabIndex = 2
        Me.etq_ChoixSteel.Text = "etq_ChoixSteel"
        '
        'grp_Sauvegarde
        '
        Me.grp_Sauvegarde.Controls.Add(Me.chk_Sauvegarde)
        Me.grp_Sauvegarde.Location = New System.Drawing.Point(12, 302)
        Me.grp_Sauvegarde.Name = "grp_Sauvegarde"
        Me.grp_Sauvegarde.Size = New System.Drawing.Size(494, 62)
        Me.grp_Sauvegarde.TabIndex = 18
        Me.grp_Sauvegarde.TabStop = False
        Me.grp_Sauvegarde.Text = "grp_Sauvegarde"
        '
        'chk_Sauvegarde
        '
        Me.chk_Sauvegarde.AutoSize = True
        Me.chk_Sauvegarde.Location = New System.Drawing.Point(20, 28)
        Me.chk_Sauvegarde.Name = "chk_Sauvegarde"
        Me.chk_Sauvegarde.Size = New System.Drawing.Size(108, 17)
        Me.chk_Sauvegarde.TabIndex = 0
        Me.chk_Sauvegarde.Text = "chk_Sauvegarde"
        Me.chk_Sauvegarde.UseVisualStyleBackColor = True
        '
        'grp_FichiersWeb
        '
        Me.grp_FichiersWeb.Controls.Add(Me.btn_EffacerFichiersWeb)
        Me.grp_FichiersWeb.Controls.Add(Me.txt_NbFichiersWeb)
        Me.grp_FichiersWeb.Controls.Add(Me.etq_NbFichiersWeb)
        Me.grp_FichiersWeb.Location = New System.Drawing.Point(12, 370)
        Me.grp_FichiersWeb.Name = "grp_FichiersWeb"
        Me.grp_FichiersWeb.Size = New System.Drawing.Size(494, 108)
        Me.grp_FichiersWeb.TabIndex = 19
        Me.grp_FichiersWeb.TabStop = False
        Me.grp_FichiersWeb.Text = "grp_FichiersWeb"
        '
        'btn_EffacerFichiersWeb
        '
        Me.btn_EffacerFichiersWeb.Location = New System.Drawing.Point(14, 67)
        Me.btn_EffacerFichiersWeb.Name = "btn_EffacerFichiersWeb"
        Me.btn_EffacerFichiersWeb.Size = New System.Drawing.Size(465, 23)
        Me.btn_EffacerFichiersWeb.TabIndex = 5
        Me.btn_EffacerFichiersWeb.Text = "btn_EffacerFichiersWeb"
        Me.btn_EffacerFichiersWeb.UseVisualStyleBackColor = True
        '
        'txt_NbFichiersWeb
        '
        Me.txt_NbFichiersWeb.Location = New System.Drawing.Point(322, 28)
        Me.txt_NbFichiersWeb.Name = "txt_NbFichiersWeb"
        Me.txt_NbFichiersWeb.Size = New System.Drawing.Size(100, 20)
        Me.txt_NbFichiersWeb.TabIndex = 4
        '
        'etq_NbFichiersWeb
        '
        Me.etq_NbFichiersWeb.Location = New System.Drawing.Point(17, 29)
        Me.etq_NbFichiersWeb.Name = "etq_NbFichiersWeb"
        Me.etq_NbFichiersWeb.Size = New System.Drawing.Size(299, 19)
        Me.etq_NbFichiersWeb.TabIndex = 3
        Me.etq_NbFichiersWeb.Text = "etq_NbFichiersWeb"
        Me.etq_NbFichiersWeb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Frm_OptionsDataBases
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(516, 527)
        Me.Controls.Add(Me.grp_FichiersWeb)
        Me.Controls.Add(Me.grp_Sauvegarde)
        Me.Controls.Add(Me.grp_Steel)
        Me.Controls.Add(Me.grp_Profiles)
        Me.Controls.Add(Me.grp_General)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_OptionsDataBases"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_OptionsDataBases"
        Me.grp_General.ResumeLayout(False)
        Me.grp_General.PerformLayout()
        Me.grp_Profiles.ResumeLayout(False)
        Me.grp_Profiles.PerformLayout()
        Me.grp_Steel.ResumeLayout(False)
        Me.grp_Steel.PerformLayout()
        Me.grp_Sauvegarde.ResumeLayout(False)
        Me.grp_Sauvegarde.PerformLayout()
        Me.grp_FichiersWeb.ResumeLayout(False)
        Me.grp_FichiersWeb.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents grp_General As System.Windows.Forms.GroupBox
    Friend WithEvents chk_GeneralisedDataBases As System.Windows.Forms.CheckBox
    Friend WithEvents grp_Profiles As System.Windows.Forms.GroupBox
    Friend WithEvents txt_FiltreSoft As System.Windows.Forms.TextBox
    Friend WithEvents etq_FiltreSolft As System.Windows.Forms.Label
    Friend WithEvents chk_HideProfileFilter As System.Windows.Forms.CheckBox
    Friend WithEvents grp_Steel As System.Windows.Forms.GroupBox
    Friend WithEvents etq_ChoixSteel As System.Windows.Forms.Label
    Friend WithEvents chk_AciersNonCompatibleEpaisseur As System.Windows.Forms.CheckBox
    Friend WithEvents grp_Sauvegarde As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Sauvegarde As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_ChoixAcier As System.Windows.Forms.ComboBox
    Friend WithEvents grp_FichiersWeb As System.Windows.Forms.GroupBox
    Friend WithEvents txt_NbFichiersWeb As System.Windows.Forms.TextBox
    Friend WithEvents etq_NbFichiersWeb As System.Windows.Forms.Label
    Friend WithEvents btn_EffacerFichiersWeb As System.Windows.Forms.Button
    Friend WithEvents etq_VersionProfiles As System.Windows.Forms.Label
    Friend WithEvents etq_VersionSteel As System.Windows.Forms.Label
End Class
