<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_OptionsCAL_Constantes
	Inherits System.Windows.Forms.Form

	'Form remplace la méthode Dispose pour nettoyer la liste des composants.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Requise par le Concepteur Windows Form
	Private components As System.ComponentModel.IContainer

	'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
	'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
	'Ne la modifiez pas à l'aide de l'éditeur de code.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_OptionsCAL_Constantes))
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.Panel3 = New System.Windows.Forms.Panel
		Me.etq_FireParam = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.etq_kEffetOmbre = New System.Windows.Forms.Label
		Me.txt_kEffetOmbre = New System.Windows.Forms.TextBox
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.etq_EmissiviteFeu = New System.Windows.Forms.Label
		Me.txt_EmissiviteFeu = New System.Windows.Forms.TextBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.etq_EmissiviteAcier = New System.Windows.Forms.Label
		Me.etq_FacteurForme = New System.Windows.Forms.Label
		Me.txt_EmissiviteAcier = New System.Windows.Forms.TextBox
		Me.Label10 = New System.Windows.Forms.Label
		Me.txt_FacteurForme = New System.Windows.Forms.TextBox
		Me.img_UnitThermConvection = New System.Windows.Forms.PictureBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.etq_ThermConvection = New System.Windows.Forms.Label
		Me.txt_ThermConvection = New System.Windows.Forms.TextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.etq_IncrementTemps = New System.Windows.Forms.Label
		Me.txt_IncrementTemps = New System.Windows.Forms.TextBox
		Me.etq_UnitIncrementTemps = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.etq_TempReference = New System.Windows.Forms.Label
		Me.txt_TempReference = New System.Windows.Forms.TextBox
		Me.img_UnitBoltzmann = New System.Windows.Forms.PictureBox
		Me.etq_ConstanteBoltzmann = New System.Windows.Forms.Label
		Me.etq_UnitTempReference = New System.Windows.Forms.Label
		Me.txt_CteBoltzmann = New System.Windows.Forms.TextBox
		Me.Label5 = New System.Windows.Forms.Label
		Me.Panel2 = New System.Windows.Forms.Panel
		Me.etq_ParamAcier = New System.Windows.Forms.Label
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
		Me.etq_UnitPesanteur = New System.Windows.Forms.Label
		Me.txt_Pesanteur = New System.Windows.Forms.TextBox
		Me.etq_Pesanteur = New System.Windows.Forms.Label
		Me.etq_Parametres = New System.Windows.Forms.Label
		Me.img_Expert = New System.Windows.Forms.PictureBox
		Me.ErrTempRef = New System.Windows.Forms.ErrorProvider(Me.components)
		Me.ErrIncrementT = New System.Windows.Forms.ErrorProvider(Me.components)
		Me.ErrConvection = New System.Windows.Forms.ErrorProvider(Me.components)
		Me.ErrFacteurForme = New System.Windows.Forms.ErrorProvider(Me.components)
		Me.ErrEmissiviteAcier = New System.Windows.Forms.ErrorProvider(Me.components)
		Me.ErrEmissiviteFeu = New System.Windows.Forms.ErrorProvider(Me.components)
		Me.ErrEffetOmbre = New System.Windows.Forms.ErrorProvider(Me.components)
		Me.Panel1.SuspendLayout()
		Me.Panel3.SuspendLayout()
		CType(Me.img_UnitThermConvection, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.img_UnitBoltzmann, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel2.SuspendLayout()
		CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ErrTempRef, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ErrIncrementT, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ErrConvection, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ErrFacteurForme, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ErrEmissiviteAcier, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ErrEmissiviteFeu, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ErrEffetOmbre, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Panel1
		'
		Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Panel1.BackColor = System.Drawing.SystemColors.Window
		Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel1.Controls.Add(Me.Panel3)
		Me.Panel1.Controls.Add(Me.Panel2)
		Me.Panel1.Controls.Add(Me.img_Expert)
		Me.Panel1.Location = New System.Drawing.Point(352, 71)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(547, 491)
		Me.Panel1.TabIndex = 6
		'
		'Panel3
		'
		Me.Panel3.Controls.Add(Me.etq_FireParam)
		Me.Panel3.Controls.Add(Me.Label13)
		Me.Panel3.Controls.Add(Me.Label14)
		Me.Panel3.Controls.Add(Me.etq_kEffetOmbre)
		Me.Panel3.Controls.Add(Me.txt_kEffetOmbre)
		Me.Panel3.Controls.Add(Me.Label11)
		Me.Panel3.Controls.Add(Me.Label9)
		Me.Panel3.Controls.Add(Me.etq_EmissiviteFeu)
		Me.Panel3.Controls.Add(Me.txt_EmissiviteFeu)
		Me.Panel3.Controls.Add(Me.Label12)
		Me.Panel3.Controls.Add(Me.Label8)
		Me.Panel3.Controls.Add(Me.Label7)
		Me.Panel3.Controls.Add(Me.etq_EmissiviteAcier)
		Me.Panel3.Controls.Add(Me.etq_FacteurForme)
		Me.Panel3.Controls.Add(Me.txt_EmissiviteAcier)
		Me.Panel3.Controls.Add(Me.Label10)
		Me.Panel3.Controls.Add(Me.txt_FacteurForme)
		Me.Panel3.Controls.Add(Me.img_UnitThermConvection)
		Me.Panel3.Controls.Add(Me.Label6)
		Me.Panel3.Controls.Add(Me.etq_ThermConvection)
		Me.Panel3.Controls.Add(Me.txt_ThermConvection)
		Me.Panel3.Controls.Add(Me.Label3)
		Me.Panel3.Controls.Add(Me.Label4)
		Me.Panel3.Controls.Add(Me.etq_IncrementTemps)
		Me.Panel3.Controls.Add(Me.txt_IncrementTemps)
		Me.Panel3.Controls.Add(Me.etq_UnitIncrementTemps)
		Me.Panel3.Controls.Add(Me.Label2)
		Me.Panel3.Controls.Add(Me.Label1)
		Me.Panel3.Controls.Add(Me.etq_TempReference)
		Me.Panel3.Controls.Add(Me.txt_TempReference)
		Me.Panel3.Controls.Add(Me.img_UnitBoltzmann)
		Me.Panel3.Controls.Add(Me.etq_ConstanteBoltzmann)
		Me.Panel3.Controls.Add(Me.etq_UnitTempReference)
		Me.Panel3.Controls.Add(Me.txt_CteBoltzmann)
		Me.Panel3.Controls.Add(Me.Label5)
		Me.Panel3.Location = New System.Drawing.Point(3, 178)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(534, 257)
		Me.Panel3.TabIndex = 32
		'
		'etq_FireParam
		'
		Me.etq_FireParam.AutoSize = True
		Me.etq_FireParam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.etq_FireParam.ForeColor = System.Drawing.Color.DarkRed
		Me.etq_FireParam.Location = New System.Drawing.Point(3, 5)
		Me.etq_FireParam.Name = "etq_FireParam"
		Me.etq_FireParam.Size = New System.Drawing.Size(75, 13)
		Me.etq_FireParam.TabIndex = 126
		Me.etq_FireParam.Text = "etq_FireParam"
		'
		'Label13
		'
		Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label13.AutoSize = True
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.Location = New System.Drawing.Point(295, 211)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(13, 13)
		Me.Label13.TabIndex = 124
		Me.Label13.Text = "k"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label14
		'
		Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label14.AutoSize = True
		Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.Location = New System.Drawing.Point(305, 219)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(13, 9)
		Me.Label14.TabIndex = 125
		Me.Label14.Text = "sh"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'etq_kEffetOmbre
		'
		Me.etq_kEffetOmbre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_kEffetOmbre.Location = New System.Drawing.Point(12, 209)
		Me.etq_kEffetOmbre.Name = "etq_kEffetOmbre"
		Me.etq_kEffetOmbre.Size = New System.Drawing.Size(275, 19)
		Me.etq_kEffetOmbre.TabIndex = 123
		Me.etq_kEffetOmbre.Text = "etq_kEffetOmbre"
		Me.etq_kEffetOmbre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt_kEffetOmbre
		'
		Me.txt_kEffetOmbre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txt_kEffetOmbre.Location = New System.Drawing.Point(323, 209)
		Me.txt_kEffetOmbre.Name = "txt_kEffetOmbre"
		Me.txt_kEffetOmbre.Size = New System.Drawing.Size(55, 20)
		Me.txt_kEffetOmbre.TabIndex = 13
		'
		'Label11
		'
		Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label11.AutoSize = True
		Me.Label11.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.Label11.Location = New System.Drawing.Point(293, 30)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(13, 13)
		Me.Label11.TabIndex = 121
		Me.Label11.Text = "s"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label9
		'
		Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label9.AutoSize = True
		Me.Label9.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.Label9.Location = New System.Drawing.Point(293, 186)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(11, 13)
		Me.Label9.TabIndex = 119
		Me.Label9.Text = "e"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'etq_EmissiviteFeu
		'
		Me.etq_EmissiviteFeu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_EmissiviteFeu.Location = New System.Drawing.Point(12, 183)
		Me.etq_EmissiviteFeu.Name = "etq_EmissiviteFeu"
		Me.etq_EmissiviteFeu.Size = New System.Drawing.Size(275, 19)
		Me.etq_EmissiviteFeu.TabIndex = 118
		Me.etq_EmissiviteFeu.Text = "etq_EmissiviteFeu"
		Me.etq_EmissiviteFeu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt_EmissiviteFeu
		'
		Me.txt_EmissiviteFeu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txt_EmissiviteFeu.Location = New System.Drawing.Point(323, 183)
		Me.txt_EmissiviteFeu.Name = "txt_EmissiviteFeu"
		Me.txt_EmissiviteFeu.Size = New System.Drawing.Size(55, 20)
		Me.txt_EmissiviteFeu.TabIndex = 12
		'
		'Label12
		'
		Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label12.AutoSize = True
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.Location = New System.Drawing.Point(303, 194)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(7, 9)
		Me.Label12.TabIndex = 120
		Me.Label12.Text = "f"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label8
		'
		Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label8.AutoSize = True
		Me.Label8.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.Label8.Location = New System.Drawing.Point(293, 160)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(11, 13)
		Me.Label8.TabIndex = 113
		Me.Label8.Text = "e"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label7
		'
		Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label7.AutoSize = True
		Me.Label7.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.Label7.Location = New System.Drawing.Point(293, 134)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(15, 13)
		Me.Label7.TabIndex = 115
		Me.Label7.Text = "F"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'etq_EmissiviteAcier
		'
		Me.etq_EmissiviteAcier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_EmissiviteAcier.Location = New System.Drawing.Point(12, 157)
		Me.etq_EmissiviteAcier.Name = "etq_EmissiviteAcier"
		Me.etq_EmissiviteAcier.Size = New System.Drawing.Size(275, 19)
		Me.etq_EmissiviteAcier.TabIndex = 111
		Me.etq_EmissiviteAcier.Text = "etq_EmissiviteAcier"
		Me.etq_EmissiviteAcier.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'etq_FacteurForme
		'
		Me.etq_FacteurForme.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_FacteurForme.Location = New System.Drawing.Point(12, 131)
		Me.etq_FacteurForme.Name = "etq_FacteurForme"
		Me.etq_FacteurForme.Size = New System.Drawing.Size(275, 19)
		Me.etq_FacteurForme.TabIndex = 114
		Me.etq_FacteurForme.Text = "etq_FacteurForme"
		Me.etq_FacteurForme.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt_EmissiviteAcier
		'
		Me.txt_EmissiviteAcier.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txt_EmissiviteAcier.Location = New System.Drawing.Point(323, 157)
		Me.txt_EmissiviteAcier.Name = "txt_EmissiviteAcier"
		Me.txt_EmissiviteAcier.Size = New System.Drawing.Size(55, 20)
		Me.txt_EmissiviteAcier.TabIndex = 11
		'
		'Label10
		'
		Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label10.AutoSize = True
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.Location = New System.Drawing.Point(303, 168)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(12, 9)
		Me.Label10.TabIndex = 116
		Me.Label10.Text = "m"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txt_FacteurForme
		'
		Me.txt_FacteurForme.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txt_FacteurForme.Location = New System.Drawing.Point(323, 131)
		Me.txt_FacteurForme.Name = "txt_FacteurForme"
		Me.txt_FacteurForme.Size = New System.Drawing.Size(55, 20)
		Me.txt_FacteurForme.TabIndex = 10
		'
		'img_UnitThermConvection
		'
		Me.img_UnitThermConvection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.img_UnitThermConvection.Location = New System.Drawing.Point(384, 105)
		Me.img_UnitThermConvection.Name = "img_UnitThermConvection"
		Me.img_UnitThermConvection.Size = New System.Drawing.Size(95, 20)
		Me.img_UnitThermConvection.TabIndex = 110
		Me.img_UnitThermConvection.TabStop = False
		'
		'Label6
		'
		Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label6.AutoSize = True
		Me.Label6.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.Label6.Location = New System.Drawing.Point(293, 108)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(14, 13)
		Me.Label6.TabIndex = 107
		Me.Label6.Text = "a"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'etq_ThermConvection
		'
		Me.etq_ThermConvection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_ThermConvection.Location = New System.Drawing.Point(12, 105)
		Me.etq_ThermConvection.Name = "etq_ThermConvection"
		Me.etq_ThermConvection.Size = New System.Drawing.Size(275, 19)
		Me.etq_ThermConvection.TabIndex = 106
		Me.etq_ThermConvection.Text = "etq_ThermConvection"
		Me.etq_ThermConvection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt_ThermConvection
		'
		Me.txt_ThermConvection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txt_ThermConvection.Location = New System.Drawing.Point(323, 105)
		Me.txt_ThermConvection.Name = "txt_ThermConvection"
		Me.txt_ThermConvection.Size = New System.Drawing.Size(55, 20)
		Me.txt_ThermConvection.TabIndex = 9
		'
		'Label3
		'
		Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label3.AutoSize = True
		Me.Label3.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.Label3.Location = New System.Drawing.Point(290, 82)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(14, 13)
		Me.Label3.TabIndex = 103
		Me.Label3.Text = "D"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label4
		'
		Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(301, 82)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(10, 13)
		Me.Label4.TabIndex = 104
		Me.Label4.Text = "t"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'etq_IncrementTemps
		'
		Me.etq_IncrementTemps.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_IncrementTemps.Location = New System.Drawing.Point(12, 79)
		Me.etq_IncrementTemps.Name = "etq_IncrementTemps"
		Me.etq_IncrementTemps.Size = New System.Drawing.Size(275, 19)
		Me.etq_IncrementTemps.TabIndex = 102
		Me.etq_IncrementTemps.Text = "etq_IncrementTemps"
		Me.etq_IncrementTemps.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt_IncrementTemps
		'
		Me.txt_IncrementTemps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txt_IncrementTemps.Location = New System.Drawing.Point(323, 79)
		Me.txt_IncrementTemps.Name = "txt_IncrementTemps"
		Me.txt_IncrementTemps.Size = New System.Drawing.Size(55, 20)
		Me.txt_IncrementTemps.TabIndex = 8
		'
		'etq_UnitIncrementTemps
		'
		Me.etq_UnitIncrementTemps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_UnitIncrementTemps.AutoSize = True
		Me.etq_UnitIncrementTemps.Location = New System.Drawing.Point(384, 82)
		Me.etq_UnitIncrementTemps.Name = "etq_UnitIncrementTemps"
		Me.etq_UnitIncrementTemps.Size = New System.Drawing.Size(39, 13)
		Me.etq_UnitIncrementTemps.TabIndex = 100
		Me.etq_UnitIncrementTemps.Text = "Label1"
		Me.etq_UnitIncrementTemps.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label2
		'
		Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(300, 64)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(14, 9)
		Me.Label2.TabIndex = 99
		Me.Label2.Text = "ref"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label1
		'
		Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.Label1.Location = New System.Drawing.Point(293, 56)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(13, 13)
		Me.Label1.TabIndex = 98
		Me.Label1.Text = "q"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'etq_TempReference
		'
		Me.etq_TempReference.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_TempReference.Location = New System.Drawing.Point(12, 53)
		Me.etq_TempReference.Name = "etq_TempReference"
		Me.etq_TempReference.Size = New System.Drawing.Size(275, 19)
		Me.etq_TempReference.TabIndex = 97
		Me.etq_TempReference.Text = "etq_TempReference"
		Me.etq_TempReference.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt_TempReference
		'
		Me.txt_TempReference.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txt_TempReference.Location = New System.Drawing.Point(323, 53)
		Me.txt_TempReference.Name = "txt_TempReference"
		Me.txt_TempReference.Size = New System.Drawing.Size(55, 20)
		Me.txt_TempReference.TabIndex = 7
		'
		'img_UnitBoltzmann
		'
		Me.img_UnitBoltzmann.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.img_UnitBoltzmann.Location = New System.Drawing.Point(384, 27)
		Me.img_UnitBoltzmann.Name = "img_UnitBoltzmann"
		Me.img_UnitBoltzmann.Size = New System.Drawing.Size(95, 20)
		Me.img_UnitBoltzmann.TabIndex = 95
		Me.img_UnitBoltzmann.TabStop = False
		'
		'etq_ConstanteBoltzmann
		'
		Me.etq_ConstanteBoltzmann.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_ConstanteBoltzmann.Location = New System.Drawing.Point(12, 27)
		Me.etq_ConstanteBoltzmann.Name = "etq_ConstanteBoltzmann"
		Me.etq_ConstanteBoltzmann.Size = New System.Drawing.Size(275, 19)
		Me.etq_ConstanteBoltzmann.TabIndex = 94
		Me.etq_ConstanteBoltzmann.Text = "etq_ConstanteBoltzmann"
		Me.etq_ConstanteBoltzmann.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'etq_UnitTempReference
		'
		Me.etq_UnitTempReference.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_UnitTempReference.AutoSize = True
		Me.etq_UnitTempReference.Location = New System.Drawing.Point(384, 56)
		Me.etq_UnitTempReference.Name = "etq_UnitTempReference"
		Me.etq_UnitTempReference.Size = New System.Drawing.Size(39, 13)
		Me.etq_UnitTempReference.TabIndex = 93
		Me.etq_UnitTempReference.Text = "Label1"
		Me.etq_UnitTempReference.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txt_CteBoltzmann
		'
		Me.txt_CteBoltzmann.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txt_CteBoltzmann.Location = New System.Drawing.Point(323, 27)
		Me.txt_CteBoltzmann.Name = "txt_CteBoltzmann"
		Me.txt_CteBoltzmann.Size = New System.Drawing.Size(55, 20)
		Me.txt_CteBoltzmann.TabIndex = 6
		'
		'Label5
		'
		Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label5.AutoSize = True
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(303, 116)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(9, 9)
		Me.Label5.TabIndex = 108
		Me.Label5.Text = "c"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Panel2
		'
		Me.Panel2.Controls.Add(Me.etq_ParamAcier)
		Me.Panel2.Controls.Add(Me.etq_UnitPoisson)
		Me.Panel2.Controls.Add(Me.txt_Poisson)
		Me.Panel2.Controls.Add(Me.etq_Poisson)
		Me.Panel2.Controls.Add(Me.etq_UnitShear)
		Me.Panel2.Controls.Add(Me.txt_ShearM)
		Me.Panel2.Controls.Add(Me.etq_ShearM)
		Me.Panel2.Controls.Add(Me.etq_UnitYoung)
		Me.Panel2.Controls.Add(Me.txt_Young)
		Me.Panel2.Controls.Add(Me.etq_RhoAcier)
		Me.Panel2.Controls.Add(Me.etq_Young)
		Me.Panel2.Controls.Add(Me.txt_RhoAcier)
		Me.Panel2.Controls.Add(Me.etq_UnitRhoAcier)
		Me.Panel2.Controls.Add(Me.etq_UnitPesanteur)
		Me.Panel2.Controls.Add(Me.txt_Pesanteur)
		Me.Panel2.Controls.Add(Me.etq_Pesanteur)
		Me.Panel2.Controls.Add(Me.etq_Parametres)
		Me.Panel2.Location = New System.Drawing.Point(3, 3)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(449, 169)
		Me.Panel2.TabIndex = 31
		'
		'etq_ParamAcier
		'
		Me.etq_ParamAcier.AutoSize = True
		Me.etq_ParamAcier.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.etq_ParamAcier.ForeColor = System.Drawing.Color.DarkRed
		Me.etq_ParamAcier.Location = New System.Drawing.Point(3, 55)
		Me.etq_ParamAcier.Name = "etq_ParamAcier"
		Me.etq_ParamAcier.Size = New System.Drawing.Size(82, 13)
		Me.etq_ParamAcier.TabIndex = 27
		Me.etq_ParamAcier.Text = "etq_ParamAcier"
		'
		'etq_UnitPoisson
		'
		Me.etq_UnitPoisson.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_UnitPoisson.Location = New System.Drawing.Point(384, 130)
		Me.etq_UnitPoisson.Name = "etq_UnitPoisson"
		Me.etq_UnitPoisson.Size = New System.Drawing.Size(44, 19)
		Me.etq_UnitPoisson.TabIndex = 26
		Me.etq_UnitPoisson.Text = "Label1"
		Me.etq_UnitPoisson.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txt_Poisson
		'
		Me.txt_Poisson.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txt_Poisson.Location = New System.Drawing.Point(326, 130)
		Me.txt_Poisson.Name = "txt_Poisson"
		Me.txt_Poisson.Size = New System.Drawing.Size(52, 20)
		Me.txt_Poisson.TabIndex = 5
		'
		'etq_Poisson
		'
		Me.etq_Poisson.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_Poisson.Location = New System.Drawing.Point(116, 130)
		Me.etq_Poisson.Name = "etq_Poisson"
		Me.etq_Poisson.Size = New System.Drawing.Size(204, 19)
		Me.etq_Poisson.TabIndex = 24
		Me.etq_Poisson.Text = "etq_Poisson"
		Me.etq_Poisson.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'etq_UnitShear
		'
		Me.etq_UnitShear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_UnitShear.Location = New System.Drawing.Point(384, 104)
		Me.etq_UnitShear.Name = "etq_UnitShear"
		Me.etq_UnitShear.Size = New System.Drawing.Size(44, 19)
		Me.etq_UnitShear.TabIndex = 23
		Me.etq_UnitShear.Text = "Label1"
		Me.etq_UnitShear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txt_ShearM
		'
		Me.txt_ShearM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txt_ShearM.Location = New System.Drawing.Point(326, 104)
		Me.txt_ShearM.Name = "txt_ShearM"
		Me.txt_ShearM.Size = New System.Drawing.Size(52, 20)
		Me.txt_ShearM.TabIndex = 4
		'
		'etq_ShearM
		'
		Me.etq_ShearM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_ShearM.Location = New System.Drawing.Point(116, 104)
		Me.etq_ShearM.Name = "etq_ShearM"
		Me.etq_ShearM.Size = New System.Drawing.Size(204, 19)
		Me.etq_ShearM.TabIndex = 21
		Me.etq_ShearM.Text = "etq_ShearM"
		Me.etq_ShearM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'etq_UnitYoung
		'
		Me.etq_UnitYoung.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_UnitYoung.Location = New System.Drawing.Point(384, 78)
		Me.etq_UnitYoung.Name = "etq_UnitYoung"
		Me.etq_UnitYoung.Size = New System.Drawing.Size(44, 19)
		Me.etq_UnitYoung.TabIndex = 20
		Me.etq_UnitYoung.Text = "Label1"
		Me.etq_UnitYoung.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txt_Young
		'
		Me.txt_Young.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txt_Young.Location = New System.Drawing.Point(326, 78)
		Me.txt_Young.Name = "txt_Young"
		Me.txt_Young.Size = New System.Drawing.Size(52, 20)
		Me.txt_Young.TabIndex = 3
		'
		'etq_RhoAcier
		'
		Me.etq_RhoAcier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_RhoAcier.Location = New System.Drawing.Point(116, 52)
		Me.etq_RhoAcier.Name = "etq_RhoAcier"
		Me.etq_RhoAcier.Size = New System.Drawing.Size(204, 19)
		Me.etq_RhoAcier.TabIndex = 15
		Me.etq_RhoAcier.Text = "etq_RhoAcier"
		Me.etq_RhoAcier.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'etq_Young
		'
		Me.etq_Young.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_Young.Location = New System.Drawing.Point(116, 78)
		Me.etq_Young.Name = "etq_Young"
		Me.etq_Young.Size = New System.Drawing.Size(204, 19)
		Me.etq_Young.TabIndex = 18
		Me.etq_Young.Text = "etq_Young"
		Me.etq_Young.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txt_RhoAcier
		'
		Me.txt_RhoAcier.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txt_RhoAcier.Location = New System.Drawing.Point(326, 52)
		Me.txt_RhoAcier.Name = "txt_RhoAcier"
		Me.txt_RhoAcier.Size = New System.Drawing.Size(52, 20)
		Me.txt_RhoAcier.TabIndex = 2
		'
		'etq_UnitRhoAcier
		'
		Me.etq_UnitRhoAcier.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_UnitRhoAcier.Location = New System.Drawing.Point(384, 52)
		Me.etq_UnitRhoAcier.Name = "etq_UnitRhoAcier"
		Me.etq_UnitRhoAcier.Size = New System.Drawing.Size(44, 19)
		Me.etq_UnitRhoAcier.TabIndex = 17
		Me.etq_UnitRhoAcier.Text = "Label1"
		Me.etq_UnitRhoAcier.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'etq_UnitPesanteur
		'
		Me.etq_UnitPesanteur.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_UnitPesanteur.Location = New System.Drawing.Point(384, 9)
		Me.etq_UnitPesanteur.Name = "etq_UnitPesanteur"
		Me.etq_UnitPesanteur.Size = New System.Drawing.Size(44, 19)
		Me.etq_UnitPesanteur.TabIndex = 5
		Me.etq_UnitPesanteur.Text = "Label1"
		Me.etq_UnitPesanteur.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txt_Pesanteur
		'
		Me.txt_Pesanteur.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txt_Pesanteur.Location = New System.Drawing.Point(326, 9)
		Me.txt_Pesanteur.Name = "txt_Pesanteur"
		Me.txt_Pesanteur.Size = New System.Drawing.Size(52, 20)
		Me.txt_Pesanteur.TabIndex = 1
		'
		'etq_Pesanteur
		'
		Me.etq_Pesanteur.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.etq_Pesanteur.Location = New System.Drawing.Point(116, 9)
		Me.etq_Pesanteur.Name = "etq_Pesanteur"
		Me.etq_Pesanteur.Size = New System.Drawing.Size(204, 19)
		Me.etq_Pesanteur.TabIndex = 3
		Me.etq_Pesanteur.Text = "etq_Pesanteur"
		Me.etq_Pesanteur.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'etq_Parametres
		'
		Me.etq_Parametres.AutoSize = True
		Me.etq_Parametres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.etq_Parametres.ForeColor = System.Drawing.Color.DarkRed
		Me.etq_Parametres.Location = New System.Drawing.Point(3, 10)
		Me.etq_Parametres.Name = "etq_Parametres"
		Me.etq_Parametres.Size = New System.Drawing.Size(81, 13)
		Me.etq_Parametres.TabIndex = 2
		Me.etq_Parametres.Text = "etq_Parametres"
		'
		'img_Expert
		'
		Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.img_Expert.Image = CType(resources.GetObject("img_Expert.Image"), System.Drawing.Image)
		Me.img_Expert.Location = New System.Drawing.Point(512, 12)
		Me.img_Expert.Name = "img_Expert"
		Me.img_Expert.Size = New System.Drawing.Size(25, 26)
		Me.img_Expert.TabIndex = 30
		Me.img_Expert.TabStop = False
		'
		'ErrTempRef
		'
		Me.ErrTempRef.ContainerControl = Me
		'
		'ErrIncrementT
		'
		Me.ErrIncrementT.ContainerControl = Me
		'
		'ErrConvection
		'
		Me.ErrConvection.ContainerControl = Me
		'
		'ErrFacteurForme
		'
		Me.ErrFacteurForme.ContainerControl = Me
		'
		'ErrEmissiviteAcier
		'
		Me.ErrEmissiviteAcier.ContainerControl = Me
		'
		'ErrEmissiviteFeu
		'
		Me.ErrEmissiviteFeu.ContainerControl = Me
		'
		'ErrEffetOmbre
		'
		Me.ErrEffetOmbre.ContainerControl = Me
		'
		'Frm_OptionsCAL_Constantes
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(1250, 633)
		Me.Controls.Add(Me.Panel1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.Name = "Frm_OptionsCAL_Constantes"
		Me.Text = "Frm_OptionsCAL_Constantes"
		Me.Panel1.ResumeLayout(False)
		Me.Panel3.ResumeLayout(False)
		Me.Panel3.PerformLayout()
		CType(Me.img_UnitThermConvection, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.img_UnitBoltzmann, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel2.ResumeLayout(False)
		Me.Panel2.PerformLayout()
		CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ErrTempRef, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ErrIncrementT, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ErrConvection, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ErrFacteurForme, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ErrEmissiviteAcier, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ErrEmissiviteFeu, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ErrEffetOmbre, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents img_Expert As System.Windows.Forms.PictureBox
	Friend WithEvents etq_Parametres As System.Windows.Forms.Label
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents etq_UnitPesanteur As System.Windows.Forms.Label
	Friend WithEvents txt_Pesanteur As System.Windows.Forms.TextBox
	Friend WithEvents etq_Pesanteur As System.Windows.Forms.Label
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
	Friend WithEvents etq_ParamAcier As System.Windows.Forms.Label
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents etq_kEffetOmbre As System.Windows.Forms.Label
	Friend WithEvents txt_kEffetOmbre As System.Windows.Forms.TextBox
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents etq_EmissiviteFeu As System.Windows.Forms.Label
	Friend WithEvents txt_EmissiviteFeu As System.Windows.Forms.TextBox
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents etq_EmissiviteAcier As System.Windows.Forms.Label
	Friend WithEvents etq_FacteurForme As System.Windows.Forms.Label
	Friend WithEvents txt_EmissiviteAcier As System.Windows.Forms.TextBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents txt_FacteurForme As System.Windows.Forms.TextBox
	Friend WithEvents img_UnitThermConvection As System.Windows.Forms.PictureBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents etq_ThermConvection As System.Windows.Forms.Label
	Friend WithEvents txt_ThermConvection As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents etq_IncrementTemps As System.Windows.Forms.Label
	Friend WithEvents txt_IncrementTemps As System.Windows.Forms.TextBox
	Friend WithEvents etq_UnitIncrementTemps As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents etq_TempReference As System.Windows.Forms.Label
	Friend WithEvents txt_TempReference As System.Windows.Forms.TextBox
	Friend WithEvents img_UnitBoltzmann As System.Windows.Forms.PictureBox
	Friend WithEvents etq_ConstanteBoltzmann As System.Windows.Forms.Label
	Friend WithEvents etq_UnitTempReference As System.Windows.Forms.Label
	Friend WithEvents txt_CteBoltzmann As System.Windows.Forms.TextBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents etq_FireParam As System.Windows.Forms.Label
	Friend WithEvents ErrTempRef As System.Windows.Forms.ErrorProvider
	Friend WithEvents ErrIncrementT As System.Windows.Forms.ErrorProvider
	Friend WithEvents ErrConvection As System.Windows.Forms.ErrorProvider
	Friend WithEvents ErrFacteurForme As System.Windows.Forms.ErrorProvider
	Friend WithEvents ErrEmissiviteAcier As System.Windows.Forms.ErrorProvider
	Friend WithEvents ErrEmissiviteFeu As System.Windows.Forms.ErrorProvider
	Friend WithEvents ErrEffetOmbre As System.Windows.Forms.ErrorProvider
End Class
