<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_DecoupeSmartBeam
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
        Me.cmd_Precedent = New System.Windows.Forms.Button
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.grp_Draw = New System.Windows.Forms.GroupBox
        Me.etq_LimitesAlpha = New System.Windows.Forms.Label
        Me.img_Dessin = New System.Windows.Forms.PictureBox
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.grp_Longueur = New System.Windows.Forms.GroupBox
        Me.etq_Lenght = New System.Windows.Forms.Label
        Me.etq_UnitLenght = New System.Windows.Forms.Label
        Me.txt_Longueur = New System.Windows.Forms.TextBox
        Me.grp_MontantExtremites = New System.Windows.Forms.GroupBox
        Me.opt_WIndentiques = New System.Windows.Forms.RadioButton
        Me.etq_UnitwMFin = New System.Windows.Forms.Label
        Me.opt_WOrigine = New System.Windows.Forms.RadioButton
        Me.etq_UnitwMOri = New System.Windows.Forms.Label
        Me.opt_WExtremite = New System.Windows.Forms.RadioButton
        Me.txt_MontantFin = New System.Windows.Forms.TextBox
        Me.txt_MontantOri = New System.Windows.Forms.TextBox
        Me.grp_Decoupe = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.etq_LimitesDiametre2 = New System.Windows.Forms.Label
        Me.etq_LimitesDiametre = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.etq_LimitesEspacement2 = New System.Windows.Forms.Label
        Me.etq_LimitesEspacement = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_Alpha = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.etq_Spacing = New System.Windows.Forms.Label
        Me.etq_UnitSpacing = New System.Windows.Forms.Label
        Me.txt_Spacing = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.etq_Diameter = New System.Windows.Forms.Label
        Me.etq_UnitDiameter = New System.Windows.Forms.Label
        Me.txt_Diameter = New System.Windows.Forms.TextBox
        Me.grp_NombreO = New System.Windows.Forms.GroupBox
        Me.nup_AdjustNumber = New System.Windows.Forms.NumericUpDown
        Me.txt_NombreOuv = New System.Windows.Forms.TextBox
        Me.etq_NombreOuv = New System.Windows.Forms.Label
        Me.grp_Masse = New System.Windows.Forms.GroupBox
        Me.etq_Masse = New System.Windows.Forms.Label
        Me.etq_UnitMasse = New System.Windows.Forms.Label
        Me.txt_Masse = New System.Windows.Forms.TextBox
        Me.grp_Draw.SuspendLayout()
        CType(Me.img_Dessin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Longueur.SuspendLayout()
        Me.grp_MontantExtremites.SuspendLayout()
        Me.grp_Decoupe.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grp_NombreO.SuspendLayout()
        CType(Me.nup_AdjustNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Masse.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_Precedent
        '
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(557, 460)
        Me.cmd_Precedent.Name = "cmd_Precedent"
        Me.cmd_Precedent.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Precedent.TabIndex = 22
        Me.cmd_Precedent.Text = "cmd_Precedent"
        Me.cmd_Precedent.UseVisualStyleBackColor = True
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(645, 460)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 21
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(733, 460)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 20
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_Draw
        '
        Me.grp_Draw.Controls.Add(Me.etq_LimitesAlpha)
        Me.grp_Draw.Controls.Add(Me.img_Dessin)
        Me.grp_Draw.Location = New System.Drawing.Point(12, 228)
        Me.grp_Draw.Name = "grp_Draw"
        Me.grp_Draw.Size = New System.Drawing.Size(804, 226)
        Me.grp_Draw.TabIndex = 23
        Me.grp_Draw.TabStop = False
        Me.grp_Draw.Text = "grp_Draw"
        '
        'etq_LimitesAlpha
        '
        Me.etq_LimitesAlpha.BackColor = System.Drawing.Color.LemonChiffon
        Me.etq_LimitesAlpha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_LimitesAlpha.Location = New System.Drawing.Point(289, 106)
        Me.etq_LimitesAlpha.Name = "etq_LimitesAlpha"
        Me.etq_LimitesAlpha.Size = New System.Drawing.Size(218, 20)
        Me.etq_LimitesAlpha.TabIndex = 17
        Me.etq_LimitesAlpha.Text = "etq_LimitesAlpha"
        Me.etq_LimitesAlpha.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.etq_LimitesAlpha.Visible = False
        '
        'img_Dessin
        '
        Me.img_Dessin.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Dessin.Location = New System.Drawing.Point(6, 19)
        Me.img_Dessin.Name = "img_Dessin"
        Me.img_Dessin.Size = New System.Drawing.Size(792, 201)
        Me.img_Dessin.TabIndex = 0
        Me.img_Dessin.TabStop = False
        '
        'grp_Longueur
        '
        Me.grp_Longueur.Controls.Add(Me.etq_Lenght)
        Me.grp_Longueur.Controls.Add(Me.etq_UnitLenght)
        Me.grp_Longueur.Controls.Add(Me.txt_Longueur)
        Me.grp_Longueur.Location = New System.Drawing.Point(12, 12)
        Me.grp_Longueur.Name = "grp_Longueur"
        Me.grp_Longueur.Size = New System.Drawing.Size(260, 66)
        Me.grp_Longueur.TabIndex = 24
        Me.grp_Longueur.TabStop = False
        Me.grp_Longueur.Text = "grp_Longueur"
        '
        'etq_Lenght
        '
        Me.etq_Lenght.Location = New System.Drawing.Point(61, 27)
        Me.etq_Lenght.Name = "etq_Lenght"
        Me.etq_Lenght.Size = New System.Drawing.Size(70, 17)
        Me.etq_Lenght.TabIndex = 2
        Me.etq_Lenght.Text = "etq_Lenght"
        Me.etq_Lenght.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitLenght
        '
        Me.etq_UnitLenght.AutoSize = True
        Me.etq_UnitLenght.Location = New System.Drawing.Point(199, 29)
        Me.etq_UnitLenght.Name = "etq_UnitLenght"
        Me.etq_UnitLenght.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitLenght.TabIndex = 1
        Me.etq_UnitLenght.Text = "Label1"
        Me.etq_UnitLenght.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Longueur
        '
        Me.txt_Longueur.Location = New System.Drawing.Point(137, 26)
        Me.txt_Longueur.Name = "txt_Longueur"
        Me.txt_Longueur.Size = New System.Drawing.Size(56, 20)
        Me.txt_Longueur.TabIndex = 0
        '
        'grp_MontantExtremites
        '
        Me.grp_MontantExtremites.Controls.Add(Me.opt_WIndentiques)
        Me.grp_MontantExtremites.Controls.Add(Me.etq_UnitwMFin)
        Me.grp_MontantExtremites.Controls.Add(Me.opt_WOrigine)
        Me.grp_MontantExtremites.Controls.Add(Me.etq_UnitwMOri)
        Me.grp_MontantExtremites.Controls.Add(Me.opt_WExtremite)
        Me.grp_MontantExtremites.Controls.Add(Me.txt_MontantFin)
        Me.grp_MontantExtremites.Controls.Add(Me.txt_MontantOri)
        Me.grp_MontantExtremites.Location = New System.Drawing.Point(556, 12)
        Me.grp_MontantExtremites.Name = "grp_MontantExtremites"
        Me.grp_MontantExtremites.Size = New System.Drawing.Size(260, 210)
        Me.grp_MontantExtremites.TabIndex = 25
        Me.grp_MontantExtremites.TabStop = False
        Me.grp_MontantExtremites.Text = "grp_MontantExtremites"
        '
        'opt_WIndentiques
        '
        Me.opt_WIndentiques.Location = New System.Drawing.Point(27, 29)
        Me.opt_WIndentiques.Name = "opt_WIndentiques"
        Me.opt_WIndentiques.Size = New System.Drawing.Size(155, 17)
        Me.opt_WIndentiques.TabIndex = 8
        Me.opt_WIndentiques.TabStop = True
        Me.opt_WIndentiques.Text = "opt_WIndentiques"
        Me.opt_WIndentiques.UseVisualStyleBackColor = True
        '
        'etq_UnitwMFin
        '
        Me.etq_UnitwMFin.Location = New System.Drawing.Point(188, 158)
        Me.etq_UnitwMFin.Name = "etq_UnitwMFin"
        Me.etq_UnitwMFin.Size = New System.Drawing.Size(35, 16)
        Me.etq_UnitwMFin.TabIndex = 18
        Me.etq_UnitwMFin.Text = "Label1"
        Me.etq_UnitwMFin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'opt_WOrigine
        '
        Me.opt_WOrigine.Location = New System.Drawing.Point(27, 62)
        Me.opt_WOrigine.Name = "opt_WOrigine"
        Me.opt_WOrigine.Size = New System.Drawing.Size(155, 17)
        Me.opt_WOrigine.TabIndex = 6
        Me.opt_WOrigine.TabStop = True
        Me.opt_WOrigine.Text = "opt_WOrigine"
        Me.opt_WOrigine.UseVisualStyleBackColor = True
        '
        'etq_UnitwMOri
        '
        Me.etq_UnitwMOri.Location = New System.Drawing.Point(188, 96)
        Me.etq_UnitwMOri.Name = "etq_UnitwMOri"
        Me.etq_UnitwMOri.Size = New System.Drawing.Size(35, 16)
        Me.etq_UnitwMOri.TabIndex = 17
        Me.etq_UnitwMOri.Text = "Label2"
        Me.etq_UnitwMOri.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'opt_WExtremite
        '
        Me.opt_WExtremite.Location = New System.Drawing.Point(27, 128)
        Me.opt_WExtremite.Name = "opt_WExtremite"
        Me.opt_WExtremite.Size = New System.Drawing.Size(155, 17)
        Me.opt_WExtremite.TabIndex = 7
        Me.opt_WExtremite.TabStop = True
        Me.opt_WExtremite.Text = "opt_WExtremite"
        Me.opt_WExtremite.UseVisualStyleBackColor = True
        '
        'txt_MontantFin
        '
        Me.txt_MontantFin.Location = New System.Drawing.Point(114, 158)
        Me.txt_MontantFin.Name = "txt_MontantFin"
        Me.txt_MontantFin.Size = New System.Drawing.Size(68, 20)
        Me.txt_MontantFin.TabIndex = 16
        '
        'txt_MontantOri
        '
        Me.txt_MontantOri.Location = New System.Drawing.Point(114, 94)
        Me.txt_MontantOri.Name = "txt_MontantOri"
        Me.txt_MontantOri.Size = New System.Drawing.Size(68, 20)
        Me.txt_MontantOri.TabIndex = 15
        '
        'grp_Decoupe
        '
        Me.grp_Decoupe.Controls.Add(Me.Panel2)
        Me.grp_Decoupe.Controls.Add(Me.Panel1)
        Me.grp_Decoupe.Controls.Add(Me.Label2)
        Me.grp_Decoupe.Controls.Add(Me.Label4)
        Me.grp_Decoupe.Controls.Add(Me.txt_Alpha)
        Me.grp_Decoupe.Controls.Add(Me.Label1)
        Me.grp_Decoupe.Controls.Add(Me.etq_Spacing)
        Me.grp_Decoupe.Controls.Add(Me.etq_UnitSpacing)
        Me.grp_Decoupe.Controls.Add(Me.txt_Spacing)
        Me.grp_Decoupe.Controls.Add(Me.Label3)
        Me.grp_Decoupe.Controls.Add(Me.etq_Diameter)
        Me.grp_Decoupe.Controls.Add(Me.etq_UnitDiameter)
        Me.grp_Decoupe.Controls.Add(Me.txt_Diameter)
        Me.grp_Decoupe.Location = New System.Drawing.Point(281, 12)
        Me.grp_Decoupe.Name = "grp_Decoupe"
        Me.grp_Decoupe.Size = New System.Drawing.Size(260, 210)
        Me.grp_Decoupe.TabIndex = 26
        Me.grp_Decoupe.TabStop = False
        Me.grp_Decoupe.Text = "grp_Decoupe"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.etq_LimitesDiametre2)
        Me.Panel2.Controls.Add(Me.etq_LimitesDiametre)
        Me.Panel2.Location = New System.Drawing.Point(20, 52)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(219, 40)
        Me.Panel2.TabIndex = 18
        '
        'etq_LimitesDiametre2
        '
        Me.etq_LimitesDiametre2.BackColor = System.Drawing.Color.LemonChiffon
        Me.etq_LimitesDiametre2.Location = New System.Drawing.Point(-1, 19)
        Me.etq_LimitesDiametre2.Name = "etq_LimitesDiametre2"
        Me.etq_LimitesDiametre2.Size = New System.Drawing.Size(218, 20)
        Me.etq_LimitesDiametre2.TabIndex = 16
        Me.etq_LimitesDiametre2.Text = "etq_LimitesDiametre2"
        Me.etq_LimitesDiametre2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_LimitesDiametre
        '
        Me.etq_LimitesDiametre.BackColor = System.Drawing.Color.LemonChiffon
        Me.etq_LimitesDiametre.Location = New System.Drawing.Point(-1, -1)
        Me.etq_LimitesDiametre.Name = "etq_LimitesDiametre"
        Me.etq_LimitesDiametre.Size = New System.Drawing.Size(218, 20)
        Me.etq_LimitesDiametre.TabIndex = 15
        Me.etq_LimitesDiametre.Text = "etq_LimitesDiametre"
        Me.etq_LimitesDiametre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.etq_LimitesEspacement2)
        Me.Panel1.Controls.Add(Me.etq_LimitesEspacement)
        Me.Panel1.Location = New System.Drawing.Point(20, 126)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(219, 41)
        Me.Panel1.TabIndex = 17
        '
        'etq_LimitesEspacement2
        '
        Me.etq_LimitesEspacement2.BackColor = System.Drawing.Color.LemonChiffon
        Me.etq_LimitesEspacement2.Location = New System.Drawing.Point(0, 20)
        Me.etq_LimitesEspacement2.Name = "etq_LimitesEspacement2"
        Me.etq_LimitesEspacement2.Size = New System.Drawing.Size(217, 20)
        Me.etq_LimitesEspacement2.TabIndex = 18
        Me.etq_LimitesEspacement2.Text = "etq_LimitesEspacement2"
        Me.etq_LimitesEspacement2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_LimitesEspacement
        '
        Me.etq_LimitesEspacement.BackColor = System.Drawing.Color.LemonChiffon
        Me.etq_LimitesEspacement.Location = New System.Drawing.Point(0, 0)
        Me.etq_LimitesEspacement.Name = "etq_LimitesEspacement"
        Me.etq_LimitesEspacement.Size = New System.Drawing.Size(217, 20)
        Me.etq_LimitesEspacement.TabIndex = 16
        Me.etq_LimitesEspacement.Text = "etq_LimitesEspacement"
        Me.etq_LimitesEspacement.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(83, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 20)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "= e/a0 ="
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label4.Location = New System.Drawing.Point(52, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 20)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "a"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Alpha
        '
        Me.txt_Alpha.BackColor = System.Drawing.Color.Silver
        Me.txt_Alpha.ForeColor = System.Drawing.Color.Red
        Me.txt_Alpha.Location = New System.Drawing.Point(138, 176)
        Me.txt_Alpha.Name = "txt_Alpha"
        Me.txt_Alpha.ReadOnly = True
        Me.txt_Alpha.Size = New System.Drawing.Size(56, 20)
        Me.txt_Alpha.TabIndex = 11
        Me.txt_Alpha.Text = "ggg"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(104, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "e ="
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_Spacing
        '
        Me.etq_Spacing.Location = New System.Drawing.Point(6, 100)
        Me.etq_Spacing.Name = "etq_Spacing"
        Me.etq_Spacing.Size = New System.Drawing.Size(92, 19)
        Me.etq_Spacing.TabIndex = 9
        Me.etq_Spacing.Text = "etq_Spacing"
        Me.etq_Spacing.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitSpacing
        '
        Me.etq_UnitSpacing.AutoSize = True
        Me.etq_UnitSpacing.Location = New System.Drawing.Point(200, 103)
        Me.etq_UnitSpacing.Name = "etq_UnitSpacing"
        Me.etq_UnitSpacing.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitSpacing.TabIndex = 8
        Me.etq_UnitSpacing.Text = "Label1"
        Me.etq_UnitSpacing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Spacing
        '
        Me.txt_Spacing.Location = New System.Drawing.Point(138, 100)
        Me.txt_Spacing.Name = "txt_Spacing"
        Me.txt_Spacing.Size = New System.Drawing.Size(56, 20)
        Me.txt_Spacing.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(101, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "a0 ="
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_Diameter
        '
        Me.etq_Diameter.Location = New System.Drawing.Point(6, 27)
        Me.etq_Diameter.Name = "etq_Diameter"
        Me.etq_Diameter.Size = New System.Drawing.Size(92, 19)
        Me.etq_Diameter.TabIndex = 5
        Me.etq_Diameter.Text = "etq_Diameter"
        Me.etq_Diameter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitDiameter
        '
        Me.etq_UnitDiameter.AutoSize = True
        Me.etq_UnitDiameter.Location = New System.Drawing.Point(200, 30)
        Me.etq_UnitDiameter.Name = "etq_UnitDiameter"
        Me.etq_UnitDiameter.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitDiameter.TabIndex = 4
        Me.etq_UnitDiameter.Text = "Label1"
        Me.etq_UnitDiameter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Diameter
        '
        Me.txt_Diameter.Location = New System.Drawing.Point(138, 27)
        Me.txt_Diameter.Name = "txt_Diameter"
        Me.txt_Diameter.Size = New System.Drawing.Size(56, 20)
        Me.txt_Diameter.TabIndex = 3
        '
        'grp_NombreO
        '
        Me.grp_NombreO.Controls.Add(Me.nup_AdjustNumber)
        Me.grp_NombreO.Controls.Add(Me.txt_NombreOuv)
        Me.grp_NombreO.Controls.Add(Me.etq_NombreOuv)
        Me.grp_NombreO.Location = New System.Drawing.Point(12, 84)
        Me.grp_NombreO.Name = "grp_NombreO"
        Me.grp_NombreO.Size = New System.Drawing.Size(260, 66)
        Me.grp_NombreO.TabIndex = 27
        Me.grp_NombreO.TabStop = False
        Me.grp_NombreO.Text = "grp_NombreO"
        '
        'nup_AdjustNumber
        '
        Me.nup_AdjustNumber.Location = New System.Drawing.Point(154, 32)
        Me.nup_AdjustNumber.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nup_AdjustNumber.Name = "nup_AdjustNumber"
        Me.nup_AdjustNumber.Size = New System.Drawing.Size(18, 20)
        Me.nup_AdjustNumber.TabIndex = 14
        '
        'txt_NombreOuv
        '
        Me.txt_NombreOuv.Location = New System.Drawing.Point(177, 32)
        Me.txt_NombreOuv.Name = "txt_NombreOuv"
        Me.txt_NombreOuv.ReadOnly = True
        Me.txt_NombreOuv.Size = New System.Drawing.Size(49, 20)
        Me.txt_NombreOuv.TabIndex = 13
        Me.txt_NombreOuv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'etq_NombreOuv
        '
        Me.etq_NombreOuv.Location = New System.Drawing.Point(6, 33)
        Me.etq_NombreOuv.Name = "etq_NombreOuv"
        Me.etq_NombreOuv.Size = New System.Drawing.Size(142, 19)
        Me.etq_NombreOuv.TabIndex = 12
        Me.etq_NombreOuv.Text = "etq_NombreOuv"
        Me.etq_NombreOuv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_Masse
        '
        Me.grp_Masse.Controls.Add(Me.etq_Masse)
        Me.grp_Masse.Controls.Add(Me.etq_UnitMasse)
        Me.grp_Masse.Controls.Add(Me.txt_Masse)
        Me.grp_Masse.Location = New System.Drawing.Point(12, 156)
        Me.grp_Masse.Name = "grp_Masse"
        Me.grp_Masse.Size = New System.Drawing.Size(260, 66)
        Me.grp_Masse.TabIndex = 28
        Me.grp_Masse.TabStop = False
        Me.grp_Masse.Text = "grp_Masse"
        '
        'etq_Masse
        '
        Me.etq_Masse.Location = New System.Drawing.Point(62, 30)
        Me.etq_Masse.Name = "etq_Masse"
        Me.etq_Masse.Size = New System.Drawing.Size(70, 17)
        Me.etq_Masse.TabIndex = 5
        Me.etq_Masse.Text = "etq_Masse"
        Me.etq_Masse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitMasse
        '
        Me.etq_UnitMasse.AutoSize = True
        Me.etq_UnitMasse.Location = New System.Drawing.Point(200, 32)
        Me.etq_UnitMasse.Name = "etq_UnitMasse"
        Me.etq_UnitMasse.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitMasse.TabIndex = 4
        Me.etq_UnitMasse.Text = "Label1"
        Me.etq_UnitMasse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Masse
        '
        Me.txt_Masse.Location = New System.Drawing.Point(138, 29)
        Me.txt_Masse.Name = "txt_Masse"
        Me.txt_Masse.ReadOnly = True
        Me.txt_Masse.Size = New System.Drawing.Size(56, 20)
        Me.txt_Masse.TabIndex = 3
        Me.txt_Masse.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Frm_DecoupeSmartBeam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(827, 496)
        Me.Controls.Add(Me.grp_Masse)
        Me.Controls.Add(Me.grp_NombreO)
        Me.Controls.Add(Me.grp_Decoupe)
        Me.Controls.Add(Me.grp_MontantExtremites)
        Me.Controls.Add(Me.grp_Longueur)
        Me.Controls.Add(Me.grp_Draw)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "133")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_DecoupeSmartBeam"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_DecoupeSmartBeam"
        Me.grp_Draw.ResumeLayout(False)
        CType(Me.img_Dessin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Longueur.ResumeLayout(False)
        Me.grp_Longueur.PerformLayout()
        Me.grp_MontantExtremites.ResumeLayout(False)
        Me.grp_MontantExtremites.PerformLayout()
        Me.grp_Decoupe.ResumeLayout(False)
        Me.grp_Decoupe.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.grp_NombreO.ResumeLayout(False)
        Me.grp_NombreO.PerformLayout()
        CType(Me.nup_AdjustNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Masse.ResumeLayout(False)
        Me.grp_Masse.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Precedent As System.Windows.Forms.Button
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents grp_Draw As System.Windows.Forms.GroupBox
    Friend WithEvents img_Dessin As System.Windows.Forms.PictureBox
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents grp_Longueur As System.Windows.Forms.GroupBox
    Friend WithEvents etq_Lenght As System.Windows.Forms.Label
    Friend WithEvents etq_UnitLenght As System.Windows.Forms.Label
    Friend WithEvents txt_Longueur As System.Windows.Forms.TextBox
    Friend WithEvents grp_MontantExtremites As System.Windows.Forms.GroupBox
    Friend WithEvents opt_WIndentiques As System.Windows.Forms.RadioButton
    Friend WithEvents etq_UnitwMFin As System.Windows.Forms.Label
    Friend WithEvents opt_WOrigine As System.Windows.Forms.RadioButton
    Friend WithEvents etq_UnitwMOri As System.Windows.Forms.Label
    Friend WithEvents opt_WExtremite As System.Windows.Forms.RadioButton
    Friend WithEvents txt_MontantFin As System.Windows.Forms.TextBox
    Friend WithEvents txt_MontantOri As System.Windows.Forms.TextBox
    Friend WithEvents grp_Decoupe As System.Windows.Forms.GroupBox
    Friend WithEvents grp_NombreO As System.Windows.Forms.GroupBox
    Friend WithEvents grp_Masse As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents etq_Diameter As System.Windows.Forms.Label
    Friend WithEvents etq_UnitDiameter As System.Windows.Forms.Label
    Friend WithEvents txt_Diameter As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_Alpha As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents etq_Spacing As System.Windows.Forms.Label
    Friend WithEvents etq_UnitSpacing As System.Windows.Forms.Label
    Friend WithEvents txt_Spacing As System.Windows.Forms.TextBox
    Friend WithEvents etq_LimitesDiametre As System.Windows.Forms.Label
    Friend WithEvents etq_LimitesEspacement As System.Windows.Forms.Label
    Friend WithEvents etq_LimitesAlpha As System.Windows.Forms.Label
    Friend WithEvents nup_AdjustNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents txt_NombreOuv As System.Windows.Forms.TextBox
    Friend WithEvents etq_NombreOuv As System.Windows.Forms.Label
    Friend WithEvents etq_Masse As System.Windows.Forms.Label
    Friend WithEvents etq_UnitMasse As System.Windows.Forms.Label
    Friend WithEvents txt_Masse As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents etq_LimitesEspacement2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents etq_LimitesDiametre2 As System.Windows.Forms.Label
End Class
