Partial Class Frm_Charges
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Charges))
        Me.cmd_Precedent = New System.Windows.Forms.Button
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.grp_Dessin = New System.Windows.Forms.GroupBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btn_ForcePonctuelle = New System.Windows.Forms.ToolStripButton
        Me.btn_Linear = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_Attraction = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_Moment = New System.Windows.Forms.ToolStripButton
        Me.btn_EffortT = New System.Windows.Forms.ToolStripButton
        Me.btn_EffortN = New System.Windows.Forms.ToolStripButton
        Me.img_Dessin = New System.Windows.Forms.PictureBox
        Me.grp_MExtremites = New System.Windows.Forms.GroupBox
        Me.etq_UnitMaDroite = New System.Windows.Forms.Label
        Me.txt_MaDroite = New System.Windows.Forms.TextBox
        Me.etq_MaDroite = New System.Windows.Forms.Label
        Me.etq_UnitMaGauche = New System.Windows.Forms.Label
        Me.txt_MaGauche = New System.Windows.Forms.TextBox
        Me.etq_MaGauche = New System.Windows.Forms.Label
        Me.grp_Reactions = New System.Windows.Forms.GroupBox
        Me.etq_UnitRz = New System.Windows.Forms.Label
        Me.txt_Rz = New System.Windows.Forms.TextBox
        Me.etq_Total = New System.Windows.Forms.Label
        Me.etq_UnitRBz = New System.Windows.Forms.Label
        Me.txt_RBz = New System.Windows.Forms.TextBox
        Me.etq_AppuiD = New System.Windows.Forms.Label
        Me.etq_UnitRAz = New System.Windows.Forms.Label
        Me.txt_RAz = New System.Windows.Forms.TextBox
        Me.etq_AppuiG = New System.Windows.Forms.Label
        Me.grp_FPonctuelles = New System.Windows.Forms.GroupBox
        Me.img_WarningForces = New System.Windows.Forms.PictureBox
        Me.txt_Orientation = New System.Windows.Forms.TextBox
        Me.txt_Force = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txt_Position = New System.Windows.Forms.TextBox
        Me.txt_Indice = New System.Windows.Forms.TextBox
        Me.cmd_SupprimerP = New System.Windows.Forms.Button
        Me.cmd_AjouterP = New System.Windows.Forms.Button
        Me.grp_FLineique = New System.Windows.Forms.GroupBox
        Me.txt_OrientationPP = New System.Windows.Forms.TextBox
        Me.cmd_InfoPP = New System.Windows.Forms.Button
        Me.cmd_QSupprimer = New System.Windows.Forms.Button
        Me.cmd_QAjouter = New System.Windows.Forms.Button
        Me.txt_qQ2 = New System.Windows.Forms.TextBox
        Me.txt_qX2 = New System.Windows.Forms.TextBox
        Me.txt_qOrientation = New System.Windows.Forms.TextBox
        Me.txt_qQ1 = New System.Windows.Forms.TextBox
        Me.txt_qX1 = New System.Windows.Forms.TextBox
        Me.txt_qIndice = New System.Windows.Forms.TextBox
        Me.Err_MA = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_MB = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_FSurfacique = New System.Windows.Forms.GroupBox
        Me.etq_UnitResultante = New System.Windows.Forms.Label
        Me.txt_Resultante = New System.Windows.Forms.TextBox
        Me.etq_Resultante = New System.Windows.Forms.Label
        Me.cmb_OrientationFS = New System.Windows.Forms.ComboBox
        Me.etq_OrientationFS = New System.Windows.Forms.Label
        Me.etq_UnitLargeurFS = New System.Windows.Forms.Label
        Me.txt_LargeurFS = New System.Windows.Forms.TextBox
        Me.etq_LargeurFS = New System.Windows.Forms.Label
        Me.etq_UnitFS = New System.Windows.Forms.Label
        Me.txt_ChargeFS = New System.Windows.Forms.TextBox
        Me.etq_ChargeSurfacique = New System.Windows.Forms.Label
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.grp_NExtremites = New System.Windows.Forms.GroupBox
        Me.img_Warning = New System.Windows.Forms.PictureBox
        Me.etq_PositionNGauche = New System.Windows.Forms.Label
        Me.cmb_PositionNGauche = New System.Windows.Forms.ComboBox
        Me.etq_UnitNGauche = New System.Windows.Forms.Label
        Me.txt_NGauche = New System.Windows.Forms.TextBox
        Me.etq_AppuiNGauche = New System.Windows.Forms.Label
        Me.Err_NA = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_Surfacic = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_SelectionCharge = New System.Windows.Forms.GroupBox
        Me.etq_Test = New System.Windows.Forms.Label
        Me.txt_QcTitre = New System.Windows.Forms.TextBox
        Me.txt_QCSymbole = New System.Windows.Forms.TextBox
        Me.opt_Qc = New System.Windows.Forms.RadioButton
        Me.txt_Q2Titre = New System.Windows.Forms.TextBox
        Me.txt_Q2Symbole = New System.Windows.Forms.TextBox
        Me.opt_Q2 = New System.Windows.Forms.RadioButton
        Me.txt_Q1Titre = New System.Windows.Forms.TextBox
        Me.txt_Q1Symbole = New System.Windows.Forms.TextBox
        Me.opt_Q1 = New System.Windows.Forms.RadioButton
        Me.txt_GTitre = New System.Windows.Forms.TextBox
        Me.txt_GSymbole = New System.Windows.Forms.TextBox
        Me.opt_G = New System.Windows.Forms.RadioButton
        Me.Err_Q1Symbol = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_Q2Symbol = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_Q1Titre = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_Q2Titre = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTipWarning = New System.Windows.Forms.ToolTip(Me.components)
        Me.etq_Warning = New System.Windows.Forms.Label
        Me.etq_WarningMain = New System.Windows.Forms.Label
        Me.pan_Warning = New System.Windows.Forms.Panel
        Me.grp_Dessin.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.img_Dessin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_MExtremites.SuspendLayout()
        Me.grp_Reactions.SuspendLayout()
        Me.grp_FPonctuelles.SuspendLayout()
        CType(Me.img_WarningForces, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_FLineique.SuspendLayout()
        CType(Me.Err_MA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_MB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_FSurfacique.SuspendLayout()
        Me.grp_NExtremites.SuspendLayout()
        CType(Me.img_Warning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_NA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_Surfacic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_SelectionCharge.SuspendLayout()
        CType(Me.Err_Q1Symbol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_Q2Symbol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_Q1Titre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_Q2Titre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_Warning.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_Precedent
        '
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(687, 758)
        Me.cmd_Precedent.Name = "cmd_Precedent"
        Me.cmd_Precedent.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Precedent.TabIndex = 19
        Me.cmd_Precedent.Text = "cmd_Precedent"
        Me.cmd_Precedent.UseVisualStyleBackColor = True
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(775, 758)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 18
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(863, 758)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 17
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_Dessin
        '
        Me.grp_Dessin.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Dessin.Controls.Add(Me.ToolStrip1)
        Me.grp_Dessin.Controls.Add(Me.img_Dessin)
        Me.grp_Dessin.Location = New System.Drawing.Point(11, 362)
        Me.grp_Dessin.Name = "grp_Dessin"
        Me.grp_Dessin.Size = New System.Drawing.Size(934, 390)
        Me.grp_Dessin.TabIndex = 20
        Me.grp_Dessin.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ForcePonctuelle, Me.btn_Linear, Me.ToolStripSeparator2, Me.btn_Attraction, Me.ToolStripSeparator1, Me.btn_Moment, Me.btn_EffortT, Me.btn_EffortN})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 10)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(32, 376)
        Me.ToolStrip1.TabIndex = 21
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btn_ForcePonctuelle
        '
        Me.btn_ForcePonctuelle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ForcePonctuelle.Image = CType(resources.GetObject("btn_ForcePonctuelle.Image"), System.Drawing.Image)
        Me.btn_ForcePonctuelle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ForcePonctuelle.Name = "btn_ForcePonctuelle"
        Me.btn_ForcePonctuelle.Size = New System.Drawing.Size(30, 28)
        Me.btn_ForcePonctuelle.Text = "ToolStripButton1"
        '
        'btn_Linear
        '
        Me.btn_Linear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Linear.Image = CType(resources.GetObject("btn_Linear.Image"), System.Drawing.Image)
        Me.btn_Linear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Linear.Name = "btn_Linear"
        Me.btn_Linear.Size = New System.Drawing.Size(30, 28)
        Me.btn_Linear.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(30, 6)
        '
        'btn_Attraction
        '
        Me.btn_Attraction.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Attraction.Image = CType(resources.GetObject("btn_Attraction.Image"), System.Drawing.Image)
        Me.btn_Attraction.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Attraction.Name = "btn_Attraction"
        Me.btn_Attraction.Size = New System.Drawing.Size(30, 28)
        Me.btn_Attraction.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(30, 6)
        '
        'btn_Moment
        '
        Me.btn_Moment.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Moment.Image = CType(resources.GetObject("btn_Moment.Image"), System.Drawing.Image)
        Me.btn_Moment.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Moment.Name = "btn_Moment"
        Me.btn_Moment.Size = New System.Drawing.Size(30, 28)
        Me.btn_Moment.Text = "ToolStripButton1"
        '
        'btn_EffortT
        '
        Me.btn_EffortT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_EffortT.Image = CType(resources.GetObject("btn_EffortT.Image"), System.Drawing.Image)
        Me.btn_EffortT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_EffortT.Name = "btn_EffortT"
        Me.btn_EffortT.Size = New System.Drawing.Size(30, 28)
        Me.btn_EffortT.Text = "ToolStripButton2"
        '
        'btn_EffortN
        '
        Me.btn_EffortN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_EffortN.Image = CType(resources.GetObject("btn_EffortN.Image"), System.Drawing.Image)
        Me.btn_EffortN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_EffortN.Name = "btn_EffortN"
        Me.btn_EffortN.Size = New System.Drawing.Size(30, 28)
        Me.btn_EffortN.Text = "ToolStripButton1"
        '
        'img_Dessin
        '
        Me.img_Dessin.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Dessin.Location = New System.Drawing.Point(38, 12)
        Me.img_Dessin.Name = "img_Dessin"
        Me.img_Dessin.Size = New System.Drawing.Size(890, 374)
        Me.img_Dessin.TabIndex = 0
        Me.img_Dessin.TabStop = False
        '
        'grp_MExtremites
        '
        Me.grp_MExtremites.Controls.Add(Me.etq_UnitMaDroite)
        Me.grp_MExtremites.Controls.Add(Me.txt_MaDroite)
        Me.grp_MExtremites.Controls.Add(Me.etq_MaDroite)
        Me.grp_MExtremites.Controls.Add(Me.etq_UnitMaGauche)
        Me.grp_MExtremites.Controls.Add(Me.txt_MaGauche)
        Me.grp_MExtremites.Controls.Add(Me.etq_MaGauche)
        Me.grp_MExtremites.Location = New System.Drawing.Point(692, 100)
        Me.grp_MExtremites.Name = "grp_MExtremites"
        Me.grp_MExtremites.Size = New System.Drawing.Size(253, 78)
        Me.grp_MExtremites.TabIndex = 21
        Me.grp_MExtremites.TabStop = False
        Me.grp_MExtremites.Text = "grp_MExtremites"
        '
        'etq_UnitMaDroite
        '
        Me.etq_UnitMaDroite.Location = New System.Drawing.Point(194, 47)
        Me.etq_UnitMaDroite.Name = "etq_UnitMaDroite"
        Me.etq_UnitMaDroite.Size = New System.Drawing.Size(44, 15)
        Me.etq_UnitMaDroite.TabIndex = 13
        Me.etq_UnitMaDroite.Text = "kN.mm"
        Me.etq_UnitMaDroite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_MaDroite
        '
        Me.txt_MaDroite.Location = New System.Drawing.Point(121, 45)
        Me.txt_MaDroite.Name = "txt_MaDroite"
        Me.txt_MaDroite.Size = New System.Drawing.Size(67, 20)
        Me.txt_MaDroite.TabIndex = 12
        '
        'etq_MaDroite
        '
        Me.etq_MaDroite.Location = New System.Drawing.Point(6, 47)
        Me.etq_MaDroite.Name = "etq_MaDroite"
        Me.etq_MaDroite.Size = New System.Drawing.Size(109, 15)
        Me.etq_MaDroite.TabIndex = 11
        Me.etq_MaDroite.Text = "Appui Droite"
        Me.etq_MaDroite.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitMaGauche
        '
        Me.etq_UnitMaGauche.Location = New System.Drawing.Point(194, 21)
        Me.etq_UnitMaGauche.Name = "etq_UnitMaGauche"
        Me.etq_UnitMaGauche.Size = New System.Drawing.Size(44, 15)
        Me.etq_UnitMaGauche.TabIndex = 10
        Me.etq_UnitMaGauche.Text = "kN"
        Me.etq_UnitMaGauche.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_MaGauche
        '
        Me.txt_MaGauche.Location = New System.Drawing.Point(121, 19)
        Me.txt_MaGauche.Name = "txt_MaGauche"
        Me.txt_MaGauche.Size = New System.Drawing.Size(67, 20)
        Me.txt_MaGauche.TabIndex = 9
        '
        'etq_MaGauche
        '
        Me.etq_MaGauche.Location = New System.Drawing.Point(6, 21)
        Me.etq_MaGauche.Name = "etq_MaGauche"
        Me.etq_MaGauche.Size = New System.Drawing.Size(109, 15)
        Me.etq_MaGauche.TabIndex = 8
        Me.etq_MaGauche.Text = "Appui Gauche"
        Me.etq_MaGauche.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_Reactions
        '
        Me.grp_Reactions.Controls.Add(Me.etq_UnitRz)
        Me.grp_Reactions.Controls.Add(Me.txt_Rz)
        Me.grp_Reactions.Controls.Add(Me.etq_Total)
        Me.grp_Reactions.Controls.Add(Me.etq_UnitRBz)
        Me.grp_Reactions.Controls.Add(Me.txt_RBz)
        Me.grp_Reactions.Controls.Add(Me.etq_AppuiD)
        Me.grp_Reactions.Controls.Add(Me.etq_UnitRAz)
        Me.grp_Reactions.Controls.Add(Me.txt_RAz)
        Me.grp_Reactions.Controls.Add(Me.etq_AppuiG)
        Me.grp_Reactions.Location = New System.Drawing.Point(421, 253)
        Me.grp_Reactions.Name = "grp_Reactions"
        Me.grp_Reactions.Size = New System.Drawing.Size(265, 107)
        Me.grp_Reactions.TabIndex = 22
        Me.grp_Reactions.TabStop = False
        Me.grp_Reactions.Text = "Reactions verticales aux appuis"
        '
        'etq_UnitRz
        '
        Me.etq_UnitRz.Location = New System.Drawing.Point(194, 73)
        Me.etq_UnitRz.Name = "etq_UnitRz"
        Me.etq_UnitRz.Size = New System.Drawing.Size(29, 15)
        Me.etq_UnitRz.TabIndex = 11
        Me.etq_UnitRz.Text = "kN"
        Me.etq_UnitRz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Rz
        '
        Me.txt_Rz.Location = New System.Drawing.Point(121, 71)
        Me.txt_Rz.Name = "txt_Rz"
        Me.txt_Rz.Size = New System.Drawing.Size(67, 20)
        Me.txt_Rz.TabIndex = 10
        '
        'etq_Total
        '
        Me.etq_Total.Location = New System.Drawing.Point(6, 73)
        Me.etq_Total.Name = "etq_Total"
        Me.etq_Total.Size = New System.Drawing.Size(109, 15)
        Me.etq_Total.TabIndex = 8
        Me.etq_Total.Text = "Total"
        Me.etq_Total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitRBz
        '
        Me.etq_UnitRBz.Location = New System.Drawing.Point(194, 47)
        Me.etq_UnitRBz.Name = "etq_UnitRBz"
        Me.etq_UnitRBz.Size = New System.Drawing.Size(29, 15)
        Me.etq_UnitRBz.TabIndex = 7
        Me.etq_UnitRBz.Text = "kN"
        Me.etq_UnitRBz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_RBz
        '
        Me.txt_RBz.Location = New System.Drawing.Point(121, 45)
        Me.txt_RBz.Name = "txt_RBz"
        Me.txt_RBz.Size = New System.Drawing.Size(67, 20)
        Me.txt_RBz.TabIndex = 6
        '
        'etq_AppuiD
        '
        Me.etq_AppuiD.Location = New System.Drawing.Point(6, 47)
        Me.etq_AppuiD.Name = "etq_AppuiD"
        Me.etq_AppuiD.Size = New System.Drawing.Size(109, 15)
        Me.etq_AppuiD.TabIndex = 4
        Me.etq_AppuiD.Text = "Appui Droite"
        Me.etq_AppuiD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitRAz
        '
        Me.etq_UnitRAz.Location = New System.Drawing.Point(194, 21)
        Me.etq_UnitRAz.Name = "etq_UnitRAz"
        Me.etq_UnitRAz.Size = New System.Drawing.Size(29, 15)
        Me.etq_UnitRAz.TabIndex = 3
        Me.etq_UnitRAz.Text = "kN"
        Me.etq_UnitRAz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_RAz
        '
        Me.txt_RAz.Location = New System.Drawing.Point(121, 19)
        Me.txt_RAz.Name = "txt_RAz"
        Me.txt_RAz.Size = New System.Drawing.Size(67, 20)
        Me.txt_RAz.TabIndex = 2
        '
        'etq_AppuiG
        '
        Me.etq_AppuiG.Location = New System.Drawing.Point(6, 21)
        Me.etq_AppuiG.Name = "etq_AppuiG"
        Me.etq_AppuiG.Size = New System.Drawing.Size(109, 15)
        Me.etq_AppuiG.TabIndex = 0
        Me.etq_AppuiG.Text = "Appui Gauche"
        Me.etq_AppuiG.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_FPonctuelles
        '
        Me.grp_FPonctuelles.Controls.Add(Me.img_WarningForces)
        Me.grp_FPonctuelles.Controls.Add(Me.txt_Orientation)
        Me.grp_FPonctuelles.Controls.Add(Me.txt_Force)
        Me.grp_FPonctuelles.Controls.Add(Me.Label9)
        Me.grp_FPonctuelles.Controls.Add(Me.Label8)
        Me.grp_FPonctuelles.Controls.Add(Me.txt_Position)
        Me.grp_FPonctuelles.Controls.Add(Me.txt_Indice)
        Me.grp_FPonctuelles.Controls.Add(Me.cmd_SupprimerP)
        Me.grp_FPonctuelles.Controls.Add(Me.cmd_AjouterP)
        Me.grp_FPonctuelles.Location = New System.Drawing.Point(421, 12)
        Me.grp_FPonctuelles.Name = "grp_FPonctuelles"
        Me.grp_FPonctuelles.Size = New System.Drawing.Size(265, 235)
        Me.grp_FPonctuelles.TabIndex = 23
        Me.grp_FPonctuelles.TabStop = False
        Me.grp_FPonctuelles.Text = "grp_FPonctuelles"
        '
        'img_WarningForces
        '
        Me.img_WarningForces.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_WarningForces.Image = CType(resources.GetObject("img_WarningForces.Image"), System.Drawing.Image)
        Me.img_WarningForces.Location = New System.Drawing.Point(9, 203)
        Me.img_WarningForces.Name = "img_WarningForces"
        Me.img_WarningForces.Size = New System.Drawing.Size(25, 26)
        Me.img_WarningForces.TabIndex = 31
        Me.img_WarningForces.TabStop = False
        '
        'txt_Orientation
        '
        Me.txt_Orientation.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Orientation.Location = New System.Drawing.Point(165, 17)
        Me.txt_Orientation.Name = "txt_Orientation"
        Me.txt_Orientation.ReadOnly = True
        Me.txt_Orientation.Size = New System.Drawing.Size(94, 20)
        Me.txt_Orientation.TabIndex = 30
        Me.txt_Orientation.TabStop = False
        Me.txt_Orientation.Text = "Orientation"
        Me.txt_Orientation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Force
        '
        Me.txt_Force.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Force.Location = New System.Drawing.Point(99, 17)
        Me.txt_Force.Name = "txt_Force"
        Me.txt_Force.ReadOnly = True
        Me.txt_Force.Size = New System.Drawing.Size(66, 20)
        Me.txt_Force.TabIndex = 29
        Me.txt_Force.TabStop = False
        Me.txt_Force.Text = "F (kN)"
        Me.txt_Force.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(373, 130)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 20)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "i"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(400, 130)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 20)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "x (m)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_Position
        '
        Me.txt_Position.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Position.Location = New System.Drawing.Point(33, 17)
        Me.txt_Position.Name = "txt_Position"
        Me.txt_Position.ReadOnly = True
        Me.txt_Position.Size = New System.Drawing.Size(66, 20)
        Me.txt_Position.TabIndex = 26
        Me.txt_Position.TabStop = False
        Me.txt_Position.Text = "x (m)"
        Me.txt_Position.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Indice
        '
        Me.txt_Indice.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Indice.Location = New System.Drawing.Point(6, 17)
        Me.txt_Indice.Name = "txt_Indice"
        Me.txt_Indice.ReadOnly = True
        Me.txt_Indice.Size = New System.Drawing.Size(27, 20)
        Me.txt_Indice.TabIndex = 21
        Me.txt_Indice.TabStop = False
        Me.txt_Indice.Text = "i"
        Me.txt_Indice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmd_SupprimerP
        '
        Me.cmd_SupprimerP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_SupprimerP.Location = New System.Drawing.Point(89, 205)
        Me.cmd_SupprimerP.Name = "cmd_SupprimerP"
        Me.cmd_SupprimerP.Size = New System.Drawing.Size(82, 24)
        Me.cmd_SupprimerP.TabIndex = 20
        Me.cmd_SupprimerP.Text = "cmd_LCSupprimer"
        Me.cmd_SupprimerP.UseVisualStyleBackColor = True
        '
        'cmd_AjouterP
        '
        Me.cmd_AjouterP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_AjouterP.Location = New System.Drawing.Point(177, 205)
        Me.cmd_AjouterP.Name = "cmd_AjouterP"
        Me.cmd_AjouterP.Size = New System.Drawing.Size(82, 24)
        Me.cmd_AjouterP.TabIndex = 19
        Me.cmd_AjouterP.Text = "cmd_LCAjouter"
        Me.cmd_AjouterP.UseVisualStyleBackColor = True
        '
        'grp_FLineique
        '
        Me.grp_FLineique.Controls.Add(Me.txt_OrientationPP)
        Me.grp_FLineique.Controls.Add(Me.cmd_InfoPP)
        Me.grp_FLineique.Controls.Add(Me.cmd_QSupprimer)
        Me.grp_FLineique.Controls.Add(Me.cmd_QAjouter)
        Me.grp_FLineique.Controls.Add(Me.txt_qQ2)
        Me.grp_FLineique.Controls.Add(Me.txt_qX2)
        Me.grp_FLineique.Controls.Add(Me.txt_qOrientation)
        Me.grp_FLineique.Controls.Add(Me.txt_qQ1)
        Me.grp_FLineique.Controls.Add(Me.txt_qX1)
        Me.grp_FLineique.Controls.Add(Me.txt_qIndice)
        Me.grp_FLineique.Location = New System.Drawing.Point(11, 205)
        Me.grp_FLineique.Name = "grp_FLineique"
        Me.grp_FLineique.Size = New System.Drawing.Size(402, 155)
        Me.grp_FLineique.TabIndex = 24
        Me.grp_FLineique.TabStop = False
        Me.grp_FLineique.Text = "grp_FLineique"
        '
        'txt_OrientationPP
        '
        Me.txt_OrientationPP.BackColor = System.Drawing.SystemColors.Window
        Me.txt_OrientationPP.Location = New System.Drawing.Point(297, 37)
        Me.txt_OrientationPP.Name = "txt_OrientationPP"
        Me.txt_OrientationPP.ReadOnly = True
        Me.txt_OrientationPP.Size = New System.Drawing.Size(94, 20)
        Me.txt_OrientationPP.TabIndex = 40
        Me.txt_OrientationPP.TabStop = False
        Me.txt_OrientationPP.Text = "Orientation"
        Me.txt_OrientationPP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmd_InfoPP
        '
        Me.cmd_InfoPP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_InfoPP.Location = New System.Drawing.Point(6, 125)
        Me.cmd_InfoPP.Name = "cmd_InfoPP"
        Me.cmd_InfoPP.Size = New System.Drawing.Size(82, 24)
        Me.cmd_InfoPP.TabIndex = 39
        Me.cmd_InfoPP.Text = "cmd_InfoPP"
        Me.cmd_InfoPP.UseVisualStyleBackColor = True
        '
        'cmd_QSupprimer
        '
        Me.cmd_QSupprimer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_QSupprimer.Location = New System.Drawing.Point(226, 125)
        Me.cmd_QSupprimer.Name = "cmd_QSupprimer"
        Me.cmd_QSupprimer.Size = New System.Drawing.Size(82, 24)
        Me.cmd_QSupprimer.TabIndex = 38
        Me.cmd_QSupprimer.Text = "cmd_QSupprimer"
        Me.cmd_QSupprimer.UseVisualStyleBackColor = True
        '
        'cmd_QAjouter
        '
        Me.cmd_QAjouter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_QAjouter.Location = New System.Drawing.Point(314, 125)
        Me.cmd_QAjouter.Name = "cmd_QAjouter"
        Me.cmd_QAjouter.Size = New System.Drawing.Size(82, 24)
        Me.cmd_QAjouter.TabIndex = 37
        Me.cmd_QAjouter.Text = "cmd_QAjouter"
        Me.cmd_QAjouter.UseVisualStyleBackColor = True
        '
        'txt_qQ2
        '
        Me.txt_qQ2.BackColor = System.Drawing.SystemColors.Window
        Me.txt_qQ2.Location = New System.Drawing.Point(231, 17)
        Me.txt_qQ2.Name = "txt_qQ2"
        Me.txt_qQ2.ReadOnly = True
        Me.txt_qQ2.Size = New System.Drawing.Size(66, 20)
        Me.txt_qQ2.TabIndex = 36
        Me.txt_qQ2.TabStop = False
        Me.txt_qQ2.Text = "F (kN)"
        Me.txt_qQ2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_qX2
        '
        Me.txt_qX2.BackColor = System.Drawing.SystemColors.Window
        Me.txt_qX2.Location = New System.Drawing.Point(165, 17)
        Me.txt_qX2.Name = "txt_qX2"
        Me.txt_qX2.ReadOnly = True
        Me.txt_qX2.Size = New System.Drawing.Size(66, 20)
        Me.txt_qX2.TabIndex = 35
        Me.txt_qX2.TabStop = False
        Me.txt_qX2.Text = "x (m)"
        Me.txt_qX2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_qOrientation
        '
        Me.txt_qOrientation.BackColor = System.Drawing.SystemColors.Window
        Me.txt_qOrientation.Location = New System.Drawing.Point(297, 17)
        Me.txt_qOrientation.Name = "txt_qOrientation"
        Me.txt_qOrientation.ReadOnly = True
        Me.txt_qOrientation.Size = New System.Drawing.Size(94, 20)
        Me.txt_qOrientation.TabIndex = 34
        Me.txt_qOrientation.TabStop = False
        Me.txt_qOrientation.Text = "Orientation"
        Me.txt_qOrientation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_qQ1
        '
        Me.txt_qQ1.BackColor = System.Drawing.SystemColors.Window
        Me.txt_qQ1.Location = New System.Drawing.Point(99, 17)
        Me.txt_qQ1.Name = "txt_qQ1"
        Me.txt_qQ1.ReadOnly = True
        Me.txt_qQ1.Size = New System.Drawing.Size(66, 20)
        Me.txt_qQ1.TabIndex = 33
        Me.txt_qQ1.TabStop = False
        Me.txt_qQ1.Text = "F (kN)"
        Me.txt_qQ1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_qX1
        '
        Me.txt_qX1.BackColor = System.Drawing.SystemColors.Window
        Me.txt_qX1.Location = New System.Drawing.Point(33, 17)
        Me.txt_qX1.Name = "txt_qX1"
        Me.txt_qX1.ReadOnly = True
        Me.txt_qX1.Size = New System.Drawing.Size(66, 20)
        Me.txt_qX1.TabIndex = 32
        Me.txt_qX1.TabStop = False
        Me.txt_qX1.Text = "x (m)"
        Me.txt_qX1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_qIndice
        '
        Me.txt_qIndice.BackColor = System.Drawing.SystemColors.Window
        Me.txt_qIndice.Location = New System.Drawing.Point(6, 17)
        Me.txt_qIndice.Name = "txt_qIndice"
        Me.txt_qIndice.ReadOnly = True
        Me.txt_qIndice.Size = New System.Drawing.Size(27, 20)
        Me.txt_qIndice.TabIndex = 31
        Me.txt_qIndice.TabStop = False
        Me.txt_qIndice.Text = "i"
        Me.txt_qIndice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Err_MA
        '
        Me.Err_MA.ContainerControl = Me
        '
        'Err_MB
        '
        Me.Err_MB.ContainerControl = Me
        '
        'grp_FSurfacique
        '
        Me.grp_FSurfacique.Controls.Add(Me.etq_UnitResultante)
        Me.grp_FSurfacique.Controls.Add(Me.txt_Resultante)
        Me.grp_FSurfacique.Controls.Add(Me.etq_Resultante)
        Me.grp_FSurfacique.Controls.Add(Me.cmb_OrientationFS)
        Me.grp_FSurfacique.Controls.Add(Me.etq_OrientationFS)
        Me.grp_FSurfacique.Controls.Add(Me.etq_UnitLargeurFS)
        Me.grp_FSurfacique.Controls.Add(Me.txt_LargeurFS)
        Me.grp_FSurfacique.Controls.Add(Me.etq_LargeurFS)
        Me.grp_FSurfacique.Controls.Add(Me.etq_UnitFS)
        Me.grp_FSurfacique.Controls.Add(Me.txt_ChargeFS)
        Me.grp_FSurfacique.Controls.Add(Me.etq_ChargeSurfacique)
        Me.grp_FSurfacique.Location = New System.Drawing.Point(692, 184)
        Me.grp_FSurfacique.Name = "grp_FSurfacique"
        Me.grp_FSurfacique.Size = New System.Drawing.Size(253, 176)
        Me.grp_FSurfacique.TabIndex = 25
        Me.grp_FSurfacique.TabStop = False
        Me.grp_FSurfacique.Text = "grp_FSurfacique"
        '
        'etq_UnitResultante
        '
        Me.etq_UnitResultante.Location = New System.Drawing.Point(194, 128)
        Me.etq_UnitResultante.Name = "etq_UnitResultante"
        Me.etq_UnitResultante.Size = New System.Drawing.Size(53, 14)
        Me.etq_UnitResultante.TabIndex = 24
        Me.etq_UnitResultante.Text = "kN"
        Me.etq_UnitResultante.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Resultante
        '
        Me.txt_Resultante.Location = New System.Drawing.Point(121, 126)
        Me.txt_Resultante.Name = "txt_Resultante"
        Me.txt_Resultante.Size = New System.Drawing.Size(67, 20)
        Me.txt_Resultante.TabIndex = 23
        '
        'etq_Resultante
        '
        Me.etq_Resultante.Location = New System.Drawing.Point(6, 126)
        Me.etq_Resultante.Name = "etq_Resultante"
        Me.etq_Resultante.Size = New System.Drawing.Size(109, 19)
        Me.etq_Resultante.TabIndex = 22
        Me.etq_Resultante.Text = "etq_Resultante"
        Me.etq_Resultante.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_OrientationFS
        '
        Me.cmb_OrientationFS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_OrientationFS.FormattingEnabled = True
        Me.cmb_OrientationFS.Location = New System.Drawing.Point(121, 83)
        Me.cmb_OrientationFS.Name = "cmb_OrientationFS"
        Me.cmb_OrientationFS.Size = New System.Drawing.Size(117, 21)
        Me.cmb_OrientationFS.TabIndex = 21
        '
        'etq_OrientationFS
        '
        Me.etq_OrientationFS.Location = New System.Drawing.Point(9, 83)
        Me.etq_OrientationFS.Name = "etq_OrientationFS"
        Me.etq_OrientationFS.Size = New System.Drawing.Size(106, 17)
        Me.etq_OrientationFS.TabIndex = 17
        Me.etq_OrientationFS.Text = "etq_OrientationFS"
        Me.etq_OrientationFS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitLargeurFS
        '
        Me.etq_UnitLargeurFS.Location = New System.Drawing.Point(194, 23)
        Me.etq_UnitLargeurFS.Name = "etq_UnitLargeurFS"
        Me.etq_UnitLargeurFS.Size = New System.Drawing.Size(53, 14)
        Me.etq_UnitLargeurFS.TabIndex = 16
        Me.etq_UnitLargeurFS.Text = "kN"
        Me.etq_UnitLargeurFS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_LargeurFS
        '
        Me.txt_LargeurFS.Location = New System.Drawing.Point(121, 21)
        Me.txt_LargeurFS.Name = "txt_LargeurFS"
        Me.txt_LargeurFS.Size = New System.Drawing.Size(67, 20)
        Me.txt_LargeurFS.TabIndex = 15
        '
        'etq_LargeurFS
        '
        Me.etq_LargeurFS.Location = New System.Drawing.Point(6, 21)
        Me.etq_LargeurFS.Name = "etq_LargeurFS"
        Me.etq_LargeurFS.Size = New System.Drawing.Size(109, 19)
        Me.etq_LargeurFS.TabIndex = 14
        Me.etq_LargeurFS.Text = "etq_LargeurFS"
        Me.etq_LargeurFS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitFS
        '
        Me.etq_UnitFS.Location = New System.Drawing.Point(194, 59)
        Me.etq_UnitFS.Name = "etq_UnitFS"
        Me.etq_UnitFS.Size = New System.Drawing.Size(53, 18)
        Me.etq_UnitFS.TabIndex = 13
        Me.etq_UnitFS.Text = "kN/mm2"
        Me.etq_UnitFS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_ChargeFS
        '
        Me.txt_ChargeFS.Location = New System.Drawing.Point(121, 59)
        Me.txt_ChargeFS.Name = "txt_ChargeFS"
        Me.txt_ChargeFS.Size = New System.Drawing.Size(67, 20)
        Me.txt_ChargeFS.TabIndex = 12
        '
        'etq_ChargeSurfacique
        '
        Me.etq_ChargeSurfacique.Location = New System.Drawing.Point(9, 61)
        Me.etq_ChargeSurfacique.Name = "etq_ChargeSurfacique"
        Me.etq_ChargeSurfacique.Size = New System.Drawing.Size(106, 15)
        Me.etq_ChargeSurfacique.TabIndex = 11
        Me.etq_ChargeSurfacique.Text = "etq_ChargeSurfacique"
        Me.etq_ChargeSurfacique.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_NExtremites
        '
        Me.grp_NExtremites.Controls.Add(Me.img_Warning)
        Me.grp_NExtremites.Controls.Add(Me.etq_PositionNGauche)
        Me.grp_NExtremites.Controls.Add(Me.cmb_PositionNGauche)
        Me.grp_NExtremites.Controls.Add(Me.etq_UnitNGauche)
        Me.grp_NExtremites.Controls.Add(Me.txt_NGauche)
        Me.grp_NExtremites.Controls.Add(Me.etq_AppuiNGauche)
        Me.grp_NExtremites.Location = New System.Drawing.Point(692, 12)
        Me.grp_NExtremites.Name = "grp_NExtremites"
        Me.grp_NExtremites.Size = New System.Drawing.Size(253, 82)
        Me.grp_NExtremites.TabIndex = 26
        Me.grp_NExtremites.TabStop = False
        Me.grp_NExtremites.Text = "grp_NExtremites"
        '
        'img_Warning
        '
        Me.img_Warning.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_Warning.Image = CType(resources.GetObject("img_Warning.Image"), System.Drawing.Image)
        Me.img_Warning.Location = New System.Drawing.Point(222, 13)
        Me.img_Warning.Name = "img_Warning"
        Me.img_Warning.Size = New System.Drawing.Size(25, 26)
        Me.img_Warning.TabIndex = 22
        Me.img_Warning.TabStop = False
        '
        'etq_PositionNGauche
        '
        Me.etq_PositionNGauche.Location = New System.Drawing.Point(6, 47)
        Me.etq_PositionNGauche.Name = "etq_PositionNGauche"
        Me.etq_PositionNGauche.Size = New System.Drawing.Size(109, 15)
        Me.etq_PositionNGauche.TabIndex = 21
        Me.etq_PositionNGauche.Text = "position"
        Me.etq_PositionNGauche.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_PositionNGauche
        '
        Me.cmb_PositionNGauche.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_PositionNGauche.FormattingEnabled = True
        Me.cmb_PositionNGauche.Location = New System.Drawing.Point(121, 45)
        Me.cmb_PositionNGauche.Name = "cmb_PositionNGauche"
        Me.cmb_PositionNGauche.Size = New System.Drawing.Size(117, 21)
        Me.cmb_PositionNGauche.TabIndex = 20
        '
        'etq_UnitNGauche
        '
        Me.etq_UnitNGauche.Location = New System.Drawing.Point(194, 21)
        Me.etq_UnitNGauche.Name = "etq_UnitNGauche"
        Me.etq_UnitNGauche.Size = New System.Drawing.Size(37, 15)
        Me.etq_UnitNGauche.TabIndex = 16
        Me.etq_UnitNGauche.Text = "daN"
        Me.etq_UnitNGauche.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_NGauche
        '
        Me.txt_NGauche.Location = New System.Drawing.Point(121, 19)
        Me.txt_NGauche.Name = "txt_NGauche"
        Me.txt_NGauche.Size = New System.Drawing.Size(67, 20)
        Me.txt_NGauche.TabIndex = 15
        '
        'etq_AppuiNGauche
        '
        Me.etq_AppuiNGauche.Location = New System.Drawing.Point(6, 21)
        Me.etq_AppuiNGauche.Name = "etq_AppuiNGauche"
        Me.etq_AppuiNGauche.Size = New System.Drawing.Size(109, 15)
        Me.etq_AppuiNGauche.TabIndex = 14
        Me.etq_AppuiNGauche.Text = "Appui Gauche"
        Me.etq_AppuiNGauche.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Err_NA
        '
        Me.Err_NA.ContainerControl = Me
        '
        'Err_Surfacic
        '
        Me.Err_Surfacic.ContainerControl = Me
        '
        'grp_SelectionCharge
        '
        Me.grp_SelectionCharge.Controls.Add(Me.etq_Test)
        Me.grp_SelectionCharge.Controls.Add(Me.txt_QcTitre)
        Me.grp_SelectionCharge.Controls.Add(Me.txt_QCSymbole)
        Me.grp_SelectionCharge.Controls.Add(Me.opt_Qc)
        Me.grp_SelectionCharge.Controls.Add(Me.txt_Q2Titre)
        Me.grp_SelectionCharge.Controls.Add(Me.txt_Q2Symbole)
        Me.grp_SelectionCharge.Controls.Add(Me.opt_Q2)
        Me.grp_SelectionCharge.Controls.Add(Me.txt_Q1Titre)
        Me.grp_SelectionCharge.Controls.Add(Me.txt_Q1Symbole)
        Me.grp_SelectionCharge.Controls.Add(Me.opt_Q1)
        Me.grp_SelectionCharge.Controls.Add(Me.txt_GTitre)
        Me.grp_SelectionCharge.Controls.Add(Me.txt_GSymbole)
        Me.grp_SelectionCharge.Controls.Add(Me.opt_G)
        Me.grp_SelectionCharge.Location = New System.Drawing.Point(11, 12)
        Me.grp_SelectionCharge.Name = "grp_SelectionCharge"
        Me.grp_SelectionCharge.Size = New System.Drawing.Size(402, 187)
        Me.grp_SelectionCharge.TabIndex = 27
        Me.grp_SelectionCharge.TabStop = False
        Me.grp_SelectionCharge.Text = "grp_SelectionCharge"
        '
        'etq_Test
        '
        Me.etq_Test.AutoSize = True
        Me.etq_Test.Location = New System.Drawing.Point(201, 169)
        Me.etq_Test.Name = "etq_Test"
        Me.etq_Test.Size = New System.Drawing.Size(49, 13)
        Me.etq_Test.TabIndex = 27
        Me.etq_Test.Text = "etq_Test"
        Me.etq_Test.Visible = False
        '
        'txt_QcTitre
        '
        Me.txt_QcTitre.Location = New System.Drawing.Point(105, 140)
        Me.txt_QcTitre.Name = "txt_QcTitre"
        Me.txt_QcTitre.Size = New System.Drawing.Size(245, 20)
        Me.txt_QcTitre.TabIndex = 26
        '
        'txt_QCSymbole
        '
        Me.txt_QCSymbole.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_QCSymbole.Location = New System.Drawing.Point(56, 140)
        Me.txt_QCSymbole.Name = "txt_QCSymbole"
        Me.txt_QCSymbole.Size = New System.Drawing.Size(32, 20)
        Me.txt_QCSymbole.TabIndex = 25
        '
        'opt_Qc
        '
        Me.opt_Qc.AutoSize = True
        Me.opt_Qc.Location = New System.Drawing.Point(30, 143)
        Me.opt_Qc.Name = "opt_Qc"
        Me.opt_Qc.Size = New System.Drawing.Size(14, 13)
        Me.opt_Qc.TabIndex = 24
        Me.opt_Qc.TabStop = True
        Me.opt_Qc.UseVisualStyleBackColor = True
        '
        'txt_Q2Titre
        '
        Me.txt_Q2Titre.Location = New System.Drawing.Point(105, 95)
        Me.txt_Q2Titre.Name = "txt_Q2Titre"
        Me.txt_Q2Titre.Size = New System.Drawing.Size(245, 20)
        Me.txt_Q2Titre.TabIndex = 23
        '
        'txt_Q2Symbole
        '
        Me.txt_Q2Symbole.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Q2Symbole.Location = New System.Drawing.Point(56, 95)
        Me.txt_Q2Symbole.MaxLength = 2
        Me.txt_Q2Symbole.Name = "txt_Q2Symbole"
        Me.txt_Q2Symbole.Size = New System.Drawing.Size(32, 20)
        Me.txt_Q2Symbole.TabIndex = 22
        '
        'opt_Q2
        '
        Me.opt_Q2.AutoSize = True
        Me.opt_Q2.Location = New System.Drawing.Point(30, 98)
        Me.opt_Q2.Name = "opt_Q2"
        Me.opt_Q2.Size = New System.Drawing.Size(14, 13)
        Me.opt_Q2.TabIndex = 21
        Me.opt_Q2.TabStop = True
        Me.opt_Q2.UseVisualStyleBackColor = True
        '
        'txt_Q1Titre
        '
        Me.txt_Q1Titre.Location = New System.Drawing.Point(105, 62)
        Me.txt_Q1Titre.Name = "txt_Q1Titre"
        Me.txt_Q1Titre.Size = New System.Drawing.Size(245, 20)
        Me.txt_Q1Titre.TabIndex = 20
        '
        'txt_Q1Symbole
        '
        Me.txt_Q1Symbole.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Q1Symbole.Location = New System.Drawing.Point(56, 62)
        Me.txt_Q1Symbole.MaxLength = 2
        Me.txt_Q1Symbole.Name = "txt_Q1Symbole"
        Me.txt_Q1Symbole.Size = New System.Drawing.Size(32, 20)
        Me.txt_Q1Symbole.TabIndex = 19
        '
        'opt_Q1
        '
        Me.opt_Q1.AutoSize = True
        Me.opt_Q1.Location = New System.Drawing.Point(30, 65)
        Me.opt_Q1.Name = "opt_Q1"
        Me.opt_Q1.Size = New System.Drawing.Size(14, 13)
        Me.opt_Q1.TabIndex = 18
        Me.opt_Q1.TabStop = True
        Me.opt_Q1.UseVisualStyleBackColor = True
        '
        'txt_GTitre
        '
        Me.txt_GTitre.Location = New System.Drawing.Point(105, 30)
        Me.txt_GTitre.Name = "txt_GTitre"
        Me.txt_GTitre.Size = New System.Drawing.Size(245, 20)
        Me.txt_GTitre.TabIndex = 17
        '
        'txt_GSymbole
        '
        Me.txt_GSymbole.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_GSymbole.Location = New System.Drawing.Point(56, 30)
        Me.txt_GSymbole.Name = "txt_GSymbole"
        Me.txt_GSymbole.Size = New System.Drawing.Size(32, 20)
        Me.txt_GSymbole.TabIndex = 16
        '
        'opt_G
        '
        Me.opt_G.AutoSize = True
        Me.opt_G.Location = New System.Drawing.Point(30, 33)
        Me.opt_G.Name = "opt_G"
        Me.opt_G.Size = New System.Drawing.Size(14, 13)
        Me.opt_G.TabIndex = 0
        Me.opt_G.TabStop = True
        Me.opt_G.UseVisualStyleBackColor = True
        '
        'Err_Q1Symbol
        '
        Me.Err_Q1Symbol.ContainerControl = Me
        '
        'Err_Q2Symbol
        '
        Me.Err_Q2Symbol.ContainerControl = Me
        '
        'Err_Q1Titre
        '
        Me.Err_Q1Titre.ContainerControl = Me
        '
        'Err_Q2Titre
        '
        Me.Err_Q2Titre.ContainerControl = Me
        '
        'etq_Warning
        '
        Me.etq_Warning.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Warning.ForeColor = System.Drawing.Color.Red
        Me.etq_Warning.Location = New System.Drawing.Point(3, 8)
        Me.etq_Warning.Name = "etq_Warning"
        Me.etq_Warning.Size = New System.Drawing.Size(139, 22)
        Me.etq_Warning.TabIndex = 0
        Me.etq_Warning.Text = "etq_Warning"
        Me.etq_Warning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'pan_Warning
        '
        Me.pan_Warning.BackColor = System.Drawing.Color.Gold
        Me.pan_Warning.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_Warning.Controls.Add(Me.etq_WarningMain)
        Me.pan_Warning.Controls.Add(Me.etq_Warning)
        Me.pan_Warning.Location = New System.Drawing.Point(352, 5)
        Me.pan_Warning.Name = "pan_Warning"
        Me.pan_Warning.Size = New System.Drawing.Size(147, 163)
        Me.pan_Warning.TabIndex = 28
        '
        'Frm_Charges
        '
        Me.AcceptButton = Me.cmd_Valider
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Annuler
        Me.ClientSize = New System.Drawing.Size(957, 794)
        Me.Controls.Add(Me.pan_Warning)
        Me.Controls.Add(Me.grp_SelectionCharge)
        Me.Controls.Add(Me.grp_MExtremites)
        Me.Controls.Add(Me.grp_Reactions)
        Me.Controls.Add(Me.grp_NExtremites)
        Me.Controls.Add(Me.grp_FSurfacique)
        Me.Controls.Add(Me.grp_FLineique)
        Me.Controls.Add(Me.grp_FPonctuelles)
        Me.Controls.Add(Me.grp_Dessin)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "160")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Charges"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_Charges"
        Me.grp_Dessin.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.img_Dessin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_MExtremites.ResumeLayout(False)
        Me.grp_MExtremites.PerformLayout()
        Me.grp_Reactions.ResumeLayout(False)
        Me.grp_Reactions.PerformLayout()
        Me.grp_FPonctuelles.ResumeLayout(False)
        Me.grp_FPonctuelles.PerformLayout()
        CType(Me.img_WarningForces, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_FLineique.ResumeLayout(False)
        Me.grp_FLineique.PerformLayout()
        CType(Me.Err_MA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_MB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_FSurfacique.ResumeLayout(False)
        Me.grp_FSurfacique.PerformLayout()
        Me.grp_NExtremites.ResumeLayout(False)
        Me.grp_NExtremites.PerformLayout()
        CType(Me.img_Warning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_NA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_Surfacic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_SelectionCharge.ResumeLayout(False)
        Me.grp_SelectionCharge.PerformLayout()
        CType(Me.Err_Q1Symbol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_Q2Symbol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_Q1Titre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_Q2Titre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_Warning.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
