Partial Class Frm_DecoupeHVariable
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_DecoupeHVariable))
        Me.grp_Dessin = New System.Windows.Forms.GroupBox()
        Me.img_Main = New System.Windows.Forms.PictureBox()
        Me.cmd_Precedent = New System.Windows.Forms.Button()
        Me.cmd_Annuler = New System.Windows.Forms.Button()
        Me.cmd_Valider = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Tab_Assistance = New System.Windows.Forms.TabPage()
        Me.etq_Extrema = New System.Windows.Forms.Label()
        Me.etq_WNombreSolutions = New System.Windows.Forms.Label()
        Me.grp_WOptions = New System.Windows.Forms.GroupBox()
        Me.txt_WAlphaImpose = New System.Windows.Forms.TextBox()
        Me.opt_WAlphaImpose = New System.Windows.Forms.RadioButton()
        Me.etq_WUnitDiametre = New System.Windows.Forms.Label()
        Me.txt_WDiametre = New System.Windows.Forms.TextBox()
        Me.opt_DiametreImpose = New System.Windows.Forms.RadioButton()
        Me.etq_WUnitEntraxe = New System.Windows.Forms.Label()
        Me.txt_WEntraxe = New System.Windows.Forms.TextBox()
        Me.opt_EntraxeImpose = New System.Windows.Forms.RadioButton()
        Me.chk_Options = New System.Windows.Forms.CheckBox()
        Me.grp_WTypeDecoupe = New System.Windows.Forms.GroupBox()
        Me.opt_HauteurTeConstante = New System.Windows.Forms.RadioButton()
        Me.opt_DiametreConstant = New System.Windows.Forms.RadioButton()
        Me.Grid_Solutions = New System.Windows.Forms.DataGridView()
        Me.Col_Indice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Diametre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_wMontant = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_wSpacing = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Alpha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_nbOuv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_HTotale = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Masse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmd_Chercher = New System.Windows.Forms.Button()
        Me.grp_WDimensions = New System.Windows.Forms.GroupBox()
        Me.etq_WHauteurE = New System.Windows.Forms.Label()
        Me.etq_WUnitHauteurE = New System.Windows.Forms.Label()
        Me.txt_WHauteurE = New System.Windows.Forms.TextBox()
        Me.etq_WHauteurO = New System.Windows.Forms.Label()
        Me.etq_WUnitHauteurO = New System.Windows.Forms.Label()
        Me.txt_WHauteur0 = New System.Windows.Forms.TextBox()
        Me.etq_WPortee = New System.Windows.Forms.Label()
        Me.etq_WUnitPortee = New System.Windows.Forms.Label()
        Me.txt_WPortee = New System.Windows.Forms.TextBox()
        Me.Tab_Solution = New System.Windows.Forms.TabPage()
        Me.etq_SExtType = New System.Windows.Forms.Label()
        Me.etq_SExtAbsolu_Comment = New System.Windows.Forms.Label()
        Me.etq_SExtAbsolu = New System.Windows.Forms.Label()
        Me.etq_SExtAll_Comment = New System.Windows.Forms.Label()
        Me.etq_SExtAll = New System.Windows.Forms.Label()
        Me.grp_SDecoupe = New System.Windows.Forms.GroupBox()
        Me.etq_SInclinaisonSemelle = New System.Windows.Forms.Label()
        Me.etq_SUnitInclinaisonSemelle = New System.Windows.Forms.Label()
        Me.txt_SInclinaisonSemelle = New System.Windows.Forms.TextBox()
        Me.etq_SInclinaison = New System.Windows.Forms.Label()
        Me.etq_SUnitInclinaison = New System.Windows.Forms.Label()
        Me.txt_SInclinaison = New System.Windows.Forms.TextBox()
        Me.etq_SHauteurTe = New System.Windows.Forms.Label()
        Me.etq_SUnitHauteurTe = New System.Windows.Forms.Label()
        Me.txt_SHauteurTe = New System.Windows.Forms.TextBox()
        Me.etq_SLongueurInitiale = New System.Windows.Forms.Label()
        Me.etq_SUnitLongueurInitiale = New System.Windows.Forms.Label()
        Me.txt_SLongueurInitiale = New System.Windows.Forms.TextBox()
        Me.etq_STraitDecoupe = New System.Windows.Forms.Label()
        Me.etq_SUnitTraitDecoupe = New System.Windows.Forms.Label()
        Me.txt_STraitDecoupe = New System.Windows.Forms.TextBox()
        Me.grp_Solution = New System.Windows.Forms.GroupBox()
        Me.etq_SMasse = New System.Windows.Forms.Label()
        Me.etq_SUnitMasse = New System.Windows.Forms.Label()
        Me.txt_SMasse = New System.Windows.Forms.TextBox()
        Me.etq_SNombreO = New System.Windows.Forms.Label()
        Me.txt_SNombreO = New System.Windows.Forms.TextBox()
        Me.grp_SMontantsExtremites = New System.Windows.Forms.GroupBox()
        Me.opt_SEndSymetric = New System.Windows.Forms.RadioButton()
        Me.etq_SEndLeft = New System.Windows.Forms.Label()
        Me.etq_SUnitEndLeft = New System.Windows.Forms.Label()
        Me.txt_SEndLeft = New System.Windows.Forms.TextBox()
        Me.opt_SRightEndImposed = New System.Windows.Forms.RadioButton()
        Me.opt_SLeftEndImposed = New System.Windows.Forms.RadioButton()
        Me.etq_SEndSymetric = New System.Windows.Forms.Label()
        Me.etq_SUnitEndSymetric = New System.Windows.Forms.Label()
        Me.txt_SEndSymetric = New System.Windows.Forms.TextBox()
        Me.etq_SEndRight = New System.Windows.Forms.Label()
        Me.etq_SUnitEndRight = New System.Windows.Forms.Label()
        Me.txt_SEndRight = New System.Windows.Forms.TextBox()
        Me.grp_SOuvertures = New System.Windows.Forms.GroupBox()
        Me.etq_SDiametre = New System.Windows.Forms.Label()
        Me.etq_SUnitDiametre = New System.Windows.Forms.Label()
        Me.txt_SDiametre = New System.Windows.Forms.TextBox()
        Me.opt_SDiametreVariable = New System.Windows.Forms.RadioButton()
        Me.opt_SDiametreConstant = New System.Windows.Forms.RadioButton()
        Me.etq_SDiametreE = New System.Windows.Forms.Label()
        Me.etq_SUnitDiametreE = New System.Windows.Forms.Label()
        Me.txt_SDiametreE = New System.Windows.Forms.TextBox()
        Me.etq_SEntraxe = New System.Windows.Forms.Label()
        Me.etq_SUnitEntraxe = New System.Windows.Forms.Label()
        Me.txt_SEntraxe = New System.Windows.Forms.TextBox()
        Me.etq_SDiametreO = New System.Windows.Forms.Label()
        Me.etq_SUnitDiametreO = New System.Windows.Forms.Label()
        Me.txt_SDiametreO = New System.Windows.Forms.TextBox()
        Me.grp_SDimensions = New System.Windows.Forms.GroupBox()
        Me.etq_SHauteurE = New System.Windows.Forms.Label()
        Me.etq_SUnitHauteurE = New System.Windows.Forms.Label()
        Me.txt_SHauteurE = New System.Windows.Forms.TextBox()
        Me.etq_SHauteurO = New System.Windows.Forms.Label()
        Me.etq_SUnitHauteurO = New System.Windows.Forms.Label()
        Me.txt_SHauteurO = New System.Windows.Forms.TextBox()
        Me.etq_SPortee = New System.Windows.Forms.Label()
        Me.etq_SUnitPortee = New System.Windows.Forms.Label()
        Me.txt_SPortee = New System.Windows.Forms.TextBox()
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        Me.cmd_Decoupe = New System.Windows.Forms.Button()
        Me.img_Expert = New System.Windows.Forms.PictureBox()
        Me.chk_AfficherDecoupe = New System.Windows.Forms.CheckBox()
        Me.grp_Dessin.SuspendLayout()
        CType(Me.img_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.Tab_Assistance.SuspendLayout()
        Me.grp_WOptions.SuspendLayout()
        Me.grp_WTypeDecoupe.SuspendLayout()
        CType(Me.Grid_Solutions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_WDimensions.SuspendLayout()
        Me.Tab_Solution.SuspendLayout()
        Me.grp_SDecoupe.SuspendLayout()
        Me.grp_Solution.SuspendLayout()
        Me.grp_SMontantsExtremites.SuspendLayout()
        Me.grp_SOuvertures.SuspendLayout()
        Me.grp_SDimensions.SuspendLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grp_Dessin
        '
        Me.grp_Dessin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Dessin.Controls.Add(Me.img_Main)
        Me.grp_Dessin.Location = New System.Drawing.Point(12, 409)
        Me.grp_Dessin.Name = "grp_Dessin"
        Me.grp_Dessin.Size = New System.Drawing.Size(861, 226)
        Me.grp_Dessin.TabIndex = 27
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
        Me.img_Main.Size = New System.Drawing.Size(849, 199)
        Me.img_Main.TabIndex = 0
        Me.img_Main.TabStop = False
        '
        'cmd_Precedent
        '
        Me.cmd_Precedent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Precedent.Location = New System.Drawing.Point(615, 641)
        Me.cmd_Precedent.Name = "cmd_Precedent"
        Me.cmd_Precedent.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Precedent.TabIndex = 26
        Me.cmd_Precedent.Text = "cmd_Precedent"
        Me.cmd_Precedent.UseVisualStyleBackColor = True
        '
        'cmd_Annuler
        '
        Me.cmd_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Annuler.Location = New System.Drawing.Point(703, 641)
        Me.cmd_Annuler.Name = "cmd_Annuler"
        Me.cmd_Annuler.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Annuler.TabIndex = 25
        Me.cmd_Annuler.Text = "cmd_Annuler"
        Me.cmd_Annuler.UseVisualStyleBackColor = True
        '
        'cmd_Valider
        '
        Me.cmd_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Valider.Location = New System.Drawing.Point(791, 641)
        Me.cmd_Valider.Name = "cmd_Valider"
        Me.cmd_Valider.Size = New System.Drawing.Size(82, 24)
        Me.cmd_Valider.TabIndex = 24
        Me.cmd_Valider.Text = "cmd_Valider"
        Me.cmd_Valider.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Tab_Assistance)
        Me.TabControl1.Controls.Add(Me.Tab_Solution)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(861, 391)
        Me.TabControl1.TabIndex = 28
        '
        'Tab_Assistance
        '
        Me.Tab_Assistance.Controls.Add(Me.etq_Extrema)
        Me.Tab_Assistance.Controls.Add(Me.etq_WNombreSolutions)
        Me.Tab_Assistance.Controls.Add(Me.grp_WOptions)
        Me.Tab_Assistance.Controls.Add(Me.grp_WTypeDecoupe)
        Me.Tab_Assistance.Controls.Add(Me.Grid_Solutions)
        Me.Tab_Assistance.Controls.Add(Me.cmd_Chercher)
        Me.Tab_Assistance.Controls.Add(Me.grp_WDimensions)
        Me.Tab_Assistance.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Assistance.Name = "Tab_Assistance"
        Me.Tab_Assistance.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Assistance.Size = New System.Drawing.Size(853, 365)
        Me.Tab_Assistance.TabIndex = 0
        Me.Tab_Assistance.Text = "Tab_Assistance"
        Me.Tab_Assistance.UseVisualStyleBackColor = True
        '
        'etq_Extrema
        '
        Me.etq_Extrema.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_Extrema.BackColor = System.Drawing.Color.LemonChiffon
        Me.etq_Extrema.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_Extrema.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.etq_Extrema.Location = New System.Drawing.Point(6, 332)
        Me.etq_Extrema.Name = "etq_Extrema"
        Me.etq_Extrema.Size = New System.Drawing.Size(272, 25)
        Me.etq_Extrema.TabIndex = 72
        Me.etq_Extrema.Text = "etq_Extrema"
        Me.etq_Extrema.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_WNombreSolutions
        '
        Me.etq_WNombreSolutions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etq_WNombreSolutions.ForeColor = System.Drawing.Color.SlateBlue
        Me.etq_WNombreSolutions.Location = New System.Drawing.Point(286, 38)
        Me.etq_WNombreSolutions.Name = "etq_WNombreSolutions"
        Me.etq_WNombreSolutions.Size = New System.Drawing.Size(561, 20)
        Me.etq_WNombreSolutions.TabIndex = 35
        Me.etq_WNombreSolutions.Text = "etq_WNombreSolutions"
        Me.etq_WNombreSolutions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_WOptions
        '
        Me.grp_WOptions.Controls.Add(Me.txt_WAlphaImpose)
        Me.grp_WOptions.Controls.Add(Me.opt_WAlphaImpose)
        Me.grp_WOptions.Controls.Add(Me.etq_WUnitDiametre)
        Me.grp_WOptions.Controls.Add(Me.txt_WDiametre)
        Me.grp_WOptions.Controls.Add(Me.opt_DiametreImpose)
        Me.grp_WOptions.Controls.Add(Me.etq_WUnitEntraxe)
        Me.grp_WOptions.Controls.Add(Me.txt_WEntraxe)
        Me.grp_WOptions.Controls.Add(Me.opt_EntraxeImpose)
        Me.grp_WOptions.Controls.Add(Me.chk_Options)
        Me.grp_WOptions.Location = New System.Drawing.Point(6, 190)
        Me.grp_WOptions.Name = "grp_WOptions"
        Me.grp_WOptions.Size = New System.Drawing.Size(272, 136)
        Me.grp_WOptions.TabIndex = 34
        Me.grp_WOptions.TabStop = False
        Me.grp_WOptions.Text = "grp_WOptions"
        '
        'txt_WAlphaImpose
        '
        Me.txt_WAlphaImpose.Location = New System.Drawing.Point(174, 101)
        Me.txt_WAlphaImpose.Name = "txt_WAlphaImpose"
        Me.txt_WAlphaImpose.Size = New System.Drawing.Size(55, 20)
        Me.txt_WAlphaImpose.TabIndex = 11
        '
        'opt_WAlphaImpose
        '
        Me.opt_WAlphaImpose.AutoSize = True
        Me.opt_WAlphaImpose.Location = New System.Drawing.Point(31, 102)
        Me.opt_WAlphaImpose.Name = "opt_WAlphaImpose"
        Me.opt_WAlphaImpose.Size = New System.Drawing.Size(118, 17)
        Me.opt_WAlphaImpose.TabIndex = 10
        Me.opt_WAlphaImpose.TabStop = True
        Me.opt_WAlphaImpose.Text = "opt_WAlphaImpose"
        Me.opt_WAlphaImpose.UseVisualStyleBackColor = True
        '
        'etq_WUnitDiametre
        '
        Me.etq_WUnitDiametre.AutoSize = True
        Me.etq_WUnitDiametre.Location = New System.Drawing.Point(235, 77)
        Me.etq_WUnitDiametre.Name = "etq_WUnitDiametre"
        Me.etq_WUnitDiametre.Size = New System.Drawing.Size(23, 13)
        Me.etq_WUnitDiametre.TabIndex = 9
        Me.etq_WUnitDiametre.Text = "mm"
        Me.etq_WUnitDiametre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_WDiametre
        '
        Me.txt_WDiametre.Location = New System.Drawing.Point(174, 74)
        Me.txt_WDiametre.Name = "txt_WDiametre"
        Me.txt_WDiametre.Size = New System.Drawing.Size(55, 20)
        Me.txt_WDiametre.TabIndex = 8
        '
        'opt_DiametreImpose
        '
        Me.opt_DiametreImpose.AutoSize = True
        Me.opt_DiametreImpose.Location = New System.Drawing.Point(31, 75)
        Me.opt_DiametreImpose.Name = "opt_DiametreImpose"
        Me.opt_DiametreImpose.Size = New System.Drawing.Size(122, 17)
        Me.opt_DiametreImpose.TabIndex = 7
        Me.opt_DiametreImpose.TabStop = True
        Me.opt_DiametreImpose.Text = "opt_DiametreImpose"
        Me.opt_DiametreImpose.UseVisualStyleBackColor = True
        '
        'etq_WUnitEntraxe
        '
        Me.etq_WUnitEntraxe.AutoSize = True
        Me.etq_WUnitEntraxe.Location = New System.Drawing.Point(235, 50)
        Me.etq_WUnitEntraxe.Name = "etq_WUnitEntraxe"
        Me.etq_WUnitEntraxe.Size = New System.Drawing.Size(23, 13)
        Me.etq_WUnitEntraxe.TabIndex = 6
        Me.etq_WUnitEntraxe.Text = "mm"
        Me.etq_WUnitEntraxe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_WEntraxe
        '
        Me.txt_WEntraxe.Location = New System.Drawing.Point(174, 47)
        Me.txt_WEntraxe.Name = "txt_WEntraxe"
        Me.txt_WEntraxe.Size = New System.Drawing.Size(55, 20)
        Me.txt_WEntraxe.TabIndex = 5
        '
        'opt_EntraxeImpose
        '
        Me.opt_EntraxeImpose.AutoSize = True
        Me.opt_EntraxeImpose.Location = New System.Drawing.Point(31, 48)
        Me.opt_EntraxeImpose.Name = "opt_EntraxeImpose"
        Me.opt_EntraxeImpose.Size = New System.Drawing.Size(116, 17)
        Me.opt_EntraxeImpose.TabIndex = 1
        Me.opt_EntraxeImpose.TabStop = True
        Me.opt_EntraxeImpose.Text = "opt_EntraxeImpose"
        Me.opt_EntraxeImpose.UseVisualStyleBackColor = True
        '
        'chk_Options
        '
        Me.chk_Options.AutoSize = True
        Me.chk_Options.Location = New System.Drawing.Point(16, 25)
        Me.chk_Options.Name = "chk_Options"
        Me.chk_Options.Size = New System.Drawing.Size(86, 17)
        Me.chk_Options.TabIndex = 0
        Me.chk_Options.Text = "chk_Options"
        Me.chk_Options.UseVisualStyleBackColor = True
        '
        'grp_WTypeDecoupe
        '
        Me.grp_WTypeDecoupe.Controls.Add(Me.opt_HauteurTeConstante)
        Me.grp_WTypeDecoupe.Controls.Add(Me.opt_DiametreConstant)
        Me.grp_WTypeDecoupe.Location = New System.Drawing.Point(6, 6)
        Me.grp_WTypeDecoupe.Name = "grp_WTypeDecoupe"
        Me.grp_WTypeDecoupe.Size = New System.Drawing.Size(272, 72)
        Me.grp_WTypeDecoupe.TabIndex = 31
        Me.grp_WTypeDecoupe.TabStop = False
        Me.grp_WTypeDecoupe.Text = "grp_WTypeDecoupe"
        '
        'opt_HauteurTeConstante
        '
        Me.opt_HauteurTeConstante.AutoSize = True
        Me.opt_HauteurTeConstante.Location = New System.Drawing.Point(16, 45)
        Me.opt_HauteurTeConstante.Name = "opt_HauteurTeConstante"
        Me.opt_HauteurTeConstante.Size = New System.Drawing.Size(145, 17)
        Me.opt_HauteurTeConstante.TabIndex = 1
        Me.opt_HauteurTeConstante.TabStop = True
        Me.opt_HauteurTeConstante.Text = "opt_HauteurTeConstante"
        Me.opt_HauteurTeConstante.UseVisualStyleBackColor = True
        '
        'opt_DiametreConstant
        '
        Me.opt_DiametreConstant.AutoSize = True
        Me.opt_DiametreConstant.Location = New System.Drawing.Point(16, 21)
        Me.opt_DiametreConstant.Name = "opt_DiametreConstant"
        Me.opt_DiametreConstant.Size = New System.Drawing.Size(130, 17)
        Me.opt_DiametreConstant.TabIndex = 0
        Me.opt_DiametreConstant.TabStop = True
        Me.opt_DiametreConstant.Text = "opt_DiametreConstant"
        Me.opt_DiametreConstant.UseVisualStyleBackColor = True
        '
        'Grid_Solutions
        '
        Me.Grid_Solutions.AllowUserToAddRows = False
        Me.Grid_Solutions.AllowUserToDeleteRows = False
        Me.Grid_Solutions.AllowUserToResizeColumns = False
        Me.Grid_Solutions.AllowUserToResizeRows = False
        Me.Grid_Solutions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_Solutions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Indice, Me.Col_Diametre, Me.Col_wMontant, Me.Col_wSpacing, Me.Col_Alpha, Me.Col_nbOuv, Me.Col_HTotale, Me.Col_Masse})
        Me.Grid_Solutions.Location = New System.Drawing.Point(284, 61)
        Me.Grid_Solutions.MultiSelect = False
        Me.Grid_Solutions.Name = "Grid_Solutions"
        Me.Grid_Solutions.RowHeadersVisible = False
        Me.Grid_Solutions.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Grid_Solutions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid_Solutions.Size = New System.Drawing.Size(563, 296)
        Me.Grid_Solutions.TabIndex = 30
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
        Me.cmd_Chercher.Location = New System.Drawing.Point(284, 11)
        Me.cmd_Chercher.Name = "cmd_Chercher"
        Me.cmd_Chercher.Size = New System.Drawing.Size(563, 24)
        Me.cmd_Chercher.TabIndex = 29
        Me.cmd_Chercher.Text = "cmd_Chercher"
        Me.cmd_Chercher.UseVisualStyleBackColor = True
        '
        'grp_WDimensions
        '
        Me.grp_WDimensions.Controls.Add(Me.etq_WHauteurE)
        Me.grp_WDimensions.Controls.Add(Me.etq_WUnitHauteurE)
        Me.grp_WDimensions.Controls.Add(Me.txt_WHauteurE)
        Me.grp_WDimensions.Controls.Add(Me.etq_WHauteurO)
        Me.grp_WDimensions.Controls.Add(Me.etq_WUnitHauteurO)
        Me.grp_WDimensions.Controls.Add(Me.txt_WHauteur0)
        Me.grp_WDimensions.Controls.Add(Me.etq_WPortee)
        Me.grp_WDimensions.Controls.Add(Me.etq_WUnitPortee)
        Me.grp_WDimensions.Controls.Add(Me.txt_WPortee)
        Me.grp_WDimensions.Location = New System.Drawing.Point(6, 84)
        Me.grp_WDimensions.Name = "grp_WDimensions"
        Me.grp_WDimensions.Size = New System.Drawing.Size(272, 100)
        Me.grp_WDimensions.TabIndex = 0
        Me.grp_WDimensions.TabStop = False
        Me.grp_WDimensions.Text = "grp_WDimensions"
        '
        'etq_WHauteurE
        '
        Me.etq_WHauteurE.Location = New System.Drawing.Point(6, 66)
        Me.etq_WHauteurE.Name = "etq_WHauteurE"
        Me.etq_WHauteurE.Size = New System.Drawing.Size(162, 20)
        Me.etq_WHauteurE.TabIndex = 11
        Me.etq_WHauteurE.Text = "etq_WHauteurE"
        Me.etq_WHauteurE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_WUnitHauteurE
        '
        Me.etq_WUnitHauteurE.AutoSize = True
        Me.etq_WUnitHauteurE.Location = New System.Drawing.Point(235, 69)
        Me.etq_WUnitHauteurE.Name = "etq_WUnitHauteurE"
        Me.etq_WUnitHauteurE.Size = New System.Drawing.Size(23, 13)
        Me.etq_WUnitHauteurE.TabIndex = 10
        Me.etq_WUnitHauteurE.Text = "mm"
        Me.etq_WUnitHauteurE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_WHauteurE
        '
        Me.txt_WHauteurE.Location = New System.Drawing.Point(174, 66)
        Me.txt_WHauteurE.Name = "txt_WHauteurE"
        Me.txt_WHauteurE.Size = New System.Drawing.Size(55, 20)
        Me.txt_WHauteurE.TabIndex = 9
        '
        'etq_WHauteurO
        '
        Me.etq_WHauteurO.Location = New System.Drawing.Point(6, 45)
        Me.etq_WHauteurO.Name = "etq_WHauteurO"
        Me.etq_WHauteurO.Size = New System.Drawing.Size(162, 20)
        Me.etq_WHauteurO.TabIndex = 8
        Me.etq_WHauteurO.Text = "etq_WHauteurO"
        Me.etq_WHauteurO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_WUnitHauteurO
        '
        Me.etq_WUnitHauteurO.AutoSize = True
        Me.etq_WUnitHauteurO.Location = New System.Drawing.Point(235, 48)
        Me.etq_WUnitHauteurO.Name = "etq_WUnitHauteurO"
        Me.etq_WUnitHauteurO.Size = New System.Drawing.Size(23, 13)
        Me.etq_WUnitHauteurO.TabIndex = 7
        Me.etq_WUnitHauteurO.Text = "mm"
        Me.etq_WUnitHauteurO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_WHauteur0
        '
        Me.txt_WHauteur0.Location = New System.Drawing.Point(174, 45)
        Me.txt_WHauteur0.Name = "txt_WHauteur0"
        Me.txt_WHauteur0.Size = New System.Drawing.Size(55, 20)
        Me.txt_WHauteur0.TabIndex = 6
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
        'Tab_Solution
        '
        Me.Tab_Solution.Controls.Add(Me.etq_SExtType)
        Me.Tab_Solution.Controls.Add(Me.etq_SExtAbsolu_Comment)
        Me.Tab_Solution.Controls.Add(Me.etq_SExtAbsolu)
        Me.Tab_Solution.Controls.Add(Me.etq_SExtAll_Comment)
        Me.Tab_Solution.Controls.Add(Me.etq_SExtAll)
        Me.Tab_Solution.Controls.Add(Me.grp_SDecoupe)
        Me.Tab_Solution.Controls.Add(Me.grp_Solution)
        Me.Tab_Solution.Controls.Add(Me.grp_SMontantsExtremites)
        Me.Tab_Solution.Controls.Add(Me.grp_SOuvertures)
        Me.Tab_Solution.Controls.Add(Me.grp_SDimensions)
        Me.Tab_Solution.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Solution.Name = "Tab_Solution"
        Me.Tab_Solution.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Solution.Size = New System.Drawing.Size(853, 365)
        Me.Tab_Solution.TabIndex = 1
        Me.Tab_Solution.Text = "Tab_Solution"
        Me.Tab_Solution.UseVisualStyleBackColor = True
        '
        'etq_SExtType
        '
        Me.etq_SExtType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_SExtType.BackColor = System.Drawing.Color.Gainsboro
        Me.etq_SExtType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_SExtType.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.etq_SExtType.Location = New System.Drawing.Point(284, 221)
        Me.etq_SExtType.Name = "etq_SExtType"
        Me.etq_SExtType.Size = New System.Drawing.Size(272, 25)
        Me.etq_SExtType.TabIndex = 77
        Me.etq_SExtType.Text = "etq_SExtType"
        Me.etq_SExtType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_SExtAbsolu_Comment
        '
        Me.etq_SExtAbsolu_Comment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_SExtAbsolu_Comment.BackColor = System.Drawing.Color.AntiqueWhite
        Me.etq_SExtAbsolu_Comment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_SExtAbsolu_Comment.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.etq_SExtAbsolu_Comment.Location = New System.Drawing.Point(284, 299)
        Me.etq_SExtAbsolu_Comment.Name = "etq_SExtAbsolu_Comment"
        Me.etq_SExtAbsolu_Comment.Size = New System.Drawing.Size(272, 25)
        Me.etq_SExtAbsolu_Comment.TabIndex = 76
        Me.etq_SExtAbsolu_Comment.Text = "Bornes absolues"
        Me.etq_SExtAbsolu_Comment.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_SExtAbsolu
        '
        Me.etq_SExtAbsolu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_SExtAbsolu.BackColor = System.Drawing.Color.AntiqueWhite
        Me.etq_SExtAbsolu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_SExtAbsolu.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.etq_SExtAbsolu.Location = New System.Drawing.Point(284, 323)
        Me.etq_SExtAbsolu.Name = "etq_SExtAbsolu"
        Me.etq_SExtAbsolu.Size = New System.Drawing.Size(272, 25)
        Me.etq_SExtAbsolu.TabIndex = 75
        Me.etq_SExtAbsolu.Text = "etq_SExtAbsolu"
        Me.etq_SExtAbsolu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_SExtAll_Comment
        '
        Me.etq_SExtAll_Comment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_SExtAll_Comment.BackColor = System.Drawing.Color.LemonChiffon
        Me.etq_SExtAll_Comment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_SExtAll_Comment.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.etq_SExtAll_Comment.Location = New System.Drawing.Point(284, 248)
        Me.etq_SExtAll_Comment.Name = "etq_SExtAll_Comment"
        Me.etq_SExtAll_Comment.Size = New System.Drawing.Size(272, 25)
        Me.etq_SExtAll_Comment.TabIndex = 74
        Me.etq_SExtAll_Comment.Text = "En fonction de tous les paramètres"
        Me.etq_SExtAll_Comment.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'etq_SExtAll
        '
        Me.etq_SExtAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.etq_SExtAll.BackColor = System.Drawing.Color.LemonChiffon
        Me.etq_SExtAll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_SExtAll.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.etq_SExtAll.Location = New System.Drawing.Point(284, 272)
        Me.etq_SExtAll.Name = "etq_SExtAll"
        Me.etq_SExtAll.Size = New System.Drawing.Size(272, 25)
        Me.etq_SExtAll.TabIndex = 73
        Me.etq_SExtAll.Text = "etq_SExtAll"
        Me.etq_SExtAll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_SDecoupe
        '
        Me.grp_SDecoupe.Controls.Add(Me.etq_SInclinaisonSemelle)
        Me.grp_SDecoupe.Controls.Add(Me.etq_SUnitInclinaisonSemelle)
        Me.grp_SDecoupe.Controls.Add(Me.txt_SInclinaisonSemelle)
        Me.grp_SDecoupe.Controls.Add(Me.etq_SInclinaison)
        Me.grp_SDecoupe.Controls.Add(Me.etq_SUnitInclinaison)
        Me.grp_SDecoupe.Controls.Add(Me.txt_SInclinaison)
        Me.grp_SDecoupe.Controls.Add(Me.etq_SHauteurTe)
        Me.grp_SDecoupe.Controls.Add(Me.etq_SUnitHauteurTe)
        Me.grp_SDecoupe.Controls.Add(Me.txt_SHauteurTe)
        Me.grp_SDecoupe.Controls.Add(Me.etq_SLongueurInitiale)
        Me.grp_SDecoupe.Controls.Add(Me.etq_SUnitLongueurInitiale)
        Me.grp_SDecoupe.Controls.Add(Me.txt_SLongueurInitiale)
        Me.grp_SDecoupe.Controls.Add(Me.etq_STraitDecoupe)
        Me.grp_SDecoupe.Controls.Add(Me.etq_SUnitTraitDecoupe)
        Me.grp_SDecoupe.Controls.Add(Me.txt_STraitDecoupe)
        Me.grp_SDecoupe.Location = New System.Drawing.Point(562, 6)
        Me.grp_SDecoupe.Name = "grp_SDecoupe"
        Me.grp_SDecoupe.Size = New System.Drawing.Size(284, 200)
        Me.grp_SDecoupe.TabIndex = 34
        Me.grp_SDecoupe.TabStop = False
        Me.grp_SDecoupe.Text = "grp_SDecoupe"
        '
        'etq_SInclinaisonSemelle
        '
        Me.etq_SInclinaisonSemelle.Location = New System.Drawing.Point(11, 150)
        Me.etq_SInclinaisonSemelle.Name = "etq_SInclinaisonSemelle"
        Me.etq_SInclinaisonSemelle.Size = New System.Drawing.Size(170, 20)
        Me.etq_SInclinaisonSemelle.TabIndex = 26
        Me.etq_SInclinaisonSemelle.Text = "etq_SInclinaisonSemelle"
        Me.etq_SInclinaisonSemelle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitInclinaisonSemelle
        '
        Me.etq_SUnitInclinaisonSemelle.AutoSize = True
        Me.etq_SUnitInclinaisonSemelle.Location = New System.Drawing.Point(248, 154)
        Me.etq_SUnitInclinaisonSemelle.Name = "etq_SUnitInclinaisonSemelle"
        Me.etq_SUnitInclinaisonSemelle.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitInclinaisonSemelle.TabIndex = 25
        Me.etq_SUnitInclinaisonSemelle.Text = "mm"
        Me.etq_SUnitInclinaisonSemelle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SInclinaisonSemelle
        '
        Me.txt_SInclinaisonSemelle.Location = New System.Drawing.Point(187, 151)
        Me.txt_SInclinaisonSemelle.Name = "txt_SInclinaisonSemelle"
        Me.txt_SInclinaisonSemelle.Size = New System.Drawing.Size(55, 20)
        Me.txt_SInclinaisonSemelle.TabIndex = 24
        '
        'etq_SInclinaison
        '
        Me.etq_SInclinaison.Location = New System.Drawing.Point(11, 124)
        Me.etq_SInclinaison.Name = "etq_SInclinaison"
        Me.etq_SInclinaison.Size = New System.Drawing.Size(170, 20)
        Me.etq_SInclinaison.TabIndex = 23
        Me.etq_SInclinaison.Text = "etq_SInclinaison"
        Me.etq_SInclinaison.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitInclinaison
        '
        Me.etq_SUnitInclinaison.AutoSize = True
        Me.etq_SUnitInclinaison.Location = New System.Drawing.Point(248, 128)
        Me.etq_SUnitInclinaison.Name = "etq_SUnitInclinaison"
        Me.etq_SUnitInclinaison.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitInclinaison.TabIndex = 22
        Me.etq_SUnitInclinaison.Text = "mm"
        Me.etq_SUnitInclinaison.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SInclinaison
        '
        Me.txt_SInclinaison.Location = New System.Drawing.Point(187, 125)
        Me.txt_SInclinaison.Name = "txt_SInclinaison"
        Me.txt_SInclinaison.Size = New System.Drawing.Size(55, 20)
        Me.txt_SInclinaison.TabIndex = 21
        '
        'etq_SHauteurTe
        '
        Me.etq_SHauteurTe.Location = New System.Drawing.Point(11, 80)
        Me.etq_SHauteurTe.Name = "etq_SHauteurTe"
        Me.etq_SHauteurTe.Size = New System.Drawing.Size(170, 20)
        Me.etq_SHauteurTe.TabIndex = 20
        Me.etq_SHauteurTe.Text = "etq_SHauteurTe"
        Me.etq_SHauteurTe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitHauteurTe
        '
        Me.etq_SUnitHauteurTe.AutoSize = True
        Me.etq_SUnitHauteurTe.Location = New System.Drawing.Point(248, 84)
        Me.etq_SUnitHauteurTe.Name = "etq_SUnitHauteurTe"
        Me.etq_SUnitHauteurTe.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitHauteurTe.TabIndex = 19
        Me.etq_SUnitHauteurTe.Text = "mm"
        Me.etq_SUnitHauteurTe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SHauteurTe
        '
        Me.txt_SHauteurTe.Location = New System.Drawing.Point(187, 81)
        Me.txt_SHauteurTe.Name = "txt_SHauteurTe"
        Me.txt_SHauteurTe.Size = New System.Drawing.Size(55, 20)
        Me.txt_SHauteurTe.TabIndex = 18
        '
        'etq_SLongueurInitiale
        '
        Me.etq_SLongueurInitiale.Location = New System.Drawing.Point(11, 54)
        Me.etq_SLongueurInitiale.Name = "etq_SLongueurInitiale"
        Me.etq_SLongueurInitiale.Size = New System.Drawing.Size(170, 20)
        Me.etq_SLongueurInitiale.TabIndex = 17
        Me.etq_SLongueurInitiale.Text = "etq_SLongueurInitiale"
        Me.etq_SLongueurInitiale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitLongueurInitiale
        '
        Me.etq_SUnitLongueurInitiale.AutoSize = True
        Me.etq_SUnitLongueurInitiale.Location = New System.Drawing.Point(248, 58)
        Me.etq_SUnitLongueurInitiale.Name = "etq_SUnitLongueurInitiale"
        Me.etq_SUnitLongueurInitiale.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitLongueurInitiale.TabIndex = 16
        Me.etq_SUnitLongueurInitiale.Text = "mm"
        Me.etq_SUnitLongueurInitiale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SLongueurInitiale
        '
        Me.txt_SLongueurInitiale.Location = New System.Drawing.Point(187, 55)
        Me.txt_SLongueurInitiale.Name = "txt_SLongueurInitiale"
        Me.txt_SLongueurInitiale.Size = New System.Drawing.Size(55, 20)
        Me.txt_SLongueurInitiale.TabIndex = 15
        '
        'etq_STraitDecoupe
        '
        Me.etq_STraitDecoupe.Location = New System.Drawing.Point(11, 28)
        Me.etq_STraitDecoupe.Name = "etq_STraitDecoupe"
        Me.etq_STraitDecoupe.Size = New System.Drawing.Size(170, 20)
        Me.etq_STraitDecoupe.TabIndex = 14
        Me.etq_STraitDecoupe.Text = "etq_STraitDecoupe"
        Me.etq_STraitDecoupe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitTraitDecoupe
        '
        Me.etq_SUnitTraitDecoupe.AutoSize = True
        Me.etq_SUnitTraitDecoupe.Location = New System.Drawing.Point(248, 32)
        Me.etq_SUnitTraitDecoupe.Name = "etq_SUnitTraitDecoupe"
        Me.etq_SUnitTraitDecoupe.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitTraitDecoupe.TabIndex = 13
        Me.etq_SUnitTraitDecoupe.Text = "mm"
        Me.etq_SUnitTraitDecoupe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_STraitDecoupe
        '
        Me.txt_STraitDecoupe.Location = New System.Drawing.Point(187, 29)
        Me.txt_STraitDecoupe.Name = "txt_STraitDecoupe"
        Me.txt_STraitDecoupe.Size = New System.Drawing.Size(55, 20)
        Me.txt_STraitDecoupe.TabIndex = 12
        '
        'grp_Solution
        '
        Me.grp_Solution.Controls.Add(Me.etq_SMasse)
        Me.grp_Solution.Controls.Add(Me.etq_SUnitMasse)
        Me.grp_Solution.Controls.Add(Me.txt_SMasse)
        Me.grp_Solution.Controls.Add(Me.etq_SNombreO)
        Me.grp_Solution.Controls.Add(Me.txt_SNombreO)
        Me.grp_Solution.Location = New System.Drawing.Point(562, 213)
        Me.grp_Solution.Name = "grp_Solution"
        Me.grp_Solution.Size = New System.Drawing.Size(284, 99)
        Me.grp_Solution.TabIndex = 33
        Me.grp_Solution.TabStop = False
        Me.grp_Solution.Text = "grp_Solution"
        '
        'etq_SMasse
        '
        Me.etq_SMasse.Location = New System.Drawing.Point(6, 60)
        Me.etq_SMasse.Name = "etq_SMasse"
        Me.etq_SMasse.Size = New System.Drawing.Size(162, 20)
        Me.etq_SMasse.TabIndex = 14
        Me.etq_SMasse.Text = "etq_SMasse"
        Me.etq_SMasse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitMasse
        '
        Me.etq_SUnitMasse.AutoSize = True
        Me.etq_SUnitMasse.Location = New System.Drawing.Point(235, 63)
        Me.etq_SUnitMasse.Name = "etq_SUnitMasse"
        Me.etq_SUnitMasse.Size = New System.Drawing.Size(19, 13)
        Me.etq_SUnitMasse.TabIndex = 13
        Me.etq_SUnitMasse.Text = "kg"
        Me.etq_SUnitMasse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SMasse
        '
        Me.txt_SMasse.Location = New System.Drawing.Point(174, 60)
        Me.txt_SMasse.Name = "txt_SMasse"
        Me.txt_SMasse.Size = New System.Drawing.Size(55, 20)
        Me.txt_SMasse.TabIndex = 12
        '
        'etq_SNombreO
        '
        Me.etq_SNombreO.Location = New System.Drawing.Point(6, 27)
        Me.etq_SNombreO.Name = "etq_SNombreO"
        Me.etq_SNombreO.Size = New System.Drawing.Size(162, 20)
        Me.etq_SNombreO.TabIndex = 11
        Me.etq_SNombreO.Text = "etq_SNombreO"
        Me.etq_SNombreO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_SNombreO
        '
        Me.txt_SNombreO.Location = New System.Drawing.Point(174, 27)
        Me.txt_SNombreO.Name = "txt_SNombreO"
        Me.txt_SNombreO.Size = New System.Drawing.Size(55, 20)
        Me.txt_SNombreO.TabIndex = 9
        '
        'grp_SMontantsExtremites
        '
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
        Me.grp_SMontantsExtremites.Location = New System.Drawing.Point(284, 6)
        Me.grp_SMontantsExtremites.Name = "grp_SMontantsExtremites"
        Me.grp_SMontantsExtremites.Size = New System.Drawing.Size(272, 200)
        Me.grp_SMontantsExtremites.TabIndex = 32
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
        Me.etq_SEndLeft.Location = New System.Drawing.Point(6, 103)
        Me.etq_SEndLeft.Name = "etq_SEndLeft"
        Me.etq_SEndLeft.Size = New System.Drawing.Size(162, 20)
        Me.etq_SEndLeft.TabIndex = 19
        Me.etq_SEndLeft.Text = "etq_SEndLeft"
        Me.etq_SEndLeft.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitEndLeft
        '
        Me.etq_SUnitEndLeft.AutoSize = True
        Me.etq_SUnitEndLeft.Location = New System.Drawing.Point(235, 106)
        Me.etq_SUnitEndLeft.Name = "etq_SUnitEndLeft"
        Me.etq_SUnitEndLeft.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitEndLeft.TabIndex = 18
        Me.etq_SUnitEndLeft.Text = "mm"
        Me.etq_SUnitEndLeft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SEndLeft
        '
        Me.txt_SEndLeft.Location = New System.Drawing.Point(174, 103)
        Me.txt_SEndLeft.Name = "txt_SEndLeft"
        Me.txt_SEndLeft.Size = New System.Drawing.Size(55, 20)
        Me.txt_SEndLeft.TabIndex = 17
        '
        'opt_SRightEndImposed
        '
        Me.opt_SRightEndImposed.AutoSize = True
        Me.opt_SRightEndImposed.Location = New System.Drawing.Point(15, 139)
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
        Me.opt_SLeftEndImposed.Location = New System.Drawing.Point(15, 76)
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
        Me.etq_SEndRight.Location = New System.Drawing.Point(6, 169)
        Me.etq_SEndRight.Name = "etq_SEndRight"
        Me.etq_SEndRight.Size = New System.Drawing.Size(162, 20)
        Me.etq_SEndRight.TabIndex = 8
        Me.etq_SEndRight.Text = "etq_SEndRight"
        Me.etq_SEndRight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitEndRight
        '
        Me.etq_SUnitEndRight.AutoSize = True
        Me.etq_SUnitEndRight.Location = New System.Drawing.Point(235, 172)
        Me.etq_SUnitEndRight.Name = "etq_SUnitEndRight"
        Me.etq_SUnitEndRight.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitEndRight.TabIndex = 7
        Me.etq_SUnitEndRight.Text = "mm"
        Me.etq_SUnitEndRight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SEndRight
        '
        Me.txt_SEndRight.Location = New System.Drawing.Point(174, 169)
        Me.txt_SEndRight.Name = "txt_SEndRight"
        Me.txt_SEndRight.Size = New System.Drawing.Size(55, 20)
        Me.txt_SEndRight.TabIndex = 6
        '
        'grp_SOuvertures
        '
        Me.grp_SOuvertures.Controls.Add(Me.etq_SDiametre)
        Me.grp_SOuvertures.Controls.Add(Me.etq_SUnitDiametre)
        Me.grp_SOuvertures.Controls.Add(Me.txt_SDiametre)
        Me.grp_SOuvertures.Controls.Add(Me.opt_SDiametreVariable)
        Me.grp_SOuvertures.Controls.Add(Me.opt_SDiametreConstant)
        Me.grp_SOuvertures.Controls.Add(Me.etq_SDiametreE)
        Me.grp_SOuvertures.Controls.Add(Me.etq_SUnitDiametreE)
        Me.grp_SOuvertures.Controls.Add(Me.txt_SDiametreE)
        Me.grp_SOuvertures.Controls.Add(Me.etq_SEntraxe)
        Me.grp_SOuvertures.Controls.Add(Me.etq_SUnitEntraxe)
        Me.grp_SOuvertures.Controls.Add(Me.txt_SEntraxe)
        Me.grp_SOuvertures.Controls.Add(Me.etq_SDiametreO)
        Me.grp_SOuvertures.Controls.Add(Me.etq_SUnitDiametreO)
        Me.grp_SOuvertures.Controls.Add(Me.txt_SDiametreO)
        Me.grp_SOuvertures.Location = New System.Drawing.Point(6, 112)
        Me.grp_SOuvertures.Name = "grp_SOuvertures"
        Me.grp_SOuvertures.Size = New System.Drawing.Size(272, 200)
        Me.grp_SOuvertures.TabIndex = 2
        Me.grp_SOuvertures.TabStop = False
        Me.grp_SOuvertures.Text = "grp_SOuvertures"
        '
        'etq_SDiametre
        '
        Me.etq_SDiametre.Location = New System.Drawing.Point(6, 77)
        Me.etq_SDiametre.Name = "etq_SDiametre"
        Me.etq_SDiametre.Size = New System.Drawing.Size(162, 20)
        Me.etq_SDiametre.TabIndex = 19
        Me.etq_SDiametre.Text = "etq_SDiametre"
        Me.etq_SDiametre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitDiametre
        '
        Me.etq_SUnitDiametre.AutoSize = True
        Me.etq_SUnitDiametre.Location = New System.Drawing.Point(235, 80)
        Me.etq_SUnitDiametre.Name = "etq_SUnitDiametre"
        Me.etq_SUnitDiametre.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitDiametre.TabIndex = 18
        Me.etq_SUnitDiametre.Text = "mm"
        Me.etq_SUnitDiametre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SDiametre
        '
        Me.txt_SDiametre.Location = New System.Drawing.Point(174, 77)
        Me.txt_SDiametre.Name = "txt_SDiametre"
        Me.txt_SDiametre.Size = New System.Drawing.Size(55, 20)
        Me.txt_SDiametre.TabIndex = 17
        '
        'opt_SDiametreVariable
        '
        Me.opt_SDiametreVariable.AutoSize = True
        Me.opt_SDiametreVariable.Location = New System.Drawing.Point(15, 113)
        Me.opt_SDiametreVariable.Name = "opt_SDiametreVariable"
        Me.opt_SDiametreVariable.Size = New System.Drawing.Size(133, 17)
        Me.opt_SDiametreVariable.TabIndex = 16
        Me.opt_SDiametreVariable.TabStop = True
        Me.opt_SDiametreVariable.Text = "opt_SDiametreVariable"
        Me.opt_SDiametreVariable.UseVisualStyleBackColor = True
        '
        'opt_SDiametreConstant
        '
        Me.opt_SDiametreConstant.AutoSize = True
        Me.opt_SDiametreConstant.Location = New System.Drawing.Point(15, 50)
        Me.opt_SDiametreConstant.Name = "opt_SDiametreConstant"
        Me.opt_SDiametreConstant.Size = New System.Drawing.Size(137, 17)
        Me.opt_SDiametreConstant.TabIndex = 15
        Me.opt_SDiametreConstant.TabStop = True
        Me.opt_SDiametreConstant.Text = "opt_SDiametreConstant"
        Me.opt_SDiametreConstant.UseVisualStyleBackColor = True
        '
        'etq_SDiametreE
        '
        Me.etq_SDiametreE.Location = New System.Drawing.Point(6, 164)
        Me.etq_SDiametreE.Name = "etq_SDiametreE"
        Me.etq_SDiametreE.Size = New System.Drawing.Size(162, 20)
        Me.etq_SDiametreE.TabIndex = 14
        Me.etq_SDiametreE.Text = "etq_SDiametreE"
        Me.etq_SDiametreE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitDiametreE
        '
        Me.etq_SUnitDiametreE.AutoSize = True
        Me.etq_SUnitDiametreE.Location = New System.Drawing.Point(235, 167)
        Me.etq_SUnitDiametreE.Name = "etq_SUnitDiametreE"
        Me.etq_SUnitDiametreE.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitDiametreE.TabIndex = 13
        Me.etq_SUnitDiametreE.Text = "mm"
        Me.etq_SUnitDiametreE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SDiametreE
        '
        Me.txt_SDiametreE.Location = New System.Drawing.Point(174, 164)
        Me.txt_SDiametreE.Name = "txt_SDiametreE"
        Me.txt_SDiametreE.Size = New System.Drawing.Size(55, 20)
        Me.txt_SDiametreE.TabIndex = 12
        '
        'etq_SEntraxe
        '
        Me.etq_SEntraxe.Location = New System.Drawing.Point(6, 19)
        Me.etq_SEntraxe.Name = "etq_SEntraxe"
        Me.etq_SEntraxe.Size = New System.Drawing.Size(162, 20)
        Me.etq_SEntraxe.TabIndex = 11
        Me.etq_SEntraxe.Text = "etq_SEntraxe"
        Me.etq_SEntraxe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitEntraxe
        '
        Me.etq_SUnitEntraxe.AutoSize = True
        Me.etq_SUnitEntraxe.Location = New System.Drawing.Point(235, 22)
        Me.etq_SUnitEntraxe.Name = "etq_SUnitEntraxe"
        Me.etq_SUnitEntraxe.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitEntraxe.TabIndex = 10
        Me.etq_SUnitEntraxe.Text = "mm"
        Me.etq_SUnitEntraxe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SEntraxe
        '
        Me.txt_SEntraxe.Location = New System.Drawing.Point(174, 19)
        Me.txt_SEntraxe.Name = "txt_SEntraxe"
        Me.txt_SEntraxe.Size = New System.Drawing.Size(55, 20)
        Me.txt_SEntraxe.TabIndex = 9
        '
        'etq_SDiametreO
        '
        Me.etq_SDiametreO.Location = New System.Drawing.Point(6, 143)
        Me.etq_SDiametreO.Name = "etq_SDiametreO"
        Me.etq_SDiametreO.Size = New System.Drawing.Size(162, 20)
        Me.etq_SDiametreO.TabIndex = 8
        Me.etq_SDiametreO.Text = "etq_SDiametreO"
        Me.etq_SDiametreO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitDiametreO
        '
        Me.etq_SUnitDiametreO.AutoSize = True
        Me.etq_SUnitDiametreO.Location = New System.Drawing.Point(235, 146)
        Me.etq_SUnitDiametreO.Name = "etq_SUnitDiametreO"
        Me.etq_SUnitDiametreO.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitDiametreO.TabIndex = 7
        Me.etq_SUnitDiametreO.Text = "mm"
        Me.etq_SUnitDiametreO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SDiametreO
        '
        Me.txt_SDiametreO.Location = New System.Drawing.Point(174, 143)
        Me.txt_SDiametreO.Name = "txt_SDiametreO"
        Me.txt_SDiametreO.Size = New System.Drawing.Size(55, 20)
        Me.txt_SDiametreO.TabIndex = 6
        '
        'grp_SDimensions
        '
        Me.grp_SDimensions.Controls.Add(Me.etq_SHauteurE)
        Me.grp_SDimensions.Controls.Add(Me.etq_SUnitHauteurE)
        Me.grp_SDimensions.Controls.Add(Me.txt_SHauteurE)
        Me.grp_SDimensions.Controls.Add(Me.etq_SHauteurO)
        Me.grp_SDimensions.Controls.Add(Me.etq_SUnitHauteurO)
        Me.grp_SDimensions.Controls.Add(Me.txt_SHauteurO)
        Me.grp_SDimensions.Controls.Add(Me.etq_SPortee)
        Me.grp_SDimensions.Controls.Add(Me.etq_SUnitPortee)
        Me.grp_SDimensions.Controls.Add(Me.txt_SPortee)
        Me.grp_SDimensions.Location = New System.Drawing.Point(6, 6)
        Me.grp_SDimensions.Name = "grp_SDimensions"
        Me.grp_SDimensions.Size = New System.Drawing.Size(272, 100)
        Me.grp_SDimensions.TabIndex = 1
        Me.grp_SDimensions.TabStop = False
        Me.grp_SDimensions.Text = "grp_SDimensions"
        '
        'etq_SHauteurE
        '
        Me.etq_SHauteurE.Location = New System.Drawing.Point(6, 66)
        Me.etq_SHauteurE.Name = "etq_SHauteurE"
        Me.etq_SHauteurE.Size = New System.Drawing.Size(162, 20)
        Me.etq_SHauteurE.TabIndex = 11
        Me.etq_SHauteurE.Text = "etq_SHauteurE"
        Me.etq_SHauteurE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitHauteurE
        '
        Me.etq_SUnitHauteurE.AutoSize = True
        Me.etq_SUnitHauteurE.Location = New System.Drawing.Point(235, 69)
        Me.etq_SUnitHauteurE.Name = "etq_SUnitHauteurE"
        Me.etq_SUnitHauteurE.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitHauteurE.TabIndex = 10
        Me.etq_SUnitHauteurE.Text = "mm"
        Me.etq_SUnitHauteurE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SHauteurE
        '
        Me.txt_SHauteurE.Location = New System.Drawing.Point(174, 66)
        Me.txt_SHauteurE.Name = "txt_SHauteurE"
        Me.txt_SHauteurE.Size = New System.Drawing.Size(55, 20)
        Me.txt_SHauteurE.TabIndex = 9
        '
        'etq_SHauteurO
        '
        Me.etq_SHauteurO.Location = New System.Drawing.Point(6, 45)
        Me.etq_SHauteurO.Name = "etq_SHauteurO"
        Me.etq_SHauteurO.Size = New System.Drawing.Size(162, 20)
        Me.etq_SHauteurO.TabIndex = 8
        Me.etq_SHauteurO.Text = "etq_SHauteurO"
        Me.etq_SHauteurO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'etq_SUnitHauteurO
        '
        Me.etq_SUnitHauteurO.AutoSize = True
        Me.etq_SUnitHauteurO.Location = New System.Drawing.Point(235, 48)
        Me.etq_SUnitHauteurO.Name = "etq_SUnitHauteurO"
        Me.etq_SUnitHauteurO.Size = New System.Drawing.Size(23, 13)
        Me.etq_SUnitHauteurO.TabIndex = 7
        Me.etq_SUnitHauteurO.Text = "mm"
        Me.etq_SUnitHauteurO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SHauteurO
        '
        Me.txt_SHauteurO.Location = New System.Drawing.Point(174, 45)
        Me.txt_SHauteurO.Name = "txt_SHauteurO"
        Me.txt_SHauteurO.Size = New System.Drawing.Size(55, 20)
        Me.txt_SHauteurO.TabIndex = 6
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
        'cmd_Decoupe
        '
        Me.cmd_Decoupe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Decoupe.Location = New System.Drawing.Point(12, 641)
        Me.cmd_Decoupe.Name = "cmd_Decoupe"
        Me.cmd_Decoupe.Size = New System.Drawing.Size(156, 24)
        Me.cmd_Decoupe.TabIndex = 29
        Me.cmd_Decoupe.Text = "Afficher la découpe"
        Me.cmd_Decoupe.UseVisualStyleBackColor = True
        '
        'img_Expert
        '
        Me.img_Expert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.img_Expert.Image = CType(resources.GetObject("img_Expert.Image"), System.Drawing.Image)
        Me.img_Expert.Location = New System.Drawing.Point(174, 641)
        Me.img_Expert.Name = "img_Expert"
        Me.img_Expert.Size = New System.Drawing.Size(25, 26)
        Me.img_Expert.TabIndex = 30
        Me.img_Expert.TabStop = False
        '
        'chk_AfficherDecoupe
        '
        Me.chk_AfficherDecoupe.AutoSize = True
        Me.chk_AfficherDecoupe.Location = New System.Drawing.Point(208, 645)
        Me.chk_AfficherDecoupe.Name = "chk_AfficherDecoupe"
        Me.chk_AfficherDecoupe.Size = New System.Drawing.Size(130, 17)
        Me.chk_AfficherDecoupe.TabIndex = 31
        Me.chk_AfficherDecoupe.Text = "chk_AfficherDecoupe"
        Me.chk_AfficherDecoupe.UseVisualStyleBackColor = True
        '
        'Frm_DecoupeHVariable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(885, 677)
        Me.Controls.Add(Me.chk_AfficherDecoupe)
        Me.Controls.Add(Me.img_Expert)
        Me.Controls.Add(Me.cmd_Decoupe)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.grp_Dessin)
        Me.Controls.Add(Me.cmd_Precedent)
        Me.Controls.Add(Me.cmd_Annuler)
        Me.Controls.Add(Me.cmd_Valider)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider.SetHelpKeyword(Me, "134")
        Me.HelpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_DecoupeHVariable"
        Me.HelpProvider.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_DecoupeHVariable"
        Me.grp_Dessin.ResumeLayout(False)
        CType(Me.img_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.Tab_Assistance.ResumeLayout(False)
        Me.grp_WOptions.ResumeLayout(False)
        Me.grp_WOptions.PerformLayout()
        Me.grp_WTypeDecoupe.ResumeLayout(False)
        Me.grp_WTypeDecoupe.PerformLayout()
        CType(Me.Grid_Solutions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_WDimensions.ResumeLayout(False)
        Me.grp_WDimensions.PerformLayout()
        Me.Tab_Solution.ResumeLayout(False)
        Me.grp_SDecoupe.ResumeLayout(False)
        Me.grp_SDecoupe.PerformLayout()
        Me.grp_Solution.ResumeLayout(False)
        Me.grp_Solution.PerformLayout()
        Me.grp_SMontantsExtremites.ResumeLayout(False)
        Me.grp_SMontantsExtremites.PerformLayout()
        Me.grp_SOuvertures.ResumeLayout(False)
        Me.grp_SOuvertures.PerformLayout()
        Me.grp_SDimensions.ResumeLayout(False)
        Me.grp_SDimensions.PerformLayout()
        CType(Me.img_Expert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
