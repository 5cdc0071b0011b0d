Partial Class Frm_SectionsNewBase
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_SectionsNewBase))
        Me.grp_Draw = New System.Windows.Forms.GroupBox
        Me.etq_Dimensions = New System.Windows.Forms.Label
        Me.img_Section = New System.Windows.Forms.PictureBox
        Me.etq_Warning = New System.Windows.Forms.Label
        Me.cmd_Precedent = New System.Windows.Forms.Button
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.grp_DonneesFinales = New System.Windows.Forms.GroupBox
        Me.img_WarningRadius = New System.Windows.Forms.PictureBox
        Me.img_Progress = New System.Windows.Forms.PictureBox
        Me.pgb_MAJ = New System.Windows.Forms.ProgressBar
        Me.etq_RayonFinal = New System.Windows.Forms.Label
        Me.etq_HauteurFinale = New System.Windows.Forms.Label
        Me.etq_DiametreFinal = New System.Windows.Forms.Label
        Me.grp_Profile = New System.Windows.Forms.GroupBox
        Me.etq_NoAvailablePro = New System.Windows.Forms.Label
        Me.etq_VersionBases = New System.Windows.Forms.Label
        Me.Pan_Alerte = New System.Windows.Forms.Panel
        Me.etq_Alerte = New System.Windows.Forms.Label
        Me.lnk_Alerte = New System.Windows.Forms.LinkLabel
        Me.img_Danger = New System.Windows.Forms.PictureBox
        Me.etq_SymetrieImposee = New System.Windows.Forms.Label
        Me.pan_Acier = New System.Windows.Forms.Panel
        Me.etq_FuFS = New System.Windows.Forms.Label
        Me.etq_UnitFuFS = New System.Windows.Forms.Label
        Me.txt_FuFS = New System.Windows.Forms.TextBox
        Me.etq_FyFs = New System.Windows.Forms.Label
        Me.etq_UnitFyFS = New System.Windows.Forms.Label
        Me.txt_FyFS = New System.Windows.Forms.TextBox
        Me.etq_AcierCustom = New System.Windows.Forms.Label
        Me.etq_TitreSection = New System.Windows.Forms.Label
        Me.etq_TitreAcier = New System.Windows.Forms.Label
        Me.etq_Delivery = New System.Windows.Forms.Label
        Me.GridDelivery = New System.Windows.Forms.DataGridView
        Me.Col_Index = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_Message = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.img_ReductionCurve = New System.Windows.Forms.PictureBox
        Me.pan_Custom = New System.Windows.Forms.Panel
        Me.etq_DimensionsCustom = New System.Windows.Forms.Label
        Me.etq_RcS = New System.Windows.Forms.Label
        Me.etq_UnitRcS = New System.Windows.Forms.Label
        Me.txt_Rc = New System.Windows.Forms.TextBox
        Me.etq_TwS = New System.Windows.Forms.Label
        Me.etq_UnitTwS = New System.Windows.Forms.Label
        Me.txt_Tw = New System.Windows.Forms.TextBox
        Me.etq_TfS = New System.Windows.Forms.Label
        Me.etq_UnitTfS = New System.Windows.Forms.Label
        Me.txt_Tf = New System.Windows.Forms.TextBox
        Me.etq_BfS = New System.Windows.Forms.Label
        Me.etq_UnitBfS = New System.Windows.Forms.Label
        Me.txt_Bf = New System.Windows.Forms.TextBox
        Me.etq_HtS = New System.Windows.Forms.Label
        Me.etq_UnitHtS = New System.Windows.Forms.Label
        Me.txt_Ht = New System.Windows.Forms.TextBox
        Me.chk_Symetric = New System.Windows.Forms.CheckBox
        Me.etq_ReductionCurve = New System.Windows.Forms.Label
        Me.etq_Qualite = New System.Windows.Forms.Label
        Me.etq_Grade = New System.Windows.Forms.Label
        Me.GridAciers = New System.Windows.Forms.DataGridView
        Me.Col_Grade = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_Qualite = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_ReductionCurve = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.etq_ProfilS = New System.Windows.Forms.Label
        Me.Grid_ProfilesSup = New System.Windows.Forms.DataGridView
        Me.Col_ListeSup = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_HISTARSup = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabChord = New System.Windows.Forms.TabControl
        Me.TabTopTE = New System.Windows.Forms.TabPage
        Me.TabBotTE = New System.Windows.Forms.TabPage
        Me.etq_GammeS = New System.Windows.Forms.Label
        Me.lst_GammeS = New System.Windows.Forms.ListBox
        Me.img_Expert = New System.Windows.Forms.PictureBox
        Me.btn_Options = New System.Windows.Forms.Button
        Me.Tim_Progress = New System.Windows.Forms.Timer(Me.components)
        Me.pan_Warning = New System.Windows.Forms.Panel
        Me.etq_WarningMain = New System.Windows.Forms.Label
        Me.etq_WarningTitre = New System.Windows.Forms.Label
        Me.grp_Draw.SuspendLayout()
        CType(Me.img_Section, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_DonneesFinales.SuspendLayout()
        CType(Me.img_WarningRadius, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Progress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Profile.SuspendLayout()
        Me.Pan_Alerte.SuspendLayout()
        CType(Me.img_Danger, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_Acier.SuspendLayout()
        CType(Me.GridDelivery, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_ReductionCurve, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_Custom.SuspendLayout()
        CType(Me.GridAciers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_ProfilesSup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabChord.SuspendLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_Warning.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_Draw
        '
        Me.grp_Draw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Draw.Controls.Add(Me.etq_Dimensions)
        Me.grp_Draw.Controls.Add(Me.img_Section)
        Me.grp_Draw.Controls.Add(Me.etq_Warning)
        Me.grp_Draw.Location = New System.Drawing.Point(731, 12)
        Me.grp_Draw.Name = "grp_Draw"
        Me.grp_Draw.Size = New System.Drawing.Size(346, 547)
        Me.grp_Draw.TabIndex = 30
        Me.grp_Draw.TabStop = False
        Me.grp_Draw.Text = "grp_Draw"
        '
        'etq_Dimensions
        '
        Me.etq_Dimensions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Dimensions.Location = New System.Drawing.Point(9, 529)
        Me.etq_Dimensions.Name = "etq_Dimensions"
        Me.etq_Dimensions.Size = New System.Drawing.Size(330, 16)
        Me.etq_Dimensions.TabIndex = 1
        Me.etq_Dimensions.Text = "etq_Dimensions"
        Me.etq_Dimensions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'img_Section
        '
        Me.img_Section.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_Section.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_Section.Location = New System.Drawing.Point(6, 19)
        Me.img_Section.Name = "img_Section"
        Me.img_Section.Size = New System.Drawing.Size(15, 507)
        Me.img_Section.TabIndex = 0
        Me.img_Section.TabStop = False
        '
        'etq_Warning
        '
        Me.etq_Warning.AutoSize = True
        Me.etq_Warning.Location = New System.Drawing.Point(102, 97)
        Me.etq_Warning.Name = "etq_Warning"
        Me.etq_Warning.Size = New System.Drawing.Size(68, 13)
        Me.etq_Warning.TabIndex = 16
        Me.etq_Warning.Text = "etq_Warning"
        '
        'cmd_Precedent
        '
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(819, 658)
        Me.cmd_Precedent.Name = "cmd_Precedent"
        Me.cmd_Precedent.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Precedent.TabIndex = 33
        Me.cmd_Precedent.Text = "cmd_Precedent"
        Me.cmd_Precedent.UseVisualStyleBackColor = True
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(907, 658)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 32
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(995, 658)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 31
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_DonneesFinales
        '
        Me.grp_DonneesFinales.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_DonneesFinales.Controls.Add(Me.img_WarningRadius)
        Me.grp_DonneesFinales.Controls.Add(Me.img_Progress)
        Me.grp_DonneesFinales.Controls.Add(Me.pgb_MAJ)
        Me.grp_DonneesFinales.Controls.Add(Me.etq_RayonFinal)
        Me.grp_DonneesFinales.Controls.Add(Me.etq_HauteurFinale)
        Me.grp_DonneesFinales.Controls.Add(Me.etq_DiametreFinal)
        Me.grp_DonneesFinales.Location = New System.Drawing.Point(12, 565)
        Me.grp_DonneesFinales.Name = "grp_DonneesFinales"
        Me.grp_DonneesFinales.Size = New System.Drawing.Size(1065, 80)
        Me.grp_DonneesFinales.TabIndex = 34
        Me.grp_DonneesFinales.TabStop = False
        Me.grp_DonneesFinales.Text = "grp_DonneesFinales"
        '
        'img_WarningRadius
        '
        Me.img_WarningRadius.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_WarningRadius.Image = CType(resources.GetObject("img_WarningRadius.Image"), System.Drawing.Image)
        Me.img_WarningRadius.Location = New System.Drawing.Point(7, 54)
        Me.img_WarningRadius.Name = "img_WarningRadius"
        Me.img_WarningRadius.Size = New System.Drawing.Size(25, 26)
        Me.img_WarningRadius.TabIndex = 32
        Me.img_WarningRadius.TabStop = False
        '
        'img_Progress
        '
        Me.img_Progress.Location = New System.Drawing.Point(11, 25)
        Me.img_Progress.Name = "img_Progress"
        Me.img_Progress.Size = New System.Drawing.Size(100, 32)
        Me.img_Progress.TabIndex = 4
        Me.img_Progress.TabStop = False
        '
        'pgb_MAJ
        '
        Me.pgb_MAJ.Location = New System.Drawing.Point(11, 63)
        Me.pgb_MAJ.Name = "pgb_MAJ"
        Me.pgb_MAJ.Size = New System.Drawing.Size(55, 10)
        Me.pgb_MAJ.TabIndex = 3
        '
        'etq_RayonFinal
        '
        Me.etq_RayonFinal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_RayonFinal.ForeColor = System.Drawing.Color.Blue
        Me.etq_RayonFinal.Location = New System.Drawing.Point(6, 54)
        Me.etq_RayonFinal.Name = "etq_RayonFinal"
        Me.etq_RayonFinal.Size = New System.Drawing.Size(1053, 19)
        Me.etq_RayonFinal.TabIndex = 2
        Me.etq_RayonFinal.Text = "etq_RayonFinal"
        Me.etq_RayonFinal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_HauteurFinale
        '
        Me.etq_HauteurFinale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_HauteurFinale.ForeColor = System.Drawing.Color.Blue
        Me.etq_HauteurFinale.Location = New System.Drawing.Point(8, 35)
        Me.etq_HauteurFinale.Name = "etq_HauteurFinale"
        Me.etq_HauteurFinale.Size = New System.Drawing.Size(1051, 19)
        Me.etq_HauteurFinale.TabIndex = 1
        Me.etq_HauteurFinale.Text = "etq_HauteurFinale"
        Me.etq_HauteurFinale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_DiametreFinal
        '
        Me.etq_DiametreFinal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_DiametreFinal.ForeColor = System.Drawing.Color.Blue
        Me.etq_DiametreFinal.Location = New System.Drawing.Point(8, 16)
        Me.etq_DiametreFinal.Name = "etq_DiametreFinal"
        Me.etq_DiametreFinal.Size = New System.Drawing.Size(1051, 19)
        Me.etq_DiametreFinal.TabIndex = 0
        Me.etq_DiametreFinal.Text = "etq_DiametreFinal"
        Me.etq_DiametreFinal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_Profile
        '
        Me.grp_Profile.Controls.Add(Me.etq_NoAvailablePro)
        Me.grp_Profile.Controls.Add(Me.etq_VersionBases)
        Me.grp_Profile.Controls.Add(Me.Pan_Alerte)
        Me.grp_Profile.Controls.Add(Me.etq_SymetrieImposee)
        Me.grp_Profile.Controls.Add(Me.pan_Acier)
        Me.grp_Profile.Controls.Add(Me.etq_TitreSection)
        Me.grp_Profile.Controls.Add(Me.etq_TitreAcier)
        Me.grp_Profile.Controls.Add(Me.etq_Delivery)
        Me.grp_Profile.Controls.Add(Me.GridDelivery)
        Me.grp_Profile.Controls.Add(Me.img_ReductionCurve)
        Me.grp_Profile.Controls.Add(Me.pan_Custom)
        Me.grp_Profile.Controls.Add(Me.chk_Symetric)
        Me.grp_Profile.Controls.Add(Me.etq_ReductionCurve)
        Me.grp_Profile.Controls.Add(Me.etq_Qualite)
        Me.grp_Profile.Controls.Add(Me.etq_Grade)
        Me.grp_Profile.Controls.Add(Me.GridAciers)
        Me.grp_Profile.Controls.Add(Me.etq_ProfilS)
        Me.grp_Profile.Controls.Add(Me.Grid_ProfilesSup)
        Me.grp_Profile.Controls.Add(Me.TabChord)
        Me.grp_Profile.Controls.Add(Me.etq_GammeS)
        Me.grp_Profile.Controls.Add(Me.lst_GammeS)
        Me.grp_Profile.Location = New System.Drawing.Point(12, 12)
        Me.grp_Profile.Name = "grp_Profile"
        Me.grp_Profile.Size = New System.Drawing.Size(713, 547)
        Me.grp_Profile.TabIndex = 35
        Me.grp_Profile.TabStop = False
        Me.grp_Profile.Text = "grp_Profile"
        '
        'etq_NoAvailablePro
        '
        Me.etq_NoAvailablePro.BackColor = System.Drawing.SystemColors.Window
        Me.etq_NoAvailablePro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_NoAvailablePro.Location = New System.Drawing.Point(355, 54)
        Me.etq_NoAvailablePro.Name = "etq_NoAvailablePro"
        Me.etq_NoAvailablePro.Size = New System.Drawing.Size(227, 17)
        Me.etq_NoAvailablePro.TabIndex = 39
        Me.etq_NoAvailablePro.Text = "etq_NoAvailablePro"
        Me.etq_NoAvailablePro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_VersionBases
        '
        Me.etq_VersionBases.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_VersionBases.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_VersionBases.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_VersionBases.Location = New System.Drawing.Point(165, 14)
        Me.etq_VersionBases.Name = "etq_VersionBases"
        Me.etq_VersionBases.Size = New System.Drawing.Size(537, 17)
        Me.etq_VersionBases.TabIndex = 0
        Me.etq_VersionBases.Text = "etq_VersionBases"
        Me.etq_VersionBases.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Pan_Alerte
        '
        Me.Pan_Alerte.BackColor = System.Drawing.SystemColors.Window
        Me.Pan_Alerte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pan_Alerte.Controls.Add(Me.etq_Alerte)
        Me.Pan_Alerte.Controls.Add(Me.lnk_Alerte)
        Me.Pan_Alerte.Controls.Add(Me.img_Danger)
        Me.Pan_Alerte.Location = New System.Drawing.Point(456, 302)
        Me.Pan_Alerte.Name = "Pan_Alerte"
        Me.Pan_Alerte.Size = New System.Drawing.Size(147, 182)
        Me.Pan_Alerte.TabIndex = 43
        '
        'etq_Alerte
        '
        Me.etq_Alerte.AutoSize = True
        Me.etq_Alerte.Location = New System.Drawing.Point(11, 126)
        Me.etq_Alerte.Name = "etq_Alerte"
        Me.etq_Alerte.Size = New System.Drawing.Size(39, 13)
        Me.etq_Alerte.TabIndex = 44
        Me.etq_Alerte.Text = "Label1"
        '
        'lnk_Alerte
        '
        Me.lnk_Alerte.AutoSize = True
        Me.lnk_Alerte.Location = New System.Drawing.Point(11, 154)
        Me.lnk_Alerte.Name = "lnk_Alerte"
        Me.lnk_Alerte.Size = New System.Drawing.Size(59, 13)
        Me.lnk_Alerte.TabIndex = 43
        Me.lnk_Alerte.TabStop = True
        Me.lnk_Alerte.Text = "LinkLabel1"
        '
        'img_Danger
        '
        Me.img_Danger.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_Danger.Image = CType(resources.GetObject("img_Danger.Image"), System.Drawing.Image)
        Me.img_Danger.Location = New System.Drawing.Point(10, 19)
        Me.img_Danger.Name = "img_Danger"
        Me.img_Danger.Size = New System.Drawing.Size(95, 96)
        Me.img_Danger.TabIndex = 42
        Me.img_Danger.TabStop = False
        '
        'etq_SymetrieImposee
        '
        Me.etq_SymetrieImposee.Location = New System.Drawing.Point(198, 52)
        Me.etq_SymetrieImposee.Name = "etq_SymetrieImposee"
        Me.etq_SymetrieImposee.Size = New System.Drawing.Size(329, 17)
        Me.etq_SymetrieImposee.TabIndex = 40
        Me.etq_SymetrieImposee.Text = "etq_SymetrieImposee"
        Me.etq_SymetrieImposee.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pan_Acier
        '
        Me.pan_Acier.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_Acier.Controls.Add(Me.etq_FuFS)
        Me.pan_Acier.Controls.Add(Me.etq_UnitFuFS)
        Me.pan_Acier.Controls.Add(Me.txt_FuFS)
        Me.pan_Acier.Controls.Add(Me.etq_FyFs)
        Me.pan_Acier.Controls.Add(Me.etq_UnitFyFS)
        Me.pan_Acier.Controls.Add(Me.txt_FyFS)
        Me.pan_Acier.Controls.Add(Me.etq_AcierCustom)
        Me.pan_Acier.Location = New System.Drawing.Point(132, 366)
        Me.pan_Acier.Name = "pan_Acier"
        Me.pan_Acier.Size = New System.Drawing.Size(259, 108)
        Me.pan_Acier.TabIndex = 39
        '
        'etq_FuFS
        '
        Me.etq_FuFS.Location = New System.Drawing.Point(44, 67)
        Me.etq_FuFS.Name = "etq_FuFS"
        Me.etq_FuFS.Size = New System.Drawing.Size(58, 17)
        Me.etq_FuFS.TabIndex = 27
        Me.etq_FuFS.Text = "etq_FuFS"
        Me.etq_FuFS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitFuFS
        '
        Me.etq_UnitFuFS.AutoSize = True
        Me.etq_UnitFuFS.Location = New System.Drawing.Point(167, 69)
        Me.etq_UnitFuFS.Name = "etq_UnitFuFS"
        Me.etq_UnitFuFS.Size = New System.Drawing.Size(52, 13)
        Me.etq_UnitFuFS.TabIndex = 26
        Me.etq_UnitFuFS.Text = "daN/cm2"
        '
        'txt_FuFS
        '
        Me.txt_FuFS.Location = New System.Drawing.Point(108, 66)
        Me.txt_FuFS.Name = "txt_FuFS"
        Me.txt_FuFS.Size = New System.Drawing.Size(53, 20)
        Me.txt_FuFS.TabIndex = 25
        '
        'etq_FyFs
        '
        Me.etq_FyFs.Location = New System.Drawing.Point(44, 46)
        Me.etq_FyFs.Name = "etq_FyFs"
        Me.etq_FyFs.Size = New System.Drawing.Size(58, 17)
        Me.etq_FyFs.TabIndex = 24
        Me.etq_FyFs.Text = "etq_FyFs"
        Me.etq_FyFs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitFyFS
        '
        Me.etq_UnitFyFS.AutoSize = True
        Me.etq_UnitFyFS.Location = New System.Drawing.Point(167, 48)
        Me.etq_UnitFyFS.Name = "etq_UnitFyFS"
        Me.etq_UnitFyFS.Size = New System.Drawing.Size(52, 13)
        Me.etq_UnitFyFS.TabIndex = 21
        Me.etq_UnitFyFS.Text = "daN/cm2"
        '
        'txt_FyFS
        '
        Me.txt_FyFS.Location = New System.Drawing.Point(108, 45)
        Me.txt_FyFS.Name = "txt_FyFS"
        Me.txt_FyFS.Size = New System.Drawing.Size(53, 20)
        Me.txt_FyFS.TabIndex = 20
        '
        'etq_AcierCustom
        '
        Me.etq_AcierCustom.AutoSize = True
        Me.etq_AcierCustom.Location = New System.Drawing.Point(12, 12)
        Me.etq_AcierCustom.Name = "etq_AcierCustom"
        Me.etq_AcierCustom.Size = New System.Drawing.Size(87, 13)
        Me.etq_AcierCustom.TabIndex = 16
        Me.etq_AcierCustom.Text = "etq_AcierCustom"
        '
        'etq_TitreSection
        '
        Me.etq_TitreSection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_TitreSection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_TitreSection.Location = New System.Drawing.Point(7, 71)
        Me.etq_TitreSection.Name = "etq_TitreSection"
        Me.etq_TitreSection.Size = New System.Drawing.Size(695, 18)
        Me.etq_TitreSection.TabIndex = 38
        Me.etq_TitreSection.Text = "etq_TitreSection"
        Me.etq_TitreSection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_TitreAcier
        '
        Me.etq_TitreAcier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_TitreAcier.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_TitreAcier.Location = New System.Drawing.Point(7, 282)
        Me.etq_TitreAcier.Name = "etq_TitreAcier"
        Me.etq_TitreAcier.Size = New System.Drawing.Size(695, 18)
        Me.etq_TitreAcier.TabIndex = 37
        Me.etq_TitreAcier.Text = "etq_TitreAcier"
        Me.etq_TitreAcier.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_Delivery
        '
        Me.etq_Delivery.Location = New System.Drawing.Point(374, 92)
        Me.etq_Delivery.Name = "etq_Delivery"
        Me.etq_Delivery.Size = New System.Drawing.Size(329, 17)
        Me.etq_Delivery.TabIndex = 36
        Me.etq_Delivery.Text = "etq_Delivery"
        Me.etq_Delivery.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GridDelivery
        '
        Me.GridDelivery.AllowUserToAddRows = False
        Me.GridDelivery.AllowUserToDeleteRows = False
        Me.GridDelivery.AllowUserToResizeColumns = False
        Me.GridDelivery.AllowUserToResizeRows = False
        Me.GridDelivery.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridDelivery.ColumnHeadersVisible = False
        Me.GridDelivery.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Index, Me.Col_Message})
        Me.GridDelivery.Location = New System.Drawing.Point(368, 112)
        Me.GridDelivery.MultiSelect = False
        Me.GridDelivery.Name = "GridDelivery"
        Me.GridDelivery.RowHeadersVisible = False
        Me.GridDelivery.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GridDelivery.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridDelivery.ShowCellToolTips = False
        Me.GridDelivery.Size = New System.Drawing.Size(334, 160)
        Me.GridDelivery.TabIndex = 35
        '
        'Col_Index
        '
        Me.Col_Index.HeaderText = "Col_Index"
        Me.Col_Index.Name = "Col_Index"
        Me.Col_Index.ReadOnly = True
        '
        'Col_Message
        '
        Me.Col_Message.HeaderText = "Col_Message"
        Me.Col_Message.Name = "Col_Message"
        Me.Col_Message.ReadOnly = True
        '
        'img_ReductionCurve
        '
        Me.img_ReductionCurve.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_ReductionCurve.BackColor = System.Drawing.SystemColors.Window
        Me.img_ReductionCurve.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_ReductionCurve.Location = New System.Drawing.Point(346, 302)
        Me.img_ReductionCurve.Name = "img_ReductionCurve"
        Me.img_ReductionCurve.Size = New System.Drawing.Size(356, 236)
        Me.img_ReductionCurve.TabIndex = 34
        Me.img_ReductionCurve.TabStop = False
        '
        'pan_Custom
        '
        Me.pan_Custom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_Custom.Controls.Add(Me.etq_DimensionsCustom)
        Me.pan_Custom.Controls.Add(Me.etq_RcS)
        Me.pan_Custom.Controls.Add(Me.etq_UnitRcS)
        Me.pan_Custom.Controls.Add(Me.txt_Rc)
        Me.pan_Custom.Controls.Add(Me.etq_TwS)
        Me.pan_Custom.Controls.Add(Me.etq_UnitTwS)
        Me.pan_Custom.Controls.Add(Me.txt_Tw)
        Me.pan_Custom.Controls.Add(Me.etq_TfS)
        Me.pan_Custom.Controls.Add(Me.etq_UnitTfS)
        Me.pan_Custom.Controls.Add(Me.txt_Tf)
        Me.pan_Custom.Controls.Add(Me.etq_BfS)
        Me.pan_Custom.Controls.Add(Me.etq_UnitBfS)
        Me.pan_Custom.Controls.Add(Me.txt_Bf)
        Me.pan_Custom.Controls.Add(Me.etq_HtS)
        Me.pan_Custom.Controls.Add(Me.etq_UnitHtS)
        Me.pan_Custom.Controls.Add(Me.txt_Ht)
        Me.pan_Custom.Location = New System.Drawing.Point(138, 417)
        Me.pan_Custom.Name = "pan_Custom"
        Me.pan_Custom.Size = New System.Drawing.Size(230, 164)
        Me.pan_Custom.TabIndex = 33
        '
        'etq_DimensionsCustom
        '
        Me.etq_DimensionsCustom.AutoSize = True
        Me.etq_DimensionsCustom.Location = New System.Drawing.Point(12, 12)
        Me.etq_DimensionsCustom.Name = "etq_DimensionsCustom"
        Me.etq_DimensionsCustom.Size = New System.Drawing.Size(117, 13)
        Me.etq_DimensionsCustom.TabIndex = 15
        Me.etq_DimensionsCustom.Text = "etq_DimensionsCustom"
        '
        'etq_RcS
        '
        Me.etq_RcS.Location = New System.Drawing.Point(50, 122)
        Me.etq_RcS.Name = "etq_RcS"
        Me.etq_RcS.Size = New System.Drawing.Size(58, 17)
        Me.etq_RcS.TabIndex = 14
        Me.etq_RcS.Text = "Rc"
        Me.etq_RcS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitRcS
        '
        Me.etq_UnitRcS.AutoSize = True
        Me.etq_UnitRcS.Location = New System.Drawing.Point(173, 124)
        Me.etq_UnitRcS.Name = "etq_UnitRcS"
        Me.etq_UnitRcS.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitRcS.TabIndex = 13
        Me.etq_UnitRcS.Text = "mm"
        '
        'txt_Rc
        '
        Me.txt_Rc.Location = New System.Drawing.Point(114, 121)
        Me.txt_Rc.Name = "txt_Rc"
        Me.txt_Rc.Size = New System.Drawing.Size(53, 20)
        Me.txt_Rc.TabIndex = 12
        '
        'etq_TwS
        '
        Me.etq_TwS.Location = New System.Drawing.Point(50, 101)
        Me.etq_TwS.Name = "etq_TwS"
        Me.etq_TwS.Size = New System.Drawing.Size(58, 17)
        Me.etq_TwS.TabIndex = 11
        Me.etq_TwS.Text = "Tw"
        Me.etq_TwS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitTwS
        '
        Me.etq_UnitTwS.AutoSize = True
        Me.etq_UnitTwS.Location = New System.Drawing.Point(173, 103)
        Me.etq_UnitTwS.Name = "etq_UnitTwS"
        Me.etq_UnitTwS.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitTwS.TabIndex = 10
        Me.etq_UnitTwS.Text = "mm"
        '
        'txt_Tw
        '
        Me.txt_Tw.Location = New System.Drawing.Point(114, 100)
        Me.txt_Tw.Name = "txt_Tw"
        Me.txt_Tw.Size = New System.Drawing.Size(53, 20)
        Me.txt_Tw.TabIndex = 9
        '
        'etq_TfS
        '
        Me.etq_TfS.Location = New System.Drawing.Point(50, 80)
        Me.etq_TfS.Name = "etq_TfS"
        Me.etq_TfS.Size = New System.Drawing.Size(58, 17)
        Me.etq_TfS.TabIndex = 8
        Me.etq_TfS.Text = "Tf"
        Me.etq_TfS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitTfS
        '
        Me.etq_UnitTfS.AutoSize = True
        Me.etq_UnitTfS.Location = New System.Drawing.Point(173, 82)
        Me.etq_UnitTfS.Name = "etq_UnitTfS"
        Me.etq_UnitTfS.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitTfS.TabIndex = 7
        Me.etq_UnitTfS.Text = "mm"
        '
        'txt_Tf
        '
        Me.txt_Tf.Location = New System.Drawing.Point(114, 79)
        Me.txt_Tf.Name = "txt_Tf"
        Me.txt_Tf.Size = New System.Drawing.Size(53, 20)
        Me.txt_Tf.TabIndex = 6
        '
        'etq_BfS
        '
        Me.etq_BfS.Location = New System.Drawing.Point(50, 59)
        Me.etq_BfS.Name = "etq_BfS"
        Me.etq_BfS.Size = New System.Drawing.Size(58, 17)
        Me.etq_BfS.TabIndex = 5
        Me.etq_BfS.Text = "Bf"
        Me.etq_BfS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitBfS
        '
        Me.etq_UnitBfS.AutoSize = True
        Me.etq_UnitBfS.Location = New System.Drawing.Point(173, 61)
        Me.etq_UnitBfS.Name = "etq_UnitBfS"
        Me.etq_UnitBfS.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitBfS.TabIndex = 4
        Me.etq_UnitBfS.Text = "mm"
        '
        'txt_Bf
        '
        Me.txt_Bf.Location = New System.Drawing.Point(114, 58)
        Me.txt_Bf.Name = "txt_Bf"
        Me.txt_Bf.Size = New System.Drawing.Size(53, 20)
        Me.txt_Bf.TabIndex = 3
        '
        'etq_HtS
        '
        Me.etq_HtS.Location = New System.Drawing.Point(50, 38)
        Me.etq_HtS.Name = "etq_HtS"
        Me.etq_HtS.Size = New System.Drawing.Size(58, 17)
        Me.etq_HtS.TabIndex = 2
        Me.etq_HtS.Text = "Ht"
        Me.etq_HtS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitHtS
        '
        Me.etq_UnitHtS.AutoSize = True
        Me.etq_UnitHtS.Location = New System.Drawing.Point(173, 40)
        Me.etq_UnitHtS.Name = "etq_UnitHtS"
        Me.etq_UnitHtS.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitHtS.TabIndex = 1
        Me.etq_UnitHtS.Text = "mm"
        '
        'txt_Ht
        '
        Me.txt_Ht.Location = New System.Drawing.Point(114, 37)
        Me.txt_Ht.Name = "txt_Ht"
        Me.txt_Ht.Size = New System.Drawing.Size(53, 20)
        Me.txt_Ht.TabIndex = 0
        '
        'chk_Symetric
        '
        Me.chk_Symetric.AutoSize = True
        Me.chk_Symetric.Location = New System.Drawing.Point(6, 51)
        Me.chk_Symetric.Name = "chk_Symetric"
        Me.chk_Symetric.Size = New System.Drawing.Size(90, 17)
        Me.chk_Symetric.TabIndex = 22
        Me.chk_Symetric.Text = "chk_Symetric"
        Me.chk_Symetric.UseVisualStyleBackColor = True
        '
        'etq_ReductionCurve
        '
        Me.etq_ReductionCurve.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_ReductionCurve.Location = New System.Drawing.Point(165, 302)
        Me.etq_ReductionCurve.Name = "etq_ReductionCurve"
        Me.etq_ReductionCurve.Size = New System.Drawing.Size(175, 17)
        Me.etq_ReductionCurve.TabIndex = 20
        Me.etq_ReductionCurve.Text = "etq_ReductionCurve"
        Me.etq_ReductionCurve.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_Qualite
        '
        Me.etq_Qualite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_Qualite.Location = New System.Drawing.Point(86, 302)
        Me.etq_Qualite.Name = "etq_Qualite"
        Me.etq_Qualite.Size = New System.Drawing.Size(80, 17)
        Me.etq_Qualite.TabIndex = 19
        Me.etq_Qualite.Text = "etq_Qualite"
        Me.etq_Qualite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_Grade
        '
        Me.etq_Grade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_Grade.Location = New System.Drawing.Point(7, 302)
        Me.etq_Grade.Name = "etq_Grade"
        Me.etq_Grade.Size = New System.Drawing.Size(80, 17)
        Me.etq_Grade.TabIndex = 18
        Me.etq_Grade.Text = "etq_Grade"
        Me.etq_Grade.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GridAciers
        '
        Me.GridAciers.AllowUserToAddRows = False
        Me.GridAciers.AllowUserToDeleteRows = False
        Me.GridAciers.AllowUserToResizeColumns = False
        Me.GridAciers.AllowUserToResizeRows = False
        Me.GridAciers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridAciers.ColumnHeadersVisible = False
        Me.GridAciers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Grade, Me.Col_Qualite, Me.Col_ReductionCurve})
        Me.GridAciers.Location = New System.Drawing.Point(6, 322)
        Me.GridAciers.MultiSelect = False
        Me.GridAciers.Name = "GridAciers"
        Me.GridAciers.RowHeadersVisible = False
        Me.GridAciers.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GridAciers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridAciers.ShowCellToolTips = False
        Me.GridAciers.Size = New System.Drawing.Size(334, 216)
        Me.GridAciers.TabIndex = 17
        '
        'Col_Grade
        '
        Me.Col_Grade.HeaderText = "Col_Grade"
        Me.Col_Grade.Name = "Col_Grade"
        Me.Col_Grade.ReadOnly = True
        '
        'Col_Qualite
        '
        Me.Col_Qualite.HeaderText = "Col_Qualite"
        Me.Col_Qualite.Name = "Col_Qualite"
        Me.Col_Qualite.ReadOnly = True
        '
        'Col_ReductionCurve
        '
        Me.Col_ReductionCurve.HeaderText = "Col_ReductionCurve"
        Me.Col_ReductionCurve.Name = "Col_ReductionCurve"
        Me.Col_ReductionCurve.ReadOnly = True
        '
        'etq_ProfilS
        '
        Me.etq_ProfilS.AutoSize = True
        Me.etq_ProfilS.Location = New System.Drawing.Point(135, 93)
        Me.etq_ProfilS.Name = "etq_ProfilS"
        Me.etq_ProfilS.Size = New System.Drawing.Size(58, 13)
        Me.etq_ProfilS.TabIndex = 15
        Me.etq_ProfilS.Text = "etq_ProfilS"
        Me.etq_ProfilS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Grid_ProfilesSup
        '
        Me.Grid_ProfilesSup.AllowUserToAddRows = False
        Me.Grid_ProfilesSup.AllowUserToDeleteRows = False
        Me.Grid_ProfilesSup.AllowUserToResizeColumns = False
        Me.Grid_ProfilesSup.AllowUserToResizeRows = False
        Me.Grid_ProfilesSup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_ProfilesSup.ColumnHeadersVisible = False
        Me.Grid_ProfilesSup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_ListeSup, Me.Col_HISTARSup})
        Me.Grid_ProfilesSup.Location = New System.Drawing.Point(132, 112)
        Me.Grid_ProfilesSup.MultiSelect = False
        Me.Grid_ProfilesSup.Name = "Grid_ProfilesSup"
        Me.Grid_ProfilesSup.RowHeadersVisible = False
        Me.Grid_ProfilesSup.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Grid_ProfilesSup.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid_ProfilesSup.ShowCellToolTips = False
        Me.Grid_ProfilesSup.Size = New System.Drawing.Size(230, 160)
        Me.Grid_ProfilesSup.TabIndex = 14
        '
        'Col_ListeSup
        '
        Me.Col_ListeSup.HeaderText = "Col_ListeSup"
        Me.Col_ListeSup.Name = "Col_ListeSup"
        Me.Col_ListeSup.ReadOnly = True
        '
        'Col_HISTARSup
        '
        Me.Col_HISTARSup.HeaderText = "Col_HISTARSup"
        Me.Col_HISTARSup.Name = "Col_HISTARSup"
        Me.Col_HISTARSup.ReadOnly = True
        '
        'TabChord
        '
        Me.TabChord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabChord.Controls.Add(Me.TabTopTE)
        Me.TabChord.Controls.Add(Me.TabBotTE)
        Me.TabChord.Location = New System.Drawing.Point(6, 19)
        Me.TabChord.Name = "TabChord"
        Me.TabChord.SelectedIndex = 0
        Me.TabChord.Size = New System.Drawing.Size(701, 25)
        Me.TabChord.TabIndex = 6
        '
        'TabTopTE
        '
        Me.TabTopTE.Location = New System.Drawing.Point(4, 22)
        Me.TabTopTE.Name = "TabTopTE"
        Me.TabTopTE.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTopTE.Size = New System.Drawing.Size(693, 0)
        Me.TabTopTE.TabIndex = 0
        Me.TabTopTE.Text = "TabPage1"
        Me.TabTopTE.UseVisualStyleBackColor = True
        '
        'TabBotTE
        '
        Me.TabBotTE.Location = New System.Drawing.Point(4, 22)
        Me.TabBotTE.Name = "TabBotTE"
        Me.TabBotTE.Padding = New System.Windows.Forms.Padding(3)
        Me.TabBotTE.Size = New System.Drawing.Size(693, 0)
        Me.TabBotTE.TabIndex = 1
        Me.TabBotTE.Text = "TabPage2"
        Me.TabBotTE.UseVisualStyleBackColor = True
        '
        'etq_GammeS
        '
        Me.etq_GammeS.AutoSize = True
        Me.etq_GammeS.Location = New System.Drawing.Point(8, 93)
        Me.etq_GammeS.Name = "etq_GammeS"
        Me.etq_GammeS.Size = New System.Drawing.Size(71, 13)
        Me.etq_GammeS.TabIndex = 4
        Me.etq_GammeS.Text = "etq_GammeS"
        Me.etq_GammeS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lst_GammeS
        '
        Me.lst_GammeS.FormattingEnabled = True
        Me.lst_GammeS.Location = New System.Drawing.Point(7, 112)
        Me.lst_GammeS.Name = "lst_GammeS"
        Me.lst_GammeS.Size = New System.Drawing.Size(119, 160)
        Me.lst_GammeS.TabIndex = 5
        '
        'img_Expert
        '
        Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_Expert.Image = CType(resources.GetObject("img_Expert.Image"), System.Drawing.Image)
        Me.img_Expert.Location = New System.Drawing.Point(12, 658)
        Me.img_Expert.Name = "img_Expert"
        Me.img_Expert.Size = New System.Drawing.Size(25, 26)
        Me.img_Expert.TabIndex = 36
        Me.img_Expert.TabStop = False
        '
        'btn_Options
        '
        Me.btn_Options.Location = New System.Drawing.Point(49, 658)
        Me.btn_Options.Name = "btn_Options"
        Me.btn_Options.Size = New System.Drawing.Size(155, 23)
        Me.btn_Options.TabIndex = 37
        Me.btn_Options.Text = "btn_Options"
        Me.btn_Options.UseVisualStyleBackColor = True
        '
        'pan_Warning
        '
        Me.pan_Warning.BackColor = System.Drawing.Color.Gold
        Me.pan_Warning.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_Warning.Controls.Add(Me.etq_WarningMain)
        Me.pan_Warning.Controls.Add(Me.etq_WarningTitre)
        Me.pan_Warning.Location = New System.Drawing.Point(943, 12)
        Me.pan_Warning.Name = "pan_Warning"
        Me.pan_Warning.Size = New System.Drawing.Size(147, 163)
        Me.pan_Warning.TabIndex = 38
        '
        'etq_WarningMain
        '
        Me.etq_WarningMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_WarningMain.ForeColor = System.Drawing.Color.MediumBlue
        Me.etq_WarningMain.Location = New System.Drawing.Point(3, 33)
        Me.etq_WarningMain.Name = "etq_WarningMain"
        Me.etq_WarningMain.Size = New System.Drawing.Size(139, 120)
        Me.etq_WarningMain.TabIndex = 1
        Me.etq_WarningMain.Text = resources.GetString("etq_WarningMain.Text")
        Me.etq_WarningMain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_WarningTitre
        '
        Me.etq_WarningTitre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_WarningTitre.ForeColor = System.Drawing.Color.Red
        Me.etq_WarningTitre.Location = New System.Drawing.Point(3, 8)
        Me.etq_WarningTitre.Name = "etq_WarningTitre"
        Me.etq_WarningTitre.Size = New System.Drawing.Size(139, 22)
        Me.etq_WarningTitre.TabIndex = 0
        Me.etq_WarningTitre.Text = "etq_WarningTitre"
        Me.etq_WarningTitre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Frm_SectionsNewBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1089, 694)
        Me.Controls.Add(Me.pan_Warning)
        Me.Controls.Add(Me.btn_Options)
        Me.Controls.Add(Me.img_Expert)
        Me.Controls.Add(Me.grp_Profile)
        Me.Controls.Add(Me.grp_DonneesFinales)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.Controls.Add(Me.grp_Draw)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_SectionsNewBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_SectionNewBase"
        Me.grp_Draw.ResumeLayout(False)
        Me.grp_Draw.PerformLayout()
        CType(Me.img_Section, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_DonneesFinales.ResumeLayout(False)
        CType(Me.img_WarningRadius, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Progress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Profile.ResumeLayout(False)
        Me.grp_Profile.PerformLayout()
        Me.Pan_Alerte.ResumeLayout(False)
        Me.Pan_Alerte.PerformLayout()
        CType(Me.img_Danger, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_Acier.ResumeLayout(False)
        Me.pan_Acier.PerformLayout()
        CType(Me.GridDelivery, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_ReductionCurve, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_Custom.ResumeLayout(False)
        Me.pan_Custom.PerformLayout()
        CType(Me.GridAciers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_ProfilesSup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabChord.ResumeLayout(False)
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_Warning.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
