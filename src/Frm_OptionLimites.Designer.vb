<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OptionLimites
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_OptionLimites))
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.grp_Limites = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txt_ElancementAme = New System.Windows.Forms.TextBox
        Me.chk_ElancementAme = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txt_CritMin = New System.Windows.Forms.TextBox
        Me.txt_CritMax = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_Critere90Tw = New System.Windows.Forms.TextBox
        Me.chk_CritereHtSurA0 = New System.Windows.Forms.CheckBox
        Me.chk_RatioAlpha = New System.Windows.Forms.CheckBox
        Me.chk_wMini = New System.Windows.Forms.CheckBox
        Me.chk_Critere90tw = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_AlphaMin = New System.Windows.Forms.TextBox
        Me.txt_AlphaMax = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.etq_UnitLargeurMontant = New System.Windows.Forms.Label
        Me.txt_LargeurMontant = New System.Windows.Forms.TextBox
        Me.cmd_RetablirDefaut = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txt_NbMiniOuv = New System.Windows.Forms.TextBox
        Me.etq_NombreMiniOuvertures = New System.Windows.Forms.Label
        Me.Err_LargeurMontant = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.err_AlphaMini = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.err_AlphaMaxi = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.err_Critere90Tw = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_CritMin = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_CritMax = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_Section = New System.Windows.Forms.GroupBox
        Me.txt_RatioHauteurProfiles = New System.Windows.Forms.TextBox
        Me.chk_RatioHauteurProfiles = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.etq_UnitHauteurProfiles = New System.Windows.Forms.Label
        Me.txt_HauteurProfiles = New System.Windows.Forms.TextBox
        Me.chk_HauteurProfiles = New System.Windows.Forms.CheckBox
        Me.txt_AireSemelles = New System.Windows.Forms.TextBox
        Me.chk_AireSemelles = New System.Windows.Forms.CheckBox
        Me.cmd_RetablirDefautCrossSection = New System.Windows.Forms.Button
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.Err_AireSemelles = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_HauteurProfile = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_RatioHauteur = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.img_Expert = New System.Windows.Forms.PictureBox
        Me.Err_NbMiniOuv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_ElancementAme = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_Ouvertures = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmd_RetablirOuverturesDefaut = New System.Windows.Forms.Button
        Me.etq_PourcentOuverturesRebouchees = New System.Windows.Forms.Label
        Me.txt_PourcentOuvRebou = New System.Windows.Forms.TextBox
        Me.Err_RatioOuvRebouchees = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_PoutreCourbe = New System.Windows.Forms.GroupBox
        Me.cmd_RetablirDefautPoutreCourbe = New System.Windows.Forms.Button
        Me.etq_CriterePoutreCourbe = New System.Windows.Forms.Label
        Me.txt_CriterePoutreCourbe = New System.Windows.Forms.TextBox
        Me.etq_DistanceMaintienL = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Err_PoutreCourbe = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_Limites.SuspendLayout()
        CType(Me.Err_LargeurMontant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.err_AlphaMini, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.err_AlphaMaxi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.err_Critere90Tw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_CritMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_CritMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Section.SuspendLayout()
        CType(Me.Err_AireSemelles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_HauteurProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_RatioHauteur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_NbMiniOuv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_ElancementAme, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Ouvertures.SuspendLayout()
        CType(Me.Err_RatioOuvRebouchees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_PoutreCourbe.SuspendLayout()
        CType(Me.Err_PoutreCourbe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(789, 377)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 2
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(877, 377)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 3
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_Limites
        '
        Me.grp_Limites.Controls.Add(Me.Label19)
        Me.grp_Limites.Controls.Add(Me.Label17)
        Me.grp_Limites.Controls.Add(Me.Label18)
        Me.grp_Limites.Controls.Add(Me.txt_ElancementAme)
        Me.grp_Limites.Controls.Add(Me.chk_ElancementAme)
        Me.grp_Limites.Controls.Add(Me.Label12)
        Me.grp_Limites.Controls.Add(Me.Label10)
        Me.grp_Limites.Controls.Add(Me.Label11)
        Me.grp_Limites.Controls.Add(Me.txt_CritMin)
        Me.grp_Limites.Controls.Add(Me.txt_CritMax)
        Me.grp_Limites.Controls.Add(Me.Label9)
        Me.grp_Limites.Controls.Add(Me.Label7)
        Me.grp_Limites.Controls.Add(Me.txt_Critere90Tw)
        Me.grp_Limites.Controls.Add(Me.chk_CritereHtSurA0)
        Me.grp_Limites.Controls.Add(Me.chk_RatioAlpha)
        Me.grp_Limites.Controls.Add(Me.chk_wMini)
        Me.grp_Limites.Controls.Add(Me.chk_Critere90tw)
        Me.grp_Limites.Controls.Add(Me.Label6)
        Me.grp_Limites.Controls.Add(Me.Label4)
        Me.grp_Limites.Controls.Add(Me.Label3)
        Me.grp_Limites.Controls.Add(Me.txt_AlphaMin)
        Me.grp_Limites.Controls.Add(Me.txt_AlphaMax)
        Me.grp_Limites.Controls.Add(Me.Label2)
        Me.grp_Limites.Controls.Add(Me.Label1)
        Me.grp_Limites.Controls.Add(Me.Label5)
        Me.grp_Limites.Controls.Add(Me.Label8)
        Me.grp_Limites.Controls.Add(Me.etq_UnitLargeurMontant)
        Me.grp_Limites.Controls.Add(Me.txt_LargeurMontant)
        Me.grp_Limites.Controls.Add(Me.cmd_RetablirDefaut)
        Me.grp_Limites.Location = New System.Drawing.Point(12, 12)
        Me.grp_Limites.Name = "grp_Limites"
        Me.grp_Limites.Size = New System.Drawing.Size(470, 355)
        Me.grp_Limites.TabIndex = 0
        Me.grp_Limites.TabStop = False
        Me.grp_Limites.Text = "grp_Limites"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(421, 275)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(11, 13)
        Me.Label19.TabIndex = 64
        Me.Label19.Text = "e"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(295, 276)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 13)
        Me.Label17.TabIndex = 63
        Me.Label17.Text = "hw / tw"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(341, 275)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 13)
        Me.Label18.TabIndex = 62
        Me.Label18.Text = "≤"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_ElancementAme
        '
        Me.txt_ElancementAme.Location = New System.Drawing.Point(360, 272)
        Me.txt_ElancementAme.Name = "txt_ElancementAme"
        Me.txt_ElancementAme.Size = New System.Drawing.Size(55, 20)
        Me.txt_ElancementAme.TabIndex = 61
        '
        'chk_ElancementAme
        '
        Me.chk_ElancementAme.AutoSize = True
        Me.chk_ElancementAme.Location = New System.Drawing.Point(16, 274)
        Me.chk_ElancementAme.Name = "chk_ElancementAme"
        Me.chk_ElancementAme.Size = New System.Drawing.Size(127, 17)
        Me.chk_ElancementAme.TabIndex = 60
        Me.chk_ElancementAme.Text = "chk_ElancementAme"
        Me.chk_ElancementAme.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(294, 229)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 55
        Me.Label12.Text = "Ht / a0"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(341, 229)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "≤"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(281, 229)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 13)
        Me.Label11.TabIndex = 53
        Me.Label11.Text = "≤"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_CritMin
        '
        Me.txt_CritMin.Location = New System.Drawing.Point(217, 226)
        Me.txt_CritMin.Name = "txt_CritMin"
        Me.txt_CritMin.Size = New System.Drawing.Size(55, 20)
        Me.txt_CritMin.TabIndex = 8
        '
        'txt_CritMax
        '
        Me.txt_CritMax.Location = New System.Drawing.Point(360, 226)
        Me.txt_CritMax.Name = "txt_CritMax"
        Me.txt_CritMax.Size = New System.Drawing.Size(55, 20)
        Me.txt_CritMax.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(295, 159)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 50
        Me.Label9.Text = "a0 / tw"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(341, 158)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "≤"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_Critere90Tw
        '
        Me.txt_Critere90Tw.Location = New System.Drawing.Point(360, 155)
        Me.txt_Critere90Tw.Name = "txt_Critere90Tw"
        Me.txt_Critere90Tw.Size = New System.Drawing.Size(55, 20)
        Me.txt_Critere90Tw.TabIndex = 6
        '
        'chk_CritereHtSurA0
        '
        Me.chk_CritereHtSurA0.AutoSize = True
        Me.chk_CritereHtSurA0.Location = New System.Drawing.Point(16, 203)
        Me.chk_CritereHtSurA0.Name = "chk_CritereHtSurA0"
        Me.chk_CritereHtSurA0.Size = New System.Drawing.Size(120, 17)
        Me.chk_CritereHtSurA0.TabIndex = 7
        Me.chk_CritereHtSurA0.Text = "chk_CritereHtSurA0"
        Me.chk_CritereHtSurA0.UseVisualStyleBackColor = True
        '
        'chk_RatioAlpha
        '
        Me.chk_RatioAlpha.AutoSize = True
        Me.chk_RatioAlpha.Checked = True
        Me.chk_RatioAlpha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_RatioAlpha.Location = New System.Drawing.Point(16, 81)
        Me.chk_RatioAlpha.Name = "chk_RatioAlpha"
        Me.chk_RatioAlpha.Size = New System.Drawing.Size(102, 17)
        Me.chk_RatioAlpha.TabIndex = 2
        Me.chk_RatioAlpha.Text = "chk_RatioAlpha"
        Me.chk_RatioAlpha.UseVisualStyleBackColor = True
        '
        'chk_wMini
        '
        Me.chk_wMini.AutoSize = True
        Me.chk_wMini.Checked = True
        Me.chk_wMini.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_wMini.Location = New System.Drawing.Point(16, 35)
        Me.chk_wMini.Name = "chk_wMini"
        Me.chk_wMini.Size = New System.Drawing.Size(77, 17)
        Me.chk_wMini.TabIndex = 0
        Me.chk_wMini.Text = "chk_wMini"
        Me.chk_wMini.UseVisualStyleBackColor = True
        '
        'chk_Critere90tw
        '
        Me.chk_Critere90tw.AutoSize = True
        Me.chk_Critere90tw.Location = New System.Drawing.Point(16, 157)
        Me.chk_Critere90tw.Name = "chk_Critere90tw"
        Me.chk_Critere90tw.Size = New System.Drawing.Size(103, 17)
        Me.chk_Critere90tw.TabIndex = 5
        Me.chk_Critere90tw.Text = "chk_Critere90tw"
        Me.chk_Critere90tw.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(323, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 13)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "a"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(341, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "≤"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(309, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "≤"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_AlphaMin
        '
        Me.txt_AlphaMin.Location = New System.Drawing.Point(245, 109)
        Me.txt_AlphaMin.Name = "txt_AlphaMin"
        Me.txt_AlphaMin.Size = New System.Drawing.Size(55, 20)
        Me.txt_AlphaMin.TabIndex = 3
        '
        'txt_AlphaMax
        '
        Me.txt_AlphaMax.Location = New System.Drawing.Point(360, 109)
        Me.txt_AlphaMax.Name = "txt_AlphaMax"
        Me.txt_AlphaMax.Size = New System.Drawing.Size(55, 20)
        Me.txt_AlphaMax.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(341, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "≥"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(320, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "w"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(379, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "= e / a0"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(361, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "a"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_UnitLargeurMontant
        '
        Me.etq_UnitLargeurMontant.Location = New System.Drawing.Point(421, 29)
        Me.etq_UnitLargeurMontant.Name = "etq_UnitLargeurMontant"
        Me.etq_UnitLargeurMontant.Size = New System.Drawing.Size(43, 20)
        Me.etq_UnitLargeurMontant.TabIndex = 13
        Me.etq_UnitLargeurMontant.Text = "Label1"
        Me.etq_UnitLargeurMontant.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_LargeurMontant
        '
        Me.txt_LargeurMontant.Location = New System.Drawing.Point(360, 29)
        Me.txt_LargeurMontant.Name = "txt_LargeurMontant"
        Me.txt_LargeurMontant.Size = New System.Drawing.Size(55, 20)
        Me.txt_LargeurMontant.TabIndex = 1
        '
        'cmd_RetablirDefaut
        '
        Me.cmd_RetablirDefaut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_RetablirDefaut.Location = New System.Drawing.Point(6, 325)
        Me.cmd_RetablirDefaut.Name = "cmd_RetablirDefaut"
        Me.cmd_RetablirDefaut.Size = New System.Drawing.Size(458, 24)
        Me.cmd_RetablirDefaut.TabIndex = 10
        Me.cmd_RetablirDefaut.Text = "cmd_RetablirDefaut"
        Me.cmd_RetablirDefaut.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(341, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(13, 13)
        Me.Label15.TabIndex = 59
        Me.Label15.Text = "≥"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(320, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 13)
        Me.Label16.TabIndex = 58
        Me.Label16.Text = "n"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_NbMiniOuv
        '
        Me.txt_NbMiniOuv.Location = New System.Drawing.Point(360, 24)
        Me.txt_NbMiniOuv.Name = "txt_NbMiniOuv"
        Me.txt_NbMiniOuv.Size = New System.Drawing.Size(55, 20)
        Me.txt_NbMiniOuv.TabIndex = 10
        '
        'etq_NombreMiniOuvertures
        '
        Me.etq_NombreMiniOuvertures.AutoSize = True
        Me.etq_NombreMiniOuvertures.Location = New System.Drawing.Point(32, 27)
        Me.etq_NombreMiniOuvertures.Name = "etq_NombreMiniOuvertures"
        Me.etq_NombreMiniOuvertures.Size = New System.Drawing.Size(136, 13)
        Me.etq_NombreMiniOuvertures.TabIndex = 8
        Me.etq_NombreMiniOuvertures.Text = "etq_NombreMiniOuvertures"
        '
        'Err_LargeurMontant
        '
        Me.Err_LargeurMontant.ContainerControl = Me
        '
        'err_AlphaMini
        '
        Me.err_AlphaMini.ContainerControl = Me
        '
        'err_AlphaMaxi
        '
        Me.err_AlphaMaxi.ContainerControl = Me
        '
        'err_Critere90Tw
        '
        Me.err_Critere90Tw.ContainerControl = Me
        '
        'Err_CritMin
        '
        Me.Err_CritMin.ContainerControl = Me
        '
        'Err_CritMax
        '
        Me.Err_CritMax.ContainerControl = Me
        '
        'grp_Section
        '
        Me.grp_Section.Controls.Add(Me.txt_RatioHauteurProfiles)
        Me.grp_Section.Controls.Add(Me.chk_RatioHauteurProfiles)
        Me.grp_Section.Controls.Add(Me.Label13)
        Me.grp_Section.Controls.Add(Me.Label14)
        Me.grp_Section.Controls.Add(Me.etq_UnitHauteurProfiles)
        Me.grp_Section.Controls.Add(Me.txt_HauteurProfiles)
        Me.grp_Section.Controls.Add(Me.chk_HauteurProfiles)
        Me.grp_Section.Controls.Add(Me.txt_AireSemelles)
        Me.grp_Section.Controls.Add(Me.chk_AireSemelles)
        Me.grp_Section.Controls.Add(Me.cmd_RetablirDefautCrossSection)
        Me.grp_Section.Location = New System.Drawing.Point(488, 121)
        Me.grp_Section.Name = "grp_Section"
        Me.grp_Section.Size = New System.Drawing.Size(470, 137)
        Me.grp_Section.TabIndex = 1
        Me.grp_Section.TabStop = False
        Me.grp_Section.Text = "grp_Section"
        '
        'txt_RatioHauteurProfiles
        '
        Me.txt_RatioHauteurProfiles.Location = New System.Drawing.Point(360, 76)
        Me.txt_RatioHauteurProfiles.Name = "txt_RatioHauteurProfiles"
        Me.txt_RatioHauteurProfiles.Size = New System.Drawing.Size(55, 20)
        Me.txt_RatioHauteurProfiles.TabIndex = 59
        '
        'chk_RatioHauteurProfiles
        '
        Me.chk_RatioHauteurProfiles.AutoSize = True
        Me.chk_RatioHauteurProfiles.Location = New System.Drawing.Point(16, 78)
        Me.chk_RatioHauteurProfiles.Name = "chk_RatioHauteurProfiles"
        Me.chk_RatioHauteurProfiles.Size = New System.Drawing.Size(147, 17)
        Me.chk_RatioHauteurProfiles.TabIndex = 58
        Me.chk_RatioHauteurProfiles.Text = "chk_RatioHauteurProfiles"
        Me.chk_RatioHauteurProfiles.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(341, 53)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 13)
        Me.Label13.TabIndex = 57
        Me.Label13.Text = "≥"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(320, 53)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 13)
        Me.Label14.TabIndex = 56
        Me.Label14.Text = "ht"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_UnitHauteurProfiles
        '
        Me.etq_UnitHauteurProfiles.AutoSize = True
        Me.etq_UnitHauteurProfiles.Location = New System.Drawing.Point(421, 53)
        Me.etq_UnitHauteurProfiles.Name = "etq_UnitHauteurProfiles"
        Me.etq_UnitHauteurProfiles.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitHauteurProfiles.TabIndex = 55
        Me.etq_UnitHauteurProfiles.Text = "Label1"
        Me.etq_UnitHauteurProfiles.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_HauteurProfiles
        '
        Me.txt_HauteurProfiles.Location = New System.Drawing.Point(360, 50)
        Me.txt_HauteurProfiles.Name = "txt_HauteurProfiles"
        Me.txt_HauteurProfiles.Size = New System.Drawing.Size(55, 20)
        Me.txt_HauteurProfiles.TabIndex = 54
        '
        'chk_HauteurProfiles
        '
        Me.chk_HauteurProfiles.AutoSize = True
        Me.chk_HauteurProfiles.Location = New System.Drawing.Point(16, 52)
        Me.chk_HauteurProfiles.Name = "chk_HauteurProfiles"
        Me.chk_HauteurProfiles.Size = New System.Drawing.Size(122, 17)
        Me.chk_HauteurProfiles.TabIndex = 53
        Me.chk_HauteurProfiles.Text = "chk_HauteurProfiles"
        Me.chk_HauteurProfiles.UseVisualStyleBackColor = True
        '
        'txt_AireSemelles
        '
        Me.txt_AireSemelles.Location = New System.Drawing.Point(360, 24)
        Me.txt_AireSemelles.Name = "txt_AireSemelles"
        Me.txt_AireSemelles.Size = New System.Drawing.Size(55, 20)
        Me.txt_AireSemelles.TabIndex = 52
        '
        'chk_AireSemelles
        '
        Me.chk_AireSemelles.AutoSize = True
        Me.chk_AireSemelles.Location = New System.Drawing.Point(16, 26)
        Me.chk_AireSemelles.Name = "chk_AireSemelles"
        Me.chk_AireSemelles.Size = New System.Drawing.Size(110, 17)
        Me.chk_AireSemelles.TabIndex = 48
        Me.chk_AireSemelles.Text = "chk_AireSemelles"
        Me.chk_AireSemelles.UseVisualStyleBackColor = True
        '
        'cmd_RetablirDefautCrossSection
        '
        Me.cmd_RetablirDefautCrossSection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_RetablirDefautCrossSection.Location = New System.Drawing.Point(6, 107)
        Me.cmd_RetablirDefautCrossSection.Name = "cmd_RetablirDefautCrossSection"
        Me.cmd_RetablirDefautCrossSection.Size = New System.Drawing.Size(458, 24)
        Me.cmd_RetablirDefautCrossSection.TabIndex = 11
        Me.cmd_RetablirDefautCrossSection.Text = "cmd_RetablirDefautCrossSection"
        Me.cmd_RetablirDefautCrossSection.UseVisualStyleBackColor = True
        '
        'Err_AireSemelles
        '
        Me.Err_AireSemelles.ContainerControl = Me
        '
        'Err_HauteurProfile
        '
        Me.Err_HauteurProfile.ContainerControl = Me
        '
        'Err_RatioHauteur
        '
        Me.Err_RatioHauteur.ContainerControl = Me
        '
        'img_Expert
        '
        Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_Expert.Image = CType(resources.GetObject("img_Expert.Image"), System.Drawing.Image)
        Me.img_Expert.Location = New System.Drawing.Point(12, 379)
        Me.img_Expert.Name = "img_Expert"
        Me.img_Expert.Size = New System.Drawing.Size(25, 26)
        Me.img_Expert.TabIndex = 13
        Me.img_Expert.TabStop = False
        '
        'Err_NbMiniOuv
        '
        Me.Err_NbMiniOuv.ContainerControl = Me
        '
        'Err_ElancementAme
        '
        Me.Err_ElancementAme.ContainerControl = Me
        '
        'grp_Ouvertures
        '
        Me.grp_Ouvertures.Controls.Add(Me.Label20)
        Me.grp_Ouvertures.Controls.Add(Me.cmd_RetablirOuverturesDefaut)
        Me.grp_Ouvertures.Controls.Add(Me.etq_PourcentOuverturesRebouchees)
        Me.grp_Ouvertures.Controls.Add(Me.txt_PourcentOuvRebou)
        Me.grp_Ouvertures.Controls.Add(Me.etq_NombreMiniOuvertures)
        Me.grp_Ouvertures.Controls.Add(Me.txt_NbMiniOuv)
        Me.grp_Ouvertures.Controls.Add(Me.Label16)
        Me.grp_Ouvertures.Controls.Add(Me.Label15)
        Me.grp_Ouvertures.Location = New System.Drawing.Point(488, 12)
        Me.grp_Ouvertures.Name = "grp_Ouvertures"
        Me.grp_Ouvertures.Size = New System.Drawing.Size(470, 103)
        Me.grp_Ouvertures.TabIndex = 14
        Me.grp_Ouvertures.TabStop = False
        Me.grp_Ouvertures.Text = "grp_Ouvertures"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(421, 50)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 20)
        Me.Label20.TabIndex = 63
        Me.Label20.Text = "%"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmd_RetablirOuverturesDefaut
        '
        Me.cmd_RetablirOuverturesDefaut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_RetablirOuverturesDefaut.Location = New System.Drawing.Point(6, 73)
        Me.cmd_RetablirOuverturesDefaut.Name = "cmd_RetablirOuverturesDefaut"
        Me.cmd_RetablirOuverturesDefaut.Size = New System.Drawing.Size(458, 24)
        Me.cmd_RetablirOuverturesDefaut.TabIndex = 62
        Me.cmd_RetablirOuverturesDefaut.Text = "cmd_RetablirOuverturesDefaut"
        Me.cmd_RetablirOuverturesDefaut.UseVisualStyleBackColor = True
        '
        'etq_PourcentOuverturesRebouchees
        '
        Me.etq_PourcentOuverturesRebouchees.AutoSize = True
        Me.etq_PourcentOuverturesRebouchees.Location = New System.Drawing.Point(32, 53)
        Me.etq_PourcentOuverturesRebouchees.Name = "etq_PourcentOuverturesRebouchees"
        Me.etq_PourcentOuverturesRebouchees.Size = New System.Drawing.Size(184, 13)
        Me.etq_PourcentOuverturesRebouchees.TabIndex = 60
        Me.etq_PourcentOuverturesRebouchees.Text = "etq_PourcentOuverturesRebouchees"
        '
        'txt_PourcentOuvRebou
        '
        Me.txt_PourcentOuvRebou.Location = New System.Drawing.Point(360, 50)
        Me.txt_PourcentOuvRebou.Name = "txt_PourcentOuvRebou"
        Me.txt_PourcentOuvRebou.Size = New System.Drawing.Size(55, 20)
        Me.txt_PourcentOuvRebou.TabIndex = 61
        '
        'Err_RatioOuvRebouchees
        '
        Me.Err_RatioOuvRebouchees.ContainerControl = Me
        '
        'grp_PoutreCourbe
        '
        Me.grp_PoutreCourbe.Controls.Add(Me.cmd_RetablirDefautPoutreCourbe)
        Me.grp_PoutreCourbe.Controls.Add(Me.etq_CriterePoutreCourbe)
        Me.grp_PoutreCourbe.Controls.Add(Me.txt_CriterePoutreCourbe)
        Me.grp_PoutreCourbe.Controls.Add(Me.etq_DistanceMaintienL)
        Me.grp_PoutreCourbe.Controls.Add(Me.Label24)
        Me.grp_PoutreCourbe.Location = New System.Drawing.Point(488, 264)
        Me.grp_PoutreCourbe.Name = "grp_PoutreCourbe"
        Me.grp_PoutreCourbe.Size = New System.Drawing.Size(470, 103)
        Me.grp_PoutreCourbe.TabIndex = 15
        Me.grp_PoutreCourbe.TabStop = False
        Me.grp_PoutreCourbe.Text = "grp_PoutreCourbe"
        '
        'cmd_RetablirDefautPoutreCourbe
        '
        Me.cmd_RetablirDefautPoutreCourbe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_RetablirDefautPoutreCourbe.Location = New System.Drawing.Point(6, 73)
        Me.cmd_RetablirDefautPoutreCourbe.Name = "cmd_RetablirDefautPoutreCourbe"
        Me.cmd_RetablirDefautPoutreCourbe.Size = New System.Drawing.Size(458, 24)
        Me.cmd_RetablirDefautPoutreCourbe.TabIndex = 62
        Me.cmd_RetablirDefautPoutreCourbe.Text = "cmd_RetablirDefautPoutreCourbe"
        Me.cmd_RetablirDefautPoutreCourbe.UseVisualStyleBackColor = True
        '
        'etq_CriterePoutreCourbe
        '
        Me.etq_CriterePoutreCourbe.Location = New System.Drawing.Point(35, 52)
        Me.etq_CriterePoutreCourbe.Name = "etq_CriterePoutreCourbe"
        Me.etq_CriterePoutreCourbe.Size = New System.Drawing.Size(301, 16)
        Me.etq_CriterePoutreCourbe.TabIndex = 60
        Me.etq_CriterePoutreCourbe.Text = "etq_CriterePoutreCourbe"
        Me.etq_CriterePoutreCourbe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_CriterePoutreCourbe
        '
        Me.txt_CriterePoutreCourbe.Location = New System.Drawing.Point(360, 50)
        Me.txt_CriterePoutreCourbe.Name = "txt_CriterePoutreCourbe"
        Me.txt_CriterePoutreCourbe.Size = New System.Drawing.Size(55, 20)
        Me.txt_CriterePoutreCourbe.TabIndex = 61
        '
        'etq_DistanceMaintienL
        '
        Me.etq_DistanceMaintienL.AutoSize = True
        Me.etq_DistanceMaintienL.Location = New System.Drawing.Point(32, 27)
        Me.etq_DistanceMaintienL.Name = "etq_DistanceMaintienL"
        Me.etq_DistanceMaintienL.Size = New System.Drawing.Size(116, 13)
        Me.etq_DistanceMaintienL.TabIndex = 8
        Me.etq_DistanceMaintienL.Text = "etq_DistanceMaintienL"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(341, 53)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(12, 13)
        Me.Label24.TabIndex = 58
        Me.Label24.Text = "/"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Err_PoutreCourbe
        '
        Me.Err_PoutreCourbe.ContainerControl = Me
        '
        'Frm_OptionLimites
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(971, 413)
        Me.Controls.Add(Me.grp_PoutreCourbe)
        Me.Controls.Add(Me.grp_Ouvertures)
        Me.Controls.Add(Me.img_Expert)
        Me.Controls.Add(Me.grp_Section)
        Me.Controls.Add(Me.grp_Limites)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "315")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_OptionLimites"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_OptionLimites"
        Me.grp_Limites.ResumeLayout(False)
        Me.grp_Limites.PerformLayout()
        CType(Me.Err_LargeurMontant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.err_AlphaMini, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.err_AlphaMaxi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.err_Critere90Tw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_CritMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_CritMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Section.ResumeLayout(False)
        Me.grp_Section.PerformLayout()
        CType(Me.Err_AireSemelles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_HauteurProfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_RatioHauteur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_NbMiniOuv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_ElancementAme, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Ouvertures.ResumeLayout(False)
        Me.grp_Ouvertures.PerformLayout()
        CType(Me.Err_RatioOuvRebouchees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_PoutreCourbe.ResumeLayout(False)
        Me.grp_PoutreCourbe.PerformLayout()
        CType(Me.Err_PoutreCourbe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents grp_Limites As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_RetablirDefaut As System.Windows.Forms.Button
    Friend WithEvents etq_UnitLargeurMontant As System.Windows.Forms.Label
    Friend WithEvents txt_LargeurMontant As System.Windows.Forms.TextBox
    Friend WithEvents Err_LargeurMontant As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_AlphaMin As System.Windows.Forms.TextBox
    Friend WithEvents txt_AlphaMax As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chk_RatioAlpha As System.Windows.Forms.CheckBox
    Friend WithEvents chk_wMini As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Critere90tw As System.Windows.Forms.CheckBox
    Friend WithEvents chk_CritereHtSurA0 As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_Critere90Tw As System.Windows.Forms.TextBox
    Friend WithEvents err_AlphaMini As System.Windows.Forms.ErrorProvider
    Friend WithEvents err_AlphaMaxi As System.Windows.Forms.ErrorProvider
    Friend WithEvents err_Critere90Tw As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_CritMin As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_CritMax As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_CritMin As System.Windows.Forms.TextBox
    Friend WithEvents txt_CritMax As System.Windows.Forms.TextBox
    Friend WithEvents grp_Section As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_RetablirDefautCrossSection As System.Windows.Forms.Button
    Friend WithEvents txt_AireSemelles As System.Windows.Forms.TextBox
    Friend WithEvents chk_AireSemelles As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents etq_UnitHauteurProfiles As System.Windows.Forms.Label
    Friend WithEvents txt_HauteurProfiles As System.Windows.Forms.TextBox
    Friend WithEvents chk_HauteurProfiles As System.Windows.Forms.CheckBox
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents Err_AireSemelles As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_HauteurProfile As System.Windows.Forms.ErrorProvider
    Friend WithEvents txt_RatioHauteurProfiles As System.Windows.Forms.TextBox
    Friend WithEvents chk_RatioHauteurProfiles As System.Windows.Forms.CheckBox
    Friend WithEvents Err_RatioHauteur As System.Windows.Forms.ErrorProvider
    Friend WithEvents img_Expert As System.Windows.Forms.PictureBox
    Friend WithEvents etq_NombreMiniOuvertures As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_NbMiniOuv As System.Windows.Forms.TextBox
    Friend WithEvents Err_NbMiniOuv As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txt_ElancementAme As System.Windows.Forms.TextBox
    Friend WithEvents chk_ElancementAme As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Err_ElancementAme As System.Windows.Forms.ErrorProvider
    Friend WithEvents grp_Ouvertures As System.Windows.Forms.GroupBox
    Friend WithEvents etq_PourcentOuverturesRebouchees As System.Windows.Forms.Label
    Friend WithEvents txt_PourcentOuvRebou As System.Windows.Forms.TextBox
    Friend WithEvents cmd_RetablirOuverturesDefaut As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Err_RatioOuvRebouchees As System.Windows.Forms.ErrorProvider
    Friend WithEvents grp_PoutreCourbe As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_RetablirDefautPoutreCourbe As System.Windows.Forms.Button
    Friend WithEvents etq_CriterePoutreCourbe As System.Windows.Forms.Label
    Friend WithEvents txt_CriterePoutreCourbe As System.Windows.Forms.TextBox
    Friend WithEvents etq_DistanceMaintienL As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Err_PoutreCourbe As System.Windows.Forms.ErrorProvider
End Class
