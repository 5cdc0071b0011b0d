<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Configuration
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
        Dim ComponentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Configuration))
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabGeneral = New System.Windows.Forms.TabPage
        Me.grp_DefaultM_NDC = New System.Windows.Forms.GroupBox
        Me.Btn_Logo = New System.Windows.Forms.Button
        Me.etq_DetailNDC = New System.Windows.Forms.Label
        Me.lst_DetailNDC = New System.Windows.Forms.ListBox
        Me.etq_LangueNDC = New System.Windows.Forms.Label
        Me.lst_LangueNDC = New System.Windows.Forms.ListBox
        Me.grp_MAJInternet = New System.Windows.Forms.GroupBox
        Me.cmd_CheckUpdates = New System.Windows.Forms.Button
        Me.chk_ControlFichier = New System.Windows.Forms.CheckBox
        Me.chk_ControlVersion = New System.Windows.Forms.CheckBox
        Me.grp_Identification = New System.Windows.Forms.GroupBox
        Me.etq_UserName = New System.Windows.Forms.Label
        Me.txt_UserName = New System.Windows.Forms.TextBox
        Me.etq_Firm = New System.Windows.Forms.Label
        Me.txt_Firm = New System.Windows.Forms.TextBox
        Me.grp_Langue = New System.Windows.Forms.GroupBox
        Me.lst_Langue = New System.Windows.Forms.ListBox
        Me.TabRepertoire = New System.Windows.Forms.TabPage
        Me.grp_WorkDir = New System.Windows.Forms.GroupBox
        Me.opt_Last = New System.Windows.Forms.RadioButton
        Me.opt_Default = New System.Windows.Forms.RadioButton
        Me.grp_Repertoires = New System.Windows.Forms.GroupBox
        Me.etq_Install = New System.Windows.Forms.Label
        Me.img_Install = New System.Windows.Forms.PictureBox
        Me.etq_Travail = New System.Windows.Forms.Label
        Me.img_Travail = New System.Windows.Forms.PictureBox
        Me.etq_Configuration = New System.Windows.Forms.Label
        Me.img_Configuration = New System.Windows.Forms.PictureBox
        Me.TabUnits = New System.Windows.Forms.TabPage
        Me.grp_Acier = New System.Windows.Forms.GroupBox
        Me.etq_UnitPoisson = New System.Windows.Forms.Label
        Me.txt_Poisson = New System.Windows.Forms.TextBox
        Me.etq_Poisson = New System.Windows.Forms.Label
        Me.etq_UnitShear = New System.Windows.Forms.Label
        Me.txt_ShearM = New System.Windows.Forms.TextBox
        Me.etq_ShearM = New System.Windows.Forms.Label
        Me.etq_UnitYoung = New System.Windows.Forms.Label
        Me.txt_Young = New System.Windows.Forms.TextBox
        Me.etq_RhoAcier = New System.Windows.Forms.Label
        Me.etq_Young = New System.Windows.Forms.Label
        Me.txt_RhoAcier = New System.Windows.Forms.TextBox
        Me.etq_UnitRhoAcier = New System.Windows.Forms.Label
        Me.grp_Constantes = New System.Windows.Forms.GroupBox
        Me.etq_UnitPesanteur = New System.Windows.Forms.Label
        Me.txt_Pesanteur = New System.Windows.Forms.TextBox
        Me.etq_Pesanteur = New System.Windows.Forms.Label
        Me.grp_Saisie = New System.Windows.Forms.GroupBox
        Me.etq_Forces = New System.Windows.Forms.Label
        Me.cmb_Forces = New System.Windows.Forms.ComboBox
        Me.etq_Dimension = New System.Windows.Forms.Label
        Me.cmb_Dimensions = New System.Windows.Forms.ComboBox
        Me.etq_Longueur = New System.Windows.Forms.Label
        Me.cmb_Longueur = New System.Windows.Forms.ComboBox
        Me.TabColors = New System.Windows.Forms.TabPage
        Me.grp_Couleurs = New System.Windows.Forms.GroupBox
        Me.cmd_RetablirCouleursDefaut = New System.Windows.Forms.Button
        Me.cmd_Couleur1 = New System.Windows.Forms.Button
        Me.etq_Couleur1 = New System.Windows.Forms.Label
        Me.TabDataB = New System.Windows.Forms.TabPage
        Me.grp_DataBases = New System.Windows.Forms.GroupBox
        Me.txt_Acier = New System.Windows.Forms.TextBox
        Me.etq_Acier = New System.Windows.Forms.Label
        Me.txt_Profiles = New System.Windows.Forms.TextBox
        Me.etq_Profiles = New System.Windows.Forms.Label
        Me.txt_Bac = New System.Windows.Forms.TextBox
        Me.etq_Bac = New System.Windows.Forms.Label
        Me.txt_Hilti = New System.Windows.Forms.TextBox
        Me.etq_Hilti = New System.Windows.Forms.Label
        Me.txt_Studs = New System.Windows.Forms.TextBox
        Me.etq_Studs = New System.Windows.Forms.Label
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.ColorDialog = New System.Windows.Forms.ColorDialog
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.ToolTip_etq_Travail = New System.Windows.Forms.ToolTip(Me.components)
        Me.img_Expert = New System.Windows.Forms.PictureBox
        Me.etq_Expert = New System.Windows.Forms.Label
        Me.TabControl.SuspendLayout()
        Me.TabGeneral.SuspendLayout()
        Me.grp_DefaultM_NDC.SuspendLayout()
        Me.grp_MAJInternet.SuspendLayout()
        Me.grp_Identification.SuspendLayout()
        Me.grp_Langue.SuspendLayout()
        Me.TabRepertoire.SuspendLayout()
        Me.grp_WorkDir.SuspendLayout()
        Me.grp_Repertoires.SuspendLayout()
        CType(Me.img_Install, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Travail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Configuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabUnits.SuspendLayout()
        Me.grp_Acier.SuspendLayout()
        Me.grp_Constantes.SuspendLayout()
        Me.grp_Saisie.SuspendLayout()
        Me.TabColors.SuspendLayout()
        Me.grp_Couleurs.SuspendLayout()
        Me.TabDataB.SuspendLayout()
        Me.grp_DataBases.SuspendLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl
        '
        Me.TabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl.Controls.Add(Me.TabGeneral)
        Me.TabControl.Controls.Add(Me.TabRepertoire)
        Me.TabControl.Controls.Add(Me.TabUnits)
        Me.TabControl.Controls.Add(Me.TabColors)
        Me.TabControl.Controls.Add(Me.TabDataB)
        Me.TabControl.Location = New System.Drawing.Point(12, 12)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(399, 379)
        Me.TabControl.TabIndex = 0
        '
        'TabGeneral
        '
        Me.TabGeneral.Controls.Add(Me.grp_DefaultM_NDC)
        Me.TabGeneral.Controls.Add(Me.grp_MAJInternet)
        Me.TabGeneral.Controls.Add(Me.grp_Identification)
        Me.TabGeneral.Controls.Add(Me.grp_Langue)
        Me.TabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGeneral.Size = New System.Drawing.Size(391, 353)
        Me.TabGeneral.TabIndex = 0
        Me.TabGeneral.Text = "TabGeneral"
        Me.TabGeneral.UseVisualStyleBackColor = True
        '
        'grp_DefaultM_NDC
        '
        Me.grp_DefaultM_NDC.Controls.Add(Me.Btn_Logo)
        Me.grp_DefaultM_NDC.Controls.Add(Me.etq_DetailNDC)
        Me.grp_DefaultM_NDC.Controls.Add(Me.lst_DetailNDC)
        Me.grp_DefaultM_NDC.Controls.Add(Me.etq_LangueNDC)
        Me.grp_DefaultM_NDC.Controls.Add(Me.lst_LangueNDC)
        Me.grp_DefaultM_NDC.Location = New System.Drawing.Point(6, 126)
        Me.grp_DefaultM_NDC.Name = "grp_DefaultM_NDC"
        Me.grp_DefaultM_NDC.Size = New System.Drawing.Size(376, 111)
        Me.grp_DefaultM_NDC.TabIndex = 3
        Me.grp_DefaultM_NDC.TabStop = False
        Me.grp_DefaultM_NDC.Text = "grp_DefaultM_NDC"
        '
        'Btn_Logo
        '
        Me.Btn_Logo.Location = New System.Drawing.Point(12, 79)
        Me.Btn_Logo.Name = "Btn_Logo"
        Me.Btn_Logo.Size = New System.Drawing.Size(217, 24)
        Me.Btn_Logo.TabIndex = 8
        Me.Btn_Logo.Text = "Btn_Logo"
        Me.Btn_Logo.UseVisualStyleBackColor = True
        '
        'etq_DetailNDC
        '
        Me.etq_DetailNDC.Location = New System.Drawing.Point(9, 13)
        Me.etq_DetailNDC.Name = "etq_DetailNDC"
        Me.etq_DetailNDC.Size = New System.Drawing.Size(116, 18)
        Me.etq_DetailNDC.TabIndex = 6
        Me.etq_DetailNDC.Text = "etq_DetailNDC"
        Me.etq_DetailNDC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lst_DetailNDC
        '
        Me.lst_DetailNDC.FormattingEnabled = True
        Me.lst_DetailNDC.HorizontalScrollbar = True
        Me.lst_DetailNDC.Location = New System.Drawing.Point(12, 34)
        Me.lst_DetailNDC.Name = "lst_DetailNDC"
        Me.lst_DetailNDC.Size = New System.Drawing.Size(217, 43)
        Me.lst_DetailNDC.TabIndex = 5
        '
        'etq_LangueNDC
        '
        Me.etq_LangueNDC.Location = New System.Drawing.Point(232, 13)
        Me.etq_LangueNDC.Name = "etq_LangueNDC"
        Me.etq_LangueNDC.Size = New System.Drawing.Size(116, 18)
        Me.etq_LangueNDC.TabIndex = 4
        Me.etq_LangueNDC.Text = "etq_LangueNDC"
        Me.etq_LangueNDC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lst_LangueNDC
        '
        Me.lst_LangueNDC.FormattingEnabled = True
        Me.lst_LangueNDC.HorizontalScrollbar = True
        Me.lst_LangueNDC.Location = New System.Drawing.Point(235, 34)
        Me.lst_LangueNDC.Name = "lst_LangueNDC"
        Me.lst_LangueNDC.Size = New System.Drawing.Size(128, 69)
        Me.lst_LangueNDC.TabIndex = 3
        '
        'grp_MAJInternet
        '
        Me.grp_MAJInternet.Controls.Add(Me.cmd_CheckUpdates)
        Me.grp_MAJInternet.Controls.Add(Me.chk_ControlFichier)
        Me.grp_MAJInternet.Controls.Add(Me.chk_ControlVersion)
        Me.grp_MAJInternet.Location = New System.Drawing.Point(6, 243)
        Me.grp_MAJInternet.Name = "grp_MAJInternet"
        Me.grp_MAJInternet.Size = New System.Drawing.Size(376, 104)
        Me.grp_MAJInternet.TabIndex = 2
        Me.grp_MAJInternet.TabStop = False
        Me.grp_MAJInternet.Text = "grp_MAJInternet"
        '
        'cmd_CheckUpdates
        '
        Me.cmd_CheckUpdates.Location = New System.Drawing.Point(12, 69)
        Me.cmd_CheckUpdates.Name = "cmd_CheckUpdates"
        Me.cmd_CheckUpdates.Size = New System.Drawing.Size(351, 24)
        Me.cmd_CheckUpdates.TabIndex = 2
        Me.cmd_CheckUpdates.Text = "cmd_CheckUpdates"
        Me.cmd_CheckUpdates.UseVisualStyleBackColor = True
        '
        'chk_ControlFichier
        '
        Me.chk_ControlFichier.Location = New System.Drawing.Point(12, 42)
        Me.chk_ControlFichier.Name = "chk_ControlFichier"
        Me.chk_ControlFichier.Size = New System.Drawing.Size(351, 24)
        Me.chk_ControlFichier.TabIndex = 1
        Me.chk_ControlFichier.Text = "chk_ControleFichier"
        Me.chk_ControlFichier.UseVisualStyleBackColor = True
        '
        'chk_ControlVersion
        '
        Me.chk_ControlVersion.Location = New System.Drawing.Point(12, 18)
        Me.chk_ControlVersion.Name = "chk_ControlVersion"
        Me.chk_ControlVersion.Size = New System.Drawing.Size(351, 24)
        Me.chk_ControlVersion.TabIndex = 0
        Me.chk_ControlVersion.Text = "chk_ControlVersion"
        Me.chk_ControlVersion.UseVisualStyleBackColor = True
        '
        'grp_Identification
        '
        Me.grp_Identification.Controls.Add(Me.etq_UserName)
        Me.grp_Identification.Controls.Add(Me.txt_UserName)
        Me.grp_Identification.Controls.Add(Me.etq_Firm)
        Me.grp_Identification.Controls.Add(Me.txt_Firm)
        Me.grp_Identification.Location = New System.Drawing.Point(6, 6)
        Me.grp_Identification.Name = "grp_Identification"
        Me.grp_Identification.Size = New System.Drawing.Size(230, 114)
        Me.grp_Identification.TabIndex = 1
        Me.grp_Identification.TabStop = False
        Me.grp_Identification.Text = "grp_Identification"
        '
        'etq_UserName
        '
        Me.etq_UserName.Location = New System.Drawing.Point(6, 62)
        Me.etq_UserName.Name = "etq_UserName"
        Me.etq_UserName.Size = New System.Drawing.Size(206, 20)
        Me.etq_UserName.TabIndex = 3
        Me.etq_UserName.Text = "etq_UserName"
        Me.etq_UserName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_UserName
        '
        Me.txt_UserName.Location = New System.Drawing.Point(6, 85)
        Me.txt_UserName.Name = "txt_UserName"
        Me.txt_UserName.Size = New System.Drawing.Size(206, 20)
        Me.txt_UserName.TabIndex = 2
        '
        'etq_Firm
        '
        Me.etq_Firm.Location = New System.Drawing.Point(6, 16)
        Me.etq_Firm.Name = "etq_Firm"
        Me.etq_Firm.Size = New System.Drawing.Size(206, 20)
        Me.etq_Firm.TabIndex = 1
        Me.etq_Firm.Text = "etq_Firm"
        Me.etq_Firm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Firm
        '
        Me.txt_Firm.Location = New System.Drawing.Point(6, 40)
        Me.txt_Firm.Name = "txt_Firm"
        Me.txt_Firm.Size = New System.Drawing.Size(206, 20)
        Me.txt_Firm.TabIndex = 0
        '
        'grp_Langue
        '
        Me.grp_Langue.Controls.Add(Me.lst_Langue)
        Me.grp_Langue.Location = New System.Drawing.Point(242, 6)
        Me.grp_Langue.Name = "grp_Langue"
        Me.grp_Langue.Size = New System.Drawing.Size(140, 114)
        Me.grp_Langue.TabIndex = 0
        Me.grp_Langue.TabStop = False
        Me.grp_Langue.Text = "grp_Langue"
        '
        'lst_Langue
        '
        Me.lst_Langue.FormattingEnabled = True
        Me.lst_Langue.HorizontalScrollbar = True
        Me.lst_Langue.Location = New System.Drawing.Point(6, 19)
        Me.lst_Langue.Name = "lst_Langue"
        Me.lst_Langue.Size = New System.Drawing.Size(128, 82)
        Me.lst_Langue.TabIndex = 0
        '
        'TabRepertoire
        '
        Me.TabRepertoire.Controls.Add(Me.grp_WorkDir)
        Me.TabRepertoire.Controls.Add(Me.grp_Repertoires)
        Me.TabRepertoire.Location = New System.Drawing.Point(4, 22)
        Me.TabRepertoire.Name = "TabRepertoire"
        Me.TabRepertoire.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRepertoire.Size = New System.Drawing.Size(391, 353)
        Me.TabRepertoire.TabIndex = 1
        Me.TabRepertoire.Text = "TabRepertoire"
        Me.TabRepertoire.UseVisualStyleBackColor = True
        '
        'grp_WorkDir
        '
        Me.grp_WorkDir.Controls.Add(Me.opt_Last)
        Me.grp_WorkDir.Controls.Add(Me.opt_Default)
        Me.grp_WorkDir.Location = New System.Drawing.Point(6, 207)
        Me.grp_WorkDir.Name = "grp_WorkDir"
        Me.grp_WorkDir.Size = New System.Drawing.Size(379, 115)
        Me.grp_WorkDir.TabIndex = 1
        Me.grp_WorkDir.TabStop = False
        Me.grp_WorkDir.Text = "grp_WorkDir"
        '
        'opt_Last
        '
        Me.opt_Last.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_Last.Location = New System.Drawing.Point(24, 68)
        Me.opt_Last.Name = "opt_Last"
        Me.opt_Last.Size = New System.Drawing.Size(333, 22)
        Me.opt_Last.TabIndex = 1
        Me.opt_Last.TabStop = True
        Me.opt_Last.Text = "opt_Last"
        Me.opt_Last.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_Last.UseVisualStyleBackColor = True
        '
        'opt_Default
        '
        Me.opt_Default.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_Default.Location = New System.Drawing.Point(24, 32)
        Me.opt_Default.Name = "opt_Default"
        Me.opt_Default.Size = New System.Drawing.Size(333, 20)
        Me.opt_Default.TabIndex = 0
        Me.opt_Default.TabStop = True
        Me.opt_Default.Text = "opt_Default"
        Me.opt_Default.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_Default.UseVisualStyleBackColor = True
        '
        'grp_Repertoires
        '
        Me.grp_Repertoires.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Repertoires.Controls.Add(Me.etq_Install)
        Me.grp_Repertoires.Controls.Add(Me.img_Install)
        Me.grp_Repertoires.Controls.Add(Me.etq_Travail)
        Me.grp_Repertoires.Controls.Add(Me.img_Travail)
        Me.grp_Repertoires.Controls.Add(Me.etq_Configuration)
        Me.grp_Repertoires.Controls.Add(Me.img_Configuration)
        Me.grp_Repertoires.Location = New System.Drawing.Point(6, 6)
        Me.grp_Repertoires.Name = "grp_Repertoires"
        Me.grp_Repertoires.Size = New System.Drawing.Size(379, 195)
        Me.grp_Repertoires.TabIndex = 0
        Me.grp_Repertoires.TabStop = False
        Me.grp_Repertoires.Text = "grp_RepTravail"
        '
        'etq_Install
        '
        Me.etq_Install.AutoSize = True
        Me.etq_Install.Location = New System.Drawing.Point(6, 18)
        Me.etq_Install.Name = "etq_Install"
        Me.etq_Install.Size = New System.Drawing.Size(55, 13)
        Me.etq_Install.TabIndex = 9
        Me.etq_Install.Text = "etq_Install"
        Me.etq_Install.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'img_Install
        '
        Me.img_Install.Location = New System.Drawing.Point(24, 38)
        Me.img_Install.Name = "img_Install"
        Me.img_Install.Size = New System.Drawing.Size(349, 21)
        Me.img_Install.TabIndex = 8
        Me.img_Install.TabStop = False
        '
        'etq_Travail
        '
        Me.etq_Travail.AutoSize = True
        Me.etq_Travail.Location = New System.Drawing.Point(6, 134)
        Me.etq_Travail.Name = "etq_Travail"
        Me.etq_Travail.Size = New System.Drawing.Size(60, 13)
        Me.etq_Travail.TabIndex = 7
        Me.etq_Travail.Text = "etq_Travail"
        Me.etq_Travail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'img_Travail
        '
        Me.img_Travail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.img_Travail.Location = New System.Drawing.Point(24, 154)
        Me.img_Travail.Name = "img_Travail"
        Me.img_Travail.Size = New System.Drawing.Size(349, 21)
        Me.img_Travail.TabIndex = 6
        Me.img_Travail.TabStop = False
        '
        'etq_Configuration
        '
        Me.etq_Configuration.AutoSize = True
        Me.etq_Configuration.Location = New System.Drawing.Point(6, 76)
        Me.etq_Configuration.Name = "etq_Configuration"
        Me.etq_Configuration.Size = New System.Drawing.Size(90, 13)
        Me.etq_Configuration.TabIndex = 5
        Me.etq_Configuration.Text = "etq_Configuration"
        Me.etq_Configuration.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'img_Configuration
        '
        Me.img_Configuration.Location = New System.Drawing.Point(24, 96)
        Me.img_Configuration.Name = "img_Configuration"
        Me.img_Configuration.Size = New System.Drawing.Size(349, 21)
        Me.img_Configuration.TabIndex = 1
        Me.img_Configuration.TabStop = False
        '
        'TabUnits
        '
        Me.TabUnits.Controls.Add(Me.grp_Acier)
        Me.TabUnits.Controls.Add(Me.grp_Constantes)
        Me.TabUnits.Controls.Add(Me.grp_Saisie)
        Me.TabUnits.Location = New System.Drawing.Point(4, 22)
        Me.TabUnits.Name = "TabUnits"
        Me.TabUnits.Padding = New System.Windows.Forms.Padding(3)
        Me.TabUnits.Size = New System.Drawing.Size(391, 353)
        Me.TabUnits.TabIndex = 2
        Me.TabUnits.Text = "TabUnits"
        Me.TabUnits.UseVisualStyleBackColor = True
        '
        'grp_Acier
        '
        Me.grp_Acier.Controls.Add(Me.etq_UnitPoisson)
        Me.grp_Acier.Controls.Add(Me.txt_Poisson)
        Me.grp_Acier.Controls.Add(Me.etq_Poisson)
        Me.grp_Acier.Controls.Add(Me.etq_UnitShear)
        Me.grp_Acier.Controls.Add(Me.txt_ShearM)
        Me.grp_Acier.Controls.Add(Me.etq_ShearM)
        Me.grp_Acier.Controls.Add(Me.etq_UnitYoung)
        Me.grp_Acier.Controls.Add(Me.txt_Young)
        Me.grp_Acier.Controls.Add(Me.etq_RhoAcier)
        Me.grp_Acier.Controls.Add(Me.etq_Young)
        Me.grp_Acier.Controls.Add(Me.txt_RhoAcier)
        Me.grp_Acier.Controls.Add(Me.etq_UnitRhoAcier)
        Me.grp_Acier.Location = New System.Drawing.Point(6, 194)
        Me.grp_Acier.Name = "grp_Acier"
        Me.grp_Acier.Size = New System.Drawing.Size(379, 136)
        Me.grp_Acier.TabIndex = 3
        Me.grp_Acier.TabStop = False
        Me.grp_Acier.Text = "grp_Acier"
        '
        'etq_UnitPoisson
        '
        Me.etq_UnitPoisson.Location = New System.Drawing.Point(278, 100)
        Me.etq_UnitPoisson.Name = "etq_UnitPoisson"
        Me.etq_UnitPoisson.Size = New System.Drawing.Size(44, 19)
        Me.etq_UnitPoisson.TabIndex = 14
        Me.etq_UnitPoisson.Text = "Label1"
        Me.etq_UnitPoisson.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Poisson
        '
        Me.txt_Poisson.Location = New System.Drawing.Point(210, 100)
        Me.txt_Poisson.Name = "txt_Poisson"
        Me.txt_Poisson.Size = New System.Drawing.Size(62, 20)
        Me.txt_Poisson.TabIndex = 13
        '
        'etq_Poisson
        '
        Me.etq_Poisson.Location = New System.Drawing.Point(6, 100)
        Me.etq_Poisson.Name = "etq_Poisson"
        Me.etq_Poisson.Size = New System.Drawing.Size(198, 19)
        Me.etq_Poisson.TabIndex = 12
        Me.etq_Poisson.Text = "etq_Poisson"
        Me.etq_Poisson.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitShear
        '
        Me.etq_UnitShear.Location = New System.Drawing.Point(278, 74)
        Me.etq_UnitShear.Name = "etq_UnitShear"
        Me.etq_UnitShear.Size = New System.Drawing.Size(44, 19)
        Me.etq_UnitShear.TabIndex = 11
        Me.etq_UnitShear.Text = "Label1"
        Me.etq_UnitShear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_ShearM
        '
        Me.txt_ShearM.Location = New System.Drawing.Point(210, 74)
        Me.txt_ShearM.Name = "txt_ShearM"
        Me.txt_ShearM.Size = New System.Drawing.Size(62, 20)
        Me.txt_ShearM.TabIndex = 10
        '
        'etq_ShearM
        '
        Me.etq_ShearM.Location = New System.Drawing.Point(6, 74)
        Me.etq_ShearM.Name = "etq_ShearM"
        Me.etq_ShearM.Size = New System.Drawing.Size(198, 19)
        Me.etq_ShearM.TabIndex = 9
        Me.etq_ShearM.Text = "etq_ShearM"
        Me.etq_ShearM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitYoung
        '
        Me.etq_UnitYoung.Location = New System.Drawing.Point(278, 48)
        Me.etq_UnitYoung.Name = "etq_UnitYoung"
        Me.etq_UnitYoung.Size = New System.Drawing.Size(44, 19)
        Me.etq_UnitYoung.TabIndex = 8
        Me.etq_UnitYoung.Text = "Label1"
        Me.etq_UnitYoung.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Young
        '
        Me.txt_Young.Location = New System.Drawing.Point(210, 48)
        Me.txt_Young.Name = "txt_Young"
        Me.txt_Young.Size = New System.Drawing.Size(62, 20)
        Me.txt_Young.TabIndex = 7
        '
        'etq_RhoAcier
        '
        Me.etq_RhoAcier.Location = New System.Drawing.Point(6, 22)
        Me.etq_RhoAcier.Name = "etq_RhoAcier"
        Me.etq_RhoAcier.Size = New System.Drawing.Size(198, 19)
        Me.etq_RhoAcier.TabIndex = 3
        Me.etq_RhoAcier.Text = "etq_RhoAcier"
        Me.etq_RhoAcier.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_Young
        '
        Me.etq_Young.Location = New System.Drawing.Point(6, 48)
        Me.etq_Young.Name = "etq_Young"
        Me.etq_Young.Size = New System.Drawing.Size(198, 19)
        Me.etq_Young.TabIndex = 6
        Me.etq_Young.Text = "etq_Young"
        Me.etq_Young.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_RhoAcier
        '
        Me.txt_RhoAcier.Location = New System.Drawing.Point(210, 22)
        Me.txt_RhoAcier.Name = "txt_RhoAcier"
        Me.txt_RhoAcier.Size = New System.Drawing.Size(62, 20)
        Me.txt_RhoAcier.TabIndex = 4
        '
        'etq_UnitRhoAcier
        '
        Me.etq_UnitRhoAcier.Location = New System.Drawing.Point(278, 22)
        Me.etq_UnitRhoAcier.Name = "etq_UnitRhoAcier"
        Me.etq_UnitRhoAcier.Size = New System.Drawing.Size(44, 19)
        Me.etq_UnitRhoAcier.TabIndex = 5
        Me.etq_UnitRhoAcier.Text = "Label1"
        Me.etq_UnitRhoAcier.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Constantes
        '
        Me.grp_Constantes.Controls.Add(Me.etq_UnitPesanteur)
        Me.grp_Constantes.Controls.Add(Me.txt_Pesanteur)
        Me.grp_Constantes.Controls.Add(Me.etq_Pesanteur)
        Me.grp_Constantes.Location = New System.Drawing.Point(6, 121)
        Me.grp_Constantes.Name = "grp_Constantes"
        Me.grp_Constantes.Size = New System.Drawing.Size(379, 67)
        Me.grp_Constantes.TabIndex = 2
        Me.grp_Constantes.TabStop = False
        Me.grp_Constantes.Text = "grp_Constantes"
        '
        'etq_UnitPesanteur
        '
        Me.etq_UnitPesanteur.Location = New System.Drawing.Point(278, 23)
        Me.etq_UnitPesanteur.Name = "etq_UnitPesanteur"
        Me.etq_UnitPesanteur.Size = New System.Drawing.Size(44, 19)
        Me.etq_UnitPesanteur.TabIndex = 2
        Me.etq_UnitPesanteur.Text = "Label1"
        Me.etq_UnitPesanteur.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Pesanteur
        '
        Me.txt_Pesanteur.Location = New System.Drawing.Point(210, 23)
        Me.txt_Pesanteur.Name = "txt_Pesanteur"
        Me.txt_Pesanteur.Size = New System.Drawing.Size(62, 20)
        Me.txt_Pesanteur.TabIndex = 1
        '
        'etq_Pesanteur
        '
        Me.etq_Pesanteur.Location = New System.Drawing.Point(6, 23)
        Me.etq_Pesanteur.Name = "etq_Pesanteur"
        Me.etq_Pesanteur.Size = New System.Drawing.Size(198, 19)
        Me.etq_Pesanteur.TabIndex = 0
        Me.etq_Pesanteur.Text = "etq_Pesanteur"
        Me.etq_Pesanteur.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_Saisie
        '
        Me.grp_Saisie.Controls.Add(Me.etq_Forces)
        Me.grp_Saisie.Controls.Add(Me.cmb_Forces)
        Me.grp_Saisie.Controls.Add(Me.etq_Dimension)
        Me.grp_Saisie.Controls.Add(Me.cmb_Dimensions)
        Me.grp_Saisie.Controls.Add(Me.etq_Longueur)
        Me.grp_Saisie.Controls.Add(Me.cmb_Longueur)
        Me.grp_Saisie.Location = New System.Drawing.Point(6, 6)
        Me.grp_Saisie.Name = "grp_Saisie"
        Me.grp_Saisie.Size = New System.Drawing.Size(379, 109)
        Me.grp_Saisie.TabIndex = 0
        Me.grp_Saisie.TabStop = False
        Me.grp_Saisie.Text = "GroupBox1"
        '
        'etq_Forces
        '
        Me.etq_Forces.Location = New System.Drawing.Point(12, 76)
        Me.etq_Forces.Name = "etq_Forces"
        Me.etq_Forces.Size = New System.Drawing.Size(94, 18)
        Me.etq_Forces.TabIndex = 6
        Me.etq_Forces.Text = "etq_Forces"
        Me.etq_Forces.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_Forces
        '
        Me.cmb_Forces.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Forces.FormattingEnabled = True
        Me.cmb_Forces.Location = New System.Drawing.Point(112, 73)
        Me.cmb_Forces.Name = "cmb_Forces"
        Me.cmb_Forces.Size = New System.Drawing.Size(57, 21)
        Me.cmb_Forces.TabIndex = 5
        '
        'etq_Dimension
        '
        Me.etq_Dimension.Location = New System.Drawing.Point(12, 49)
        Me.etq_Dimension.Name = "etq_Dimension"
        Me.etq_Dimension.Size = New System.Drawing.Size(94, 18)
        Me.etq_Dimension.TabIndex = 4
        Me.etq_Dimension.Text = "etq_Dimension"
        Me.etq_Dimension.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_Dimensions
        '
        Me.cmb_Dimensions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Dimensions.FormattingEnabled = True
        Me.cmb_Dimensions.Location = New System.Drawing.Point(112, 46)
        Me.cmb_Dimensions.Name = "cmb_Dimensions"
        Me.cmb_Dimensions.Size = New System.Drawing.Size(57, 21)
        Me.cmb_Dimensions.TabIndex = 3
        '
        'etq_Longueur
        '
        Me.etq_Longueur.Location = New System.Drawing.Point(12, 22)
        Me.etq_Longueur.Name = "etq_Longueur"
        Me.etq_Longueur.Size = New System.Drawing.Size(94, 18)
        Me.etq_Longueur.TabIndex = 2
        Me.etq_Longueur.Text = "etq_Longueur"
        Me.etq_Longueur.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_Longueur
        '
        Me.cmb_Longueur.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Longueur.FormattingEnabled = True
        Me.cmb_Longueur.Location = New System.Drawing.Point(112, 19)
        Me.cmb_Longueur.Name = "cmb_Longueur"
        Me.cmb_Longueur.Size = New System.Drawing.Size(57, 21)
        Me.cmb_Longueur.TabIndex = 1
        '
        'TabColors
        '
        Me.TabColors.Controls.Add(Me.grp_Couleurs)
        Me.TabColors.Location = New System.Drawing.Point(4, 22)
        Me.TabColors.Name = "TabColors"
        Me.TabColors.Size = New System.Drawing.Size(391, 353)
        Me.TabColors.TabIndex = 3
        Me.TabColors.Text = "TabColors"
        Me.TabColors.UseVisualStyleBackColor = True
        '
        'grp_Couleurs
        '
        Me.grp_Couleurs.Controls.Add(Me.cmd_RetablirCouleursDefaut)
        Me.grp_Couleurs.Controls.Add(Me.cmd_Couleur1)
        Me.grp_Couleurs.Controls.Add(Me.etq_Couleur1)
        Me.grp_Couleurs.Location = New System.Drawing.Point(3, 3)
        Me.grp_Couleurs.Name = "grp_Couleurs"
        Me.grp_Couleurs.Size = New System.Drawing.Size(385, 266)
        Me.grp_Couleurs.TabIndex = 0
        Me.grp_Couleurs.TabStop = False
        Me.grp_Couleurs.Text = "grp_Couleurs"
        '
        'cmd_RetablirCouleursDefaut
        '
        Me.cmd_RetablirCouleursDefaut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_RetablirCouleursDefaut.Location = New System.Drawing.Point(6, 236)
        Me.cmd_RetablirCouleursDefaut.Name = "cmd_RetablirCouleursDefaut"
        Me.cmd_RetablirCouleursDefaut.Size = New System.Drawing.Size(373, 24)
        Me.cmd_RetablirCouleursDefaut.TabIndex = 2
        Me.cmd_RetablirCouleursDefaut.Text = "cmd_RetablirCouleursDefaut"
        Me.cmd_RetablirCouleursDefaut.UseVisualStyleBackColor = True
        '
        'cmd_Couleur1
        '
        Me.cmd_Couleur1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Couleur1.BackColor = System.Drawing.Color.Red
        Me.cmd_Couleur1.Location = New System.Drawing.Point(313, 16)
        Me.cmd_Couleur1.Name = "cmd_Couleur1"
        Me.cmd_Couleur1.Size = New System.Drawing.Size(56, 15)
        Me.cmd_Couleur1.TabIndex = 1
        Me.cmd_Couleur1.UseVisualStyleBackColor = False
        '
        'etq_Couleur1
        '
        Me.etq_Couleur1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Couleur1.Location = New System.Drawing.Point(80, 16)
        Me.etq_Couleur1.Name = "etq_Couleur1"
        Me.etq_Couleur1.Size = New System.Drawing.Size(222, 15)
        Me.etq_Couleur1.TabIndex = 0
        Me.etq_Couleur1.Text = "etq_Couleur1"
        Me.etq_Couleur1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabDataB
        '
        Me.TabDataB.Controls.Add(Me.grp_DataBases)
        Me.TabDataB.Location = New System.Drawing.Point(4, 22)
        Me.TabDataB.Name = "TabDataB"
        Me.TabDataB.Size = New System.Drawing.Size(391, 353)
        Me.TabDataB.TabIndex = 4
        Me.TabDataB.Text = "TabDataB"
        Me.TabDataB.UseVisualStyleBackColor = True
        '
        'grp_DataBases
        '
        Me.grp_DataBases.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_DataBases.Controls.Add(Me.txt_Acier)
        Me.grp_DataBases.Controls.Add(Me.etq_Acier)
        Me.grp_DataBases.Controls.Add(Me.txt_Profiles)
        Me.grp_DataBases.Controls.Add(Me.etq_Profiles)
        Me.grp_DataBases.Controls.Add(Me.txt_Bac)
        Me.grp_DataBases.Controls.Add(Me.etq_Bac)
        Me.grp_DataBases.Controls.Add(Me.txt_Hilti)
        Me.grp_DataBases.Controls.Add(Me.etq_Hilti)
        Me.grp_DataBases.Controls.Add(Me.txt_Studs)
        Me.grp_DataBases.Controls.Add(Me.etq_Studs)
        Me.grp_DataBases.Location = New System.Drawing.Point(6, 6)
        Me.grp_DataBases.Name = "grp_DataBases"
        Me.grp_DataBases.Size = New System.Drawing.Size(379, 158)
        Me.grp_DataBases.TabIndex = 2
        Me.grp_DataBases.TabStop = False
        Me.grp_DataBases.Text = "grp_DataBases"
        '
        'txt_Acier
        '
        Me.txt_Acier.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Acier.Location = New System.Drawing.Point(202, 125)
        Me.txt_Acier.Name = "txt_Acier"
        Me.txt_Acier.Size = New System.Drawing.Size(164, 20)
        Me.txt_Acier.TabIndex = 9
        '
        'etq_Acier
        '
        Me.etq_Acier.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Acier.Location = New System.Drawing.Point(9, 125)
        Me.etq_Acier.Name = "etq_Acier"
        Me.etq_Acier.Size = New System.Drawing.Size(187, 18)
        Me.etq_Acier.TabIndex = 8
        Me.etq_Acier.Text = "etq_Acier"
        Me.etq_Acier.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Profiles
        '
        Me.txt_Profiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Profiles.Location = New System.Drawing.Point(202, 99)
        Me.txt_Profiles.Name = "txt_Profiles"
        Me.txt_Profiles.Size = New System.Drawing.Size(164, 20)
        Me.txt_Profiles.TabIndex = 7
        '
        'etq_Profiles
        '
        Me.etq_Profiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Profiles.Location = New System.Drawing.Point(9, 99)
        Me.etq_Profiles.Name = "etq_Profiles"
        Me.etq_Profiles.Size = New System.Drawing.Size(187, 18)
        Me.etq_Profiles.TabIndex = 6
        Me.etq_Profiles.Text = "etq_Profiles"
        Me.etq_Profiles.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Bac
        '
        Me.txt_Bac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Bac.Location = New System.Drawing.Point(202, 73)
        Me.txt_Bac.Name = "txt_Bac"
        Me.txt_Bac.Size = New System.Drawing.Size(164, 20)
        Me.txt_Bac.TabIndex = 5
        '
        'etq_Bac
        '
        Me.etq_Bac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Bac.Location = New System.Drawing.Point(84, 74)
        Me.etq_Bac.Name = "etq_Bac"
        Me.etq_Bac.Size = New System.Drawing.Size(112, 17)
        Me.etq_Bac.TabIndex = 4
        Me.etq_Bac.Text = "etq_Bac"
        Me.etq_Bac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Hilti
        '
        Me.txt_Hilti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Hilti.Location = New System.Drawing.Point(202, 47)
        Me.txt_Hilti.Name = "txt_Hilti"
        Me.txt_Hilti.Size = New System.Drawing.Size(164, 20)
        Me.txt_Hilti.TabIndex = 3
        '
        'etq_Hilti
        '
        Me.etq_Hilti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Hilti.Location = New System.Drawing.Point(84, 48)
        Me.etq_Hilti.Name = "etq_Hilti"
        Me.etq_Hilti.Size = New System.Drawing.Size(112, 17)
        Me.etq_Hilti.TabIndex = 2
        Me.etq_Hilti.Text = "etq_Hilti"
        Me.etq_Hilti.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Studs
        '
        Me.txt_Studs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Studs.Location = New System.Drawing.Point(202, 21)
        Me.txt_Studs.Name = "txt_Studs"
        Me.txt_Studs.Size = New System.Drawing.Size(164, 20)
        Me.txt_Studs.TabIndex = 1
        '
        'etq_Studs
        '
        Me.etq_Studs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Studs.Location = New System.Drawing.Point(84, 22)
        Me.etq_Studs.Name = "etq_Studs"
        Me.etq_Studs.Size = New System.Drawing.Size(112, 17)
        Me.etq_Studs.TabIndex = 0
        Me.etq_Studs.Text = "etq_Studs"
        Me.etq_Studs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(241, 397)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 1
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(329, 397)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 2
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'ColorDialog
        '
        Me.ColorDialog.AnyColor = True
        Me.ColorDialog.FullOpen = True
        '
        'ToolTip_etq_Travail
        '
        '
        'img_Expert
        '
        Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_Expert.Image = CType(ComponentResourceManager.GetObject("img_Expert.Image"), System.Drawing.Image)
        Me.img_Expert.Location = New System.Drawing.Point(12, 397)
        Me.img_Expert.Name = "img_Expert"
        Me.img_Expert.Size = New System.Drawing.Size(25, 26)
        Me.img_Expert.TabIndex = 31
        Me.img_Expert.TabStop = False
        '
        'etq_Expert
        '
        Me.etq_Expert.AutoSize = True
        Me.etq_Expert.Location = New System.Drawing.Point(43, 403)
        Me.etq_Expert.Name = "etq_Expert"
        Me.etq_Expert.Size = New System.Drawing.Size(58, 13)
        Me.etq_Expert.TabIndex = 32
        Me.etq_Expert.Text = "etq_Expert"
        '
        'Frm_Configuration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(423, 430)
        Me.Controls.Add(Me.etq_Expert)
        Me.Controls.Add(Me.img_Expert)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.Controls.Add(Me.TabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpKeyword(Me, "320")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me, "")
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Configuration"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_Configuration"
        Me.TabControl.ResumeLayout(False)
        Me.TabGeneral.ResumeLayout(False)
        Me.grp_DefaultM_NDC.ResumeLayout(False)
        Me.grp_MAJInternet.ResumeLayout(False)
        Me.grp_Identification.ResumeLayout(False)
        Me.grp_Identification.PerformLayout()
        Me.grp_Langue.ResumeLayout(False)
        Me.TabRepertoire.ResumeLayout(False)
        Me.grp_WorkDir.ResumeLayout(False)
        Me.grp_Repertoires.ResumeLayout(False)
        Me.grp_Repertoires.PerformLayout()
        CType(Me.img_Install, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Travail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Configuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabUnits.ResumeLayout(False)
        Me.grp_Acier.ResumeLayout(False)
        Me.grp_Acier.PerformLayout()
        Me.grp_Constantes.ResumeLayout(False)
        Me.grp_Constantes.PerformLayout()
        Me.grp_Saisie.ResumeLayout(False)
        Me.TabColors.ResumeLayout(False)
        Me.grp_Couleurs.ResumeLayout(False)
        Me.TabDataB.ResumeLayout(False)
        Me.grp_DataBases.ResumeLayout(False)
        Me.grp_DataBases.PerformLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents TabRepertoire As System.Windows.Forms.TabPage
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents grp_Langue As System.Windows.Forms.GroupBox
    Friend WithEvents lst_Langue As System.Windows.Forms.ListBox
    Friend WithEvents grp_Identification As System.Windows.Forms.GroupBox
    Friend WithEvents etq_Firm As System.Windows.Forms.Label
    Friend WithEvents txt_Firm As System.Windows.Forms.TextBox
    Friend WithEvents etq_UserName As System.Windows.Forms.Label
    Friend WithEvents txt_UserName As System.Windows.Forms.TextBox
    Friend WithEvents grp_MAJInternet As System.Windows.Forms.GroupBox
    Friend WithEvents chk_ControlVersion As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ControlFichier As System.Windows.Forms.CheckBox
    Friend WithEvents TabUnits As System.Windows.Forms.TabPage
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents grp_Saisie As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_Longueur As System.Windows.Forms.ComboBox
    Friend WithEvents etq_Longueur As System.Windows.Forms.Label
    Friend WithEvents etq_Dimension As System.Windows.Forms.Label
    Friend WithEvents cmb_Dimensions As System.Windows.Forms.ComboBox
    Friend WithEvents etq_Forces As System.Windows.Forms.Label
    Friend WithEvents cmb_Forces As System.Windows.Forms.ComboBox
    Friend WithEvents grp_Repertoires As System.Windows.Forms.GroupBox
    Friend WithEvents TabColors As System.Windows.Forms.TabPage
    Friend WithEvents grp_Couleurs As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_Couleur1 As System.Windows.Forms.Button
    Friend WithEvents etq_Couleur1 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents TabDataB As System.Windows.Forms.TabPage
    Friend WithEvents img_Configuration As System.Windows.Forms.PictureBox
    Friend WithEvents etq_Travail As System.Windows.Forms.Label
    Friend WithEvents img_Travail As System.Windows.Forms.PictureBox
    Friend WithEvents etq_Configuration As System.Windows.Forms.Label
    Friend WithEvents etq_Install As System.Windows.Forms.Label
    Friend WithEvents img_Install As System.Windows.Forms.PictureBox
    Friend WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmd_RetablirCouleursDefaut As System.Windows.Forms.Button
    Friend WithEvents cmd_CheckUpdates As System.Windows.Forms.Button
    Friend WithEvents grp_DefaultM_NDC As System.Windows.Forms.GroupBox
    Friend WithEvents etq_DetailNDC As System.Windows.Forms.Label
    Friend WithEvents lst_DetailNDC As System.Windows.Forms.ListBox
    Friend WithEvents etq_LangueNDC As System.Windows.Forms.Label
    Friend WithEvents lst_LangueNDC As System.Windows.Forms.ListBox
    Friend WithEvents grp_Acier As System.Windows.Forms.GroupBox
    Friend WithEvents etq_UnitPoisson As System.Windows.Forms.Label
    Friend WithEvents txt_Poisson As System.Windows.Forms.TextBox
    Friend WithEvents etq_Poisson As System.Windows.Forms.Label
    Friend WithEvents etq_UnitShear As System.Windows.Forms.Label
    Friend WithEvents txt_ShearM As System.Windows.Forms.TextBox
    Friend WithEvents etq_ShearM As System.Windows.Forms.Label
    Friend WithEvents etq_UnitYoung As System.Windows.Forms.Label
    Friend WithEvents txt_Young As System.Windows.Forms.TextBox
    Friend WithEvents etq_RhoAcier As System.Windows.Forms.Label
    Friend WithEvents etq_Young As System.Windows.Forms.Label
    Friend WithEvents txt_RhoAcier As System.Windows.Forms.TextBox
    Friend WithEvents etq_UnitRhoAcier As System.Windows.Forms.Label
    Friend WithEvents grp_Constantes As System.Windows.Forms.GroupBox
    Friend WithEvents etq_UnitPesanteur As System.Windows.Forms.Label
    Friend WithEvents txt_Pesanteur As System.Windows.Forms.TextBox
    Friend WithEvents etq_Pesanteur As System.Windows.Forms.Label
    Friend WithEvents ToolTip_etq_Travail As System.Windows.Forms.ToolTip
    Friend WithEvents img_Expert As System.Windows.Forms.PictureBox
    Friend WithEvents etq_Expert As System.Windows.Forms.Label
    Friend WithEvents Btn_Logo As System.Windows.Forms.Button
    Friend WithEvents grp_DataBases As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Acier As System.Windows.Forms.TextBox
    Friend WithEvents etq_Acier As System.Windows.Forms.Label
    Friend WithEvents txt_Profiles As System.Windows.Forms.TextBox
    Friend WithEvents etq_Profiles As System.Windows.Forms.Label
    Friend WithEvents txt_Bac As System.Windows.Forms.TextBox
    Friend WithEvents etq_Bac As System.Windows.Forms.Label
    Friend WithEvents txt_Hilti As System.Windows.Forms.TextBox
    Friend WithEvents etq_Hilti As System.Windows.Forms.Label
    Friend WithEvents txt_Studs As System.Windows.Forms.TextBox
    Friend WithEvents etq_Studs As System.Windows.Forms.Label
    Friend WithEvents grp_WorkDir As System.Windows.Forms.GroupBox
    Friend WithEvents opt_Default As System.Windows.Forms.RadioButton
    Friend WithEvents opt_Last As System.Windows.Forms.RadioButton
End Class
