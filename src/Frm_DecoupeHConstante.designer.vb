Partial Class Frm_DecoupeHConstante
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_DecoupeHConstante))
        Me.cmd_Decoupe = New System.Windows.Forms.Button
        Me.cmd_Precedent = New System.Windows.Forms.Button
        Me.cmd_Annuler = New System.Windows.Forms.Button
        Me.cmd_Valider = New System.Windows.Forms.Button
        Me.grp_Dessin = New System.Windows.Forms.GroupBox
        Me.img_Main = New System.Windows.Forms.PictureBox
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabAssistance = New System.Windows.Forms.TabPage
        Me.etq_Extrema = New System.Windows.Forms.Label
        Me.etq_WNombreSolutions = New System.Windows.Forms.Label
        Me.Grid_Solutions = New System.Windows.Forms.DataGridView
        Me.Col_Indice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_Diametre = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_wMontant = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_wSpacing = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_Alpha = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_nbOuv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_HTotale = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col_Masse = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmd_Chercher = New System.Windows.Forms.Button
        Me.grp_WParametres = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.etq_WUnitHauteur = New System.Windows.Forms.Label
        Me.txt_WHauteur = New System.Windows.Forms.TextBox
        Me.chk_WHauteur = New System.Windows.Forms.CheckBox
        Me.etq_WUnitMontant = New System.Windows.Forms.Label
        Me.etq_WUnitEntraxe = New System.Windows.Forms.Label
        Me.etq_WParametres = New System.Windows.Forms.Label
        Me.txt_WAlpha = New System.Windows.Forms.TextBox
        Me.etq_WMontant = New System.Windows.Forms.Label
        Me.txt_WMontant = New System.Windows.Forms.TextBox
        Me.etq_WAlpha = New System.Windows.Forms.Label
        Me.etq_WEntraxe = New System.Windows.Forms.Label
        Me.txt_WSpacing = New System.Windows.Forms.TextBox
        Me.chk_WSpacingImpose = New System.Windows.Forms.CheckBox
        Me.etq_WUnitDiametre = New System.Windows.Forms.Label
        Me.txt_WDiametre = New System.Windows.Forms.TextBox
        Me.chk_WDiametre = New System.Windows.Forms.CheckBox
        Me.grp_WDimensions = New System.Windows.Forms.GroupBox
        Me.etq_WRayon = New System.Windows.Forms.Label
        Me.etq_WUnitRayon = New System.Windows.Forms.Label
        Me.txt_WRayon = New System.Windows.Forms.TextBox
        Me.etq_WPortee = New System.Windows.Forms.Label
        Me.etq_WUnitPortee = New System.Windows.Forms.Label
        Me.txt_WPortee = New System.Windows.Forms.TextBox
        Me.TabSolution = New System.Windows.Forms.TabPage
        Me.grp_Espacement = New System.Windows.Forms.GroupBox
        Me.etq_SAlpha = New System.Windows.Forms.Label
        Me.txt_SSpacing = New System.Windows.Forms.TextBox
        Me.txt_SAlpha = New System.Windows.Forms.TextBox
        Me.etq_SUnitEntraxe = New System.Windows.Forms.Label
        Me.etq_SMontant = New System.Windows.Forms.Label
        Me.etq_SEntraxe = New System.Windows.Forms.Label
        Me.etq_SUnitMontant = New System.Windows.Forms.Label
        Me.txt_SMontant = New System.Windows.Forms.TextBox
        Me.grp_SDecoupe = New System.Windows.Forms.GroupBox
        Me.txt_SdWInf = New System.Windows.Forms.TextBox
        Me.txt_SdWSup = New System.Windows.Forms.TextBox
        Me.etq_SInterpenetration = New System.Windows.Forms.Label
        Me.txt_SHTeInf = New System.Windows.Forms.TextBox
        Me.txt_SHTeSup = New System.Windows.Forms.TextBox
        Me.txt_SLIniInf = New System.Windows.Forms.TextBox
        Me.txt_SLIniSup = New System.Windows.Forms.TextBox
        Me.etq_SHauteurTe = New System.Windows.Forms.Label
        Me.etq_SLongueurInitiale = New System.Windows.Forms.Label
        Me.etq_STraitDecoupe = New System.Windows.Forms.Label
        Me.etq_SMembInf = New System.Windows.Forms.Label
        Me.etq_SMembSup = New System.Windows.Forms.Label
        Me.txt_SCutInf = New System.Windows.Forms.TextBox
        Me.txt_SCutSup = New System.Windows.Forms.TextBox
        Me.grp_SSolution = New System.Windows.Forms.GroupBox
        Me.etq_SMasse = New System.Windows.Forms.Label
        Me.etq_SUnitMasse = New System.Windows.Forms.Label
        Me.txt_SMasse = New System.Windows.Forms.TextBox
        Me.grp_SMontantsExtremites = New System.Windows.Forms.GroupBox
        Me.opt_SEndSymetric = New System.Windows.Forms.RadioButton
        Me.etq_SEndLeft = New System.Windows.Forms.Label
        Me.etq_SUnitEndLeft = New System.Windows.Forms.Label
        Me.txt_SEndLeft = New System.Windows.Forms.TextBox
        Me.opt_SRightEndImposed = New System.Windows.Forms.RadioButton
        Me.opt_SLeftEndImposed = New System.Windows.Forms.RadioButton
        Me.etq_SEndSymetric = New System.Windows.Forms.Label
        Me.etq_SUnitEndSymetric = New System.Windows.Forms.Label
        Me.txt_SEndSymetric = New System.Windows.Forms.TextBox
        Me.etq_SEndRight = New System.Windows.Forms.Label
        Me.etq_SUnitEndRight = New System.Windows.Forms.Label
        Me.txt_SEndRight = New System.Windows.Forms.TextBox
        Me.grp_SHauteur = New System.Windows.Forms.GroupBox
        Me.etq_SExtremaH = New System.Windows.Forms.Label
        Me.etq_SHauteur = New System.Windows.Forms.Label
        Me.etq_SHMembInf = New System.Windows.Forms.Label
        Me.etq_SUnitHauteur = New System.Windows.Forms.Label
        Me.etq_SUnitHMembInf = New System.Windows.Forms.Label
        Me.txt_SHauteur = New System.Windows.Forms.TextBox
        Me.txt_SHMembInf = New System.Windows.Forms.TextBox
        Me.etq_SHMembSup = New System.Windows.Forms.Label
        Me.etq_SUnitHMembSup = New System.Windows.Forms.Label
        Me.txt_SHMembSup = New System.Windows.Forms.TextBox
        Me.grp_SOuvertures = New System.Windows.Forms.GroupBox
        Me.etq_SDiametre = New System.Windows.Forms.Label
        Me.etq_SUnitDiametre = New System.Windows.Forms.Label
        Me.txt_SDiametre = New System.Windows.Forms.TextBox
        Me.etq_SNombreO = New System.Windows.Forms.Label
        Me.txt_SNombreO = New System.Windows.Forms.TextBox
        Me.Grp_SDimensions = New System.Windows.Forms.GroupBox
        Me.etq_SRayon = New System.Windows.Forms.Label
        Me.etq_SUnitRayon = New System.Windows.Forms.Label
        Me.txt_SRayon = New System.Windows.Forms.TextBox
        Me.etq_SPortee = New System.Windows.Forms.Label
        Me.etq_SUnitPortee = New System.Windows.Forms.Label
        Me.txt_SPortee = New System.Windows.Forms.TextBox
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.chk_AfficherDecoupe = New System.Windows.Forms.CheckBox
        Me.img_Expert = New System.Windows.Forms.PictureBox
        Me.etq_SExtremaWExt = New System.Windows.Forms.Label
        Me.grp_Dessin.SuspendLayout()
        CType(Me.img_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabAssistance.SuspendLayout()
        CType(Me.Grid_Solutions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_WParametres.SuspendLayout()
        Me.grp_WDimensions.SuspendLayout()
        Me.TabSolution.SuspendLayout()
        Me.grp_Espacement.SuspendLayout()
        Me.grp_SDecoupe.SuspendLayout()
        Me.grp_SSolution.SuspendLayout()
        Me.grp_SMontantsExtremites.SuspendLayout()
        Me.grp_SHauteur.SuspendLayout()
        Me.grp_SOuvertures.SuspendLayout()
        Me.Grp_SDimensions.SuspendLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Decoupe
        '
        Me.cmd_Decoupe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Decoupe.Location = New System.Drawing.Point(10, 642)
        Me.cmd_Decoupe.Name = "cmd_Decoupe"
        Me.cmd_Decoupe.Size = New System.Drawing.Size(156, 24)
        Me.cmd_Decoupe.TabIndex = 33
        Me.cmd_Decoupe.Text = "Afficher la découpe"
        Me.cmd_Decoupe.UseVisualStyleBackColor = True
        '
        'cmd_Precedent
        '
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(623, 642)
        Me.cmd_Precedent.Name = "cmd_Precedent"
        Me.cmd_Precedent.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Precedent.TabIndex = 32
        Me.cmd_Precedent.Text = "cmd_Precedent"
        Me.cmd_Precedent.UseVisualStyleBackColor = True
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(711, 642)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 31
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(799, 642)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 30
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'grp_Dessin
        '
        Me.grp_Dessin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Dessin.Controls.Add(Me.img_Main)
        Me.grp_Dessin.Location = New System.Drawing.Point(12, 410)
        Me.grp_Dessin.Name = "grp_Dessin"
        Me.grp_Dessin.Size = New System.Drawing.Size(869, 226)
        Me.grp_Dessin.TabIndex = 34
        Me.grp_Dessin.TabStop = False
        Me.grp_Dessin.Text = "grp_Dessin"
        '
        'img_Main
        '
        Me.img_Main.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Main.Location = New System.Drawing.Point(6, 19)
        Me.img_Main.Name = "img_Main"
        Me.img_Main.Size = New System.Drawing.Size(857, 199)
        Me.img_Main.TabIndex = 0
        Me.img_Main.TabStop = False
        '
        'TabControl
        '
        Me.TabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl.Controls.Add(Me.TabAssistance)
        Me.TabControl.Controls.Add(Me.TabSolution)
        Me.HelpProvider.SetHelpKeyword(Me.TabControl, "132")
        Me.HelpProvider.SetHelpNavigator(Me.TabControl, System.Windows.Forms.HelpNavigator.TopicId)
        Me.TabControl.Location = New System.Drawing.Point(12, 12)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.HelpProvider.SetShowHelp(Me.TabControl, True)
        Me.TabControl.Size = New System.Drawing.Size(869, 392)
        Me.TabControl.TabIndex = 35
        '
        'TabAssistance
        '
        Me.TabAssistance.Controls.Add(Me.etq_Extrema)
        Me.TabAssistance.Controls.Add(Me.etq_WNombreSolutions)
        Me.TabAssistance.Controls.Add(Me.Grid_Solutions)
        Me.TabAssistance.Controls.Add(Me.cmd_Chercher)
        Me.TabAssistance.Controls.Add(Me.grp_WParametres)
        Me.TabAssistance.Controls.Add(Me.grp_WDimensions)
        Me.TabAssistance.Location = New System.Drawing.Point(4, 22)
        Me.TabAssistance.Name = "TabAssistance"
        Me.TabAssistance.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAssistance.Size = New System.Drawing.Size(861, 366)
        Me.TabAssistance.TabIndex = 0
        Me.TabAssistance.Text = "TabAssistance"
        Me.TabAssistance.UseVisualStyleBackColor = True
        '
        'etq_Extrema
        '
        Me.etq_Extrema.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Extrema.BackColor = System.Drawing.Color.LemonChiffon
        Me.etq_Extrema.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_Extrema.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.etq_Extrema.Location = New System.Drawing.Point(6, 333)
        Me.etq_Extrema.Name = "etq_Extrema"
        Me.etq_Extrema.Size = New System.Drawing.Size(272, 25)
        Me.etq_Extrema.TabIndex = 71
        Me.etq_Extrema.Text = "etq_Extrema"
        Me.etq_Extrema.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_WNombreSolutions
        '
        Me.etq_WNombreSolutions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_WNombreSolutions.ForeColor = System.Drawing.Color.SlateBlue
        Me.etq_WNombreSolutions.Location = New System.Drawing.Point(284, 44)
        Me.etq_WNombreSolutions.Name = "etq_WNombreSolutions"
        Me.etq_WNombreSolutions.Size = New System.Drawing.Size(571, 20)
        Me.etq_WNombreSolutions.TabIndex = 9
        Me.etq_WNombreSolutions.Text = "etq_WNombreSolutions"
        Me.etq_WNombreSolutions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Grid_Solutions
        '
        Me.Grid_Solutions.AllowUserToAddRows = False
        Me.Grid_Solutions.AllowUserToDeleteRows = False
        Me.Grid_Solutions.AllowUserToResizeColumns = False
        Me.Grid_Solutions.AllowUserToResizeRows = False
        Me.Grid_Solutions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_Solutions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Indice, Me.Col_Diametre, Me.Col_wMontant, Me.Col_wSpacing, Me.Col_Alpha, Me.Col_nbOuv, Me.Col_HTotale, Me.Col_Masse})
        Me.Grid_Solutions.Location = New System.Drawing.Point(284, 67)
        Me.Grid_Solutions.MultiSelect = False
        Me.Grid_Solutions.Name = "Grid_Solutions"
        Me.Grid_Solutions.RowHeadersVisible = False
        Me.Grid_Solutions.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Grid_Solutions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid_Solutions.Size = New System.Drawing.Size(571, 291)
        Me.Grid_Solutions.TabIndex = 36
        '
        'Col_Indice
        '
        Me.Col_Indice.HeaderText = "Col_Indice"
        Me.Col_Indice.Name = "Col_Indice"
        Me.Col_Indice.ReadOnly = True
        Me.Col_Indice.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_Indice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_Diametre
        '
        Me.Col_Diametre.HeaderText = "Col_Diametre"
        Me.Col_Diametre.Name = "Col_Diametre"
        Me.Col_Diametre.ReadOnly = True
        Me.Col_Diametre.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_Diametre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_wMontant
        '
        Me.Col_wMontant.HeaderText = "Col_wMontant"
        Me.Col_wMontant.Name = "Col_wMontant"
        Me.Col_wMontant.ReadOnly = True
        Me.Col_wMontant.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_wMontant.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_wSpacing
        '
        Me.Col_wSpacing.HeaderText = "Col_wSpacing"
        Me.Col_wSpacing.Name = "Col_wSpacing"
        Me.Col_wSpacing.ReadOnly = True
        Me.Col_wSpacing.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_wSpacing.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_Alpha
        '
        Me.Col_Alpha.HeaderText = "Col_Alpha"
        Me.Col_Alpha.Name = "Col_Alpha"
        Me.Col_Alpha.ReadOnly = True
        Me.Col_Alpha.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_Alpha.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_nbOuv
        '
        Me.Col_nbOuv.HeaderText = "Col_nbOuv"
        Me.Col_nbOuv.Name = "Col_nbOuv"
        Me.Col_nbOuv.ReadOnly = True
        Me.Col_nbOuv.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_nbOuv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_HTotale
        '
        Me.Col_HTotale.HeaderText = "Col_HTotale"
        Me.Col_HTotale.Name = "Col_HTotale"
        Me.Col_HTotale.ReadOnly = True
        Me.Col_HTotale.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_HTotale.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_Masse
        '
        Me.Col_Masse.HeaderText = "Col_Masse"
        Me.Col_Masse.Name = "Col_Masse"
        Me.Col_Masse.ReadOnly = True
        Me.Col_Masse.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cmd_Chercher
        '
        Me.cmd_Chercher.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Chercher.Location = New System.Drawing.Point(284, 12)
        Me.cmd_Chercher.Name = "cmd_Chercher"
        Me.cmd_Chercher.Size = New System.Drawing.Size(571, 24)
        Me.cmd_Chercher.TabIndex = 30
        Me.cmd_Chercher.Text = "cmd_Chercher"
        Me.cmd_Chercher.UseVisualStyleBackColor = True
        '
        'grp_WParametres
        '
        Me.grp_WParametres.Controls.Add(Me.Label3)
        Me.grp_WParametres.Controls.Add(Me.etq_WUnitHauteur)
        Me.grp_WParametres.Controls.Add(Me.txt_WHauteur)
        Me.grp_WParametres.Controls.Add(Me.chk_WHauteur)
        Me.grp_WParametres.Controls.Add(Me.etq_WUnitMontant)
        Me.grp_WParametres.Controls.Add(Me.etq_WUnitEntraxe)
        Me.grp_WParametres.Controls.Add(Me.etq_WParametres)
        Me.grp_WParametres.Controls.Add(Me.txt_WAlpha)
        Me.grp_WParametres.Controls.Add(Me.etq_WMontant)
        Me.grp_WParametres.Controls.Add(Me.txt_WMontant)
        Me.grp_WParametres.Controls.Add(Me.etq_WAlpha)
        Me.grp_WParametres.Controls.Add(Me.etq_WEntraxe)
        Me.grp_WParametres.Controls.Add(Me.txt_WSpacing)
        Me.grp_WParametres.Controls.Add(Me.chk_WSpacingImpose)
        Me.grp_WParametres.Controls.Add(Me.etq_WUnitDiametre)
        Me.grp_WParametres.Controls.Add(Me.txt_WDiametre)
        Me.grp_WParametres.Controls.Add(Me.chk_WDiametre)
        Me.grp_WParametres.Location = New System.Drawing.Point(6, 90)
        Me.grp_WParametres.Name = "grp_WParametres"
        Me.grp_WParametres.Size = New System.Drawing.Size(272, 235)
        Me.grp_WParametres.TabIndex = 5
        Me.grp_WParametres.TabStop = False
        Me.grp_WParametres.Text = "grp_WParametres"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(139, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "a0 ="
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_WUnitHauteur
        '
        Me.etq_WUnitHauteur.AutoSize = True
        Me.etq_WUnitHauteur.Location = New System.Drawing.Point(235, 204)
        Me.etq_WUnitHauteur.Name = "etq_WUnitHauteur"
        Me.etq_WUnitHauteur.Size = New System.Drawing.Size(23, 13)
        Me.etq_WUnitHauteur.TabIndex = 51
        Me.etq_WUnitHauteur.Text = "mm"
        Me.etq_WUnitHauteur.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_WHauteur
        '
        Me.txt_WHauteur.Location = New System.Drawing.Point(174, 201)
        Me.txt_WHauteur.Name = "txt_WHauteur"
        Me.txt_WHauteur.Size = New System.Drawing.Size(55, 20)
        Me.txt_WHauteur.TabIndex = 50
        '
        'chk_WHauteur
        '
        Me.chk_WHauteur.AutoSize = True
        Me.chk_WHauteur.Location = New System.Drawing.Point(10, 203)
        Me.chk_WHauteur.Name = "chk_WHauteur"
        Me.chk_WHauteur.Size = New System.Drawing.Size(99, 17)
        Me.chk_WHauteur.TabIndex = 47
        Me.chk_WHauteur.Text = "chk_WHauteur"
        Me.chk_WHauteur.UseVisualStyleBackColor = True
        '
        'etq_WUnitMontant
        '
        Me.etq_WUnitMontant.AutoSize = True
        Me.etq_WUnitMontant.Location = New System.Drawing.Point(235, 137)
        Me.etq_WUnitMontant.Name = "etq_WUnitMontant"
        Me.etq_WUnitMontant.Size = New System.Drawing.Size(23, 13)
        Me.etq_WUnitMontant.TabIndex = 46
        Me.etq_WUnitMontant.Text = "mm"
        Me.etq_WUnitMontant.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_WUnitEntraxe
        '
        Me.etq_WUnitEntraxe.AutoSize = True
        Me.etq_WUnitEntraxe.Location = New System.Drawing.Point(235, 111)
        Me.etq_WUnitEntraxe.Name = "etq_WUnitEntraxe"
        Me.etq_WUnitEntraxe.Size = New System.Drawing.Size(23, 13)
        Me.etq_WUnitEntraxe.TabIndex = 45
        Me.etq_WUnitEntraxe.Text = "mm"
        Me.etq_WUnitEntraxe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_WParametres
        '
        Me.etq_WParametres.Location = New System.Drawing.Point(10, 16)
        Me.etq_WParametres.Name = "etq_WParametres"
        Me.etq_WParametres.Size = New System.Drawing.Size(248, 22)
        Me.etq_WParametres.TabIndex = 44
        Me.etq_WParametres.Text = "etq_WParametres"
        Me.etq_WParametres.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_WAlpha
        '
        Me.txt_WAlpha.Location = New System.Drawing.Point(174, 160)
        Me.txt_WAlpha.Name = "txt_WAlpha"
        Me.txt_WAlpha.Size = New System.Drawing.Size(55, 20)
        Me.txt_WAlpha.TabIndex = 42
        '
        'etq_WMontant
        '
        Me.etq_WMontant.Location = New System.Drawing.Point(18, 136)
        Me.etq_WMontant.Name = "etq_WMontant"
        Me.etq_WMontant.Size = New System.Drawing.Size(149, 15)
        Me.etq_WMontant.TabIndex = 40
        Me.etq_WMontant.Text = "etq_WMontant"
        Me.etq_WMontant.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_WMontant
        '
        Me.txt_WMontant.Location = New System.Drawing.Point(174, 134)
        Me.txt_WMontant.Name = "txt_WMontant"
        Me.txt_WMontant.Size = New System.Drawing.Size(55, 20)
        Me.txt_WMontant.TabIndex = 41
        '
        'etq_WAlpha
        '
        Me.etq_WAlpha.Location = New System.Drawing.Point(22, 160)
        Me.etq_WAlpha.Name = "etq_WAlpha"
        Me.etq_WAlpha.Size = New System.Drawing.Size(145, 19)
        Me.etq_WAlpha.TabIndex = 39
        Me.etq_WAlpha.Text = "etq_WAlpha"
        Me.etq_WAlpha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_WEntraxe
        '
        Me.etq_WEntraxe.Location = New System.Drawing.Point(16, 110)
        Me.etq_WEntraxe.Name = "etq_WEntraxe"
        Me.etq_WEntraxe.Size = New System.Drawing.Size(152, 15)
        Me.etq_WEntraxe.TabIndex = 37
        Me.etq_WEntraxe.Text = "etq_WEntraxe"
        Me.etq_WEntraxe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_WSpacing
        '
        Me.txt_WSpacing.Location = New System.Drawing.Point(174, 108)
        Me.txt_WSpacing.Name = "txt_WSpacing"
        Me.txt_WSpacing.Size = New System.Drawing.Size(55, 20)
        Me.txt_WSpacing.TabIndex = 38
        '
        'chk_WSpacingImpose
        '
        Me.chk_WSpacingImpose.AutoSize = True
        Me.chk_WSpacingImpose.Location = New System.Drawing.Point(10, 88)
        Me.chk_WSpacingImpose.Name = "chk_WSpacingImpose"
        Me.chk_WSpacingImpose.Size = New System.Drawing.Size(134, 17)
        Me.chk_WSpacingImpose.TabIndex = 36
        Me.chk_WSpacingImpose.Text = "chk_WSpacingImpose"
        Me.chk_WSpacingImpose.UseVisualStyleBackColor = True
        '
        'etq_WUnitDiametre
        '
        Me.etq_WUnitDiametre.AutoSize = True
        Me.etq_WUnitDiametre.Location = New System.Drawing.Point(235, 56)
        Me.etq_WUnitDiametre.Name = "etq_WUnitDiametre"
        Me.etq_WUnitDiametre.Size = New System.Drawing.Size(23, 13)
        Me.etq_WUnitDiametre.TabIndex = 12
        Me.etq_WUnitDiametre.Text = "mm"
        Me.etq_WUnitDiametre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_WDiametre
        '
        Me.txt_WDiametre.Location = New System.Drawing.Point(174, 53)
        Me.txt_WDiametre.Name = "txt_WDiametre"
        Me.txt_WDiametre.Size = New System.Drawing.Size(55, 20)
        Me.txt_WDiametre.TabIndex = 11
        '
        'chk_WDiametre
        '
        Me.chk_WDiametre.AutoSize = True
        Me.chk_WDiametre.Location = New System.Drawing.Point(10, 55)
        Me.chk_WDiametre.Name = "chk_WDiametre"
        Me.chk_WDiametre.Size = New System.Drawing.Size(103, 17)
        Me.chk_WDiametre.TabIndex = 5
        Me.chk_WDiametre.Text = "chk_WDiametre"
        Me.chk_WDiametre.UseVisualStyleBackColor = True
        '
        'grp_WDimensions
        '
        Me.grp_WDimensions.Controls.Add(Me.etq_WRayon)
        Me.grp_WDimensions.Controls.Add(Me.etq_WUnitRayon)
        Me.grp_WDimensions.Controls.Add(Me.txt_WRayon)
        Me.grp_WDimensions.Controls.Add(Me.etq_WPortee)
        Me.grp_WDimensions.Controls.Add(Me.etq_WUnitPortee)
        Me.grp_WDimensions.Controls.Add(Me.txt_WPortee)
        Me.grp_WDimensions.Location = New System.Drawing.Point(6, 6)
        Me.grp_WDimensions.Name = "grp_WDimensions"
        Me.grp_WDimensions.Size = New System.Drawing.Size(272, 78)
        Me.grp_WDimensions.TabIndex = 1
        Me.grp_WDimensions.TabStop = False
        Me.grp_WDimensions.Text = "grp_WDimensions"
        '
        'etq_WRayon
        '
        Me.etq_WRayon.Location = New System.Drawing.Point(6, 44)
        Me.etq_WRayon.Name = "etq_WRayon"
        Me.etq_WRayon.Size = New System.Drawing.Size(162, 20)
        Me.etq_WRayon.TabIndex = 8
        Me.etq_WRayon.Text = "etq_WRayon"
        Me.etq_WRayon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_WUnitRayon
        '
        Me.etq_WUnitRayon.AutoSize = True
        Me.etq_WUnitRayon.Location = New System.Drawing.Point(235, 48)
        Me.etq_WUnitRayon.Name = "etq_WUnitRayon"
        Me.etq_WUnitRayon.Size = New System.Drawing.Size(23, 13)
        Me.etq_WUnitRayon.TabIndex = 7
        Me.etq_WUnitRayon.Text = "mm"
        Me.etq_WUnitRayon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_WRayon
        '
        Me.txt_WRayon.Location = New System.Drawing.Point(174, 45)
        Me.txt_WRayon.Name = "txt_WRayon"
        Me.txt_WRayon.Size = New System.Drawing.Size(55, 20)
        Me.txt_WRayon.TabIndex = 6
        '
        'etq_WPortee
        '
        Me.etq_WPortee.Location = New System.Drawing.Point(6, 19)
        Me.etq_WPortee.Name = "etq_WPortee"
        Me.etq_WPortee.Size = New System.Drawing.Size(162, 20)
        Me.etq_WPortee.TabIndex = 5
        Me.etq_WPortee.Text = "etq_WPortee"
        Me.etq_WPortee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_WUnitPortee
        '
        Me.etq_WUnitPortee.AutoSize = True
        Me.etq_WUnitPortee.Location = New System.Drawing.Point(235, 22)
        Me.etq_WUnitPortee.Name = "etq_WUnitPortee"
        Me.etq_WUnitPortee.Size = New System.Drawing.Size(23, 13)
        Me.etq_WUnitPortee.TabIndex = 4
        Me.etq_WUnitPortee.Text = "mm"
        Me.etq_WUnitPortee.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_WPortee
        '
        Me.txt_WPortee.Location = New System.Drawing.Point(174, 19)
        Me.txt_WPortee.Name = "txt_WPortee"
        Me.txt_WPortee.Size = New System.Drawing.Size(55, 20)
        Me.txt_WPortee.TabIndex = 3
        '
        'TabSolution
        '
        Me.TabSolution.Controls.Add(Me.grp_Espacement)
        Me.TabSolution.Controls.Add(Me.grp_SDecoupe)
        Me.TabSolution.Controls.Add(Me.grp_SSolution)
        Me.TabSolution.Controls.Add(Me.grp_SMontantsExtremites)
        Me.TabSolution.Controls.Add(Me.grp_SHauteur)
        Me.TabSolution.Controls.Add(Me.grp_SOuvertures)
        Me.TabSolution.Controls.Add(Me.Grp_SDimensions)
        Me.TabSolution.Location = New System.Drawing.Point(4, 22)
        Me.TabSolution.Name = "TabSolution"
        Me.TabSolution.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSolution.Size = New System.Drawing.Size(861, 366)
        Me.TabSolution.TabIndex = 1
        Me.TabSolution.Text = "TabSolution"
        Me.TabSolution.UseVisualStyleBackColor = True
        '
        'grp_Espacement
        '
        Me.grp_Espacement.Controls.Add(Me.etq_SAlpha)
        Me.grp_Espacement.Controls.Add(Me.txt_SSpacing)
        Me.grp_Espacement.Controls.Add(Me.txt_SAlpha)
        Me.grp_Espacement.Controls.Add(Me.etq_SUnitEntraxe)
        Me.grp_Espacement.Controls.Add(Me.etq_SMontant)
        Me.grp_Espacement.Controls.Add(Me.etq_SEntraxe)
        Me.grp_Espacement.Controls.Add(Me.etq_SUnitMontant)
        Me.grp_Espacement.Controls.Add(Me.txt_SMontant)
        Me.grp_Espacement.Location = New System.Drawing.Point(284, 234)
        Me.grp_Espacement.Name = "grp_Espacement"
        Me.grp_Espacement.Size = New System.Drawing.Size(275, 105)
        Me.grp_Espacement.TabIndex = 36
        Me.grp_Espacement.TabStop = False
        Me.grp_Espacement.Text = "grp_Espacement"
        '
        'etq_SAlpha
        '
        Me.etq_SAlpha.Location = New System.Drawing.Point(9, 70)
        Me.etq_SAlpha.Name = "etq_SAlpha"
        Me.etq_SAlpha.Size = New System.Drawing.Size(162, 20)
        Me.etq_SAlpha.TabIndex = 13
        Me.etq_SAlpha.Text = "etq_SAlpha"
        Me.etq_SAlpha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_SSpacing
        '
        Me.txt_SSpacing.Location = New System.Drawing.Point(177, 19)
        Me.txt_SSpacing.Name = "txt_SSpacing"
        Me.txt_SSpacing.Size = New System.Drawing.Size(55, 20)
        Me.txt_SSpacing.TabIndex = 6
        '
        'txt_SAlpha
        '
        Me.txt_SAlpha.Location = New System.Drawing.Point(177, 71)
        Me.txt_SAlpha.Name = "txt_SAlpha"
        Me.txt_SAlpha.Size = New System.Drawing.Size(55, 20)
        Me.txt_SAlpha.TabIndex = 12
        '
        'etq_SUnitEntraxe
        '
        Me.etq_SUnitEntraxe.AutoSize = True
        Me.etq_SUnitEntraxe.Location = New System.Drawing.Point(238, 22)
        Me.etq_SUnitEntraxe.Name = "etq_SUnitEntraxe"
        Me.etq_SUnitEntraxe.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitEntraxe.TabIndex = 7
        Me.etq_SUnitEntraxe.Text = "mm"
        Me.etq_SUnitEntraxe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_SMontant
        '
        Me.etq_SMontant.Location = New System.Drawing.Point(9, 44)
        Me.etq_SMontant.Name = "etq_SMontant"
        Me.etq_SMontant.Size = New System.Drawing.Size(162, 20)
        Me.etq_SMontant.TabIndex = 11
        Me.etq_SMontant.Text = "etq_SMontant"
        Me.etq_SMontant.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SEntraxe
        '
        Me.etq_SEntraxe.Location = New System.Drawing.Point(9, 18)
        Me.etq_SEntraxe.Name = "etq_SEntraxe"
        Me.etq_SEntraxe.Size = New System.Drawing.Size(162, 20)
        Me.etq_SEntraxe.TabIndex = 8
        Me.etq_SEntraxe.Text = "etq_SEntraxe"
        Me.etq_SEntraxe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitMontant
        '
        Me.etq_SUnitMontant.AutoSize = True
        Me.etq_SUnitMontant.Location = New System.Drawing.Point(238, 48)
        Me.etq_SUnitMontant.Name = "etq_SUnitMontant"
        Me.etq_SUnitMontant.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitMontant.TabIndex = 10
        Me.etq_SUnitMontant.Text = "mm"
        Me.etq_SUnitMontant.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SMontant
        '
        Me.txt_SMontant.Location = New System.Drawing.Point(177, 45)
        Me.txt_SMontant.Name = "txt_SMontant"
        Me.txt_SMontant.Size = New System.Drawing.Size(55, 20)
        Me.txt_SMontant.TabIndex = 9
        '
        'grp_SDecoupe
        '
        Me.grp_SDecoupe.Controls.Add(Me.txt_SdWInf)
        Me.grp_SDecoupe.Controls.Add(Me.txt_SdWSup)
        Me.grp_SDecoupe.Controls.Add(Me.etq_SInterpenetration)
        Me.grp_SDecoupe.Controls.Add(Me.txt_SHTeInf)
        Me.grp_SDecoupe.Controls.Add(Me.txt_SHTeSup)
        Me.grp_SDecoupe.Controls.Add(Me.txt_SLIniInf)
        Me.grp_SDecoupe.Controls.Add(Me.txt_SLIniSup)
        Me.grp_SDecoupe.Controls.Add(Me.etq_SHauteurTe)
        Me.grp_SDecoupe.Controls.Add(Me.etq_SLongueurInitiale)
        Me.grp_SDecoupe.Controls.Add(Me.etq_STraitDecoupe)
        Me.grp_SDecoupe.Controls.Add(Me.etq_SMembInf)
        Me.grp_SDecoupe.Controls.Add(Me.etq_SMembSup)
        Me.grp_SDecoupe.Controls.Add(Me.txt_SCutInf)
        Me.grp_SDecoupe.Controls.Add(Me.txt_SCutSup)
        Me.grp_SDecoupe.Location = New System.Drawing.Point(565, 6)
        Me.grp_SDecoupe.Name = "grp_SDecoupe"
        Me.grp_SDecoupe.Size = New System.Drawing.Size(290, 158)
        Me.grp_SDecoupe.TabIndex = 35
        Me.grp_SDecoupe.TabStop = False
        Me.grp_SDecoupe.Text = "grp_SDecoupe"
        '
        'txt_SdWInf
        '
        Me.txt_SdWInf.Location = New System.Drawing.Point(224, 125)
        Me.txt_SdWInf.Name = "txt_SdWInf"
        Me.txt_SdWInf.Size = New System.Drawing.Size(55, 20)
        Me.txt_SdWInf.TabIndex = 30
        '
        'txt_SdWSup
        '
        Me.txt_SdWSup.Location = New System.Drawing.Point(169, 125)
        Me.txt_SdWSup.Name = "txt_SdWSup"
        Me.txt_SdWSup.Size = New System.Drawing.Size(55, 20)
        Me.txt_SdWSup.TabIndex = 29
        '
        'etq_SInterpenetration
        '
        Me.etq_SInterpenetration.Location = New System.Drawing.Point(12, 124)
        Me.etq_SInterpenetration.Name = "etq_SInterpenetration"
        Me.etq_SInterpenetration.Size = New System.Drawing.Size(151, 20)
        Me.etq_SInterpenetration.TabIndex = 28
        Me.etq_SInterpenetration.Text = "etq_SInterpenetration"
        Me.etq_SInterpenetration.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_SHTeInf
        '
        Me.txt_SHTeInf.Location = New System.Drawing.Point(224, 99)
        Me.txt_SHTeInf.Name = "txt_SHTeInf"
        Me.txt_SHTeInf.Size = New System.Drawing.Size(55, 20)
        Me.txt_SHTeInf.TabIndex = 27
        '
        'txt_SHTeSup
        '
        Me.txt_SHTeSup.Location = New System.Drawing.Point(169, 99)
        Me.txt_SHTeSup.Name = "txt_SHTeSup"
        Me.txt_SHTeSup.Size = New System.Drawing.Size(55, 20)
        Me.txt_SHTeSup.TabIndex = 26
        '
        'txt_SLIniInf
        '
        Me.txt_SLIniInf.Location = New System.Drawing.Point(224, 73)
        Me.txt_SLIniInf.Name = "txt_SLIniInf"
        Me.txt_SLIniInf.Size = New System.Drawing.Size(55, 20)
        Me.txt_SLIniInf.TabIndex = 25
        '
        'txt_SLIniSup
        '
        Me.txt_SLIniSup.Location = New System.Drawing.Point(169, 73)
        Me.txt_SLIniSup.Name = "txt_SLIniSup"
        Me.txt_SLIniSup.Size = New System.Drawing.Size(55, 20)
        Me.txt_SLIniSup.TabIndex = 24
        '
        'etq_SHauteurTe
        '
        Me.etq_SHauteurTe.Location = New System.Drawing.Point(12, 98)
        Me.etq_SHauteurTe.Name = "etq_SHauteurTe"
        Me.etq_SHauteurTe.Size = New System.Drawing.Size(151, 20)
        Me.etq_SHauteurTe.TabIndex = 23
        Me.etq_SHauteurTe.Text = "etq_SHauteurTe"
        Me.etq_SHauteurTe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SLongueurInitiale
        '
        Me.etq_SLongueurInitiale.Location = New System.Drawing.Point(12, 72)
        Me.etq_SLongueurInitiale.Name = "etq_SLongueurInitiale"
        Me.etq_SLongueurInitiale.Size = New System.Drawing.Size(151, 20)
        Me.etq_SLongueurInitiale.TabIndex = 22
        Me.etq_SLongueurInitiale.Text = "etq_SLongueurInitiale"
        Me.etq_SLongueurInitiale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_STraitDecoupe
        '
        Me.etq_STraitDecoupe.Location = New System.Drawing.Point(12, 46)
        Me.etq_STraitDecoupe.Name = "etq_STraitDecoupe"
        Me.etq_STraitDecoupe.Size = New System.Drawing.Size(151, 20)
        Me.etq_STraitDecoupe.TabIndex = 21
        Me.etq_STraitDecoupe.Text = "etq_STraitDecoupe"
        Me.etq_STraitDecoupe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SMembInf
        '
        Me.etq_SMembInf.Location = New System.Drawing.Point(224, 16)
        Me.etq_SMembInf.Name = "etq_SMembInf"
        Me.etq_SMembInf.Size = New System.Drawing.Size(55, 29)
        Me.etq_SMembInf.TabIndex = 13
        Me.etq_SMembInf.Text = "Membrure supérieure"
        Me.etq_SMembInf.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_SMembSup
        '
        Me.etq_SMembSup.Location = New System.Drawing.Point(169, 16)
        Me.etq_SMembSup.Name = "etq_SMembSup"
        Me.etq_SMembSup.Size = New System.Drawing.Size(55, 29)
        Me.etq_SMembSup.TabIndex = 12
        Me.etq_SMembSup.Text = "Membrure supérieure"
        Me.etq_SMembSup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_SCutInf
        '
        Me.txt_SCutInf.Location = New System.Drawing.Point(224, 46)
        Me.txt_SCutInf.Name = "txt_SCutInf"
        Me.txt_SCutInf.Size = New System.Drawing.Size(55, 20)
        Me.txt_SCutInf.TabIndex = 11
        '
        'txt_SCutSup
        '
        Me.txt_SCutSup.Location = New System.Drawing.Point(169, 46)
        Me.txt_SCutSup.Name = "txt_SCutSup"
        Me.txt_SCutSup.Size = New System.Drawing.Size(55, 20)
        Me.txt_SCutSup.TabIndex = 10
        '
        'grp_SSolution
        '
        Me.grp_SSolution.Controls.Add(Me.etq_SMasse)
        Me.grp_SSolution.Controls.Add(Me.etq_SUnitMasse)
        Me.grp_SSolution.Controls.Add(Me.txt_SMasse)
        Me.grp_SSolution.Location = New System.Drawing.Point(565, 173)
        Me.grp_SSolution.Name = "grp_SSolution"
        Me.grp_SSolution.Size = New System.Drawing.Size(290, 65)
        Me.grp_SSolution.TabIndex = 34
        Me.grp_SSolution.TabStop = False
        Me.grp_SSolution.Text = "grp_SSolution"
        '
        'etq_SMasse
        '
        Me.etq_SMasse.Location = New System.Drawing.Point(6, 25)
        Me.etq_SMasse.Name = "etq_SMasse"
        Me.etq_SMasse.Size = New System.Drawing.Size(162, 20)
        Me.etq_SMasse.TabIndex = 14
        Me.etq_SMasse.Text = "etq_SMasse"
        Me.etq_SMasse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitMasse
        '
        Me.etq_SUnitMasse.AutoSize = True
        Me.etq_SUnitMasse.Location = New System.Drawing.Point(235, 28)
        Me.etq_SUnitMasse.Name = "etq_SUnitMasse"
        Me.etq_SUnitMasse.Size = New System.Drawing.Size(19, 13)
        Me.etq_SUnitMasse.TabIndex = 13
        Me.etq_SUnitMasse.Text = "kg"
        Me.etq_SUnitMasse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SMasse
        '
        Me.txt_SMasse.Location = New System.Drawing.Point(174, 25)
        Me.txt_SMasse.Name = "txt_SMasse"
        Me.txt_SMasse.Size = New System.Drawing.Size(55, 20)
        Me.txt_SMasse.TabIndex = 12
        '
        'grp_SMontantsExtremites
        '
        Me.grp_SMontantsExtremites.Controls.Add(Me.etq_SExtremaWExt)
        Me.grp_SMontantsExtremites.Controls.Add(Me.opt_SEndSymetric)
        Me.grp_SMontantsExtremites.Controls.Add(Me.etq_SEndLeft)
        Me.grp_SMontantsExtremites.Controls.Add(Me.etq_SUnitEndLeft)
        Me.grp_SMontantsExtremites.Controls.Add(Me.txt_SEndLeft)
        Me.grp_SMontantsExtremites.Controls.Add(Me.opt_SRightEndImposed)
        Me.grp_SMontantsExtremites.Controls.Add(Me.opt_SLeftEndImposed)
        Me.grp_SMontantsExtremites.Controls.Add(Me.etq_SEndSymetric)
        Me.grp_SMontantsExtremites.Controls.Add(Me.etq_SUnitEndSymetric)
        Me.grp_SMontantsExtremites.Controls.Add(Me.txt_SEndSymetric)
        Me.grp_SMontantsExtremites.Controls.Add(Me.etq_SEndRight)
        Me.grp_SMontantsExtremites.Controls.Add(Me.etq_SUnitEndRight)
        Me.grp_SMontantsExtremites.Controls.Add(Me.txt_SEndRight)
        Me.grp_SMontantsExtremites.Location = New System.Drawing.Point(287, 6)
        Me.grp_SMontantsExtremites.Name = "grp_SMontantsExtremites"
        Me.grp_SMontantsExtremites.Size = New System.Drawing.Size(272, 222)
        Me.grp_SMontantsExtremites.TabIndex = 33
        Me.grp_SMontantsExtremites.TabStop = False
        Me.grp_SMontantsExtremites.Text = "grp_SMontantsExtremites"
        '
        'opt_SEndSymetric
        '
        Me.opt_SEndSymetric.AutoSize = True
        Me.opt_SEndSymetric.Location = New System.Drawing.Point(15, 22)
        Me.opt_SEndSymetric.Name = "opt_SEndSymetric"
        Me.opt_SEndSymetric.Size = New System.Drawing.Size(112, 17)
        Me.opt_SEndSymetric.TabIndex = 20
        Me.opt_SEndSymetric.TabStop = True
        Me.opt_SEndSymetric.Text = "opt_SEndSymetric"
        Me.opt_SEndSymetric.UseVisualStyleBackColor = True
        '
        'etq_SEndLeft
        '
        Me.etq_SEndLeft.Location = New System.Drawing.Point(6, 97)
        Me.etq_SEndLeft.Name = "etq_SEndLeft"
        Me.etq_SEndLeft.Size = New System.Drawing.Size(162, 20)
        Me.etq_SEndLeft.TabIndex = 19
        Me.etq_SEndLeft.Text = "etq_SEndLeft"
        Me.etq_SEndLeft.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitEndLeft
        '
        Me.etq_SUnitEndLeft.AutoSize = True
        Me.etq_SUnitEndLeft.Location = New System.Drawing.Point(235, 100)
        Me.etq_SUnitEndLeft.Name = "etq_SUnitEndLeft"
        Me.etq_SUnitEndLeft.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitEndLeft.TabIndex = 18
        Me.etq_SUnitEndLeft.Text = "mm"
        Me.etq_SUnitEndLeft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SEndLeft
        '
        Me.txt_SEndLeft.Location = New System.Drawing.Point(174, 97)
        Me.txt_SEndLeft.Name = "txt_SEndLeft"
        Me.txt_SEndLeft.Size = New System.Drawing.Size(55, 20)
        Me.txt_SEndLeft.TabIndex = 17
        '
        'opt_SRightEndImposed
        '
        Me.opt_SRightEndImposed.AutoSize = True
        Me.opt_SRightEndImposed.Location = New System.Drawing.Point(15, 130)
        Me.opt_SRightEndImposed.Name = "opt_SRightEndImposed"
        Me.opt_SRightEndImposed.Size = New System.Drawing.Size(137, 17)
        Me.opt_SRightEndImposed.TabIndex = 16
        Me.opt_SRightEndImposed.TabStop = True
        Me.opt_SRightEndImposed.Text = "opt_SRightEndImposed"
        Me.opt_SRightEndImposed.UseVisualStyleBackColor = True
        '
        'opt_SLeftEndImposed
        '
        Me.opt_SLeftEndImposed.AutoSize = True
        Me.opt_SLeftEndImposed.Location = New System.Drawing.Point(15, 75)
        Me.opt_SLeftEndImposed.Name = "opt_SLeftEndImposed"
        Me.opt_SLeftEndImposed.Size = New System.Drawing.Size(130, 17)
        Me.opt_SLeftEndImposed.TabIndex = 15
        Me.opt_SLeftEndImposed.TabStop = True
        Me.opt_SLeftEndImposed.Text = "opt_SLeftEndImposed"
        Me.opt_SLeftEndImposed.UseVisualStyleBackColor = True
        '
        'etq_SEndSymetric
        '
        Me.etq_SEndSymetric.Location = New System.Drawing.Point(6, 45)
        Me.etq_SEndSymetric.Name = "etq_SEndSymetric"
        Me.etq_SEndSymetric.Size = New System.Drawing.Size(162, 20)
        Me.etq_SEndSymetric.TabIndex = 11
        Me.etq_SEndSymetric.Text = "etq_SEndSymetric"
        Me.etq_SEndSymetric.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitEndSymetric
        '
        Me.etq_SUnitEndSymetric.AutoSize = True
        Me.etq_SUnitEndSymetric.Location = New System.Drawing.Point(235, 48)
        Me.etq_SUnitEndSymetric.Name = "etq_SUnitEndSymetric"
        Me.etq_SUnitEndSymetric.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitEndSymetric.TabIndex = 10
        Me.etq_SUnitEndSymetric.Text = "mm"
        Me.etq_SUnitEndSymetric.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SEndSymetric
        '
        Me.txt_SEndSymetric.Location = New System.Drawing.Point(174, 45)
        Me.txt_SEndSymetric.Name = "txt_SEndSymetric"
        Me.txt_SEndSymetric.Size = New System.Drawing.Size(55, 20)
        Me.txt_SEndSymetric.TabIndex = 9
        '
        'etq_SEndRight
        '
        Me.etq_SEndRight.Location = New System.Drawing.Point(6, 155)
        Me.etq_SEndRight.Name = "etq_SEndRight"
        Me.etq_SEndRight.Size = New System.Drawing.Size(162, 20)
        Me.etq_SEndRight.TabIndex = 8
        Me.etq_SEndRight.Text = "etq_SEndRight"
        Me.etq_SEndRight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitEndRight
        '
        Me.etq_SUnitEndRight.AutoSize = True
        Me.etq_SUnitEndRight.Location = New System.Drawing.Point(235, 158)
        Me.etq_SUnitEndRight.Name = "etq_SUnitEndRight"
        Me.etq_SUnitEndRight.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitEndRight.TabIndex = 7
        Me.etq_SUnitEndRight.Text = "mm"
        Me.etq_SUnitEndRight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SEndRight
        '
        Me.txt_SEndRight.Location = New System.Drawing.Point(174, 155)
        Me.txt_SEndRight.Name = "txt_SEndRight"
        Me.txt_SEndRight.Size = New System.Drawing.Size(55, 20)
        Me.txt_SEndRight.TabIndex = 6
        '
        'grp_SHauteur
        '
        Me.grp_SHauteur.Controls.Add(Me.etq_SExtremaH)
        Me.grp_SHauteur.Controls.Add(Me.etq_SHauteur)
        Me.grp_SHauteur.Controls.Add(Me.etq_SHMembInf)
        Me.grp_SHauteur.Controls.Add(Me.etq_SUnitHauteur)
        Me.grp_SHauteur.Controls.Add(Me.etq_SUnitHMembInf)
        Me.grp_SHauteur.Controls.Add(Me.txt_SHauteur)
        Me.grp_SHauteur.Controls.Add(Me.txt_SHMembInf)
        Me.grp_SHauteur.Controls.Add(Me.etq_SHMembSup)
        Me.grp_SHauteur.Controls.Add(Me.etq_SUnitHMembSup)
        Me.grp_SHauteur.Controls.Add(Me.txt_SHMembSup)
        Me.grp_SHauteur.Location = New System.Drawing.Point(6, 91)
        Me.grp_SHauteur.Name = "grp_SHauteur"
        Me.grp_SHauteur.Size = New System.Drawing.Size(272, 137)
        Me.grp_SHauteur.TabIndex = 4
        Me.grp_SHauteur.TabStop = False
        Me.grp_SHauteur.Text = "grp_SHauteur"
        '
        'etq_SExtremaH
        '
        Me.etq_SExtremaH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_SExtremaH.BackColor = System.Drawing.Color.LemonChiffon
        Me.etq_SExtremaH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_SExtremaH.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.etq_SExtremaH.Location = New System.Drawing.Point(6, 103)
        Me.etq_SExtremaH.Name = "etq_SExtremaH"
        Me.etq_SExtremaH.Size = New System.Drawing.Size(260, 25)
        Me.etq_SExtremaH.TabIndex = 72
        Me.etq_SExtremaH.Text = "etq_SExtremaH"
        Me.etq_SExtremaH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_SHauteur
        '
        Me.etq_SHauteur.Location = New System.Drawing.Point(5, 18)
        Me.etq_SHauteur.Name = "etq_SHauteur"
        Me.etq_SHauteur.Size = New System.Drawing.Size(162, 20)
        Me.etq_SHauteur.TabIndex = 8
        Me.etq_SHauteur.Text = "etq_SHauteur"
        Me.etq_SHauteur.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SHMembInf
        '
        Me.etq_SHMembInf.Location = New System.Drawing.Point(5, 78)
        Me.etq_SHMembInf.Name = "etq_SHMembInf"
        Me.etq_SHMembInf.Size = New System.Drawing.Size(162, 20)
        Me.etq_SHMembInf.TabIndex = 8
        Me.etq_SHMembInf.Text = "etq_SHMembInf"
        Me.etq_SHMembInf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitHauteur
        '
        Me.etq_SUnitHauteur.AutoSize = True
        Me.etq_SUnitHauteur.Location = New System.Drawing.Point(234, 22)
        Me.etq_SUnitHauteur.Name = "etq_SUnitHauteur"
        Me.etq_SUnitHauteur.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitHauteur.TabIndex = 7
        Me.etq_SUnitHauteur.Text = "mm"
        Me.etq_SUnitHauteur.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'etq_SUnitHMembInf
        '
        Me.etq_SUnitHMembInf.AutoSize = True
        Me.etq_SUnitHMembInf.Location = New System.Drawing.Point(234, 82)
        Me.etq_SUnitHMembInf.Name = "etq_SUnitHMembInf"
        Me.etq_SUnitHMembInf.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitHMembInf.TabIndex = 7
        Me.etq_SUnitHMembInf.Text = "mm"
        Me.etq_SUnitHMembInf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SHauteur
        '
        Me.txt_SHauteur.Location = New System.Drawing.Point(173, 19)
        Me.txt_SHauteur.Name = "txt_SHauteur"
        Me.txt_SHauteur.Size = New System.Drawing.Size(55, 20)
        Me.txt_SHauteur.TabIndex = 6
        '
        'txt_SHMembInf
        '
        Me.txt_SHMembInf.Location = New System.Drawing.Point(173, 79)
        Me.txt_SHMembInf.Name = "txt_SHMembInf"
        Me.txt_SHMembInf.Size = New System.Drawing.Size(55, 20)
        Me.txt_SHMembInf.TabIndex = 6
        '
        'etq_SHMembSup
        '
        Me.etq_SHMembSup.Location = New System.Drawing.Point(6, 53)
        Me.etq_SHMembSup.Name = "etq_SHMembSup"
        Me.etq_SHMembSup.Size = New System.Drawing.Size(161, 20)
        Me.etq_SHMembSup.TabIndex = 5
        Me.etq_SHMembSup.Text = "etq_SHMembSup"
        Me.etq_SHMembSup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitHMembSup
        '
        Me.etq_SUnitHMembSup.AutoSize = True
        Me.etq_SUnitHMembSup.Location = New System.Drawing.Point(234, 56)
        Me.etq_SUnitHMembSup.Name = "etq_SUnitHMembSup"
        Me.etq_SUnitHMembSup.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitHMembSup.TabIndex = 4
        Me.etq_SUnitHMembSup.Text = "mm"
        Me.etq_SUnitHMembSup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SHMembSup
        '
        Me.txt_SHMembSup.Location = New System.Drawing.Point(173, 53)
        Me.txt_SHMembSup.Name = "txt_SHMembSup"
        Me.txt_SHMembSup.Size = New System.Drawing.Size(55, 20)
        Me.txt_SHMembSup.TabIndex = 3
        '
        'grp_SOuvertures
        '
        Me.grp_SOuvertures.Controls.Add(Me.etq_SDiametre)
        Me.grp_SOuvertures.Controls.Add(Me.etq_SUnitDiametre)
        Me.grp_SOuvertures.Controls.Add(Me.txt_SDiametre)
        Me.grp_SOuvertures.Controls.Add(Me.etq_SNombreO)
        Me.grp_SOuvertures.Controls.Add(Me.txt_SNombreO)
        Me.grp_SOuvertures.Location = New System.Drawing.Point(6, 234)
        Me.grp_SOuvertures.Name = "grp_SOuvertures"
        Me.grp_SOuvertures.Size = New System.Drawing.Size(272, 105)
        Me.grp_SOuvertures.TabIndex = 3
        Me.grp_SOuvertures.TabStop = False
        Me.grp_SOuvertures.Text = "grp_SOuvertures"
        '
        'etq_SDiametre
        '
        Me.etq_SDiametre.Location = New System.Drawing.Point(6, 64)
        Me.etq_SDiametre.Name = "etq_SDiametre"
        Me.etq_SDiametre.Size = New System.Drawing.Size(162, 20)
        Me.etq_SDiametre.TabIndex = 5
        Me.etq_SDiametre.Text = "etq_SDiametre"
        Me.etq_SDiametre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitDiametre
        '
        Me.etq_SUnitDiametre.AutoSize = True
        Me.etq_SUnitDiametre.Location = New System.Drawing.Point(235, 67)
        Me.etq_SUnitDiametre.Name = "etq_SUnitDiametre"
        Me.etq_SUnitDiametre.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitDiametre.TabIndex = 4
        Me.etq_SUnitDiametre.Text = "mm"
        Me.etq_SUnitDiametre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SDiametre
        '
        Me.txt_SDiametre.Location = New System.Drawing.Point(174, 64)
        Me.txt_SDiametre.Name = "txt_SDiametre"
        Me.txt_SDiametre.Size = New System.Drawing.Size(55, 20)
        Me.txt_SDiametre.TabIndex = 3
        '
        'etq_SNombreO
        '
        Me.etq_SNombreO.Location = New System.Drawing.Point(6, 30)
        Me.etq_SNombreO.Name = "etq_SNombreO"
        Me.etq_SNombreO.Size = New System.Drawing.Size(162, 20)
        Me.etq_SNombreO.TabIndex = 11
        Me.etq_SNombreO.Text = "etq_SNombreO"
        Me.etq_SNombreO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_SNombreO
        '
        Me.txt_SNombreO.Location = New System.Drawing.Point(174, 30)
        Me.txt_SNombreO.Name = "txt_SNombreO"
        Me.txt_SNombreO.Size = New System.Drawing.Size(55, 20)
        Me.txt_SNombreO.TabIndex = 9
        '
        'Grp_SDimensions
        '
        Me.Grp_SDimensions.Controls.Add(Me.etq_SRayon)
        Me.Grp_SDimensions.Controls.Add(Me.etq_SUnitRayon)
        Me.Grp_SDimensions.Controls.Add(Me.txt_SRayon)
        Me.Grp_SDimensions.Controls.Add(Me.etq_SPortee)
        Me.Grp_SDimensions.Controls.Add(Me.etq_SUnitPortee)
        Me.Grp_SDimensions.Controls.Add(Me.txt_SPortee)
        Me.Grp_SDimensions.Location = New System.Drawing.Point(6, 6)
        Me.Grp_SDimensions.Name = "Grp_SDimensions"
        Me.Grp_SDimensions.Size = New System.Drawing.Size(272, 79)
        Me.Grp_SDimensions.TabIndex = 2
        Me.Grp_SDimensions.TabStop = False
        Me.Grp_SDimensions.Text = "Grp_SDimensions"
        '
        'etq_SRayon
        '
        Me.etq_SRayon.Location = New System.Drawing.Point(6, 44)
        Me.etq_SRayon.Name = "etq_SRayon"
        Me.etq_SRayon.Size = New System.Drawing.Size(162, 20)
        Me.etq_SRayon.TabIndex = 11
        Me.etq_SRayon.Text = "etq_SRayon"
        Me.etq_SRayon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitRayon
        '
        Me.etq_SUnitRayon.AutoSize = True
        Me.etq_SUnitRayon.Location = New System.Drawing.Point(235, 48)
        Me.etq_SUnitRayon.Name = "etq_SUnitRayon"
        Me.etq_SUnitRayon.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitRayon.TabIndex = 10
        Me.etq_SUnitRayon.Text = "mm"
        Me.etq_SUnitRayon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SRayon
        '
        Me.txt_SRayon.Location = New System.Drawing.Point(174, 45)
        Me.txt_SRayon.Name = "txt_SRayon"
        Me.txt_SRayon.Size = New System.Drawing.Size(55, 20)
        Me.txt_SRayon.TabIndex = 9
        '
        'etq_SPortee
        '
        Me.etq_SPortee.Location = New System.Drawing.Point(6, 19)
        Me.etq_SPortee.Name = "etq_SPortee"
        Me.etq_SPortee.Size = New System.Drawing.Size(162, 20)
        Me.etq_SPortee.TabIndex = 5
        Me.etq_SPortee.Text = "etq_SPortee"
        Me.etq_SPortee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitPortee
        '
        Me.etq_SUnitPortee.AutoSize = True
        Me.etq_SUnitPortee.Location = New System.Drawing.Point(235, 22)
        Me.etq_SUnitPortee.Name = "etq_SUnitPortee"
        Me.etq_SUnitPortee.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitPortee.TabIndex = 4
        Me.etq_SUnitPortee.Text = "mm"
        Me.etq_SUnitPortee.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SPortee
        '
        Me.txt_SPortee.Location = New System.Drawing.Point(174, 19)
        Me.txt_SPortee.Name = "txt_SPortee"
        Me.txt_SPortee.Size = New System.Drawing.Size(55, 20)
        Me.txt_SPortee.TabIndex = 3
        '
        'chk_AfficherDecoupe
        '
        Me.chk_AfficherDecoupe.AutoSize = True
        Me.chk_AfficherDecoupe.Location = New System.Drawing.Point(203, 647)
        Me.chk_AfficherDecoupe.Name = "chk_AfficherDecoupe"
        Me.chk_AfficherDecoupe.Size = New System.Drawing.Size(130, 17)
        Me.chk_AfficherDecoupe.TabIndex = 37
        Me.chk_AfficherDecoupe.Text = "chk_AfficherDecoupe"
        Me.chk_AfficherDecoupe.UseVisualStyleBackColor = True
        '
        'img_Expert
        '
        Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_Expert.Image = CType(resources.GetObject("img_Expert.Image"), System.Drawing.Image)
        Me.img_Expert.Location = New System.Drawing.Point(172, 642)
        Me.img_Expert.Name = "img_Expert"
        Me.img_Expert.Size = New System.Drawing.Size(25, 26)
        Me.img_Expert.TabIndex = 36
        Me.img_Expert.TabStop = False
        '
        'etq_SExtremaWExt
        '
        Me.etq_SExtremaWExt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_SExtremaWExt.BackColor = System.Drawing.Color.LemonChiffon
        Me.etq_SExtremaWExt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_SExtremaWExt.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.etq_SExtremaWExt.Location = New System.Drawing.Point(6, 188)
        Me.etq_SExtremaWExt.Name = "etq_SExtremaWExt"
        Me.etq_SExtremaWExt.Size = New System.Drawing.Size(260, 25)
        Me.etq_SExtremaWExt.TabIndex = 73
        Me.etq_SExtremaWExt.Text = "etq_SExtremaWExt"
        Me.etq_SExtremaWExt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Frm_DecoupeHConstante
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(893, 678)
        Me.Controls.Add(Me.chk_AfficherDecoupe)
        Me.Controls.Add(Me.img_Expert)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.grp_Dessin)
        Me.Controls.Add(Me.cmd_Decoupe)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "132")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_DecoupeHConstante"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_DecoupeHConstante"
        Me.grp_Dessin.ResumeLayout(False)
        CType(Me.img_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabAssistance.ResumeLayout(False)
        CType(Me.Grid_Solutions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_WParametres.ResumeLayout(False)
        Me.grp_WParametres.PerformLayout()
        Me.grp_WDimensions.ResumeLayout(False)
        Me.grp_WDimensions.PerformLayout()
        Me.TabSolution.ResumeLayout(False)
        Me.grp_Espacement.ResumeLayout(False)
        Me.grp_Espacement.PerformLayout()
        Me.grp_SDecoupe.ResumeLayout(False)
        Me.grp_SDecoupe.PerformLayout()
        Me.grp_SSolution.ResumeLayout(False)
        Me.grp_SSolution.PerformLayout()
        Me.grp_SMontantsExtremites.ResumeLayout(False)
        Me.grp_SMontantsExtremites.PerformLayout()
        Me.grp_SHauteur.ResumeLayout(False)
        Me.grp_SHauteur.PerformLayout()
        Me.grp_SOuvertures.ResumeLayout(False)
        Me.grp_SOuvertures.PerformLayout()
        Me.Grp_SDimensions.ResumeLayout(False)
        Me.Grp_SDimensions.PerformLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
