Partial Public Class Frm_LorlaZo
    Inherits System.Windows.Forms.Form

    Public ROFOpenFile As New Cls_RememberOpenFile(10) 'Cls pour memo 10 derniers fichiers ouverts
    Public MenuListeROF(9) As ToolStripMenuItem 'Menu des 10 derniers fichiers ouverts

    Dim lDropComp As Boolean = False 'Drop comp pour enregistrment avant compilation

    Dim lBuild As Boolean = False

    Dim iZoom As Integer = 0
    Dim NBMAXIZOOM As Integer = 10

    Dim kCentrageX As Single = 0.5
    Dim kCentrageY As Single = 0.5

    Dim lMAJ As Boolean = False

    Dim lCotations As Boolean = False
    Dim lSupports As Boolean = True
    Dim lNumerotationOuvertures As Boolean = True
    Dim lDrawConnexion As Boolean = True
    Dim lDrawRaidissage As Boolean = True

    Friend iZoomP As New List(Of Integer)

    Dim nTest As Long = 0


    ''' <summary>
    ''' The order of these calls matters: InitialiseFenetre builds the tabs and menus, and
    ''' GestionLangue then loads the texts. GestionLangueJuridique runs last because its prompt uses
    ''' strChangeLanguage, which GestionLangue fills.
    ''' </summary>
    Private Sub LoadFenetre(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitialiseFenetre()
        GestionLangue()
        MAJ_MenuContextuelOnglets()
        GestionLangueJuridique()
    End Sub

    ''' <summary>
    ''' The prompt appears only when lAskModifLangue is set and LangueJuridique is non-empty and
    ''' differs from the current language. If the user answers Yes, the new language is saved with
    ''' GenereFichierINI and applied at once through MAJChangementLangue.
    ''' </summary>
    Private Sub GestionLangueJuridique()
        If lAskModifLangue AndAlso (LangueJuridique <> "" And
           InfoACB.Langue <> LangueJuridique) Then
            Dim Rep = MessageBox.Show(RemplaceDollar(strChangeLanguage, GetLanguageFromAbbr(LangueJuridique)), InfoACB.Racine, MessageBoxButtons.YesNo)
            If Rep = DialogResult.Yes Then
                InfoACB.Langue = LangueJuridique
                GenereFichierINI(FileACB.INI)
                MAJChangementLangue()
            End If
        End If
        ' LangueJuridique is cleared whatever the answer, so another call does not ask again until
        ' something sets it once more.
        LangueJuridique = ""
    End Sub

    ''' <summary>
    ''' The paint styles turn on double buffering and keep all painting in WM_PAINT, which cuts
    ''' flicker when the form redraws.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.DoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
    End Sub

    ''' <summary>
    ''' InitialiseFenetre runs once from the Load event, before any language texts are set. It sets
    ''' the visibility and checked state of controls, rebuilds the beam tabs and wires up the
    ''' recent-files menu.
    ''' </summary>
    Public Sub InitialiseFenetre()

        Chk_DataBase.Checked = OptionsDataBase.lNewBase
        Chk_DataBase.Visible = False


        ' The splash screen stays up while the main window builds, and it is closed and disposed
        ' here.
        Frm_SplashScreen.Close()
        Frm_SplashScreen.Dispose()

        Btn_TEST.Visible = False


        ' lBuild is True only while this method runs, and it is reset to False near the end.
        lBuild = True

        etq_TipInfo.Visible = False
        etq_TipPosition.Visible = False

        Me.MenuOutilsParametresDecoupe.Enabled = True
        Me.MenuOutilsLimitations.Enabled = True

        HelpProviderForm.HelpNamespace = FileACB.Help
        ' The window takes 95% of the screen working-area width and is offset by 2.5% from the
        ' left. For a width of 1920, Left is 48 and Width is 1824.
        Me.Left = CInt(My.Computer.Screen.WorkingArea.Width * 0.025)
        Me.Width = CInt(My.Computer.Screen.WorkingArea.Width * 0.95)

        HScrollBar.Visible = False
        VScrollBar.Visible = False
        MenuOutils.Visible = False

        MAJ_BarreOutils()
        MAJ_Expert()

        ' The lCotations, lSupports, lNumerotationOuvertures and lDrawConnexion fields give these
        ' buttons their first checked state.
        Btn_Cotations.Checked = lCotations
        Btn_AfficheSupport.Checked = lSupports
        Btn_NumerotationOuvertures.Checked = lNumerotationOuvertures
        Btn_DrawConnexion.Checked = lDrawConnexion


        iZoomP.Add(0)

        Btn_NormeAcier.Visible = False

        PanelMain.BorderStyle = BorderStyle.None
        img_Main.BorderStyle = BorderStyle.FixedSingle

        ToolStrip_OOblongue.Visible = False

        ' One tab is added per tabPoutres entry, in the same order, so tab i matches beam i.
        TabControl1.TabPages.Clear()
        For i As Integer = 0 To tabPoutres.Count - 1
            TabControl1.TabPages.Add(New TabPage(tabPoutres(i).Title))
        Next

        ' Each slot of MenuListeROF is mapped to a fixed menu item. The array is declared (9),
        ' which gives indices 0 to 9, ten slots that match the ten files kept by ROFOpenFile.
        MenuListeROF(0) = MenuMemoire01
        MenuListeROF(1) = MenuMemoire02
        MenuListeROF(2) = MenuMemoire03
        MenuListeROF(3) = MenuMemoire04
        MenuListeROF(4) = MenuMemoire05
        MenuListeROF(5) = MenuMemoire06
        MenuListeROF(6) = MenuMemoire07
        MenuListeROF(7) = MenuMemoire08
        MenuListeROF(8) = MenuMemoire09
        MenuListeROF(9) = MenuMemoire10

        ' The remembered list is loaded from FileACB.MemFile before AffichageMenuFichiersOuverts
        ' reads it.
        ROFOpenFile.Initialise(FileACB.MemFile)

        AffichageMenuFichiersOuverts()

        Btn_Expert.Checked = InfoACB.lExpert

        'mise en place du click sur le 10 derniers fichiers
        For i As Integer = 0 To 9
            ' All ten items share the handler OuvertureFichierMemorise. Because InitialiseFenetre
            ' runs once from Load, each item gets the handler only once.
            AddHandler MenuListeROF(i).Click, AddressOf OuvertureFichierMemorise
        Next

        PanelTest.Visible = False
        lBuild = False

        ' The update dialog is shown modally at most once, because iComWnd is reset to Nulle
        ' straight after.
        If iComWnd = Enu_Fenetre.NouvelleVersion Then
            Frm_UpDate.ShowDialog()
            Frm_UpDate.Dispose()
            iComWnd = Enu_Fenetre.Nulle
        End If

        ' This line needs at least one tab and a valid iPoutreEnCours. Without a tab, SelectedTab
        ' is Nothing and the line throws.
        TabControl1.SelectedTab.Text() = tabPoutres(iPoutreEnCours).BeamID

        ' Unless the default work folder is forced by lWorkDefaut, the work folder becomes the
        ' folder of the first remembered file.
        If (ROFOpenFile.MaListe.NomFichier.Count >= 1) And (Not RepACB.lWorkDefaut) Then
            RepACB.WorkData = Repertoire(ROFOpenFile.MaListe.NomFichier(0))
        End If

    End Sub

    ''' <summary>
    ''' The expert-only menus, the Expert button and its separator are all hidden when
    ''' InfoACB.lExpert is False.
    ''' </summary>
    Private Sub MAJ_Expert()

        Btn_Expert.Checked = InfoACB.lExpert
        Btn_Expert.Visible = InfoACB.lExpert
        TlbGraphiqueSeparatorExpert.Visible = InfoACB.lExpert

        MenuOptionsLimitationsPhysiques.Visible = InfoACB.lExpert
        MenuOptionsDataBases.Visible = InfoACB.lExpert
        MenuOutilsNorme.Visible = InfoACB.lExpert
        MenuOptionsReductions.Visible = InfoACB.lExpert

    End Sub


    ''' <summary>
    ''' With 3 remembered files, items 0 to 2 read "1 - name", "2 - name" and "3 - name", and items
    ''' 3 to 9 are hidden. The list must not hold more than ten entries, or the array index
    ''' overflows.
    ''' </summary>
    Public Sub AffichageMenuFichiersOuverts()

        For i As Integer = 0 To ROFOpenFile.MaListe.NomFichier.Count - 1

            MenuListeROF(i).Visible = True
            MenuListeROF(i).Text = CStr(i + 1) + " - " + NomFichierSeul(ROFOpenFile.MaListe.NomFichier(i))

        Next

        ' With exactly ten files this loop runs from 10 To 9 and does nothing.
        For i As Integer = ROFOpenFile.MaListe.NomFichier.Count To 9
            MenuListeROF(i).Visible = False
        Next

        FileSeparateur0Menu.Visible = True
        ' The second separator is shown only when at least one recent file is listed.
        FileSeparateur1Menu.Visible = (ROFOpenFile.MaListe.NomFichier.Count > 0)


    End Sub

    ''' <summary>
    ''' The "#FRMLORLAZO" block of the language file is read into a dictionary of key to text. Each
    ''' control then takes its text by key.
    ''' </summary>
    Private Sub GestionLangue()

        Dim MyListeLines As New cls_LinesOfFile(FileACB.Langue, "#FRMLORLAZO")
        Dim DicoFrmACB As New Dictionary(Of String, String)

        MyListeLines.CreationBloc(DicoFrmACB)

        ' If a key is missing, the dictionary throws and control jumps to Catch. Every assignment
        ' after that key keeps its previous text, so the order of these lines decides what stays
        ' untranslated.
        Try
            Me.Text = DicoFrmACB("TITLE")
            strTitreFrm = DicoFrmACB("TITLE")

            MenuFile.Text = DicoFrmACB("MENUFILE")
            ' Items that open a dialog get " ..." added after the translated text.
            MenuFileNew.Text = DicoFrmACB("MENUFILENEW") + " ..."
            MenuFileOpen.Text = DicoFrmACB("MENUFILEOPEN") + " ..."
            MenuFileSave.Text = DicoFrmACB("MENUFILESAVE")
            MenuFileSaveAs.Text = DicoFrmACB("MENUFILESAVEAS") + " ..."
            MenuFileExit.Text = DicoFrmACB("MENUFILEEXIT")

            MenuFileImport.Text = DicoFrmACB("MENUFILEIMPORT") + " ..."
            MenuFileImportFileACB.Text = DicoFrmACB("MENUFILEIMPACB")


            MenuEditer.Text = DicoFrmACB("MENUEDITER")
            MenuEditerBaseGoujons.Text = DicoFrmACB("MENUBASESTUD") + " ..."
            MenuEditerBaseBacs.Text = DicoFrmACB("MENUBASEBAC") + " ..."
            MenuEditerBaseHILTI.Text = DicoFrmACB("MENUBASEHILTI") + " ..."
            MenuEditerBaseProfiles.Text = DicoFrmACB("MENUBASEPROFILE") + " ..."

            MenuOutils.Text = DicoFrmACB("MENUOUTILS")
            MenuOutilsOptions.Text = DicoFrmACB("MENUOUTCONFIG") + " ..."

            MenuOutilsParametresDecoupe.Text = DicoFrmACB("MENUOUTDECOUPE") + " ..."
            MenuOptionsLimitationsPhysiques.Text = DicoFrmACB("MENUOUTPHYSIC") + " ..."
            MenuOptionsCalculFeu.Text = DicoFrmACB("MENUOUTFEU") + " ..."
            MenuOptionsDataBases.Text = DicoFrmACB("MENUOUTBDB") + " ..."

            MenuOutilsLimitations.Text = DicoFrmACB("MENUOUTLIMIT") + " ..."
            MenuOutilsGamma.Text = DicoFrmACB("MENUGAMMA") + " ..."
            MenuOutilsNorme.Text = DicoFrmACB("MENUNORM") + " ..."

            ' This text is fixed and does not change with the language.
            MenuOptionsReductions.Text = "Imposed fire situation ..."

            MenuOutilsNEW.Text = DicoFrmACB("MENUOUTILS")

            MenuSoftConfiguration.Text = DicoFrmACB("TTIPSOFTCONFIG")
            MenuSoftOptions.Text = DicoFrmACB("TTIPSOFTOPTIONS")

            MenuAbout.Text = DicoFrmACB("MENUABOUT") + " ..."
            MenuHelp.Text = DicoFrmACB("MENUHELP") + " ..."

            ToolStrip_Nouveau.ToolTipText = DicoFrmACB("TOOLBNOUVEAU")
            ToolStrip_Dalle.ToolTipText = DicoFrmACB("TOOLBDALLE")
            ToolStrip_References.ToolTipText = DicoFrmACB("TOOLBREFERENCES")
            ToolStrip_OOblongue.ToolTipText = DicoFrmACB("TOOLBOBLONGUE")
            ToolStrip_Ouvertures.ToolTipText = DicoFrmACB("TOOLBOUVERTURES")
            ToolStrip_RaidissageLWONEW.ToolTipText = DicoFrmACB("TTIPRAIDLWO")
            ToolStrip_Section.ToolTipText = DicoFrmACB("TOOLBSECTION")
            ToolStrip_Geometrie.ToolTipText = DicoFrmACB("TOOLBCUTTING")
            ToolStrip_DecoupeLWO.ToolTipText = DicoFrmACB("TOOLCUTLWO")
            btn_Decoupe.ToolTipText = DicoFrmACB("TOOLBCUTTING")
            ToolStrip_Implantation.ToolTipText = DicoFrmACB("TOOLBIMPLANT")
            ToolStrip_Chargement.ToolTipText = DicoFrmACB("TOOLBLOAD")
            btn_GammaFacteurs.ToolTipText = DicoFrmACB("TOOLGAMMA")
            ToolStrip_Combinaisons.ToolTipText = DicoFrmACB("TOOLBCOMBI")
            ToolStrip_Hivoss.ToolTipText = DicoFrmACB("TOOLBHIVOSS")
            ToolStrip_Maintiens.ToolTipText = DicoFrmACB("TOOLBLATERAL")
            ToolStrip_Calcul.ToolTipText = DicoFrmACB("TOOLBCALCUL")
            ToolStrip_NoteDeCalcul.ToolTipText = DicoFrmACB("TOOLBNDC")
            ToolStrip_Fleches.ToolTipText = DicoFrmACB("TOOLDEF")

            Btn_ZoomPlus2.ToolTipText = DicoFrmACB("OGRZOOMPLUS")
            Btn_ZoomMoins2.ToolTipText = DicoFrmACB("OGRZOOMMOINS")
            Btn_NoZoom2.ToolTipText = DicoFrmACB("OGRNOZOOM")
            Btn_Cotations.ToolTipText = DicoFrmACB("OGRCOTATION")
            Btn_AfficheSupport.ToolTipText = DicoFrmACB("OGRSUPPORT")
            Btn_NumerotationOuvertures.ToolTipText = DicoFrmACB("OGRNUMBER")
            Btn_DrawConnexion.ToolTipText = DicoFrmACB("OGRCONNEXION")
            Btn_Copy.ToolTipText = DicoFrmACB("OGRCOPY")
            Btn_ExportBIM.ToolTipText = DicoFrmACB("OGREXPORTBIM")

            Btn_Open.ToolTipText = DicoFrmACB("MENUFILEOPEN")
            Btn_Save.ToolTipText = DicoFrmACB("MENUFILESAVE")

            ToolStrip_Config.ToolTipText = DicoFrmACB("TTIPSOFTCONFIG")
            ToolStrip_Options.ToolTipText = DicoFrmACB("TTIPSOFTOPTIONS")
            Btn_Expert.ToolTipText = DicoFrmACB("OGREXPERT")

            strSaveModif = DicoFrmACB("SAVEMODIF")
            strFermer = DicoFrmACB("CTXMNUCLOSE")
            strDupliquer = DicoFrmACB("CTXMNUDUPLICATE")
            ' This text is also fixed. The "$" follows the same placeholder style as
            ' strChangeLanguage, which GestionLangueJuridique fills through RemplaceDollar.
            strDupliquerLWO = "Duplicate $ as LWO beam"
            strSauver = DicoFrmACB("CTXMNUSAVE")


            strNoCutting = DicoFrmACB("NOPOSSIBLECUT")

            'LIGNE TRADUITE
            strChangeParametres = DicoFrmACB("CHANGEPARAM")
            ' GestionLangueJuridique needs this text, so GestionLangue must run before it.
            strChangeLanguage = DicoFrmACB("CHANGELANG")
        Catch ex As Exception
            ' The error is reported with the form name and method name, and no exception goes
            ' further.
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture dans champs langue")
        End Try

        ' This call sits after the Try block, so the window title is updated even when a language
        ' key was missing.
        MAJ_TitreFenetre(tabPoutres(iPoutreEnCours).FileName) 'MAJ du titre de la fenêtre  

    End Sub

    ''' <summary>
    ''' The menu item and the toolbar button share this handler. The current tab is refreshed after
    ''' saving so that it shows the new state.
    ''' </summary>
    Private Sub MenuFileSave_Click(sender As Object, e As EventArgs) Handles MenuFileSave.Click, Btn_Save.Click
        SaveEnCours(iPoutreEnCours)
        MAJ_OngletEnCours()
    End Sub

    ''' <summary>
    ''' If the beam's file exists on disk, the beam is written in place, the path is recorded
    ''' through MemoriserNouveauFichier and the work folder moves to that file's folder. A new beam
    ''' with an empty FileName, or one whose file has been deleted, goes to EnregistrerSous so the
    ''' user can choose a name.
    ''' </summary>
    Public Sub SaveEnCours(ByVal Indice As Integer)

        If My.Computer.FileSystem.FileExists(tabPoutres(Indice).FileName) Then
            tabPoutres(Indice).SaveBeamInFile(tabPoutres(Indice).FileName)
            MemoriserNouveauFichier(tabPoutres(Indice).FileName)
            RepACB.WorkData = Repertoire(tabPoutres(Indice).FileName)

        Else
            EnregistrerSous(Indice)
        End If


    End Sub

    ''' <summary>
    ''' Save As always goes to EnregistrerSous, even when the file already exists.
    ''' </summary>
    Private Sub MenuFileSaveAs_Click(sender As Object, e As EventArgs) Handles MenuFileSaveAs.Click
        EnregistrerSous(iPoutreEnCours)
        MAJ_OngletEnCours()
    End Sub

    ''' <summary>
    ''' The folder and the last four characters are removed, which assumes a dot and a three-letter
    ''' extension, so "Beam1.acb" gives "Beam1". A name shorter than four characters makes Substring
    ''' throw.
    ''' </summary>
    Private Function DefaultFileName(ByVal MyBeam As Cls_Beam) As String
        Dim Name As String = ""
        Dim FileN As String = MyBeam.FileName

        If FileN <> "" Then
            FileN = NomFichierSeul(FileN)
            Name = FileN.Substring(0, FileN.Length - 4)
        Else
            Name = MyBeam.BeamID
        End If

        Return Name
    End Function

End Class
