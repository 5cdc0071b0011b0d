<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_TypePoutre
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_TypePoutre))
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.grp_TypePoutre = New System.Windows.Forms.GroupBox
        Me.chk_SmartBeam = New System.Windows.Forms.CheckBox
        Me.opt_PoutreCourbe = New System.Windows.Forms.RadioButton
        Me.opt_PoutreBiPente = New System.Windows.Forms.RadioButton
        Me.opt_PoutreMonoPente = New System.Windows.Forms.RadioButton
        Me.opt_PoutreDroite = New System.Windows.Forms.RadioButton
        Me.grp_ConditionsLimites = New System.Windows.Forms.GroupBox
        Me.opt_PoutreConsole = New System.Windows.Forms.RadioButton
        Me.opt_PoutreBiAppuyee = New System.Windows.Forms.RadioButton
        Me.grp_PoutreAcierMixte = New System.Windows.Forms.GroupBox
        Me.opt_PoutreMixte = New System.Windows.Forms.RadioButton
        Me.opt_PoutreAcier = New System.Windows.Forms.RadioButton
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.grp_Image = New System.Windows.Forms.GroupBox
        Me.img_Poutre = New System.Windows.Forms.PictureBox
        Me.grp_Orientation = New System.Windows.Forms.GroupBox
        Me.opt_SemInf = New System.Windows.Forms.RadioButton
        Me.opt_SemSup = New System.Windows.Forms.RadioButton
        Me.grp_Wizard = New System.Windows.Forms.GroupBox
        Me.img_Wizard = New System.Windows.Forms.PictureBox
        Me.chk_Assistant = New System.Windows.Forms.CheckBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btn_Modify = New System.Windows.Forms.ToolStripButton
        Me.btn_New = New System.Windows.Forms.ToolStripButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabCellular = New System.Windows.Forms.TabPage
        Me.TabWebOpenings = New System.Windows.Forms.TabPage
        Me.grp_WebOpenings = New System.Windows.Forms.GroupBox
        Me.opt_Smartbeam = New System.Windows.Forms.RadioButton
        Me.opt_WebOpenings = New System.Windows.Forms.RadioButton
        Me.grp_Cellular = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.img_Expert = New System.Windows.Forms.PictureBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.PomBtnLWO = New LorlaZo.POMButton
        Me.PomBtnCellular = New LorlaZo.POMButton
        Me.grp_TypePoutre.SuspendLayout()
        Me.grp_ConditionsLimites.SuspendLayout()
        Me.grp_PoutreAcierMixte.SuspendLayout()
        Me.grp_Image.SuspendLayout()
        CType(Me.img_Poutre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Orientation.SuspendLayout()
        Me.grp_Wizard.SuspendLayout()
        CType(Me.img_Wizard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.grp_WebOpenings.SuspendLayout()
        Me.grp_Cellular.SuspendLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(605, 398)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 6
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(693, 398)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 7
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "PoutreBiPente")
        Me.ImageList1.Images.SetKeyName(1, "PoutreBiPenteSelectionnee")
        Me.ImageList1.Images.SetKeyName(2, "PoutreDroite")
        Me.ImageList1.Images.SetKeyName(3, "PoutreDroiteSelectionnee")
        Me.ImageList1.Images.SetKeyName(4, "PoutreMonoPente")
        Me.ImageList1.Images.SetKeyName(5, "PoutreMonoPenteSelectionnee")
        '
        'grp_TypePoutre
        '
        Me.grp_TypePoutre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_TypePoutre.Controls.Add(Me.chk_SmartBeam)
        Me.grp_TypePoutre.Location = New System.Drawing.Point(150, 394)
        Me.grp_TypePoutre.Name = "grp_TypePoutre"
        Me.grp_TypePoutre.Size = New System.Drawing.Size(284, 68)
        Me.grp_TypePoutre.TabIndex = 1
        Me.grp_TypePoutre.TabStop = False
        Me.grp_TypePoutre.Text = "GéométriE"
        '
        'chk_SmartBeam
        '
        Me.chk_SmartBeam.AutoSize = True
        Me.chk_SmartBeam.Location = New System.Drawing.Point(20, 24)
        Me.chk_SmartBeam.Name = "chk_SmartBeam"
        Me.chk_SmartBeam.Size = New System.Drawing.Size(104, 17)
        Me.chk_SmartBeam.TabIndex = 0
        Me.chk_SmartBeam.Text = "chk_SmartBeam"
        Me.chk_SmartBeam.UseVisualStyleBackColor = True
        '
        'opt_PoutreCourbe
        '
        Me.opt_PoutreCourbe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.opt_PoutreCourbe.Location = New System.Drawing.Point(13, 106)
        Me.opt_PoutreCourbe.Name = "opt_PoutreCourbe"
        Me.opt_PoutreCourbe.Size = New System.Drawing.Size(265, 22)
        Me.opt_PoutreCourbe.TabIndex = 4
        Me.opt_PoutreCourbe.TabStop = True
        Me.opt_PoutreCourbe.Text = "Poutre courbe"
        Me.opt_PoutreCourbe.UseVisualStyleBackColor = True
        '
        'opt_PoutreBiPente
        '
        Me.opt_PoutreBiPente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.opt_PoutreBiPente.Location = New System.Drawing.Point(13, 78)
        Me.opt_PoutreBiPente.Name = "opt_PoutreBiPente"
        Me.opt_PoutreBiPente.Size = New System.Drawing.Size(265, 22)
        Me.opt_PoutreBiPente.TabIndex = 3
        Me.opt_PoutreBiPente.TabStop = True
        Me.opt_PoutreBiPente.Text = "Poutre à inertie variable, bi pente"
        Me.opt_PoutreBiPente.UseVisualStyleBackColor = True
        '
        'opt_PoutreMonoPente
        '
        Me.opt_PoutreMonoPente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.opt_PoutreMonoPente.Location = New System.Drawing.Point(13, 49)
        Me.opt_PoutreMonoPente.Name = "opt_PoutreMonoPente"
        Me.opt_PoutreMonoPente.Size = New System.Drawing.Size(265, 22)
        Me.opt_PoutreMonoPente.TabIndex = 2
        Me.opt_PoutreMonoPente.TabStop = True
        Me.opt_PoutreMonoPente.Text = "Poutre à inertie variable, mono pente"
        Me.opt_PoutreMonoPente.UseVisualStyleBackColor = True
        '
        'opt_PoutreDroite
        '
        Me.opt_PoutreDroite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.opt_PoutreDroite.Location = New System.Drawing.Point(13, 21)
        Me.opt_PoutreDroite.Name = "opt_PoutreDroite"
        Me.opt_PoutreDroite.Size = New System.Drawing.Size(265, 22)
        Me.opt_PoutreDroite.TabIndex = 1
        Me.opt_PoutreDroite.TabStop = True
        Me.opt_PoutreDroite.Text = "Poutre Droite"
        Me.opt_PoutreDroite.UseVisualStyleBackColor = True
        '
        'grp_ConditionsLimites
        '
        Me.grp_ConditionsLimites.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_ConditionsLimites.Controls.Add(Me.opt_PoutreConsole)
        Me.grp_ConditionsLimites.Controls.Add(Me.opt_PoutreBiAppuyee)
        Me.grp_ConditionsLimites.Location = New System.Drawing.Point(12, 303)
        Me.grp_ConditionsLimites.Name = "grp_ConditionsLimites"
        Me.grp_ConditionsLimites.Size = New System.Drawing.Size(284, 83)
        Me.grp_ConditionsLimites.TabIndex = 2
        Me.grp_ConditionsLimites.TabStop = False
        Me.grp_ConditionsLimites.Text = "Conditions d'appuis"
        '
        'opt_PoutreConsole
        '
        Me.opt_PoutreConsole.Location = New System.Drawing.Point(20, 47)
        Me.opt_PoutreConsole.Name = "opt_PoutreConsole"
        Me.opt_PoutreConsole.Size = New System.Drawing.Size(235, 22)
        Me.opt_PoutreConsole.TabIndex = 1
        Me.opt_PoutreConsole.TabStop = True
        Me.opt_PoutreConsole.Text = "Poutre console"
        Me.opt_PoutreConsole.UseVisualStyleBackColor = True
        '
        'opt_PoutreBiAppuyee
        '
        Me.opt_PoutreBiAppuyee.Location = New System.Drawing.Point(20, 19)
        Me.opt_PoutreBiAppuyee.Name = "opt_PoutreBiAppuyee"
        Me.opt_PoutreBiAppuyee.Size = New System.Drawing.Size(235, 22)
        Me.opt_PoutreBiAppuyee.TabIndex = 0
        Me.opt_PoutreBiAppuyee.TabStop = True
        Me.opt_PoutreBiAppuyee.Text = "Poutre sur deux appuis simples"
        Me.opt_PoutreBiAppuyee.UseVisualStyleBackColor = True
        '
        'grp_PoutreAcierMixte
        '
        Me.grp_PoutreAcierMixte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_PoutreAcierMixte.Controls.Add(Me.opt_PoutreMixte)
        Me.grp_PoutreAcierMixte.Controls.Add(Me.opt_PoutreAcier)
        Me.grp_PoutreAcierMixte.Location = New System.Drawing.Point(12, 39)
        Me.grp_PoutreAcierMixte.Name = "grp_PoutreAcierMixte"
        Me.grp_PoutreAcierMixte.Size = New System.Drawing.Size(284, 83)
        Me.grp_PoutreAcierMixte.TabIndex = 0
        Me.grp_PoutreAcierMixte.TabStop = False
        Me.grp_PoutreAcierMixte.Text = "Type de poutre"
        '
        'opt_PoutreMixte
        '
        Me.opt_PoutreMixte.Location = New System.Drawing.Point(20, 47)
        Me.opt_PoutreMixte.Name = "opt_PoutreMixte"
        Me.opt_PoutreMixte.Size = New System.Drawing.Size(235, 22)
        Me.opt_PoutreMixte.TabIndex = 1
        Me.opt_PoutreMixte.TabStop = True
        Me.opt_PoutreMixte.Text = "Poutre mixte acier béton"
        Me.opt_PoutreMixte.UseVisualStyleBackColor = True
        '
        'opt_PoutreAcier
        '
        Me.opt_PoutreAcier.Location = New System.Drawing.Point(20, 19)
        Me.opt_PoutreAcier.Name = "opt_PoutreAcier"
        Me.opt_PoutreAcier.Size = New System.Drawing.Size(235, 22)
        Me.opt_PoutreAcier.TabIndex = 0
        Me.opt_PoutreAcier.TabStop = True
        Me.opt_PoutreAcier.Text = "Poutre Acier"
        Me.opt_PoutreAcier.UseVisualStyleBackColor = True
        '
        'grp_Image
        '
        Me.grp_Image.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_Image.Controls.Add(Me.img_Poutre)
        Me.grp_Image.Location = New System.Drawing.Point(305, 39)
        Me.grp_Image.Name = "grp_Image"
        Me.grp_Image.Size = New System.Drawing.Size(469, 256)
        Me.grp_Image.TabIndex = 11
        Me.grp_Image.TabStop = False
        Me.grp_Image.Text = "Poutre"
        '
        'img_Poutre
        '
        Me.img_Poutre.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Poutre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_Poutre.Location = New System.Drawing.Point(6, 19)
        Me.img_Poutre.Name = "img_Poutre"
        Me.img_Poutre.Size = New System.Drawing.Size(457, 224)
        Me.img_Poutre.TabIndex = 8
        Me.img_Poutre.TabStop = False
        '
        'grp_Orientation
        '
        Me.grp_Orientation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_Orientation.Controls.Add(Me.opt_SemInf)
        Me.grp_Orientation.Controls.Add(Me.opt_SemSup)
        Me.grp_Orientation.Location = New System.Drawing.Point(302, 303)
        Me.grp_Orientation.Name = "grp_Orientation"
        Me.grp_Orientation.Size = New System.Drawing.Size(231, 83)
        Me.grp_Orientation.TabIndex = 3
        Me.grp_Orientation.TabStop = False
        Me.grp_Orientation.Text = "grp_Orientation"
        '
        'opt_SemInf
        '
        Me.opt_SemInf.AutoSize = True
        Me.opt_SemInf.Location = New System.Drawing.Point(18, 50)
        Me.opt_SemInf.Name = "opt_SemInf"
        Me.opt_SemInf.Size = New System.Drawing.Size(79, 17)
        Me.opt_SemInf.TabIndex = 1
        Me.opt_SemInf.TabStop = True
        Me.opt_SemInf.Text = "opt_SemInf"
        Me.opt_SemInf.UseVisualStyleBackColor = True
        '
        'opt_SemSup
        '
        Me.opt_SemSup.AutoSize = True
        Me.opt_SemSup.Location = New System.Drawing.Point(18, 22)
        Me.opt_SemSup.Name = "opt_SemSup"
        Me.opt_SemSup.Size = New System.Drawing.Size(86, 17)
        Me.opt_SemSup.TabIndex = 0
        Me.opt_SemSup.TabStop = True
        Me.opt_SemSup.Text = "opt_SemSup"
        Me.opt_SemSup.UseVisualStyleBackColor = True
        '
        'grp_Wizard
        '
        Me.grp_Wizard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_Wizard.Controls.Add(Me.img_Wizard)
        Me.grp_Wizard.Controls.Add(Me.chk_Assistant)
        Me.grp_Wizard.Location = New System.Drawing.Point(539, 304)
        Me.grp_Wizard.Name = "grp_Wizard"
        Me.grp_Wizard.Size = New System.Drawing.Size(235, 82)
        Me.grp_Wizard.TabIndex = 4
        Me.grp_Wizard.TabStop = False
        Me.grp_Wizard.Text = "grp_Wizard"
        '
        'img_Wizard
        '
        Me.img_Wizard.BackColor = System.Drawing.SystemColors.Control
        Me.img_Wizard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_Wizard.Image = CType(resources.GetObject("img_Wizard.Image"), System.Drawing.Image)
        Me.img_Wizard.InitialImage = CType(resources.GetObject("img_Wizard.InitialImage"), System.Drawing.Image)
        Me.img_Wizard.Location = New System.Drawing.Point(154, 18)
        Me.img_Wizard.Name = "img_Wizard"
        Me.img_Wizard.Size = New System.Drawing.Size(50, 50)
        Me.img_Wizard.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.img_Wizard.TabIndex = 1
        Me.img_Wizard.TabStop = False
        '
        'chk_Assistant
        '
        Me.chk_Assistant.AutoSize = True
        Me.chk_Assistant.Location = New System.Drawing.Point(14, 25)
        Me.chk_Assistant.Name = "chk_Assistant"
        Me.chk_Assistant.Size = New System.Drawing.Size(81, 17)
        Me.chk_Assistant.TabIndex = 0
        Me.chk_Assistant.Text = "CheckBox1"
        Me.chk_Assistant.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_Modify, Me.btn_New})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 31)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btn_Modify
        '
        Me.btn_Modify.Image = CType(resources.GetObject("btn_Modify.Image"), System.Drawing.Image)
        Me.btn_Modify.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Modify.Name = "btn_Modify"
        Me.btn_Modify.Size = New System.Drawing.Size(96, 28)
        Me.btn_Modify.Text = "btn_Modify"
        '
        'btn_New
        '
        Me.btn_New.Image = CType(resources.GetObject("btn_New.Image"), System.Drawing.Image)
        Me.btn_New.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_New.Name = "btn_New"
        Me.btn_New.Size = New System.Drawing.Size(82, 28)
        Me.btn_New.Text = "btn_New"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabCellular)
        Me.TabControl1.Controls.Add(Me.TabWebOpenings)
        Me.TabControl1.Location = New System.Drawing.Point(443, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(284, 167)
        Me.TabControl1.TabIndex = 35
        '
        'TabCellular
        '
        Me.TabCellular.Location = New System.Drawing.Point(4, 22)
        Me.TabCellular.Name = "TabCellular"
        Me.TabCellular.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCellular.Size = New System.Drawing.Size(276, 141)
        Me.TabCellular.TabIndex = 0
        Me.TabCellular.Text = "TabPage1"
        Me.TabCellular.UseVisualStyleBackColor = True
        '
        'TabWebOpenings
        '
        Me.TabWebOpenings.Location = New System.Drawing.Point(4, 22)
        Me.TabWebOpenings.Name = "TabWebOpenings"
        Me.TabWebOpenings.Padding = New System.Windows.Forms.Padding(3)
        Me.TabWebOpenings.Size = New System.Drawing.Size(276, 141)
        Me.TabWebOpenings.TabIndex = 1
        Me.TabWebOpenings.Text = "TabPage2"
        Me.TabWebOpenings.UseVisualStyleBackColor = True
        '
        'grp_WebOpenings
        '
        Me.grp_WebOpenings.Controls.Add(Me.opt_Smartbeam)
        Me.grp_WebOpenings.Controls.Add(Me.opt_WebOpenings)
        Me.grp_WebOpenings.Location = New System.Drawing.Point(238, 21)
        Me.grp_WebOpenings.Name = "grp_WebOpenings"
        Me.grp_WebOpenings.Size = New System.Drawing.Size(267, 140)
        Me.grp_WebOpenings.TabIndex = 0
        Me.grp_WebOpenings.TabStop = False
        '
        'opt_Smartbeam
        '
        Me.opt_Smartbeam.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.opt_Smartbeam.Location = New System.Drawing.Point(13, 21)
        Me.opt_Smartbeam.Name = "opt_Smartbeam"
        Me.opt_Smartbeam.Size = New System.Drawing.Size(245, 22)
        Me.opt_Smartbeam.TabIndex = 3
        Me.opt_Smartbeam.TabStop = True
        Me.opt_Smartbeam.Text = "SmartBeam"
        Me.opt_Smartbeam.UseVisualStyleBackColor = True
        '
        'opt_WebOpenings
        '
        Me.opt_WebOpenings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.opt_WebOpenings.Location = New System.Drawing.Point(13, 49)
        Me.opt_WebOpenings.Name = "opt_WebOpenings"
        Me.opt_WebOpenings.Size = New System.Drawing.Size(245, 22)
        Me.opt_WebOpenings.TabIndex = 4
        Me.opt_WebOpenings.TabStop = True
        Me.opt_WebOpenings.Text = "opt_WebOpenings"
        Me.opt_WebOpenings.UseVisualStyleBackColor = True
        '
        'grp_Cellular
        '
        Me.grp_Cellular.Controls.Add(Me.opt_PoutreDroite)
        Me.grp_Cellular.Controls.Add(Me.opt_PoutreCourbe)
        Me.grp_Cellular.Controls.Add(Me.opt_PoutreMonoPente)
        Me.grp_Cellular.Controls.Add(Me.opt_PoutreBiPente)
        Me.grp_Cellular.Location = New System.Drawing.Point(12, 155)
        Me.grp_Cellular.Name = "grp_Cellular"
        Me.grp_Cellular.Size = New System.Drawing.Size(284, 140)
        Me.grp_Cellular.TabIndex = 0
        Me.grp_Cellular.TabStop = False
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(13, 19)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(245, 22)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Poutre Droite"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(13, 104)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(245, 22)
        Me.RadioButton2.TabIndex = 4
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Poutre courbe"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(13, 47)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(245, 22)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Poutre à inertie variable, mono pente"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(13, 76)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(245, 22)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Poutre à inertie variable, bi pente"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'img_Expert
        '
        Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_Expert.Image = CType(resources.GetObject("img_Expert.Image"), System.Drawing.Image)
        Me.img_Expert.Location = New System.Drawing.Point(12, 394)
        Me.img_Expert.Name = "img_Expert"
        Me.img_Expert.Size = New System.Drawing.Size(25, 26)
        Me.img_Expert.TabIndex = 34
        Me.img_Expert.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(447, 402)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 38
        '
        'PomBtnLWO
        '
        Me.PomBtnLWO.Caption = "PomBtnLWO"
        Me.PomBtnLWO.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnLWO.Checked = False
        Me.PomBtnLWO.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnLWO.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnLWO.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnLWO.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnLWO.CouleurFond = System.Drawing.Color.WhiteSmoke
        Me.PomBtnLWO.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnLWO.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnLWO.Enable = True
        Me.PomBtnLWO.lContourFond = True
        Me.PomBtnLWO.Location = New System.Drawing.Point(158, 128)
        Me.PomBtnLWO.Name = "PomBtnLWO"
        Me.PomBtnLWO.RatioArrondi = 0.0!
        Me.PomBtnLWO.Size = New System.Drawing.Size(138, 33)
        Me.PomBtnLWO.TabIndex = 37
        '
        'PomBtnCellular
        '
        Me.PomBtnCellular.Caption = "PomBtnCellular"
        Me.PomBtnCellular.CaptionAlignement = System.Windows.Forms.HorizontalAlignment.Center
        Me.PomBtnCellular.Checked = False
        Me.PomBtnCellular.CouleurChecked = System.Drawing.Color.Orange
        Me.PomBtnCellular.CouleurContour = System.Drawing.Color.Black
        Me.PomBtnCellular.CouleurContourChecked = System.Drawing.Color.Black
        Me.PomBtnCellular.CouleurContourMouseOn = System.Drawing.Color.Black
        Me.PomBtnCellular.CouleurFond = System.Drawing.Color.WhiteSmoke
        Me.PomBtnCellular.CouleurForGradient = System.Drawing.Color.WhiteSmoke
        Me.PomBtnCellular.CouleurMouseOnBtn = System.Drawing.Color.Yellow
        Me.PomBtnCellular.Enable = True
        Me.PomBtnCellular.lContourFond = True
        Me.PomBtnCellular.Location = New System.Drawing.Point(12, 128)
        Me.PomBtnCellular.Name = "PomBtnCellular"
        Me.PomBtnCellular.RatioArrondi = 0.0!
        Me.PomBtnCellular.Size = New System.Drawing.Size(138, 33)
        Me.PomBtnCellular.TabIndex = 36
        '
        'Frm_TypePoutre
        '
        Me.AcceptButton = Me.cmd_Valider
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Annuler
        Me.ClientSize = New System.Drawing.Size(784, 432)
        Me.Controls.Add(Me.PomBtnLWO)
        Me.Controls.Add(Me.PomBtnCellular)
        Me.Controls.Add(Me.grp_WebOpenings)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.grp_Cellular)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.img_Expert)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.grp_TypePoutre)
        Me.Controls.Add(Me.grp_Wizard)
        Me.Controls.Add(Me.grp_Orientation)
        Me.Controls.Add(Me.grp_Image)
        Me.Controls.Add(Me.grp_PoutreAcierMixte)
        Me.Controls.Add(Me.grp_ConditionsLimites)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "110")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_TypePoutre"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_TypePoutre"
        Me.grp_TypePoutre.ResumeLayout(False)
        Me.grp_TypePoutre.PerformLayout()
        Me.grp_ConditionsLimites.ResumeLayout(False)
        Me.grp_PoutreAcierMixte.ResumeLayout(False)
        Me.grp_Image.ResumeLayout(False)
        CType(Me.img_Poutre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Orientation.ResumeLayout(False)
        Me.grp_Orientation.PerformLayout()
        Me.grp_Wizard.ResumeLayout(False)
        Me.grp_Wizard.PerformLayout()
        CType(Me.img_Wizard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.grp_WebOpenings.ResumeLayout(False)
        Me.grp_Cellular.ResumeLayout(False)
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents grp_TypePoutre As System.Windows.Forms.GroupBox
    Friend WithEvents opt_PoutreDroite As System.Windows.Forms.RadioButton
    Friend WithEvents opt_PoutreCourbe As System.Windows.Forms.RadioButton
    Friend WithEvents opt_PoutreBiPente As System.Windows.Forms.RadioButton
    Friend WithEvents opt_PoutreMonoPente As System.Windows.Forms.RadioButton
    Friend WithEvents grp_ConditionsLimites As System.Windows.Forms.GroupBox
    Friend WithEvents opt_PoutreBiAppuyee As System.Windows.Forms.RadioButton
    Friend WithEvents opt_PoutreConsole As System.Windows.Forms.RadioButton
    Friend WithEvents img_Poutre As System.Windows.Forms.PictureBox
    Friend WithEvents grp_PoutreAcierMixte As System.Windows.Forms.GroupBox
    Friend WithEvents opt_PoutreMixte As System.Windows.Forms.RadioButton
    Friend WithEvents opt_PoutreAcier As System.Windows.Forms.RadioButton
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents grp_Image As System.Windows.Forms.GroupBox
    Friend WithEvents grp_Orientation As System.Windows.Forms.GroupBox
    Friend WithEvents opt_SemInf As System.Windows.Forms.RadioButton
    Friend WithEvents opt_SemSup As System.Windows.Forms.RadioButton
    Friend WithEvents grp_Wizard As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Assistant As System.Windows.Forms.CheckBox
    Friend WithEvents img_Wizard As System.Windows.Forms.PictureBox
    Friend WithEvents chk_SmartBeam As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_Modify As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_New As System.Windows.Forms.ToolStripButton
    Friend WithEvents img_Expert As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabCellular As System.Windows.Forms.TabPage
    Friend WithEvents TabWebOpenings As System.Windows.Forms.TabPage
    Friend WithEvents grp_Cellular As System.Windows.Forms.GroupBox
    Friend WithEvents grp_WebOpenings As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_Smartbeam As System.Windows.Forms.RadioButton
    Friend WithEvents opt_WebOpenings As System.Windows.Forms.RadioButton
    Friend WithEvents PomBtnCellular As LorlaZo.POMButton
    Friend WithEvents PomBtnLWO As LorlaZo.POMButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
