Partial Class Frm_GammaFactors
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le concepteur Windows Form
    'Elle peut être modifiée à l'aide du concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_GammaFactors))
        Me.grp_Charges = New System.Windows.Forms.GroupBox
        Me.img_GammaQ = New System.Windows.Forms.PictureBox
        Me.img_GammaGInf = New System.Windows.Forms.PictureBox
        Me.img_GammaGSup = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_GammaQ = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_GammaGInf = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_GammaGSup = New System.Windows.Forms.TextBox
        Me.cmd_Precedent = New System.Windows.Forms.Button
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.grp_Resistances = New System.Windows.Forms.GroupBox
        Me.pan_DoubleGammaV = New System.Windows.Forms.Panel
        Me.img_Warning = New System.Windows.Forms.PictureBox
        Me.chk_DoubleGammaV = New System.Windows.Forms.CheckBox
        Me.TabGamma = New System.Windows.Forms.TabControl
        Me.TabSteel = New System.Windows.Forms.TabPage
        Me.TabSlab = New System.Windows.Forms.TabPage
        Me.TabFire = New System.Windows.Forms.TabPage
        Me.pan_GammaSteel = New System.Windows.Forms.Panel
        Me.txt_GammaM0 = New System.Windows.Forms.TextBox
        Me.pan_GammaSlab = New System.Windows.Forms.Panel
        Me.etq_619 = New System.Windows.Forms.Label
        Me.etq_618 = New System.Windows.Forms.Label
        Me.img_GammaP = New System.Windows.Forms.PictureBox
        Me.etq_EgalP = New System.Windows.Forms.Label
        Me.txt_GammaP = New System.Windows.Forms.TextBox
        Me.img_GammaC = New System.Windows.Forms.PictureBox
        Me.txt_GammaC = New System.Windows.Forms.TextBox
        Me.img_GammaS = New System.Windows.Forms.PictureBox
        Me.etq_EgalC = New System.Windows.Forms.Label
        Me.etq_EgalS = New System.Windows.Forms.Label
        Me.txt_GammaV = New System.Windows.Forms.TextBox
        Me.txt_GammaS = New System.Windows.Forms.TextBox
        Me.etq_EgalV = New System.Windows.Forms.Label
        Me.img_GammaV2 = New System.Windows.Forms.PictureBox
        Me.img_GammaV = New System.Windows.Forms.PictureBox
        Me.etq_EgalV2 = New System.Windows.Forms.Label
        Me.txt_GammaV2 = New System.Windows.Forms.TextBox
        Me.etq_EgalM0 = New System.Windows.Forms.Label
        Me.txt_GammaM1 = New System.Windows.Forms.TextBox
        Me.etq_EgalM1 = New System.Windows.Forms.Label
        Me.img_GammaM0 = New System.Windows.Forms.PictureBox
        Me.img_GammaM1 = New System.Windows.Forms.PictureBox
        Me.txt_GammaM2 = New System.Windows.Forms.TextBox
        Me.etq_EgalM2 = New System.Windows.Forms.Label
        Me.img_GammaM2 = New System.Windows.Forms.PictureBox
        Me.pan_GammaFire = New System.Windows.Forms.Panel
        Me.img_GammaMFeu = New System.Windows.Forms.PictureBox
        Me.etq_EgalCFeu = New System.Windows.Forms.Label
        Me.txt_GammaMFeu = New System.Windows.Forms.TextBox
        Me.img_GammaVFeu = New System.Windows.Forms.PictureBox
        Me.txt_GammaCFeu = New System.Windows.Forms.TextBox
        Me.txt_GammaVFeu = New System.Windows.Forms.TextBox
        Me.etq_EgalMFeu = New System.Windows.Forms.Label
        Me.etq_EgalVFeu = New System.Windows.Forms.Label
        Me.img_GammaCFeu = New System.Windows.Forms.PictureBox
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.grp_Entete = New System.Windows.Forms.GroupBox
        Me.etq_Entete = New System.Windows.Forms.Label
        Me.grp_Outils = New System.Windows.Forms.GroupBox
        Me.cmd_ReInit = New System.Windows.Forms.Button
        Me.chk_SetAsDefaut = New System.Windows.Forms.CheckBox
        Me.etq_Rinit = New System.Windows.Forms.Label
        Me.Err_GammaGSup = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaGInf = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaQ = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaM0 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaM1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grp_Accompagnement = New System.Windows.Forms.GroupBox
        Me.pan_Apply = New System.Windows.Forms.Panel
        Me.etq_Pour = New System.Windows.Forms.Label
        Me.etq_ApplyTable = New System.Windows.Forms.Label
        Me.cmb_Category = New System.Windows.Forms.ComboBox
        Me.btn_Apply = New System.Windows.Forms.Button
        Me.pan_Table = New System.Windows.Forms.Panel
        Me.txt_Q1Psi0 = New System.Windows.Forms.TextBox
        Me.txt_Q1 = New System.Windows.Forms.TextBox
        Me.img_Psi0 = New System.Windows.Forms.PictureBox
        Me.txt_Q1Psi2 = New System.Windows.Forms.TextBox
        Me.txt_Q2Psi0 = New System.Windows.Forms.TextBox
        Me.txt_Q1Psi1 = New System.Windows.Forms.TextBox
        Me.txt_Q2 = New System.Windows.Forms.TextBox
        Me.img_Psi2 = New System.Windows.Forms.PictureBox
        Me.txt_Q2Psi1 = New System.Windows.Forms.TextBox
        Me.img_Psi1 = New System.Windows.Forms.PictureBox
        Me.txt_Q2Psi2 = New System.Windows.Forms.TextBox
        Me.etq_Q2 = New System.Windows.Forms.Label
        Me.etq_Q1 = New System.Windows.Forms.Label
        Me.etq_PsiDefaut = New System.Windows.Forms.Label
        Me.Err_GammaM2 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaMFeu = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaC = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaV = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaCFeu = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaVFeu = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaV2 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaS = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GammaP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.pan_Warning = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.etq_WarningMain = New System.Windows.Forms.Label
        Me.etq_Warning = New System.Windows.Forms.Label
        Me.grp_Charges.SuspendLayout()
        CType(Me.img_GammaQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaGInf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaGSup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Resistances.SuspendLayout()
        Me.pan_DoubleGammaV.SuspendLayout()
        CType(Me.img_Warning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabGamma.SuspendLayout()
        Me.pan_GammaSteel.SuspendLayout()
        Me.pan_GammaSlab.SuspendLayout()
        CType(Me.img_GammaP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaV2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaM0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaM1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaM2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_GammaFire.SuspendLayout()
        CType(Me.img_GammaMFeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaVFeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_GammaCFeu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Entete.SuspendLayout()
        Me.grp_Outils.SuspendLayout()
        CType(Me.Err_GammaGSup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaGInf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaM0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaM1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Accompagnement.SuspendLayout()
        Me.pan_Apply.SuspendLayout()
        Me.pan_Table.SuspendLayout()
        CType(Me.img_Psi0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Psi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Psi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaM2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaMFeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaCFeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaVFeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaV2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GammaP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_Warning.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grp_Charges
        '
        Me.grp_Charges.Controls.Add(Me.img_GammaQ)
        Me.grp_Charges.Controls.Add(Me.img_GammaGInf)
        Me.grp_Charges.Controls.Add(Me.img_GammaGSup)
        Me.grp_Charges.Controls.Add(Me.Label7)
        Me.grp_Charges.Controls.Add(Me.txt_GammaQ)
        Me.grp_Charges.Controls.Add(Me.Label4)
        Me.grp_Charges.Controls.Add(Me.txt_GammaGInf)
        Me.grp_Charges.Controls.Add(Me.Label3)
        Me.grp_Charges.Controls.Add(Me.txt_GammaGSup)
        Me.grp_Charges.Location = New System.Drawing.Point(12, 71)
        Me.grp_Charges.Name = "grp_Charges"
        Me.grp_Charges.Size = New System.Drawing.Size(181, 108)
        Me.grp_Charges.TabIndex = 0
        Me.grp_Charges.TabStop = False
        Me.grp_Charges.Text = "grp_Charges"
        '
        'img_GammaQ
        '
        Me.img_GammaQ.Location = New System.Drawing.Point(19, 71)
        Me.img_GammaQ.Name = "img_GammaQ"
        Me.img_GammaQ.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaQ.TabIndex = 16
        Me.img_GammaQ.TabStop = False
        '
        'img_GammaGInf
        '
        Me.img_GammaGInf.Location = New System.Drawing.Point(19, 50)
        Me.img_GammaGInf.Name = "img_GammaGInf"
        Me.img_GammaGInf.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaGInf.TabIndex = 15
        Me.img_GammaGInf.TabStop = False
        '
        'img_GammaGSup
        '
        Me.img_GammaGSup.Location = New System.Drawing.Point(19, 29)
        Me.img_GammaGSup.Name = "img_GammaGSup"
        Me.img_GammaGSup.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaGSup.TabIndex = 14
        Me.img_GammaGSup.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(70, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "="
        '
        'txt_GammaQ
        '
        Me.txt_GammaQ.Location = New System.Drawing.Point(89, 71)
        Me.txt_GammaQ.Name = "txt_GammaQ"
        Me.txt_GammaQ.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaQ.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(70, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "="
        '
        'txt_GammaGInf
        '
        Me.txt_GammaGInf.Location = New System.Drawing.Point(89, 50)
        Me.txt_GammaGInf.Name = "txt_GammaGInf"
        Me.txt_GammaGInf.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaGInf.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(70, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "="
        '
        'txt_GammaGSup
        '
        Me.txt_GammaGSup.Location = New System.Drawing.Point(89, 29)
        Me.txt_GammaGSup.Name = "txt_GammaGSup"
        Me.txt_GammaGSup.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaGSup.TabIndex = 0
        '
        'cmd_Precedent
        '
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(330, 302)
        Me.cmd_Precedent.Name = "cmd_Precedent"
        Me.cmd_Precedent.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Precedent.TabIndex = 5
        Me.cmd_Precedent.Text = "cmd_Precedent"
        Me.cmd_Precedent.UseVisualStyleBackColor = True
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(418, 302)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 3
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(506, 302)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 4
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_Resistances
        '
        Me.grp_Resistances.Controls.Add(Me.pan_DoubleGammaV)
        Me.grp_Resistances.Controls.Add(Me.pan_GammaSlab)
        Me.grp_Resistances.Controls.Add(Me.TabGamma)
        Me.grp_Resistances.Controls.Add(Me.pan_GammaSteel)
        Me.grp_Resistances.Controls.Add(Me.pan_GammaFire)
        Me.grp_Resistances.Location = New System.Drawing.Point(407, 71)
        Me.grp_Resistances.Name = "grp_Resistances"
        Me.grp_Resistances.Size = New System.Drawing.Size(184, 224)
        Me.grp_Resistances.TabIndex = 1
        Me.grp_Resistances.TabStop = False
        Me.grp_Resistances.Text = "grp_Resistances"
        '
        'pan_DoubleGammaV
        '
        Me.pan_DoubleGammaV.Controls.Add(Me.img_Warning)
        Me.pan_DoubleGammaV.Controls.Add(Me.chk_DoubleGammaV)
        Me.pan_DoubleGammaV.Location = New System.Drawing.Point(6, 125)
        Me.pan_DoubleGammaV.Name = "pan_DoubleGammaV"
        Me.pan_DoubleGammaV.Size = New System.Drawing.Size(168, 55)
        Me.pan_DoubleGammaV.TabIndex = 8
        '
        'img_Warning
        '
        Me.img_Warning.Image = CType(resources.GetObject("img_Warning.Image"), System.Drawing.Image)
        Me.img_Warning.Location = New System.Drawing.Point(3, 27)
        Me.img_Warning.Name = "img_Warning"
        Me.img_Warning.Size = New System.Drawing.Size(25, 26)
        Me.img_Warning.TabIndex = 23
        Me.img_Warning.TabStop = False
        '
        'chk_DoubleGammaV
        '
        Me.chk_DoubleGammaV.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chk_DoubleGammaV.Location = New System.Drawing.Point(13, 5)
        Me.chk_DoubleGammaV.Name = "chk_DoubleGammaV"
        Me.chk_DoubleGammaV.Size = New System.Drawing.Size(152, 48)
        Me.chk_DoubleGammaV.TabIndex = 14
        Me.chk_DoubleGammaV.Text = "chk_DoubleGammaV"
        Me.chk_DoubleGammaV.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chk_DoubleGammaV.UseVisualStyleBackColor = True
        '
        'TabGamma
        '
        Me.TabGamma.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabGamma.Controls.Add(Me.TabSteel)
        Me.TabGamma.Controls.Add(Me.TabSlab)
        Me.TabGamma.Controls.Add(Me.TabFire)
        Me.TabGamma.Location = New System.Drawing.Point(6, 18)
        Me.TabGamma.Name = "TabGamma"
        Me.TabGamma.SelectedIndex = 0
        Me.TabGamma.Size = New System.Drawing.Size(172, 24)
        Me.TabGamma.TabIndex = 42
        '
        'TabSteel
        '
        Me.TabSteel.Location = New System.Drawing.Point(4, 22)
        Me.TabSteel.Name = "TabSteel"
        Me.TabSteel.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSteel.Size = New System.Drawing.Size(164, 0)
        Me.TabSteel.TabIndex = 0
        Me.TabSteel.Text = "TabPage1"
        Me.TabSteel.UseVisualStyleBackColor = True
        '
        'TabSlab
        '
        Me.TabSlab.Location = New System.Drawing.Point(4, 22)
        Me.TabSlab.Name = "TabSlab"
        Me.TabSlab.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSlab.Size = New System.Drawing.Size(164, 0)
        Me.TabSlab.TabIndex = 1
        Me.TabSlab.Text = "TabPage2"
        Me.TabSlab.UseVisualStyleBackColor = True
        '
        'TabFire
        '
        Me.TabFire.Location = New System.Drawing.Point(4, 22)
        Me.TabFire.Name = "TabFire"
        Me.TabFire.Size = New System.Drawing.Size(164, 0)
        Me.TabFire.TabIndex = 2
        Me.TabFire.Text = "TabPage1"
        Me.TabFire.UseVisualStyleBackColor = True
        '
        'pan_GammaSteel
        '
        Me.pan_GammaSteel.Controls.Add(Me.txt_GammaM0)
        Me.pan_GammaSteel.Controls.Add(Me.etq_EgalM0)
        Me.pan_GammaSteel.Controls.Add(Me.txt_GammaM1)
        Me.pan_GammaSteel.Controls.Add(Me.etq_EgalM1)
        Me.pan_GammaSteel.Controls.Add(Me.img_GammaM0)
        Me.pan_GammaSteel.Controls.Add(Me.img_GammaM1)
        Me.pan_GammaSteel.Controls.Add(Me.txt_GammaM2)
        Me.pan_GammaSteel.Controls.Add(Me.etq_EgalM2)
        Me.pan_GammaSteel.Controls.Add(Me.img_GammaM2)
        Me.pan_GammaSteel.Location = New System.Drawing.Point(6, 48)
        Me.pan_GammaSteel.Name = "pan_GammaSteel"
        Me.pan_GammaSteel.Size = New System.Drawing.Size(168, 70)
        Me.pan_GammaSteel.TabIndex = 39
        '
        'txt_GammaM0
        '
        Me.txt_GammaM0.Location = New System.Drawing.Point(71, 3)
        Me.txt_GammaM0.Name = "txt_GammaM0"
        Me.txt_GammaM0.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaM0.TabIndex = 0
        '
        'pan_GammaSlab
        '
        Me.pan_GammaSlab.Controls.Add(Me.etq_619)
        Me.pan_GammaSlab.Controls.Add(Me.etq_618)
        Me.pan_GammaSlab.Controls.Add(Me.img_GammaP)
        Me.pan_GammaSlab.Controls.Add(Me.etq_EgalP)
        Me.pan_GammaSlab.Controls.Add(Me.txt_GammaP)
        Me.pan_GammaSlab.Controls.Add(Me.img_GammaC)
        Me.pan_GammaSlab.Controls.Add(Me.txt_GammaC)
        Me.pan_GammaSlab.Controls.Add(Me.img_GammaS)
        Me.pan_GammaSlab.Controls.Add(Me.etq_EgalC)
        Me.pan_GammaSlab.Controls.Add(Me.etq_EgalS)
        Me.pan_GammaSlab.Controls.Add(Me.txt_GammaV)
        Me.pan_GammaSlab.Controls.Add(Me.txt_GammaS)
        Me.pan_GammaSlab.Controls.Add(Me.etq_EgalV)
        Me.pan_GammaSlab.Controls.Add(Me.img_GammaV2)
        Me.pan_GammaSlab.Controls.Add(Me.img_GammaV)
        Me.pan_GammaSlab.Controls.Add(Me.etq_EgalV2)
        Me.pan_GammaSlab.Controls.Add(Me.txt_GammaV2)
        Me.pan_GammaSlab.Location = New System.Drawing.Point(177, 54)
        Me.pan_GammaSlab.Name = "pan_GammaSlab"
        Me.pan_GammaSlab.Size = New System.Drawing.Size(163, 110)
        Me.pan_GammaSlab.TabIndex = 40
        '
        'etq_619
        '
        Me.etq_619.AutoSize = True
        Me.etq_619.Location = New System.Drawing.Point(128, 48)
        Me.etq_619.Name = "etq_619"
        Me.etq_619.Size = New System.Drawing.Size(34, 13)
        Me.etq_619.TabIndex = 43
        Me.etq_619.Text = "(6.19)"
        '
        'etq_618
        '
        Me.etq_618.AutoSize = True
        Me.etq_618.Location = New System.Drawing.Point(128, 27)
        Me.etq_618.Name = "etq_618"
        Me.etq_618.Size = New System.Drawing.Size(34, 13)
        Me.etq_618.TabIndex = 42
        Me.etq_618.Text = "(6.18)"
        '
        'img_GammaP
        '
        Me.img_GammaP.Location = New System.Drawing.Point(3, 87)
        Me.img_GammaP.Name = "img_GammaP"
        Me.img_GammaP.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaP.TabIndex = 41
        Me.img_GammaP.TabStop = False
        '
        'etq_EgalP
        '
        Me.etq_EgalP.AutoSize = True
        Me.etq_EgalP.Location = New System.Drawing.Point(52, 90)
        Me.etq_EgalP.Name = "etq_EgalP"
        Me.etq_EgalP.Size = New System.Drawing.Size(13, 13)
        Me.etq_EgalP.TabIndex = 40
        Me.etq_EgalP.Text = "="
        '
        'txt_GammaP
        '
        Me.txt_GammaP.Location = New System.Drawing.Point(71, 87)
        Me.txt_GammaP.Name = "txt_GammaP"
        Me.txt_GammaP.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaP.TabIndex = 39
        '
        'img_GammaC
        '
        Me.img_GammaC.Location = New System.Drawing.Point(3, 3)
        Me.img_GammaC.Name = "img_GammaC"
        Me.img_GammaC.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaC.TabIndex = 20
        Me.img_GammaC.TabStop = False
        '
        'txt_GammaC
        '
        Me.txt_GammaC.Location = New System.Drawing.Point(71, 3)
        Me.txt_GammaC.Name = "txt_GammaC"
        Me.txt_GammaC.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaC.TabIndex = 4
        '
        'img_GammaS
        '
        Me.img_GammaS.Location = New System.Drawing.Point(3, 66)
        Me.img_GammaS.Name = "img_GammaS"
        Me.img_GammaS.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaS.TabIndex = 38
        Me.img_GammaS.TabStop = False
        '
        'etq_EgalC
        '
        Me.etq_EgalC.AutoSize = True
        Me.etq_EgalC.Location = New System.Drawing.Point(52, 6)
        Me.etq_EgalC.Name = "etq_EgalC"
        Me.etq_EgalC.Size = New System.Drawing.Size(13, 13)
        Me.etq_EgalC.TabIndex = 19
        Me.etq_EgalC.Text = "="
        '
        'etq_EgalS
        '
        Me.etq_EgalS.AutoSize = True
        Me.etq_EgalS.Location = New System.Drawing.Point(52, 69)
        Me.etq_EgalS.Name = "etq_EgalS"
        Me.etq_EgalS.Size = New System.Drawing.Size(13, 13)
        Me.etq_EgalS.TabIndex = 37
        Me.etq_EgalS.Text = "="
        '
        'txt_GammaV
        '
        Me.txt_GammaV.Location = New System.Drawing.Point(71, 24)
        Me.txt_GammaV.Name = "txt_GammaV"
        Me.txt_GammaV.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaV.TabIndex = 5
        '
        'txt_GammaS
        '
        Me.txt_GammaS.Location = New System.Drawing.Point(71, 66)
        Me.txt_GammaS.Name = "txt_GammaS"
        Me.txt_GammaS.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaS.TabIndex = 36
        '
        'etq_EgalV
        '
        Me.etq_EgalV.AutoSize = True
        Me.etq_EgalV.Location = New System.Drawing.Point(52, 27)
        Me.etq_EgalV.Name = "etq_EgalV"
        Me.etq_EgalV.Size = New System.Drawing.Size(13, 13)
        Me.etq_EgalV.TabIndex = 22
        Me.etq_EgalV.Text = "="
        '
        'img_GammaV2
        '
        Me.img_GammaV2.Location = New System.Drawing.Point(3, 45)
        Me.img_GammaV2.Name = "img_GammaV2"
        Me.img_GammaV2.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaV2.TabIndex = 35
        Me.img_GammaV2.TabStop = False
        '
        'img_GammaV
        '
        Me.img_GammaV.Location = New System.Drawing.Point(3, 24)
        Me.img_GammaV.Name = "img_GammaV"
        Me.img_GammaV.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaV.TabIndex = 23
        Me.img_GammaV.TabStop = False
        '
        'etq_EgalV2
        '
        Me.etq_EgalV2.AutoSize = True
        Me.etq_EgalV2.Location = New System.Drawing.Point(52, 48)
        Me.etq_EgalV2.Name = "etq_EgalV2"
        Me.etq_EgalV2.Size = New System.Drawing.Size(13, 13)
        Me.etq_EgalV2.TabIndex = 34
        Me.etq_EgalV2.Text = "="
        '
        'txt_GammaV2
        '
        Me.txt_GammaV2.Location = New System.Drawing.Point(71, 45)
        Me.txt_GammaV2.Name = "txt_GammaV2"
        Me.txt_GammaV2.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaV2.TabIndex = 33
        '
        'etq_EgalM0
        '
        Me.etq_EgalM0.AutoSize = True
        Me.etq_EgalM0.Location = New System.Drawing.Point(52, 6)
        Me.etq_EgalM0.Name = "etq_EgalM0"
        Me.etq_EgalM0.Size = New System.Drawing.Size(13, 13)
        Me.etq_EgalM0.TabIndex = 6
        Me.etq_EgalM0.Text = "="
        '
        'txt_GammaM1
        '
        Me.txt_GammaM1.Location = New System.Drawing.Point(71, 24)
        Me.txt_GammaM1.Name = "txt_GammaM1"
        Me.txt_GammaM1.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaM1.TabIndex = 1
        '
        'etq_EgalM1
        '
        Me.etq_EgalM1.AutoSize = True
        Me.etq_EgalM1.Location = New System.Drawing.Point(52, 27)
        Me.etq_EgalM1.Name = "etq_EgalM1"
        Me.etq_EgalM1.Size = New System.Drawing.Size(13, 13)
        Me.etq_EgalM1.TabIndex = 11
        Me.etq_EgalM1.Text = "="
        '
        'img_GammaM0
        '
        Me.img_GammaM0.Location = New System.Drawing.Point(3, 3)
        Me.img_GammaM0.Name = "img_GammaM0"
        Me.img_GammaM0.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaM0.TabIndex = 13
        Me.img_GammaM0.TabStop = False
        '
        'img_GammaM1
        '
        Me.img_GammaM1.Location = New System.Drawing.Point(3, 24)
        Me.img_GammaM1.Name = "img_GammaM1"
        Me.img_GammaM1.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaM1.TabIndex = 14
        Me.img_GammaM1.TabStop = False
        '
        'txt_GammaM2
        '
        Me.txt_GammaM2.Location = New System.Drawing.Point(71, 45)
        Me.txt_GammaM2.Name = "txt_GammaM2"
        Me.txt_GammaM2.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaM2.TabIndex = 2
        '
        'etq_EgalM2
        '
        Me.etq_EgalM2.AutoSize = True
        Me.etq_EgalM2.Location = New System.Drawing.Point(52, 48)
        Me.etq_EgalM2.Name = "etq_EgalM2"
        Me.etq_EgalM2.Size = New System.Drawing.Size(13, 13)
        Me.etq_EgalM2.TabIndex = 16
        Me.etq_EgalM2.Text = "="
        '
        'img_GammaM2
        '
        Me.img_GammaM2.Location = New System.Drawing.Point(3, 45)
        Me.img_GammaM2.Name = "img_GammaM2"
        Me.img_GammaM2.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaM2.TabIndex = 17
        Me.img_GammaM2.TabStop = False
        '
        'pan_GammaFire
        '
        Me.pan_GammaFire.Controls.Add(Me.img_GammaMFeu)
        Me.pan_GammaFire.Controls.Add(Me.etq_EgalCFeu)
        Me.pan_GammaFire.Controls.Add(Me.txt_GammaMFeu)
        Me.pan_GammaFire.Controls.Add(Me.img_GammaVFeu)
        Me.pan_GammaFire.Controls.Add(Me.txt_GammaCFeu)
        Me.pan_GammaFire.Controls.Add(Me.txt_GammaVFeu)
        Me.pan_GammaFire.Controls.Add(Me.etq_EgalMFeu)
        Me.pan_GammaFire.Controls.Add(Me.etq_EgalVFeu)
        Me.pan_GammaFire.Controls.Add(Me.img_GammaCFeu)
        Me.pan_GammaFire.Location = New System.Drawing.Point(11, 156)
        Me.pan_GammaFire.Name = "pan_GammaFire"
        Me.pan_GammaFire.Size = New System.Drawing.Size(163, 70)
        Me.pan_GammaFire.TabIndex = 41
        '
        'img_GammaMFeu
        '
        Me.img_GammaMFeu.Location = New System.Drawing.Point(3, 3)
        Me.img_GammaMFeu.Name = "img_GammaMFeu"
        Me.img_GammaMFeu.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaMFeu.TabIndex = 26
        Me.img_GammaMFeu.TabStop = False
        '
        'etq_EgalCFeu
        '
        Me.etq_EgalCFeu.AutoSize = True
        Me.etq_EgalCFeu.Location = New System.Drawing.Point(52, 27)
        Me.etq_EgalCFeu.Name = "etq_EgalCFeu"
        Me.etq_EgalCFeu.Size = New System.Drawing.Size(13, 13)
        Me.etq_EgalCFeu.TabIndex = 28
        Me.etq_EgalCFeu.Text = "="
        '
        'txt_GammaMFeu
        '
        Me.txt_GammaMFeu.Location = New System.Drawing.Point(71, 3)
        Me.txt_GammaMFeu.Name = "txt_GammaMFeu"
        Me.txt_GammaMFeu.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaMFeu.TabIndex = 3
        '
        'img_GammaVFeu
        '
        Me.img_GammaVFeu.Location = New System.Drawing.Point(3, 45)
        Me.img_GammaVFeu.Name = "img_GammaVFeu"
        Me.img_GammaVFeu.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaVFeu.TabIndex = 32
        Me.img_GammaVFeu.TabStop = False
        '
        'txt_GammaCFeu
        '
        Me.txt_GammaCFeu.Location = New System.Drawing.Point(71, 24)
        Me.txt_GammaCFeu.Name = "txt_GammaCFeu"
        Me.txt_GammaCFeu.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaCFeu.TabIndex = 27
        '
        'txt_GammaVFeu
        '
        Me.txt_GammaVFeu.Location = New System.Drawing.Point(71, 45)
        Me.txt_GammaVFeu.Name = "txt_GammaVFeu"
        Me.txt_GammaVFeu.Size = New System.Drawing.Size(56, 20)
        Me.txt_GammaVFeu.TabIndex = 30
        '
        'etq_EgalMFeu
        '
        Me.etq_EgalMFeu.AutoSize = True
        Me.etq_EgalMFeu.Location = New System.Drawing.Point(52, 6)
        Me.etq_EgalMFeu.Name = "etq_EgalMFeu"
        Me.etq_EgalMFeu.Size = New System.Drawing.Size(13, 13)
        Me.etq_EgalMFeu.TabIndex = 25
        Me.etq_EgalMFeu.Text = "="
        '
        'etq_EgalVFeu
        '
        Me.etq_EgalVFeu.AutoSize = True
        Me.etq_EgalVFeu.Location = New System.Drawing.Point(52, 48)
        Me.etq_EgalVFeu.Name = "etq_EgalVFeu"
        Me.etq_EgalVFeu.Size = New System.Drawing.Size(13, 13)
        Me.etq_EgalVFeu.TabIndex = 31
        Me.etq_EgalVFeu.Text = "="
        '
        'img_GammaCFeu
        '
        Me.img_GammaCFeu.Location = New System.Drawing.Point(3, 24)
        Me.img_GammaCFeu.Name = "img_GammaCFeu"
        Me.img_GammaCFeu.Size = New System.Drawing.Size(45, 20)
        Me.img_GammaCFeu.TabIndex = 29
        Me.img_GammaCFeu.TabStop = False
        '
        'grp_Entete
        '
        Me.grp_Entete.Controls.Add(Me.etq_Entete)
        Me.grp_Entete.Location = New System.Drawing.Point(12, 12)
        Me.grp_Entete.Name = "grp_Entete"
        Me.grp_Entete.Size = New System.Drawing.Size(579, 53)
        Me.grp_Entete.TabIndex = 7
        Me.grp_Entete.TabStop = False
        Me.grp_Entete.Text = "grp_Entete"
        '
        'etq_Entete
        '
        Me.etq_Entete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Entete.ForeColor = System.Drawing.Color.RoyalBlue
        Me.etq_Entete.Location = New System.Drawing.Point(6, 22)
        Me.etq_Entete.Name = "etq_Entete"
        Me.etq_Entete.Size = New System.Drawing.Size(567, 17)
        Me.etq_Entete.TabIndex = 0
        Me.etq_Entete.Text = "etq_Entete"
        Me.etq_Entete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_Outils
        '
        Me.grp_Outils.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_Outils.Controls.Add(Me.cmd_ReInit)
        Me.grp_Outils.Controls.Add(Me.chk_SetAsDefaut)
        Me.grp_Outils.Controls.Add(Me.etq_Rinit)
        Me.grp_Outils.Location = New System.Drawing.Point(12, 185)
        Me.grp_Outils.Name = "grp_Outils"
        Me.grp_Outils.Size = New System.Drawing.Size(181, 111)
        Me.grp_Outils.TabIndex = 6
        Me.grp_Outils.TabStop = False
        Me.grp_Outils.Text = "GroupBox1"
        '
        'cmd_ReInit
        '
        Me.cmd_ReInit.Location = New System.Drawing.Point(51, 68)
        Me.cmd_ReInit.Name = "cmd_ReInit"
        Me.cmd_ReInit.Size = New System.Drawing.Size(82, 24)
        Me.cmd_ReInit.TabIndex = 0
        Me.cmd_ReInit.Text = "Button1"
        Me.cmd_ReInit.UseVisualStyleBackColor = True
        '
        'chk_SetAsDefaut
        '
        Me.chk_SetAsDefaut.Location = New System.Drawing.Point(13, 28)
        Me.chk_SetAsDefaut.Name = "chk_SetAsDefaut"
        Me.chk_SetAsDefaut.Size = New System.Drawing.Size(162, 34)
        Me.chk_SetAsDefaut.TabIndex = 13
        Me.chk_SetAsDefaut.Text = "CheckBox1"
        Me.chk_SetAsDefaut.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chk_SetAsDefaut.UseVisualStyleBackColor = True
        '
        'etq_Rinit
        '
        Me.etq_Rinit.Location = New System.Drawing.Point(10, 35)
        Me.etq_Rinit.Name = "etq_Rinit"
        Me.etq_Rinit.Size = New System.Drawing.Size(153, 18)
        Me.etq_Rinit.TabIndex = 13
        Me.etq_Rinit.Text = "etq_Rinit"
        Me.etq_Rinit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Err_GammaGSup
        '
        Me.Err_GammaGSup.ContainerControl = Me
        '
        'Err_GammaGInf
        '
        Me.Err_GammaGInf.ContainerControl = Me
        '
        'Err_GammaQ
        '
        Me.Err_GammaQ.ContainerControl = Me
        '
        'Err_GammaM0
        '
        Me.Err_GammaM0.ContainerControl = Me
        '
        'Err_GammaM1
        '
        Me.Err_GammaM1.ContainerControl = Me
        '
        'grp_Accompagnement
        '
        Me.grp_Accompagnement.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_Accompagnement.Controls.Add(Me.pan_Apply)
        Me.grp_Accompagnement.Controls.Add(Me.pan_Table)
        Me.grp_Accompagnement.Controls.Add(Me.etq_Q2)
        Me.grp_Accompagnement.Controls.Add(Me.etq_Q1)
        Me.grp_Accompagnement.Controls.Add(Me.etq_PsiDefaut)
        Me.grp_Accompagnement.Location = New System.Drawing.Point(199, 71)
        Me.grp_Accompagnement.Name = "grp_Accompagnement"
        Me.grp_Accompagnement.Size = New System.Drawing.Size(202, 225)
        Me.grp_Accompagnement.TabIndex = 2
        Me.grp_Accompagnement.TabStop = False
        Me.grp_Accompagnement.Text = "grp_Accompagnement"
        '
        'pan_Apply
        '
        Me.pan_Apply.Controls.Add(Me.etq_Pour)
        Me.pan_Apply.Controls.Add(Me.etq_ApplyTable)
        Me.pan_Apply.Controls.Add(Me.cmb_Category)
        Me.pan_Apply.Controls.Add(Me.btn_Apply)
        Me.pan_Apply.Location = New System.Drawing.Point(6, 117)
        Me.pan_Apply.Name = "pan_Apply"
        Me.pan_Apply.Size = New System.Drawing.Size(190, 102)
        Me.pan_Apply.TabIndex = 22
        '
        'etq_Pour
        '
        Me.etq_Pour.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Pour.Location = New System.Drawing.Point(8, 54)
        Me.etq_Pour.Name = "etq_Pour"
        Me.etq_Pour.Size = New System.Drawing.Size(46, 16)
        Me.etq_Pour.TabIndex = 23
        Me.etq_Pour.Text = "etq_Pour"
        Me.etq_Pour.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_ApplyTable
        '
        Me.etq_ApplyTable.Location = New System.Drawing.Point(4, 6)
        Me.etq_ApplyTable.Name = "etq_ApplyTable"
        Me.etq_ApplyTable.Size = New System.Drawing.Size(183, 42)
        Me.etq_ApplyTable.TabIndex = 22
        Me.etq_ApplyTable.Text = "Import recommanded values of Table A1.1 in EN 1990"
        '
        'cmb_Category
        '
        Me.cmb_Category.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb_Category.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Category.FormattingEnabled = True
        Me.cmb_Category.Location = New System.Drawing.Point(60, 51)
        Me.cmb_Category.Name = "cmb_Category"
        Me.cmb_Category.Size = New System.Drawing.Size(96, 21)
        Me.cmb_Category.TabIndex = 21
        '
        'btn_Apply
        '
        Me.btn_Apply.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Apply.Location = New System.Drawing.Point(3, 75)
        Me.btn_Apply.Name = "btn_Apply"
        Me.btn_Apply.Size = New System.Drawing.Size(184, 23)
        Me.btn_Apply.TabIndex = 0
        Me.btn_Apply.Text = "btn_Apply"
        Me.btn_Apply.UseVisualStyleBackColor = True
        '
        'pan_Table
        '
        Me.pan_Table.Controls.Add(Me.txt_Q1Psi0)
        Me.pan_Table.Controls.Add(Me.txt_Q1)
        Me.pan_Table.Controls.Add(Me.img_Psi0)
        Me.pan_Table.Controls.Add(Me.txt_Q1Psi2)
        Me.pan_Table.Controls.Add(Me.txt_Q2Psi0)
        Me.pan_Table.Controls.Add(Me.txt_Q1Psi1)
        Me.pan_Table.Controls.Add(Me.txt_Q2)
        Me.pan_Table.Controls.Add(Me.img_Psi2)
        Me.pan_Table.Controls.Add(Me.txt_Q2Psi1)
        Me.pan_Table.Controls.Add(Me.img_Psi1)
        Me.pan_Table.Controls.Add(Me.txt_Q2Psi2)
        Me.pan_Table.Location = New System.Drawing.Point(15, 75)
        Me.pan_Table.Name = "pan_Table"
        Me.pan_Table.Size = New System.Drawing.Size(170, 83)
        Me.pan_Table.TabIndex = 21
        '
        'txt_Q1Psi0
        '
        Me.txt_Q1Psi0.Location = New System.Drawing.Point(51, 22)
        Me.txt_Q1Psi0.Name = "txt_Q1Psi0"
        Me.txt_Q1Psi0.Size = New System.Drawing.Size(56, 20)
        Me.txt_Q1Psi0.TabIndex = 0
        Me.txt_Q1Psi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Q1
        '
        Me.txt_Q1.Location = New System.Drawing.Point(51, 3)
        Me.txt_Q1.Name = "txt_Q1"
        Me.txt_Q1.Size = New System.Drawing.Size(56, 20)
        Me.txt_Q1.TabIndex = 6
        Me.txt_Q1.TabStop = False
        Me.txt_Q1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'img_Psi0
        '
        Me.img_Psi0.Location = New System.Drawing.Point(7, 22)
        Me.img_Psi0.Name = "img_Psi0"
        Me.img_Psi0.Size = New System.Drawing.Size(45, 20)
        Me.img_Psi0.TabIndex = 0
        Me.img_Psi0.TabStop = False
        '
        'txt_Q1Psi2
        '
        Me.txt_Q1Psi2.Location = New System.Drawing.Point(51, 60)
        Me.txt_Q1Psi2.Name = "txt_Q1Psi2"
        Me.txt_Q1Psi2.Size = New System.Drawing.Size(56, 20)
        Me.txt_Q1Psi2.TabIndex = 2
        Me.txt_Q1Psi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Q2Psi0
        '
        Me.txt_Q2Psi0.Location = New System.Drawing.Point(106, 22)
        Me.txt_Q2Psi0.Name = "txt_Q2Psi0"
        Me.txt_Q2Psi0.Size = New System.Drawing.Size(56, 20)
        Me.txt_Q2Psi0.TabIndex = 3
        Me.txt_Q2Psi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Q1Psi1
        '
        Me.txt_Q1Psi1.Location = New System.Drawing.Point(51, 41)
        Me.txt_Q1Psi1.Name = "txt_Q1Psi1"
        Me.txt_Q1Psi1.Size = New System.Drawing.Size(56, 20)
        Me.txt_Q1Psi1.TabIndex = 1
        Me.txt_Q1Psi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Q2
        '
        Me.txt_Q2.Location = New System.Drawing.Point(106, 3)
        Me.txt_Q2.Name = "txt_Q2"
        Me.txt_Q2.Size = New System.Drawing.Size(56, 20)
        Me.txt_Q2.TabIndex = 7
        Me.txt_Q2.TabStop = False
        Me.txt_Q2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'img_Psi2
        '
        Me.img_Psi2.Location = New System.Drawing.Point(7, 60)
        Me.img_Psi2.Name = "img_Psi2"
        Me.img_Psi2.Size = New System.Drawing.Size(45, 20)
        Me.img_Psi2.TabIndex = 17
        Me.img_Psi2.TabStop = False
        '
        'txt_Q2Psi1
        '
        Me.txt_Q2Psi1.Location = New System.Drawing.Point(106, 41)
        Me.txt_Q2Psi1.Name = "txt_Q2Psi1"
        Me.txt_Q2Psi1.Size = New System.Drawing.Size(56, 20)
        Me.txt_Q2Psi1.TabIndex = 4
        Me.txt_Q2Psi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'img_Psi1
        '
        Me.img_Psi1.Location = New System.Drawing.Point(7, 41)
        Me.img_Psi1.Name = "img_Psi1"
        Me.img_Psi1.Size = New System.Drawing.Size(45, 20)
        Me.img_Psi1.TabIndex = 16
        Me.img_Psi1.TabStop = False
        '
        'txt_Q2Psi2
        '
        Me.txt_Q2Psi2.Location = New System.Drawing.Point(106, 60)
        Me.txt_Q2Psi2.Name = "txt_Q2Psi2"
        Me.txt_Q2Psi2.Size = New System.Drawing.Size(56, 20)
        Me.txt_Q2Psi2.TabIndex = 5
        Me.txt_Q2Psi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'etq_Q2
        '
        Me.etq_Q2.Location = New System.Drawing.Point(14, 50)
        Me.etq_Q2.Name = "etq_Q2"
        Me.etq_Q2.Size = New System.Drawing.Size(164, 14)
        Me.etq_Q2.TabIndex = 19
        Me.etq_Q2.Text = "etq_Q2"
        '
        'etq_Q1
        '
        Me.etq_Q1.Location = New System.Drawing.Point(14, 26)
        Me.etq_Q1.Name = "etq_Q1"
        Me.etq_Q1.Size = New System.Drawing.Size(164, 14)
        Me.etq_Q1.TabIndex = 18
        Me.etq_Q1.Text = "etq_Q1"
        '
        'etq_PsiDefaut
        '
        Me.etq_PsiDefaut.Location = New System.Drawing.Point(14, 25)
        Me.etq_PsiDefaut.Name = "etq_PsiDefaut"
        Me.etq_PsiDefaut.Size = New System.Drawing.Size(171, 39)
        Me.etq_PsiDefaut.TabIndex = 20
        Me.etq_PsiDefaut.Text = "etq_PsiDefaut"
        '
        'Err_GammaM2
        '
        Me.Err_GammaM2.ContainerControl = Me
        '
        'Err_GammaMFeu
        '
        Me.Err_GammaMFeu.ContainerControl = Me
        '
        'Err_GammaC
        '
        Me.Err_GammaC.ContainerControl = Me
        '
        'Err_GammaV
        '
        Me.Err_GammaV.ContainerControl = Me
        '
        'Err_GammaCFeu
        '
        Me.Err_GammaCFeu.ContainerControl = Me
        '
        'Err_GammaVFeu
        '
        Me.Err_GammaVFeu.ContainerControl = Me
        '
        'Err_GammaV2
        '
        Me.Err_GammaV2.ContainerControl = Me
        '
        'Err_GammaS
        '
        Me.Err_GammaS.ContainerControl = Me
        '
        'Err_GammaP
        '
        Me.Err_GammaP.ContainerControl = Me
        '
        'pan_Warning
        '
        Me.pan_Warning.BackColor = System.Drawing.Color.Gold
        Me.pan_Warning.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_Warning.Controls.Add(Me.PictureBox2)
        Me.pan_Warning.Controls.Add(Me.PictureBox1)
        Me.pan_Warning.Controls.Add(Me.etq_WarningMain)
        Me.pan_Warning.Controls.Add(Me.etq_Warning)
        Me.pan_Warning.Location = New System.Drawing.Point(618, 16)
        Me.pan_Warning.Name = "pan_Warning"
        Me.pan_Warning.Size = New System.Drawing.Size(206, 213)
        Me.pan_Warning.TabIndex = 29
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Equation_6_191
        Me.PictureBox2.Location = New System.Drawing.Point(3, 155)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(197, 52)
        Me.PictureBox2.TabIndex = 3
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Equation_6_183
        Me.PictureBox1.Location = New System.Drawing.Point(3, 98)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(197, 48)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'etq_WarningMain
        '
        Me.etq_WarningMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_WarningMain.ForeColor = System.Drawing.Color.MediumBlue
        Me.etq_WarningMain.Location = New System.Drawing.Point(3, 33)
        Me.etq_WarningMain.Name = "etq_WarningMain"
        Me.etq_WarningMain.Size = New System.Drawing.Size(198, 61)
        Me.etq_WarningMain.TabIndex = 1
        Me.etq_WarningMain.Text = resources.GetString("etq_WarningMain.Text")
        Me.etq_WarningMain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_Warning
        '
        Me.etq_Warning.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Warning.ForeColor = System.Drawing.Color.Red
        Me.etq_Warning.Location = New System.Drawing.Point(3, 8)
        Me.etq_Warning.Name = "etq_Warning"
        Me.etq_Warning.Size = New System.Drawing.Size(198, 22)
        Me.etq_Warning.TabIndex = 0
        Me.etq_Warning.Text = "etq_Warning"
        Me.etq_Warning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Frm_GammaFactors
        '
        Me.AcceptButton = Me.cmd_Valider
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Annuler
        Me.ClientSize = New System.Drawing.Size(600, 338)
        Me.Controls.Add(Me.pan_Warning)
        Me.Controls.Add(Me.grp_Accompagnement)
        Me.Controls.Add(Me.grp_Outils)
        Me.Controls.Add(Me.grp_Entete)
        Me.Controls.Add(Me.grp_Resistances)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.Controls.Add(Me.grp_Charges)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "162")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_GammaFactors"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_GammaFactors"
        Me.grp_Charges.ResumeLayout(False)
        Me.grp_Charges.PerformLayout()
        CType(Me.img_GammaQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaGInf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaGSup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Resistances.ResumeLayout(False)
        Me.pan_DoubleGammaV.ResumeLayout(False)
        CType(Me.img_Warning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabGamma.ResumeLayout(False)
        Me.pan_GammaSteel.ResumeLayout(False)
        Me.pan_GammaSteel.PerformLayout()
        Me.pan_GammaSlab.ResumeLayout(False)
        Me.pan_GammaSlab.PerformLayout()
        CType(Me.img_GammaP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaV2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaM0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaM1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaM2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_GammaFire.ResumeLayout(False)
        Me.pan_GammaFire.PerformLayout()
        CType(Me.img_GammaMFeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaVFeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_GammaCFeu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Entete.ResumeLayout(False)
        Me.grp_Outils.ResumeLayout(False)
        CType(Me.Err_GammaGSup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaGInf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaM0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaM1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Accompagnement.ResumeLayout(False)
        Me.pan_Apply.ResumeLayout(False)
        Me.pan_Table.ResumeLayout(False)
        Me.pan_Table.PerformLayout()
        CType(Me.img_Psi0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Psi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Psi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaM2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaMFeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaCFeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaVFeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaV2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GammaP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_Warning.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
