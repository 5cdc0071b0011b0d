Partial Class Frm_DecoupeLWO
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut à présent être modifié à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_DecoupeLWO))
        Me.cmd_Precedent = New System.Windows.Forms.Button()
        Me.cmd_Annuler = New System.Windows.Forms.Button()
        Me.cmd_Valider = New System.Windows.Forms.Button()
        Me.grp_Draw = New System.Windows.Forms.GroupBox()
        Me.Pan_Dupplique = New System.Windows.Forms.Panel()
        Me.etq_SaisieDeltaX = New System.Windows.Forms.Label()
        Me.cmd_DupCancel = New System.Windows.Forms.Button()
        Me.cmd_DupOK = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_DeltaX = New System.Windows.Forms.TextBox()
        Me.etq_TitrePanDup = New System.Windows.Forms.Label()
        Me.etq_Spy = New System.Windows.Forms.Label()
        Me.Pan_Help = New System.Windows.Forms.Panel()
        Me.etq_ContenuHelp4 = New System.Windows.Forms.Label()
        Me.etq_ContenuHelp3 = New System.Windows.Forms.Label()
        Me.etq_ContenuHelp2 = New System.Windows.Forms.Label()
        Me.etq_ContenuHelp1 = New System.Windows.Forms.Label()
        Me.Pan_Ouverture = New System.Windows.Forms.Panel()
        Me.etq_TitrePan = New System.Windows.Forms.Label()
        Me.etq_Shape = New System.Windows.Forms.Label()
        Me.etq_Largeur = New System.Windows.Forms.Label()
        Me.etq_HauteurDiametre = New System.Windows.Forms.Label()
        Me.etq_Excentrement = New System.Windows.Forms.Label()
        Me.etq_xPos = New System.Windows.Forms.Label()
        Me.cmb_Shape = New System.Windows.Forms.ComboBox()
        Me.cmd_OuvAnnuler = New System.Windows.Forms.Button()
        Me.cmd_OuvAppliquer = New System.Windows.Forms.Button()
        Me.etq_UnitLargeur = New System.Windows.Forms.Label()
        Me.etq_UnitHauteurDiametre = New System.Windows.Forms.Label()
        Me.etq_UnitExcentricite = New System.Windows.Forms.Label()
        Me.etq_Unit_xPos = New System.Windows.Forms.Label()
        Me.txt_Largeur = New System.Windows.Forms.TextBox()
        Me.txt_HauteurDiametre = New System.Windows.Forms.TextBox()
        Me.txt_Excentrement = New System.Windows.Forms.TextBox()
        Me.txt_xPos = New System.Windows.Forms.TextBox()
        Me.img_SpecialBtn = New System.Windows.Forms.PictureBox()
        Me.etq_Help = New System.Windows.Forms.Label()
        Me.etq_Information = New System.Windows.Forms.Label()
        Me.etq_Unites = New System.Windows.Forms.Label()
        Me.etq_Espion = New System.Windows.Forms.Label()
        Me.txt_Cotation = New System.Windows.Forms.TextBox()
        Me.img_Dessin = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolsMain = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip_RepGauche = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_RepDroite = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_Magnetik = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_EtqSingulier = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip_CmbSingulier = New System.Windows.Forms.ToolStripComboBox()
        Me.FirstSep = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip_BtnAfficheDimensions = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_BtnAfficheEntraxes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_BtnAfficheMontants = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip_CmbUnites = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStrip_EtqUnit = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip_Ajoute = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_AjouteRectangulaire = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_Modify = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip_Supprime = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_SupprimeTous = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip_SelectFirst = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_SelectPrevious = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_SelectNext = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_SelectLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_Unselect = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip_DupplicateG = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_DupplicateD = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_RepeterDup = New System.Windows.Forms.ToolStripButton()
        Me.err_Cotation = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_PanXpos = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_PanExcent = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_PanHD = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err_PanLargeur = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.grp_Draw.SuspendLayout()
        Me.Pan_Dupplique.SuspendLayout()
        Me.Pan_Help.SuspendLayout()
        Me.Pan_Ouverture.SuspendLayout()
        CType(Me.img_SpecialBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_Dessin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolsMain.SuspendLayout()
        CType(Me.err_Cotation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_PanXpos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_PanExcent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_PanHD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err_PanLargeur, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'cmd_Precedent
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(934, 576)
        Me.cmd_Precedent.Name = "cmd_Precedent"
        Me.cmd_Precedent.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Precedent.TabIndex = 25
        Me.cmd_Precedent.Text = "cmd_Precedent"
        Me.cmd_Precedent.UseVisualStyleBackColor = True
        'cmd_Annuler
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(1022, 576)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 24
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        'cmd_Valider
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(1110, 576)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 23
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        'grp_Draw
        Me.grp_Draw.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Draw.Controls.Add(Me.Pan_Dupplique)
        Me.grp_Draw.Controls.Add(Me.etq_Spy)
        Me.grp_Draw.Controls.Add(Me.Pan_Help)
        Me.grp_Draw.Controls.Add(Me.Pan_Ouverture)
        Me.grp_Draw.Controls.Add(Me.img_SpecialBtn)
        Me.grp_Draw.Controls.Add(Me.etq_Help)
        Me.grp_Draw.Controls.Add(Me.etq_Information)
        Me.grp_Draw.Controls.Add(Me.etq_Unites)
        Me.grp_Draw.Controls.Add(Me.etq_Espion)
        Me.grp_Draw.Controls.Add(Me.txt_Cotation)
        Me.grp_Draw.Controls.Add(Me.img_Dessin)
        Me.grp_Draw.Location = New System.Drawing.Point(12, 52)
        Me.grp_Draw.Name = "grp_Draw"
        Me.grp_Draw.Size = New System.Drawing.Size(1180, 518)
        Me.grp_Draw.TabIndex = 26
        Me.grp_Draw.TabStop = False
        Me.grp_Draw.Text = "grp_Draw"
        'Pan_Dupplique
        Me.Pan_Dupplique.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pan_Dupplique.Controls.Add(Me.etq_SaisieDeltaX)
        Me.Pan_Dupplique.Controls.Add(Me.cmd_DupCancel)
        Me.Pan_Dupplique.Controls.Add(Me.cmd_DupOK)
        Me.Pan_Dupplique.Controls.Add(Me.Label3)
        Me.Pan_Dupplique.Controls.Add(Me.txt_DeltaX)
        Me.Pan_Dupplique.Controls.Add(Me.etq_TitrePanDup)
        Me.Pan_Dupplique.Location = New System.Drawing.Point(470, 12)
        Me.Pan_Dupplique.Name = "Pan_Dupplique"
        Me.Pan_Dupplique.Size = New System.Drawing.Size(279, 96)
        Me.Pan_Dupplique.TabIndex = 42
        'etq_SaisieDeltaX
        Me.etq_SaisieDeltaX.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_SaisieDeltaX.Location = New System.Drawing.Point(6, 23)
        Me.etq_SaisieDeltaX.Name = "etq_SaisieDeltaX"
        Me.etq_SaisieDeltaX.Size = New System.Drawing.Size(163, 23)
        Me.etq_SaisieDeltaX.TabIndex = 41
        Me.etq_SaisieDeltaX.Text = "etq_SaisieDeltaX"
        Me.etq_SaisieDeltaX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cmd_DupCancel
        Me.cmd_DupCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_DupCancel.Location = New System.Drawing.Point(56, 59)
        Me.cmd_DupCancel.Name = "cmd_DupCancel"
        Me.cmd_DupCancel.Size = New System.Drawing.Size(82, 24)
        Me.cmd_DupCancel.TabIndex = 40
        Me.cmd_DupCancel.Text = "cmd_DupCancel"
        Me.cmd_DupCancel.UseVisualStyleBackColor = True
        'cmd_DupOK
        Me.cmd_DupOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_DupOK.Location = New System.Drawing.Point(144, 59)
        Me.cmd_DupOK.Name = "cmd_DupOK"
        Me.cmd_DupOK.Size = New System.Drawing.Size(82, 24)
        Me.cmd_DupOK.TabIndex = 39
        Me.cmd_DupOK.Text = "cmd_DupOK"
        Me.cmd_DupOK.UseVisualStyleBackColor = True
        'Label3
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(249, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 13)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "mm"
        'txt_DeltaX
        Me.txt_DeltaX.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_DeltaX.Location = New System.Drawing.Point(175, 23)
        Me.txt_DeltaX.Name = "txt_DeltaX"
        Me.txt_DeltaX.Size = New System.Drawing.Size(68, 20)
        Me.txt_DeltaX.TabIndex = 36
        'etq_TitrePanDup
        Me.etq_TitrePanDup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_TitrePanDup.BackColor = System.Drawing.SystemColors.ControlLight
        Me.etq_TitrePanDup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_TitrePanDup.Location = New System.Drawing.Point(3, 5)
        Me.etq_TitrePanDup.Name = "etq_TitrePanDup"
        Me.etq_TitrePanDup.Size = New System.Drawing.Size(271, 16)
        Me.etq_TitrePanDup.TabIndex = 35
        Me.etq_TitrePanDup.Text = "Label1"
        Me.etq_TitrePanDup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'etq_Spy
        Me.etq_Spy.AutoSize = True
        Me.etq_Spy.BackColor = System.Drawing.SystemColors.Control
        Me.etq_Spy.Cursor = System.Windows.Forms.Cursors.No
        Me.etq_Spy.ForeColor = System.Drawing.Color.Maroon
        Me.etq_Spy.Location = New System.Drawing.Point(6, 36)
        Me.etq_Spy.Name = "etq_Spy"
        Me.etq_Spy.Size = New System.Drawing.Size(46, 13)
        Me.etq_Spy.TabIndex = 41
        Me.etq_Spy.Text = "etq_Spy"
        'Pan_Help
        Me.Pan_Help.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_Help.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Pan_Help.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pan_Help.Controls.Add(Me.etq_ContenuHelp4)
        Me.Pan_Help.Controls.Add(Me.etq_ContenuHelp3)
        Me.Pan_Help.Controls.Add(Me.etq_ContenuHelp2)
        Me.Pan_Help.Controls.Add(Me.etq_ContenuHelp1)
        Me.Pan_Help.Location = New System.Drawing.Point(865, 11)
        Me.Pan_Help.Name = "Pan_Help"
        Me.Pan_Help.Size = New System.Drawing.Size(200, 87)
        Me.Pan_Help.TabIndex = 40
        'etq_ContenuHelp4
        Me.etq_ContenuHelp4.AutoSize = True
        Me.etq_ContenuHelp4.Location = New System.Drawing.Point(4, 64)
        Me.etq_ContenuHelp4.Name = "etq_ContenuHelp4"
        Me.etq_ContenuHelp4.Size = New System.Drawing.Size(96, 13)
        Me.etq_ContenuHelp4.TabIndex = 3
        Me.etq_ContenuHelp4.Text = "etq_ContenuHelp4"
        'etq_ContenuHelp3
        Me.etq_ContenuHelp3.AutoSize = True
        Me.etq_ContenuHelp3.Location = New System.Drawing.Point(4, 44)
        Me.etq_ContenuHelp3.Name = "etq_ContenuHelp3"
        Me.etq_ContenuHelp3.Size = New System.Drawing.Size(96, 13)
        Me.etq_ContenuHelp3.TabIndex = 2
        Me.etq_ContenuHelp3.Text = "etq_ContenuHelp3"
        'etq_ContenuHelp2
        Me.etq_ContenuHelp2.AutoSize = True
        Me.etq_ContenuHelp2.Location = New System.Drawing.Point(4, 24)
        Me.etq_ContenuHelp2.Name = "etq_ContenuHelp2"
        Me.etq_ContenuHelp2.Size = New System.Drawing.Size(96, 13)
        Me.etq_ContenuHelp2.TabIndex = 1
        Me.etq_ContenuHelp2.Text = "etq_ContenuHelp2"
        'etq_ContenuHelp1
        Me.etq_ContenuHelp1.AutoSize = True
        Me.etq_ContenuHelp1.Location = New System.Drawing.Point(4, 4)
        Me.etq_ContenuHelp1.Name = "etq_ContenuHelp1"
        Me.etq_ContenuHelp1.Size = New System.Drawing.Size(96, 13)
        Me.etq_ContenuHelp1.TabIndex = 0
        Me.etq_ContenuHelp1.Text = "etq_ContenuHelp1"
        'Pan_Ouverture
        Me.Pan_Ouverture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pan_Ouverture.Controls.Add(Me.etq_TitrePan)
        Me.Pan_Ouverture.Controls.Add(Me.etq_Shape)
        Me.Pan_Ouverture.Controls.Add(Me.etq_Largeur)
        Me.Pan_Ouverture.Controls.Add(Me.etq_HauteurDiametre)
        Me.Pan_Ouverture.Controls.Add(Me.etq_Excentrement)
        Me.Pan_Ouverture.Controls.Add(Me.etq_xPos)
        Me.Pan_Ouverture.Controls.Add(Me.cmb_Shape)
        Me.Pan_Ouverture.Controls.Add(Me.cmd_OuvAnnuler)
        Me.Pan_Ouverture.Controls.Add(Me.cmd_OuvAppliquer)
        Me.Pan_Ouverture.Controls.Add(Me.etq_UnitLargeur)
        Me.Pan_Ouverture.Controls.Add(Me.etq_UnitHauteurDiametre)
        Me.Pan_Ouverture.Controls.Add(Me.etq_UnitExcentricite)
        Me.Pan_Ouverture.Controls.Add(Me.etq_Unit_xPos)
        Me.Pan_Ouverture.Controls.Add(Me.txt_Largeur)
        Me.Pan_Ouverture.Controls.Add(Me.txt_HauteurDiametre)
        Me.Pan_Ouverture.Controls.Add(Me.txt_Excentrement)
        Me.Pan_Ouverture.Controls.Add(Me.txt_xPos)
        Me.Pan_Ouverture.Location = New System.Drawing.Point(143, 11)
        Me.Pan_Ouverture.Name = "Pan_Ouverture"
        Me.Pan_Ouverture.Size = New System.Drawing.Size(295, 185)
        Me.Pan_Ouverture.TabIndex = 29
        'etq_TitrePan
        Me.etq_TitrePan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_TitrePan.BackColor = System.Drawing.SystemColors.ControlLight
        Me.etq_TitrePan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_TitrePan.Location = New System.Drawing.Point(3, 5)
        Me.etq_TitrePan.Name = "etq_TitrePan"
        Me.etq_TitrePan.Size = New System.Drawing.Size(287, 16)
        Me.etq_TitrePan.TabIndex = 34
        Me.etq_TitrePan.Text = "etq_TitrePan"
        Me.etq_TitrePan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'etq_Shape
        Me.etq_Shape.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Shape.Location = New System.Drawing.Point(12, 31)
        Me.etq_Shape.Name = "etq_Shape"
        Me.etq_Shape.Size = New System.Drawing.Size(137, 16)
        Me.etq_Shape.TabIndex = 33
        Me.etq_Shape.Text = "etq_Shape"
        Me.etq_Shape.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'etq_Largeur
        Me.etq_Largeur.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Largeur.Location = New System.Drawing.Point(12, 127)
        Me.etq_Largeur.Name = "etq_Largeur"
        Me.etq_Largeur.Size = New System.Drawing.Size(163, 16)
        Me.etq_Largeur.TabIndex = 32
        Me.etq_Largeur.Text = "etq_Largeur"
        Me.etq_Largeur.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'etq_HauteurDiametre
        Me.etq_HauteurDiametre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_HauteurDiametre.Location = New System.Drawing.Point(12, 103)
        Me.etq_HauteurDiametre.Name = "etq_HauteurDiametre"
        Me.etq_HauteurDiametre.Size = New System.Drawing.Size(163, 16)
        Me.etq_HauteurDiametre.TabIndex = 31
        Me.etq_HauteurDiametre.Text = "etq_HauteurDiametre"
        Me.etq_HauteurDiametre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'etq_Excentrement
        Me.etq_Excentrement.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Excentrement.Location = New System.Drawing.Point(12, 80)
        Me.etq_Excentrement.Name = "etq_Excentrement"
        Me.etq_Excentrement.Size = New System.Drawing.Size(163, 16)
        Me.etq_Excentrement.TabIndex = 30
        Me.etq_Excentrement.Text = "etq_Excentrement"
        Me.etq_Excentrement.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'etq_xPos
        Me.etq_xPos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_xPos.Location = New System.Drawing.Point(12, 57)
        Me.etq_xPos.Name = "etq_xPos"
        Me.etq_xPos.Size = New System.Drawing.Size(163, 16)
        Me.etq_xPos.TabIndex = 29
        Me.etq_xPos.Text = "etq_xPos"
        Me.etq_xPos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cmb_Shape
        Me.cmb_Shape.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Shape.FormattingEnabled = True
        Me.cmb_Shape.Location = New System.Drawing.Point(161, 30)
        Me.cmb_Shape.Name = "cmb_Shape"
        Me.cmb_Shape.Size = New System.Drawing.Size(117, 21)
        Me.cmb_Shape.TabIndex = 27
        'cmd_OuvAnnuler
        Me.cmd_OuvAnnuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_OuvAnnuler.Location = New System.Drawing.Point(67, 153)
        Me.cmd_OuvAnnuler.Name = "cmd_OuvAnnuler"
        Me.cmd_OuvAnnuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_OuvAnnuler.TabIndex = 26
        Me.cmd_OuvAnnuler.Text = "cmd_OuvAnnuler"
        Me.cmd_OuvAnnuler.UseVisualStyleBackColor = True
        'cmd_OuvAppliquer
        Me.cmd_OuvAppliquer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_OuvAppliquer.Location = New System.Drawing.Point(155, 153)
        Me.cmd_OuvAppliquer.Name = "cmd_OuvAppliquer"
        Me.cmd_OuvAppliquer.Size = New System.Drawing.Size(82, 24)
        Me.cmd_OuvAppliquer.TabIndex = 25
        Me.cmd_OuvAppliquer.Text = "cmd_OuvAppliquer"
        Me.cmd_OuvAppliquer.UseVisualStyleBackColor = True
        'etq_UnitLargeur
        Me.etq_UnitLargeur.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitLargeur.AutoSize = True
        Me.etq_UnitLargeur.Location = New System.Drawing.Point(255, 129)
        Me.etq_UnitLargeur.Name = "etq_UnitLargeur"
        Me.etq_UnitLargeur.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitLargeur.TabIndex = 7
        Me.etq_UnitLargeur.Text = "mm"
        'etq_UnitHauteurDiametre
        Me.etq_UnitHauteurDiametre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitHauteurDiametre.AutoSize = True
        Me.etq_UnitHauteurDiametre.Location = New System.Drawing.Point(255, 106)
        Me.etq_UnitHauteurDiametre.Name = "etq_UnitHauteurDiametre"
        Me.etq_UnitHauteurDiametre.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitHauteurDiametre.TabIndex = 6
        Me.etq_UnitHauteurDiametre.Text = "mm"
        'etq_UnitExcentricite
        Me.etq_UnitExcentricite.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_UnitExcentricite.AutoSize = True
        Me.etq_UnitExcentricite.Location = New System.Drawing.Point(255, 83)
        Me.etq_UnitExcentricite.Name = "etq_UnitExcentricite"
        Me.etq_UnitExcentricite.Size = New System.Drawing.Size(23, 13)
        Me.etq_UnitExcentricite.TabIndex = 5
        Me.etq_UnitExcentricite.Text = "mm"
        'etq_Unit_xPos
        Me.etq_Unit_xPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Unit_xPos.AutoSize = True
        Me.etq_Unit_xPos.Location = New System.Drawing.Point(255, 60)
        Me.etq_Unit_xPos.Name = "etq_Unit_xPos"
        Me.etq_Unit_xPos.Size = New System.Drawing.Size(23, 13)
        Me.etq_Unit_xPos.TabIndex = 4
        Me.etq_Unit_xPos.Text = "mm"
        'txt_Largeur
        Me.txt_Largeur.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Largeur.Location = New System.Drawing.Point(181, 126)
        Me.txt_Largeur.Name = "txt_Largeur"
        Me.txt_Largeur.Size = New System.Drawing.Size(68, 20)
        Me.txt_Largeur.TabIndex = 3
        'txt_HauteurDiametre
        Me.txt_HauteurDiametre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_HauteurDiametre.Location = New System.Drawing.Point(181, 103)
        Me.txt_HauteurDiametre.Name = "txt_HauteurDiametre"
        Me.txt_HauteurDiametre.Size = New System.Drawing.Size(68, 20)
        Me.txt_HauteurDiametre.TabIndex = 2
        'txt_Excentrement
        Me.txt_Excentrement.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Excentrement.Location = New System.Drawing.Point(181, 80)
        Me.txt_Excentrement.Name = "txt_Excentrement"
        Me.txt_Excentrement.Size = New System.Drawing.Size(68, 20)
        Me.txt_Excentrement.TabIndex = 1
        'txt_xPos
        Me.txt_xPos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_xPos.Location = New System.Drawing.Point(181, 57)
        Me.txt_xPos.Name = "txt_xPos"
        Me.txt_xPos.Size = New System.Drawing.Size(68, 20)
        Me.txt_xPos.TabIndex = 0
        'img_SpecialBtn
        Me.img_SpecialBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_SpecialBtn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_SpecialBtn.Location = New System.Drawing.Point(1158, 11)
        Me.img_SpecialBtn.Name = "img_SpecialBtn"
        Me.img_SpecialBtn.Size = New System.Drawing.Size(16, 16)
        Me.img_SpecialBtn.TabIndex = 38
        Me.img_SpecialBtn.TabStop = False
        'etq_Help
        Me.etq_Help.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Help.AutoSize = True
        Me.etq_Help.Location = New System.Drawing.Point(1105, 13)
        Me.etq_Help.Name = "etq_Help"
        Me.etq_Help.Size = New System.Drawing.Size(50, 13)
        Me.etq_Help.TabIndex = 39
        Me.etq_Help.Text = "etq_Help"
        Me.etq_Help.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'etq_Information
        Me.etq_Information.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.etq_Information.AutoSize = True
        Me.etq_Information.ForeColor = System.Drawing.Color.MediumBlue
        Me.etq_Information.Location = New System.Drawing.Point(560, 483)
        Me.etq_Information.Name = "etq_Information"
        Me.etq_Information.Size = New System.Drawing.Size(80, 13)
        Me.etq_Information.TabIndex = 16
        Me.etq_Information.Text = "etq_Information"
        'etq_Unites
        Me.etq_Unites.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.etq_Unites.AutoSize = True
        Me.etq_Unites.ForeColor = System.Drawing.Color.MediumBlue
        Me.etq_Unites.Location = New System.Drawing.Point(560, 499)
        Me.etq_Unites.Name = "etq_Unites"
        Me.etq_Unites.Size = New System.Drawing.Size(58, 13)
        Me.etq_Unites.TabIndex = 15
        Me.etq_Unites.Text = "etq_Unites"
        'etq_Espion
        Me.etq_Espion.AutoSize = True
        Me.etq_Espion.BackColor = System.Drawing.SystemColors.Control
        Me.etq_Espion.Cursor = System.Windows.Forms.Cursors.No
        Me.etq_Espion.ForeColor = System.Drawing.Color.Maroon
        Me.etq_Espion.Location = New System.Drawing.Point(6, 19)
        Me.etq_Espion.Name = "etq_Espion"
        Me.etq_Espion.Size = New System.Drawing.Size(60, 13)
        Me.etq_Espion.TabIndex = 14
        Me.etq_Espion.Text = "etq_Espion"
        'txt_Cotation
        Me.txt_Cotation.Location = New System.Drawing.Point(563, 213)
        Me.txt_Cotation.Name = "txt_Cotation"
        Me.txt_Cotation.Size = New System.Drawing.Size(54, 20)
        Me.txt_Cotation.TabIndex = 13
        'img_Dessin
        Me.img_Dessin.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Dessin.Location = New System.Drawing.Point(6, 19)
        Me.img_Dessin.Name = "img_Dessin"
        Me.img_Dessin.Size = New System.Drawing.Size(1168, 493)
        Me.img_Dessin.TabIndex = 0
        Me.img_Dessin.TabStop = False
        'Panel1
        Me.Panel1.Controls.Add(Me.ToolsMain)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1180, 34)
        Me.Panel1.TabIndex = 28
        'ToolsMain
        Me.ToolsMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip_RepGauche, Me.ToolStrip_RepDroite, Me.ToolStrip_Magnetik, Me.ToolStrip_EtqSingulier, Me.ToolStrip_CmbSingulier, Me.FirstSep, Me.ToolStrip_BtnAfficheDimensions, Me.ToolStrip_BtnAfficheEntraxes, Me.ToolStrip_BtnAfficheMontants, Me.ToolStripSeparator3, Me.ToolStrip_CmbUnites, Me.ToolStrip_EtqUnit, Me.ToolStrip_Ajoute, Me.ToolStrip_AjouteRectangulaire, Me.ToolStrip_Modify, Me.ToolStripSeparator1, Me.ToolStrip_Supprime, Me.ToolStrip_SupprimeTous, Me.ToolStripSeparator2, Me.ToolStrip_SelectFirst, Me.ToolStrip_SelectPrevious, Me.ToolStrip_SelectNext, Me.ToolStrip_SelectLast, Me.ToolStrip_Unselect, Me.ToolStripSeparator4, Me.ToolStrip_DupplicateG, Me.ToolStrip_DupplicateD, Me.ToolStrip_RepeterDup})
        Me.ToolsMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolsMain.Location = New System.Drawing.Point(0, 0)
        Me.ToolsMain.Name = "ToolsMain"
        Me.ToolsMain.Size = New System.Drawing.Size(1180, 31)
        Me.ToolsMain.TabIndex = 28
        Me.ToolsMain.Text = "ToolStrip1"
        'ToolStrip_RepGauche
        Me.ToolStrip_RepGauche.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_RepGauche.Image = CType(resources.GetObject("ToolStrip_RepGauche.Image"), System.Drawing.Image)
        Me.ToolStrip_RepGauche.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_RepGauche.Name = "ToolStrip_RepGauche"
        Me.ToolStrip_RepGauche.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_RepGauche.Text = "ToolStripButton2"
        'ToolStrip_RepDroite
        Me.ToolStrip_RepDroite.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_RepDroite.Image = CType(resources.GetObject("ToolStrip_RepDroite.Image"), System.Drawing.Image)
        Me.ToolStrip_RepDroite.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_RepDroite.Name = "ToolStrip_RepDroite"
        Me.ToolStrip_RepDroite.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_RepDroite.Text = "ToolStripButton2"
        'ToolStrip_Magnetik
        Me.ToolStrip_Magnetik.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Magnetik.Image = CType(resources.GetObject("ToolStrip_Magnetik.Image"), System.Drawing.Image)
        Me.ToolStrip_Magnetik.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Magnetik.Name = "ToolStrip_Magnetik"
        Me.ToolStrip_Magnetik.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Magnetik.Text = "ToolStripButton2"
        'ToolStrip_EtqSingulier
        Me.ToolStrip_EtqSingulier.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip_EtqSingulier.Name = "ToolStrip_EtqSingulier"
        Me.ToolStrip_EtqSingulier.Size = New System.Drawing.Size(111, 28)
        Me.ToolStrip_EtqSingulier.Text = "ToolStrip_EtqSingulier"
        'ToolStrip_CmbSingulier
        Me.ToolStrip_CmbSingulier.AutoSize = False
        Me.ToolStrip_CmbSingulier.DropDownWidth = 30
        Me.ToolStrip_CmbSingulier.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip_CmbSingulier.Name = "ToolStrip_CmbSingulier"
        Me.ToolStrip_CmbSingulier.Size = New System.Drawing.Size(40, 21)
        'FirstSep
        Me.FirstSep.Name = "FirstSep"
        Me.FirstSep.Size = New System.Drawing.Size(6, 31)
        'ToolStrip_BtnAfficheDimensions
        Me.ToolStrip_BtnAfficheDimensions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_BtnAfficheDimensions.Image = CType(resources.GetObject("ToolStrip_BtnAfficheDimensions.Image"), System.Drawing.Image)
        Me.ToolStrip_BtnAfficheDimensions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_BtnAfficheDimensions.Name = "ToolStrip_BtnAfficheDimensions"
        Me.ToolStrip_BtnAfficheDimensions.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_BtnAfficheDimensions.Text = "ToolStripButton1"
        'ToolStrip_BtnAfficheEntraxes
        Me.ToolStrip_BtnAfficheEntraxes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_BtnAfficheEntraxes.Image = CType(resources.GetObject("ToolStrip_BtnAfficheEntraxes.Image"), System.Drawing.Image)
        Me.ToolStrip_BtnAfficheEntraxes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_BtnAfficheEntraxes.Name = "ToolStrip_BtnAfficheEntraxes"
        Me.ToolStrip_BtnAfficheEntraxes.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_BtnAfficheEntraxes.Text = "ToolStripButton2"
        'ToolStrip_BtnAfficheMontants
        Me.ToolStrip_BtnAfficheMontants.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_BtnAfficheMontants.Image = CType(resources.GetObject("ToolStrip_BtnAfficheMontants.Image"), System.Drawing.Image)
        Me.ToolStrip_BtnAfficheMontants.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_BtnAfficheMontants.Name = "ToolStrip_BtnAfficheMontants"
        Me.ToolStrip_BtnAfficheMontants.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_BtnAfficheMontants.Text = "ToolStripButton3"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        'ToolStrip_CmbUnites
        Me.ToolStrip_CmbUnites.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStrip_CmbUnites.AutoSize = False
        Me.ToolStrip_CmbUnites.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStrip_CmbUnites.DropDownWidth = 40
        Me.ToolStrip_CmbUnites.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip_CmbUnites.Name = "ToolStrip_CmbUnites"
        Me.ToolStrip_CmbUnites.Size = New System.Drawing.Size(40, 21)
        'ToolStrip_EtqUnit
        Me.ToolStrip_EtqUnit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStrip_EtqUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip_EtqUnit.Name = "ToolStrip_EtqUnit"
        Me.ToolStrip_EtqUnit.Size = New System.Drawing.Size(90, 28)
        Me.ToolStrip_EtqUnit.Text = "ToolStrip_EtqUnit"
        'ToolStrip_Ajoute
        Me.ToolStrip_Ajoute.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Ajoute.Image = CType(resources.GetObject("ToolStrip_Ajoute.Image"), System.Drawing.Image)
        Me.ToolStrip_Ajoute.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Ajoute.Name = "ToolStrip_Ajoute"
        Me.ToolStrip_Ajoute.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Ajoute.Text = "ToolStripButton1"
        'ToolStrip_AjouteRectangulaire
        Me.ToolStrip_AjouteRectangulaire.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_AjouteRectangulaire.Image = CType(resources.GetObject("ToolStrip_AjouteRectangulaire.Image"), System.Drawing.Image)
        Me.ToolStrip_AjouteRectangulaire.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_AjouteRectangulaire.Name = "ToolStrip_AjouteRectangulaire"
        Me.ToolStrip_AjouteRectangulaire.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_AjouteRectangulaire.Text = "ToolStripButton1"
        'ToolStrip_Modify
        Me.ToolStrip_Modify.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Modify.Image = CType(resources.GetObject("ToolStrip_Modify.Image"), System.Drawing.Image)
        Me.ToolStrip_Modify.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Modify.Name = "ToolStrip_Modify"
        Me.ToolStrip_Modify.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Modify.Text = "ToolStripButton2"
        Me.ToolStrip_Modify.Visible = False
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        'ToolStrip_Supprime
        Me.ToolStrip_Supprime.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Supprime.Image = CType(resources.GetObject("ToolStrip_Supprime.Image"), System.Drawing.Image)
        Me.ToolStrip_Supprime.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Supprime.Name = "ToolStrip_Supprime"
        Me.ToolStrip_Supprime.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Supprime.Text = "ToolStripButton6"
        'ToolStrip_SupprimeTous
        Me.ToolStrip_SupprimeTous.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_SupprimeTous.Image = CType(resources.GetObject("ToolStrip_SupprimeTous.Image"), System.Drawing.Image)
        Me.ToolStrip_SupprimeTous.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_SupprimeTous.Name = "ToolStrip_SupprimeTous"
        Me.ToolStrip_SupprimeTous.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_SupprimeTous.Text = "ToolStripButton1"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        'ToolStrip_SelectFirst
        Me.ToolStrip_SelectFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_SelectFirst.Image = CType(resources.GetObject("ToolStrip_SelectFirst.Image"), System.Drawing.Image)
        Me.ToolStrip_SelectFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_SelectFirst.Name = "ToolStrip_SelectFirst"
        Me.ToolStrip_SelectFirst.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_SelectFirst.Text = "ToolStripButton1"
        'ToolStrip_SelectPrevious
        Me.ToolStrip_SelectPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_SelectPrevious.Image = CType(resources.GetObject("ToolStrip_SelectPrevious.Image"), System.Drawing.Image)
        Me.ToolStrip_SelectPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_SelectPrevious.Name = "ToolStrip_SelectPrevious"
        Me.ToolStrip_SelectPrevious.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_SelectPrevious.Text = "ToolStripButton1"
        'ToolStrip_SelectNext
        Me.ToolStrip_SelectNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_SelectNext.Image = CType(resources.GetObject("ToolStrip_SelectNext.Image"), System.Drawing.Image)
        Me.ToolStrip_SelectNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_SelectNext.Name = "ToolStrip_SelectNext"
        Me.ToolStrip_SelectNext.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_SelectNext.Text = "ToolStripButton2"
        'ToolStrip_SelectLast
        Me.ToolStrip_SelectLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_SelectLast.Image = CType(resources.GetObject("ToolStrip_SelectLast.Image"), System.Drawing.Image)
        Me.ToolStrip_SelectLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_SelectLast.Name = "ToolStrip_SelectLast"
        Me.ToolStrip_SelectLast.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_SelectLast.Text = "ToolStripButton2"
        'ToolStrip_Unselect
        Me.ToolStrip_Unselect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Unselect.Image = CType(resources.GetObject("ToolStrip_Unselect.Image"), System.Drawing.Image)
        Me.ToolStrip_Unselect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Unselect.Name = "ToolStrip_Unselect"
        Me.ToolStrip_Unselect.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Unselect.Text = "ToolStripButton1"
        'ToolStripSeparator4
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        'ToolStrip_DupplicateG
        Me.ToolStrip_DupplicateG.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_DupplicateG.Image = CType(resources.GetObject("ToolStrip_DupplicateG.Image"), System.Drawing.Image)
        Me.ToolStrip_DupplicateG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_DupplicateG.Name = "ToolStrip_DupplicateG"
        Me.ToolStrip_DupplicateG.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_DupplicateG.Text = "ToolStripButton1"
        'ToolStrip_DupplicateD
        Me.ToolStrip_DupplicateD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_DupplicateD.Image = CType(resources.GetObject("ToolStrip_DupplicateD.Image"), System.Drawing.Image)
        Me.ToolStrip_DupplicateD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_DupplicateD.Name = "ToolStrip_DupplicateD"
        Me.ToolStrip_DupplicateD.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_DupplicateD.Text = "ToolStripButton2"
        'ToolStrip_RepeterDup
        Me.ToolStrip_RepeterDup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_RepeterDup.Image = CType(resources.GetObject("ToolStrip_RepeterDup.Image"), System.Drawing.Image)
        Me.ToolStrip_RepeterDup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_RepeterDup.Name = "ToolStrip_RepeterDup"
        Me.ToolStrip_RepeterDup.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_RepeterDup.Text = "ToolStripButton1"
        'err_Cotation
        Me.err_Cotation.ContainerControl = Me
        'Err_PanXpos
        Me.Err_PanXpos.ContainerControl = Me
        'Err_PanExcent
        Me.Err_PanExcent.ContainerControl = Me
        'Err_PanHD
        Me.Err_PanHD.ContainerControl = Me
        'Err_PanLargeur
        Me.Err_PanLargeur.ContainerControl = Me
        'ImageList
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "MovePositionInterdite")
        Me.ImageList.Images.SetKeyName(1, "Move")
        'Frm_DecoupeLWO
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1204, 612)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grp_Draw)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.Name = "Frm_DecoupeLWO"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_DecoupeLWO"
        Me.grp_Draw.ResumeLayout(False)
        Me.grp_Draw.PerformLayout()
        Me.Pan_Dupplique.ResumeLayout(False)
        Me.Pan_Dupplique.PerformLayout()
        Me.Pan_Help.ResumeLayout(False)
        Me.Pan_Help.PerformLayout()
        Me.Pan_Ouverture.ResumeLayout(False)
        Me.Pan_Ouverture.PerformLayout()
        CType(Me.img_SpecialBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_Dessin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolsMain.ResumeLayout(False)
        Me.ToolsMain.PerformLayout()
        CType(Me.err_Cotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_PanXpos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_PanExcent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_PanHD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err_PanLargeur, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
