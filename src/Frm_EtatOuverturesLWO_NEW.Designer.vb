<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_EtatOuverturesLWO_NEW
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
        Me.cmd_Precedent = New System.Windows.Forms.Button
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.grp_Main = New System.Windows.Forms.GroupBox
        Me.etq_Annonce = New System.Windows.Forms.Label
        Me.img_Main = New System.Windows.Forms.PictureBox
        Me.etq_Message = New System.Windows.Forms.Label
        Me.chk_Transverse = New System.Windows.Forms.CheckBox
        Me.grp_Section = New System.Windows.Forms.GroupBox
        Me.pan_Raidissage = New System.Windows.Forms.Panel
        Me.etq_Raidissage = New System.Windows.Forms.Label
        Me.opt_NoRaidisseur = New System.Windows.Forms.RadioButton
        Me.opt_RaidisseurDouble = New System.Windows.Forms.RadioButton
        Me.opt_RaidisseurSingle = New System.Windows.Forms.RadioButton
        Me.Pan_DimensionsRaid = New System.Windows.Forms.Panel
        Me.etq_Dimensions = New System.Windows.Forms.Label
        Me.etq_UnitAncrage = New System.Windows.Forms.Label
        Me.txt_Ancrage = New System.Windows.Forms.TextBox
        Me.etq_Ancrage = New System.Windows.Forms.Label
        Me.etq_UnitEpaisseur = New System.Windows.Forms.Label
        Me.etq_UnitLargeur = New System.Windows.Forms.Label
        Me.txt_Epaisseur = New System.Windows.Forms.TextBox
        Me.etq_Epaisseur = New System.Windows.Forms.Label
        Me.txt_Largeur = New System.Windows.Forms.TextBox
        Me.etq_Largeur = New System.Windows.Forms.Label
        Me.img_Ouverture = New System.Windows.Forms.PictureBox
        Me.img_SectionOuverture = New System.Windows.Forms.PictureBox
        Me.Pan_Message = New System.Windows.Forms.Panel
        Me.grp_AcierRaid = New System.Windows.Forms.GroupBox
        Me.etq_Acier = New System.Windows.Forms.Label
        Me.etq_Nuance = New System.Windows.Forms.Label
        Me.cmb_Nuance = New System.Windows.Forms.ComboBox
        Me.grp_Main.SuspendLayout()
        CType(Me.img_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Section.SuspendLayout()
        Me.pan_Raidissage.SuspendLayout()
        Me.Pan_DimensionsRaid.SuspendLayout()
        CType(Me.img_Ouverture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_SectionOuverture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_Message.SuspendLayout()
        Me.grp_AcierRaid.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_Precedent
        '
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(571, 461)
        Me.cmd_Precedent.Name = "cmd_Precedent"
        Me.cmd_Precedent.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Precedent.TabIndex = 6
        Me.cmd_Precedent.Text = "cmd_Precedent"
        Me.cmd_Precedent.UseVisualStyleBackColor = True
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(659, 461)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 7
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(747, 461)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 8
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_Main
        '
        Me.grp_Main.Controls.Add(Me.etq_Annonce)
        Me.grp_Main.Controls.Add(Me.img_Main)
        Me.grp_Main.Location = New System.Drawing.Point(12, 12)
        Me.grp_Main.Name = "grp_Main"
        Me.grp_Main.Size = New System.Drawing.Size(820, 158)
        Me.grp_Main.TabIndex = 9
        Me.grp_Main.TabStop = False
        Me.grp_Main.Text = "grp_Main"
        '
        'etq_Annonce
        '
        Me.etq_Annonce.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Annonce.ForeColor = System.Drawing.Color.Blue
        Me.etq_Annonce.Location = New System.Drawing.Point(6, 16)
        Me.etq_Annonce.Name = "etq_Annonce"
        Me.etq_Annonce.Size = New System.Drawing.Size(808, 20)
        Me.etq_Annonce.TabIndex = 4
        Me.etq_Annonce.Text = "etq_Annonce"
        Me.etq_Annonce.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'img_Main
        '
        Me.img_Main.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Main.Location = New System.Drawing.Point(6, 39)
        Me.img_Main.Name = "img_Main"
        Me.img_Main.Size = New System.Drawing.Size(808, 113)
        Me.img_Main.TabIndex = 0
        Me.img_Main.TabStop = False
        '
        'etq_Message
        '
        Me.etq_Message.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Message.Location = New System.Drawing.Point(27, 10)
        Me.etq_Message.Name = "etq_Message"
        Me.etq_Message.Size = New System.Drawing.Size(182, 59)
        Me.etq_Message.TabIndex = 0
        Me.etq_Message.Text = "etq_Message"
        Me.etq_Message.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chk_Transverse
        '
        Me.chk_Transverse.AutoSize = True
        Me.chk_Transverse.Location = New System.Drawing.Point(20, 93)
        Me.chk_Transverse.Name = "chk_Transverse"
        Me.chk_Transverse.Size = New System.Drawing.Size(103, 17)
        Me.chk_Transverse.TabIndex = 2
        Me.chk_Transverse.Text = "chk_Transverse"
        Me.chk_Transverse.UseVisualStyleBackColor = True
        '
        'grp_Section
        '
        Me.grp_Section.Controls.Add(Me.pan_Raidissage)
        Me.grp_Section.Controls.Add(Me.Pan_DimensionsRaid)
        Me.grp_Section.Controls.Add(Me.img_Ouverture)
        Me.grp_Section.Controls.Add(Me.img_SectionOuverture)
        Me.grp_Section.Controls.Add(Me.Pan_Message)
        Me.grp_Section.Location = New System.Drawing.Point(12, 176)
        Me.grp_Section.Name = "grp_Section"
        Me.grp_Section.Size = New System.Drawing.Size(820, 236)
        Me.grp_Section.TabIndex = 10
        Me.grp_Section.TabStop = False
        Me.grp_Section.Text = "grp_Section"
        '
        'pan_Raidissage
        '
        Me.pan_Raidissage.Controls.Add(Me.etq_Raidissage)
        Me.pan_Raidissage.Controls.Add(Me.opt_NoRaidisseur)
        Me.pan_Raidissage.Controls.Add(Me.opt_RaidisseurDouble)
        Me.pan_Raidissage.Controls.Add(Me.chk_Transverse)
        Me.pan_Raidissage.Controls.Add(Me.opt_RaidisseurSingle)
        Me.pan_Raidissage.Location = New System.Drawing.Point(492, 20)
        Me.pan_Raidissage.Name = "pan_Raidissage"
        Me.pan_Raidissage.Size = New System.Drawing.Size(307, 115)
        Me.pan_Raidissage.TabIndex = 11
        '
        'etq_Raidissage
        '
        Me.etq_Raidissage.AutoSize = True
        Me.etq_Raidissage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Raidissage.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_Raidissage.Location = New System.Drawing.Point(3, 6)
        Me.etq_Raidissage.Name = "etq_Raidissage"
        Me.etq_Raidissage.Size = New System.Drawing.Size(80, 13)
        Me.etq_Raidissage.TabIndex = 6
        Me.etq_Raidissage.Text = "etq_Raidissage"
        '
        'opt_NoRaidisseur
        '
        Me.opt_NoRaidisseur.AutoSize = True
        Me.opt_NoRaidisseur.Location = New System.Drawing.Point(20, 24)
        Me.opt_NoRaidisseur.Name = "opt_NoRaidisseur"
        Me.opt_NoRaidisseur.Size = New System.Drawing.Size(109, 17)
        Me.opt_NoRaidisseur.TabIndex = 3
        Me.opt_NoRaidisseur.TabStop = True
        Me.opt_NoRaidisseur.Text = "opt_NoRaidisseur"
        Me.opt_NoRaidisseur.UseVisualStyleBackColor = True
        '
        'opt_RaidisseurDouble
        '
        Me.opt_RaidisseurDouble.AutoSize = True
        Me.opt_RaidisseurDouble.Location = New System.Drawing.Point(20, 70)
        Me.opt_RaidisseurDouble.Name = "opt_RaidisseurDouble"
        Me.opt_RaidisseurDouble.Size = New System.Drawing.Size(124, 17)
        Me.opt_RaidisseurDouble.TabIndex = 5
        Me.opt_RaidisseurDouble.TabStop = True
        Me.opt_RaidisseurDouble.Text = "opt_RaidisseurSingle"
        Me.opt_RaidisseurDouble.UseVisualStyleBackColor = True
        '
        'opt_RaidisseurSingle
        '
        Me.opt_RaidisseurSingle.AutoSize = True
        Me.opt_RaidisseurSingle.Location = New System.Drawing.Point(20, 47)
        Me.opt_RaidisseurSingle.Name = "opt_RaidisseurSingle"
        Me.opt_RaidisseurSingle.Size = New System.Drawing.Size(124, 17)
        Me.opt_RaidisseurSingle.TabIndex = 4
        Me.opt_RaidisseurSingle.TabStop = True
        Me.opt_RaidisseurSingle.Text = "opt_RaidisseurSingle"
        Me.opt_RaidisseurSingle.UseVisualStyleBackColor = True
        '
        'Pan_DimensionsRaid
        '
        Me.Pan_DimensionsRaid.Controls.Add(Me.etq_Dimensions)
        Me.Pan_DimensionsRaid.Controls.Add(Me.etq_UnitAncrage)
        Me.Pan_DimensionsRaid.Controls.Add(Me.txt_Ancrage)
        Me.Pan_DimensionsRaid.Controls.Add(Me.etq_Ancrage)
        Me.Pan_DimensionsRaid.Controls.Add(Me.etq_UnitEpaisseur)
        Me.Pan_DimensionsRaid.Controls.Add(Me.etq_UnitLargeur)
        Me.Pan_DimensionsRaid.Controls.Add(Me.txt_Epaisseur)
        Me.Pan_DimensionsRaid.Controls.Add(Me.etq_Epaisseur)
        Me.Pan_DimensionsRaid.Controls.Add(Me.txt_Largeur)
        Me.Pan_DimensionsRaid.Controls.Add(Me.etq_Largeur)
        Me.Pan_DimensionsRaid.Location = New System.Drawing.Point(492, 136)
        Me.Pan_DimensionsRaid.Name = "Pan_DimensionsRaid"
        Me.Pan_DimensionsRaid.Size = New System.Drawing.Size(307, 94)
        Me.Pan_DimensionsRaid.TabIndex = 6
        '
        'etq_Dimensions
        '
        Me.etq_Dimensions.AutoSize = True
        Me.etq_Dimensions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Dimensions.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_Dimensions.Location = New System.Drawing.Point(3, 4)
        Me.etq_Dimensions.Name = "etq_Dimensions"
        Me.etq_Dimensions.Size = New System.Drawing.Size(82, 13)
        Me.etq_Dimensions.TabIndex = 27
        Me.etq_Dimensions.Text = "etq_Dimensions"
        '
        'etq_UnitAncrage
        '
        Me.etq_UnitAncrage.Location = New System.Drawing.Point(222, 65)
        Me.etq_UnitAncrage.Name = "etq_UnitAncrage"
        Me.etq_UnitAncrage.Size = New System.Drawing.Size(29, 18)
        Me.etq_UnitAncrage.TabIndex = 26
        Me.etq_UnitAncrage.Text = "mm"
        Me.etq_UnitAncrage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Ancrage
        '
        Me.txt_Ancrage.AcceptsTab = True
        Me.txt_Ancrage.Location = New System.Drawing.Point(163, 65)
        Me.txt_Ancrage.MaxLength = 12
        Me.txt_Ancrage.Name = "txt_Ancrage"
        Me.txt_Ancrage.Size = New System.Drawing.Size(53, 20)
        Me.txt_Ancrage.TabIndex = 24
        '
        'etq_Ancrage
        '
        Me.etq_Ancrage.Location = New System.Drawing.Point(14, 65)
        Me.etq_Ancrage.Name = "etq_Ancrage"
        Me.etq_Ancrage.Size = New System.Drawing.Size(143, 18)
        Me.etq_Ancrage.TabIndex = 25
        Me.etq_Ancrage.Text = "etq_Ancrage"
        Me.etq_Ancrage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitEpaisseur
        '
        Me.etq_UnitEpaisseur.Location = New System.Drawing.Point(222, 44)
        Me.etq_UnitEpaisseur.Name = "etq_UnitEpaisseur"
        Me.etq_UnitEpaisseur.Size = New System.Drawing.Size(29, 18)
        Me.etq_UnitEpaisseur.TabIndex = 23
        Me.etq_UnitEpaisseur.Text = "mm"
        Me.etq_UnitEpaisseur.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_UnitLargeur
        '
        Me.etq_UnitLargeur.Location = New System.Drawing.Point(222, 23)
        Me.etq_UnitLargeur.Name = "etq_UnitLargeur"
        Me.etq_UnitLargeur.Size = New System.Drawing.Size(29, 18)
        Me.etq_UnitLargeur.TabIndex = 22
        Me.etq_UnitLargeur.Text = "mm"
        Me.etq_UnitLargeur.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Epaisseur
        '
        Me.txt_Epaisseur.AcceptsTab = True
        Me.txt_Epaisseur.Location = New System.Drawing.Point(163, 44)
        Me.txt_Epaisseur.MaxLength = 12
        Me.txt_Epaisseur.Name = "txt_Epaisseur"
        Me.txt_Epaisseur.Size = New System.Drawing.Size(53, 20)
        Me.txt_Epaisseur.TabIndex = 20
        '
        'etq_Epaisseur
        '
        Me.etq_Epaisseur.Location = New System.Drawing.Point(14, 44)
        Me.etq_Epaisseur.Name = "etq_Epaisseur"
        Me.etq_Epaisseur.Size = New System.Drawing.Size(143, 18)
        Me.etq_Epaisseur.TabIndex = 21
        Me.etq_Epaisseur.Text = "etq_Epaisseur"
        Me.etq_Epaisseur.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Largeur
        '
        Me.txt_Largeur.AcceptsTab = True
        Me.txt_Largeur.Location = New System.Drawing.Point(163, 23)
        Me.txt_Largeur.MaxLength = 12
        Me.txt_Largeur.Name = "txt_Largeur"
        Me.txt_Largeur.Size = New System.Drawing.Size(53, 20)
        Me.txt_Largeur.TabIndex = 18
        '
        'etq_Largeur
        '
        Me.etq_Largeur.Location = New System.Drawing.Point(14, 23)
        Me.etq_Largeur.Name = "etq_Largeur"
        Me.etq_Largeur.Size = New System.Drawing.Size(143, 18)
        Me.etq_Largeur.TabIndex = 19
        Me.etq_Largeur.Text = "etq_Largeur"
        Me.etq_Largeur.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'img_Ouverture
        '
        Me.img_Ouverture.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Ouverture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_Ouverture.Location = New System.Drawing.Point(197, 20)
        Me.img_Ouverture.Name = "img_Ouverture"
        Me.img_Ouverture.Size = New System.Drawing.Size(284, 210)
        Me.img_Ouverture.TabIndex = 2
        Me.img_Ouverture.TabStop = False
        '
        'img_SectionOuverture
        '
        Me.img_SectionOuverture.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_SectionOuverture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_SectionOuverture.Location = New System.Drawing.Point(9, 20)
        Me.img_SectionOuverture.Name = "img_SectionOuverture"
        Me.img_SectionOuverture.Size = New System.Drawing.Size(182, 210)
        Me.img_SectionOuverture.TabIndex = 1
        Me.img_SectionOuverture.TabStop = False
        '
        'Pan_Message
        '
        Me.Pan_Message.Controls.Add(Me.etq_Message)
        Me.Pan_Message.Location = New System.Drawing.Point(222, 14)
        Me.Pan_Message.Name = "Pan_Message"
        Me.Pan_Message.Size = New System.Drawing.Size(238, 85)
        Me.Pan_Message.TabIndex = 12
        '
        'grp_AcierRaid
        '
        Me.grp_AcierRaid.Controls.Add(Me.etq_Acier)
        Me.grp_AcierRaid.Controls.Add(Me.etq_Nuance)
        Me.grp_AcierRaid.Controls.Add(Me.cmb_Nuance)
        Me.grp_AcierRaid.Location = New System.Drawing.Point(12, 418)
        Me.grp_AcierRaid.Name = "grp_AcierRaid"
        Me.grp_AcierRaid.Size = New System.Drawing.Size(481, 71)
        Me.grp_AcierRaid.TabIndex = 11
        Me.grp_AcierRaid.TabStop = False
        Me.grp_AcierRaid.Text = "grp_AcierRaid"
        '
        'etq_Acier
        '
        Me.etq_Acier.Location = New System.Drawing.Point(6, 18)
        Me.etq_Acier.Name = "etq_Acier"
        Me.etq_Acier.Size = New System.Drawing.Size(469, 18)
        Me.etq_Acier.TabIndex = 7
        Me.etq_Acier.Text = "etq_Acier"
        '
        'etq_Nuance
        '
        Me.etq_Nuance.Location = New System.Drawing.Point(71, 36)
        Me.etq_Nuance.Name = "etq_Nuance"
        Me.etq_Nuance.Size = New System.Drawing.Size(80, 18)
        Me.etq_Nuance.TabIndex = 6
        Me.etq_Nuance.Text = "etq_Nuance"
        Me.etq_Nuance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_Nuance
        '
        Me.cmb_Nuance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Nuance.FormattingEnabled = True
        Me.cmb_Nuance.Location = New System.Drawing.Point(157, 36)
        Me.cmb_Nuance.Name = "cmb_Nuance"
        Me.cmb_Nuance.Size = New System.Drawing.Size(83, 21)
        Me.cmb_Nuance.TabIndex = 5
        '
        'Frm_EtatOuverturesLWO_NEW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 497)
        Me.Controls.Add(Me.grp_AcierRaid)
        Me.Controls.Add(Me.grp_Section)
        Me.Controls.Add(Me.grp_Main)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_EtatOuverturesLWO_NEW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_EtatOuverturesLWO_NEW"
        Me.grp_Main.ResumeLayout(False)
        CType(Me.img_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Section.ResumeLayout(False)
        Me.pan_Raidissage.ResumeLayout(False)
        Me.pan_Raidissage.PerformLayout()
        Me.Pan_DimensionsRaid.ResumeLayout(False)
        Me.Pan_DimensionsRaid.PerformLayout()
        CType(Me.img_Ouverture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_SectionOuverture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_Message.ResumeLayout(False)
        Me.grp_AcierRaid.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Precedent As System.Windows.Forms.Button
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents grp_Main As System.Windows.Forms.GroupBox
    Friend WithEvents etq_Annonce As System.Windows.Forms.Label
    Friend WithEvents img_Main As System.Windows.Forms.PictureBox
    Friend WithEvents etq_Message As System.Windows.Forms.Label
    Friend WithEvents chk_Transverse As System.Windows.Forms.CheckBox
    Friend WithEvents grp_Section As System.Windows.Forms.GroupBox
    Friend WithEvents img_SectionOuverture As System.Windows.Forms.PictureBox
    Friend WithEvents img_Ouverture As System.Windows.Forms.PictureBox
    Friend WithEvents opt_RaidisseurDouble As System.Windows.Forms.RadioButton
    Friend WithEvents opt_RaidisseurSingle As System.Windows.Forms.RadioButton
    Friend WithEvents opt_NoRaidisseur As System.Windows.Forms.RadioButton
    Friend WithEvents Pan_DimensionsRaid As System.Windows.Forms.Panel
    Friend WithEvents etq_UnitAncrage As System.Windows.Forms.Label
    Friend WithEvents txt_Ancrage As System.Windows.Forms.TextBox
    Friend WithEvents etq_Ancrage As System.Windows.Forms.Label
    Friend WithEvents etq_UnitEpaisseur As System.Windows.Forms.Label
    Friend WithEvents etq_UnitLargeur As System.Windows.Forms.Label
    Friend WithEvents txt_Epaisseur As System.Windows.Forms.TextBox
    Friend WithEvents etq_Epaisseur As System.Windows.Forms.Label
    Friend WithEvents txt_Largeur As System.Windows.Forms.TextBox
    Friend WithEvents etq_Largeur As System.Windows.Forms.Label
    Friend WithEvents pan_Raidissage As System.Windows.Forms.Panel
    Friend WithEvents Pan_Message As System.Windows.Forms.Panel
    Friend WithEvents etq_Raidissage As System.Windows.Forms.Label
    Friend WithEvents etq_Dimensions As System.Windows.Forms.Label
    Friend WithEvents grp_AcierRaid As System.Windows.Forms.GroupBox
    Friend WithEvents etq_Acier As System.Windows.Forms.Label
    Friend WithEvents etq_Nuance As System.Windows.Forms.Label
    Friend WithEvents cmb_Nuance As System.Windows.Forms.ComboBox
End Class
