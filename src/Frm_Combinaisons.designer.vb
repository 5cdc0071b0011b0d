Partial Class Frm_Combinaisons
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmd_Precedent = New System.Windows.Forms.Button()
        Me.cmd_Annuler = New System.Windows.Forms.Button()
        Me.cmd_Valider = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Tab_ELU = New System.Windows.Forms.TabPage()
        Me.grp_ELUCustom = New System.Windows.Forms.GroupBox()
        Me.etq_ELU06_Q2 = New System.Windows.Forms.Label()
        Me.txt_ELU06_GQ2 = New System.Windows.Forms.TextBox()
        Me.txt_ELU06_GQ1 = New System.Windows.Forms.TextBox()
        Me.etq_ELU06_Q1 = New System.Windows.Forms.Label()
        Me.txt_ELU06_GG = New System.Windows.Forms.TextBox()
        Me.etq_ELU06_G = New System.Windows.Forms.Label()
        Me.etq_ELU05_Q2 = New System.Windows.Forms.Label()
        Me.txt_ELU05_GQ2 = New System.Windows.Forms.TextBox()
        Me.txt_ELU05_GQ1 = New System.Windows.Forms.TextBox()
        Me.etq_ELU05_Q1 = New System.Windows.Forms.Label()
        Me.txt_ELU05_GG = New System.Windows.Forms.TextBox()
        Me.etq_ELU05_G = New System.Windows.Forms.Label()
        Me.img_ELU_Eq06 = New System.Windows.Forms.PictureBox()
        Me.img_ELU_Eq05 = New System.Windows.Forms.PictureBox()
        Me.chk_ELUCombinaison06 = New System.Windows.Forms.CheckBox()
        Me.chk_ELUCombinaison05 = New System.Windows.Forms.CheckBox()
        Me.grp_ELUReglementaires = New System.Windows.Forms.GroupBox()
        Me.img_ELU_Eq04 = New System.Windows.Forms.PictureBox()
        Me.img_ELU_Eq03 = New System.Windows.Forms.PictureBox()
        Me.img_ELU_Eq02 = New System.Windows.Forms.PictureBox()
        Me.img_ELU_Eq01 = New System.Windows.Forms.PictureBox()
        Me.chk_ELUCombinaison04 = New System.Windows.Forms.CheckBox()
        Me.chk_ELUCombinaison03 = New System.Windows.Forms.CheckBox()
        Me.chk_ELUCombinaison02 = New System.Windows.Forms.CheckBox()
        Me.chk_ELUCombinaison01 = New System.Windows.Forms.CheckBox()
        Me.Tab_ELS = New System.Windows.Forms.TabPage()
        Me.grp_ELSCustom = New System.Windows.Forms.GroupBox()
        Me.etq_ELS06_Q2 = New System.Windows.Forms.Label()
        Me.txt_ELS06_GQ2 = New System.Windows.Forms.TextBox()
        Me.txt_ELS06_GQ1 = New System.Windows.Forms.TextBox()
        Me.etq_ELS06_Q1 = New System.Windows.Forms.Label()
        Me.txt_ELS06_GG = New System.Windows.Forms.TextBox()
        Me.etq_ELS06_G = New System.Windows.Forms.Label()
        Me.etq_ELS05_Q2 = New System.Windows.Forms.Label()
        Me.txt_ELS05_GQ2 = New System.Windows.Forms.TextBox()
        Me.txt_ELS05_GQ1 = New System.Windows.Forms.TextBox()
        Me.etq_ELS05_Q1 = New System.Windows.Forms.Label()
        Me.txt_ELS05_GG = New System.Windows.Forms.TextBox()
        Me.etq_ELS05_G = New System.Windows.Forms.Label()
        Me.img_ELS_Eq06 = New System.Windows.Forms.PictureBox()
        Me.img_ELS_Eq05 = New System.Windows.Forms.PictureBox()
        Me.chk_ELSCombinaison06 = New System.Windows.Forms.CheckBox()
        Me.chk_ELSCombinaison05 = New System.Windows.Forms.CheckBox()
        Me.grp_ELSReglementaires = New System.Windows.Forms.GroupBox()
        Me.img_ELS_Eq04 = New System.Windows.Forms.PictureBox()
        Me.img_ELS_Eq03 = New System.Windows.Forms.PictureBox()
        Me.img_ELS_Eq02 = New System.Windows.Forms.PictureBox()
        Me.img_ELS_Eq01 = New System.Windows.Forms.PictureBox()
        Me.chk_ELSCombinaison04 = New System.Windows.Forms.CheckBox()
        Me.chk_ELSCombinaison03 = New System.Windows.Forms.CheckBox()
        Me.chk_ELSCombinaison02 = New System.Windows.Forms.CheckBox()
        Me.chk_ELSCombinaison01 = New System.Windows.Forms.CheckBox()
        Me.Tab_ELC = New System.Windows.Forms.TabPage()
        Me.grp_AnnonceNonMixte = New System.Windows.Forms.GroupBox()
        Me.etq_AnnonceNonMixte = New System.Windows.Forms.Label()
        Me.Grp_ConstructionELS = New System.Windows.Forms.GroupBox()
        Me.txt_ConstructionELSGQC = New System.Windows.Forms.TextBox()
        Me.etq_ELCS02_QC = New System.Windows.Forms.Label()
        Me.txt_ConstructionELSGG = New System.Windows.Forms.TextBox()
        Me.etq_ELCS02_G = New System.Windows.Forms.Label()
        Me.img_ConstructionELS_Eq02 = New System.Windows.Forms.PictureBox()
        Me.img_ConstructionELS_Eq01 = New System.Windows.Forms.PictureBox()
        Me.chk_CombiELSConstruction02 = New System.Windows.Forms.CheckBox()
        Me.chk_CombiELSConstruction01 = New System.Windows.Forms.CheckBox()
        Me.Grp_ConstructionELU = New System.Windows.Forms.GroupBox()
        Me.txt_ConstructionELUGQC = New System.Windows.Forms.TextBox()
        Me.etq_ELCU02_QC = New System.Windows.Forms.Label()
        Me.txt_ConstructionELUGG = New System.Windows.Forms.TextBox()
        Me.etq_ELCU02_G = New System.Windows.Forms.Label()
        Me.img_ConstructionELU_Eq02 = New System.Windows.Forms.PictureBox()
        Me.img_ConstructionELU_Eq01 = New System.Windows.Forms.PictureBox()
        Me.chk_CombiELUConstruction02 = New System.Windows.Forms.CheckBox()
        Me.chk_CombiELUConstruction01 = New System.Windows.Forms.CheckBox()
        Me.Tab_Feu = New System.Windows.Forms.TabPage()
        Me.grp_FeuCustom = New System.Windows.Forms.GroupBox()
        Me.etq_Feu05_Q2 = New System.Windows.Forms.Label()
        Me.txt_Feu05_GQ2 = New System.Windows.Forms.TextBox()
        Me.txt_Feu05_GQ1 = New System.Windows.Forms.TextBox()
        Me.etq_Feu05_Q1 = New System.Windows.Forms.Label()
        Me.txt_Feu05_GG = New System.Windows.Forms.TextBox()
        Me.etq_Feu05_G = New System.Windows.Forms.Label()
        Me.etq_Feu04_Q2 = New System.Windows.Forms.Label()
        Me.txt_Feu04_GQ2 = New System.Windows.Forms.TextBox()
        Me.txt_Feu04_GQ1 = New System.Windows.Forms.TextBox()
        Me.etq_Feu04_Q1 = New System.Windows.Forms.Label()
        Me.txt_Feu04_GG = New System.Windows.Forms.TextBox()
        Me.etq_Feu04_G = New System.Windows.Forms.Label()
        Me.img_Feu_Eq05 = New System.Windows.Forms.PictureBox()
        Me.img_Feu_Eq04 = New System.Windows.Forms.PictureBox()
        Me.chk_FeuCombinaison05 = New System.Windows.Forms.CheckBox()
        Me.chk_FeuCombinaison04 = New System.Windows.Forms.CheckBox()
        Me.Grp_FeuReglementaires = New System.Windows.Forms.GroupBox()
        Me.img_Feu_Eq03 = New System.Windows.Forms.PictureBox()
        Me.img_Feu_Eq02 = New System.Windows.Forms.PictureBox()
        Me.img_Feu_Eq01 = New System.Windows.Forms.PictureBox()
        Me.chk_FeuCombinaison03 = New System.Windows.Forms.CheckBox()
        Me.chk_FeuCombinaison02 = New System.Windows.Forms.CheckBox()
        Me.chk_FeuCombinaison01 = New System.Windows.Forms.CheckBox()
        Me.Err_GGELU05 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GQ1ELU05 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GQ2ELU05 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GGELU06 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GQ1ELU06 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GQ2ELU06 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Err_GGELS05 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GQ1ELS05 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GQ2ELS05 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GGELS06 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GQ1ELS06 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GQ2ELS06 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GQ2Feu05 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GGFeu04 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GQ1Feu04 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GQ2Feu04 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GGFeu05 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GQ1Feu05 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GQCELCS = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GGELCU = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GQCELCU = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_GGELCS = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.Tab_ELU.SuspendLayout()
        Me.grp_ELUCustom.SuspendLayout()
        CType(Me.img_ELU_Eq06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_ELU_Eq05, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_ELUReglementaires.SuspendLayout()
        CType(Me.img_ELU_Eq04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_ELU_Eq03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_ELU_Eq02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_ELU_Eq01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_ELS.SuspendLayout()
        Me.grp_ELSCustom.SuspendLayout()
        CType(Me.img_ELS_Eq06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_ELS_Eq05, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_ELSReglementaires.SuspendLayout()
        CType(Me.img_ELS_Eq04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_ELS_Eq03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_ELS_Eq02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_ELS_Eq01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_ELC.SuspendLayout()
        Me.grp_AnnonceNonMixte.SuspendLayout()
        Me.Grp_ConstructionELS.SuspendLayout()
        CType(Me.img_ConstructionELS_Eq02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_ConstructionELS_Eq01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Grp_ConstructionELU.SuspendLayout()
        CType(Me.img_ConstructionELU_Eq02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_ConstructionELU_Eq01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Feu.SuspendLayout()
        Me.grp_FeuCustom.SuspendLayout()
        CType(Me.img_Feu_Eq05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Feu_Eq04, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Grp_FeuReglementaires.SuspendLayout()
        CType(Me.img_Feu_Eq03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Feu_Eq02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Feu_Eq01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GGELU05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GQ1ELU05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GQ2ELU05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GGELU06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GQ1ELU06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GQ2ELU06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GGELS05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GQ1ELS05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GQ2ELS05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GGELS06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GQ1ELS06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GQ2ELS06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GQ2Feu05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GGFeu04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GQ1Feu04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GQ2Feu04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GGFeu05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GQ1Feu05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GQCELCS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GGELCU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GQCELCU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_GGELCS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Precedent
        '
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(249, 447)
        Me.cmd_Precedent.Name = "cmd_Precedent"
        Me.cmd_Precedent.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Precedent.TabIndex = 16
        Me.cmd_Precedent.Text = "cmd_Precedent"
        Me.cmd_Precedent.UseVisualStyleBackColor = True
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(337, 447)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 15
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(425, 447)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 14
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.Tab_ELU)
        Me.TabControl1.Controls.Add(Me.Tab_ELS)
        Me.TabControl1.Controls.Add(Me.Tab_ELC)
        Me.TabControl1.Controls.Add(Me.Tab_Feu)
        Me.TabControl1.ItemSize = New System.Drawing.Size(261, 18)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(495, 429)
        Me.TabControl1.TabIndex = 17
        '
        'Tab_ELU
        '
        Me.Tab_ELU.Controls.Add(Me.grp_ELUCustom)
        Me.Tab_ELU.Controls.Add(Me.grp_ELUReglementaires)
        Me.Tab_ELU.Location = New System.Drawing.Point(4, 22)
        Me.Tab_ELU.Name = "Tab_ELU"
        Me.Tab_ELU.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_ELU.Size = New System.Drawing.Size(487, 403)
        Me.Tab_ELU.TabIndex = 0
        Me.Tab_ELU.Text = "Tab_ELU"
        Me.Tab_ELU.UseVisualStyleBackColor = True
        '
        'grp_ELUCustom
        '
        Me.grp_ELUCustom.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_ELUCustom.Controls.Add(Me.etq_ELU06_Q2)
        Me.grp_ELUCustom.Controls.Add(Me.txt_ELU06_GQ2)
        Me.grp_ELUCustom.Controls.Add(Me.txt_ELU06_GQ1)
        Me.grp_ELUCustom.Controls.Add(Me.etq_ELU06_Q1)
        Me.grp_ELUCustom.Controls.Add(Me.txt_ELU06_GG)
        Me.grp_ELUCustom.Controls.Add(Me.etq_ELU06_G)
        Me.grp_ELUCustom.Controls.Add(Me.etq_ELU05_Q2)
        Me.grp_ELUCustom.Controls.Add(Me.txt_ELU05_GQ2)
        Me.grp_ELUCustom.Controls.Add(Me.txt_ELU05_GQ1)
        Me.grp_ELUCustom.Controls.Add(Me.etq_ELU05_Q1)
        Me.grp_ELUCustom.Controls.Add(Me.txt_ELU05_GG)
        Me.grp_ELUCustom.Controls.Add(Me.etq_ELU05_G)
        Me.grp_ELUCustom.Controls.Add(Me.img_ELU_Eq06)
        Me.grp_ELUCustom.Controls.Add(Me.img_ELU_Eq05)
        Me.grp_ELUCustom.Controls.Add(Me.chk_ELUCombinaison06)
        Me.grp_ELUCustom.Controls.Add(Me.chk_ELUCombinaison05)
        Me.grp_ELUCustom.Location = New System.Drawing.Point(6, 289)
        Me.grp_ELUCustom.Name = "grp_ELUCustom"
        Me.grp_ELUCustom.Size = New System.Drawing.Size(475, 108)
        Me.grp_ELUCustom.TabIndex = 1
        Me.grp_ELUCustom.TabStop = False
        Me.grp_ELUCustom.Text = "grp_ELUCustom"
        '
        'etq_ELU06_Q2
        '
        Me.etq_ELU06_Q2.AutoSize = True
        Me.etq_ELU06_Q2.Location = New System.Drawing.Point(422, 72)
        Me.etq_ELU06_Q2.Name = "etq_ELU06_Q2"
        Me.etq_ELU06_Q2.Size = New System.Drawing.Size(29, 13)
        Me.etq_ELU06_Q2.TabIndex = 23
        Me.etq_ELU06_Q2.Text = "WW"
        '
        'txt_ELU06_GQ2
        '
        Me.txt_ELU06_GQ2.Location = New System.Drawing.Point(371, 68)
        Me.txt_ELU06_GQ2.Name = "txt_ELU06_GQ2"
        Me.txt_ELU06_GQ2.Size = New System.Drawing.Size(45, 20)
        Me.txt_ELU06_GQ2.TabIndex = 22
        Me.txt_ELU06_GQ2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_ELU06_GQ1
        '
        Me.txt_ELU06_GQ1.Location = New System.Drawing.Point(276, 68)
        Me.txt_ELU06_GQ1.Name = "txt_ELU06_GQ1"
        Me.txt_ELU06_GQ1.Size = New System.Drawing.Size(45, 20)
        Me.txt_ELU06_GQ1.TabIndex = 21
        Me.txt_ELU06_GQ1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'etq_ELU06_Q1
        '
        Me.etq_ELU06_Q1.AutoSize = True
        Me.etq_ELU06_Q1.Location = New System.Drawing.Point(327, 72)
        Me.etq_ELU06_Q1.Name = "etq_ELU06_Q1"
        Me.etq_ELU06_Q1.Size = New System.Drawing.Size(38, 13)
        Me.etq_ELU06_Q1.TabIndex = 20
        Me.etq_ELU06_Q1.Text = "WW +"
        '
        'txt_ELU06_GG
        '
        Me.txt_ELU06_GG.Location = New System.Drawing.Point(195, 68)
        Me.txt_ELU06_GG.Name = "txt_ELU06_GG"
        Me.txt_ELU06_GG.Size = New System.Drawing.Size(45, 20)
        Me.txt_ELU06_GG.TabIndex = 19
        Me.txt_ELU06_GG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'etq_ELU06_G
        '
        Me.etq_ELU06_G.AutoSize = True
        Me.etq_ELU06_G.Location = New System.Drawing.Point(246, 72)
        Me.etq_ELU06_G.Name = "etq_ELU06_G"
        Me.etq_ELU06_G.Size = New System.Drawing.Size(24, 13)
        Me.etq_ELU06_G.TabIndex = 18
        Me.etq_ELU06_G.Text = "G +"
        '
        'etq_ELU05_Q2
        '
        Me.etq_ELU05_Q2.AutoSize = True
        Me.etq_ELU05_Q2.Location = New System.Drawing.Point(422, 28)
        Me.etq_ELU05_Q2.Name = "etq_ELU05_Q2"
        Me.etq_ELU05_Q2.Size = New System.Drawing.Size(29, 13)
        Me.etq_ELU05_Q2.TabIndex = 17
        Me.etq_ELU05_Q2.Text = "WW"
        '
        'txt_ELU05_GQ2
        '
        Me.txt_ELU05_GQ2.Location = New System.Drawing.Point(371, 24)
        Me.txt_ELU05_GQ2.Name = "txt_ELU05_GQ2"
        Me.txt_ELU05_GQ2.Size = New System.Drawing.Size(45, 20)
        Me.txt_ELU05_GQ2.TabIndex = 16
        Me.txt_ELU05_GQ2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_ELU05_GQ1
        '
        Me.txt_ELU05_GQ1.Location = New System.Drawing.Point(276, 24)
        Me.txt_ELU05_GQ1.Name = "txt_ELU05_GQ1"
        Me.txt_ELU05_GQ1.Size = New System.Drawing.Size(45, 20)
        Me.txt_ELU05_GQ1.TabIndex = 15
        Me.txt_ELU05_GQ1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'etq_ELU05_Q1
        '
        Me.etq_ELU05_Q1.AutoSize = True
        Me.etq_ELU05_Q1.Location = New System.Drawing.Point(327, 28)
        Me.etq_ELU05_Q1.Name = "etq_ELU05_Q1"
        Me.etq_ELU05_Q1.Size = New System.Drawing.Size(38, 13)
        Me.etq_ELU05_Q1.TabIndex = 14
        Me.etq_ELU05_Q1.Text = "WW +"
        '
        'txt_ELU05_GG
        '
        Me.txt_ELU05_GG.Location = New System.Drawing.Point(195, 24)
        Me.txt_ELU05_GG.Name = "txt_ELU05_GG"
        Me.txt_ELU05_GG.Size = New System.Drawing.Size(45, 20)
        Me.txt_ELU05_GG.TabIndex = 13
        Me.txt_ELU05_GG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'etq_ELU05_G
        '
        Me.etq_ELU05_G.AutoSize = True
        Me.etq_ELU05_G.Location = New System.Drawing.Point(246, 28)
        Me.etq_ELU05_G.Name = "etq_ELU05_G"
        Me.etq_ELU05_G.Size = New System.Drawing.Size(24, 13)
        Me.etq_ELU05_G.TabIndex = 12
        Me.etq_ELU05_G.Text = "G +"
        '
        'img_ELU_Eq06
        '
        Me.img_ELU_Eq06.Location = New System.Drawing.Point(185, 59)
        Me.img_ELU_Eq06.Name = "img_ELU_Eq06"
        Me.img_ELU_Eq06.Size = New System.Drawing.Size(276, 38)
        Me.img_ELU_Eq06.TabIndex = 11
        Me.img_ELU_Eq06.TabStop = False
        '
        'img_ELU_Eq05
        '
        Me.img_ELU_Eq05.Location = New System.Drawing.Point(185, 15)
        Me.img_ELU_Eq05.Name = "img_ELU_Eq05"
        Me.img_ELU_Eq05.Size = New System.Drawing.Size(276, 38)
        Me.img_ELU_Eq05.TabIndex = 10
        Me.img_ELU_Eq05.TabStop = False
        '
        'chk_ELUCombinaison06
        '
        Me.chk_ELUCombinaison06.AutoSize = True
        Me.chk_ELUCombinaison06.Location = New System.Drawing.Point(13, 70)
        Me.chk_ELUCombinaison06.Name = "chk_ELUCombinaison06"
        Me.chk_ELUCombinaison06.Size = New System.Drawing.Size(143, 17)
        Me.chk_ELUCombinaison06.TabIndex = 5
        Me.chk_ELUCombinaison06.Text = "chk_ELUCombinaison06"
        Me.chk_ELUCombinaison06.UseVisualStyleBackColor = True
        '
        'chk_ELUCombinaison05
        '
        Me.chk_ELUCombinaison05.AutoSize = True
        Me.chk_ELUCombinaison05.Location = New System.Drawing.Point(13, 27)
        Me.chk_ELUCombinaison05.Name = "chk_ELUCombinaison05"
        Me.chk_ELUCombinaison05.Size = New System.Drawing.Size(143, 17)
        Me.chk_ELUCombinaison05.TabIndex = 4
        Me.chk_ELUCombinaison05.Text = "chk_ELUCombinaison05"
        Me.chk_ELUCombinaison05.UseVisualStyleBackColor = True
        '
        'grp_ELUReglementaires
        '
        Me.grp_ELUReglementaires.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_ELUReglementaires.Controls.Add(Me.img_ELU_Eq04)
        Me.grp_ELUReglementaires.Controls.Add(Me.img_ELU_Eq03)
        Me.grp_ELUReglementaires.Controls.Add(Me.img_ELU_Eq02)
        Me.grp_ELUReglementaires.Controls.Add(Me.img_ELU_Eq01)
        Me.grp_ELUReglementaires.Controls.Add(Me.chk_ELUCombinaison04)
        Me.grp_ELUReglementaires.Controls.Add(Me.chk_ELUCombinaison03)
        Me.grp_ELUReglementaires.Controls.Add(Me.chk_ELUCombinaison02)
        Me.grp_ELUReglementaires.Controls.Add(Me.chk_ELUCombinaison01)
        Me.grp_ELUReglementaires.Location = New System.Drawing.Point(6, 6)
        Me.grp_ELUReglementaires.Name = "grp_ELUReglementaires"
        Me.grp_ELUReglementaires.Size = New System.Drawing.Size(475, 277)
        Me.grp_ELUReglementaires.TabIndex = 0
        Me.grp_ELUReglementaires.TabStop = False
        Me.grp_ELUReglementaires.Text = "grp_ELUReglementaires"
        '
        'img_ELU_Eq04
        '
        Me.img_ELU_Eq04.Location = New System.Drawing.Point(185, 210)
        Me.img_ELU_Eq04.Name = "img_ELU_Eq04"
        Me.img_ELU_Eq04.Size = New System.Drawing.Size(276, 59)
        Me.img_ELU_Eq04.TabIndex = 9
        Me.img_ELU_Eq04.TabStop = False
        '
        'img_ELU_Eq03
        '
        Me.img_ELU_Eq03.Location = New System.Drawing.Point(185, 148)
        Me.img_ELU_Eq03.Name = "img_ELU_Eq03"
        Me.img_ELU_Eq03.Size = New System.Drawing.Size(276, 59)
        Me.img_ELU_Eq03.TabIndex = 8
        Me.img_ELU_Eq03.TabStop = False
        '
        'img_ELU_Eq02
        '
        Me.img_ELU_Eq02.Location = New System.Drawing.Point(185, 86)
        Me.img_ELU_Eq02.Name = "img_ELU_Eq02"
        Me.img_ELU_Eq02.Size = New System.Drawing.Size(276, 59)
        Me.img_ELU_Eq02.TabIndex = 7
        Me.img_ELU_Eq02.TabStop = False
        '
        'img_ELU_Eq01
        '
        Me.img_ELU_Eq01.Location = New System.Drawing.Point(185, 24)
        Me.img_ELU_Eq01.Name = "img_ELU_Eq01"
        Me.img_ELU_Eq01.Size = New System.Drawing.Size(276, 59)
        Me.img_ELU_Eq01.TabIndex = 6
        Me.img_ELU_Eq01.TabStop = False
        '
        'chk_ELUCombinaison04
        '
        Me.chk_ELUCombinaison04.AutoSize = True
        Me.chk_ELUCombinaison04.Location = New System.Drawing.Point(13, 210)
        Me.chk_ELUCombinaison04.Name = "chk_ELUCombinaison04"
        Me.chk_ELUCombinaison04.Size = New System.Drawing.Size(143, 17)
        Me.chk_ELUCombinaison04.TabIndex = 3
        Me.chk_ELUCombinaison04.Text = "chk_ELUCombinaison04"
        Me.chk_ELUCombinaison04.UseVisualStyleBackColor = True
        '
        'chk_ELUCombinaison03
        '
        Me.chk_ELUCombinaison03.AutoSize = True
        Me.chk_ELUCombinaison03.Location = New System.Drawing.Point(13, 148)
        Me.chk_ELUCombinaison03.Name = "chk_ELUCombinaison03"
        Me.chk_ELUCombinaison03.Size = New System.Drawing.Size(143, 17)
        Me.chk_ELUCombinaison03.TabIndex = 2
        Me.chk_ELUCombinaison03.Text = "chk_ELUCombinaison03"
        Me.chk_ELUCombinaison03.UseVisualStyleBackColor = True
        '
        'chk_ELUCombinaison02
        '
        Me.chk_ELUCombinaison02.AutoSize = True
        Me.chk_ELUCombinaison02.Location = New System.Drawing.Point(13, 86)
        Me.chk_ELUCombinaison02.Name = "chk_ELUCombinaison02"
        Me.chk_ELUCombinaison02.Size = New System.Drawing.Size(143, 17)
        Me.chk_ELUCombinaison02.TabIndex = 1
        Me.chk_ELUCombinaison02.Text = "chk_ELUCombinaison02"
        Me.chk_ELUCombinaison02.UseVisualStyleBackColor = True
        '
        'chk_ELUCombinaison01
        '
        Me.chk_ELUCombinaison01.AutoSize = True
        Me.chk_ELUCombinaison01.Location = New System.Drawing.Point(13, 24)
        Me.chk_ELUCombinaison01.Name = "chk_ELUCombinaison01"
        Me.chk_ELUCombinaison01.Size = New System.Drawing.Size(143, 17)
        Me.chk_ELUCombinaison01.TabIndex = 0
        Me.chk_ELUCombinaison01.Text = "chk_ELUCombinaison01"
        Me.chk_ELUCombinaison01.UseVisualStyleBackColor = True
        '
        'Tab_ELS
        '
        Me.Tab_ELS.Controls.Add(Me.grp_ELSCustom)
        Me.Tab_ELS.Controls.Add(Me.grp_ELSReglementaires)
        Me.Tab_ELS.Location = New System.Drawing.Point(4, 22)
        Me.Tab_ELS.Name = "Tab_ELS"
        Me.Tab_ELS.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_ELS.Size = New System.Drawing.Size(487, 403)
        Me.Tab_ELS.TabIndex = 1
        Me.Tab_ELS.Text = "Tab_ELS"
        Me.Tab_ELS.UseVisualStyleBackColor = True
        '
        'grp_ELSCustom
        '
        Me.grp_ELSCustom.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_ELSCustom.Controls.Add(Me.etq_ELS06_Q2)
        Me.grp_ELSCustom.Controls.Add(Me.txt_ELS06_GQ2)
        Me.grp_ELSCustom.Controls.Add(Me.txt_ELS06_GQ1)
        Me.grp_ELSCustom.Controls.Add(Me.etq_ELS06_Q1)
        Me.grp_ELSCustom.Controls.Add(Me.txt_ELS06_GG)
        Me.grp_ELSCustom.Controls.Add(Me.etq_ELS06_G)
        Me.grp_ELSCustom.Controls.Add(Me.etq_ELS05_Q2)
        Me.grp_ELSCustom.Controls.Add(Me.txt_ELS05_GQ2)
        Me.grp_ELSCustom.Controls.Add(Me.txt_ELS05_GQ1)
        Me.grp_ELSCustom.Controls.Add(Me.etq_ELS05_Q1)
        Me.grp_ELSCustom.Controls.Add(Me.txt_ELS05_GG)
        Me.grp_ELSCustom.Controls.Add(Me.etq_ELS05_G)
        Me.grp_ELSCustom.Controls.Add(Me.img_ELS_Eq06)
        Me.grp_ELSCustom.Controls.Add(Me.img_ELS_Eq05)
        Me.grp_ELSCustom.Controls.Add(Me.chk_ELSCombinaison06)
        Me.grp_ELSCustom.Controls.Add(Me.chk_ELSCombinaison05)
        Me.grp_ELSCustom.Location = New System.Drawing.Point(6, 289)
        Me.grp_ELSCustom.Name = "grp_ELSCustom"
        Me.grp_ELSCustom.Size = New System.Drawing.Size(475, 108)
        Me.grp_ELSCustom.TabIndex = 2
        Me.grp_ELSCustom.TabStop = False
        Me.grp_ELSCustom.Text = "grp_ELSCustom"
        '
        'etq_ELS06_Q2
        '
        Me.etq_ELS06_Q2.AutoSize = True
        Me.etq_ELS06_Q2.Location = New System.Drawing.Point(422, 72)
        Me.etq_ELS06_Q2.Name = "etq_ELS06_Q2"
        Me.etq_ELS06_Q2.Size = New System.Drawing.Size(29, 13)
        Me.etq_ELS06_Q2.TabIndex = 23
        Me.etq_ELS06_Q2.Text = "WW"
        '
        'txt_ELS06_GQ2
        '
        Me.txt_ELS06_GQ2.Location = New System.Drawing.Point(371, 68)
        Me.txt_ELS06_GQ2.Name = "txt_ELS06_GQ2"
        Me.txt_ELS06_GQ2.Size = New System.Drawing.Size(45, 20)
        Me.txt_ELS06_GQ2.TabIndex = 22
        Me.txt_ELS06_GQ2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_ELS06_GQ1
        '
        Me.txt_ELS06_GQ1.Location = New System.Drawing.Point(276, 68)
        Me.txt_ELS06_GQ1.Name = "txt_ELS06_GQ1"
        Me.txt_ELS06_GQ1.Size = New System.Drawing.Size(45, 20)
        Me.txt_ELS06_GQ1.TabIndex = 21
        Me.txt_ELS06_GQ1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'etq_ELS06_Q1
        '
        Me.etq_ELS06_Q1.AutoSize = True
        Me.etq_ELS06_Q1.Location = New System.Drawing.Point(327, 72)
        Me.etq_ELS06_Q1.Name = "etq_ELS06_Q1"
        Me.etq_ELS06_Q1.Size = New System.Drawing.Size(38, 13)
        Me.etq_ELS06_Q1.TabIndex = 20
        Me.etq_ELS06_Q1.Text = "WW +"
        '
        'txt_ELS06_GG
        '
        Me.txt_ELS06_GG.Location = New System.Drawing.Point(195, 68)
        Me.txt_ELS06_GG.Name = "txt_ELS06_GG"
        Me.txt_ELS06_GG.Size = New System.Drawing.Size(45, 20)
        Me.txt_ELS06_GG.TabIndex = 19
        Me.txt_ELS06_GG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'etq_ELS06_G
        '
        Me.etq_ELS06_G.AutoSize = True
        Me.etq_ELS06_G.Location = New System.Drawing.Point(246, 72)
        Me.etq_ELS06_G.Name = "etq_ELS06_G"
        Me.etq_ELS06_G.Size = New System.Drawing.Size(24, 13)
        Me.etq_ELS06_G.TabIndex = 18
        Me.etq_ELS06_G.Text = "G +"
        '
        'etq_ELS05_Q2
        '
        Me.etq_ELS05_Q2.AutoSize = True
        Me.etq_ELS05_Q2.Location = New System.Drawing.Point(422, 28)
        Me.etq_ELS05_Q2.Name = "etq_ELS05_Q2"
        Me.etq_ELS05_Q2.Size = New System.Drawing.Size(29, 13)
        Me.etq_ELS05_Q2.TabIndex = 17
        Me.etq_ELS05_Q2.Text = "WW"
        '
        'txt_ELS05_GQ2
        '
        Me.txt_ELS05_GQ2.Location = New System.Drawing.Point(371, 24)
        Me.txt_ELS05_GQ2.Name = "txt_ELS05_GQ2"
        Me.txt_ELS05_GQ2.Size = New System.Drawing.Size(45, 20)
        Me.txt_ELS05_GQ2.TabIndex = 16
        Me.txt_ELS05_GQ2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_ELS05_GQ1
        '
        Me.txt_ELS05_GQ1.Location = New System.Drawing.Point(276, 24)
        Me.txt_ELS05_GQ1.Name = "txt_ELS05_GQ1"
        Me.txt_ELS05_GQ1.Size = New System.Drawing.Size(45, 20)
        Me.txt_ELS05_GQ1.TabIndex = 15
        Me.txt_ELS05_GQ1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'etq_ELS05_Q1
        '
        Me.etq_ELS05_Q1.AutoSize = True
        Me.etq_ELS05_Q1.Location = New System.Drawing.Point(327, 28)
        Me.etq_ELS05_Q1.Name = "etq_ELS05_Q1"
        Me.etq_ELS05_Q1.Size = New System.Drawing.Size(38, 13)
        Me.etq_ELS05_Q1.TabIndex = 14
        Me.etq_ELS05_Q1.Text = "WW +"
        '
        'txt_ELS05_GG
        '
        Me.txt_ELS05_GG.Location = New System.Drawing.Point(195, 24)
        Me.txt_ELS05_GG.Name = "txt_ELS05_GG"
        Me.txt_ELS05_GG.Size = New System.Drawing.Size(45, 20)
        Me.txt_ELS05_GG.TabIndex = 13
        Me.txt_ELS05_GG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'etq_ELS05_G
        '
        Me.etq_ELS05_G.AutoSize = True
        Me.etq_ELS05_G.Location = New System.Drawing.Point(246, 28)
        Me.etq_ELS05_G.Name = "etq_ELS05_G"
        Me.etq_ELS05_G.Size = New System.Drawing.Size(24, 13)
        Me.etq_ELS05_G.TabIndex = 12
        Me.etq_ELS05_G.Text = "G +"
        '
        'img_ELS_Eq06
        '
        Me.img_ELS_Eq06.Location = New System.Drawing.Point(185, 59)
        Me.img_ELS_Eq06.Name = "img_ELS_Eq06"
        Me.img_ELS_Eq06.Size = New System.Drawing.Size(276, 38)
        Me.img_ELS_Eq06.TabIndex = 11
        Me.img_ELS_Eq06.TabStop = False
        '
        'img_ELS_Eq05
        '
        Me.img_ELS_Eq05.Location = New System.Drawing.Point(185, 15)
        Me.img_ELS_Eq05.Name = "img_ELS_Eq05"
        Me.img_ELS_Eq05.Size = New System.Drawing.Size(276, 38)
        Me.img_ELS_Eq05.TabIndex = 10
        Me.img_ELS_Eq05.TabStop = False
        '
        'chk_ELSCombinaison06
        '
        Me.chk_ELSCombinaison06.AutoSize = True
        Me.chk_ELSCombinaison06.Location = New System.Drawing.Point(13, 70)
        Me.chk_ELSCombinaison06.Name = "chk_ELSCombinaison06"
        Me.chk_ELSCombinaison06.Size = New System.Drawing.Size(144, 17)
        Me.chk_ELSCombinaison06.TabIndex = 5
        Me.chk_ELSCombinaison06.Text = "chk_ELSCombinaision06"
        Me.chk_ELSCombinaison06.UseVisualStyleBackColor = True
        '
        'chk_ELSCombinaison05
        '
        Me.chk_ELSCombinaison05.AutoSize = True
        Me.chk_ELSCombinaison05.Location = New System.Drawing.Point(13, 27)
        Me.chk_ELSCombinaison05.Name = "chk_ELSCombinaison05"
        Me.chk_ELSCombinaison05.Size = New System.Drawing.Size(144, 17)
        Me.chk_ELSCombinaison05.TabIndex = 4
        Me.chk_ELSCombinaison05.Text = "chk_ELSCombinaision05"
        Me.chk_ELSCombinaison05.UseVisualStyleBackColor = True
        '
        'grp_ELSReglementaires
        '
        Me.grp_ELSReglementaires.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_ELSReglementaires.Controls.Add(Me.img_ELS_Eq04)
        Me.grp_ELSReglementaires.Controls.Add(Me.img_ELS_Eq03)
        Me.grp_ELSReglementaires.Controls.Add(Me.img_ELS_Eq02)
        Me.grp_ELSReglementaires.Controls.Add(Me.img_ELS_Eq01)
        Me.grp_ELSReglementaires.Controls.Add(Me.chk_ELSCombinaison04)
        Me.grp_ELSReglementaires.Controls.Add(Me.chk_ELSCombinaison03)
        Me.grp_ELSReglementaires.Controls.Add(Me.chk_ELSCombinaison02)
        Me.grp_ELSReglementaires.Controls.Add(Me.chk_ELSCombinaison01)
        Me.grp_ELSReglementaires.Location = New System.Drawing.Point(6, 6)
        Me.grp_ELSReglementaires.Name = "grp_ELSReglementaires"
        Me.grp_ELSReglementaires.Size = New System.Drawing.Size(475, 277)
        Me.grp_ELSReglementaires.TabIndex = 1
        Me.grp_ELSReglementaires.TabStop = False
        Me.grp_ELSReglementaires.Text = "grp_ELSReglementaires"
        '
        'img_ELS_Eq04
        '
        Me.img_ELS_Eq04.Location = New System.Drawing.Point(185, 210)
        Me.img_ELS_Eq04.Name = "img_ELS_Eq04"
        Me.img_ELS_Eq04.Size = New System.Drawing.Size(276, 59)
        Me.img_ELS_Eq04.TabIndex = 9
        Me.img_ELS_Eq04.TabStop = False
        '
        'img_ELS_Eq03
        '
        Me.img_ELS_Eq03.Location = New System.Drawing.Point(185, 148)
        Me.img_ELS_Eq03.Name = "img_ELS_Eq03"
        Me.img_ELS_Eq03.Size = New System.Drawing.Size(276, 59)
        Me.img_ELS_Eq03.TabIndex = 8
        Me.img_ELS_Eq03.TabStop = False
        '
        'img_ELS_Eq02
        '
        Me.img_ELS_Eq02.Location = New System.Drawing.Point(185, 86)
        Me.img_ELS_Eq02.Name = "img_ELS_Eq02"
        Me.img_ELS_Eq02.Size = New System.Drawing.Size(276, 59)
        Me.img_ELS_Eq02.TabIndex = 7
        Me.img_ELS_Eq02.TabStop = False
        '
        'img_ELS_Eq01
        '
        Me.img_ELS_Eq01.Location = New System.Drawing.Point(185, 24)
        Me.img_ELS_Eq01.Name = "img_ELS_Eq01"
        Me.img_ELS_Eq01.Size = New System.Drawing.Size(276, 59)
        Me.img_ELS_Eq01.TabIndex = 6
        Me.img_ELS_Eq01.TabStop = False
        '
        'chk_ELSCombinaison04
        '
        Me.chk_ELSCombinaison04.AutoSize = True
        Me.chk_ELSCombinaison04.Location = New System.Drawing.Point(13, 210)
        Me.chk_ELSCombinaison04.Name = "chk_ELSCombinaison04"
        Me.chk_ELSCombinaison04.Size = New System.Drawing.Size(144, 17)
        Me.chk_ELSCombinaison04.TabIndex = 3
        Me.chk_ELSCombinaison04.Text = "chk_ELSCombinaision04"
        Me.chk_ELSCombinaison04.UseVisualStyleBackColor = True
        '
        'chk_ELSCombinaison03
        '
        Me.chk_ELSCombinaison03.AutoSize = True
        Me.chk_ELSCombinaison03.Location = New System.Drawing.Point(13, 148)
        Me.chk_ELSCombinaison03.Name = "chk_ELSCombinaison03"
        Me.chk_ELSCombinaison03.Size = New System.Drawing.Size(144, 17)
        Me.chk_ELSCombinaison03.TabIndex = 2
        Me.chk_ELSCombinaison03.Text = "chk_ELSCombinaision03"
        Me.chk_ELSCombinaison03.UseVisualStyleBackColor = True
        '
        'chk_ELSCombinaison02
        '
        Me.chk_ELSCombinaison02.AutoSize = True
        Me.chk_ELSCombinaison02.Location = New System.Drawing.Point(13, 86)
        Me.chk_ELSCombinaison02.Name = "chk_ELSCombinaison02"
        Me.chk_ELSCombinaison02.Size = New System.Drawing.Size(142, 17)
        Me.chk_ELSCombinaison02.TabIndex = 1
        Me.chk_ELSCombinaison02.Text = "chk_ELSCombinaison02"
        Me.chk_ELSCombinaison02.UseVisualStyleBackColor = True
        '
        'chk_ELSCombinaison01
        '
        Me.chk_ELSCombinaison01.AutoSize = True
        Me.chk_ELSCombinaison01.Location = New System.Drawing.Point(13, 24)
        Me.chk_ELSCombinaison01.Name = "chk_ELSCombinaison01"
        Me.chk_ELSCombinaison01.Size = New System.Drawing.Size(142, 17)
        Me.chk_ELSCombinaison01.TabIndex = 0
        Me.chk_ELSCombinaison01.Text = "chk_ELSCombinaison01"
        Me.chk_ELSCombinaison01.UseVisualStyleBackColor = True
        '
        'Tab_ELC
        '
        Me.Tab_ELC.Controls.Add(Me.grp_AnnonceNonMixte)
        Me.Tab_ELC.Controls.Add(Me.Grp_ConstructionELS)
        Me.Tab_ELC.Controls.Add(Me.Grp_ConstructionELU)
        Me.Tab_ELC.Location = New System.Drawing.Point(4, 22)
        Me.Tab_ELC.Name = "Tab_ELC"
        Me.Tab_ELC.Size = New System.Drawing.Size(487, 403)
        Me.Tab_ELC.TabIndex = 2
        Me.Tab_ELC.Text = "Tab_ELC"
        Me.Tab_ELC.UseVisualStyleBackColor = True
        '
        'grp_AnnonceNonMixte
        '
        Me.grp_AnnonceNonMixte.Controls.Add(Me.etq_AnnonceNonMixte)
        Me.grp_AnnonceNonMixte.Location = New System.Drawing.Point(6, 271)
        Me.grp_AnnonceNonMixte.Name = "grp_AnnonceNonMixte"
        Me.grp_AnnonceNonMixte.Size = New System.Drawing.Size(475, 129)
        Me.grp_AnnonceNonMixte.TabIndex = 6
        Me.grp_AnnonceNonMixte.TabStop = False
        Me.grp_AnnonceNonMixte.Text = "grp_AnnonceNonMixte"
        '
        'etq_AnnonceNonMixte
        '
        Me.etq_AnnonceNonMixte.Location = New System.Drawing.Point(10, 54)
        Me.etq_AnnonceNonMixte.Name = "etq_AnnonceNonMixte"
        Me.etq_AnnonceNonMixte.Size = New System.Drawing.Size(451, 23)
        Me.etq_AnnonceNonMixte.TabIndex = 0
        Me.etq_AnnonceNonMixte.Text = "etq_AnnonceNonMixte"
        Me.etq_AnnonceNonMixte.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Grp_ConstructionELS
        '
        Me.Grp_ConstructionELS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grp_ConstructionELS.Controls.Add(Me.txt_ConstructionELSGQC)
        Me.Grp_ConstructionELS.Controls.Add(Me.etq_ELCS02_QC)
        Me.Grp_ConstructionELS.Controls.Add(Me.txt_ConstructionELSGG)
        Me.Grp_ConstructionELS.Controls.Add(Me.etq_ELCS02_G)
        Me.Grp_ConstructionELS.Controls.Add(Me.img_ConstructionELS_Eq02)
        Me.Grp_ConstructionELS.Controls.Add(Me.img_ConstructionELS_Eq01)
        Me.Grp_ConstructionELS.Controls.Add(Me.chk_CombiELSConstruction02)
        Me.Grp_ConstructionELS.Controls.Add(Me.chk_CombiELSConstruction01)
        Me.Grp_ConstructionELS.Location = New System.Drawing.Point(6, 157)
        Me.Grp_ConstructionELS.Name = "Grp_ConstructionELS"
        Me.Grp_ConstructionELS.Size = New System.Drawing.Size(475, 108)
        Me.Grp_ConstructionELS.TabIndex = 5
        Me.Grp_ConstructionELS.TabStop = False
        Me.Grp_ConstructionELS.Text = "Grp_ConstructionELS"
        '
        'txt_ConstructionELSGQC
        '
        Me.txt_ConstructionELSGQC.Location = New System.Drawing.Point(276, 65)
        Me.txt_ConstructionELSGQC.Name = "txt_ConstructionELSGQC"
        Me.txt_ConstructionELSGQC.Size = New System.Drawing.Size(45, 20)
        Me.txt_ConstructionELSGQC.TabIndex = 22
        Me.txt_ConstructionELSGQC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'etq_ELCS02_QC
        '
        Me.etq_ELCS02_QC.AutoSize = True
        Me.etq_ELCS02_QC.Location = New System.Drawing.Point(327, 69)
        Me.etq_ELCS02_QC.Name = "etq_ELCS02_QC"
        Me.etq_ELCS02_QC.Size = New System.Drawing.Size(38, 13)
        Me.etq_ELCS02_QC.TabIndex = 21
        Me.etq_ELCS02_QC.Text = "WW +"
        '
        'txt_ConstructionELSGG
        '
        Me.txt_ConstructionELSGG.Location = New System.Drawing.Point(195, 65)
        Me.txt_ConstructionELSGG.Name = "txt_ConstructionELSGG"
        Me.txt_ConstructionELSGG.Size = New System.Drawing.Size(45, 20)
        Me.txt_ConstructionELSGG.TabIndex = 20
        Me.txt_ConstructionELSGG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'etq_ELCS02_G
        '
        Me.etq_ELCS02_G.AutoSize = True
        Me.etq_ELCS02_G.Location = New System.Drawing.Point(246, 69)
        Me.etq_ELCS02_G.Name = "etq_ELCS02_G"
        Me.etq_ELCS02_G.Size = New System.Drawing.Size(24, 13)
        Me.etq_ELCS02_G.TabIndex = 19
        Me.etq_ELCS02_G.Text = "G +"
        '
        'img_ConstructionELS_Eq02
        '
        Me.img_ConstructionELS_Eq02.Location = New System.Drawing.Point(185, 56)
        Me.img_ConstructionELS_Eq02.Name = "img_ConstructionELS_Eq02"
        Me.img_ConstructionELS_Eq02.Size = New System.Drawing.Size(276, 38)
        Me.img_ConstructionELS_Eq02.TabIndex = 18
        Me.img_ConstructionELS_Eq02.TabStop = False
        '
        'img_ConstructionELS_Eq01
        '
        Me.img_ConstructionELS_Eq01.Location = New System.Drawing.Point(185, 19)
        Me.img_ConstructionELS_Eq01.Name = "img_ConstructionELS_Eq01"
        Me.img_ConstructionELS_Eq01.Size = New System.Drawing.Size(276, 29)
        Me.img_ConstructionELS_Eq01.TabIndex = 6
        Me.img_ConstructionELS_Eq01.TabStop = False
        '
        'chk_CombiELSConstruction02
        '
        Me.chk_CombiELSConstruction02.AutoSize = True
        Me.chk_CombiELSConstruction02.Location = New System.Drawing.Point(13, 68)
        Me.chk_CombiELSConstruction02.Name = "chk_CombiELSConstruction02"
        Me.chk_CombiELSConstruction02.Size = New System.Drawing.Size(170, 17)
        Me.chk_CombiELSConstruction02.TabIndex = 1
        Me.chk_CombiELSConstruction02.Text = "chk_CombiELSConstruction02"
        Me.chk_CombiELSConstruction02.UseVisualStyleBackColor = True
        '
        'chk_CombiELSConstruction01
        '
        Me.chk_CombiELSConstruction01.AutoSize = True
        Me.chk_CombiELSConstruction01.Location = New System.Drawing.Point(13, 24)
        Me.chk_CombiELSConstruction01.Name = "chk_CombiELSConstruction01"
        Me.chk_CombiELSConstruction01.Size = New System.Drawing.Size(170, 17)
        Me.chk_CombiELSConstruction01.TabIndex = 0
        Me.chk_CombiELSConstruction01.Text = "chk_CombiELSConstruction01"
        Me.chk_CombiELSConstruction01.UseVisualStyleBackColor = True
        '
        'Grp_ConstructionELU
        '
        Me.Grp_ConstructionELU.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grp_ConstructionELU.Controls.Add(Me.txt_ConstructionELUGQC)
        Me.Grp_ConstructionELU.Controls.Add(Me.etq_ELCU02_QC)
        Me.Grp_ConstructionELU.Controls.Add(Me.txt_ConstructionELUGG)
        Me.Grp_ConstructionELU.Controls.Add(Me.etq_ELCU02_G)
        Me.Grp_ConstructionELU.Controls.Add(Me.img_ConstructionELU_Eq02)
        Me.Grp_ConstructionELU.Controls.Add(Me.img_ConstructionELU_Eq01)
        Me.Grp_ConstructionELU.Controls.Add(Me.chk_CombiELUConstruction02)
        Me.Grp_ConstructionELU.Controls.Add(Me.chk_CombiELUConstruction01)
        Me.Grp_ConstructionELU.Location = New System.Drawing.Point(6, 6)
        Me.Grp_ConstructionELU.Name = "Grp_ConstructionELU"
        Me.Grp_ConstructionELU.Size = New System.Drawing.Size(475, 145)
        Me.Grp_ConstructionELU.TabIndex = 4
        Me.Grp_ConstructionELU.TabStop = False
        Me.Grp_ConstructionELU.Text = "Grp_ConstructionELU"
        '
        'txt_ConstructionELUGQC
        '
        Me.txt_ConstructionELUGQC.Location = New System.Drawing.Point(276, 98)
        Me.txt_ConstructionELUGQC.Name = "txt_ConstructionELUGQC"
        Me.txt_ConstructionELUGQC.Size = New System.Drawing.Size(45, 20)
        Me.txt_ConstructionELUGQC.TabIndex = 22
        Me.txt_ConstructionELUGQC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'etq_ELCU02_QC
        '
        Me.etq_ELCU02_QC.AutoSize = True
        Me.etq_ELCU02_QC.Location = New System.Drawing.Point(327, 102)
        Me.etq_ELCU02_QC.Name = "etq_ELCU02_QC"
        Me.etq_ELCU02_QC.Size = New System.Drawing.Size(38, 13)
        Me.etq_ELCU02_QC.TabIndex = 21
        Me.etq_ELCU02_QC.Text = "WW +"
        '
        'txt_ConstructionELUGG
        '
        Me.txt_ConstructionELUGG.Location = New System.Drawing.Point(195, 98)
        Me.txt_ConstructionELUGG.Name = "txt_ConstructionELUGG"
        Me.txt_ConstructionELUGG.Size = New System.Drawing.Size(45, 20)
        Me.txt_ConstructionELUGG.TabIndex = 20
        Me.txt_ConstructionELUGG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'etq_ELCU02_G
        '
        Me.etq_ELCU02_G.AutoSize = True
        Me.etq_ELCU02_G.Location = New System.Drawing.Point(246, 102)
        Me.etq_ELCU02_G.Name = "etq_ELCU02_G"
        Me.etq_ELCU02_G.Size = New System.Drawing.Size(24, 13)
        Me.etq_ELCU02_G.TabIndex = 19
        Me.etq_ELCU02_G.Text = "G +"
        '
        'img_ConstructionELU_Eq02
        '
        Me.img_ConstructionELU_Eq02.Location = New System.Drawing.Point(185, 89)
        Me.img_ConstructionELU_Eq02.Name = "img_ConstructionELU_Eq02"
        Me.img_ConstructionELU_Eq02.Size = New System.Drawing.Size(276, 38)
        Me.img_ConstructionELU_Eq02.TabIndex = 18
        Me.img_ConstructionELU_Eq02.TabStop = False
        '
        'img_ConstructionELU_Eq01
        '
        Me.img_ConstructionELU_Eq01.Location = New System.Drawing.Point(185, 24)
        Me.img_ConstructionELU_Eq01.Name = "img_ConstructionELU_Eq01"
        Me.img_ConstructionELU_Eq01.Size = New System.Drawing.Size(276, 59)
        Me.img_ConstructionELU_Eq01.TabIndex = 6
        Me.img_ConstructionELU_Eq01.TabStop = False
        '
        'chk_CombiELUConstruction02
        '
        Me.chk_CombiELUConstruction02.AutoSize = True
        Me.chk_CombiELUConstruction02.Location = New System.Drawing.Point(13, 101)
        Me.chk_CombiELUConstruction02.Name = "chk_CombiELUConstruction02"
        Me.chk_CombiELUConstruction02.Size = New System.Drawing.Size(171, 17)
        Me.chk_CombiELUConstruction02.TabIndex = 1
        Me.chk_CombiELUConstruction02.Text = "chk_CombiELUConstruction02"
        Me.chk_CombiELUConstruction02.UseVisualStyleBackColor = True
        '
        'chk_CombiELUConstruction01
        '
        Me.chk_CombiELUConstruction01.AutoSize = True
        Me.chk_CombiELUConstruction01.Location = New System.Drawing.Point(13, 24)
        Me.chk_CombiELUConstruction01.Name = "chk_CombiELUConstruction01"
        Me.chk_CombiELUConstruction01.Size = New System.Drawing.Size(171, 17)
        Me.chk_CombiELUConstruction01.TabIndex = 0
        Me.chk_CombiELUConstruction01.Text = "chk_CombiELUConstruction01"
        Me.chk_CombiELUConstruction01.UseVisualStyleBackColor = True
        '
        'Tab_Feu
        '
        Me.Tab_Feu.Controls.Add(Me.grp_FeuCustom)
        Me.Tab_Feu.Controls.Add(Me.Grp_FeuReglementaires)
        Me.Tab_Feu.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Feu.Name = "Tab_Feu"
        Me.Tab_Feu.Size = New System.Drawing.Size(487, 403)
        Me.Tab_Feu.TabIndex = 3
        Me.Tab_Feu.Text = "Tab_Feu"
        Me.Tab_Feu.UseVisualStyleBackColor = True
        '
        'grp_FeuCustom
        '
        Me.grp_FeuCustom.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_FeuCustom.Controls.Add(Me.etq_Feu05_Q2)
        Me.grp_FeuCustom.Controls.Add(Me.txt_Feu05_GQ2)
        Me.grp_FeuCustom.Controls.Add(Me.txt_Feu05_GQ1)
        Me.grp_FeuCustom.Controls.Add(Me.etq_Feu05_Q1)
        Me.grp_FeuCustom.Controls.Add(Me.txt_Feu05_GG)
        Me.grp_FeuCustom.Controls.Add(Me.etq_Feu05_G)
        Me.grp_FeuCustom.Controls.Add(Me.etq_Feu04_Q2)
        Me.grp_FeuCustom.Controls.Add(Me.txt_Feu04_GQ2)
        Me.grp_FeuCustom.Controls.Add(Me.txt_Feu04_GQ1)
        Me.grp_FeuCustom.Controls.Add(Me.etq_Feu04_Q1)
        Me.grp_FeuCustom.Controls.Add(Me.txt_Feu04_GG)
        Me.grp_FeuCustom.Controls.Add(Me.etq_Feu04_G)
        Me.grp_FeuCustom.Controls.Add(Me.img_Feu_Eq05)
        Me.grp_FeuCustom.Controls.Add(Me.img_Feu_Eq04)
        Me.grp_FeuCustom.Controls.Add(Me.chk_FeuCombinaison05)
        Me.grp_FeuCustom.Controls.Add(Me.chk_FeuCombinaison04)
        Me.grp_FeuCustom.Location = New System.Drawing.Point(6, 229)
        Me.grp_FeuCustom.Name = "grp_FeuCustom"
        Me.grp_FeuCustom.Size = New System.Drawing.Size(475, 108)
        Me.grp_FeuCustom.TabIndex = 4
        Me.grp_FeuCustom.TabStop = False
        Me.grp_FeuCustom.Text = "grp_FeuCustom"
        '
        'etq_Feu05_Q2
        '
        Me.etq_Feu05_Q2.AutoSize = True
        Me.etq_Feu05_Q2.Location = New System.Drawing.Point(422, 72)
        Me.etq_Feu05_Q2.Name = "etq_Feu05_Q2"
        Me.etq_Feu05_Q2.Size = New System.Drawing.Size(29, 13)
        Me.etq_Feu05_Q2.TabIndex = 23
        Me.etq_Feu05_Q2.Text = "WW"
        '
        'txt_Feu05_GQ2
        '
        Me.txt_Feu05_GQ2.Location = New System.Drawing.Point(371, 68)
        Me.txt_Feu05_GQ2.Name = "txt_Feu05_GQ2"
        Me.txt_Feu05_GQ2.Size = New System.Drawing.Size(45, 20)
        Me.txt_Feu05_GQ2.TabIndex = 22
        Me.txt_Feu05_GQ2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_Feu05_GQ1
        '
        Me.txt_Feu05_GQ1.Location = New System.Drawing.Point(276, 68)
        Me.txt_Feu05_GQ1.Name = "txt_Feu05_GQ1"
        Me.txt_Feu05_GQ1.Size = New System.Drawing.Size(45, 20)
        Me.txt_Feu05_GQ1.TabIndex = 21
        Me.txt_Feu05_GQ1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'etq_Feu05_Q1
        '
        Me.etq_Feu05_Q1.AutoSize = True
        Me.etq_Feu05_Q1.Location = New System.Drawing.Point(327, 72)
        Me.etq_Feu05_Q1.Name = "etq_Feu05_Q1"
        Me.etq_Feu05_Q1.Size = New System.Drawing.Size(38, 13)
        Me.etq_Feu05_Q1.TabIndex = 20
        Me.etq_Feu05_Q1.Text = "WW +"
        '
        'txt_Feu05_GG
        '
        Me.txt_Feu05_GG.Location = New System.Drawing.Point(195, 68)
        Me.txt_Feu05_GG.Name = "txt_Feu05_GG"
        Me.txt_Feu05_GG.Size = New System.Drawing.Size(45, 20)
        Me.txt_Feu05_GG.TabIndex = 19
        Me.txt_Feu05_GG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'etq_Feu05_G
        '
        Me.etq_Feu05_G.AutoSize = True
        Me.etq_Feu05_G.Location = New System.Drawing.Point(246, 72)
        Me.etq_Feu05_G.Name = "etq_Feu05_G"
        Me.etq_Feu05_G.Size = New System.Drawing.Size(24, 13)
        Me.etq_Feu05_G.TabIndex = 18
        Me.etq_Feu05_G.Text = "G +"
        '
        'etq_Feu04_Q2
        '
        Me.etq_Feu04_Q2.AutoSize = True
        Me.etq_Feu04_Q2.Location = New System.Drawing.Point(422, 28)
        Me.etq_Feu04_Q2.Name = "etq_Feu04_Q2"
        Me.etq_Feu04_Q2.Size = New System.Drawing.Size(29, 13)
        Me.etq_Feu04_Q2.TabIndex = 17
        Me.etq_Feu04_Q2.Text = "WW"
        '
        'txt_Feu04_GQ2
        '
        Me.txt_Feu04_GQ2.Location = New System.Drawing.Point(371, 24)
        Me.txt_Feu04_GQ2.Name = "txt_Feu04_GQ2"
        Me.txt_Feu04_GQ2.Size = New System.Drawing.Size(45, 20)
        Me.txt_Feu04_GQ2.TabIndex = 16
        Me.txt_Feu04_GQ2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_Feu04_GQ1
        '
        Me.txt_Feu04_GQ1.Location = New System.Drawing.Point(276, 24)
        Me.txt_Feu04_GQ1.Name = "txt_Feu04_GQ1"
        Me.txt_Feu04_GQ1.Size = New System.Drawing.Size(45, 20)
        Me.txt_Feu04_GQ1.TabIndex = 15
        Me.txt_Feu04_GQ1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'etq_Feu04_Q1
        '
        Me.etq_Feu04_Q1.AutoSize = True
        Me.etq_Feu04_Q1.Location = New System.Drawing.Point(327, 28)
        Me.etq_Feu04_Q1.Name = "etq_Feu04_Q1"
        Me.etq_Feu04_Q1.Size = New System.Drawing.Size(38, 13)
        Me.etq_Feu04_Q1.TabIndex = 14
        Me.etq_Feu04_Q1.Text = "WW +"
        '
        'txt_Feu04_GG
        '
        Me.txt_Feu04_GG.Location = New System.Drawing.Point(195, 24)
        Me.txt_Feu04_GG.Name = "txt_Feu04_GG"
        Me.txt_Feu04_GG.Size = New System.Drawing.Size(45, 20)
        Me.txt_Feu04_GG.TabIndex = 13
        Me.txt_Feu04_GG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'etq_Feu04_G
        '
        Me.etq_Feu04_G.AutoSize = True
        Me.etq_Feu04_G.Location = New System.Drawing.Point(246, 28)
        Me.etq_Feu04_G.Name = "etq_Feu04_G"
        Me.etq_Feu04_G.Size = New System.Drawing.Size(24, 13)
        Me.etq_Feu04_G.TabIndex = 12
        Me.etq_Feu04_G.Text = "G +"
        '
        'img_Feu_Eq05
        '
        Me.img_Feu_Eq05.Location = New System.Drawing.Point(185, 59)
        Me.img_Feu_Eq05.Name = "img_Feu_Eq05"
        Me.img_Feu_Eq05.Size = New System.Drawing.Size(276, 38)
        Me.img_Feu_Eq05.TabIndex = 11
        Me.img_Feu_Eq05.TabStop = False
        '
        'img_Feu_Eq04
        '
        Me.img_Feu_Eq04.Location = New System.Drawing.Point(185, 15)
        Me.img_Feu_Eq04.Name = "img_Feu_Eq04"
        Me.img_Feu_Eq04.Size = New System.Drawing.Size(276, 38)
        Me.img_Feu_Eq04.TabIndex = 10
        Me.img_Feu_Eq04.TabStop = False
        '
        'chk_FeuCombinaison05
        '
        Me.chk_FeuCombinaison05.AutoSize = True
        Me.chk_FeuCombinaison05.Location = New System.Drawing.Point(13, 70)
        Me.chk_FeuCombinaison05.Name = "chk_FeuCombinaison05"
        Me.chk_FeuCombinaison05.Size = New System.Drawing.Size(140, 17)
        Me.chk_FeuCombinaison05.TabIndex = 5
        Me.chk_FeuCombinaison05.Text = "chk_FeuCombinaison05"
        Me.chk_FeuCombinaison05.UseVisualStyleBackColor = True
        '
        'chk_FeuCombinaison04
        '
        Me.chk_FeuCombinaison04.AutoSize = True
        Me.chk_FeuCombinaison04.Location = New System.Drawing.Point(13, 27)
        Me.chk_FeuCombinaison04.Name = "chk_FeuCombinaison04"
        Me.chk_FeuCombinaison04.Size = New System.Drawing.Size(140, 17)
        Me.chk_FeuCombinaison04.TabIndex = 4
        Me.chk_FeuCombinaison04.Text = "chk_FeuCombinaison04"
        Me.chk_FeuCombinaison04.UseVisualStyleBackColor = True
        '
        'Grp_FeuReglementaires
        '
        Me.Grp_FeuReglementaires.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grp_FeuReglementaires.Controls.Add(Me.img_Feu_Eq03)
        Me.Grp_FeuReglementaires.Controls.Add(Me.img_Feu_Eq02)
        Me.Grp_FeuReglementaires.Controls.Add(Me.img_Feu_Eq01)
        Me.Grp_FeuReglementaires.Controls.Add(Me.chk_FeuCombinaison03)
        Me.Grp_FeuReglementaires.Controls.Add(Me.chk_FeuCombinaison02)
        Me.Grp_FeuReglementaires.Controls.Add(Me.chk_FeuCombinaison01)
        Me.Grp_FeuReglementaires.Location = New System.Drawing.Point(6, 6)
        Me.Grp_FeuReglementaires.Name = "Grp_FeuReglementaires"
        Me.Grp_FeuReglementaires.Size = New System.Drawing.Size(475, 217)
        Me.Grp_FeuReglementaires.TabIndex = 3
        Me.Grp_FeuReglementaires.TabStop = False
        Me.Grp_FeuReglementaires.Text = "Grp_FeuReglementaires"
        '
        'img_Feu_Eq03
        '
        Me.img_Feu_Eq03.Location = New System.Drawing.Point(185, 148)
        Me.img_Feu_Eq03.Name = "img_Feu_Eq03"
        Me.img_Feu_Eq03.Size = New System.Drawing.Size(276, 59)
        Me.img_Feu_Eq03.TabIndex = 8
        Me.img_Feu_Eq03.TabStop = False
        '
        'img_Feu_Eq02
        '
        Me.img_Feu_Eq02.Location = New System.Drawing.Point(185, 86)
        Me.img_Feu_Eq02.Name = "img_Feu_Eq02"
        Me.img_Feu_Eq02.Size = New System.Drawing.Size(276, 59)
        Me.img_Feu_Eq02.TabIndex = 7
        Me.img_Feu_Eq02.TabStop = False
        '
        'img_Feu_Eq01
        '
        Me.img_Feu_Eq01.Location = New System.Drawing.Point(185, 24)
        Me.img_Feu_Eq01.Name = "img_Feu_Eq01"
        Me.img_Feu_Eq01.Size = New System.Drawing.Size(276, 59)
        Me.img_Feu_Eq01.TabIndex = 6
        Me.img_Feu_Eq01.TabStop = False
        '
        'chk_FeuCombinaison03
        '
        Me.chk_FeuCombinaison03.AutoSize = True
        Me.chk_FeuCombinaison03.Location = New System.Drawing.Point(13, 148)
        Me.chk_FeuCombinaison03.Name = "chk_FeuCombinaison03"
        Me.chk_FeuCombinaison03.Size = New System.Drawing.Size(140, 17)
        Me.chk_FeuCombinaison03.TabIndex = 2
        Me.chk_FeuCombinaison03.Text = "chk_FeuCombinaison03"
        Me.chk_FeuCombinaison03.UseVisualStyleBackColor = True
        '
        'chk_FeuCombinaison02
        '
        Me.chk_FeuCombinaison02.AutoSize = True
        Me.chk_FeuCombinaison02.Location = New System.Drawing.Point(13, 86)
        Me.chk_FeuCombinaison02.Name = "chk_FeuCombinaison02"
        Me.chk_FeuCombinaison02.Size = New System.Drawing.Size(140, 17)
        Me.chk_FeuCombinaison02.TabIndex = 1
        Me.chk_FeuCombinaison02.Text = "chk_FeuCombinaison02"
        Me.chk_FeuCombinaison02.UseVisualStyleBackColor = True
        '
        'chk_FeuCombinaison01
        '
        Me.chk_FeuCombinaison01.AutoSize = True
        Me.chk_FeuCombinaison01.Location = New System.Drawing.Point(13, 24)
        Me.chk_FeuCombinaison01.Name = "chk_FeuCombinaison01"
        Me.chk_FeuCombinaison01.Size = New System.Drawing.Size(140, 17)
        Me.chk_FeuCombinaison01.TabIndex = 0
        Me.chk_FeuCombinaison01.Text = "chk_FeuCombinaison01"
        Me.chk_FeuCombinaison01.UseVisualStyleBackColor = True
        '
        'Err_GGELU05
        '
        Me.Err_GGELU05.ContainerControl = Me
        '
        'Err_GQ1ELU05
        '
        Me.Err_GQ1ELU05.ContainerControl = Me
        '
        'Err_GQ2ELU05
        '
        Me.Err_GQ2ELU05.ContainerControl = Me
        '
        'Err_GGELU06
        '
        Me.Err_GGELU06.ContainerControl = Me
        '
        'Err_GQ1ELU06
        '
        Me.Err_GQ1ELU06.ContainerControl = Me
        '
        'Err_GQ2ELU06
        '
        Me.Err_GQ2ELU06.ContainerControl = Me
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(185, 210)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(276, 59)
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(185, 148)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(276, 59)
        Me.PictureBox2.TabIndex = 8
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(185, 86)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(276, 59)
        Me.PictureBox3.TabIndex = 7
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(185, 24)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(276, 59)
        Me.PictureBox4.TabIndex = 6
        Me.PictureBox4.TabStop = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(13, 210)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(143, 17)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "chk_ELUCombinaison04"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(13, 148)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(143, 17)
        Me.CheckBox2.TabIndex = 2
        Me.CheckBox2.Text = "chk_ELUCombinaison03"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(13, 86)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(143, 17)
        Me.CheckBox3.TabIndex = 1
        Me.CheckBox3.Text = "chk_ELUCombinaison02"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(13, 24)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(143, 17)
        Me.CheckBox4.TabIndex = 0
        Me.CheckBox4.Text = "chk_ELUCombinaison01"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Err_GGELS05
        '
        Me.Err_GGELS05.ContainerControl = Me
        '
        'Err_GQ1ELS05
        '
        Me.Err_GQ1ELS05.ContainerControl = Me
        '
        'Err_GQ2ELS05
        '
        Me.Err_GQ2ELS05.ContainerControl = Me
        '
        'Err_GGELS06
        '
        Me.Err_GGELS06.ContainerControl = Me
        '
        'Err_GQ1ELS06
        '
        Me.Err_GQ1ELS06.ContainerControl = Me
        '
        'Err_GQ2ELS06
        '
        Me.Err_GQ2ELS06.ContainerControl = Me
        '
        'Err_GQ2Feu05
        '
        Me.Err_GQ2Feu05.ContainerControl = Me
        '
        'Err_GGFeu04
        '
        Me.Err_GGFeu04.ContainerControl = Me
        '
        'Err_GQ1Feu04
        '
        Me.Err_GQ1Feu04.ContainerControl = Me
        '
        'Err_GQ2Feu04
        '
        Me.Err_GQ2Feu04.ContainerControl = Me
        '
        'Err_GGFeu05
        '
        Me.Err_GGFeu05.ContainerControl = Me
        '
        'Err_GQ1Feu05
        '
        Me.Err_GQ1Feu05.ContainerControl = Me
        '
        'Err_GQCELCS
        '
        Me.Err_GQCELCS.ContainerControl = Me
        '
        'Err_GGELCU
        '
        Me.Err_GGELCU.ContainerControl = Me
        '
        'Err_GQCELCU
        '
        Me.Err_GQCELCU.ContainerControl = Me
        '
        'Err_GGELCS
        '
        Me.Err_GGELCS.ContainerControl = Me
        '
        'Frm_Combinaisons
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(519, 483)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "163")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Combinaisons"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_Combinaisons"
        Me.TabControl1.ResumeLayout(False)
        Me.Tab_ELU.ResumeLayout(False)
        Me.grp_ELUCustom.ResumeLayout(False)
        Me.grp_ELUCustom.PerformLayout()
        CType(Me.img_ELU_Eq06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_ELU_Eq05, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_ELUReglementaires.ResumeLayout(False)
        Me.grp_ELUReglementaires.PerformLayout()
        CType(Me.img_ELU_Eq04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_ELU_Eq03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_ELU_Eq02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_ELU_Eq01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_ELS.ResumeLayout(False)
        Me.grp_ELSCustom.ResumeLayout(False)
        Me.grp_ELSCustom.PerformLayout()
        CType(Me.img_ELS_Eq06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_ELS_Eq05, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_ELSReglementaires.ResumeLayout(False)
        Me.grp_ELSReglementaires.PerformLayout()
        CType(Me.img_ELS_Eq04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_ELS_Eq03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_ELS_Eq02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_ELS_Eq01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_ELC.ResumeLayout(False)
        Me.grp_AnnonceNonMixte.ResumeLayout(False)
        Me.Grp_ConstructionELS.ResumeLayout(False)
        Me.Grp_ConstructionELS.PerformLayout()
        CType(Me.img_ConstructionELS_Eq02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_ConstructionELS_Eq01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Grp_ConstructionELU.ResumeLayout(False)
        Me.Grp_ConstructionELU.PerformLayout()
        CType(Me.img_ConstructionELU_Eq02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_ConstructionELU_Eq01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Feu.ResumeLayout(False)
        Me.grp_FeuCustom.ResumeLayout(False)
        Me.grp_FeuCustom.PerformLayout()
        CType(Me.img_Feu_Eq05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Feu_Eq04, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Grp_FeuReglementaires.ResumeLayout(False)
        Me.Grp_FeuReglementaires.PerformLayout()
        CType(Me.img_Feu_Eq03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Feu_Eq02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Feu_Eq01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GGELU05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GQ1ELU05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GQ2ELU05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GGELU06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GQ1ELU06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GQ2ELU06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GGELS05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GQ1ELS05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GQ2ELS05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GGELS06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GQ1ELS06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GQ2ELS06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GQ2Feu05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GGFeu04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GQ1Feu04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GQ2Feu04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GGFeu05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GQ1Feu05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GQCELCS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GGELCU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GQCELCU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_GGELCS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
