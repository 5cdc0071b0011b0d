<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Implantation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Implantation))
        Me.grp_RiveInter = New System.Windows.Forms.GroupBox()
        Me.opt_Rive = New System.Windows.Forms.RadioButton()
        Me.opt_Intermediaire = New System.Windows.Forms.RadioButton()
        Me.grp_Image1 = New System.Windows.Forms.GroupBox()
        Me.etq_LargeursDisponibles = New System.Windows.Forms.Label()
        Me.img_Dispo = New System.Windows.Forms.PictureBox()
        Me.grp_LDispo = New System.Windows.Forms.GroupBox()
        Me.etq_UnitDispoDroite = New System.Windows.Forms.Label()
        Me.txt_DispoDroite = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.etq_DispoDroite = New System.Windows.Forms.Label()
        Me.etq_UnitDispoGauche = New System.Windows.Forms.Label()
        Me.txt_DispoGauche = New System.Windows.Forms.TextBox()
        Me.etq_L1 = New System.Windows.Forms.Label()
        Me.etq_DispoGauche = New System.Windows.Forms.Label()
        Me.grp_LMax = New System.Windows.Forms.GroupBox()
        Me.etq_UnitMaxDroite = New System.Windows.Forms.Label()
        Me.txt_MaxDroite = New System.Windows.Forms.TextBox()
        Me.etq_EtqMaxDroite = New System.Windows.Forms.Label()
        Me.etq_MaxDroite = New System.Windows.Forms.Label()
        Me.etq_UnitMaxGauche = New System.Windows.Forms.Label()
        Me.txt_MaxGauche = New System.Windows.Forms.TextBox()
        Me.etq_EtqMaxGauche = New System.Windows.Forms.Label()
        Me.etq_MaxGauche = New System.Windows.Forms.Label()
        Me.chk_Tremie = New System.Windows.Forms.CheckBox()
        Me.grp_Image2 = New System.Windows.Forms.GroupBox()
        Me.etq_LargeursMax = New System.Windows.Forms.Label()
        Me.img_Tremie = New System.Windows.Forms.PictureBox()
        Me.cmd_Precedent = New System.Windows.Forms.Button()
        Me.cmd_Annuler = New System.Windows.Forms.Button()
        Me.cmd_Valider = New System.Windows.Forms.Button()
        Me.Err_DispoGauche = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_DispoDroite = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ListImg = New System.Windows.Forms.ImageList(Me.components)
        Me.Err_MaxGauche = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_MaxDroite = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.grp_Portee = New System.Windows.Forms.GroupBox()
        Me.etq_RadiusLimits = New System.Windows.Forms.Label()
        Me.etq_Ratio = New System.Windows.Forms.Label()
        Me.etq_Courbure = New System.Windows.Forms.Label()
        Me.etq_Fleche = New System.Windows.Forms.Label()
        Me.etq_UnitFleche = New System.Windows.Forms.Label()
        Me.txt_Fleche = New System.Windows.Forms.TextBox()
        Me.etq_Rayon = New System.Windows.Forms.Label()
        Me.etq_UnitRayon = New System.Windows.Forms.Label()
        Me.txt_Rayon = New System.Windows.Forms.TextBox()
        Me.etq_Portee = New System.Windows.Forms.Label()
        Me.etq_UnitPortee = New System.Windows.Forms.Label()
        Me.txt_Portee = New System.Windows.Forms.TextBox()
        Me.Err_Portee = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_Rayon = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_Fleche = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_RiveInter.SuspendLayout()
        Me.grp_Image1.SuspendLayout()
        CType(Me.img_Dispo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_LDispo.SuspendLayout()
        Me.grp_LMax.SuspendLayout()
        Me.grp_Image2.SuspendLayout()
        CType(Me.img_Tremie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_DispoGauche, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_DispoDroite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_MaxGauche, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_MaxDroite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Portee.SuspendLayout()
        CType(Me.Err_Portee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_Rayon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_Fleche, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grp_RiveInter
        '
        Me.grp_RiveInter.Controls.Add(Me.opt_Rive)
        Me.grp_RiveInter.Controls.Add(Me.opt_Intermediaire)
        Me.grp_RiveInter.Location = New System.Drawing.Point(12, 150)
        Me.grp_RiveInter.Name = "grp_RiveInter"
        Me.grp_RiveInter.Size = New System.Drawing.Size(207, 72)
        Me.grp_RiveInter.TabIndex = 1
        Me.grp_RiveInter.TabStop = False
        Me.grp_RiveInter.Text = "grp_RiveInter"
        '
        'opt_Rive
        '
        Me.opt_Rive.AutoSize = True
        Me.opt_Rive.Location = New System.Drawing.Point(15, 42)
        Me.opt_Rive.Name = "opt_Rive"
        Me.opt_Rive.Size = New System.Drawing.Size(68, 17)
        Me.opt_Rive.TabIndex = 1
        Me.opt_Rive.TabStop = True
        Me.opt_Rive.Text = "opt_Rive"
        Me.opt_Rive.UseVisualStyleBackColor = True
        '
        'opt_Intermediaire
        '
        Me.opt_Intermediaire.AutoSize = True
        Me.opt_Intermediaire.Location = New System.Drawing.Point(15, 19)
        Me.opt_Intermediaire.Name = "opt_Intermediaire"
        Me.opt_Intermediaire.Size = New System.Drawing.Size(106, 17)
        Me.opt_Intermediaire.TabIndex = 0
        Me.opt_Intermediaire.TabStop = True
        Me.opt_Intermediaire.Text = "opt_Intermediaire"
        Me.opt_Intermediaire.UseVisualStyleBackColor = True
        '
        'grp_Image1
        '
        Me.grp_Image1.Controls.Add(Me.etq_LargeursDisponibles)
        Me.grp_Image1.Controls.Add(Me.img_Dispo)
        Me.grp_Image1.Location = New System.Drawing.Point(225, 150)
        Me.grp_Image1.Name = "grp_Image1"
        Me.grp_Image1.Size = New System.Drawing.Size(189, 222)
        Me.grp_Image1.TabIndex = 1
        Me.grp_Image1.TabStop = False
        Me.grp_Image1.Text = "grp_Image1"
        '
        'etq_LargeursDisponibles
        '
        Me.etq_LargeursDisponibles.ForeColor = System.Drawing.Color.Blue
        Me.etq_LargeursDisponibles.Location = New System.Drawing.Point(6, 141)
        Me.etq_LargeursDisponibles.Name = "etq_LargeursDisponibles"
        Me.etq_LargeursDisponibles.Size = New System.Drawing.Size(177, 69)
        Me.etq_LargeursDisponibles.TabIndex = 1
        Me.etq_LargeursDisponibles.Text = "etq_LargeursDisponibles"
        Me.etq_LargeursDisponibles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'img_Dispo
        '
        Me.img_Dispo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Dispo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_Dispo.Image = CType(resources.GetObject("img_Dispo.Image"), System.Drawing.Image)
        Me.img_Dispo.Location = New System.Drawing.Point(6, 19)
        Me.img_Dispo.Name = "img_Dispo"
        Me.img_Dispo.Size = New System.Drawing.Size(177, 106)
        Me.img_Dispo.TabIndex = 0
        Me.img_Dispo.TabStop = False
        '
        'grp_LDispo
        '
        Me.grp_LDispo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_LDispo.Controls.Add(Me.etq_UnitDispoDroite)
        Me.grp_LDispo.Controls.Add(Me.txt_DispoDroite)
        Me.grp_LDispo.Controls.Add(Me.Label2)
        Me.grp_LDispo.Controls.Add(Me.etq_DispoDroite)
        Me.grp_LDispo.Controls.Add(Me.etq_UnitDispoGauche)
        Me.grp_LDispo.Controls.Add(Me.txt_DispoGauche)
        Me.grp_LDispo.Controls.Add(Me.etq_L1)
        Me.grp_LDispo.Controls.Add(Me.etq_DispoGauche)
        Me.grp_LDispo.Location = New System.Drawing.Point(12, 228)
        Me.grp_LDispo.Name = "grp_LDispo"
        Me.grp_LDispo.Size = New System.Drawing.Size(207, 144)
        Me.grp_LDispo.TabIndex = 2
        Me.grp_LDispo.TabStop = False
        Me.grp_LDispo.Text = "grp_LDispo"
        '
        'etq_UnitDispoDroite
        '
        Me.etq_UnitDispoDroite.AutoSize = True
        Me.etq_UnitDispoDroite.Location = New System.Drawing.Point(152, 105)
        Me.etq_UnitDispoDroite.Name = "etq_UnitDispoDroite"
        Me.etq_UnitDispoDroite.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitDispoDroite.TabIndex = 7
        Me.etq_UnitDispoDroite.Text = "mm"
        '
        'txt_DispoDroite
        '
        Me.txt_DispoDroite.Location = New System.Drawing.Point(78, 102)
        Me.txt_DispoDroite.Name = "txt_DispoDroite"
        Me.txt_DispoDroite.Size = New System.Drawing.Size(68, 20)
        Me.txt_DispoDroite.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(44, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "L2 ="
        '
        'etq_DispoDroite
        '
        Me.etq_DispoDroite.AutoSize = True
        Me.etq_DispoDroite.Location = New System.Drawing.Point(12, 79)
        Me.etq_DispoDroite.Name = "etq_DispoDroite"
        Me.etq_DispoDroite.Size = New System.Drawing.Size(83, 13)
        Me.etq_DispoDroite.TabIndex = 4
        Me.etq_DispoDroite.Text = "etq_DispoDroite"
        '
        'etq_UnitDispoGauche
        '
        Me.etq_UnitDispoGauche.AutoSize = True
        Me.etq_UnitDispoGauche.Location = New System.Drawing.Point(152, 52)
        Me.etq_UnitDispoGauche.Name = "etq_UnitDispoGauche"
        Me.etq_UnitDispoGauche.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitDispoGauche.TabIndex = 3
        Me.etq_UnitDispoGauche.Text = "mm"
        '
        'txt_DispoGauche
        '
        Me.txt_DispoGauche.Location = New System.Drawing.Point(78, 49)
        Me.txt_DispoGauche.Name = "txt_DispoGauche"
        Me.txt_DispoGauche.Size = New System.Drawing.Size(68, 20)
        Me.txt_DispoGauche.TabIndex = 0
        '
        'etq_L1
        '
        Me.etq_L1.AutoSize = True
        Me.etq_L1.Location = New System.Drawing.Point(44, 52)
        Me.etq_L1.Name = "etq_L1"
        Me.etq_L1.Size = New System.Drawing.Size(28, 13)
        Me.etq_L1.TabIndex = 1
        Me.etq_L1.Text = "L1 ="
        '
        'etq_DispoGauche
        '
        Me.etq_DispoGauche.AutoSize = True
        Me.etq_DispoGauche.Location = New System.Drawing.Point(12, 26)
        Me.etq_DispoGauche.Name = "etq_DispoGauche"
        Me.etq_DispoGauche.Size = New System.Drawing.Size(93, 13)
        Me.etq_DispoGauche.TabIndex = 0
        Me.etq_DispoGauche.Text = "etq_DispoGauche"
        '
        'grp_LMax
        '
        Me.grp_LMax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_LMax.Controls.Add(Me.etq_UnitMaxDroite)
        Me.grp_LMax.Controls.Add(Me.txt_MaxDroite)
        Me.grp_LMax.Controls.Add(Me.etq_EtqMaxDroite)
        Me.grp_LMax.Controls.Add(Me.etq_MaxDroite)
        Me.grp_LMax.Controls.Add(Me.etq_UnitMaxGauche)
        Me.grp_LMax.Controls.Add(Me.txt_MaxGauche)
        Me.grp_LMax.Controls.Add(Me.etq_EtqMaxGauche)
        Me.grp_LMax.Controls.Add(Me.etq_MaxGauche)
        Me.grp_LMax.Controls.Add(Me.chk_Tremie)
        Me.grp_LMax.Location = New System.Drawing.Point(12, 378)
        Me.grp_LMax.Name = "grp_LMax"
        Me.grp_LMax.Size = New System.Drawing.Size(207, 174)
        Me.grp_LMax.TabIndex = 3
        Me.grp_LMax.TabStop = False
        Me.grp_LMax.Text = "grp_LMax"
        '
        'etq_UnitMaxDroite
        '
        Me.etq_UnitMaxDroite.AutoSize = True
        Me.etq_UnitMaxDroite.Location = New System.Drawing.Point(152, 136)
        Me.etq_UnitMaxDroite.Name = "etq_UnitMaxDroite"
        Me.etq_UnitMaxDroite.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitMaxDroite.TabIndex = 15
        Me.etq_UnitMaxDroite.Text = "mm"
        '
        'txt_MaxDroite
        '
        Me.txt_MaxDroite.Location = New System.Drawing.Point(78, 133)
        Me.txt_MaxDroite.Name = "txt_MaxDroite"
        Me.txt_MaxDroite.Size = New System.Drawing.Size(68, 20)
        Me.txt_MaxDroite.TabIndex = 1
        '
        'etq_EtqMaxDroite
        '
        Me.etq_EtqMaxDroite.AutoSize = True
        Me.etq_EtqMaxDroite.Location = New System.Drawing.Point(25, 136)
        Me.etq_EtqMaxDroite.Name = "etq_EtqMaxDroite"
        Me.etq_EtqMaxDroite.Size = New System.Drawing.Size(47, 13)
        Me.etq_EtqMaxDroite.TabIndex = 13
        Me.etq_EtqMaxDroite.Text = "Lmax2 ="
        '
        'etq_MaxDroite
        '
        Me.etq_MaxDroite.AutoSize = True
        Me.etq_MaxDroite.Location = New System.Drawing.Point(12, 110)
        Me.etq_MaxDroite.Name = "etq_MaxDroite"
        Me.etq_MaxDroite.Size = New System.Drawing.Size(76, 13)
        Me.etq_MaxDroite.TabIndex = 12
        Me.etq_MaxDroite.Text = "etq_MaxDroite"
        '
        'etq_UnitMaxGauche
        '
        Me.etq_UnitMaxGauche.AutoSize = True
        Me.etq_UnitMaxGauche.Location = New System.Drawing.Point(152, 83)
        Me.etq_UnitMaxGauche.Name = "etq_UnitMaxGauche"
        Me.etq_UnitMaxGauche.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitMaxGauche.TabIndex = 11
        Me.etq_UnitMaxGauche.Text = "mm"
        '
        'txt_MaxGauche
        '
        Me.txt_MaxGauche.Location = New System.Drawing.Point(78, 80)
        Me.txt_MaxGauche.Name = "txt_MaxGauche"
        Me.txt_MaxGauche.Size = New System.Drawing.Size(68, 20)
        Me.txt_MaxGauche.TabIndex = 0
        '
        'etq_EtqMaxGauche
        '
        Me.etq_EtqMaxGauche.AutoSize = True
        Me.etq_EtqMaxGauche.Location = New System.Drawing.Point(25, 83)
        Me.etq_EtqMaxGauche.Name = "etq_EtqMaxGauche"
        Me.etq_EtqMaxGauche.Size = New System.Drawing.Size(47, 13)
        Me.etq_EtqMaxGauche.TabIndex = 9
        Me.etq_EtqMaxGauche.Text = "Lmax1 ="
        '
        'etq_MaxGauche
        '
        Me.etq_MaxGauche.AutoSize = True
        Me.etq_MaxGauche.Location = New System.Drawing.Point(12, 57)
        Me.etq_MaxGauche.Name = "etq_MaxGauche"
        Me.etq_MaxGauche.Size = New System.Drawing.Size(86, 13)
        Me.etq_MaxGauche.TabIndex = 8
        Me.etq_MaxGauche.Text = "etq_MaxGauche"
        '
        'chk_Tremie
        '
        Me.chk_Tremie.AutoSize = True
        Me.chk_Tremie.Location = New System.Drawing.Point(15, 28)
        Me.chk_Tremie.Name = "chk_Tremie"
        Me.chk_Tremie.Size = New System.Drawing.Size(82, 17)
        Me.chk_Tremie.TabIndex = 0
        Me.chk_Tremie.Text = "chk_Tremie"
        Me.chk_Tremie.UseVisualStyleBackColor = True
        '
        'grp_Image2
        '
        Me.grp_Image2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Image2.Controls.Add(Me.etq_LargeursMax)
        Me.grp_Image2.Controls.Add(Me.img_Tremie)
        Me.grp_Image2.Location = New System.Drawing.Point(225, 378)
        Me.grp_Image2.Name = "grp_Image2"
        Me.grp_Image2.Size = New System.Drawing.Size(189, 174)
        Me.grp_Image2.TabIndex = 4
        Me.grp_Image2.TabStop = False
        Me.grp_Image2.Text = "grp_Image2"
        '
        'etq_LargeursMax
        '
        Me.etq_LargeursMax.ForeColor = System.Drawing.Color.Blue
        Me.etq_LargeursMax.Location = New System.Drawing.Point(6, 123)
        Me.etq_LargeursMax.Name = "etq_LargeursMax"
        Me.etq_LargeursMax.Size = New System.Drawing.Size(177, 48)
        Me.etq_LargeursMax.TabIndex = 2
        Me.etq_LargeursMax.Text = "etq_LargeursMax"
        Me.etq_LargeursMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'img_Tremie
        '
        Me.img_Tremie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_Tremie.Location = New System.Drawing.Point(6, 19)
        Me.img_Tremie.Name = "img_Tremie"
        Me.img_Tremie.Size = New System.Drawing.Size(176, 100)
        Me.img_Tremie.TabIndex = 0
        Me.img_Tremie.TabStop = False
        '
        'cmd_Precedent
        '
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(156, 558)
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
        Me.cmd_Annuler.Location = New System.Drawing.Point(244, 558)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 5
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(332, 558)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 4
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'Err_DispoGauche
        '
        Me.Err_DispoGauche.ContainerControl = Me
        '
        'Err_DispoDroite
        '
        Me.Err_DispoDroite.ContainerControl = Me
        '
        'ListImg
        '
        Me.ListImg.ImageStream = CType(resources.GetObject("ListImg.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ListImg.TransparentColor = System.Drawing.Color.Transparent
        Me.ListImg.Images.SetKeyName(0, "Intermediaire")
        Me.ListImg.Images.SetKeyName(1, "Rive")
        Me.ListImg.Images.SetKeyName(2, "Tremie")
        Me.ListImg.Images.SetKeyName(3, "TremieGris")
        '
        'Err_MaxGauche
        '
        Me.Err_MaxGauche.ContainerControl = Me
        '
        'Err_MaxDroite
        '
        Me.Err_MaxDroite.ContainerControl = Me
        '
        'grp_Portee
        '
        Me.grp_Portee.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Portee.Controls.Add(Me.etq_RadiusLimits)
        Me.grp_Portee.Controls.Add(Me.etq_Ratio)
        Me.grp_Portee.Controls.Add(Me.etq_Courbure)
        Me.grp_Portee.Controls.Add(Me.etq_Fleche)
        Me.grp_Portee.Controls.Add(Me.etq_UnitFleche)
        Me.grp_Portee.Controls.Add(Me.txt_Fleche)
        Me.grp_Portee.Controls.Add(Me.etq_Rayon)
        Me.grp_Portee.Controls.Add(Me.etq_UnitRayon)
        Me.grp_Portee.Controls.Add(Me.txt_Rayon)
        Me.grp_Portee.Controls.Add(Me.etq_Portee)
        Me.grp_Portee.Controls.Add(Me.etq_UnitPortee)
        Me.grp_Portee.Controls.Add(Me.txt_Portee)
        Me.grp_Portee.Location = New System.Drawing.Point(12, 12)
        Me.grp_Portee.Name = "grp_Portee"
        Me.grp_Portee.Size = New System.Drawing.Size(402, 132)
        Me.grp_Portee.TabIndex = 0
        Me.grp_Portee.TabStop = False
        Me.grp_Portee.Text = "grp_Portee"
        '
        'etq_RadiusLimits
        '
        Me.etq_RadiusLimits.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_RadiusLimits.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_RadiusLimits.Location = New System.Drawing.Point(114, 50)
        Me.etq_RadiusLimits.Name = "etq_RadiusLimits"
        Me.etq_RadiusLimits.Size = New System.Drawing.Size(222, 12)
        Me.etq_RadiusLimits.TabIndex = 15
        Me.etq_RadiusLimits.Text = "etq_RadiusLimits"
        Me.etq_RadiusLimits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_Ratio
        '
        Me.etq_Ratio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Ratio.Location = New System.Drawing.Point(268, 111)
        Me.etq_Ratio.Name = "etq_Ratio"
        Me.etq_Ratio.Size = New System.Drawing.Size(68, 16)
        Me.etq_Ratio.TabIndex = 14
        Me.etq_Ratio.Text = "etq_Ratio"
        Me.etq_Ratio.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'etq_Courbure
        '
        Me.etq_Courbure.Location = New System.Drawing.Point(20, 67)
        Me.etq_Courbure.Name = "etq_Courbure"
        Me.etq_Courbure.Size = New System.Drawing.Size(118, 13)
        Me.etq_Courbure.TabIndex = 13
        Me.etq_Courbure.Text = "etq_Courbure"
        Me.etq_Courbure.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_Fleche
        '
        Me.etq_Fleche.Location = New System.Drawing.Point(104, 93)
        Me.etq_Fleche.Name = "etq_Fleche"
        Me.etq_Fleche.Size = New System.Drawing.Size(158, 13)
        Me.etq_Fleche.TabIndex = 12
        Me.etq_Fleche.Text = "etq_Fleche"
        Me.etq_Fleche.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitFleche
        '
        Me.etq_UnitFleche.AutoSize = True
        Me.etq_UnitFleche.Location = New System.Drawing.Point(342, 93)
        Me.etq_UnitFleche.Name = "etq_UnitFleche"
        Me.etq_UnitFleche.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitFleche.TabIndex = 11
        Me.etq_UnitFleche.Text = "mm"
        '
        'txt_Fleche
        '
        Me.txt_Fleche.Location = New System.Drawing.Point(268, 90)
        Me.txt_Fleche.Name = "txt_Fleche"
        Me.txt_Fleche.Size = New System.Drawing.Size(68, 20)
        Me.txt_Fleche.TabIndex = 10
        '
        'etq_Rayon
        '
        Me.etq_Rayon.Location = New System.Drawing.Point(144, 67)
        Me.etq_Rayon.Name = "etq_Rayon"
        Me.etq_Rayon.Size = New System.Drawing.Size(118, 13)
        Me.etq_Rayon.TabIndex = 9
        Me.etq_Rayon.Text = "etq_Rayon"
        Me.etq_Rayon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitRayon
        '
        Me.etq_UnitRayon.AutoSize = True
        Me.etq_UnitRayon.Location = New System.Drawing.Point(342, 67)
        Me.etq_UnitRayon.Name = "etq_UnitRayon"
        Me.etq_UnitRayon.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitRayon.TabIndex = 8
        Me.etq_UnitRayon.Text = "mm"
        '
        'txt_Rayon
        '
        Me.txt_Rayon.Location = New System.Drawing.Point(268, 64)
        Me.txt_Rayon.Name = "txt_Rayon"
        Me.txt_Rayon.Size = New System.Drawing.Size(68, 20)
        Me.txt_Rayon.TabIndex = 7
        '
        'etq_Portee
        '
        Me.etq_Portee.Location = New System.Drawing.Point(28, 32)
        Me.etq_Portee.Name = "etq_Portee"
        Me.etq_Portee.Size = New System.Drawing.Size(234, 13)
        Me.etq_Portee.TabIndex = 6
        Me.etq_Portee.Text = "etq_Portee"
        Me.etq_Portee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitPortee
        '
        Me.etq_UnitPortee.AutoSize = True
        Me.etq_UnitPortee.Location = New System.Drawing.Point(342, 32)
        Me.etq_UnitPortee.Name = "etq_UnitPortee"
        Me.etq_UnitPortee.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitPortee.TabIndex = 5
        Me.etq_UnitPortee.Text = "mm"
        '
        'txt_Portee
        '
        Me.txt_Portee.Location = New System.Drawing.Point(268, 29)
        Me.txt_Portee.Name = "txt_Portee"
        Me.txt_Portee.Size = New System.Drawing.Size(68, 20)
        Me.txt_Portee.TabIndex = 0
        '
        'Err_Portee
        '
        Me.Err_Portee.ContainerControl = Me
        '
        'Err_Rayon
        '
        Me.Err_Rayon.ContainerControl = Me
        '
        'Err_Fleche
        '
        Me.Err_Fleche.ContainerControl = Me
        '
        'Frm_Implantation
        '
        Me.AcceptButton = Me.cmd_Valider
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Annuler
        Me.ClientSize = New System.Drawing.Size(426, 594)
        Me.Controls.Add(Me.grp_Portee)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.Controls.Add(Me.grp_Image2)
        Me.Controls.Add(Me.grp_LMax)
        Me.Controls.Add(Me.grp_LDispo)
        Me.Controls.Add(Me.grp_Image1)
        Me.Controls.Add(Me.grp_RiveInter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpKeyword(Me, "130")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Implantation"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_Implantation"
        Me.grp_RiveInter.ResumeLayout(False)
        Me.grp_RiveInter.PerformLayout()
        Me.grp_Image1.ResumeLayout(False)
        CType(Me.img_Dispo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LDispo.ResumeLayout(False)
        Me.grp_LDispo.PerformLayout()
        Me.grp_LMax.ResumeLayout(False)
        Me.grp_LMax.PerformLayout()
        Me.grp_Image2.ResumeLayout(False)
        CType(Me.img_Tremie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_DispoGauche, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_DispoDroite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_MaxGauche, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_MaxDroite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Portee.ResumeLayout(False)
        Me.grp_Portee.PerformLayout()
        CType(Me.Err_Portee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_Rayon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_Fleche, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_RiveInter As System.Windows.Forms.GroupBox
    Friend WithEvents grp_Image1 As System.Windows.Forms.GroupBox
    Friend WithEvents opt_Rive As System.Windows.Forms.RadioButton
    Friend WithEvents opt_Intermediaire As System.Windows.Forms.RadioButton
    Friend WithEvents grp_LDispo As System.Windows.Forms.GroupBox
    Friend WithEvents grp_LMax As System.Windows.Forms.GroupBox
    Friend WithEvents grp_Image2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_Precedent As System.Windows.Forms.Button
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents etq_L1 As System.Windows.Forms.Label
    Friend WithEvents etq_DispoGauche As System.Windows.Forms.Label
    Friend WithEvents etq_UnitDispoDroite As System.Windows.Forms.Label
    Friend WithEvents txt_DispoDroite As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents etq_DispoDroite As System.Windows.Forms.Label
    Friend WithEvents etq_UnitDispoGauche As System.Windows.Forms.Label
    Friend WithEvents txt_DispoGauche As System.Windows.Forms.TextBox
    Friend WithEvents Err_DispoGauche As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_DispoDroite As System.Windows.Forms.ErrorProvider
    Friend WithEvents img_Dispo As System.Windows.Forms.PictureBox
    Friend WithEvents etq_LargeursDisponibles As System.Windows.Forms.Label
    Friend WithEvents ListImg As System.Windows.Forms.ImageList
    Friend WithEvents chk_Tremie As System.Windows.Forms.CheckBox
    Friend WithEvents etq_UnitMaxDroite As System.Windows.Forms.Label
    Friend WithEvents txt_MaxDroite As System.Windows.Forms.TextBox
    Friend WithEvents etq_EtqMaxDroite As System.Windows.Forms.Label
    Friend WithEvents etq_MaxDroite As System.Windows.Forms.Label
    Friend WithEvents etq_UnitMaxGauche As System.Windows.Forms.Label
    Friend WithEvents txt_MaxGauche As System.Windows.Forms.TextBox
    Friend WithEvents etq_EtqMaxGauche As System.Windows.Forms.Label
    Friend WithEvents etq_MaxGauche As System.Windows.Forms.Label
    Friend WithEvents Err_MaxGauche As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_MaxDroite As System.Windows.Forms.ErrorProvider
    Friend WithEvents img_Tremie As System.Windows.Forms.PictureBox
    Friend WithEvents etq_LargeursMax As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents grp_Portee As System.Windows.Forms.GroupBox
    Friend WithEvents etq_Portee As System.Windows.Forms.Label
    Friend WithEvents etq_UnitPortee As System.Windows.Forms.Label
    Friend WithEvents txt_Portee As System.Windows.Forms.TextBox
    Friend WithEvents Err_Portee As System.Windows.Forms.ErrorProvider
    Friend WithEvents etq_Fleche As System.Windows.Forms.Label
    Friend WithEvents etq_UnitFleche As System.Windows.Forms.Label
    Friend WithEvents txt_Fleche As System.Windows.Forms.TextBox
    Friend WithEvents etq_Rayon As System.Windows.Forms.Label
    Friend WithEvents etq_UnitRayon As System.Windows.Forms.Label
    Friend WithEvents txt_Rayon As System.Windows.Forms.TextBox
    Friend WithEvents etq_Courbure As System.Windows.Forms.Label
    Friend WithEvents etq_Ratio As System.Windows.Forms.Label
    Friend WithEvents Err_Rayon As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_Fleche As System.Windows.Forms.ErrorProvider
    Friend WithEvents etq_RadiusLimits As System.Windows.Forms.Label
End Class
