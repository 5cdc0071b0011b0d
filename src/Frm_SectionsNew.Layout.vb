Partial Public Class Frm_SectionsNew
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_SectionsNew))
        Me.etq_Dimensions = New System.Windows.Forms.Label()
        Me.grp_DonneesFinales = New System.Windows.Forms.GroupBox()
        Me.pgb_MAJ = New System.Windows.Forms.ProgressBar()
        Me.etq_RayonFinal = New System.Windows.Forms.Label()
        Me.etq_HauteurFinale = New System.Windows.Forms.Label()
        Me.etq_DiametreFinal = New System.Windows.Forms.Label()
        Me.grp_Draw = New System.Windows.Forms.GroupBox()
        Me.pan_AcierInf = New System.Windows.Forms.Panel()
        Me.etq_FuFI = New System.Windows.Forms.Label()
        Me.etq_UnitFuFI = New System.Windows.Forms.Label()
        Me.txt_FuFI = New System.Windows.Forms.TextBox()
        Me.etq_FyFI = New System.Windows.Forms.Label()
        Me.chk_HiStarCustomInf = New System.Windows.Forms.CheckBox()
        Me.cmb_NuanceInf = New System.Windows.Forms.ComboBox()
        Me.etq_UnitFyFI = New System.Windows.Forms.Label()
        Me.txt_FyFI = New System.Windows.Forms.TextBox()
        Me.opt_FyImpoInf = New System.Windows.Forms.RadioButton()
        Me.opt_NuanceInf = New System.Windows.Forms.RadioButton()
        Me.etq_AcierCustomInf = New System.Windows.Forms.Label()
        Me.pan_PRS_Inf = New System.Windows.Forms.Panel()
        Me.etq_DimensionsInf = New System.Windows.Forms.Label()
        Me.etq_RcI = New System.Windows.Forms.Label()
        Me.etq_UnitRcI = New System.Windows.Forms.Label()
        Me.txt_RcI = New System.Windows.Forms.TextBox()
        Me.etq_TwI = New System.Windows.Forms.Label()
        Me.etq_UnitTwI = New System.Windows.Forms.Label()
        Me.txt_TwI = New System.Windows.Forms.TextBox()
        Me.etq_TfI = New System.Windows.Forms.Label()
        Me.etq_UnitTfI = New System.Windows.Forms.Label()
        Me.txt_TfI = New System.Windows.Forms.TextBox()
        Me.etq_BfI = New System.Windows.Forms.Label()
        Me.etq_UnitBfI = New System.Windows.Forms.Label()
        Me.txt_BfI = New System.Windows.Forms.TextBox()
        Me.etq_HtI = New System.Windows.Forms.Label()
        Me.etq_UnitHtI = New System.Windows.Forms.Label()
        Me.txt_HtI = New System.Windows.Forms.TextBox()
        Me.pan_AcierSup = New System.Windows.Forms.Panel()
        Me.etq_FuFS = New System.Windows.Forms.Label()
        Me.etq_UnitFuFS = New System.Windows.Forms.Label()
        Me.txt_FuFS = New System.Windows.Forms.TextBox()
        Me.etq_FyFs = New System.Windows.Forms.Label()
        Me.chk_HistarCustomSup = New System.Windows.Forms.CheckBox()
        Me.cmb_NuanceSup = New System.Windows.Forms.ComboBox()
        Me.etq_UnitFyFS = New System.Windows.Forms.Label()
        Me.txt_FyFS = New System.Windows.Forms.TextBox()
        Me.opt_FyImpoSup = New System.Windows.Forms.RadioButton()
        Me.opt_NuanceSup = New System.Windows.Forms.RadioButton()
        Me.etq_AcierCustom = New System.Windows.Forms.Label()
        Me.pan_PRS_Sup = New System.Windows.Forms.Panel()
        Me.etq_DimensionsSup = New System.Windows.Forms.Label()
        Me.etq_RcS = New System.Windows.Forms.Label()
        Me.etq_UnitRcS = New System.Windows.Forms.Label()
        Me.txt_RcS = New System.Windows.Forms.TextBox()
        Me.etq_TwS = New System.Windows.Forms.Label()
        Me.etq_UnitTwS = New System.Windows.Forms.Label()
        Me.txt_TwS = New System.Windows.Forms.TextBox()
        Me.etq_TfS = New System.Windows.Forms.Label()
        Me.etq_UnitTfS = New System.Windows.Forms.Label()
        Me.txt_TfS = New System.Windows.Forms.TextBox()
        Me.etq_BfS = New System.Windows.Forms.Label()
        Me.etq_UnitBfS = New System.Windows.Forms.Label()
        Me.txt_BfS = New System.Windows.Forms.TextBox()
        Me.etq_HtS = New System.Windows.Forms.Label()
        Me.etq_UnitHtS = New System.Windows.Forms.Label()
        Me.txt_HtS = New System.Windows.Forms.TextBox()
        Me.img_Section = New System.Windows.Forms.PictureBox()
        Me.cmd_Precedent = New System.Windows.Forms.Button()
        Me.cmd_Annuler = New System.Windows.Forms.Button()
        Me.cmd_Valider = New System.Windows.Forms.Button()
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        Me.grp_TeSup = New System.Windows.Forms.GroupBox()
        Me.chk_Test = New System.Windows.Forms.CheckBox()
        Me.pan_CatalogueSup = New System.Windows.Forms.Panel()
        Me.chk_HiStarSup = New System.Windows.Forms.CheckBox()
        Me.etq_HiDispoSup = New System.Windows.Forms.Label()
        Me.Grid_NuancesSup = New System.Windows.Forms.DataGridView()
        Me.Col_NuanceSup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_DisHISTARSup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVideSup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.etq_NuanceS = New System.Windows.Forms.Label()
        Me.etq_ProfilS = New System.Windows.Forms.Label()
        Me.Grid_ProfilesSup = New System.Windows.Forms.DataGridView()
        Me.Col_ListeSup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_HISTARSup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.etq_GammeS = New System.Windows.Forms.Label()
        Me.lst_GammeS = New System.Windows.Forms.ListBox()
        Me.chk_PRSSup = New System.Windows.Forms.CheckBox()
        Me.grp_TeInf = New System.Windows.Forms.GroupBox()
        Me.pan_CatalogueInf = New System.Windows.Forms.Panel()
        Me.chk_HiStarInf = New System.Windows.Forms.CheckBox()
        Me.etq_HiDispoInf = New System.Windows.Forms.Label()
        Me.Grid_NuancesInf = New System.Windows.Forms.DataGridView()
        Me.Col_NuanceInf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_DisHISTARInf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVideInf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.etq_NuanceI = New System.Windows.Forms.Label()
        Me.etq_ProfilI = New System.Windows.Forms.Label()
        Me.Grid_ProfilesInf = New System.Windows.Forms.DataGridView()
        Me.Col_ListeInf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_HISTARInf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.etq_GammeI = New System.Windows.Forms.Label()
        Me.lst_GammeI = New System.Windows.Forms.ListBox()
        Me.chk_PRSInf = New System.Windows.Forms.CheckBox()
        Me.etq_SectSym = New System.Windows.Forms.Label()
        Me.chk_Symetric = New System.Windows.Forms.CheckBox()
        Me.img_Expert = New System.Windows.Forms.PictureBox()
        Me.grp_DonneesFinales.SuspendLayout()
        Me.grp_Draw.SuspendLayout()
        Me.pan_AcierInf.SuspendLayout()
        Me.pan_PRS_Inf.SuspendLayout()
        Me.pan_AcierSup.SuspendLayout()
        Me.pan_PRS_Sup.SuspendLayout()
        CType(Me.img_Section, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_TeSup.SuspendLayout()
        Me.pan_CatalogueSup.SuspendLayout()
        CType(Me.Grid_NuancesSup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_ProfilesSup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_TeInf.SuspendLayout()
        Me.pan_CatalogueInf.SuspendLayout()
        CType(Me.Grid_NuancesInf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_ProfilesInf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'etq_Dimensions
        '
        Me.etq_Dimensions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Dimensions.Location = New System.Drawing.Point(9, 530)
        Me.etq_Dimensions.Name = "etq_Dimensions"
        Me.etq_Dimensions.Size = New System.Drawing.Size(330, 16)
        Me.etq_Dimensions.TabIndex = 1
        Me.etq_Dimensions.Text = "etq_Dimensions"
        Me.etq_Dimensions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_DonneesFinales
        '
        Me.grp_DonneesFinales.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_DonneesFinales.Controls.Add(Me.pgb_MAJ)
        Me.grp_DonneesFinales.Controls.Add(Me.etq_RayonFinal)
        Me.grp_DonneesFinales.Controls.Add(Me.etq_HauteurFinale)
        Me.grp_DonneesFinales.Controls.Add(Me.etq_DiametreFinal)
        Me.grp_DonneesFinales.Location = New System.Drawing.Point(12, 565)
        Me.grp_DonneesFinales.Name = "grp_DonneesFinales"
        Me.grp_DonneesFinales.Size = New System.Drawing.Size(801, 80)
        Me.grp_DonneesFinales.TabIndex = 30
        Me.grp_DonneesFinales.TabStop = False
        Me.grp_DonneesFinales.Text = "grp_DonneesFinales"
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
        Me.etq_RayonFinal.Size = New System.Drawing.Size(789, 19)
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
        Me.etq_HauteurFinale.Size = New System.Drawing.Size(787, 19)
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
        Me.etq_DiametreFinal.Size = New System.Drawing.Size(787, 19)
        Me.etq_DiametreFinal.TabIndex = 0
        Me.etq_DiametreFinal.Text = "etq_DiametreFinal"
        Me.etq_DiametreFinal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_Draw
        '
        Me.grp_Draw.Controls.Add(Me.pan_AcierInf)
        Me.grp_Draw.Controls.Add(Me.pan_PRS_Inf)
        Me.grp_Draw.Controls.Add(Me.pan_AcierSup)
        Me.grp_Draw.Controls.Add(Me.pan_PRS_Sup)
        Me.grp_Draw.Controls.Add(Me.etq_Dimensions)
        Me.grp_Draw.Controls.Add(Me.img_Section)
        Me.grp_Draw.Location = New System.Drawing.Point(467, 12)
        Me.grp_Draw.Name = "grp_Draw"
        Me.grp_Draw.Size = New System.Drawing.Size(346, 547)
        Me.grp_Draw.TabIndex = 29
        Me.grp_Draw.TabStop = False
        Me.grp_Draw.Text = "grp_Draw"
        '
        'pan_AcierInf
        '
        Me.pan_AcierInf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_AcierInf.Controls.Add(Me.etq_FuFI)
        Me.pan_AcierInf.Controls.Add(Me.etq_UnitFuFI)
        Me.pan_AcierInf.Controls.Add(Me.txt_FuFI)
        Me.pan_AcierInf.Controls.Add(Me.etq_FyFI)
        Me.pan_AcierInf.Controls.Add(Me.chk_HiStarCustomInf)
        Me.pan_AcierInf.Controls.Add(Me.cmb_NuanceInf)
        Me.pan_AcierInf.Controls.Add(Me.etq_UnitFyFI)
        Me.pan_AcierInf.Controls.Add(Me.txt_FyFI)
        Me.pan_AcierInf.Controls.Add(Me.opt_FyImpoInf)
        Me.pan_AcierInf.Controls.Add(Me.opt_NuanceInf)
        Me.pan_AcierInf.Controls.Add(Me.etq_AcierCustomInf)
        Me.pan_AcierInf.Location = New System.Drawing.Point(27, 359)
        Me.pan_AcierInf.Name = "pan_AcierInf"
        Me.pan_AcierInf.Size = New System.Drawing.Size(259, 163)
        Me.pan_AcierInf.TabIndex = 35
        '
        'etq_FuFI
        '
        Me.etq_FuFI.Location = New System.Drawing.Point(71, 134)
        Me.etq_FuFI.Name = "etq_FuFI"
        Me.etq_FuFI.Size = New System.Drawing.Size(58, 17)
        Me.etq_FuFI.TabIndex = 28
        Me.etq_FuFI.Text = "RcS"
        Me.etq_FuFI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitFuFI
        '
        Me.etq_UnitFuFI.AutoSize = True
        Me.etq_UnitFuFI.Location = New System.Drawing.Point(194, 136)
        Me.etq_UnitFuFI.Name = "etq_UnitFuFI"
        Me.etq_UnitFuFI.Size = New System.Drawing.Size(29, 13)
        Me.etq_UnitFuFI.TabIndex = 27
        Me.etq_UnitFuFI.Text = "MPa"
        '
        'txt_FuFI
        '
        Me.txt_FuFI.Location = New System.Drawing.Point(135, 133)
        Me.txt_FuFI.Name = "txt_FuFI"
        Me.txt_FuFI.Size = New System.Drawing.Size(53, 20)
        Me.txt_FuFI.TabIndex = 26
        '
        'etq_FyFI
        '
        Me.etq_FyFI.Location = New System.Drawing.Point(71, 113)
        Me.etq_FyFI.Name = "etq_FyFI"
        Me.etq_FyFI.Size = New System.Drawing.Size(58, 17)
        Me.etq_FyFI.TabIndex = 25
        Me.etq_FyFI.Text = "RcS"
        Me.etq_FyFI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk_HiStarCustomInf
        '
        Me.chk_HiStarCustomInf.AutoSize = True
        Me.chk_HiStarCustomInf.Location = New System.Drawing.Point(135, 68)
        Me.chk_HiStarCustomInf.Name = "chk_HiStarCustomInf"
        Me.chk_HiStarCustomInf.Size = New System.Drawing.Size(55, 17)
        Me.chk_HiStarCustomInf.TabIndex = 23
        Me.chk_HiStarCustomInf.Text = "HiStar"
        Me.chk_HiStarCustomInf.UseVisualStyleBackColor = True
        '
        'cmb_NuanceInf
        '
        Me.cmb_NuanceInf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_NuanceInf.FormattingEnabled = True
        Me.cmb_NuanceInf.Location = New System.Drawing.Point(135, 41)
        Me.cmb_NuanceInf.Name = "cmb_NuanceInf"
        Me.cmb_NuanceInf.Size = New System.Drawing.Size(83, 21)
        Me.cmb_NuanceInf.TabIndex = 22
        '
        'etq_UnitFyFI
        '
        Me.etq_UnitFyFI.AutoSize = True
        Me.etq_UnitFyFI.Location = New System.Drawing.Point(194, 115)
        Me.etq_UnitFyFI.Name = "etq_UnitFyFI"
        Me.etq_UnitFyFI.Size = New System.Drawing.Size(29, 13)
        Me.etq_UnitFyFI.TabIndex = 21
        Me.etq_UnitFyFI.Text = "MPa"
        '
        'txt_FyFI
        '
        Me.txt_FyFI.Location = New System.Drawing.Point(135, 112)
        Me.txt_FyFI.Name = "txt_FyFI"
        Me.txt_FyFI.Size = New System.Drawing.Size(53, 20)
        Me.txt_FyFI.TabIndex = 20
        '
        'opt_FyImpoInf
        '
        Me.opt_FyImpoInf.AutoSize = True
        Me.opt_FyImpoInf.Location = New System.Drawing.Point(15, 93)
        Me.opt_FyImpoInf.Name = "opt_FyImpoInf"
        Me.opt_FyImpoInf.Size = New System.Drawing.Size(90, 17)
        Me.opt_FyImpoInf.TabIndex = 19
        Me.opt_FyImpoInf.TabStop = True
        Me.opt_FyImpoInf.Text = "RadioButton1"
        Me.opt_FyImpoInf.UseVisualStyleBackColor = True
        '
        'opt_NuanceInf
        '
        Me.opt_NuanceInf.AutoSize = True
        Me.opt_NuanceInf.Location = New System.Drawing.Point(15, 41)
        Me.opt_NuanceInf.Name = "opt_NuanceInf"
        Me.opt_NuanceInf.Size = New System.Drawing.Size(90, 17)
        Me.opt_NuanceInf.TabIndex = 18
        Me.opt_NuanceInf.TabStop = True
        Me.opt_NuanceInf.Text = "RadioButton1"
        Me.opt_NuanceInf.UseVisualStyleBackColor = True
        '
        'etq_AcierCustomInf
        '
        Me.etq_AcierCustomInf.AutoSize = True
        Me.etq_AcierCustomInf.Location = New System.Drawing.Point(12, 12)
        Me.etq_AcierCustomInf.Name = "etq_AcierCustomInf"
        Me.etq_AcierCustomInf.Size = New System.Drawing.Size(99, 13)
        Me.etq_AcierCustomInf.TabIndex = 16
        Me.etq_AcierCustomInf.Text = "etq_AcierCustomInf"
        '
        'pan_PRS_Inf
        '
        Me.pan_PRS_Inf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_PRS_Inf.Controls.Add(Me.etq_DimensionsInf)
        Me.pan_PRS_Inf.Controls.Add(Me.etq_RcI)
        Me.pan_PRS_Inf.Controls.Add(Me.etq_UnitRcI)
        Me.pan_PRS_Inf.Controls.Add(Me.txt_RcI)
        Me.pan_PRS_Inf.Controls.Add(Me.etq_TwI)
        Me.pan_PRS_Inf.Controls.Add(Me.etq_UnitTwI)
        Me.pan_PRS_Inf.Controls.Add(Me.txt_TwI)
        Me.pan_PRS_Inf.Controls.Add(Me.etq_TfI)
        Me.pan_PRS_Inf.Controls.Add(Me.etq_UnitTfI)
        Me.pan_PRS_Inf.Controls.Add(Me.txt_TfI)
        Me.pan_PRS_Inf.Controls.Add(Me.etq_BfI)
        Me.pan_PRS_Inf.Controls.Add(Me.etq_UnitBfI)
        Me.pan_PRS_Inf.Controls.Add(Me.txt_BfI)
        Me.pan_PRS_Inf.Controls.Add(Me.etq_HtI)
        Me.pan_PRS_Inf.Controls.Add(Me.etq_UnitHtI)
        Me.pan_PRS_Inf.Controls.Add(Me.txt_HtI)
        Me.pan_PRS_Inf.Location = New System.Drawing.Point(203, 19)
        Me.pan_PRS_Inf.Name = "pan_PRS_Inf"
        Me.pan_PRS_Inf.Size = New System.Drawing.Size(170, 164)
        Me.pan_PRS_Inf.TabIndex = 34
        '
        'etq_DimensionsInf
        '
        Me.etq_DimensionsInf.AutoSize = True
        Me.etq_DimensionsInf.Location = New System.Drawing.Point(12, 12)
        Me.etq_DimensionsInf.Name = "etq_DimensionsInf"
        Me.etq_DimensionsInf.Size = New System.Drawing.Size(113, 13)
        Me.etq_DimensionsInf.TabIndex = 15
        Me.etq_DimensionsInf.Text = "Dimensions du profilé :"
        '
        'etq_RcI
        '
        Me.etq_RcI.Location = New System.Drawing.Point(9, 122)
        Me.etq_RcI.Name = "etq_RcI"
        Me.etq_RcI.Size = New System.Drawing.Size(58, 17)
        Me.etq_RcI.TabIndex = 14
        Me.etq_RcI.Text = "RcS"
        Me.etq_RcI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitRcI
        '
        Me.etq_UnitRcI.AutoSize = True
        Me.etq_UnitRcI.Location = New System.Drawing.Point(132, 124)
        Me.etq_UnitRcI.Name = "etq_UnitRcI"
        Me.etq_UnitRcI.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitRcI.TabIndex = 13
        Me.etq_UnitRcI.Text = "mm"
        '
        'txt_RcI
        '
        Me.txt_RcI.Location = New System.Drawing.Point(73, 121)
        Me.txt_RcI.Name = "txt_RcI"
        Me.txt_RcI.Size = New System.Drawing.Size(53, 20)
        Me.txt_RcI.TabIndex = 12
        '
        'etq_TwI
        '
        Me.etq_TwI.Location = New System.Drawing.Point(9, 101)
        Me.etq_TwI.Name = "etq_TwI"
        Me.etq_TwI.Size = New System.Drawing.Size(58, 17)
        Me.etq_TwI.TabIndex = 11
        Me.etq_TwI.Text = "TwS"
        Me.etq_TwI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitTwI
        '
        Me.etq_UnitTwI.AutoSize = True
        Me.etq_UnitTwI.Location = New System.Drawing.Point(132, 103)
        Me.etq_UnitTwI.Name = "etq_UnitTwI"
        Me.etq_UnitTwI.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitTwI.TabIndex = 10
        Me.etq_UnitTwI.Text = "mm"
        '
        'txt_TwI
        '
        Me.txt_TwI.Location = New System.Drawing.Point(73, 100)
        Me.txt_TwI.Name = "txt_TwI"
        Me.txt_TwI.Size = New System.Drawing.Size(53, 20)
        Me.txt_TwI.TabIndex = 9
        '
        'etq_TfI
        '
        Me.etq_TfI.Location = New System.Drawing.Point(9, 80)
        Me.etq_TfI.Name = "etq_TfI"
        Me.etq_TfI.Size = New System.Drawing.Size(58, 17)
        Me.etq_TfI.TabIndex = 8
        Me.etq_TfI.Text = "Tfs"
        Me.etq_TfI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitTfI
        '
        Me.etq_UnitTfI.AutoSize = True
        Me.etq_UnitTfI.Location = New System.Drawing.Point(132, 82)
        Me.etq_UnitTfI.Name = "etq_UnitTfI"
        Me.etq_UnitTfI.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitTfI.TabIndex = 7
        Me.etq_UnitTfI.Text = "mm"
        '
        'txt_TfI
        '
        Me.txt_TfI.Location = New System.Drawing.Point(73, 79)
        Me.txt_TfI.Name = "txt_TfI"
        Me.txt_TfI.Size = New System.Drawing.Size(53, 20)
        Me.txt_TfI.TabIndex = 6
        '
        'etq_BfI
        '
        Me.etq_BfI.Location = New System.Drawing.Point(9, 59)
        Me.etq_BfI.Name = "etq_BfI"
        Me.etq_BfI.Size = New System.Drawing.Size(58, 17)
        Me.etq_BfI.TabIndex = 5
        Me.etq_BfI.Text = "BfS"
        Me.etq_BfI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitBfI
        '
        Me.etq_UnitBfI.AutoSize = True
        Me.etq_UnitBfI.Location = New System.Drawing.Point(132, 61)
        Me.etq_UnitBfI.Name = "etq_UnitBfI"
        Me.etq_UnitBfI.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitBfI.TabIndex = 4
        Me.etq_UnitBfI.Text = "mm"
        '
        'txt_BfI
        '
        Me.txt_BfI.Location = New System.Drawing.Point(73, 58)
        Me.txt_BfI.Name = "txt_BfI"
        Me.txt_BfI.Size = New System.Drawing.Size(53, 20)
        Me.txt_BfI.TabIndex = 3
        '
        'etq_HtI
        '
        Me.etq_HtI.Location = New System.Drawing.Point(9, 38)
        Me.etq_HtI.Name = "etq_HtI"
        Me.etq_HtI.Size = New System.Drawing.Size(58, 17)
        Me.etq_HtI.TabIndex = 2
        Me.etq_HtI.Text = "htS"
        Me.etq_HtI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitHtI
        '
        Me.etq_UnitHtI.AutoSize = True
        Me.etq_UnitHtI.Location = New System.Drawing.Point(132, 40)
        Me.etq_UnitHtI.Name = "etq_UnitHtI"
        Me.etq_UnitHtI.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitHtI.TabIndex = 1
        Me.etq_UnitHtI.Text = "mm"
        '
        'txt_HtI
        '
        Me.txt_HtI.Location = New System.Drawing.Point(73, 37)
        Me.txt_HtI.Name = "txt_HtI"
        Me.txt_HtI.Size = New System.Drawing.Size(53, 20)
        Me.txt_HtI.TabIndex = 0
        '
        'pan_AcierSup
        '
        Me.pan_AcierSup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_AcierSup.Controls.Add(Me.etq_FuFS)
        Me.pan_AcierSup.Controls.Add(Me.etq_UnitFuFS)
        Me.pan_AcierSup.Controls.Add(Me.txt_FuFS)
        Me.pan_AcierSup.Controls.Add(Me.etq_FyFs)
        Me.pan_AcierSup.Controls.Add(Me.chk_HistarCustomSup)
        Me.pan_AcierSup.Controls.Add(Me.cmb_NuanceSup)
        Me.pan_AcierSup.Controls.Add(Me.etq_UnitFyFS)
        Me.pan_AcierSup.Controls.Add(Me.txt_FyFS)
        Me.pan_AcierSup.Controls.Add(Me.opt_FyImpoSup)
        Me.pan_AcierSup.Controls.Add(Me.opt_NuanceSup)
        Me.pan_AcierSup.Controls.Add(Me.etq_AcierCustom)
        Me.pan_AcierSup.Location = New System.Drawing.Point(27, 190)
        Me.pan_AcierSup.Name = "pan_AcierSup"
        Me.pan_AcierSup.Size = New System.Drawing.Size(259, 163)
        Me.pan_AcierSup.TabIndex = 33
        '
        'etq_FuFS
        '
        Me.etq_FuFS.Location = New System.Drawing.Point(71, 134)
        Me.etq_FuFS.Name = "etq_FuFS"
        Me.etq_FuFS.Size = New System.Drawing.Size(58, 17)
        Me.etq_FuFS.TabIndex = 27
        Me.etq_FuFS.Text = "RcS"
        Me.etq_FuFS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitFuFS
        '
        Me.etq_UnitFuFS.AutoSize = True
        Me.etq_UnitFuFS.Location = New System.Drawing.Point(194, 136)
        Me.etq_UnitFuFS.Name = "etq_UnitFuFS"
        Me.etq_UnitFuFS.Size = New System.Drawing.Size(52, 13)
        Me.etq_UnitFuFS.TabIndex = 26
        Me.etq_UnitFuFS.Text = "daN/cm2"
        '
        'txt_FuFS
        '
        Me.txt_FuFS.Location = New System.Drawing.Point(135, 133)
        Me.txt_FuFS.Name = "txt_FuFS"
        Me.txt_FuFS.Size = New System.Drawing.Size(53, 20)
        Me.txt_FuFS.TabIndex = 25
        '
        'etq_FyFs
        '
        Me.etq_FyFs.Location = New System.Drawing.Point(71, 113)
        Me.etq_FyFs.Name = "etq_FyFs"
        Me.etq_FyFs.Size = New System.Drawing.Size(58, 17)
        Me.etq_FyFs.TabIndex = 24
        Me.etq_FyFs.Text = "RcS"
        Me.etq_FyFs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk_HistarCustomSup
        '
        Me.chk_HistarCustomSup.AutoSize = True
        Me.chk_HistarCustomSup.Location = New System.Drawing.Point(135, 68)
        Me.chk_HistarCustomSup.Name = "chk_HistarCustomSup"
        Me.chk_HistarCustomSup.Size = New System.Drawing.Size(55, 17)
        Me.chk_HistarCustomSup.TabIndex = 23
        Me.chk_HistarCustomSup.Text = "HiStar"
        Me.chk_HistarCustomSup.UseVisualStyleBackColor = True
        '
        'cmb_NuanceSup
        '
        Me.cmb_NuanceSup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_NuanceSup.FormattingEnabled = True
        Me.cmb_NuanceSup.Location = New System.Drawing.Point(135, 41)
        Me.cmb_NuanceSup.Name = "cmb_NuanceSup"
        Me.cmb_NuanceSup.Size = New System.Drawing.Size(83, 21)
        Me.cmb_NuanceSup.TabIndex = 22
        '
        'etq_UnitFyFS
        '
        Me.etq_UnitFyFS.AutoSize = True
        Me.etq_UnitFyFS.Location = New System.Drawing.Point(194, 115)
        Me.etq_UnitFyFS.Name = "etq_UnitFyFS"
        Me.etq_UnitFyFS.Size = New System.Drawing.Size(52, 13)
        Me.etq_UnitFyFS.TabIndex = 21
        Me.etq_UnitFyFS.Text = "daN/cm2"
        '
        'txt_FyFS
        '
        Me.txt_FyFS.Location = New System.Drawing.Point(135, 112)
        Me.txt_FyFS.Name = "txt_FyFS"
        Me.txt_FyFS.Size = New System.Drawing.Size(53, 20)
        Me.txt_FyFS.TabIndex = 20
        '
        'opt_FyImpoSup
        '
        Me.opt_FyImpoSup.AutoSize = True
        Me.opt_FyImpoSup.Location = New System.Drawing.Point(15, 93)
        Me.opt_FyImpoSup.Name = "opt_FyImpoSup"
        Me.opt_FyImpoSup.Size = New System.Drawing.Size(90, 17)
        Me.opt_FyImpoSup.TabIndex = 19
        Me.opt_FyImpoSup.TabStop = True
        Me.opt_FyImpoSup.Text = "RadioButton1"
        Me.opt_FyImpoSup.UseVisualStyleBackColor = True
        '
        'opt_NuanceSup
        '
        Me.opt_NuanceSup.AutoSize = True
        Me.opt_NuanceSup.Location = New System.Drawing.Point(15, 41)
        Me.opt_NuanceSup.Name = "opt_NuanceSup"
        Me.opt_NuanceSup.Size = New System.Drawing.Size(90, 17)
        Me.opt_NuanceSup.TabIndex = 18
        Me.opt_NuanceSup.TabStop = True
        Me.opt_NuanceSup.Text = "RadioButton1"
        Me.opt_NuanceSup.UseVisualStyleBackColor = True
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
        'pan_PRS_Sup
        '
        Me.pan_PRS_Sup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_PRS_Sup.Controls.Add(Me.etq_DimensionsSup)
        Me.pan_PRS_Sup.Controls.Add(Me.etq_RcS)
        Me.pan_PRS_Sup.Controls.Add(Me.etq_UnitRcS)
        Me.pan_PRS_Sup.Controls.Add(Me.txt_RcS)
        Me.pan_PRS_Sup.Controls.Add(Me.etq_TwS)
        Me.pan_PRS_Sup.Controls.Add(Me.etq_UnitTwS)
        Me.pan_PRS_Sup.Controls.Add(Me.txt_TwS)
        Me.pan_PRS_Sup.Controls.Add(Me.etq_TfS)
        Me.pan_PRS_Sup.Controls.Add(Me.etq_UnitTfS)
        Me.pan_PRS_Sup.Controls.Add(Me.txt_TfS)
        Me.pan_PRS_Sup.Controls.Add(Me.etq_BfS)
        Me.pan_PRS_Sup.Controls.Add(Me.etq_UnitBfS)
        Me.pan_PRS_Sup.Controls.Add(Me.txt_BfS)
        Me.pan_PRS_Sup.Controls.Add(Me.etq_HtS)
        Me.pan_PRS_Sup.Controls.Add(Me.etq_UnitHtS)
        Me.pan_PRS_Sup.Controls.Add(Me.txt_HtS)
        Me.pan_PRS_Sup.Location = New System.Drawing.Point(27, 19)
        Me.pan_PRS_Sup.Name = "pan_PRS_Sup"
        Me.pan_PRS_Sup.Size = New System.Drawing.Size(170, 164)
        Me.pan_PRS_Sup.TabIndex = 32
        '
        'etq_DimensionsSup
        '
        Me.etq_DimensionsSup.AutoSize = True
        Me.etq_DimensionsSup.Location = New System.Drawing.Point(12, 12)
        Me.etq_DimensionsSup.Name = "etq_DimensionsSup"
        Me.etq_DimensionsSup.Size = New System.Drawing.Size(113, 13)
        Me.etq_DimensionsSup.TabIndex = 15
        Me.etq_DimensionsSup.Text = "Dimensions du profilé :"
        '
        'etq_RcS
        '
        Me.etq_RcS.Location = New System.Drawing.Point(9, 122)
        Me.etq_RcS.Name = "etq_RcS"
        Me.etq_RcS.Size = New System.Drawing.Size(58, 17)
        Me.etq_RcS.TabIndex = 14
        Me.etq_RcS.Text = "RcS"
        Me.etq_RcS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitRcS
        '
        Me.etq_UnitRcS.AutoSize = True
        Me.etq_UnitRcS.Location = New System.Drawing.Point(132, 124)
        Me.etq_UnitRcS.Name = "etq_UnitRcS"
        Me.etq_UnitRcS.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitRcS.TabIndex = 13
        Me.etq_UnitRcS.Text = "mm"
        '
        'txt_RcS
        '
        Me.txt_RcS.Location = New System.Drawing.Point(73, 121)
        Me.txt_RcS.Name = "txt_RcS"
        Me.txt_RcS.Size = New System.Drawing.Size(53, 20)
        Me.txt_RcS.TabIndex = 12
        '
        'etq_TwS
        '
        Me.etq_TwS.Location = New System.Drawing.Point(9, 101)
        Me.etq_TwS.Name = "etq_TwS"
        Me.etq_TwS.Size = New System.Drawing.Size(58, 17)
        Me.etq_TwS.TabIndex = 11
        Me.etq_TwS.Text = "TwS"
        Me.etq_TwS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitTwS
        '
        Me.etq_UnitTwS.AutoSize = True
        Me.etq_UnitTwS.Location = New System.Drawing.Point(132, 103)
        Me.etq_UnitTwS.Name = "etq_UnitTwS"
        Me.etq_UnitTwS.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitTwS.TabIndex = 10
        Me.etq_UnitTwS.Text = "mm"
        '
        'txt_TwS
        '
        Me.txt_TwS.Location = New System.Drawing.Point(73, 100)
        Me.txt_TwS.Name = "txt_TwS"
        Me.txt_TwS.Size = New System.Drawing.Size(53, 20)
        Me.txt_TwS.TabIndex = 9
        '
        'etq_TfS
        '
        Me.etq_TfS.Location = New System.Drawing.Point(9, 80)
        Me.etq_TfS.Name = "etq_TfS"
        Me.etq_TfS.Size = New System.Drawing.Size(58, 17)
        Me.etq_TfS.TabIndex = 8
        Me.etq_TfS.Text = "Tfs"
        Me.etq_TfS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitTfS
        '
        Me.etq_UnitTfS.AutoSize = True
        Me.etq_UnitTfS.Location = New System.Drawing.Point(132, 82)
        Me.etq_UnitTfS.Name = "etq_UnitTfS"
        Me.etq_UnitTfS.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitTfS.TabIndex = 7
        Me.etq_UnitTfS.Text = "mm"
        '
        'txt_TfS
        '
        Me.txt_TfS.Location = New System.Drawing.Point(73, 79)
        Me.txt_TfS.Name = "txt_TfS"
        Me.txt_TfS.Size = New System.Drawing.Size(53, 20)
        Me.txt_TfS.TabIndex = 6
        '
        'etq_BfS
        '
        Me.etq_BfS.Location = New System.Drawing.Point(9, 59)
        Me.etq_BfS.Name = "etq_BfS"
        Me.etq_BfS.Size = New System.Drawing.Size(58, 17)
        Me.etq_BfS.TabIndex = 5
        Me.etq_BfS.Text = "BfS"
        Me.etq_BfS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitBfS
        '
        Me.etq_UnitBfS.AutoSize = True
        Me.etq_UnitBfS.Location = New System.Drawing.Point(132, 61)
        Me.etq_UnitBfS.Name = "etq_UnitBfS"
        Me.etq_UnitBfS.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitBfS.TabIndex = 4
        Me.etq_UnitBfS.Text = "mm"
        '
        'txt_BfS
        '
        Me.txt_BfS.Location = New System.Drawing.Point(73, 58)
        Me.txt_BfS.Name = "txt_BfS"
        Me.txt_BfS.Size = New System.Drawing.Size(53, 20)
        Me.txt_BfS.TabIndex = 3
        '
        'etq_HtS
        '
        Me.etq_HtS.Location = New System.Drawing.Point(9, 38)
        Me.etq_HtS.Name = "etq_HtS"
        Me.etq_HtS.Size = New System.Drawing.Size(58, 17)
        Me.etq_HtS.TabIndex = 2
        Me.etq_HtS.Text = "htS"
        Me.etq_HtS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitHtS
        '
        Me.etq_UnitHtS.AutoSize = True
        Me.etq_UnitHtS.Location = New System.Drawing.Point(132, 40)
        Me.etq_UnitHtS.Name = "etq_UnitHtS"
        Me.etq_UnitHtS.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitHtS.TabIndex = 1
        Me.etq_UnitHtS.Text = "mm"
        '
        'txt_HtS
        '
        Me.txt_HtS.Location = New System.Drawing.Point(73, 37)
        Me.txt_HtS.Name = "txt_HtS"
        Me.txt_HtS.Size = New System.Drawing.Size(53, 20)
        Me.txt_HtS.TabIndex = 0
        '
        'img_Section
        '
        Me.img_Section.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_Section.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_Section.Location = New System.Drawing.Point(6, 19)
        Me.img_Section.Name = "img_Section"
        Me.img_Section.Size = New System.Drawing.Size(15, 511)
        Me.img_Section.TabIndex = 0
        Me.img_Section.TabStop = False
        '
        'cmd_Precedent
        '
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(555, 656)
        Me.cmd_Precedent.Name = "cmd_Precedent"
        Me.cmd_Precedent.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Precedent.TabIndex = 28
        Me.cmd_Precedent.Text = "cmd_Precedent"
        Me.cmd_Precedent.UseVisualStyleBackColor = True
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(643, 656)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 27
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(731, 656)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 26
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_TeSup
        '
        Me.grp_TeSup.Controls.Add(Me.chk_Test)
        Me.grp_TeSup.Controls.Add(Me.pan_CatalogueSup)
        Me.grp_TeSup.Controls.Add(Me.chk_PRSSup)
        Me.grp_TeSup.Location = New System.Drawing.Point(12, 12)
        Me.grp_TeSup.Name = "grp_TeSup"
        Me.grp_TeSup.Size = New System.Drawing.Size(449, 261)
        Me.grp_TeSup.TabIndex = 31
        Me.grp_TeSup.TabStop = False
        Me.grp_TeSup.Text = "grp_TeSup"
        '
        'chk_Test
        '
        Me.chk_Test.AutoSize = True
        Me.chk_Test.Location = New System.Drawing.Point(289, 18)
        Me.chk_Test.Name = "chk_Test"
        Me.chk_Test.Size = New System.Drawing.Size(81, 17)
        Me.chk_Test.TabIndex = 5
        Me.chk_Test.Text = "CheckBox1"
        Me.chk_Test.UseVisualStyleBackColor = True
        Me.chk_Test.Visible = False
        '
        'pan_CatalogueSup
        '
        Me.pan_CatalogueSup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_CatalogueSup.Controls.Add(Me.chk_HiStarSup)
        Me.pan_CatalogueSup.Controls.Add(Me.etq_HiDispoSup)
        Me.pan_CatalogueSup.Controls.Add(Me.Grid_NuancesSup)
        Me.pan_CatalogueSup.Controls.Add(Me.etq_NuanceS)
        Me.pan_CatalogueSup.Controls.Add(Me.etq_ProfilS)
        Me.pan_CatalogueSup.Controls.Add(Me.Grid_ProfilesSup)
        Me.pan_CatalogueSup.Controls.Add(Me.etq_GammeS)
        Me.pan_CatalogueSup.Controls.Add(Me.lst_GammeS)
        Me.pan_CatalogueSup.Location = New System.Drawing.Point(6, 52)
        Me.pan_CatalogueSup.Name = "pan_CatalogueSup"
        Me.pan_CatalogueSup.Size = New System.Drawing.Size(437, 192)
        Me.pan_CatalogueSup.TabIndex = 4
        '
        'chk_HiStarSup
        '
        Me.chk_HiStarSup.AutoSize = True
        Me.chk_HiStarSup.Location = New System.Drawing.Point(13, 165)
        Me.chk_HiStarSup.Name = "chk_HiStarSup"
        Me.chk_HiStarSup.Size = New System.Drawing.Size(98, 17)
        Me.chk_HiStarSup.TabIndex = 17
        Me.chk_HiStarSup.Text = "chk_HiStarSup"
        Me.chk_HiStarSup.UseVisualStyleBackColor = True
        '
        'etq_HiDispoSup
        '
        Me.etq_HiDispoSup.Location = New System.Drawing.Point(306, 100)
        Me.etq_HiDispoSup.Name = "etq_HiDispoSup"
        Me.etq_HiDispoSup.Size = New System.Drawing.Size(115, 15)
        Me.etq_HiDispoSup.TabIndex = 16
        Me.etq_HiDispoSup.Text = "etq_HiDispoSup"
        Me.etq_HiDispoSup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Grid_NuancesSup
        '
        Me.Grid_NuancesSup.AllowUserToAddRows = False
        Me.Grid_NuancesSup.AllowUserToDeleteRows = False
        Me.Grid_NuancesSup.AllowUserToResizeColumns = False
        Me.Grid_NuancesSup.AllowUserToResizeRows = False
        Me.Grid_NuancesSup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_NuancesSup.ColumnHeadersVisible = False
        Me.Grid_NuancesSup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_NuanceSup, Me.Col_DisHISTARSup, Me.ColVideSup})
        Me.Grid_NuancesSup.Location = New System.Drawing.Point(306, 25)
        Me.Grid_NuancesSup.MultiSelect = False
        Me.Grid_NuancesSup.Name = "Grid_NuancesSup"
        Me.Grid_NuancesSup.RowHeadersVisible = False
        Me.Grid_NuancesSup.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Grid_NuancesSup.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid_NuancesSup.ShowCellToolTips = False
        Me.Grid_NuancesSup.Size = New System.Drawing.Size(115, 69)
        Me.Grid_NuancesSup.TabIndex = 15
        '
        'Col_NuanceSup
        '
        Me.Col_NuanceSup.HeaderText = "Col_NuanceSup"
        Me.Col_NuanceSup.Name = "Col_NuanceSup"
        Me.Col_NuanceSup.ReadOnly = True
        '
        'Col_DisHISTARSup
        '
        Me.Col_DisHISTARSup.HeaderText = "Col_NHISTARSup"
        Me.Col_DisHISTARSup.Name = "Col_DisHISTARSup"
        Me.Col_DisHISTARSup.ReadOnly = True
        '
        'ColVideSup
        '
        Me.ColVideSup.HeaderText = "ColVideSup"
        Me.ColVideSup.Name = "ColVideSup"
        '
        'etq_NuanceS
        '
        Me.etq_NuanceS.AutoSize = True
        Me.etq_NuanceS.Location = New System.Drawing.Point(303, 6)
        Me.etq_NuanceS.Name = "etq_NuanceS"
        Me.etq_NuanceS.Size = New System.Drawing.Size(73, 13)
        Me.etq_NuanceS.TabIndex = 14
        Me.etq_NuanceS.Text = "etq_NuanceS"
        '
        'etq_ProfilS
        '
        Me.etq_ProfilS.AutoSize = True
        Me.etq_ProfilS.Location = New System.Drawing.Point(119, 6)
        Me.etq_ProfilS.Name = "etq_ProfilS"
        Me.etq_ProfilS.Size = New System.Drawing.Size(58, 13)
        Me.etq_ProfilS.TabIndex = 13
        Me.etq_ProfilS.Text = "etq_ProfilS"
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
        Me.Grid_ProfilesSup.Location = New System.Drawing.Point(116, 25)
        Me.Grid_ProfilesSup.MultiSelect = False
        Me.Grid_ProfilesSup.Name = "Grid_ProfilesSup"
        Me.Grid_ProfilesSup.RowHeadersVisible = False
        Me.Grid_ProfilesSup.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Grid_ProfilesSup.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid_ProfilesSup.ShowCellToolTips = False
        Me.Grid_ProfilesSup.Size = New System.Drawing.Size(184, 133)
        Me.Grid_ProfilesSup.TabIndex = 12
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
        'etq_GammeS
        '
        Me.etq_GammeS.AutoSize = True
        Me.etq_GammeS.Location = New System.Drawing.Point(10, 6)
        Me.etq_GammeS.Name = "etq_GammeS"
        Me.etq_GammeS.Size = New System.Drawing.Size(71, 13)
        Me.etq_GammeS.TabIndex = 2
        Me.etq_GammeS.Text = "etq_GammeS"
        '
        'lst_GammeS
        '
        Me.lst_GammeS.FormattingEnabled = True
        Me.lst_GammeS.Location = New System.Drawing.Point(9, 25)
        Me.lst_GammeS.Name = "lst_GammeS"
        Me.lst_GammeS.Size = New System.Drawing.Size(101, 134)
        Me.lst_GammeS.TabIndex = 3
        '
        'chk_PRSSup
        '
        Me.chk_PRSSup.AutoSize = True
        Me.chk_PRSSup.Location = New System.Drawing.Point(18, 29)
        Me.chk_PRSSup.Name = "chk_PRSSup"
        Me.chk_PRSSup.Size = New System.Drawing.Size(91, 17)
        Me.chk_PRSSup.TabIndex = 0
        Me.chk_PRSSup.Text = "chk_PRSSup"
        Me.chk_PRSSup.UseVisualStyleBackColor = True
        '
        'grp_TeInf
        '
        Me.grp_TeInf.Controls.Add(Me.pan_CatalogueInf)
        Me.grp_TeInf.Controls.Add(Me.chk_PRSInf)
        Me.grp_TeInf.Controls.Add(Me.etq_SectSym)
        Me.grp_TeInf.Controls.Add(Me.chk_Symetric)
        Me.grp_TeInf.Location = New System.Drawing.Point(12, 279)
        Me.grp_TeInf.Name = "grp_TeInf"
        Me.grp_TeInf.Size = New System.Drawing.Size(449, 280)
        Me.grp_TeInf.TabIndex = 32
        Me.grp_TeInf.TabStop = False
        Me.grp_TeInf.Text = "grp_TeInf"
        '
        'pan_CatalogueInf
        '
        Me.pan_CatalogueInf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_CatalogueInf.Controls.Add(Me.chk_HiStarInf)
        Me.pan_CatalogueInf.Controls.Add(Me.etq_HiDispoInf)
        Me.pan_CatalogueInf.Controls.Add(Me.Grid_NuancesInf)
        Me.pan_CatalogueInf.Controls.Add(Me.etq_NuanceI)
        Me.pan_CatalogueInf.Controls.Add(Me.etq_ProfilI)
        Me.pan_CatalogueInf.Controls.Add(Me.Grid_ProfilesInf)
        Me.pan_CatalogueInf.Controls.Add(Me.etq_GammeI)
        Me.pan_CatalogueInf.Controls.Add(Me.lst_GammeI)
        Me.pan_CatalogueInf.Location = New System.Drawing.Point(6, 71)
        Me.pan_CatalogueInf.Name = "pan_CatalogueInf"
        Me.pan_CatalogueInf.Size = New System.Drawing.Size(437, 192)
        Me.pan_CatalogueInf.TabIndex = 17
        '
        'chk_HiStarInf
        '
        Me.chk_HiStarInf.AutoSize = True
        Me.chk_HiStarInf.Location = New System.Drawing.Point(13, 165)
        Me.chk_HiStarInf.Name = "chk_HiStarInf"
        Me.chk_HiStarInf.Size = New System.Drawing.Size(91, 17)
        Me.chk_HiStarInf.TabIndex = 17
        Me.chk_HiStarInf.Text = "chk_HiStarInf"
        Me.chk_HiStarInf.UseVisualStyleBackColor = True
        '
        'etq_HiDispoInf
        '
        Me.etq_HiDispoInf.Location = New System.Drawing.Point(306, 100)
        Me.etq_HiDispoInf.Name = "etq_HiDispoInf"
        Me.etq_HiDispoInf.Size = New System.Drawing.Size(115, 15)
        Me.etq_HiDispoInf.TabIndex = 16
        Me.etq_HiDispoInf.Text = "etq_HiDispoInf"
        Me.etq_HiDispoInf.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Grid_NuancesInf
        '
        Me.Grid_NuancesInf.AllowUserToAddRows = False
        Me.Grid_NuancesInf.AllowUserToDeleteRows = False
        Me.Grid_NuancesInf.AllowUserToResizeColumns = False
        Me.Grid_NuancesInf.AllowUserToResizeRows = False
        Me.Grid_NuancesInf.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_NuancesInf.ColumnHeadersVisible = False
        Me.Grid_NuancesInf.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_NuanceInf, Me.Col_DisHISTARInf, Me.ColVideInf})
        Me.Grid_NuancesInf.Location = New System.Drawing.Point(306, 25)
        Me.Grid_NuancesInf.MultiSelect = False
        Me.Grid_NuancesInf.Name = "Grid_NuancesInf"
        Me.Grid_NuancesInf.RowHeadersVisible = False
        Me.Grid_NuancesInf.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Grid_NuancesInf.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid_NuancesInf.ShowCellToolTips = False
        Me.Grid_NuancesInf.Size = New System.Drawing.Size(115, 69)
        Me.Grid_NuancesInf.TabIndex = 15
        '
        'Col_NuanceInf
        '
        Me.Col_NuanceInf.HeaderText = "Col_NuanceInf"
        Me.Col_NuanceInf.Name = "Col_NuanceInf"
        Me.Col_NuanceInf.ReadOnly = True
        '
        'Col_DisHISTARInf
        '
        Me.Col_DisHISTARInf.HeaderText = "Col_NHISTARInf"
        Me.Col_DisHISTARInf.Name = "Col_DisHISTARInf"
        Me.Col_DisHISTARInf.ReadOnly = True
        '
        'ColVideInf
        '
        Me.ColVideInf.HeaderText = "ColVideInf"
        Me.ColVideInf.Name = "ColVideInf"
        '
        'etq_NuanceI
        '
        Me.etq_NuanceI.AutoSize = True
        Me.etq_NuanceI.Location = New System.Drawing.Point(303, 6)
        Me.etq_NuanceI.Name = "etq_NuanceI"
        Me.etq_NuanceI.Size = New System.Drawing.Size(69, 13)
        Me.etq_NuanceI.TabIndex = 14
        Me.etq_NuanceI.Text = "etq_NuanceI"
        '
        'etq_ProfilI
        '
        Me.etq_ProfilI.AutoSize = True
        Me.etq_ProfilI.Location = New System.Drawing.Point(119, 6)
        Me.etq_ProfilI.Name = "etq_ProfilI"
        Me.etq_ProfilI.Size = New System.Drawing.Size(54, 13)
        Me.etq_ProfilI.TabIndex = 13
        Me.etq_ProfilI.Text = "etq_ProfilI"
        '
        'Grid_ProfilesInf
        '
        Me.Grid_ProfilesInf.AllowUserToAddRows = False
        Me.Grid_ProfilesInf.AllowUserToDeleteRows = False
        Me.Grid_ProfilesInf.AllowUserToResizeColumns = False
        Me.Grid_ProfilesInf.AllowUserToResizeRows = False
        Me.Grid_ProfilesInf.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_ProfilesInf.ColumnHeadersVisible = False
        Me.Grid_ProfilesInf.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_ListeInf, Me.Col_HISTARInf})
        Me.Grid_ProfilesInf.Location = New System.Drawing.Point(116, 25)
        Me.Grid_ProfilesInf.MultiSelect = False
        Me.Grid_ProfilesInf.Name = "Grid_ProfilesInf"
        Me.Grid_ProfilesInf.RowHeadersVisible = False
        Me.Grid_ProfilesInf.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Grid_ProfilesInf.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid_ProfilesInf.ShowCellToolTips = False
        Me.Grid_ProfilesInf.Size = New System.Drawing.Size(184, 133)
        Me.Grid_ProfilesInf.TabIndex = 12
        '
        'Col_ListeInf
        '
        Me.Col_ListeInf.HeaderText = "Col_ListeInf"
        Me.Col_ListeInf.Name = "Col_ListeInf"
        Me.Col_ListeInf.ReadOnly = True
        '
        'Col_HISTARInf
        '
        Me.Col_HISTARInf.HeaderText = "Col_HISTARInf"
        Me.Col_HISTARInf.Name = "Col_HISTARInf"
        Me.Col_HISTARInf.ReadOnly = True
        '
        'etq_GammeI
        '
        Me.etq_GammeI.AutoSize = True
        Me.etq_GammeI.Location = New System.Drawing.Point(10, 6)
        Me.etq_GammeI.Name = "etq_GammeI"
        Me.etq_GammeI.Size = New System.Drawing.Size(67, 13)
        Me.etq_GammeI.TabIndex = 2
        Me.etq_GammeI.Text = "etq_GammeI"
        '
        'lst_GammeI
        '
        Me.lst_GammeI.FormattingEnabled = True
        Me.lst_GammeI.Location = New System.Drawing.Point(9, 25)
        Me.lst_GammeI.Name = "lst_GammeI"
        Me.lst_GammeI.Size = New System.Drawing.Size(101, 134)
        Me.lst_GammeI.TabIndex = 3
        '
        'chk_PRSInf
        '
        Me.chk_PRSInf.AutoSize = True
        Me.chk_PRSInf.Location = New System.Drawing.Point(18, 48)
        Me.chk_PRSInf.Name = "chk_PRSInf"
        Me.chk_PRSInf.Size = New System.Drawing.Size(84, 17)
        Me.chk_PRSInf.TabIndex = 16
        Me.chk_PRSInf.Text = "chk_PRSInf"
        Me.chk_PRSInf.UseVisualStyleBackColor = True
        '
        'etq_SectSym
        '
        Me.etq_SectSym.AutoSize = True
        Me.etq_SectSym.Location = New System.Drawing.Point(39, 28)
        Me.etq_SectSym.Name = "etq_SectSym"
        Me.etq_SectSym.Size = New System.Drawing.Size(70, 13)
        Me.etq_SectSym.TabIndex = 15
        Me.etq_SectSym.Text = "etq_SectSym"
        '
        'chk_Symetric
        '
        Me.chk_Symetric.AutoSize = True
        Me.chk_Symetric.Location = New System.Drawing.Point(18, 28)
        Me.chk_Symetric.Name = "chk_Symetric"
        Me.chk_Symetric.Size = New System.Drawing.Size(15, 14)
        Me.chk_Symetric.TabIndex = 0
        Me.chk_Symetric.UseVisualStyleBackColor = True
        '
        'img_Expert
        '
        Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_Expert.Image = CType(resources.GetObject("img_Expert.Image"), System.Drawing.Image)
        Me.img_Expert.Location = New System.Drawing.Point(12, 654)
        Me.img_Expert.Name = "img_Expert"
        Me.img_Expert.Size = New System.Drawing.Size(25, 26)
        Me.img_Expert.TabIndex = 33
        Me.img_Expert.TabStop = False
        '
        'Frm_SectionsNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(825, 692)
        Me.Controls.Add(Me.img_Expert)
        Me.Controls.Add(Me.grp_TeInf)
        Me.Controls.Add(Me.grp_TeSup)
        Me.Controls.Add(Me.grp_DonneesFinales)
        Me.Controls.Add(Me.grp_Draw)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "131")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_SectionsNew"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_SectionsNew"
        Me.grp_DonneesFinales.ResumeLayout(False)
        Me.grp_Draw.ResumeLayout(False)
        Me.pan_AcierInf.ResumeLayout(False)
        Me.pan_AcierInf.PerformLayout()
        Me.pan_PRS_Inf.ResumeLayout(False)
        Me.pan_PRS_Inf.PerformLayout()
        Me.pan_AcierSup.ResumeLayout(False)
        Me.pan_AcierSup.PerformLayout()
        Me.pan_PRS_Sup.ResumeLayout(False)
        Me.pan_PRS_Sup.PerformLayout()
        CType(Me.img_Section, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_TeSup.ResumeLayout(False)
        Me.grp_TeSup.PerformLayout()
        Me.pan_CatalogueSup.ResumeLayout(False)
        Me.pan_CatalogueSup.PerformLayout()
        CType(Me.Grid_NuancesSup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_ProfilesSup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_TeInf.ResumeLayout(False)
        Me.grp_TeInf.PerformLayout()
        Me.pan_CatalogueInf.ResumeLayout(False)
        Me.pan_CatalogueInf.PerformLayout()
        CType(Me.Grid_NuancesInf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_ProfilesInf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
