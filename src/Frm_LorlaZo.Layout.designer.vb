Partial Class Frm_LorlaZo
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_LorlaZo))
        Me.BarreMenuMain = New System.Windows.Forms.MenuStrip
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFileNew = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFileOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuFileImport = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFileImportFileACB = New System.Windows.Forms.ToolStripMenuItem
        Me.FileSeparateur0Menu = New System.Windows.Forms.ToolStripSeparator
        Me.MenuMemoire01 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuMemoire02 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuMemoire03 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuMemoire04 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuMemoire05 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuMemoire06 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuMemoire07 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuMemoire08 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuMemoire09 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuMemoire10 = New System.Windows.Forms.ToolStripMenuItem
        Me.FileSeparateur1Menu = New System.Windows.Forms.ToolStripSeparator
        Me.MenuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuEditer = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuEditerBaseGoujons = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuEditerBaseHILTI = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuEditerBaseBacs = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuEditerBaseProfiles = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOutilsNEW = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSoftConfiguration = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuSoftOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOutils = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOutilsParametresDecoupe = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOutilsLimitations = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOptionsLimitationsPhysiques = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOptionsCalculFeu = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOptionsDataBases = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuOutilsOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuOutilsGamma = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOutilsNorme = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOptionsReductions = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMain = New System.Windows.Forms.ToolStrip
        Me.Btn_Save = New System.Windows.Forms.ToolStripButton
        Me.Btn_Open = New System.Windows.Forms.ToolStripButton
        Me.FirstSep = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip_References = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip_Implantation = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip_Section = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip_Geometrie = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip_DecoupeLWO = New System.Windows.Forms.ToolStripButton
        Me.btn_Decoupe = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip_Dalle = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip_Ouvertures = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip_RaidissageLWONEW = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip_Maintiens = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip_OOblongue = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip_Chargement = New System.Windows.Forms.ToolStripButton
        Me.btn_GammaFacteurs = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip_Combinaisons = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip_Hivoss = New System.Windows.Forms.ToolStripButton
        Me.Btn_NormeAcier = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip_Calcul = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip_NoteDeCalcul = New System.Windows.Forms.ToolStripButton
        Me.Btn_TEST = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip_Config = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip_Options = New System.Windows.Forms.ToolStripButton
        Me.Btn_PriroNor = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip_Fleches = New System.Windows.Forms.ToolStripButton
        Me.ImgListMain = New System.Windows.Forms.ImageList(Me.components)
        Me.HelpProviderForm = New System.Windows.Forms.HelpProvider
        Me.VScrollBar = New System.Windows.Forms.VScrollBar
        Me.ToolBarGraphique = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.Btn_ZoomPlus2 = New System.Windows.Forms.ToolStripButton
        Me.Btn_ZoomMoins2 = New System.Windows.Forms.ToolStripButton
        Me.Btn_NoZoom2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.Btn_Expert = New System.Windows.Forms.ToolStripButton
        Me.TlbGraphiqueSeparatorExpert = New System.Windows.Forms.ToolStripSeparator
        Me.Btn_Cotations = New System.Windows.Forms.ToolStripButton
        Me.Btn_AfficheSupport = New System.Windows.Forms.ToolStripButton
        Me.Btn_DrawConnexion = New System.Windows.Forms.ToolStripButton
        Me.Btn_NumerotationOuvertures = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.Btn_Copy = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.Btn_ExportBIM = New System.Windows.Forms.ToolStripButton
        Me.HScrollBar = New System.Windows.Forms.HScrollBar
        Me.etq_TipPosition = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.etq_TipInfo = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.ContextMenuOnglets = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnu_Save = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxMnu_Dupliquer = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxMnu_DupliquerLWO = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxMnu_Fermer = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.OpenFileDialogMain = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialogMain = New System.Windows.Forms.SaveFileDialog
        Me.ContextMenuOuvertures = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuStripFilledCell = New System.Windows.Forms.ToolStripMenuItem
        Me.PanelMain = New System.Windows.Forms.Panel
        Me.Btn_Close = New System.Windows.Forms.Button
        Me.PanelTest = New System.Windows.Forms.Panel
        Me.etq_Scroll = New System.Windows.Forms.Label
        Me.etq_Test = New System.Windows.Forms.Label
        Me.etq_Info = New System.Windows.Forms.Label
        Me.etq_Info2 = New System.Windows.Forms.Label
        Me.etq_Red = New System.Windows.Forms.Label
        Me.etq_Info3 = New System.Windows.Forms.Label
        Me.etq_Reach = New System.Windows.Forms.Label
        Me.img_Main = New System.Windows.Forms.PictureBox
        Me.ToolTip_BtnClose = New System.Windows.Forms.ToolTip(Me.components)
        Me.Chk_DataBase = New System.Windows.Forms.CheckBox
        Me.BarreMenuMain.SuspendLayout()
        Me.ToolsMain.SuspendLayout()
        Me.ToolBarGraphique.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.ContextMenuOnglets.SuspendLayout()
        Me.ContextMenuOuvertures.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.PanelTest.SuspendLayout()
        CType(Me.img_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarreMenuMain
        '
        Me.BarreMenuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile, Me.MenuEditer, Me.MenuOutilsNEW, Me.MenuOutils, Me.ToolStripMenuItem1})
        Me.BarreMenuMain.Location = New System.Drawing.Point(0, 0)
        Me.BarreMenuMain.Name = "BarreMenuMain"
        Me.BarreMenuMain.Size = New System.Drawing.Size(919, 24)
        Me.BarreMenuMain.TabIndex = 8
        Me.BarreMenuMain.Text = "MenuStrip1"
        '
        'MenuFile
        '
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFileNew, Me.MenuFileOpen, Me.MenuFileSave, Me.MenuFileSaveAs, Me.ToolStripSeparator10, Me.MenuFileImport, Me.FileSeparateur0Menu, Me.MenuMemoire01, Me.MenuMemoire02, Me.MenuMemoire03, Me.MenuMemoire04, Me.MenuMemoire05, Me.MenuMemoire06, Me.MenuMemoire07, Me.MenuMemoire08, Me.MenuMemoire09, Me.MenuMemoire10, Me.FileSeparateur1Menu, Me.MenuFileExit})
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.Size = New System.Drawing.Size(37, 20)
        Me.MenuFile.Text = "File"
        '
        'MenuFileNew
        '
        Me.MenuFileNew.Image = CType(resources.GetObject("MenuFileNew.Image"), System.Drawing.Image)
        Me.MenuFileNew.Name = "MenuFileNew"
        Me.MenuFileNew.Size = New System.Drawing.Size(134, 22)
        Me.MenuFileNew.Text = "New"
        '
        'MenuFileOpen
        '
        Me.MenuFileOpen.Image = CType(resources.GetObject("MenuFileOpen.Image"), System.Drawing.Image)
        Me.MenuFileOpen.Name = "MenuFileOpen"
        Me.MenuFileOpen.Size = New System.Drawing.Size(134, 22)
        Me.MenuFileOpen.Text = "ggggOpen"
        '
        'MenuFileSave
        '
        Me.MenuFileSave.Image = CType(resources.GetObject("MenuFileSave.Image"), System.Drawing.Image)
        Me.MenuFileSave.Name = "MenuFileSave"
        Me.MenuFileSave.Size = New System.Drawing.Size(134, 22)
        Me.MenuFileSave.Text = "Save"
        '
        'MenuFileSaveAs
        '
        Me.MenuFileSaveAs.Name = "MenuFileSaveAs"
        Me.MenuFileSaveAs.Size = New System.Drawing.Size(134, 22)
        Me.MenuFileSaveAs.Text = "Save As"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(131, 6)
        '
        'MenuFileImport
        '
        Me.MenuFileImport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFileImportFileACB})
        Me.MenuFileImport.Name = "MenuFileImport"
        Me.MenuFileImport.Size = New System.Drawing.Size(134, 22)
        Me.MenuFileImport.Text = "ggImport"
        '
        'MenuFileImportFileACB
        '
        Me.MenuFileImportFileACB.Image = CType(resources.GetObject("MenuFileImportFileACB.Image"), System.Drawing.Image)
        Me.MenuFileImportFileACB.Name = "MenuFileImportFileACB"
        Me.MenuFileImportFileACB.Size = New System.Drawing.Size(129, 22)
        Me.MenuFileImportFileACB.Text = "ggFileACB"
        '
        'FileSeparateur0Menu
        '
        Me.FileSeparateur0Menu.Name = "FileSeparateur0Menu"
        Me.FileSeparateur0Menu.Size = New System.Drawing.Size(131, 6)
        '
        'MenuMemoire01
        '
        Me.MenuMemoire01.Name = "MenuMemoire01"
        Me.MenuMemoire01.Size = New System.Drawing.Size(134, 22)
        Me.MenuMemoire01.Text = "Memoire1"
        '
        'MenuMemoire02
        '
        Me.MenuMemoire02.Name = "MenuMemoire02"
        Me.MenuMemoire02.Size = New System.Drawing.Size(134, 22)
        Me.MenuMemoire02.Text = "Memoire2"
        '
        'MenuMemoire03
        '
        Me.MenuMemoire03.Name = "MenuMemoire03"
        Me.MenuMemoire03.Size = New System.Drawing.Size(134, 22)
        Me.MenuMemoire03.Text = "Memoire3"
        '
        'MenuMemoire04
        '
        Me.MenuMemoire04.Name = "MenuMemoire04"
        Me.MenuMemoire04.Size = New System.Drawing.Size(134, 22)
        Me.MenuMemoire04.Text = "Memoire4"
        '
        'MenuMemoire05
        '
        Me.MenuMemoire05.Name = "MenuMemoire05"
        Me.MenuMemoire05.Size = New System.Drawing.Size(134, 22)
        Me.MenuMemoire05.Text = "Memoire5"
        '
        'MenuMemoire06
        '
        Me.MenuMemoire06.Name = "MenuMemoire06"
        Me.MenuMemoire06.Size = New System.Drawing.Size(134, 22)
        Me.MenuMemoire06.Text = "Memoire6"
        '
        'MenuMemoire07
        '
        Me.MenuMemoire07.Name = "MenuMemoire07"
        Me.MenuMemoire07.Size = New System.Drawing.Size(134, 22)
        Me.MenuMemoire07.Text = "Memoire7"
        '
        'MenuMemoire08
        '
        Me.MenuMemoire08.Name = "MenuMemoire08"
        Me.MenuMemoire08.Size = New System.Drawing.Size(134, 22)
        Me.MenuMemoire08.Text = "Memoire8"
        '
        'MenuMemoire09
        '
        Me.MenuMemoire09.Name = "MenuMemoire09"
        Me.MenuMemoire09.Size = New System.Drawing.Size(134, 22)
        Me.MenuMemoire09.Text = "Memoire9"
        '
        'MenuMemoire10
        '
        Me.MenuMemoire10.Name = "MenuMemoire10"
        Me.MenuMemoire10.Size = New System.Drawing.Size(134, 22)
        Me.MenuMemoire10.Text = "Memoire10"
        '
        'FileSeparateur1Menu
        '
        Me.FileSeparateur1Menu.Name = "FileSeparateur1Menu"
        Me.FileSeparateur1Menu.Size = New System.Drawing.Size(131, 6)
        '
        'MenuFileExit
        '
        Me.MenuFileExit.Name = "MenuFileExit"
        Me.MenuFileExit.Size = New System.Drawing.Size(134, 22)
        Me.MenuFileExit.Text = "Exit"
        '
        'MenuEditer
        '
        Me.MenuEditer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEditerBaseGoujons, Me.MenuEditerBaseHILTI, Me.MenuEditerBaseBacs, Me.ToolStripMenuItem3, Me.MenuEditerBaseProfiles})
        Me.MenuEditer.Name = "MenuEditer"
        Me.MenuEditer.Size = New System.Drawing.Size(56, 20)
        Me.MenuEditer.Text = "Edition"
        '
        'MenuEditerBaseGoujons
        '
        Me.MenuEditerBaseGoujons.Image = CType(resources.GetObject("MenuEditerBaseGoujons.Image"), System.Drawing.Image)
        Me.MenuEditerBaseGoujons.Name = "MenuEditerBaseGoujons"
        Me.MenuEditerBaseGoujons.Size = New System.Drawing.Size(272, 22)
        Me.MenuEditerBaseGoujons.Text = "Editer le fichier des connecteurs"
        '
        'MenuEditerBaseHILTI
        '
        Me.MenuEditerBaseHILTI.Image = CType(resources.GetObject("MenuEditerBaseHILTI.Image"), System.Drawing.Image)
        Me.MenuEditerBaseHILTI.Name = "MenuEditerBaseHILTI"
        Me.MenuEditerBaseHILTI.Size = New System.Drawing.Size(272, 22)
        Me.MenuEditerBaseHILTI.Text = "Editer le Fichier des connecteurs HILTI"
        '
        'MenuEditerBaseBacs
        '
        Me.MenuEditerBaseBacs.Image = CType(resources.GetObject("MenuEditerBaseBacs.Image"), System.Drawing.Image)
        Me.MenuEditerBaseBacs.Name = "MenuEditerBaseBacs"
        Me.MenuEditerBaseBacs.Size = New System.Drawing.Size(272, 22)
        Me.MenuEditerBaseBacs.Text = "Editer le fichier des bacs acier"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(269, 6)
        '
        'MenuEditerBaseProfiles
        '
        Me.MenuEditerBaseProfiles.Image = CType(resources.GetObject("MenuEditerBaseProfiles.Image"), System.Drawing.Image)
        Me.MenuEditerBaseProfiles.Name = "MenuEditerBaseProfiles"
        Me.MenuEditerBaseProfiles.Size = New System.Drawing.Size(272, 22)
        Me.MenuEditerBaseProfiles.Text = "Editer la base des profilés"
        '
        'MenuOutilsNEW
        '
        Me.MenuOutilsNEW.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSoftConfiguration, Me.ToolStripSeparator7, Me.MenuSoftOptions})
        Me.MenuOutilsNEW.Name = "MenuOutilsNEW"
        Me.MenuOutilsNEW.Size = New System.Drawing.Size(85, 20)
        Me.MenuOutilsNEW.Text = "NewOptions"
        '
        'MenuSoftConfiguration
        '
        Me.MenuSoftConfiguration.Name = "MenuSoftConfiguration"
        Me.MenuSoftConfiguration.Size = New System.Drawing.Size(172, 22)
        Me.MenuSoftConfiguration.Text = "Soft Configuration"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(169, 6)
        '
        'MenuSoftOptions
        '
        Me.MenuSoftOptions.Name = "MenuSoftOptions"
        Me.MenuSoftOptions.Size = New System.Drawing.Size(172, 22)
        Me.MenuSoftOptions.Text = "Soft Options"
        '
        'MenuOutils
        '
        Me.MenuOutils.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOutilsParametresDecoupe, Me.MenuOutilsLimitations, Me.MenuOptionsLimitationsPhysiques, Me.MenuOptionsCalculFeu, Me.MenuOptionsDataBases, Me.ToolStripMenuItem2, Me.MenuOutilsOptions, Me.ToolStripSeparator5, Me.MenuOutilsGamma, Me.MenuOutilsNorme, Me.MenuOptionsReductions})
        Me.MenuOutils.Name = "MenuOutils"
        Me.MenuOutils.Size = New System.Drawing.Size(61, 20)
        Me.MenuOutils.Text = "Options"
        '
        'MenuOutilsParametresDecoupe
        '
        Me.MenuOutilsParametresDecoupe.Name = "MenuOutilsParametresDecoupe"
        Me.MenuOutilsParametresDecoupe.Size = New System.Drawing.Size(229, 22)
        Me.MenuOutilsParametresDecoupe.Text = "Parametres de découpe"
        '
        'MenuOutilsLimitations
        '
        Me.MenuOutilsLimitations.Name = "MenuOutilsLimitations"
        Me.MenuOutilsLimitations.Size = New System.Drawing.Size(229, 22)
        Me.MenuOutilsLimitations.Text = "Limitations"
        '
        'MenuOptionsLimitationsPhysiques
        '
        Me.MenuOptionsLimitationsPhysiques.Name = "MenuOptionsLimitationsPhysiques"
        Me.MenuOptionsLimitationsPhysiques.Size = New System.Drawing.Size(229, 22)
        Me.MenuOptionsLimitationsPhysiques.Text = "Limitations Physiques"
        '
        'MenuOptionsCalculFeu
        '
        Me.MenuOptionsCalculFeu.Name = "MenuOptionsCalculFeu"
        Me.MenuOptionsCalculFeu.Size = New System.Drawing.Size(229, 22)
        Me.MenuOptionsCalculFeu.Text = "Paramètres calcul feu"
        '
        'MenuOptionsDataBases
        '
        Me.MenuOptionsDataBases.Name = "MenuOptionsDataBases"
        Me.MenuOptionsDataBases.Size = New System.Drawing.Size(229, 22)
        Me.MenuOptionsDataBases.Text = "Paramètres bases de données"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(226, 6)
        '
        'MenuOutilsOptions
        '
        Me.MenuOutilsOptions.Name = "MenuOutilsOptions"
        Me.MenuOutilsOptions.Size = New System.Drawing.Size(229, 22)
        Me.MenuOutilsOptions.Text = "Configuration"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(226, 6)
        '
        'MenuOutilsGamma
        '
        Me.MenuOutilsGamma.Name = "MenuOutilsGamma"
        Me.MenuOutilsGamma.Size = New System.Drawing.Size(229, 22)
        Me.MenuOutilsGamma.Text = "Gamma"
        '
        'MenuOutilsNorme
        '
        Me.MenuOutilsNorme.Name = "MenuOutilsNorme"
        Me.MenuOutilsNorme.Size = New System.Drawing.Size(229, 22)
        Me.MenuOutilsNorme.Text = "Norme"
        '
        'MenuOptionsReductions
        '
        Me.MenuOptionsReductions.Name = "MenuOptionsReductions"
        Me.MenuOptionsReductions.Size = New System.Drawing.Size(229, 22)
        Me.MenuOptionsReductions.Text = "Réductions imposées"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuHelp, Me.MenuAbout})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem1.Text = "?"
        '
        'MenuHelp
        '
        Me.MenuHelp.Image = CType(resources.GetObject("MenuHelp.Image"), System.Drawing.Image)
        Me.MenuHelp.Name = "MenuHelp"
        Me.MenuHelp.Size = New System.Drawing.Size(138, 22)
        Me.MenuHelp.Text = "Help"
        '
        'MenuAbout
        '
        Me.MenuAbout.Name = "MenuAbout"
        Me.MenuAbout.Size = New System.Drawing.Size(138, 22)
        Me.MenuAbout.Text = "A propos de"
        '
        'ToolsMain
        '
        Me.ToolsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Btn_Save, Me.Btn_Open, Me.FirstSep, Me.ToolStrip_Nouveau, Me.ToolStripSeparator1, Me.ToolStrip_References, Me.ToolStripSeparator3, Me.ToolStrip_Implantation, Me.ToolStrip_Section, Me.ToolStrip_Geometrie, Me.ToolStrip_DecoupeLWO, Me.btn_Decoupe, Me.ToolStrip_Dalle, Me.ToolStrip_Ouvertures, Me.ToolStrip_RaidissageLWONEW, Me.ToolStrip_Maintiens, Me.ToolStrip_OOblongue, Me.ToolStripSeparator2, Me.ToolStrip_Chargement, Me.btn_GammaFacteurs, Me.ToolStrip_Combinaisons, Me.ToolStrip_Hivoss, Me.Btn_NormeAcier, Me.ToolStripSeparator4, Me.ToolStrip_Calcul, Me.ToolStrip_NoteDeCalcul, Me.Btn_TEST, Me.ToolStrip_Config, Me.ToolStrip_Options, Me.Btn_PriroNor, Me.ToolStrip_Fleches})
        Me.ToolsMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolsMain.Location = New System.Drawing.Point(0, 24)
        Me.ToolsMain.Name = "ToolsMain"
        Me.ToolsMain.Size = New System.Drawing.Size(919, 31)
        Me.ToolsMain.TabIndex = 9
        Me.ToolsMain.Text = "ToolStrip1"
        '
        'Btn_Save
        '
        Me.Btn_Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_Save.Image = CType(resources.GetObject("Btn_Save.Image"), System.Drawing.Image)
        Me.Btn_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_Save.Name = "Btn_Save"
        Me.Btn_Save.Size = New System.Drawing.Size(28, 28)
        Me.Btn_Save.Text = "ToolStripButton2"
        '
        'Btn_Open
        '
        Me.Btn_Open.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_Open.Image = CType(resources.GetObject("Btn_Open.Image"), System.Drawing.Image)
        Me.Btn_Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_Open.Name = "Btn_Open"
        Me.Btn_Open.Size = New System.Drawing.Size(28, 28)
        Me.Btn_Open.Text = "ToolStripButton2"
        '
        'FirstSep
        '
        Me.FirstSep.Name = "FirstSep"
        Me.FirstSep.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStrip_Nouveau
        '
        Me.ToolStrip_Nouveau.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Nouveau.Image = CType(resources.GetObject("ToolStrip_Nouveau.Image"), System.Drawing.Image)
        Me.ToolStrip_Nouveau.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Nouveau.Name = "ToolStrip_Nouveau"
        Me.ToolStrip_Nouveau.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Nouveau.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStrip_References
        '
        Me.ToolStrip_References.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_References.Image = CType(resources.GetObject("ToolStrip_References.Image"), System.Drawing.Image)
        Me.ToolStrip_References.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_References.Name = "ToolStrip_References"
        Me.ToolStrip_References.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_References.Text = "ToolStripButton6"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStrip_Implantation
        '
        Me.ToolStrip_Implantation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Implantation.Image = CType(resources.GetObject("ToolStrip_Implantation.Image"), System.Drawing.Image)
        Me.ToolStrip_Implantation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Implantation.Name = "ToolStrip_Implantation"
        Me.ToolStrip_Implantation.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Implantation.Text = "ToolStripButton2"
        '
        'ToolStrip_Section
        '
        Me.ToolStrip_Section.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Section.Image = CType(resources.GetObject("ToolStrip_Section.Image"), System.Drawing.Image)
        Me.ToolStrip_Section.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Section.Name = "ToolStrip_Section"
        Me.ToolStrip_Section.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Section.Text = "ToolStripButton2"
        '
        'ToolStrip_Geometrie
        '
        Me.ToolStrip_Geometrie.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Geometrie.Image = CType(resources.GetObject("ToolStrip_Geometrie.Image"), System.Drawing.Image)
        Me.ToolStrip_Geometrie.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Geometrie.Name = "ToolStrip_Geometrie"
        Me.ToolStrip_Geometrie.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Geometrie.Text = "ToolStripButton5"
        '
        'ToolStrip_DecoupeLWO
        '
        Me.ToolStrip_DecoupeLWO.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_DecoupeLWO.Image = CType(resources.GetObject("ToolStrip_DecoupeLWO.Image"), System.Drawing.Image)
        Me.ToolStrip_DecoupeLWO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_DecoupeLWO.Name = "ToolStrip_DecoupeLWO"
        Me.ToolStrip_DecoupeLWO.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_DecoupeLWO.Text = "ToolStripButton1"
        '
        'btn_Decoupe
        '
        Me.btn_Decoupe.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Decoupe.Image = CType(resources.GetObject("btn_Decoupe.Image"), System.Drawing.Image)
        Me.btn_Decoupe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Decoupe.Name = "btn_Decoupe"
        Me.btn_Decoupe.Size = New System.Drawing.Size(28, 28)
        Me.btn_Decoupe.Text = "ToolStripButton2"
        '
        'ToolStrip_Dalle
        '
        Me.ToolStrip_Dalle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Dalle.Image = CType(resources.GetObject("ToolStrip_Dalle.Image"), System.Drawing.Image)
        Me.ToolStrip_Dalle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Dalle.Name = "ToolStrip_Dalle"
        Me.ToolStrip_Dalle.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Dalle.Text = "ToolStripButton6"
        '
        'ToolStrip_Ouvertures
        '
        Me.ToolStrip_Ouvertures.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Ouvertures.Image = CType(resources.GetObject("ToolStrip_Ouvertures.Image"), System.Drawing.Image)
        Me.ToolStrip_Ouvertures.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Ouvertures.Name = "ToolStrip_Ouvertures"
        Me.ToolStrip_Ouvertures.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Ouvertures.Text = "ToolStripButton1"
        '
        'ToolStrip_RaidissageLWONEW
        '
        Me.ToolStrip_RaidissageLWONEW.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_RaidissageLWONEW.Image = CType(resources.GetObject("ToolStrip_RaidissageLWONEW.Image"), System.Drawing.Image)
        Me.ToolStrip_RaidissageLWONEW.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_RaidissageLWONEW.Name = "ToolStrip_RaidissageLWONEW"
        Me.ToolStrip_RaidissageLWONEW.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_RaidissageLWONEW.Text = "ToolStripButton1"
        '
        'ToolStrip_Maintiens
        '
        Me.ToolStrip_Maintiens.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Maintiens.Image = CType(resources.GetObject("ToolStrip_Maintiens.Image"), System.Drawing.Image)
        Me.ToolStrip_Maintiens.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Maintiens.Name = "ToolStrip_Maintiens"
        Me.ToolStrip_Maintiens.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Maintiens.Text = "ToolStripButton1"
        '
        'ToolStrip_OOblongue
        '
        Me.ToolStrip_OOblongue.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_OOblongue.Image = CType(resources.GetObject("ToolStrip_OOblongue.Image"), System.Drawing.Image)
        Me.ToolStrip_OOblongue.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_OOblongue.Name = "ToolStrip_OOblongue"
        Me.ToolStrip_OOblongue.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_OOblongue.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStrip_Chargement
        '
        Me.ToolStrip_Chargement.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Chargement.Image = CType(resources.GetObject("ToolStrip_Chargement.Image"), System.Drawing.Image)
        Me.ToolStrip_Chargement.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Chargement.Name = "ToolStrip_Chargement"
        Me.ToolStrip_Chargement.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Chargement.Text = "ToolStripButton4"
        '
        'btn_GammaFacteurs
        '
        Me.btn_GammaFacteurs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_GammaFacteurs.Image = CType(resources.GetObject("btn_GammaFacteurs.Image"), System.Drawing.Image)
        Me.btn_GammaFacteurs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_GammaFacteurs.Name = "btn_GammaFacteurs"
        Me.btn_GammaFacteurs.Size = New System.Drawing.Size(28, 28)
        Me.btn_GammaFacteurs.Text = "ToolStripButton2"
        '
        'ToolStrip_Combinaisons
        '
        Me.ToolStrip_Combinaisons.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Combinaisons.Image = CType(resources.GetObject("ToolStrip_Combinaisons.Image"), System.Drawing.Image)
        Me.ToolStrip_Combinaisons.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Combinaisons.Name = "ToolStrip_Combinaisons"
        Me.ToolStrip_Combinaisons.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Combinaisons.Text = "ToolStripButton1"
        '
        'ToolStrip_Hivoss
        '
        Me.ToolStrip_Hivoss.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Hivoss.Image = CType(resources.GetObject("ToolStrip_Hivoss.Image"), System.Drawing.Image)
        Me.ToolStrip_Hivoss.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Hivoss.Name = "ToolStrip_Hivoss"
        Me.ToolStrip_Hivoss.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Hivoss.Text = "ToolStripButton1"
        '
        'Btn_NormeAcier
        '
        Me.Btn_NormeAcier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_NormeAcier.Image = CType(resources.GetObject("Btn_NormeAcier.Image"), System.Drawing.Image)
        Me.Btn_NormeAcier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_NormeAcier.Name = "Btn_NormeAcier"
        Me.Btn_NormeAcier.Size = New System.Drawing.Size(28, 28)
        Me.Btn_NormeAcier.Text = "ToolStripButton1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStrip_Calcul
        '
        Me.ToolStrip_Calcul.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Calcul.Image = CType(resources.GetObject("ToolStrip_Calcul.Image"), System.Drawing.Image)
        Me.ToolStrip_Calcul.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Calcul.Name = "ToolStrip_Calcul"
        Me.ToolStrip_Calcul.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Calcul.Text = "ToolStripButton2"
        Me.ToolStrip_Calcul.Visible = False
        '
        'ToolStrip_NoteDeCalcul
        '
        Me.ToolStrip_NoteDeCalcul.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_NoteDeCalcul.Image = CType(resources.GetObject("ToolStrip_NoteDeCalcul.Image"), System.Drawing.Image)
        Me.ToolStrip_NoteDeCalcul.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_NoteDeCalcul.Name = "ToolStrip_NoteDeCalcul"
        Me.ToolStrip_NoteDeCalcul.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_NoteDeCalcul.Text = "ToolStripButton1"
        '
        'Btn_TEST
        '
        Me.Btn_TEST.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_TEST.Image = CType(resources.GetObject("Btn_TEST.Image"), System.Drawing.Image)
        Me.Btn_TEST.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_TEST.Name = "Btn_TEST"
        Me.Btn_TEST.Size = New System.Drawing.Size(28, 28)
        Me.Btn_TEST.Text = "ToolStripButton1"
        '
        'ToolStrip_Config
        '
        Me.ToolStrip_Config.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStrip_Config.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Config.Image = CType(resources.GetObject("ToolStrip_Config.Image"), System.Drawing.Image)
        Me.ToolStrip_Config.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Config.Name = "ToolStrip_Config"
        Me.ToolStrip_Config.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Config.Text = "ToolStripButton2"
        '
        'ToolStrip_Options
        '
        Me.ToolStrip_Options.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStrip_Options.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Options.Image = CType(resources.GetObject("ToolStrip_Options.Image"), System.Drawing.Image)
        Me.ToolStrip_Options.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Options.Name = "ToolStrip_Options"
        Me.ToolStrip_Options.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Options.Text = "ToolStripButton2"
        '
        'Btn_PriroNor
        '
        Me.Btn_PriroNor.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Btn_PriroNor.Image = CType(resources.GetObject("Btn_PriroNor.Image"), System.Drawing.Image)
        Me.Btn_PriroNor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_PriroNor.Name = "Btn_PriroNor"
        Me.Btn_PriroNor.Size = New System.Drawing.Size(104, 28)
        Me.Btn_PriroNor.Text = "PriroNor"
        '
        'ToolStrip_Fleches
        '
        Me.ToolStrip_Fleches.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_Fleches.Image = CType(resources.GetObject("ToolStrip_Fleches.Image"), System.Drawing.Image)
        Me.ToolStrip_Fleches.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Fleches.Name = "ToolStrip_Fleches"
        Me.ToolStrip_Fleches.Size = New System.Drawing.Size(28, 28)
        Me.ToolStrip_Fleches.Text = "ToolStrip_Fleches"
        '
        'ImgListMain
        '
        Me.ImgListMain.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImgListMain.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImgListMain.TransparentColor = System.Drawing.Color.Transparent
        '
        'VScrollBar
        '
        Me.VScrollBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VScrollBar.Location = New System.Drawing.Point(894, 26)
        Me.VScrollBar.Name = "VScrollBar"
        Me.VScrollBar.Size = New System.Drawing.Size(19, 528)
        Me.VScrollBar.TabIndex = 22
        '
        'ToolBarGraphique
        '
        Me.ToolBarGraphique.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolBarGraphique.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolBarGraphique.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolBarGraphique.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator8, Me.Btn_ZoomPlus2, Me.Btn_ZoomMoins2, Me.Btn_NoZoom2, Me.ToolStripSeparator6, Me.Btn_Expert, Me.TlbGraphiqueSeparatorExpert, Me.Btn_Cotations, Me.Btn_AfficheSupport, Me.Btn_DrawConnexion, Me.Btn_NumerotationOuvertures, Me.ToolStripSeparator9, Me.Btn_Copy, Me.ToolStripSeparator11, Me.Btn_ExportBIM})
        Me.ToolBarGraphique.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolBarGraphique.Location = New System.Drawing.Point(0, 636)
        Me.ToolBarGraphique.Name = "ToolBarGraphique"
        Me.ToolBarGraphique.Size = New System.Drawing.Size(919, 31)
        Me.ToolBarGraphique.Stretch = True
        Me.ToolBarGraphique.TabIndex = 21
        Me.ToolBarGraphique.Text = "ToolStrip4"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(10, 28)
        Me.ToolStripLabel1.Text = " "
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 31)
        '
        'Btn_ZoomPlus2
        '
        Me.Btn_ZoomPlus2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_ZoomPlus2.Image = CType(resources.GetObject("Btn_ZoomPlus2.Image"), System.Drawing.Image)
        Me.Btn_ZoomPlus2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_ZoomPlus2.Name = "Btn_ZoomPlus2"
        Me.Btn_ZoomPlus2.Size = New System.Drawing.Size(28, 28)
        Me.Btn_ZoomPlus2.Text = "ToolStripButton2"
        '
        'Btn_ZoomMoins2
        '
        Me.Btn_ZoomMoins2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_ZoomMoins2.Image = CType(resources.GetObject("Btn_ZoomMoins2.Image"), System.Drawing.Image)
        Me.Btn_ZoomMoins2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_ZoomMoins2.Name = "Btn_ZoomMoins2"
        Me.Btn_ZoomMoins2.Size = New System.Drawing.Size(28, 28)
        Me.Btn_ZoomMoins2.Text = "ToolStripButton2"
        '
        'Btn_NoZoom2
        '
        Me.Btn_NoZoom2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_NoZoom2.Image = CType(resources.GetObject("Btn_NoZoom2.Image"), System.Drawing.Image)
        Me.Btn_NoZoom2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_NoZoom2.Name = "Btn_NoZoom2"
        Me.Btn_NoZoom2.Size = New System.Drawing.Size(28, 28)
        Me.Btn_NoZoom2.Text = "ToolStripButton2"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
        '
        'Btn_Expert
        '
        Me.Btn_Expert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_Expert.Image = CType(resources.GetObject("Btn_Expert.Image"), System.Drawing.Image)
        Me.Btn_Expert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_Expert.Name = "Btn_Expert"
        Me.Btn_Expert.Size = New System.Drawing.Size(28, 28)
        Me.Btn_Expert.Text = "ToolStripButton1"
        '
        'TlbGraphiqueSeparatorExpert
        '
        Me.TlbGraphiqueSeparatorExpert.Name = "TlbGraphiqueSeparatorExpert"
        Me.TlbGraphiqueSeparatorExpert.Size = New System.Drawing.Size(6, 31)
        '
        'Btn_Cotations
        '
        Me.Btn_Cotations.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_Cotations.Image = CType(resources.GetObject("Btn_Cotations.Image"), System.Drawing.Image)
        Me.Btn_Cotations.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_Cotations.Name = "Btn_Cotations"
        Me.Btn_Cotations.Size = New System.Drawing.Size(28, 28)
        Me.Btn_Cotations.Text = "ToolStripButton1"
        '
        'Btn_AfficheSupport
        '
        Me.Btn_AfficheSupport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_AfficheSupport.Image = CType(resources.GetObject("Btn_AfficheSupport.Image"), System.Drawing.Image)
        Me.Btn_AfficheSupport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_AfficheSupport.Name = "Btn_AfficheSupport"
        Me.Btn_AfficheSupport.Size = New System.Drawing.Size(28, 28)
        Me.Btn_AfficheSupport.Text = "ToolStripButton1"
        '
        'Btn_DrawConnexion
        '
        Me.Btn_DrawConnexion.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_DrawConnexion.Image = CType(resources.GetObject("Btn_DrawConnexion.Image"), System.Drawing.Image)
        Me.Btn_DrawConnexion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_DrawConnexion.Name = "Btn_DrawConnexion"
        Me.Btn_DrawConnexion.Size = New System.Drawing.Size(28, 28)
        Me.Btn_DrawConnexion.Text = "ToolStripButton1"
        '
        'Btn_NumerotationOuvertures
        '
        Me.Btn_NumerotationOuvertures.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_NumerotationOuvertures.Image = CType(resources.GetObject("Btn_NumerotationOuvertures.Image"), System.Drawing.Image)
        Me.Btn_NumerotationOuvertures.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_NumerotationOuvertures.Name = "Btn_NumerotationOuvertures"
        Me.Btn_NumerotationOuvertures.Size = New System.Drawing.Size(28, 28)
        Me.Btn_NumerotationOuvertures.Text = "ToolStripButton1"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 31)
        '
        'Btn_Copy
        '
        Me.Btn_Copy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_Copy.Image = CType(resources.GetObject("Btn_Copy.Image"), System.Drawing.Image)
        Me.Btn_Copy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_Copy.Name = "Btn_Copy"
        Me.Btn_Copy.Size = New System.Drawing.Size(28, 28)
        Me.Btn_Copy.Text = "ToolStripButton2"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 31)
        '
        'Btn_ExportBIM
        '
        Me.Btn_ExportBIM.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Btn_ExportBIM.Image = CType(resources.GetObject("Btn_ExportBIM.Image"), System.Drawing.Image)
        Me.Btn_ExportBIM.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Btn_ExportBIM.Name = "Btn_ExportBIM"
        Me.Btn_ExportBIM.Size = New System.Drawing.Size(28, 28)
        Me.Btn_ExportBIM.Text = "ToolStripButton1"
        '
        'HScrollBar
        '
        Me.HScrollBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HScrollBar.LargeChange = 90
        Me.HScrollBar.Location = New System.Drawing.Point(0, 554)
        Me.HScrollBar.Name = "HScrollBar"
        Me.HScrollBar.Size = New System.Drawing.Size(912, 19)
        Me.HScrollBar.TabIndex = 20
        Me.HScrollBar.Value = 11
        '
        'etq_TipPosition
        '
        Me.etq_TipPosition.AutoSize = True
        Me.etq_TipPosition.BackColor = System.Drawing.Color.LightSalmon
        Me.etq_TipPosition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_TipPosition.ForeColor = System.Drawing.Color.DarkRed
        Me.etq_TipPosition.Location = New System.Drawing.Point(114, 267)
        Me.etq_TipPosition.Name = "etq_TipPosition"
        Me.etq_TipPosition.Size = New System.Drawing.Size(41, 15)
        Me.etq_TipPosition.TabIndex = 17
        Me.etq_TipPosition.Text = "Label1"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Gold
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(139, 122)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(65, 68)
        Me.TextBox1.TabIndex = 16
        Me.TextBox1.Visible = False
        '
        'etq_TipInfo
        '
        Me.etq_TipInfo.AutoSize = True
        Me.etq_TipInfo.BackColor = System.Drawing.Color.Gold
        Me.etq_TipInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.etq_TipInfo.Location = New System.Drawing.Point(114, 72)
        Me.etq_TipInfo.Name = "etq_TipInfo"
        Me.etq_TipInfo.Size = New System.Drawing.Size(41, 15)
        Me.etq_TipInfo.TabIndex = 15
        Me.etq_TipInfo.Text = "Label1"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.ContextMenuStrip = Me.ContextMenuOnglets
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(906, 25)
        Me.TabControl1.TabIndex = 0
        '
        'ContextMenuOnglets
        '
        Me.ContextMenuOnglets.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnu_Save, Me.CtxMnu_Dupliquer, Me.CtxMnu_DupliquerLWO, Me.CtxMnu_Fermer})
        Me.ContextMenuOnglets.Name = "ContextMenuOnglets"
        Me.ContextMenuOnglets.Size = New System.Drawing.Size(155, 92)
        '
        'CtxMnu_Save
        '
        Me.CtxMnu_Save.Image = CType(resources.GetObject("CtxMnu_Save.Image"), System.Drawing.Image)
        Me.CtxMnu_Save.Name = "CtxMnu_Save"
        Me.CtxMnu_Save.Size = New System.Drawing.Size(154, 22)
        Me.CtxMnu_Save.Text = "Save"
        '
        'CtxMnu_Dupliquer
        '
        Me.CtxMnu_Dupliquer.Image = My.Resources.Resources.MNU_Dupliquer
        Me.CtxMnu_Dupliquer.Name = "CtxMnu_Dupliquer"
        Me.CtxMnu_Dupliquer.Size = New System.Drawing.Size(154, 22)
        Me.CtxMnu_Dupliquer.Text = "Dupliquer"
        '
        'CtxMnu_DupliquerLWO
        '
        Me.CtxMnu_DupliquerLWO.Image = CType(resources.GetObject("CtxMnu_DupliquerLWO.Image"), System.Drawing.Image)
        Me.CtxMnu_DupliquerLWO.Name = "CtxMnu_DupliquerLWO"
        Me.CtxMnu_DupliquerLWO.Size = New System.Drawing.Size(154, 22)
        Me.CtxMnu_DupliquerLWO.Text = "Dupliquer LWO"
        '
        'CtxMnu_Fermer
        '
        Me.CtxMnu_Fermer.Name = "CtxMnu_Fermer"
        Me.CtxMnu_Fermer.Size = New System.Drawing.Size(154, 22)
        Me.CtxMnu_Fermer.Text = "Fermer"
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(898, 0)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(898, 0)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'OpenFileDialogMain
        '
        Me.OpenFileDialogMain.FileName = "OpenFileDialog1"
        '
        'ContextMenuOuvertures
        '
        Me.ContextMenuOuvertures.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuStripFilledCell})
        Me.ContextMenuOuvertures.Name = "ContextMenuOuvertures"
        Me.ContextMenuOuvertures.Size = New System.Drawing.Size(187, 26)
        '
        'MenuStripFilledCell
        '
        Me.MenuStripFilledCell.CheckOnClick = True
        Me.MenuStripFilledCell.Name = "MenuStripFilledCell"
        Me.MenuStripFilledCell.Size = New System.Drawing.Size(186, 22)
        Me.MenuStripFilledCell.Text = "Ouverture rebouchée"
        '
        'PanelMain
        '
        Me.PanelMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelMain.Controls.Add(Me.Btn_Close)
        Me.PanelMain.Controls.Add(Me.PanelTest)
        Me.PanelMain.Controls.Add(Me.etq_TipPosition)
        Me.PanelMain.Controls.Add(Me.VScrollBar)
        Me.PanelMain.Controls.Add(Me.etq_TipInfo)
        Me.PanelMain.Controls.Add(Me.TextBox1)
        Me.PanelMain.Controls.Add(Me.HScrollBar)
        Me.PanelMain.Controls.Add(Me.img_Main)
        Me.PanelMain.Controls.Add(Me.TabControl1)
        Me.PanelMain.Location = New System.Drawing.Point(2, 58)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(914, 575)
        Me.PanelMain.TabIndex = 14
        '
        'Btn_Close
        '
        Me.Btn_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Close.Image = CType(resources.GetObject("Btn_Close.Image"), System.Drawing.Image)
        Me.Btn_Close.Location = New System.Drawing.Point(886, -1)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(26, 26)
        Me.Btn_Close.TabIndex = 23
        Me.Btn_Close.UseVisualStyleBackColor = True
        '
        'PanelTest
        '
        Me.PanelTest.Controls.Add(Me.etq_Scroll)
        Me.PanelTest.Controls.Add(Me.etq_Test)
        Me.PanelTest.Controls.Add(Me.etq_Info)
        Me.PanelTest.Controls.Add(Me.etq_Info2)
        Me.PanelTest.Controls.Add(Me.etq_Red)
        Me.PanelTest.Controls.Add(Me.etq_Info3)
        Me.PanelTest.Controls.Add(Me.etq_Reach)
        Me.PanelTest.Location = New System.Drawing.Point(360, 176)
        Me.PanelTest.Name = "PanelTest"
        Me.PanelTest.Size = New System.Drawing.Size(170, 183)
        Me.PanelTest.TabIndex = 15
        '
        'etq_Scroll
        '
        Me.etq_Scroll.AutoSize = True
        Me.etq_Scroll.Location = New System.Drawing.Point(3, 151)
        Me.etq_Scroll.Name = "etq_Scroll"
        Me.etq_Scroll.Size = New System.Drawing.Size(54, 13)
        Me.etq_Scroll.TabIndex = 19
        Me.etq_Scroll.Text = "etq_Scroll"
        '
        'etq_Test
        '
        Me.etq_Test.AutoSize = True
        Me.etq_Test.Location = New System.Drawing.Point(3, 6)
        Me.etq_Test.Name = "etq_Test"
        Me.etq_Test.Size = New System.Drawing.Size(39, 13)
        Me.etq_Test.TabIndex = 12
        Me.etq_Test.Text = "Label1"
        '
        'etq_Info
        '
        Me.etq_Info.AutoSize = True
        Me.etq_Info.Location = New System.Drawing.Point(3, 126)
        Me.etq_Info.Name = "etq_Info"
        Me.etq_Info.Size = New System.Drawing.Size(46, 13)
        Me.etq_Info.TabIndex = 18
        Me.etq_Info.Text = "etq_Info"
        '
        'etq_Info2
        '
        Me.etq_Info2.AutoSize = True
        Me.etq_Info2.Location = New System.Drawing.Point(3, 28)
        Me.etq_Info2.Name = "etq_Info2"
        Me.etq_Info2.Size = New System.Drawing.Size(39, 13)
        Me.etq_Info2.TabIndex = 13
        Me.etq_Info2.Text = "Label1"
        '
        'etq_Red
        '
        Me.etq_Red.AutoSize = True
        Me.etq_Red.Location = New System.Drawing.Point(3, 102)
        Me.etq_Red.Name = "etq_Red"
        Me.etq_Red.Size = New System.Drawing.Size(48, 13)
        Me.etq_Red.TabIndex = 17
        Me.etq_Red.Text = "etq_Red"
        '
        'etq_Info3
        '
        Me.etq_Info3.AutoSize = True
        Me.etq_Info3.Location = New System.Drawing.Point(3, 50)
        Me.etq_Info3.Name = "etq_Info3"
        Me.etq_Info3.Size = New System.Drawing.Size(39, 13)
        Me.etq_Info3.TabIndex = 14
        Me.etq_Info3.Text = "Label1"
        '
        'etq_Reach
        '
        Me.etq_Reach.AutoSize = True
        Me.etq_Reach.Location = New System.Drawing.Point(3, 79)
        Me.etq_Reach.Name = "etq_Reach"
        Me.etq_Reach.Size = New System.Drawing.Size(60, 13)
        Me.etq_Reach.TabIndex = 16
        Me.etq_Reach.Text = "etq_Reach"
        '
        'img_Main
        '
        Me.img_Main.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_Main.BackColor = System.Drawing.Color.White
        Me.img_Main.Location = New System.Drawing.Point(0, 25)
        Me.img_Main.Name = "img_Main"
        Me.img_Main.Size = New System.Drawing.Size(912, 548)
        Me.img_Main.TabIndex = 14
        Me.img_Main.TabStop = False
        '
        'Chk_DataBase
        '
        Me.Chk_DataBase.AutoSize = True
        Me.Chk_DataBase.Location = New System.Drawing.Point(675, 641)
        Me.Chk_DataBase.Name = "Chk_DataBase"
        Me.Chk_DataBase.Size = New System.Drawing.Size(123, 17)
        Me.Chk_DataBase.TabIndex = 22
        Me.Chk_DataBase.Text = "Use new data bases"
        Me.Chk_DataBase.UseVisualStyleBackColor = True
        '
        'Frm_LorlaZo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(919, 667)
        Me.Controls.Add(Me.Chk_DataBase)
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.ToolsMain)
        Me.Controls.Add(Me.BarreMenuMain)
        Me.Controls.Add(Me.ToolBarGraphique)
        Me.HelpProviderForm.SetHelpKeyword(Me, "0020")
        Me.HelpProviderForm.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.BarreMenuMain
        Me.Name = "Frm_LorlaZo"
        Me.HelpProviderForm.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_LorlaZo"
        Me.BarreMenuMain.ResumeLayout(False)
        Me.BarreMenuMain.PerformLayout()
        Me.ToolsMain.ResumeLayout(False)
        Me.ToolsMain.PerformLayout()
        Me.ToolBarGraphique.ResumeLayout(False)
        Me.ToolBarGraphique.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ContextMenuOnglets.ResumeLayout(False)
        Me.ContextMenuOuvertures.ResumeLayout(False)
        Me.PanelMain.ResumeLayout(False)
        Me.PanelMain.PerformLayout()
        Me.PanelTest.ResumeLayout(False)
        Me.PanelTest.PerformLayout()
        CType(Me.img_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
