<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_EtatOuverturesLWO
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_EtatOuverturesLWO))
        Me.cmd_Precedent = New System.Windows.Forms.Button()
        Me.cmd_Annuler = New System.Windows.Forms.Button()
        Me.cmd_Valider = New System.Windows.Forms.Button()
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        Me.grp_Main = New System.Windows.Forms.GroupBox()
        Me.grp_Message = New System.Windows.Forms.GroupBox()
        Me.etq_Message = New System.Windows.Forms.Label()
        Me.etq_Annonce = New System.Windows.Forms.Label()
        Me.grp_Raidissage = New System.Windows.Forms.GroupBox()
        Me.chk_Transverse = New System.Windows.Forms.CheckBox()
        Me.cmb_Longi = New System.Windows.Forms.ComboBox()
        Me.chk_Longi = New System.Windows.Forms.CheckBox()
        Me.img_Main = New System.Windows.Forms.PictureBox()
        Me.grp_AcierRaid = New System.Windows.Forms.GroupBox()
        Me.etq_Acier = New System.Windows.Forms.Label()
        Me.etq_Nuance = New System.Windows.Forms.Label()
        Me.cmb_Nuance = New System.Windows.Forms.ComboBox()
        Me.grp_Dimensions = New System.Windows.Forms.GroupBox()
        Me.etq_WarningSt = New System.Windows.Forms.Label()
        Me.etq_UnitAncrage = New System.Windows.Forms.Label()
        Me.txt_Ancrage = New System.Windows.Forms.TextBox()
        Me.etq_Ancrage = New System.Windows.Forms.Label()
        Me.img_Dimensions = New System.Windows.Forms.PictureBox()
        Me.etq_UnitEpaisseur = New System.Windows.Forms.Label()
        Me.etq_UnitLargeur = New System.Windows.Forms.Label()
        Me.txt_Epaisseur = New System.Windows.Forms.TextBox()
        Me.etq_Epaisseur = New System.Windows.Forms.Label()
        Me.txt_Largeur = New System.Windows.Forms.TextBox()
        Me.etq_Largeur = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.grp_Main.SuspendLayout()
        Me.grp_Message.SuspendLayout()
        Me.grp_Raidissage.SuspendLayout()
        CType(Me.img_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_AcierRaid.SuspendLayout()
        Me.grp_Dimensions.SuspendLayout()
        CType(Me.img_Dimensions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Precedent
        '
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(741, 501)
        Me.cmd_Precedent.Name = "cmd_Precedent"
        Me.cmd_Precedent.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Precedent.TabIndex = 3
        Me.cmd_Precedent.Text = "cmd_Precedent"
        Me.cmd_Precedent.UseVisualStyleBackColor = True
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(829, 501)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 4
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(917, 501)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 5
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_Main
        '
        Me.grp_Main.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Main.Controls.Add(Me.grp_Message)
        Me.grp_Main.Controls.Add(Me.etq_Annonce)
        Me.grp_Main.Controls.Add(Me.grp_Raidissage)
        Me.grp_Main.Controls.Add(Me.img_Main)
        Me.grp_Main.Location = New System.Drawing.Point(12, 12)
        Me.grp_Main.Name = "grp_Main"
        Me.grp_Main.Size = New System.Drawing.Size(987, 363)
        Me.grp_Main.TabIndex = 6
        Me.grp_Main.TabStop = False
        Me.grp_Main.Text = "grp_Main"
        '
        'grp_Message
        '
        Me.grp_Message.Controls.Add(Me.etq_Message)
        Me.grp_Message.Location = New System.Drawing.Point(436, 218)
        Me.grp_Message.Name = "grp_Message"
        Me.grp_Message.Size = New System.Drawing.Size(284, 100)
        Me.grp_Message.TabIndex = 5
        Me.grp_Message.TabStop = False
        Me.grp_Message.Text = "grp_Message"
        '
        'etq_Message
        '
        Me.etq_Message.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Message.Location = New System.Drawing.Point(14, 23)
        Me.etq_Message.Name = "etq_Message"
        Me.etq_Message.Size = New System.Drawing.Size(251, 59)
        Me.etq_Message.TabIndex = 0
        Me.etq_Message.Text = "etq_Message"
        '
        'etq_Annonce
        '
        Me.etq_Annonce.ForeColor = System.Drawing.Color.Blue
        Me.etq_Annonce.Location = New System.Drawing.Point(6, 16)
        Me.etq_Annonce.Name = "etq_Annonce"
        Me.etq_Annonce.Size = New System.Drawing.Size(975, 20)
        Me.etq_Annonce.TabIndex = 4
        Me.etq_Annonce.Text = "etq_Annonce"
        Me.etq_Annonce.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_Raidissage
        '
        Me.grp_Raidissage.Controls.Add(Me.chk_Transverse)
        Me.grp_Raidissage.Controls.Add(Me.cmb_Longi)
        Me.grp_Raidissage.Controls.Add(Me.chk_Longi)
        Me.grp_Raidissage.Location = New System.Drawing.Point(95, 219)
        Me.grp_Raidissage.Name = "grp_Raidissage"
        Me.grp_Raidissage.Size = New System.Drawing.Size(284, 99)
        Me.grp_Raidissage.TabIndex = 1
        Me.grp_Raidissage.TabStop = False
        Me.grp_Raidissage.Text = "grp_Raidissage"
        '
        'chk_Transverse
        '
        Me.chk_Transverse.AutoSize = True
        Me.chk_Transverse.Location = New System.Drawing.Point(15, 64)
        Me.chk_Transverse.Name = "chk_Transverse"
        Me.chk_Transverse.Size = New System.Drawing.Size(103, 17)
        Me.chk_Transverse.TabIndex = 2
        Me.chk_Transverse.Text = "chk_Transverse"
        Me.chk_Transverse.UseVisualStyleBackColor = True
        '
        'cmb_Longi
        '
        Me.cmb_Longi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Longi.FormattingEnabled = True
        Me.cmb_Longi.Location = New System.Drawing.Point(36, 27)
        Me.cmb_Longi.Name = "cmb_Longi"
        Me.cmb_Longi.Size = New System.Drawing.Size(230, 21)
        Me.cmb_Longi.TabIndex = 1
        '
        'chk_Longi
        '
        Me.chk_Longi.AutoSize = True
        Me.chk_Longi.Location = New System.Drawing.Point(15, 30)
        Me.chk_Longi.Name = "chk_Longi"
        Me.chk_Longi.Size = New System.Drawing.Size(15, 14)
        Me.chk_Longi.TabIndex = 0
        Me.chk_Longi.UseVisualStyleBackColor = True
        '
        'img_Main
        '
        Me.img_Main.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Main.Location = New System.Drawing.Point(6, 39)
        Me.img_Main.Name = "img_Main"
        Me.img_Main.Size = New System.Drawing.Size(975, 318)
        Me.img_Main.TabIndex = 0
        Me.img_Main.TabStop = False
        '
        'grp_AcierRaid
        '
        Me.grp_AcierRaid.Controls.Add(Me.etq_Acier)
        Me.grp_AcierRaid.Controls.Add(Me.etq_Nuance)
        Me.grp_AcierRaid.Controls.Add(Me.cmb_Nuance)
        Me.grp_AcierRaid.Location = New System.Drawing.Point(12, 381)
        Me.grp_AcierRaid.Name = "grp_AcierRaid"
        Me.grp_AcierRaid.Size = New System.Drawing.Size(275, 144)
        Me.grp_AcierRaid.TabIndex = 7
        Me.grp_AcierRaid.TabStop = False
        Me.grp_AcierRaid.Text = "grp_AcierRaid"
        '
        'etq_Acier
        '
        Me.etq_Acier.Location = New System.Drawing.Point(6, 18)
        Me.etq_Acier.Name = "etq_Acier"
        Me.etq_Acier.Size = New System.Drawing.Size(263, 39)
        Me.etq_Acier.TabIndex = 7
        Me.etq_Acier.Text = "etq_Acier"
        '
        'etq_Nuance
        '
        Me.etq_Nuance.Location = New System.Drawing.Point(71, 73)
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
        Me.cmb_Nuance.Location = New System.Drawing.Point(157, 73)
        Me.cmb_Nuance.Name = "cmb_Nuance"
        Me.cmb_Nuance.Size = New System.Drawing.Size(83, 21)
        Me.cmb_Nuance.TabIndex = 5
        '
        'grp_Dimensions
        '
        Me.grp_Dimensions.Controls.Add(Me.etq_WarningSt)
        Me.grp_Dimensions.Controls.Add(Me.etq_UnitAncrage)
        Me.grp_Dimensions.Controls.Add(Me.txt_Ancrage)
        Me.grp_Dimensions.Controls.Add(Me.etq_Ancrage)
        Me.grp_Dimensions.Controls.Add(Me.img_Dimensions)
        Me.grp_Dimensions.Controls.Add(Me.etq_UnitEpaisseur)
        Me.grp_Dimensions.Controls.Add(Me.etq_UnitLargeur)
        Me.grp_Dimensions.Controls.Add(Me.txt_Epaisseur)
        Me.grp_Dimensions.Controls.Add(Me.etq_Epaisseur)
        Me.grp_Dimensions.Controls.Add(Me.txt_Largeur)
        Me.grp_Dimensions.Controls.Add(Me.etq_Largeur)
        Me.grp_Dimensions.Location = New System.Drawing.Point(293, 381)
        Me.grp_Dimensions.Name = "grp_Dimensions"
        Me.grp_Dimensions.Size = New System.Drawing.Size(439, 144)
        Me.grp_Dimensions.TabIndex = 8
        Me.grp_Dimensions.TabStop = False
        Me.grp_Dimensions.Text = "grp_Dimensions"
        '
        'etq_WarningSt
        '
        Me.etq_WarningSt.Location = New System.Drawing.Point(6, 96)
        Me.etq_WarningSt.Name = "etq_WarningSt"
        Me.etq_WarningSt.Size = New System.Drawing.Size(299, 39)
        Me.etq_WarningSt.TabIndex = 18
        Me.etq_WarningSt.Text = "etq_WarningSt"
        '
        'etq_UnitAncrage
        '
        Me.etq_UnitAncrage.Location = New System.Drawing.Point(231, 73)
        Me.etq_UnitAncrage.Name = "etq_UnitAncrage"
        Me.etq_UnitAncrage.Size = New System.Drawing.Size(29, 18)
        Me.etq_UnitAncrage.TabIndex = 17
        Me.etq_UnitAncrage.Text = "mm"
        Me.etq_UnitAncrage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Ancrage
        '
        Me.txt_Ancrage.AcceptsTab = True
        Me.txt_Ancrage.Location = New System.Drawing.Point(172, 73)
        Me.txt_Ancrage.MaxLength = 12
        Me.txt_Ancrage.Name = "txt_Ancrage"
        Me.txt_Ancrage.Size = New System.Drawing.Size(53, 20)
        Me.txt_Ancrage.TabIndex = 15
        '
        'etq_Ancrage
        '
        Me.etq_Ancrage.Location = New System.Drawing.Point(23, 73)
        Me.etq_Ancrage.Name = "etq_Ancrage"
        Me.etq_Ancrage.Size = New System.Drawing.Size(143, 18)
        Me.etq_Ancrage.TabIndex = 16
        Me.etq_Ancrage.Text = "etq_Ancrage"
        Me.etq_Ancrage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'img_Dimensions
        '
        Me.img_Dimensions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_Dimensions.Image = CType(resources.GetObject("img_Dimensions.Image"), System.Drawing.Image)
        Me.img_Dimensions.Location = New System.Drawing.Point(311, 13)
        Me.img_Dimensions.Name = "img_Dimensions"
        Me.img_Dimensions.Size = New System.Drawing.Size(122, 122)
        Me.img_Dimensions.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.img_Dimensions.TabIndex = 14
        Me.img_Dimensions.TabStop = False
        '
        'etq_UnitEpaisseur
        '
        Me.etq_UnitEpaisseur.Location = New System.Drawing.Point(231, 47)
        Me.etq_UnitEpaisseur.Name = "etq_UnitEpaisseur"
        Me.etq_UnitEpaisseur.Size = New System.Drawing.Size(29, 18)
        Me.etq_UnitEpaisseur.TabIndex = 13
        Me.etq_UnitEpaisseur.Text = "mm"
        Me.etq_UnitEpaisseur.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_UnitLargeur
        '
        Me.etq_UnitLargeur.Location = New System.Drawing.Point(231, 19)
        Me.etq_UnitLargeur.Name = "etq_UnitLargeur"
        Me.etq_UnitLargeur.Size = New System.Drawing.Size(29, 18)
        Me.etq_UnitLargeur.TabIndex = 12
        Me.etq_UnitLargeur.Text = "mm"
        Me.etq_UnitLargeur.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Epaisseur
        '
        Me.txt_Epaisseur.AcceptsTab = True
        Me.txt_Epaisseur.Location = New System.Drawing.Point(172, 47)
        Me.txt_Epaisseur.MaxLength = 12
        Me.txt_Epaisseur.Name = "txt_Epaisseur"
        Me.txt_Epaisseur.Size = New System.Drawing.Size(53, 20)
        Me.txt_Epaisseur.TabIndex = 10
        '
        'etq_Epaisseur
        '
        Me.etq_Epaisseur.Location = New System.Drawing.Point(23, 47)
        Me.etq_Epaisseur.Name = "etq_Epaisseur"
        Me.etq_Epaisseur.Size = New System.Drawing.Size(143, 18)
        Me.etq_Epaisseur.TabIndex = 11
        Me.etq_Epaisseur.Text = "etq_Epaisseur"
        Me.etq_Epaisseur.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Largeur
        '
        Me.txt_Largeur.AcceptsTab = True
        Me.txt_Largeur.Location = New System.Drawing.Point(172, 19)
        Me.txt_Largeur.MaxLength = 12
        Me.txt_Largeur.Name = "txt_Largeur"
        Me.txt_Largeur.Size = New System.Drawing.Size(53, 20)
        Me.txt_Largeur.TabIndex = 8
        '
        'etq_Largeur
        '
        Me.etq_Largeur.Location = New System.Drawing.Point(23, 19)
        Me.etq_Largeur.Name = "etq_Largeur"
        Me.etq_Largeur.Size = New System.Drawing.Size(143, 18)
        Me.etq_Largeur.TabIndex = 9
        Me.etq_Largeur.Text = "etq_Largeur"
        Me.etq_Largeur.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "DoubleSided_L")
        Me.ImageList1.Images.SetKeyName(1, "DoubleSided_T")
        Me.ImageList1.Images.SetKeyName(2, "SingleSided_L")
        Me.ImageList1.Images.SetKeyName(3, "SingleSided_T")
        '
        'Frm_EtatOuverturesLWO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1011, 537)
        Me.Controls.Add(Me.grp_Dimensions)
        Me.Controls.Add(Me.grp_AcierRaid)
        Me.Controls.Add(Me.grp_Main)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.Name = "Frm_EtatOuverturesLWO"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_EtatOuverturesLWO"
        Me.grp_Main.ResumeLayout(False)
        Me.grp_Message.ResumeLayout(False)
        Me.grp_Raidissage.ResumeLayout(False)
        Me.grp_Raidissage.PerformLayout()
        CType(Me.img_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_AcierRaid.ResumeLayout(False)
        Me.grp_Dimensions.ResumeLayout(False)
        Me.grp_Dimensions.PerformLayout()
        CType(Me.img_Dimensions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Precedent As System.Windows.Forms.Button
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents grp_Main As System.Windows.Forms.GroupBox
    Friend WithEvents img_Main As System.Windows.Forms.PictureBox
    Friend WithEvents grp_Raidissage As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Longi As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Transverse As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_Longi As System.Windows.Forms.ComboBox
    Friend WithEvents etq_Annonce As System.Windows.Forms.Label
    Friend WithEvents grp_Message As System.Windows.Forms.GroupBox
    Friend WithEvents etq_Message As System.Windows.Forms.Label
    Friend WithEvents grp_AcierRaid As System.Windows.Forms.GroupBox
    Friend WithEvents grp_Dimensions As System.Windows.Forms.GroupBox
    Friend WithEvents etq_UnitAncrage As System.Windows.Forms.Label
    Friend WithEvents txt_Ancrage As System.Windows.Forms.TextBox
    Friend WithEvents etq_Ancrage As System.Windows.Forms.Label
    Friend WithEvents img_Dimensions As System.Windows.Forms.PictureBox
    Friend WithEvents etq_UnitEpaisseur As System.Windows.Forms.Label
    Friend WithEvents etq_UnitLargeur As System.Windows.Forms.Label
    Friend WithEvents txt_Epaisseur As System.Windows.Forms.TextBox
    Friend WithEvents etq_Epaisseur As System.Windows.Forms.Label
    Friend WithEvents txt_Largeur As System.Windows.Forms.TextBox
    Friend WithEvents etq_Largeur As System.Windows.Forms.Label
    Friend WithEvents etq_Acier As System.Windows.Forms.Label
    Friend WithEvents etq_Nuance As System.Windows.Forms.Label
    Friend WithEvents cmb_Nuance As System.Windows.Forms.ComboBox
    Friend WithEvents etq_WarningSt As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

End Class
