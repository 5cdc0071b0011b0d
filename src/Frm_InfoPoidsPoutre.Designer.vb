<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_InfoPoidsPoutre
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
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.grp_Parametres = New System.Windows.Forms.GroupBox
        Me.etq_UnitLineic = New System.Windows.Forms.Label
        Me.txt_Lineic = New System.Windows.Forms.TextBox
        Me.etq_Lineic = New System.Windows.Forms.Label
        Me.etq_UnitTotalMass = New System.Windows.Forms.Label
        Me.txt_TotalMass = New System.Windows.Forms.TextBox
        Me.etq_TotalMass = New System.Windows.Forms.Label
        Me.etq_Info = New System.Windows.Forms.Label
        Me.etq_UnitPesanteur = New System.Windows.Forms.Label
        Me.txt_Pesanteur = New System.Windows.Forms.TextBox
        Me.etq_Pesanteur = New System.Windows.Forms.Label
        Me.txt_Etiquette = New System.Windows.Forms.TextBox
        Me.etq_Etiquette = New System.Windows.Forms.Label
        Me.etq_UnitMasse = New System.Windows.Forms.Label
        Me.txt_Masse = New System.Windows.Forms.TextBox
        Me.etq_Masse = New System.Windows.Forms.Label
        Me.etq_UnitRhoAcier = New System.Windows.Forms.Label
        Me.txt_RhoAcier = New System.Windows.Forms.TextBox
        Me.etq_RhoAcier = New System.Windows.Forms.Label
        Me.grp_Acier = New System.Windows.Forms.GroupBox
        Me.grp_Slab = New System.Windows.Forms.GroupBox
        Me.etq_UnitSlabSurf = New System.Windows.Forms.Label
        Me.txt_SlabSurf = New System.Windows.Forms.TextBox
        Me.etq_SlabSurf = New System.Windows.Forms.Label
        Me.etq_UnitSlabMass = New System.Windows.Forms.Label
        Me.txt_SlabMass = New System.Windows.Forms.TextBox
        Me.etq_SlabMass = New System.Windows.Forms.Label
        Me.etq_UnitSlabWidth = New System.Windows.Forms.Label
        Me.txt_RhoBeton = New System.Windows.Forms.TextBox
        Me.txt_SlabWidth = New System.Windows.Forms.TextBox
        Me.etq_RhoBeton = New System.Windows.Forms.Label
        Me.etq_SlabWidth = New System.Windows.Forms.Label
        Me.etq_UnitRhoBeton = New System.Windows.Forms.Label
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.opt_MasseDalleAutomatique = New System.Windows.Forms.RadioButton
        Me.opt_MasseDalleCustom = New System.Windows.Forms.RadioButton
        Me.grp_OptMasseDalle = New System.Windows.Forms.GroupBox
        Me.etq_UnitEqQ = New System.Windows.Forms.Label
        Me.txt_EquivalentQ = New System.Windows.Forms.TextBox
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.Err_EqQ = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.etq_UnitBacMass = New System.Windows.Forms.Label
        Me.txt_BacMass = New System.Windows.Forms.TextBox
        Me.etq_BacMass = New System.Windows.Forms.Label
        Me.grp_Parametres.SuspendLayout()
        Me.grp_Acier.SuspendLayout()
        Me.grp_Slab.SuspendLayout()
        Me.grp_OptMasseDalle.SuspendLayout()
        CType(Me.Err_EqQ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(460, 284)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 11
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'grp_Parametres
        '
        Me.grp_Parametres.Controls.Add(Me.etq_UnitLineic)
        Me.grp_Parametres.Controls.Add(Me.txt_Lineic)
        Me.grp_Parametres.Controls.Add(Me.etq_Lineic)
        Me.grp_Parametres.Controls.Add(Me.etq_UnitTotalMass)
        Me.grp_Parametres.Controls.Add(Me.txt_TotalMass)
        Me.grp_Parametres.Controls.Add(Me.etq_TotalMass)
        Me.grp_Parametres.Controls.Add(Me.etq_Info)
        Me.grp_Parametres.Controls.Add(Me.etq_UnitPesanteur)
        Me.grp_Parametres.Controls.Add(Me.txt_Pesanteur)
        Me.grp_Parametres.Controls.Add(Me.etq_Pesanteur)
        Me.grp_Parametres.Controls.Add(Me.txt_Etiquette)
        Me.grp_Parametres.Controls.Add(Me.etq_Etiquette)
        Me.grp_Parametres.Location = New System.Drawing.Point(12, 12)
        Me.grp_Parametres.Name = "grp_Parametres"
        Me.grp_Parametres.Size = New System.Drawing.Size(306, 179)
        Me.grp_Parametres.TabIndex = 12
        Me.grp_Parametres.TabStop = False
        Me.grp_Parametres.Text = "grp_Parametres"
        '
        'etq_UnitLineic
        '
        Me.etq_UnitLineic.AutoSize = True
        Me.etq_UnitLineic.Location = New System.Drawing.Point(233, 148)
        Me.etq_UnitLineic.Name = "etq_UnitLineic"
        Me.etq_UnitLineic.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitLineic.TabIndex = 11
        Me.etq_UnitLineic.Text = "Label1"
        '
        'txt_Lineic
        '
        Me.txt_Lineic.Location = New System.Drawing.Point(155, 145)
        Me.txt_Lineic.Name = "txt_Lineic"
        Me.txt_Lineic.ReadOnly = True
        Me.txt_Lineic.Size = New System.Drawing.Size(71, 20)
        Me.txt_Lineic.TabIndex = 10
        '
        'etq_Lineic
        '
        Me.etq_Lineic.Location = New System.Drawing.Point(7, 145)
        Me.etq_Lineic.Name = "etq_Lineic"
        Me.etq_Lineic.Size = New System.Drawing.Size(142, 17)
        Me.etq_Lineic.TabIndex = 9
        Me.etq_Lineic.Text = "etq_Lineic"
        Me.etq_Lineic.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitTotalMass
        '
        Me.etq_UnitTotalMass.AutoSize = True
        Me.etq_UnitTotalMass.Location = New System.Drawing.Point(233, 122)
        Me.etq_UnitTotalMass.Name = "etq_UnitTotalMass"
        Me.etq_UnitTotalMass.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitTotalMass.TabIndex = 8
        Me.etq_UnitTotalMass.Text = "Label1"
        '
        'txt_TotalMass
        '
        Me.txt_TotalMass.Location = New System.Drawing.Point(155, 119)
        Me.txt_TotalMass.Name = "txt_TotalMass"
        Me.txt_TotalMass.ReadOnly = True
        Me.txt_TotalMass.Size = New System.Drawing.Size(71, 20)
        Me.txt_TotalMass.TabIndex = 7
        '
        'etq_TotalMass
        '
        Me.etq_TotalMass.Location = New System.Drawing.Point(7, 119)
        Me.etq_TotalMass.Name = "etq_TotalMass"
        Me.etq_TotalMass.Size = New System.Drawing.Size(142, 17)
        Me.etq_TotalMass.TabIndex = 6
        Me.etq_TotalMass.Text = "etq_TotalMass"
        Me.etq_TotalMass.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_Info
        '
        Me.etq_Info.AutoEllipsis = True
        Me.etq_Info.ForeColor = System.Drawing.Color.MediumBlue
        Me.etq_Info.Location = New System.Drawing.Point(16, 25)
        Me.etq_Info.Name = "etq_Info"
        Me.etq_Info.Size = New System.Drawing.Size(274, 39)
        Me.etq_Info.TabIndex = 5
        Me.etq_Info.Text = "etq_Info"
        Me.etq_Info.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'etq_UnitPesanteur
        '
        Me.etq_UnitPesanteur.AutoSize = True
        Me.etq_UnitPesanteur.Location = New System.Drawing.Point(233, 96)
        Me.etq_UnitPesanteur.Name = "etq_UnitPesanteur"
        Me.etq_UnitPesanteur.Size = New System.Drawing.Size(39, 13)
        Me.etq_UnitPesanteur.TabIndex = 4
        Me.etq_UnitPesanteur.Text = "Label1"
        '
        'txt_Pesanteur
        '
        Me.txt_Pesanteur.Location = New System.Drawing.Point(155, 93)
        Me.txt_Pesanteur.Name = "txt_Pesanteur"
        Me.txt_Pesanteur.ReadOnly = True
        Me.txt_Pesanteur.Size = New System.Drawing.Size(71, 20)
        Me.txt_Pesanteur.TabIndex = 3
        '
        'etq_Pesanteur
        '
        Me.etq_Pesanteur.Location = New System.Drawing.Point(7, 93)
        Me.etq_Pesanteur.Name = "etq_Pesanteur"
        Me.etq_Pesanteur.Size = New System.Drawing.Size(142, 17)
        Me.etq_Pesanteur.TabIndex = 2
        Me.etq_Pesanteur.Text = "etq_Pesanteur"
        Me.etq_Pesanteur.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Etiquette
        '
        Me.txt_Etiquette.Location = New System.Drawing.Point(155, 67)
        Me.txt_Etiquette.Name = "txt_Etiquette"
        Me.txt_Etiquette.ReadOnly = True
        Me.txt_Etiquette.Size = New System.Drawing.Size(135, 20)
        Me.txt_Etiquette.TabIndex = 1
        '
        'etq_Etiquette
        '
        Me.etq_Etiquette.Location = New System.Drawing.Point(7, 67)
        Me.etq_Etiquette.Name = "etq_Etiquette"
        Me.etq_Etiquette.Size = New System.Drawing.Size(142, 17)
        Me.etq_Etiquette.TabIndex = 0
        Me.etq_Etiquette.Text = "etq_Etiquette"
        Me.etq_Etiquette.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitMasse
        '
        Me.etq_UnitMasse.AutoSize = True
        Me.etq_UnitMasse.Location = New System.Drawing.Point(233, 48)
        Me.etq_UnitMasse.Name = "etq_UnitMasse"
        Me.etq_UnitMasse.Size = New System.Drawing.Size(29, 13)
        Me.etq_UnitMasse.TabIndex = 10
        Me.etq_UnitMasse.Text = "label"
        '
        'txt_Masse
        '
        Me.txt_Masse.Location = New System.Drawing.Point(155, 45)
        Me.txt_Masse.Name = "txt_Masse"
        Me.txt_Masse.ReadOnly = True
        Me.txt_Masse.Size = New System.Drawing.Size(71, 20)
        Me.txt_Masse.TabIndex = 9
        '
        'etq_Masse
        '
        Me.etq_Masse.Location = New System.Drawing.Point(7, 45)
        Me.etq_Masse.Name = "etq_Masse"
        Me.etq_Masse.Size = New System.Drawing.Size(142, 17)
        Me.etq_Masse.TabIndex = 8
        Me.etq_Masse.Text = "etq_Masse"
        Me.etq_Masse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitRhoAcier
        '
        Me.etq_UnitRhoAcier.AutoSize = True
        Me.etq_UnitRhoAcier.Location = New System.Drawing.Point(233, 22)
        Me.etq_UnitRhoAcier.Name = "etq_UnitRhoAcier"
        Me.etq_UnitRhoAcier.Size = New System.Drawing.Size(29, 13)
        Me.etq_UnitRhoAcier.TabIndex = 7
        Me.etq_UnitRhoAcier.Text = "label"
        '
        'txt_RhoAcier
        '
        Me.txt_RhoAcier.Location = New System.Drawing.Point(155, 19)
        Me.txt_RhoAcier.Name = "txt_RhoAcier"
        Me.txt_RhoAcier.ReadOnly = True
        Me.txt_RhoAcier.Size = New System.Drawing.Size(71, 20)
        Me.txt_RhoAcier.TabIndex = 6
        '
        'etq_RhoAcier
        '
        Me.etq_RhoAcier.Location = New System.Drawing.Point(7, 19)
        Me.etq_RhoAcier.Name = "etq_RhoAcier"
        Me.etq_RhoAcier.Size = New System.Drawing.Size(142, 17)
        Me.etq_RhoAcier.TabIndex = 5
        Me.etq_RhoAcier.Text = "etq_RhoAcier"
        Me.etq_RhoAcier.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_Acier
        '
        Me.grp_Acier.Controls.Add(Me.etq_UnitMasse)
        Me.grp_Acier.Controls.Add(Me.txt_RhoAcier)
        Me.grp_Acier.Controls.Add(Me.txt_Masse)
        Me.grp_Acier.Controls.Add(Me.etq_RhoAcier)
        Me.grp_Acier.Controls.Add(Me.etq_Masse)
        Me.grp_Acier.Controls.Add(Me.etq_UnitRhoAcier)
        Me.grp_Acier.Location = New System.Drawing.Point(12, 197)
        Me.grp_Acier.Name = "grp_Acier"
        Me.grp_Acier.Size = New System.Drawing.Size(306, 80)
        Me.grp_Acier.TabIndex = 13
        Me.grp_Acier.TabStop = False
        Me.grp_Acier.Text = "grp_Acier"
        '
        'grp_Slab
        '
        Me.grp_Slab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Slab.Controls.Add(Me.etq_UnitBacMass)
        Me.grp_Slab.Controls.Add(Me.txt_BacMass)
        Me.grp_Slab.Controls.Add(Me.etq_BacMass)
        Me.grp_Slab.Controls.Add(Me.etq_UnitSlabSurf)
        Me.grp_Slab.Controls.Add(Me.txt_SlabSurf)
        Me.grp_Slab.Controls.Add(Me.etq_SlabSurf)
        Me.grp_Slab.Controls.Add(Me.etq_UnitSlabMass)
        Me.grp_Slab.Controls.Add(Me.txt_SlabMass)
        Me.grp_Slab.Controls.Add(Me.etq_SlabMass)
        Me.grp_Slab.Controls.Add(Me.etq_UnitSlabWidth)
        Me.grp_Slab.Controls.Add(Me.txt_RhoBeton)
        Me.grp_Slab.Controls.Add(Me.txt_SlabWidth)
        Me.grp_Slab.Controls.Add(Me.etq_RhoBeton)
        Me.grp_Slab.Controls.Add(Me.etq_SlabWidth)
        Me.grp_Slab.Controls.Add(Me.etq_UnitRhoBeton)
        Me.grp_Slab.Location = New System.Drawing.Point(324, 12)
        Me.grp_Slab.Name = "grp_Slab"
        Me.grp_Slab.Size = New System.Drawing.Size(306, 142)
        Me.grp_Slab.TabIndex = 14
        Me.grp_Slab.TabStop = False
        Me.grp_Slab.Text = "grp_Slab"
        '
        'etq_UnitSlabSurf
        '
        Me.etq_UnitSlabSurf.AutoSize = True
        Me.etq_UnitSlabSurf.Location = New System.Drawing.Point(253, 118)
        Me.etq_UnitSlabSurf.Name = "etq_UnitSlabSurf"
        Me.etq_UnitSlabSurf.Size = New System.Drawing.Size(29, 13)
        Me.etq_UnitSlabSurf.TabIndex = 16
        Me.etq_UnitSlabSurf.Text = "label"
        '
        'txt_SlabSurf
        '
        Me.txt_SlabSurf.Location = New System.Drawing.Point(175, 115)
        Me.txt_SlabSurf.Name = "txt_SlabSurf"
        Me.txt_SlabSurf.ReadOnly = True
        Me.txt_SlabSurf.Size = New System.Drawing.Size(71, 20)
        Me.txt_SlabSurf.TabIndex = 15
        '
        'etq_SlabSurf
        '
        Me.etq_SlabSurf.Location = New System.Drawing.Point(15, 115)
        Me.etq_SlabSurf.Name = "etq_SlabSurf"
        Me.etq_SlabSurf.Size = New System.Drawing.Size(154, 16)
        Me.etq_SlabSurf.TabIndex = 14
        Me.etq_SlabSurf.Text = "etq_SlabSurf"
        Me.etq_SlabSurf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitSlabMass
        '
        Me.etq_UnitSlabMass.AutoSize = True
        Me.etq_UnitSlabMass.Location = New System.Drawing.Point(253, 67)
        Me.etq_UnitSlabMass.Name = "etq_UnitSlabMass"
        Me.etq_UnitSlabMass.Size = New System.Drawing.Size(29, 13)
        Me.etq_UnitSlabMass.TabIndex = 13
        Me.etq_UnitSlabMass.Text = "label"
        '
        'txt_SlabMass
        '
        Me.txt_SlabMass.Location = New System.Drawing.Point(175, 64)
        Me.txt_SlabMass.Name = "txt_SlabMass"
        Me.txt_SlabMass.ReadOnly = True
        Me.txt_SlabMass.Size = New System.Drawing.Size(71, 20)
        Me.txt_SlabMass.TabIndex = 12
        '
        'etq_SlabMass
        '
        Me.etq_SlabMass.Location = New System.Drawing.Point(12, 64)
        Me.etq_SlabMass.Name = "etq_SlabMass"
        Me.etq_SlabMass.Size = New System.Drawing.Size(157, 16)
        Me.etq_SlabMass.TabIndex = 11
        Me.etq_SlabMass.Text = "etq_SlabMass"
        Me.etq_SlabMass.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitSlabWidth
        '
        Me.etq_UnitSlabWidth.AutoSize = True
        Me.etq_UnitSlabWidth.Location = New System.Drawing.Point(253, 43)
        Me.etq_UnitSlabWidth.Name = "etq_UnitSlabWidth"
        Me.etq_UnitSlabWidth.Size = New System.Drawing.Size(29, 13)
        Me.etq_UnitSlabWidth.TabIndex = 10
        Me.etq_UnitSlabWidth.Text = "label"
        '
        'txt_RhoBeton
        '
        Me.txt_RhoBeton.Location = New System.Drawing.Point(175, 16)
        Me.txt_RhoBeton.Name = "txt_RhoBeton"
        Me.txt_RhoBeton.ReadOnly = True
        Me.txt_RhoBeton.Size = New System.Drawing.Size(71, 20)
        Me.txt_RhoBeton.TabIndex = 6
        '
        'txt_SlabWidth
        '
        Me.txt_SlabWidth.Location = New System.Drawing.Point(175, 40)
        Me.txt_SlabWidth.Name = "txt_SlabWidth"
        Me.txt_SlabWidth.ReadOnly = True
        Me.txt_SlabWidth.Size = New System.Drawing.Size(71, 20)
        Me.txt_SlabWidth.TabIndex = 9
        '
        'etq_RhoBeton
        '
        Me.etq_RhoBeton.Location = New System.Drawing.Point(6, 16)
        Me.etq_RhoBeton.Name = "etq_RhoBeton"
        Me.etq_RhoBeton.Size = New System.Drawing.Size(163, 16)
        Me.etq_RhoBeton.TabIndex = 5
        Me.etq_RhoBeton.Text = "etq_RhoBeton"
        Me.etq_RhoBeton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SlabWidth
        '
        Me.etq_SlabWidth.Location = New System.Drawing.Point(9, 40)
        Me.etq_SlabWidth.Name = "etq_SlabWidth"
        Me.etq_SlabWidth.Size = New System.Drawing.Size(160, 16)
        Me.etq_SlabWidth.TabIndex = 8
        Me.etq_SlabWidth.Text = "etq_SlabWidth"
        Me.etq_SlabWidth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_UnitRhoBeton
        '
        Me.etq_UnitRhoBeton.AutoSize = True
        Me.etq_UnitRhoBeton.Location = New System.Drawing.Point(253, 19)
        Me.etq_UnitRhoBeton.Name = "etq_UnitRhoBeton"
        Me.etq_UnitRhoBeton.Size = New System.Drawing.Size(29, 13)
        Me.etq_UnitRhoBeton.TabIndex = 7
        Me.etq_UnitRhoBeton.Text = "label"
        '
        'opt_MasseDalleAutomatique
        '
        Me.opt_MasseDalleAutomatique.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_MasseDalleAutomatique.Location = New System.Drawing.Point(18, 19)
        Me.opt_MasseDalleAutomatique.Name = "opt_MasseDalleAutomatique"
        Me.opt_MasseDalleAutomatique.Size = New System.Drawing.Size(270, 32)
        Me.opt_MasseDalleAutomatique.TabIndex = 17
        Me.opt_MasseDalleAutomatique.TabStop = True
        Me.opt_MasseDalleAutomatique.Text = "opt_MasseDalleAutomatique                   xxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxx"& _
            ""
        Me.opt_MasseDalleAutomatique.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_MasseDalleAutomatique.UseVisualStyleBackColor = True
        '
        'opt_MasseDalleCustom
        '
        Me.opt_MasseDalleCustom.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_MasseDalleCustom.Location = New System.Drawing.Point(18, 57)
        Me.opt_MasseDalleCustom.Name = "opt_MasseDalleCustom"
        Me.opt_MasseDalleCustom.Size = New System.Drawing.Size(270, 32)
        Me.opt_MasseDalleCustom.TabIndex = 18
        Me.opt_MasseDalleCustom.TabStop = True
        Me.opt_MasseDalleCustom.Text = "opt_MasseDalleCustom           xxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxx"
        Me.opt_MasseDalleCustom.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.opt_MasseDalleCustom.UseVisualStyleBackColor = True
        '
        'grp_OptMasseDalle
        '
        Me.grp_OptMasseDalle.Controls.Add(Me.etq_UnitEqQ)
        Me.grp_OptMasseDalle.Controls.Add(Me.txt_EquivalentQ)
        Me.grp_OptMasseDalle.Controls.Add(Me.opt_MasseDalleCustom)
        Me.grp_OptMasseDalle.Controls.Add(Me.opt_MasseDalleAutomatique)
        Me.grp_OptMasseDalle.Location = New System.Drawing.Point(324, 160)
        Me.grp_OptMasseDalle.Name = "grp_OptMasseDalle"
        Me.grp_OptMasseDalle.Size = New System.Drawing.Size(306, 118)
        Me.grp_OptMasseDalle.TabIndex = 15
        Me.grp_OptMasseDalle.TabStop = False
        Me.grp_OptMasseDalle.Text = "grp_OptMasseDalle"
        '
        'etq_UnitEqQ
        '
        Me.etq_UnitEqQ.Location = New System.Drawing.Point(252, 92)
        Me.etq_UnitEqQ.Name = "etq_UnitEqQ"
        Me.etq_UnitEqQ.Size = New System.Drawing.Size(53, 18)
        Me.etq_UnitEqQ.TabIndex = 20
        Me.etq_UnitEqQ.Text = "kN/mm2"
        Me.etq_UnitEqQ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_EquivalentQ
        '
        Me.txt_EquivalentQ.Location = New System.Drawing.Point(175, 92)
        Me.txt_EquivalentQ.Name = "txt_EquivalentQ"
        Me.txt_EquivalentQ.Size = New System.Drawing.Size(71, 20)
        Me.txt_EquivalentQ.TabIndex = 19
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Valider.Location = New System.Drawing.Point(548, 284)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 16
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'Err_EqQ
        '
        Me.Err_EqQ.ContainerControl = Me
        '
        'etq_UnitBacMass
        '
        Me.etq_UnitBacMass.AutoSize = True
        Me.etq_UnitBacMass.Location = New System.Drawing.Point(253, 91)
        Me.etq_UnitBacMass.Name = "etq_UnitBacMass"
        Me.etq_UnitBacMass.Size = New System.Drawing.Size(29, 13)
        Me.etq_UnitBacMass.TabIndex = 19
        Me.etq_UnitBacMass.Text = "label"
        '
        'txt_BacMass
        '
        Me.txt_BacMass.Location = New System.Drawing.Point(175, 88)
        Me.txt_BacMass.Name = "txt_BacMass"
        Me.txt_BacMass.ReadOnly = True
        Me.txt_BacMass.Size = New System.Drawing.Size(71, 20)
        Me.txt_BacMass.TabIndex = 18
        '
        'etq_BacMass
        '
        Me.etq_BacMass.Location = New System.Drawing.Point(12, 88)
        Me.etq_BacMass.Name = "etq_BacMass"
        Me.etq_BacMass.Size = New System.Drawing.Size(157, 16)
        Me.etq_BacMass.TabIndex = 17
        Me.etq_BacMass.Text = "etq_BacMass"
        Me.etq_BacMass.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Frm_InfoPoidsPoutre
        '
        Me.AcceptButton = Me.cmd_Valider
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Annuler
        Me.ClientSize = New System.Drawing.Size(642, 320)
        Me.Controls.Add(Me.cmd_Valider)
        Me.Controls.Add(Me.grp_OptMasseDalle)
        Me.Controls.Add(Me.grp_Slab)
        Me.Controls.Add(Me.grp_Acier)
        Me.Controls.Add(Me.grp_Parametres)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "161")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_InfoPoidsPoutre"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_InfoPoidsPoutre"
        Me.grp_Parametres.ResumeLayout(False)
        Me.grp_Parametres.PerformLayout()
        Me.grp_Acier.ResumeLayout(False)
        Me.grp_Acier.PerformLayout()
        Me.grp_Slab.ResumeLayout(False)
        Me.grp_Slab.PerformLayout()
        Me.grp_OptMasseDalle.ResumeLayout(False)
        Me.grp_OptMasseDalle.PerformLayout()
        CType(Me.Err_EqQ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Annuler As System.Windows.Forms.Button
    Friend WithEvents grp_Parametres As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Etiquette As System.Windows.Forms.TextBox
    Friend WithEvents etq_Etiquette As System.Windows.Forms.Label
    Friend WithEvents txt_Pesanteur As System.Windows.Forms.TextBox
    Friend WithEvents etq_Pesanteur As System.Windows.Forms.Label
    Friend WithEvents etq_UnitMasse As System.Windows.Forms.Label
    Friend WithEvents txt_Masse As System.Windows.Forms.TextBox
    Friend WithEvents etq_Masse As System.Windows.Forms.Label
    Friend WithEvents etq_UnitRhoAcier As System.Windows.Forms.Label
    Friend WithEvents txt_RhoAcier As System.Windows.Forms.TextBox
    Friend WithEvents etq_RhoAcier As System.Windows.Forms.Label
    Friend WithEvents etq_UnitPesanteur As System.Windows.Forms.Label
    Friend WithEvents grp_Acier As System.Windows.Forms.GroupBox
    Friend WithEvents etq_Info As System.Windows.Forms.Label
    Friend WithEvents grp_Slab As System.Windows.Forms.GroupBox
    Friend WithEvents etq_UnitSlabMass As System.Windows.Forms.Label
    Friend WithEvents txt_SlabMass As System.Windows.Forms.TextBox
    Friend WithEvents etq_SlabMass As System.Windows.Forms.Label
    Friend WithEvents etq_UnitSlabWidth As System.Windows.Forms.Label
    Friend WithEvents txt_RhoBeton As System.Windows.Forms.TextBox
    Friend WithEvents txt_SlabWidth As System.Windows.Forms.TextBox
    Friend WithEvents etq_RhoBeton As System.Windows.Forms.Label
    Friend WithEvents etq_SlabWidth As System.Windows.Forms.Label
    Friend WithEvents etq_UnitRhoBeton As System.Windows.Forms.Label
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents etq_UnitLineic As System.Windows.Forms.Label
    Friend WithEvents txt_Lineic As System.Windows.Forms.TextBox
    Friend WithEvents etq_Lineic As System.Windows.Forms.Label
    Friend WithEvents etq_UnitTotalMass As System.Windows.Forms.Label
    Friend WithEvents txt_TotalMass As System.Windows.Forms.TextBox
    Friend WithEvents etq_TotalMass As System.Windows.Forms.Label
    Friend WithEvents etq_UnitSlabSurf As System.Windows.Forms.Label
    Friend WithEvents txt_SlabSurf As System.Windows.Forms.TextBox
    Friend WithEvents etq_SlabSurf As System.Windows.Forms.Label
    Friend WithEvents opt_MasseDalleCustom As System.Windows.Forms.RadioButton
    Friend WithEvents opt_MasseDalleAutomatique As System.Windows.Forms.RadioButton
    Friend WithEvents grp_OptMasseDalle As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_Valider As System.Windows.Forms.Button
    Friend WithEvents etq_UnitEqQ As System.Windows.Forms.Label
    Friend WithEvents txt_EquivalentQ As System.Windows.Forms.TextBox
    Friend WithEvents Err_EqQ As System.Windows.Forms.ErrorProvider
    Friend WithEvents etq_UnitBacMass As System.Windows.Forms.Label
    Friend WithEvents txt_BacMass As System.Windows.Forms.TextBox
    Friend WithEvents etq_BacMass As System.Windows.Forms.Label

End Class
