Partial Class Frm_Dalle
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Dalle))
        Me.cmd_Precedent = New System.Windows.Forms.Button
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabDefinitionDalle = New System.Windows.Forms.TabPage
        Me.grp_Beton = New System.Windows.Forms.GroupBox
        Me.chk_BetonLeger = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_Retrait = New System.Windows.Forms.TextBox
        Me.txt_Densite = New System.Windows.Forms.TextBox
        Me.cmb_Classe = New System.Windows.Forms.ComboBox
        Me.etq_Retrait = New System.Windows.Forms.Label
        Me.etq_Densite = New System.Windows.Forms.Label
        Me.etq_ClasseBeton = New System.Windows.Forms.Label
        Me.grp_Epaisseur = New System.Windows.Forms.GroupBox
        Me.etq_PreSlab = New System.Windows.Forms.Label
        Me.etq_EpDalle = New System.Windows.Forms.Label
        Me.etq_UnitPredalle = New System.Windows.Forms.Label
        Me.txt_Predalle = New System.Windows.Forms.TextBox
        Me.etq_Predalle = New System.Windows.Forms.Label
        Me.etq_SymbE = New System.Windows.Forms.Label
        Me.txt_Epaisseur = New System.Windows.Forms.TextBox
        Me.etq_Epaisseur = New System.Windows.Forms.Label
        Me.grp_Etaiement = New System.Windows.Forms.GroupBox
        Me.opt_AucunEtaiement = New System.Windows.Forms.RadioButton
        Me.opt_EtaiementTotal = New System.Windows.Forms.RadioButton
        Me.grp_Sens = New System.Windows.Forms.GroupBox
        Me.opt_SensParallele = New System.Windows.Forms.RadioButton
        Me.opt_SensPerpendiculaire = New System.Windows.Forms.RadioButton
        Me.grp_TypeDalle = New System.Windows.Forms.GroupBox
        Me.chk_Predalle = New System.Windows.Forms.CheckBox
        Me.opt_DalleBac = New System.Windows.Forms.RadioButton
        Me.opt_DallePleine = New System.Windows.Forms.RadioButton
        Me.TabBac = New System.Windows.Forms.TabPage
        Me.grp_Bac = New System.Windows.Forms.GroupBox
        Me.etq_Unit_hpg = New System.Windows.Forms.Label
        Me.txt_hpg = New System.Windows.Forms.TextBox
        Me.etq_hpg = New System.Windows.Forms.Label
        Me.etq_UnitFyP = New System.Windows.Forms.Label
        Me.txt_FyP = New System.Windows.Forms.TextBox
        Me.etq_FyP = New System.Windows.Forms.Label
        Me.chk_BacPrePerce = New System.Windows.Forms.CheckBox
        Me.etq_Unit_e = New System.Windows.Forms.Label
        Me.txt_e = New System.Windows.Forms.TextBox
        Me.etq_e = New System.Windows.Forms.Label
        Me.etq_Unit_h = New System.Windows.Forms.Label
        Me.txt_h = New System.Windows.Forms.TextBox
        Me.etq_h = New System.Windows.Forms.Label
        Me.etq_Unit_b2 = New System.Windows.Forms.Label
        Me.txt_b2 = New System.Windows.Forms.TextBox
        Me.etq_b2 = New System.Windows.Forms.Label
        Me.etq_Unit_b1 = New System.Windows.Forms.Label
        Me.txt_b1 = New System.Windows.Forms.TextBox
        Me.etq_b1 = New System.Windows.Forms.Label
        Me.cmb_Bac = New System.Windows.Forms.ComboBox
        Me.opt_Dimensions = New System.Windows.Forms.RadioButton
        Me.opt_DataBase = New System.Windows.Forms.RadioButton
        Me.grp_Representation = New System.Windows.Forms.GroupBox
        Me.etq_EpDalleDessinBac = New System.Windows.Forms.Label
        Me.img_Bac = New System.Windows.Forms.PictureBox
        Me.TabStud = New System.Windows.Forms.TabPage
        Me.grp_Hilti = New System.Windows.Forms.GroupBox
        Me.etq_HiltiPRd2 = New System.Windows.Forms.Label
        Me.txt_HiltiPRd2 = New System.Windows.Forms.TextBox
        Me.etq_UnitHiltiPRd2 = New System.Windows.Forms.Label
        Me.cmb_Hilti = New System.Windows.Forms.ComboBox
        Me.etq_HiltiPRd1 = New System.Windows.Forms.Label
        Me.txt_HiltiHt = New System.Windows.Forms.TextBox
        Me.etq_HiltiHt = New System.Windows.Forms.Label
        Me.etq_UnitHiltiHt = New System.Windows.Forms.Label
        Me.txt_HiltiPRd1 = New System.Windows.Forms.TextBox
        Me.etq_UnitHiltiPRd1 = New System.Windows.Forms.Label
        Me.grp_DessinStud = New System.Windows.Forms.GroupBox
        Me.img_Stud = New System.Windows.Forms.PictureBox
        Me.grp_DimensionsStud = New System.Windows.Forms.GroupBox
        Me.cmb_Stud = New System.Windows.Forms.ComboBox
        Me.etq_StudFu = New System.Windows.Forms.Label
        Me.etq_UnitStudFu = New System.Windows.Forms.Label
        Me.etq_StudFy = New System.Windows.Forms.Label
        Me.etq_StudPhi = New System.Windows.Forms.Label
        Me.txt_StudH = New System.Windows.Forms.TextBox
        Me.etq_StudH = New System.Windows.Forms.Label
        Me.txt_StudFu = New System.Windows.Forms.TextBox
        Me.etq_UnitStudH = New System.Windows.Forms.Label
        Me.txt_StudPhi = New System.Windows.Forms.TextBox
        Me.etq_UnitStudFy = New System.Windows.Forms.Label
        Me.etq_UnitStudPhi = New System.Windows.Forms.Label
        Me.txt_StudFy = New System.Windows.Forms.TextBox
        Me.grp_Stud = New System.Windows.Forms.GroupBox
        Me.opt_Hilti = New System.Windows.Forms.RadioButton
        Me.opt_Goujons = New System.Windows.Forms.RadioButton
        Me.TabConnection = New System.Windows.Forms.TabPage
        Me.grp_Connection = New System.Windows.Forms.GroupBox
        Me.img_OrientHilti_3 = New System.Windows.Forms.PictureBox
        Me.img_OrientHilti_2 = New System.Windows.Forms.PictureBox
        Me.img_OrientHilti_1 = New System.Windows.Forms.PictureBox
        Me.txt_OrientationHilti = New System.Windows.Forms.TextBox
        Me.etq_Somme = New System.Windows.Forms.Label
        Me.txt_EspacementLongi = New System.Windows.Forms.TextBox
        Me.txt_NbRows = New System.Windows.Forms.TextBox
        Me.cmd_Supprimer = New System.Windows.Forms.Button
        Me.cmd_Ajouter = New System.Windows.Forms.Button
        Me.txt_I3 = New System.Windows.Forms.TextBox
        Me.txt_I2 = New System.Windows.Forms.TextBox
        Me.txt_I1 = New System.Windows.Forms.TextBox
        Me.txt_Largeur = New System.Windows.Forms.TextBox
        Me.txt_Indice = New System.Windows.Forms.TextBox
        Me.grp_DessinSemelle = New System.Windows.Forms.GroupBox
        Me.img_Semelle = New System.Windows.Forms.PictureBox
        Me.TabArmaTrans = New System.Windows.Forms.TabPage
        Me.grp_ArmaBac = New System.Windows.Forms.GroupBox
        Me.chk_ArmaBac = New System.Windows.Forms.CheckBox
        Me.etq_YBac = New System.Windows.Forms.Label
        Me.etq_UnitFyPRappel = New System.Windows.Forms.Label
        Me.txt_FyPRappel = New System.Windows.Forms.TextBox
        Me.etq_FyPRappel = New System.Windows.Forms.Label
        Me.grp_TransverseR = New System.Windows.Forms.GroupBox
        Me.etq_YRebar = New System.Windows.Forms.Label
        Me.etq_UnitFyS = New System.Windows.Forms.Label
        Me.txt_FyS = New System.Windows.Forms.TextBox
        Me.etq_Fys = New System.Windows.Forms.Label
        Me.grp_DessinRebar = New System.Windows.Forms.GroupBox
        Me.img_Rebar = New System.Windows.Forms.PictureBox
        Me.Err_EpDalle = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_BacB1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_BacB2 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_BacH = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_BacE = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_DensiteBeton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_RetraitBeton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.err_EpPredalle = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.img_Expert = New System.Windows.Forms.PictureBox
        Me.Err_FyS = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_FyP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_BacHpg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabDefinitionDalle.SuspendLayout()
        Me.grp_Beton.SuspendLayout()
        Me.grp_Epaisseur.SuspendLayout()
        Me.grp_Etaiement.SuspendLayout()
        Me.grp_Sens.SuspendLayout()
        Me.grp_TypeDalle.SuspendLayout()
        Me.TabBac.SuspendLayout()
        Me.grp_Bac.SuspendLayout()
        Me.grp_Representation.SuspendLayout()
        CType(Me.img_Bac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabStud.SuspendLayout()
        Me.grp_Hilti.SuspendLayout()
        Me.grp_DessinStud.SuspendLayout()
        CType(Me.img_Stud, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_DimensionsStud.SuspendLayout()
        Me.grp_Stud.SuspendLayout()
        Me.TabConnection.SuspendLayout()
        Me.grp_Connection.SuspendLayout()
        CType(Me.img_OrientHilti_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_OrientHilti_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_OrientHilti_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_DessinSemelle.SuspendLayout()
        CType(Me.img_Semelle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabArmaTrans.SuspendLayout()
        Me.grp_ArmaBac.SuspendLayout()
        Me.grp_TransverseR.SuspendLayout()
        Me.grp_DessinRebar.SuspendLayout()
        CType(Me.img_Rebar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_EpDalle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_BacB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_BacB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_BacH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_BacE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_DensiteBeton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_RetraitBeton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.err_EpPredalle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_FyS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_FyP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_BacHpg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Precedent
        '
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(252, 309)
        Me.cmd_Precedent.Name = "cmd_Precedent"
        Me.cmd_Precedent.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Precedent.TabIndex = 10
        Me.cmd_Precedent.Text = "cmd_Precedent"
        Me.cmd_Precedent.UseVisualStyleBackColor = True
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(340, 309)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 9
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(428, 309)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 8
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabDefinitionDalle)
        Me.TabControl1.Controls.Add(Me.TabBac)
        Me.TabControl1.Controls.Add(Me.TabStud)
        Me.TabControl1.Controls.Add(Me.TabConnection)
        Me.TabControl1.Controls.Add(Me.TabArmaTrans)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(498, 291)
        Me.TabControl1.TabIndex = 11
        '
        'TabDefinitionDalle
        '
        Me.TabDefinitionDalle.Controls.Add(Me.grp_Beton)
        Me.TabDefinitionDalle.Controls.Add(Me.grp_Epaisseur)
        Me.TabDefinitionDalle.Controls.Add(Me.grp_Etaiement)
        Me.TabDefinitionDalle.Controls.Add(Me.grp_Sens)
        Me.TabDefinitionDalle.Controls.Add(Me.grp_TypeDalle)
        Me.TabDefinitionDalle.Location = New System.Drawing.Point(4, 22)
        Me.TabDefinitionDalle.Name = "TabDefinitionDalle"
        Me.TabDefinitionDalle.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDefinitionDalle.Size = New System.Drawing.Size(490, 265)
        Me.TabDefinitionDalle.TabIndex = 0
        Me.TabDefinitionDalle.Text = "TabDefinitionDalle"
        Me.TabDefinitionDalle.UseVisualStyleBackColor = True
        '
        'grp_Beton
        '
        Me.grp_Beton.Controls.Add(Me.chk_BetonLeger)
        Me.grp_Beton.Controls.Add(Me.Label2)
        Me.grp_Beton.Controls.Add(Me.Label1)
        Me.grp_Beton.Controls.Add(Me.txt_Retrait)
        Me.grp_Beton.Controls.Add(Me.txt_Densite)
        Me.grp_Beton.Controls.Add(Me.cmb_Classe)
        Me.grp_Beton.Controls.Add(Me.etq_Retrait)
        Me.grp_Beton.Controls.Add(Me.etq_Densite)
        Me.grp_Beton.Controls.Add(Me.etq_ClasseBeton)
        Me.grp_Beton.Location = New System.Drawing.Point(239, 142)
        Me.grp_Beton.Name = "grp_Beton"
        Me.grp_Beton.Size = New System.Drawing.Size(245, 116)
        Me.grp_Beton.TabIndex = 4
        Me.grp_Beton.TabStop = False
        Me.grp_Beton.Text = "grp_Beton"
        '
        'chk_BetonLeger
        '
        Me.chk_BetonLeger.AutoSize = True
        Me.chk_BetonLeger.Location = New System.Drawing.Point(24, 20)
        Me.chk_BetonLeger.Name = "chk_BetonLeger"
        Me.chk_BetonLeger.Size = New System.Drawing.Size(105, 17)
        Me.chk_BetonLeger.TabIndex = 10
        Me.chk_BetonLeger.Text = "chk_BetonLeger"
        Me.chk_BetonLeger.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(193, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "x10-6%"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(193, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "kg/m3"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Retrait
        '
        Me.txt_Retrait.Location = New System.Drawing.Point(128, 87)
        Me.txt_Retrait.Name = "txt_Retrait"
        Me.txt_Retrait.Size = New System.Drawing.Size(60, 20)
        Me.txt_Retrait.TabIndex = 7
        '
        'txt_Densite
        '
        Me.txt_Densite.Location = New System.Drawing.Point(128, 65)
        Me.txt_Densite.Name = "txt_Densite"
        Me.txt_Densite.Size = New System.Drawing.Size(60, 20)
        Me.txt_Densite.TabIndex = 6
        '
        'cmb_Classe
        '
        Me.cmb_Classe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Classe.FormattingEnabled = True
        Me.cmb_Classe.Location = New System.Drawing.Point(128, 41)
        Me.cmb_Classe.Name = "cmb_Classe"
        Me.cmb_Classe.Size = New System.Drawing.Size(78, 21)
        Me.cmb_Classe.TabIndex = 5
        '
        'etq_Retrait
        '
        Me.etq_Retrait.Location = New System.Drawing.Point(27, 87)
        Me.etq_Retrait.Name = "etq_Retrait"
        Me.etq_Retrait.Size = New System.Drawing.Size(95, 21)
        Me.etq_Retrait.TabIndex = 3
        Me.etq_Retrait.Text = "etq_Retrait"
        Me.etq_Retrait.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_Densite
        '
        Me.etq_Densite.Location = New System.Drawing.Point(27, 64)
        Me.etq_Densite.Name = "etq_Densite"
        Me.etq_Densite.Size = New System.Drawing.Size(95, 21)
        Me.etq_Densite.TabIndex = 2
        Me.etq_Densite.Text = "etq_Densite"
        Me.etq_Densite.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_ClasseBeton
        '
        Me.etq_ClasseBeton.Location = New System.Drawing.Point(27, 41)
        Me.etq_ClasseBeton.Name = "etq_ClasseBeton"
        Me.etq_ClasseBeton.Size = New System.Drawing.Size(95, 21)
        Me.etq_ClasseBeton.TabIndex = 1
        Me.etq_ClasseBeton.Text = "etq_ClasseBeton"
        Me.etq_ClasseBeton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_Epaisseur
        '
        Me.grp_Epaisseur.Controls.Add(Me.etq_PreSlab)
        Me.grp_Epaisseur.Controls.Add(Me.etq_EpDalle)
        Me.grp_Epaisseur.Controls.Add(Me.etq_UnitPredalle)
        Me.grp_Epaisseur.Controls.Add(Me.txt_Predalle)
        Me.grp_Epaisseur.Controls.Add(Me.etq_Predalle)
        Me.grp_Epaisseur.Controls.Add(Me.etq_SymbE)
        Me.grp_Epaisseur.Controls.Add(Me.txt_Epaisseur)
        Me.grp_Epaisseur.Controls.Add(Me.etq_Epaisseur)
        Me.grp_Epaisseur.Location = New System.Drawing.Point(239, 6)
        Me.grp_Epaisseur.Name = "grp_Epaisseur"
        Me.grp_Epaisseur.Size = New System.Drawing.Size(245, 130)
        Me.grp_Epaisseur.TabIndex = 3
        Me.grp_Epaisseur.TabStop = False
        Me.grp_Epaisseur.Text = "grp_Epaisseur"
        '
        'etq_PreSlab
        '
        Me.etq_PreSlab.BackColor = System.Drawing.Color.Gainsboro
        Me.etq_PreSlab.Location = New System.Drawing.Point(8, 73)
        Me.etq_PreSlab.Name = "etq_PreSlab"
        Me.etq_PreSlab.Size = New System.Drawing.Size(223, 21)
        Me.etq_PreSlab.TabIndex = 7
        Me.etq_PreSlab.Text = "etq_PreSlab"
        Me.etq_PreSlab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_EpDalle
        '
        Me.etq_EpDalle.BackColor = System.Drawing.Color.Gainsboro
        Me.etq_EpDalle.Location = New System.Drawing.Point(8, 20)
        Me.etq_EpDalle.Name = "etq_EpDalle"
        Me.etq_EpDalle.Size = New System.Drawing.Size(223, 21)
        Me.etq_EpDalle.TabIndex = 6
        Me.etq_EpDalle.Text = "etq_EpDalle"
        Me.etq_EpDalle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_UnitPredalle
        '
        Me.etq_UnitPredalle.Location = New System.Drawing.Point(174, 101)
        Me.etq_UnitPredalle.Name = "etq_UnitPredalle"
        Me.etq_UnitPredalle.Size = New System.Drawing.Size(41, 16)
        Me.etq_UnitPredalle.TabIndex = 5
        Me.etq_UnitPredalle.Text = "Label2"
        Me.etq_UnitPredalle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Predalle
        '
        Me.txt_Predalle.Location = New System.Drawing.Point(109, 98)
        Me.txt_Predalle.Name = "txt_Predalle"
        Me.txt_Predalle.Size = New System.Drawing.Size(60, 20)
        Me.txt_Predalle.TabIndex = 4
        '
        'etq_Predalle
        '
        Me.etq_Predalle.Location = New System.Drawing.Point(8, 97)
        Me.etq_Predalle.Name = "etq_Predalle"
        Me.etq_Predalle.Size = New System.Drawing.Size(95, 21)
        Me.etq_Predalle.TabIndex = 3
        Me.etq_Predalle.Text = "etq_Predalle"
        Me.etq_Predalle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SymbE
        '
        Me.etq_SymbE.Location = New System.Drawing.Point(174, 48)
        Me.etq_SymbE.Name = "etq_SymbE"
        Me.etq_SymbE.Size = New System.Drawing.Size(41, 16)
        Me.etq_SymbE.TabIndex = 2
        Me.etq_SymbE.Text = "Label2"
        Me.etq_SymbE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Epaisseur
        '
        Me.txt_Epaisseur.Location = New System.Drawing.Point(109, 45)
        Me.txt_Epaisseur.Name = "txt_Epaisseur"
        Me.txt_Epaisseur.Size = New System.Drawing.Size(60, 20)
        Me.txt_Epaisseur.TabIndex = 1
        '
        'etq_Epaisseur
        '
        Me.etq_Epaisseur.Location = New System.Drawing.Point(8, 44)
        Me.etq_Epaisseur.Name = "etq_Epaisseur"
        Me.etq_Epaisseur.Size = New System.Drawing.Size(95, 21)
        Me.etq_Epaisseur.TabIndex = 0
        Me.etq_Epaisseur.Text = "etq_Epaisseur"
        Me.etq_Epaisseur.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_Etaiement
        '
        Me.grp_Etaiement.Controls.Add(Me.opt_AucunEtaiement)
        Me.grp_Etaiement.Controls.Add(Me.opt_EtaiementTotal)
        Me.grp_Etaiement.Location = New System.Drawing.Point(6, 188)
        Me.grp_Etaiement.Name = "grp_Etaiement"
        Me.grp_Etaiement.Size = New System.Drawing.Size(227, 70)
        Me.grp_Etaiement.TabIndex = 2
        Me.grp_Etaiement.TabStop = False
        Me.grp_Etaiement.Text = "grp_Etaiement"
        '
        'opt_AucunEtaiement
        '
        Me.opt_AucunEtaiement.Location = New System.Drawing.Point(15, 43)
        Me.opt_AucunEtaiement.Name = "opt_AucunEtaiement"
        Me.opt_AucunEtaiement.Size = New System.Drawing.Size(173, 18)
        Me.opt_AucunEtaiement.TabIndex = 1
        Me.opt_AucunEtaiement.TabStop = True
        Me.opt_AucunEtaiement.Text = "opt_AucunEtaiement"
        Me.opt_AucunEtaiement.UseVisualStyleBackColor = True
        '
        'opt_EtaiementTotal
        '
        Me.opt_EtaiementTotal.Location = New System.Drawing.Point(15, 19)
        Me.opt_EtaiementTotal.Name = "opt_EtaiementTotal"
        Me.opt_EtaiementTotal.Size = New System.Drawing.Size(173, 18)
        Me.opt_EtaiementTotal.TabIndex = 0
        Me.opt_EtaiementTotal.TabStop = True
        Me.opt_EtaiementTotal.Text = "opt_EtaiementTotal"
        Me.opt_EtaiementTotal.UseVisualStyleBackColor = True
        '
        'grp_Sens
        '
        Me.grp_Sens.Controls.Add(Me.opt_SensParallele)
        Me.grp_Sens.Controls.Add(Me.opt_SensPerpendiculaire)
        Me.grp_Sens.Location = New System.Drawing.Point(6, 112)
        Me.grp_Sens.Name = "grp_Sens"
        Me.grp_Sens.Size = New System.Drawing.Size(227, 70)
        Me.grp_Sens.TabIndex = 1
        Me.grp_Sens.TabStop = False
        Me.grp_Sens.Text = "grp_Sens"
        '
        'opt_SensParallele
        '
        Me.opt_SensParallele.Location = New System.Drawing.Point(15, 43)
        Me.opt_SensParallele.Name = "opt_SensParallele"
        Me.opt_SensParallele.Size = New System.Drawing.Size(173, 18)
        Me.opt_SensParallele.TabIndex = 1
        Me.opt_SensParallele.TabStop = True
        Me.opt_SensParallele.Text = "opt_SensParallele"
        Me.opt_SensParallele.UseVisualStyleBackColor = True
        '
        'opt_SensPerpendiculaire
        '
        Me.opt_SensPerpendiculaire.Location = New System.Drawing.Point(15, 19)
        Me.opt_SensPerpendiculaire.Name = "opt_SensPerpendiculaire"
        Me.opt_SensPerpendiculaire.Size = New System.Drawing.Size(173, 18)
        Me.opt_SensPerpendiculaire.TabIndex = 0
        Me.opt_SensPerpendiculaire.TabStop = True
        Me.opt_SensPerpendiculaire.Text = "opt_SensPerpendiculaire"
        Me.opt_SensPerpendiculaire.UseVisualStyleBackColor = True
        '
        'grp_TypeDalle
        '
        Me.grp_TypeDalle.Controls.Add(Me.chk_Predalle)
        Me.grp_TypeDalle.Controls.Add(Me.opt_DalleBac)
        Me.grp_TypeDalle.Controls.Add(Me.opt_DallePleine)
        Me.grp_TypeDalle.Location = New System.Drawing.Point(6, 6)
        Me.grp_TypeDalle.Name = "grp_TypeDalle"
        Me.grp_TypeDalle.Size = New System.Drawing.Size(227, 100)
        Me.grp_TypeDalle.TabIndex = 0
        Me.grp_TypeDalle.TabStop = False
        Me.grp_TypeDalle.Text = "grp_TypeDalle"
        '
        'chk_Predalle
        '
        Me.chk_Predalle.AutoSize = True
        Me.chk_Predalle.Location = New System.Drawing.Point(32, 43)
        Me.chk_Predalle.Name = "chk_Predalle"
        Me.chk_Predalle.Size = New System.Drawing.Size(88, 17)
        Me.chk_Predalle.TabIndex = 6
        Me.chk_Predalle.Text = "chk_Predalle"
        Me.chk_Predalle.UseVisualStyleBackColor = True
        '
        'opt_DalleBac
        '
        Me.opt_DalleBac.Location = New System.Drawing.Point(15, 66)
        Me.opt_DalleBac.Name = "opt_DalleBac"
        Me.opt_DalleBac.Size = New System.Drawing.Size(190, 18)
        Me.opt_DalleBac.TabIndex = 1
        Me.opt_DalleBac.TabStop = True
        Me.opt_DalleBac.Text = "opt_DalleBac"
        Me.opt_DalleBac.UseVisualStyleBackColor = True
        '
        'opt_DallePleine
        '
        Me.opt_DallePleine.Location = New System.Drawing.Point(15, 19)
        Me.opt_DallePleine.Name = "opt_DallePleine"
        Me.opt_DallePleine.Size = New System.Drawing.Size(190, 18)
        Me.opt_DallePleine.TabIndex = 0
        Me.opt_DallePleine.TabStop = True
        Me.opt_DallePleine.Text = "opt_DallePleine"
        Me.opt_DallePleine.UseVisualStyleBackColor = True
        '
        'TabBac
        '
        Me.TabBac.Controls.Add(Me.grp_Bac)
        Me.TabBac.Controls.Add(Me.grp_Representation)
        Me.TabBac.Location = New System.Drawing.Point(4, 22)
        Me.TabBac.Name = "TabBac"
        Me.TabBac.Padding = New System.Windows.Forms.Padding(3)
        Me.TabBac.Size = New System.Drawing.Size(490, 265)
        Me.TabBac.TabIndex = 1
        Me.TabBac.Text = "TabBac"
        Me.TabBac.UseVisualStyleBackColor = True
        '
        'grp_Bac
        '
        Me.grp_Bac.Controls.Add(Me.etq_Unit_hpg)
        Me.grp_Bac.Controls.Add(Me.txt_hpg)
        Me.grp_Bac.Controls.Add(Me.etq_hpg)
        Me.grp_Bac.Controls.Add(Me.etq_UnitFyP)
        Me.grp_Bac.Controls.Add(Me.txt_FyP)
        Me.grp_Bac.Controls.Add(Me.etq_FyP)
        Me.grp_Bac.Controls.Add(Me.chk_BacPrePerce)
        Me.grp_Bac.Controls.Add(Me.etq_Unit_e)
        Me.grp_Bac.Controls.Add(Me.txt_e)
        Me.grp_Bac.Controls.Add(Me.etq_e)
        Me.grp_Bac.Controls.Add(Me.etq_Unit_h)
        Me.grp_Bac.Controls.Add(Me.txt_h)
        Me.grp_Bac.Controls.Add(Me.etq_h)
        Me.grp_Bac.Controls.Add(Me.etq_Unit_b2)
        Me.grp_Bac.Controls.Add(Me.txt_b2)
        Me.grp_Bac.Controls.Add(Me.etq_b2)
        Me.grp_Bac.Controls.Add(Me.etq_Unit_b1)
        Me.grp_Bac.Controls.Add(Me.txt_b1)
        Me.grp_Bac.Controls.Add(Me.etq_b1)
        Me.grp_Bac.Controls.Add(Me.cmb_Bac)
        Me.grp_Bac.Controls.Add(Me.opt_Dimensions)
        Me.grp_Bac.Controls.Add(Me.opt_DataBase)
        Me.grp_Bac.Location = New System.Drawing.Point(6, 6)
        Me.grp_Bac.Name = "grp_Bac"
        Me.grp_Bac.Size = New System.Drawing.Size(215, 253)
        Me.grp_Bac.TabIndex = 1
        Me.grp_Bac.TabStop = False
        Me.grp_Bac.Text = "grp_Bac"
        '
        'etq_Unit_hpg
        '
        Me.etq_Unit_hpg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Unit_hpg.AutoSize = True
        Me.etq_Unit_hpg.Location = New System.Drawing.Point(163, 161)
        Me.etq_Unit_hpg.Name = "etq_Unit_hpg"
        Me.etq_Unit_hpg.Size = New System.Drawing.Size(39, 13)
        Me.etq_Unit_hpg.TabIndex = 45
        Me.etq_Unit_hpg.Text = "U_hpg"
        Me.etq_Unit_hpg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_hpg
        '
        Me.txt_hpg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_hpg.Location = New System.Drawing.Point(95, 158)
        Me.txt_hpg.MaxLength = 12
        Me.txt_hpg.Name = "txt_hpg"
        Me.txt_hpg.Size = New System.Drawing.Size(62, 20)
        Me.txt_hpg.TabIndex = 6
        '
        'etq_hpg
        '
        Me.etq_hpg.Location = New System.Drawing.Point(21, 158)
        Me.etq_hpg.Name = "etq_hpg"
        Me.etq_hpg.Size = New System.Drawing.Size(63, 18)
        Me.etq_hpg.TabIndex = 43
        Me.etq_hpg.Text = "etq_hpg"
        Me.etq_hpg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitFyP
        '
        Me.etq_UnitFyP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitFyP.AutoSize = True
        Me.etq_UnitFyP.Location = New System.Drawing.Point(163, 203)
        Me.etq_UnitFyP.Name = "etq_UnitFyP"
        Me.etq_UnitFyP.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitFyP.TabIndex = 42
        Me.etq_UnitFyP.Text = "U_FyP"
        Me.etq_UnitFyP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_FyP
        '
        Me.txt_FyP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_FyP.Location = New System.Drawing.Point(95, 200)
        Me.txt_FyP.MaxLength = 12
        Me.txt_FyP.Name = "txt_FyP"
        Me.txt_FyP.Size = New System.Drawing.Size(62, 20)
        Me.txt_FyP.TabIndex = 8
        '
        'etq_FyP
        '
        Me.etq_FyP.Location = New System.Drawing.Point(21, 200)
        Me.etq_FyP.Name = "etq_FyP"
        Me.etq_FyP.Size = New System.Drawing.Size(63, 18)
        Me.etq_FyP.TabIndex = 40
        Me.etq_FyP.Text = "etq_FyP"
        Me.etq_FyP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk_BacPrePerce
        '
        Me.chk_BacPrePerce.AutoSize = True
        Me.chk_BacPrePerce.Location = New System.Drawing.Point(12, 230)
        Me.chk_BacPrePerce.Name = "chk_BacPrePerce"
        Me.chk_BacPrePerce.Size = New System.Drawing.Size(113, 17)
        Me.chk_BacPrePerce.TabIndex = 9
        Me.chk_BacPrePerce.Text = "chk_BacPrePerce"
        Me.chk_BacPrePerce.UseVisualStyleBackColor = True
        '
        'etq_Unit_e
        '
        Me.etq_Unit_e.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Unit_e.AutoSize = True
        Me.etq_Unit_e.Location = New System.Drawing.Point(163, 182)
        Me.etq_Unit_e.Name = "etq_Unit_e"
        Me.etq_Unit_e.Size = New System.Drawing.Size(27, 13)
        Me.etq_Unit_e.TabIndex = 38
        Me.etq_Unit_e.Text = "U_e"
        Me.etq_Unit_e.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_e
        '
        Me.txt_e.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_e.Location = New System.Drawing.Point(95, 179)
        Me.txt_e.MaxLength = 12
        Me.txt_e.Name = "txt_e"
        Me.txt_e.Size = New System.Drawing.Size(62, 20)
        Me.txt_e.TabIndex = 7
        '
        'etq_e
        '
        Me.etq_e.Location = New System.Drawing.Point(21, 179)
        Me.etq_e.Name = "etq_e"
        Me.etq_e.Size = New System.Drawing.Size(63, 18)
        Me.etq_e.TabIndex = 36
        Me.etq_e.Text = "etq_e"
        Me.etq_e.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_Unit_h
        '
        Me.etq_Unit_h.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Unit_h.AutoSize = True
        Me.etq_Unit_h.Location = New System.Drawing.Point(163, 140)
        Me.etq_Unit_h.Name = "etq_Unit_h"
        Me.etq_Unit_h.Size = New System.Drawing.Size(27, 13)
        Me.etq_Unit_h.TabIndex = 35
        Me.etq_Unit_h.Text = "U_h"
        Me.etq_Unit_h.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_h
        '
        Me.txt_h.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_h.Location = New System.Drawing.Point(95, 137)
        Me.txt_h.MaxLength = 12
        Me.txt_h.Name = "txt_h"
        Me.txt_h.Size = New System.Drawing.Size(62, 20)
        Me.txt_h.TabIndex = 5
        '
        'etq_h
        '
        Me.etq_h.Location = New System.Drawing.Point(21, 137)
        Me.etq_h.Name = "etq_h"
        Me.etq_h.Size = New System.Drawing.Size(63, 18)
        Me.etq_h.TabIndex = 33
        Me.etq_h.Text = "etq_h"
        Me.etq_h.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_Unit_b2
        '
        Me.etq_Unit_b2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Unit_b2.AutoSize = True
        Me.etq_Unit_b2.Location = New System.Drawing.Point(163, 119)
        Me.etq_Unit_b2.Name = "etq_Unit_b2"
        Me.etq_Unit_b2.Size = New System.Drawing.Size(33, 13)
        Me.etq_Unit_b2.TabIndex = 32
        Me.etq_Unit_b2.Text = "U_b2"
        Me.etq_Unit_b2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_b2
        '
        Me.txt_b2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_b2.Location = New System.Drawing.Point(95, 116)
        Me.txt_b2.MaxLength = 12
        Me.txt_b2.Name = "txt_b2"
        Me.txt_b2.Size = New System.Drawing.Size(62, 20)
        Me.txt_b2.TabIndex = 4
        '
        'etq_b2
        '
        Me.etq_b2.Location = New System.Drawing.Point(21, 116)
        Me.etq_b2.Name = "etq_b2"
        Me.etq_b2.Size = New System.Drawing.Size(63, 18)
        Me.etq_b2.TabIndex = 30
        Me.etq_b2.Text = "etq_b2"
        Me.etq_b2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_Unit_b1
        '
        Me.etq_Unit_b1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Unit_b1.AutoSize = True
        Me.etq_Unit_b1.Location = New System.Drawing.Point(163, 98)
        Me.etq_Unit_b1.Name = "etq_Unit_b1"
        Me.etq_Unit_b1.Size = New System.Drawing.Size(33, 13)
        Me.etq_Unit_b1.TabIndex = 29
        Me.etq_Unit_b1.Text = "U_b1"
        Me.etq_Unit_b1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_b1
        '
        Me.txt_b1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_b1.Location = New System.Drawing.Point(95, 95)
        Me.txt_b1.MaxLength = 12
        Me.txt_b1.Name = "txt_b1"
        Me.txt_b1.Size = New System.Drawing.Size(62, 20)
        Me.txt_b1.TabIndex = 3
        '
        'etq_b1
        '
        Me.etq_b1.Location = New System.Drawing.Point(21, 95)
        Me.etq_b1.Name = "etq_b1"
        Me.etq_b1.Size = New System.Drawing.Size(63, 18)
        Me.etq_b1.TabIndex = 27
        Me.etq_b1.Text = "etq_b1"
        Me.etq_b1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_Bac
        '
        Me.cmb_Bac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Bac.FormattingEnabled = True
        Me.cmb_Bac.Location = New System.Drawing.Point(12, 44)
        Me.cmb_Bac.Name = "cmb_Bac"
        Me.cmb_Bac.Size = New System.Drawing.Size(183, 21)
        Me.cmb_Bac.TabIndex = 1
        '
        'opt_Dimensions
        '
        Me.opt_Dimensions.Location = New System.Drawing.Point(12, 72)
        Me.opt_Dimensions.Name = "opt_Dimensions"
        Me.opt_Dimensions.Size = New System.Drawing.Size(183, 23)
        Me.opt_Dimensions.TabIndex = 2
        Me.opt_Dimensions.TabStop = True
        Me.opt_Dimensions.Text = "opt_Dimensions"
        Me.opt_Dimensions.UseVisualStyleBackColor = True
        '
        'opt_DataBase
        '
        Me.opt_DataBase.Location = New System.Drawing.Point(12, 18)
        Me.opt_DataBase.Name = "opt_DataBase"
        Me.opt_DataBase.Size = New System.Drawing.Size(183, 23)
        Me.opt_DataBase.TabIndex = 0
        Me.opt_DataBase.TabStop = True
        Me.opt_DataBase.Text = "opt_DataBase"
        Me.opt_DataBase.UseVisualStyleBackColor = True
        '
        'grp_Representation
        '
        Me.grp_Representation.Controls.Add(Me.etq_EpDalleDessinBac)
        Me.grp_Representation.Controls.Add(Me.img_Bac)
        Me.grp_Representation.Location = New System.Drawing.Point(227, 6)
        Me.grp_Representation.Name = "grp_Representation"
        Me.grp_Representation.Size = New System.Drawing.Size(257, 253)
        Me.grp_Representation.TabIndex = 0
        Me.grp_Representation.TabStop = False
        Me.grp_Representation.Text = "grp_Representation"
        '
        'etq_EpDalleDessinBac
        '
        Me.etq_EpDalleDessinBac.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_EpDalleDessinBac.Location = New System.Drawing.Point(6, 232)
        Me.etq_EpDalleDessinBac.Name = "etq_EpDalleDessinBac"
        Me.etq_EpDalleDessinBac.Size = New System.Drawing.Size(245, 18)
        Me.etq_EpDalleDessinBac.TabIndex = 34
        Me.etq_EpDalleDessinBac.Text = "etq_EpDalleDessinBac"
        Me.etq_EpDalleDessinBac.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'img_Bac
        '
        Me.img_Bac.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Bac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_Bac.Location = New System.Drawing.Point(7, 20)
        Me.img_Bac.Name = "img_Bac"
        Me.img_Bac.Size = New System.Drawing.Size(244, 209)
        Me.img_Bac.TabIndex = 0
        Me.img_Bac.TabStop = False
        '
        'TabStud
        '
        Me.TabStud.Controls.Add(Me.grp_Hilti)
        Me.TabStud.Controls.Add(Me.grp_DessinStud)
        Me.TabStud.Controls.Add(Me.grp_DimensionsStud)
        Me.TabStud.Controls.Add(Me.grp_Stud)
        Me.TabStud.Location = New System.Drawing.Point(4, 22)
        Me.TabStud.Name = "TabStud"
        Me.TabStud.Size = New System.Drawing.Size(490, 265)
        Me.TabStud.TabIndex = 2
        Me.TabStud.Text = "TabStud"
        Me.TabStud.UseVisualStyleBackColor = True
        '
        'grp_Hilti
        '
        Me.grp_Hilti.Controls.Add(Me.etq_HiltiPRd2)
        Me.grp_Hilti.Controls.Add(Me.txt_HiltiPRd2)
        Me.grp_Hilti.Controls.Add(Me.etq_UnitHiltiPRd2)
        Me.grp_Hilti.Controls.Add(Me.cmb_Hilti)
        Me.grp_Hilti.Controls.Add(Me.etq_HiltiPRd1)
        Me.grp_Hilti.Controls.Add(Me.txt_HiltiHt)
        Me.grp_Hilti.Controls.Add(Me.etq_HiltiHt)
        Me.grp_Hilti.Controls.Add(Me.etq_UnitHiltiHt)
        Me.grp_Hilti.Controls.Add(Me.txt_HiltiPRd1)
        Me.grp_Hilti.Controls.Add(Me.etq_UnitHiltiPRd1)
        Me.grp_Hilti.Location = New System.Drawing.Point(209, 3)
        Me.grp_Hilti.Name = "grp_Hilti"
        Me.grp_Hilti.Size = New System.Drawing.Size(278, 144)
        Me.grp_Hilti.TabIndex = 3
        Me.grp_Hilti.TabStop = False
        Me.grp_Hilti.Text = "grp_Hilti"
        '
        'etq_HiltiPRd2
        '
        Me.etq_HiltiPRd2.Location = New System.Drawing.Point(12, 108)
        Me.etq_HiltiPRd2.Name = "etq_HiltiPRd2"
        Me.etq_HiltiPRd2.Size = New System.Drawing.Size(158, 18)
        Me.etq_HiltiPRd2.TabIndex = 52
        Me.etq_HiltiPRd2.Text = "Label1"
        Me.etq_HiltiPRd2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_HiltiPRd2
        '
        Me.txt_HiltiPRd2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_HiltiPRd2.Location = New System.Drawing.Point(176, 108)
        Me.txt_HiltiPRd2.MaxLength = 12
        Me.txt_HiltiPRd2.Name = "txt_HiltiPRd2"
        Me.txt_HiltiPRd2.Size = New System.Drawing.Size(62, 20)
        Me.txt_HiltiPRd2.TabIndex = 53
        '
        'etq_UnitHiltiPRd2
        '
        Me.etq_UnitHiltiPRd2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitHiltiPRd2.AutoSize = True
        Me.etq_UnitHiltiPRd2.Location = New System.Drawing.Point(244, 111)
        Me.etq_UnitHiltiPRd2.Name = "etq_UnitHiltiPRd2"
        Me.etq_UnitHiltiPRd2.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitHiltiPRd2.TabIndex = 54
        Me.etq_UnitHiltiPRd2.Text = "mm"
        Me.etq_UnitHiltiPRd2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb_Hilti
        '
        Me.cmb_Hilti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Hilti.FormattingEnabled = True
        Me.cmb_Hilti.Location = New System.Drawing.Point(103, 24)
        Me.cmb_Hilti.Name = "cmb_Hilti"
        Me.cmb_Hilti.Size = New System.Drawing.Size(152, 21)
        Me.cmb_Hilti.TabIndex = 45
        '
        'etq_HiltiPRd1
        '
        Me.etq_HiltiPRd1.Location = New System.Drawing.Point(12, 83)
        Me.etq_HiltiPRd1.Name = "etq_HiltiPRd1"
        Me.etq_HiltiPRd1.Size = New System.Drawing.Size(158, 18)
        Me.etq_HiltiPRd1.TabIndex = 49
        Me.etq_HiltiPRd1.Text = "Label1"
        Me.etq_HiltiPRd1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_HiltiHt
        '
        Me.txt_HiltiHt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_HiltiHt.Location = New System.Drawing.Point(176, 57)
        Me.txt_HiltiHt.MaxLength = 12
        Me.txt_HiltiHt.Name = "txt_HiltiHt"
        Me.txt_HiltiHt.Size = New System.Drawing.Size(62, 20)
        Me.txt_HiltiHt.TabIndex = 47
        '
        'etq_HiltiHt
        '
        Me.etq_HiltiHt.Location = New System.Drawing.Point(13, 57)
        Me.etq_HiltiHt.Name = "etq_HiltiHt"
        Me.etq_HiltiHt.Size = New System.Drawing.Size(157, 18)
        Me.etq_HiltiHt.TabIndex = 46
        Me.etq_HiltiHt.Text = "Label1"
        Me.etq_HiltiHt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitHiltiHt
        '
        Me.etq_UnitHiltiHt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitHiltiHt.AutoSize = True
        Me.etq_UnitHiltiHt.Location = New System.Drawing.Point(244, 60)
        Me.etq_UnitHiltiHt.Name = "etq_UnitHiltiHt"
        Me.etq_UnitHiltiHt.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitHiltiHt.TabIndex = 48
        Me.etq_UnitHiltiHt.Text = "mm"
        Me.etq_UnitHiltiHt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_HiltiPRd1
        '
        Me.txt_HiltiPRd1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_HiltiPRd1.Location = New System.Drawing.Point(176, 83)
        Me.txt_HiltiPRd1.MaxLength = 12
        Me.txt_HiltiPRd1.Name = "txt_HiltiPRd1"
        Me.txt_HiltiPRd1.Size = New System.Drawing.Size(62, 20)
        Me.txt_HiltiPRd1.TabIndex = 50
        '
        'etq_UnitHiltiPRd1
        '
        Me.etq_UnitHiltiPRd1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitHiltiPRd1.AutoSize = True
        Me.etq_UnitHiltiPRd1.Location = New System.Drawing.Point(244, 86)
        Me.etq_UnitHiltiPRd1.Name = "etq_UnitHiltiPRd1"
        Me.etq_UnitHiltiPRd1.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitHiltiPRd1.TabIndex = 51
        Me.etq_UnitHiltiPRd1.Text = "mm"
        Me.etq_UnitHiltiPRd1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_DessinStud
        '
        Me.grp_DessinStud.Controls.Add(Me.img_Stud)
        Me.grp_DessinStud.Location = New System.Drawing.Point(3, 92)
        Me.grp_DessinStud.Name = "grp_DessinStud"
        Me.grp_DessinStud.Size = New System.Drawing.Size(200, 170)
        Me.grp_DessinStud.TabIndex = 2
        Me.grp_DessinStud.TabStop = False
        Me.grp_DessinStud.Text = "grp_DessinStud"
        '
        'img_Stud
        '
        Me.img_Stud.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Stud.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_Stud.Location = New System.Drawing.Point(6, 19)
        Me.img_Stud.Name = "img_Stud"
        Me.img_Stud.Size = New System.Drawing.Size(188, 145)
        Me.img_Stud.TabIndex = 1
        Me.img_Stud.TabStop = False
        '
        'grp_DimensionsStud
        '
        Me.grp_DimensionsStud.Controls.Add(Me.cmb_Stud)
        Me.grp_DimensionsStud.Controls.Add(Me.etq_StudFu)
        Me.grp_DimensionsStud.Controls.Add(Me.etq_UnitStudFu)
        Me.grp_DimensionsStud.Controls.Add(Me.etq_StudFy)
        Me.grp_DimensionsStud.Controls.Add(Me.etq_StudPhi)
        Me.grp_DimensionsStud.Controls.Add(Me.txt_StudH)
        Me.grp_DimensionsStud.Controls.Add(Me.etq_StudH)
        Me.grp_DimensionsStud.Controls.Add(Me.txt_StudFu)
        Me.grp_DimensionsStud.Controls.Add(Me.etq_UnitStudH)
        Me.grp_DimensionsStud.Controls.Add(Me.txt_StudPhi)
        Me.grp_DimensionsStud.Controls.Add(Me.etq_UnitStudFy)
        Me.grp_DimensionsStud.Controls.Add(Me.etq_UnitStudPhi)
        Me.grp_DimensionsStud.Controls.Add(Me.txt_StudFy)
        Me.grp_DimensionsStud.Location = New System.Drawing.Point(209, 153)
        Me.grp_DimensionsStud.Name = "grp_DimensionsStud"
        Me.grp_DimensionsStud.Size = New System.Drawing.Size(278, 164)
        Me.grp_DimensionsStud.TabIndex = 1
        Me.grp_DimensionsStud.TabStop = False
        Me.grp_DimensionsStud.Text = "grp_DimensionsStud"
        '
        'cmb_Stud
        '
        Me.cmb_Stud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Stud.FormattingEnabled = True
        Me.cmb_Stud.Location = New System.Drawing.Point(97, 19)
        Me.cmb_Stud.Name = "cmb_Stud"
        Me.cmb_Stud.Size = New System.Drawing.Size(152, 21)
        Me.cmb_Stud.TabIndex = 4
        '
        'etq_StudFu
        '
        Me.etq_StudFu.Location = New System.Drawing.Point(6, 130)
        Me.etq_StudFu.Name = "etq_StudFu"
        Me.etq_StudFu.Size = New System.Drawing.Size(158, 18)
        Me.etq_StudFu.TabIndex = 48
        Me.etq_StudFu.Text = "Ultimate tensile strenght fu ="
        Me.etq_StudFu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitStudFu
        '
        Me.etq_UnitStudFu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitStudFu.AutoSize = True
        Me.etq_UnitStudFu.Location = New System.Drawing.Point(238, 133)
        Me.etq_UnitStudFu.Name = "etq_UnitStudFu"
        Me.etq_UnitStudFu.Size = New System.Drawing.Size(29, 13)
        Me.etq_UnitStudFu.TabIndex = 50
        Me.etq_UnitStudFu.Text = "MPa"
        Me.etq_UnitStudFu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_StudFy
        '
        Me.etq_StudFy.Location = New System.Drawing.Point(6, 104)
        Me.etq_StudFy.Name = "etq_StudFy"
        Me.etq_StudFy.Size = New System.Drawing.Size(158, 18)
        Me.etq_StudFy.TabIndex = 45
        Me.etq_StudFy.Text = "Label1"
        Me.etq_StudFy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_StudPhi
        '
        Me.etq_StudPhi.Location = New System.Drawing.Point(6, 78)
        Me.etq_StudPhi.Name = "etq_StudPhi"
        Me.etq_StudPhi.Size = New System.Drawing.Size(158, 18)
        Me.etq_StudPhi.TabIndex = 42
        Me.etq_StudPhi.Text = "Label1"
        Me.etq_StudPhi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_StudH
        '
        Me.txt_StudH.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_StudH.Location = New System.Drawing.Point(170, 52)
        Me.txt_StudH.MaxLength = 12
        Me.txt_StudH.Name = "txt_StudH"
        Me.txt_StudH.Size = New System.Drawing.Size(62, 20)
        Me.txt_StudH.TabIndex = 40
        '
        'etq_StudH
        '
        Me.etq_StudH.Location = New System.Drawing.Point(7, 52)
        Me.etq_StudH.Name = "etq_StudH"
        Me.etq_StudH.Size = New System.Drawing.Size(157, 18)
        Me.etq_StudH.TabIndex = 39
        Me.etq_StudH.Text = "Label1"
        Me.etq_StudH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_StudFu
        '
        Me.txt_StudFu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_StudFu.Location = New System.Drawing.Point(170, 130)
        Me.txt_StudFu.MaxLength = 12
        Me.txt_StudFu.Name = "txt_StudFu"
        Me.txt_StudFu.Size = New System.Drawing.Size(62, 20)
        Me.txt_StudFu.TabIndex = 49
        '
        'etq_UnitStudH
        '
        Me.etq_UnitStudH.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitStudH.AutoSize = True
        Me.etq_UnitStudH.Location = New System.Drawing.Point(238, 55)
        Me.etq_UnitStudH.Name = "etq_UnitStudH"
        Me.etq_UnitStudH.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitStudH.TabIndex = 41
        Me.etq_UnitStudH.Text = "mm"
        Me.etq_UnitStudH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_StudPhi
        '
        Me.txt_StudPhi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_StudPhi.Location = New System.Drawing.Point(170, 78)
        Me.txt_StudPhi.MaxLength = 12
        Me.txt_StudPhi.Name = "txt_StudPhi"
        Me.txt_StudPhi.Size = New System.Drawing.Size(62, 20)
        Me.txt_StudPhi.TabIndex = 43
        '
        'etq_UnitStudFy
        '
        Me.etq_UnitStudFy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitStudFy.AutoSize = True
        Me.etq_UnitStudFy.Location = New System.Drawing.Point(238, 107)
        Me.etq_UnitStudFy.Name = "etq_UnitStudFy"
        Me.etq_UnitStudFy.Size = New System.Drawing.Size(29, 13)
        Me.etq_UnitStudFy.TabIndex = 47
        Me.etq_UnitStudFy.Text = "MPa"
        Me.etq_UnitStudFy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_UnitStudPhi
        '
        Me.etq_UnitStudPhi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitStudPhi.AutoSize = True
        Me.etq_UnitStudPhi.Location = New System.Drawing.Point(238, 81)
        Me.etq_UnitStudPhi.Name = "etq_UnitStudPhi"
        Me.etq_UnitStudPhi.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitStudPhi.TabIndex = 44
        Me.etq_UnitStudPhi.Text = "mm"
        Me.etq_UnitStudPhi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_StudFy
        '
        Me.txt_StudFy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_StudFy.Location = New System.Drawing.Point(170, 104)
        Me.txt_StudFy.MaxLength = 12
        Me.txt_StudFy.Name = "txt_StudFy"
        Me.txt_StudFy.Size = New System.Drawing.Size(62, 20)
        Me.txt_StudFy.TabIndex = 46
        '
        'grp_Stud
        '
        Me.grp_Stud.Controls.Add(Me.opt_Hilti)
        Me.grp_Stud.Controls.Add(Me.opt_Goujons)
        Me.grp_Stud.Location = New System.Drawing.Point(3, 3)
        Me.grp_Stud.Name = "grp_Stud"
        Me.grp_Stud.Size = New System.Drawing.Size(200, 83)
        Me.grp_Stud.TabIndex = 0
        Me.grp_Stud.TabStop = False
        Me.grp_Stud.Text = "grp_Stud"
        '
        'opt_Hilti
        '
        Me.opt_Hilti.Location = New System.Drawing.Point(13, 48)
        Me.opt_Hilti.Name = "opt_Hilti"
        Me.opt_Hilti.Size = New System.Drawing.Size(175, 23)
        Me.opt_Hilti.TabIndex = 3
        Me.opt_Hilti.TabStop = True
        Me.opt_Hilti.Text = "opt_Hilti"
        Me.opt_Hilti.UseVisualStyleBackColor = True
        '
        'opt_Goujons
        '
        Me.opt_Goujons.Location = New System.Drawing.Point(13, 19)
        Me.opt_Goujons.Name = "opt_Goujons"
        Me.opt_Goujons.Size = New System.Drawing.Size(175, 23)
        Me.opt_Goujons.TabIndex = 2
        Me.opt_Goujons.TabStop = True
        Me.opt_Goujons.Text = "opt_Goujons"
        Me.opt_Goujons.UseVisualStyleBackColor = True
        '
        'TabConnection
        '
        Me.TabConnection.Controls.Add(Me.grp_Connection)
        Me.TabConnection.Controls.Add(Me.grp_DessinSemelle)
        Me.TabConnection.Location = New System.Drawing.Point(4, 22)
        Me.TabConnection.Name = "TabConnection"
        Me.TabConnection.Size = New System.Drawing.Size(490, 265)
        Me.TabConnection.TabIndex = 3
        Me.TabConnection.Text = "TabConnection"
        Me.TabConnection.UseVisualStyleBackColor = True
        '
        'grp_Connection
        '
        Me.grp_Connection.Controls.Add(Me.img_OrientHilti_3)
        Me.grp_Connection.Controls.Add(Me.img_OrientHilti_2)
        Me.grp_Connection.Controls.Add(Me.img_OrientHilti_1)
        Me.grp_Connection.Controls.Add(Me.txt_OrientationHilti)
        Me.grp_Connection.Controls.Add(Me.etq_Somme)
        Me.grp_Connection.Controls.Add(Me.txt_EspacementLongi)
        Me.grp_Connection.Controls.Add(Me.txt_NbRows)
        Me.grp_Connection.Controls.Add(Me.cmd_Supprimer)
        Me.grp_Connection.Controls.Add(Me.cmd_Ajouter)
        Me.grp_Connection.Controls.Add(Me.txt_I3)
        Me.grp_Connection.Controls.Add(Me.txt_I2)
        Me.grp_Connection.Controls.Add(Me.txt_I1)
        Me.grp_Connection.Controls.Add(Me.txt_Largeur)
        Me.grp_Connection.Controls.Add(Me.txt_Indice)
        Me.grp_Connection.Location = New System.Drawing.Point(3, 129)
        Me.grp_Connection.Name = "grp_Connection"
        Me.grp_Connection.Size = New System.Drawing.Size(484, 133)
        Me.grp_Connection.TabIndex = 1
        Me.grp_Connection.TabStop = False
        Me.grp_Connection.Text = "grp_Connection"
        '
        'img_OrientHilti_3
        '
        Me.img_OrientHilti_3.BackColor = System.Drawing.SystemColors.Window
        Me.img_OrientHilti_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_OrientHilti_3.Location = New System.Drawing.Point(288, 98)
        Me.img_OrientHilti_3.Name = "img_OrientHilti_3"
        Me.img_OrientHilti_3.Size = New System.Drawing.Size(66, 20)
        Me.img_OrientHilti_3.TabIndex = 46
        Me.img_OrientHilti_3.TabStop = False
        '
        'img_OrientHilti_2
        '
        Me.img_OrientHilti_2.BackColor = System.Drawing.SystemColors.Window
        Me.img_OrientHilti_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_OrientHilti_2.Location = New System.Drawing.Point(221, 98)
        Me.img_OrientHilti_2.Name = "img_OrientHilti_2"
        Me.img_OrientHilti_2.Size = New System.Drawing.Size(66, 20)
        Me.img_OrientHilti_2.TabIndex = 45
        Me.img_OrientHilti_2.TabStop = False
        '
        'img_OrientHilti_1
        '
        Me.img_OrientHilti_1.BackColor = System.Drawing.SystemColors.Window
        Me.img_OrientHilti_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_OrientHilti_1.Location = New System.Drawing.Point(154, 98)
        Me.img_OrientHilti_1.Name = "img_OrientHilti_1"
        Me.img_OrientHilti_1.Size = New System.Drawing.Size(66, 20)
        Me.img_OrientHilti_1.TabIndex = 44
        Me.img_OrientHilti_1.TabStop = False
        '
        'txt_OrientationHilti
        '
        Me.txt_OrientationHilti.BackColor = System.Drawing.SystemColors.Window
        Me.txt_OrientationHilti.Location = New System.Drawing.Point(6, 98)
        Me.txt_OrientationHilti.Name = "txt_OrientationHilti"
        Me.txt_OrientationHilti.ReadOnly = True
        Me.txt_OrientationHilti.Size = New System.Drawing.Size(147, 20)
        Me.txt_OrientationHilti.TabIndex = 43
        Me.txt_OrientationHilti.TabStop = False
        Me.txt_OrientationHilti.Text = "txt_OrientationHilti"
        Me.txt_OrientationHilti.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'etq_Somme
        '
        Me.etq_Somme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_Somme.Location = New System.Drawing.Point(378, 21)
        Me.etq_Somme.Name = "etq_Somme"
        Me.etq_Somme.Size = New System.Drawing.Size(100, 14)
        Me.etq_Somme.TabIndex = 42
        Me.etq_Somme.Text = "etq_Somme"
        Me.etq_Somme.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_EspacementLongi
        '
        Me.txt_EspacementLongi.BackColor = System.Drawing.SystemColors.Window
        Me.txt_EspacementLongi.Location = New System.Drawing.Point(6, 77)
        Me.txt_EspacementLongi.Name = "txt_EspacementLongi"
        Me.txt_EspacementLongi.ReadOnly = True
        Me.txt_EspacementLongi.Size = New System.Drawing.Size(147, 20)
        Me.txt_EspacementLongi.TabIndex = 41
        Me.txt_EspacementLongi.TabStop = False
        Me.txt_EspacementLongi.Text = "txt_EspacementLongi"
        Me.txt_EspacementLongi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_NbRows
        '
        Me.txt_NbRows.BackColor = System.Drawing.SystemColors.Window
        Me.txt_NbRows.Location = New System.Drawing.Point(6, 56)
        Me.txt_NbRows.Name = "txt_NbRows"
        Me.txt_NbRows.ReadOnly = True
        Me.txt_NbRows.Size = New System.Drawing.Size(147, 20)
        Me.txt_NbRows.TabIndex = 40
        Me.txt_NbRows.TabStop = False
        Me.txt_NbRows.Text = "txt_NbRows"
        Me.txt_NbRows.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmd_Supprimer
        '
        Me.cmd_Supprimer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Supprimer.Location = New System.Drawing.Point(382, 73)
        Me.cmd_Supprimer.Name = "cmd_Supprimer"
        Me.cmd_Supprimer.Size = New System.Drawing.Size(96, 24)
        Me.cmd_Supprimer.TabIndex = 39
        Me.cmd_Supprimer.Text = "cmd_Supprimer"
        Me.cmd_Supprimer.UseVisualStyleBackColor = True
        '
        'cmd_Ajouter
        '
        Me.cmd_Ajouter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Ajouter.Location = New System.Drawing.Point(382, 103)
        Me.cmd_Ajouter.Name = "cmd_Ajouter"
        Me.cmd_Ajouter.Size = New System.Drawing.Size(96, 24)
        Me.cmd_Ajouter.TabIndex = 38
        Me.cmd_Ajouter.Text = "cmd_Ajouter"
        Me.cmd_Ajouter.UseVisualStyleBackColor = True
        '
        'txt_I3
        '
        Me.txt_I3.BackColor = System.Drawing.SystemColors.Window
        Me.txt_I3.Location = New System.Drawing.Point(288, 14)
        Me.txt_I3.Name = "txt_I3"
        Me.txt_I3.ReadOnly = True
        Me.txt_I3.Size = New System.Drawing.Size(66, 20)
        Me.txt_I3.TabIndex = 37
        Me.txt_I3.TabStop = False
        Me.txt_I3.Text = "3"
        Me.txt_I3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_I2
        '
        Me.txt_I2.BackColor = System.Drawing.SystemColors.Window
        Me.txt_I2.Location = New System.Drawing.Point(221, 14)
        Me.txt_I2.Name = "txt_I2"
        Me.txt_I2.ReadOnly = True
        Me.txt_I2.Size = New System.Drawing.Size(66, 20)
        Me.txt_I2.TabIndex = 36
        Me.txt_I2.TabStop = False
        Me.txt_I2.Text = "2"
        Me.txt_I2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_I1
        '
        Me.txt_I1.BackColor = System.Drawing.SystemColors.Window
        Me.txt_I1.Location = New System.Drawing.Point(154, 14)
        Me.txt_I1.Name = "txt_I1"
        Me.txt_I1.ReadOnly = True
        Me.txt_I1.Size = New System.Drawing.Size(66, 20)
        Me.txt_I1.TabIndex = 35
        Me.txt_I1.TabStop = False
        Me.txt_I1.Text = "1"
        Me.txt_I1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Largeur
        '
        Me.txt_Largeur.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Largeur.Location = New System.Drawing.Point(6, 35)
        Me.txt_Largeur.Name = "txt_Largeur"
        Me.txt_Largeur.ReadOnly = True
        Me.txt_Largeur.Size = New System.Drawing.Size(147, 20)
        Me.txt_Largeur.TabIndex = 34
        Me.txt_Largeur.TabStop = False
        Me.txt_Largeur.Text = "d (m)"
        Me.txt_Largeur.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_Indice
        '
        Me.txt_Indice.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Indice.Location = New System.Drawing.Point(126, 14)
        Me.txt_Indice.Name = "txt_Indice"
        Me.txt_Indice.ReadOnly = True
        Me.txt_Indice.Size = New System.Drawing.Size(27, 20)
        Me.txt_Indice.TabIndex = 33
        Me.txt_Indice.TabStop = False
        Me.txt_Indice.Text = "i"
        Me.txt_Indice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grp_DessinSemelle
        '
        Me.grp_DessinSemelle.Controls.Add(Me.img_Semelle)
        Me.grp_DessinSemelle.Location = New System.Drawing.Point(3, 3)
        Me.grp_DessinSemelle.Name = "grp_DessinSemelle"
        Me.grp_DessinSemelle.Size = New System.Drawing.Size(484, 120)
        Me.grp_DessinSemelle.TabIndex = 0
        Me.grp_DessinSemelle.TabStop = False
        Me.grp_DessinSemelle.Text = "grp_DessinSemelle"
        '
        'img_Semelle
        '
        Me.img_Semelle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Semelle.Location = New System.Drawing.Point(6, 12)
        Me.img_Semelle.Name = "img_Semelle"
        Me.img_Semelle.Size = New System.Drawing.Size(472, 102)
        Me.img_Semelle.TabIndex = 0
        Me.img_Semelle.TabStop = False
        '
        'TabArmaTrans
        '
        Me.TabArmaTrans.Controls.Add(Me.grp_ArmaBac)
        Me.TabArmaTrans.Controls.Add(Me.grp_TransverseR)
        Me.TabArmaTrans.Controls.Add(Me.grp_DessinRebar)
        Me.TabArmaTrans.Location = New System.Drawing.Point(4, 22)
        Me.TabArmaTrans.Name = "TabArmaTrans"
        Me.TabArmaTrans.Size = New System.Drawing.Size(490, 265)
        Me.TabArmaTrans.TabIndex = 4
        Me.TabArmaTrans.Text = "TabArmaTrans"
        Me.TabArmaTrans.UseVisualStyleBackColor = True
        '
        'grp_ArmaBac
        '
        Me.grp_ArmaBac.Controls.Add(Me.chk_ArmaBac)
        Me.grp_ArmaBac.Controls.Add(Me.etq_YBac)
        Me.grp_ArmaBac.Controls.Add(Me.etq_UnitFyPRappel)
        Me.grp_ArmaBac.Controls.Add(Me.txt_FyPRappel)
        Me.grp_ArmaBac.Controls.Add(Me.etq_FyPRappel)
        Me.grp_ArmaBac.Location = New System.Drawing.Point(3, 94)
        Me.grp_ArmaBac.Name = "grp_ArmaBac"
        Me.grp_ArmaBac.Size = New System.Drawing.Size(263, 168)
        Me.grp_ArmaBac.TabIndex = 5
        Me.grp_ArmaBac.TabStop = False
        Me.grp_ArmaBac.Text = "grp_ArmaBac"
        '
        'chk_ArmaBac
        '
        Me.chk_ArmaBac.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chk_ArmaBac.Location = New System.Drawing.Point(11, 19)
        Me.chk_ArmaBac.Name = "chk_ArmaBac"
        Me.chk_ArmaBac.Size = New System.Drawing.Size(238, 89)
        Me.chk_ArmaBac.TabIndex = 11
        Me.chk_ArmaBac.Text = "chk_ArmaBac"
        Me.chk_ArmaBac.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chk_ArmaBac.UseVisualStyleBackColor = True
        '
        'etq_YBac
        '
        Me.etq_YBac.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_YBac.BackColor = System.Drawing.Color.Gainsboro
        Me.etq_YBac.Location = New System.Drawing.Point(8, 111)
        Me.etq_YBac.Name = "etq_YBac"
        Me.etq_YBac.Size = New System.Drawing.Size(241, 21)
        Me.etq_YBac.TabIndex = 6
        Me.etq_YBac.Text = "etq_YBac"
        Me.etq_YBac.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_UnitFyPRappel
        '
        Me.etq_UnitFyPRappel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitFyPRappel.Location = New System.Drawing.Point(192, 139)
        Me.etq_UnitFyPRappel.Name = "etq_UnitFyPRappel"
        Me.etq_UnitFyPRappel.Size = New System.Drawing.Size(41, 16)
        Me.etq_UnitFyPRappel.TabIndex = 2
        Me.etq_UnitFyPRappel.Text = "U_FyPRappel"
        Me.etq_UnitFyPRappel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_FyPRappel
        '
        Me.txt_FyPRappel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_FyPRappel.Location = New System.Drawing.Point(127, 136)
        Me.txt_FyPRappel.Name = "txt_FyPRappel"
        Me.txt_FyPRappel.Size = New System.Drawing.Size(60, 20)
        Me.txt_FyPRappel.TabIndex = 1
        '
        'etq_FyPRappel
        '
        Me.etq_FyPRappel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_FyPRappel.Location = New System.Drawing.Point(8, 135)
        Me.etq_FyPRappel.Name = "etq_FyPRappel"
        Me.etq_FyPRappel.Size = New System.Drawing.Size(113, 21)
        Me.etq_FyPRappel.TabIndex = 0
        Me.etq_FyPRappel.Text = "etq_FyPRappel"
        Me.etq_FyPRappel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_TransverseR
        '
        Me.grp_TransverseR.Controls.Add(Me.etq_YRebar)
        Me.grp_TransverseR.Controls.Add(Me.etq_UnitFyS)
        Me.grp_TransverseR.Controls.Add(Me.txt_FyS)
        Me.grp_TransverseR.Controls.Add(Me.etq_Fys)
        Me.grp_TransverseR.Location = New System.Drawing.Point(3, 3)
        Me.grp_TransverseR.Name = "grp_TransverseR"
        Me.grp_TransverseR.Size = New System.Drawing.Size(263, 85)
        Me.grp_TransverseR.TabIndex = 4
        Me.grp_TransverseR.TabStop = False
        Me.grp_TransverseR.Text = "grp_TransverseR"
        '
        'etq_YRebar
        '
        Me.etq_YRebar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_YRebar.BackColor = System.Drawing.Color.Gainsboro
        Me.etq_YRebar.Location = New System.Drawing.Point(8, 20)
        Me.etq_YRebar.Name = "etq_YRebar"
        Me.etq_YRebar.Size = New System.Drawing.Size(241, 21)
        Me.etq_YRebar.TabIndex = 6
        Me.etq_YRebar.Text = "etq_YRebar"
        Me.etq_YRebar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_UnitFyS
        '
        Me.etq_UnitFyS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitFyS.Location = New System.Drawing.Point(192, 48)
        Me.etq_UnitFyS.Name = "etq_UnitFyS"
        Me.etq_UnitFyS.Size = New System.Drawing.Size(41, 16)
        Me.etq_UnitFyS.TabIndex = 2
        Me.etq_UnitFyS.Text = "U_FyS"
        Me.etq_UnitFyS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_FyS
        '
        Me.txt_FyS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_FyS.Location = New System.Drawing.Point(127, 45)
        Me.txt_FyS.Name = "txt_FyS"
        Me.txt_FyS.Size = New System.Drawing.Size(60, 20)
        Me.txt_FyS.TabIndex = 1
        '
        'etq_Fys
        '
        Me.etq_Fys.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Fys.Location = New System.Drawing.Point(8, 44)
        Me.etq_Fys.Name = "etq_Fys"
        Me.etq_Fys.Size = New System.Drawing.Size(113, 21)
        Me.etq_Fys.TabIndex = 0
        Me.etq_Fys.Text = "etq_FyS"
        Me.etq_Fys.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_DessinRebar
        '
        Me.grp_DessinRebar.Controls.Add(Me.img_Rebar)
        Me.grp_DessinRebar.Location = New System.Drawing.Point(272, 3)
        Me.grp_DessinRebar.Name = "grp_DessinRebar"
        Me.grp_DessinRebar.Size = New System.Drawing.Size(215, 259)
        Me.grp_DessinRebar.TabIndex = 3
        Me.grp_DessinRebar.TabStop = False
        Me.grp_DessinRebar.Text = "grp_DessinRebar"
        '
        'img_Rebar
        '
        Me.img_Rebar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Rebar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_Rebar.Location = New System.Drawing.Point(6, 19)
        Me.img_Rebar.Name = "img_Rebar"
        Me.img_Rebar.Size = New System.Drawing.Size(203, 234)
        Me.img_Rebar.TabIndex = 1
        Me.img_Rebar.TabStop = False
        '
        'Err_EpDalle
        '
        Me.Err_EpDalle.ContainerControl = Me
        '
        'Err_BacB1
        '
        Me.Err_BacB1.ContainerControl = Me
        '
        'Err_BacB2
        '
        Me.Err_BacB2.ContainerControl = Me
        '
        'Err_BacH
        '
        Me.Err_BacH.ContainerControl = Me
        '
        'Err_BacE
        '
        Me.Err_BacE.ContainerControl = Me
        '
        'Err_DensiteBeton
        '
        Me.Err_DensiteBeton.ContainerControl = Me
        '
        'Err_RetraitBeton
        '
        Me.Err_RetraitBeton.ContainerControl = Me
        '
        'err_EpPredalle
        '
        Me.err_EpPredalle.ContainerControl = Me
        '
        'img_Expert
        '
        Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_Expert.Image = CType(resources.GetObject("img_Expert.Image"), System.Drawing.Image)
        Me.img_Expert.Location = New System.Drawing.Point(12, 309)
        Me.img_Expert.Name = "img_Expert"
        Me.img_Expert.Size = New System.Drawing.Size(25, 26)
        Me.img_Expert.TabIndex = 32
        Me.img_Expert.TabStop = False
        '
        'Err_FyS
        '
        Me.Err_FyS.ContainerControl = Me
        '
        'Err_FyP
        '
        Me.Err_FyP.ContainerControl = Me
        '
        'Err_BacHpg
        '
        Me.Err_BacHpg.ContainerControl = Me
        '
        'Frm_Dalle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(522, 345)
        Me.Controls.Add(Me.img_Expert)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "135")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Dalle"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_Dalle"
        Me.TabControl1.ResumeLayout(False)
        Me.TabDefinitionDalle.ResumeLayout(False)
        Me.grp_Beton.ResumeLayout(False)
        Me.grp_Beton.PerformLayout()
        Me.grp_Epaisseur.ResumeLayout(False)
        Me.grp_Epaisseur.PerformLayout()
        Me.grp_Etaiement.ResumeLayout(False)
        Me.grp_Sens.ResumeLayout(False)
        Me.grp_TypeDalle.ResumeLayout(False)
        Me.grp_TypeDalle.PerformLayout()
        Me.TabBac.ResumeLayout(False)
        Me.grp_Bac.ResumeLayout(False)
        Me.grp_Bac.PerformLayout()
        Me.grp_Representation.ResumeLayout(False)
        CType(Me.img_Bac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabStud.ResumeLayout(False)
        Me.grp_Hilti.ResumeLayout(False)
        Me.grp_Hilti.PerformLayout()
        Me.grp_DessinStud.ResumeLayout(False)
        CType(Me.img_Stud, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_DimensionsStud.ResumeLayout(False)
        Me.grp_DimensionsStud.PerformLayout()
        Me.grp_Stud.ResumeLayout(False)
        Me.TabConnection.ResumeLayout(False)
        Me.grp_Connection.ResumeLayout(False)
        Me.grp_Connection.PerformLayout()
        CType(Me.img_OrientHilti_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_OrientHilti_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_OrientHilti_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_DessinSemelle.ResumeLayout(False)
        CType(Me.img_Semelle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabArmaTrans.ResumeLayout(False)
        Me.grp_ArmaBac.ResumeLayout(False)
        Me.grp_ArmaBac.PerformLayout()
        Me.grp_TransverseR.ResumeLayout(False)
        Me.grp_TransverseR.PerformLayout()
        Me.grp_DessinRebar.ResumeLayout(False)
        CType(Me.img_Rebar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_EpDalle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_BacB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_BacB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_BacH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_BacE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_DensiteBeton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_RetraitBeton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.err_EpPredalle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_FyS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_FyP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_BacHpg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
