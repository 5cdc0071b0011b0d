Imports System.Drawing ' Pour avoir accès à graphics
Imports System.IO

''' <summary>
''' Holds edited copies of the global settings in its own fields and controls, so nothing global
''' changes until OK, apart from the expert flag that img_Expert_Click clears directly. On OK every
''' edited value is compared with its global, copied back, and the settings file is regenerated only
''' when at least one value differed. Cancel just closes the form, which discards the local copies.
''' </summary>
Public Class Frm_Configuration
    ' Variables locales au formulaire
    Dim tabLangue As New List(Of String)
    ''' <summary>
    ''' Runs parallel to tabLangue. Entry i is the abbreviation for the display name at the same
    ''' index in lst_Langue, and that shared index is how the selected text is mapped back to a
    ''' language code.
    ''' </summary>
    Dim tabAbbrege As New List(Of String)
    ''' <summary>
    ''' These are the report-language counterparts of tabLangue and tabAbbrege, filled the same way
    ''' and kept in the same parallel order for lst_LangueNDC.
    ''' </summary>
    Dim tabLangueNDC As New List(Of String)
    Dim tabAbbregeNDC As New List(Of String)
    ''' <summary>
    ''' Holds the colour buttons created at run time by AddCouleur, growing by one slot per call.
    ''' Each button's Name, "BTN_" followed by a key, is the only link between a button and the
    ''' colour field it edits.
    ''' </summary>
    Dim tabBoutons() As System.Windows.Forms.Button
    ''' <summary>
    ''' Holds the labels that pair by index with tabBoutons. LangueCouleursACB relies on the call
    ''' order in PrepareCouleurs, so index 0 is the top chord and index 7 is the special sections.
    ''' </summary>
    Dim tabEtiquettes() As System.Windows.Forms.Label
    ''' <summary>
    ''' Counts the colour rows created so far. PrepareCouleurs resets it to 0, which makes the next
    ''' AddCouleur rebuild both arrays from scratch.
    ''' </summary>
    Dim nbCouleurs As Integer = 0
    ''' <summary>
    ''' Grey pen for the path box borders. It is created in InitialiseFenetre and disposed in
    ''' FormClosing, so the path boxes can only be painted between those two points.
    ''' </summary>
    Dim MyPenBord As System.Drawing.Pen
    ''' <summary>
    ''' Folder dialog caption, read from the language block with " :" appended in GestionLangue.
    ''' </summary>
    Dim strFolder As String ' Nom du réperoire
    ''' <summary>
    ''' Working folder being edited. It starts from RepACB.WorkDataDefault, changes only through
    ''' img_Travail_Click, and on OK is written to both WorkDataDefault and WorkData.
    ''' </summary>
    Dim RepTravail As String ' Valeur du répertoire travail
    ' Couleurs locales 
    Dim ColorLocalBeamSup As Color
    ''' <summary>
    ''' Like the other ColorLocal fields, this is an edited copy of a global colour. The globals are
    ''' only overwritten in cmd_Valider_Click, after the comparisons.
    ''' </summary>
    Dim ColorLocalBeamInf As Color
    Dim ColorLocalOuverture As Color ' Couleur des ouvertures
    Dim ColorLocalFilled As Color
    Dim ColorLocalRing As Color
    Dim ColorLocalDalle As Color
    ''' <summary>
    ''' This colour is copied in, compared and written back on OK, and set by the reset button, but
    ''' PrepareCouleurs creates no button row for it.
    ''' </summary>
    Dim ColorLocalPreDalle As Color
    Dim ColorLocalSupport As Color
    Dim ColorLocalSSinguliere As Color ' Couleur des sections singulières
    ''' <summary>
    ''' Maps keys to text for the form's language section. GestionLangue fills it, and every
    ''' caption, list item and colour label is read from it with Item, which throws when a key is
    ''' absent.
    ''' </summary>
    Dim Bloc As New Dictionary(Of String, String)
    ''' <summary>
    ''' Path of the language file that GestionLangue reads. It starts as the application's file and
    ''' is replaced by a preview path when another entry is chosen in lst_Langue.
    ''' </summary>
    Dim MyLangue As String
    ''' <summary>
    ''' True while InitialiseFenetre fills the controls, so the SelectedIndexChanged handlers ignore
    ''' selections made by code.
    ''' </summary>
    Dim lBuild As Boolean
    ''' <summary>
    ''' Detail level currently shown in lst_DetailNDC. It is kept in step by
    ''' lst_DetailNDC_SelectedIndexChanged so that InitialiseNiveauxNDC can reselect it after
    ''' refilling the list in another language.
    ''' </summary>
    Dim NiveauNDC As Enum_NiveauDetailNDC
    ''' <summary>
    ''' Expert flag as it was at load. The flag can change while the form is open, through
    ''' img_Expert_Click or Frm_ModeExpert, so OK compares against this copy to decide whether the
    ''' file must be rewritten.
    ''' </summary>
    Dim OldlExpert As Boolean
    ''' <summary>
    ''' Public, unlike the other fields. Within this form these two values are only set at load and
    ''' read on OK, where they are copied back to InfoACB.lAddCustomLogo and FileACB.LogoNdC.
    ''' </summary>
    Public lAddLogoLocal As Boolean
    Public FileLogoLocal As String
    ''' <summary>
    ''' Text of the Yes/No question shown before expert mode is switched off.
    ''' </summary>
    Dim strCloseExpert As String

    ''' <summary>
    ''' The order matters: GestionLangue must fill Bloc before InitialiseFenetre, because
    ''' PrepareCouleurs and InitialiseNiveauxNDC read colour and level captions from it.
    ''' </summary>
    Private Sub Frm_Configuration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitialiseLocalLangue()
        GestionLangue()
        InitialiseFenetre()
    End Sub


#Region "Initialisations et Gestion de la langue"

    ''' <summary>
    ''' Starts the preview from the language file the application is currently using.
    ''' </summary>
    Private Sub InitialiseLocalLangue()
        MyLangue = FileACB.Langue
    End Sub

    ''' <summary>
    ''' Clearing the list also clears its selection, and the item order fixes the index-to-level
    ''' mapping shared with cmd_Valider_Click and lst_DetailNDC_SelectedIndexChanged. For example,
    ''' Complete is selected as index 2 and read back as Complete on OK. If NiveauNDC matches no
    ''' case, the list is left with no selection.
    ''' </summary>
    Private Sub InitialiseNiveauxNDC()
        lst_DetailNDC.Items.Clear()
        lst_DetailNDC.Items.Add(Bloc.Item("NDCULTRAS"))
        lst_DetailNDC.Items.Add(Bloc.Item("NDCSYNTHESIS"))
        lst_DetailNDC.Items.Add(Bloc.Item("NDCCOMPLETE"))
        lst_DetailNDC.Items.Add(Bloc.Item("NDCDETAIL"))
        lst_DetailNDC.Items.Add(Bloc.Item("NDCDRAWINGS"))
        ' Sélection de l'index
        Select Case NiveauNDC
            Case Enum_NiveauDetailNDC.UltraSynthese
                lst_DetailNDC.SelectedIndex = 0
            Case Enum_NiveauDetailNDC.Synthese
                lst_DetailNDC.SelectedIndex = 1
            Case Enum_NiveauDetailNDC.Complete
                lst_DetailNDC.SelectedIndex = 2
            Case Enum_NiveauDetailNDC.Detaillee
                lst_DetailNDC.SelectedIndex = 3
            Case Enum_NiveauDetailNDC.DessinPoutre
                lst_DetailNDC.SelectedIndex = 4
        End Select
        lst_DetailNDC.Refresh()
    End Sub


    ''' <summary>
    ''' Builds a cls_LinesOfFile over MyLangue and the "#FRMCONFIGURATION" section, and lets
    ''' CreationBloc fill Bloc. It is called at load and again on every language preview.
    ''' </summary>
    Private Sub GestionLangue()
        Dim MyBloc As New cls_LinesOfFile(MyLangue, "#FRMCONFIGURATION")
        MyBloc.CreationBloc(Bloc)
        ' The first missing key raises an exception, which skips all the captions after it and
        ' logs a single error through GestionErreursACB instead of stopping the form.
        Try
            Me.Text = Bloc.Item("TITLE")
            cmd_Valider.Text = Bloc.Item("OK")
            cmd_Annuler.Text = Bloc.Item("CANCEL")
            TabGeneral.Text = Bloc.Item("TABGENERAL")
            TabUnits.Text = Bloc.Item("TABUNITS")
            grp_Langue.Text = Bloc.Item("GRPLANGUE")
            grp_Identification.Text = Bloc.Item("GRPIDENT")
            etq_Firm.Text = Bloc.Item("FIRM")
            etq_UserName.Text = Bloc.Item("USERNAME")
            grp_MAJInternet.Text = Bloc.Item("GRPWEB")
            chk_ControlVersion.Text = Bloc.Item("WEBVERSION")
            chk_ControlFichier.Text = Bloc.Item("WEBFICHIER")
            cmd_CheckUpdates.Text = Bloc.Item("WEBUPDATE")
            grp_Saisie.Text = Bloc.Item("GRPSAISIE")
            etq_Longueur.Text = Bloc.Item("LENGHTS")
            etq_Dimension.Text = Bloc.Item("DIMENSIONS")
            etq_Forces.Text = Bloc.Item("FORCES")
            TabRepertoire.Text = Bloc.Item("TABDIR")
            grp_Repertoires.Text = Bloc.Item("WREP")
            grp_DataBases.Text = Bloc.Item("GBASES")
            etq_Studs.Text = Bloc.Item("ESTUD")
            etq_Hilti.Text = Bloc.Item("EHILTI")
            etq_Bac.Text = Bloc.Item("EBAC")
            etq_Profiles.Text = Bloc.Item("EPROFILS")
            etq_Acier.Text = Bloc.Item("EACIER")
            grp_DefaultM_NDC.Text = Bloc.Item("GRPDEFAUTNDC")
            etq_LangueNDC.Text = Bloc.Item("LANGUAGENDC")
            etq_DetailNDC.Text = Bloc.Item("CONTENTSNDC")
            etq_Configuration.Text = Bloc.Item("REPCONFIG")
            etq_Travail.Text = Bloc.Item("REPWORK")
            etq_Install.Text = Bloc.Item("REPINSTALL")
            TabColors.Text = Bloc.Item("COLORS")
            grp_Constantes.Text = Bloc.Item("GENERALCTE")
            grp_Acier.Text = Bloc.Item("STEELCTE")
            etq_Pesanteur.Text = Bloc.Item("GRAVITY")
            etq_Young.Text = Bloc.Item("YOUNG")
            etq_ShearM.Text = Bloc.Item("SHEAR")
            etq_Poisson.Text = Bloc.Item("POISSON")
            etq_RhoAcier.Text = Bloc.Item("DENSITY")
            ' The tab and the group box inside it share the GBASES caption.
            TabDataB.Text = Bloc.Item("GBASES")
            grp_WorkDir.Text = Bloc.Item("GWORKDIR")
            ' The default-folder option reuses the REPWORK caption that also labels the
            ' working-folder box.
            opt_Default.Text = Bloc.Item("REPWORK")
            opt_Last.Text = Bloc.Item("REPWLAST")
            cmd_RetablirCouleursDefaut.Text = Bloc.Item("COLORDEFAULT")
            ToolTip_etq_Travail.SetToolTip(Me.img_Travail, Bloc.Item("TOOLTIPWDIR"))
            etq_Expert.Text = Bloc.Item("MODEEXPERT")
            strFolder = Bloc.Item("FOLDER") & " :"
            strCloseExpert = Bloc.Item("CLOSEEXPERT")
            Btn_Logo.Text = Bloc.Item("LOGO")
        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Copies every global setting into a local field or control. lBuild brackets the whole fill so
    ''' that setting selections here does not run the change handlers.
    ''' </summary>
    Private Sub InitialiseFenetre()
        Dim i As Integer, pos As Integer

        lBuild = True
        Me.Icon = Frm_LorlaZo.Icon ' Initialisation de l'icone du formulaire
        HelpProvider1.HelpNamespace = FileACB.Help ' Initialisation de l'emplacement du fichier Help
        MyPenBord = New Pen(Color.Gray) ' Pour dessiner la bordure
        cmd_Annuler.Enabled = (iComWnd <> Enu_Fenetre.Initialisation) ' Le bouton annuler et croix rouge est inactif la première fois

        'Initialisation des variables locales
        RepTravail = RepACB.WorkDataDefault
        ' The drawing colours are copied into locals, so colour buttons and the reset button never
        ' touch the globals directly.
        ColorLocalBeamSup = ColorBeamSup.Couleur
        ColorLocalBeamInf = ColorBeamInf.Couleur
        ColorLocalOuverture = ColorOuverture.Couleur
        ColorLocalRing = ColorRing.Couleur
        ColorLocalDalle = ColorDalle.Couleur
        ColorLocalPreDalle = ColorPreDalle.Couleur
        ColorLocalSSinguliere = ColorSectionSinguliere.Couleur
        ColorLocalFilled = ColorFilled.Couleur
        ColorLocalSupport = ColorSupport.Couleur

        ' Gestion du logo custom
        lAddLogoLocal = InfoACB.lAddCustomLogo
        FileLogoLocal = FileACB.LogoNdC

        ' Gestion du mode expert
        img_Expert.Visible = InfoACB.lExpert
        etq_Expert.Visible = InfoACB.lExpert
        ' Stores the current expert state for the comparison made on OK.
        OldlExpert = InfoACB.lExpert

        ' Initialisation de la liste modifiable Langue
        RechercheLangue(RepACB.Config, "LorlaZo", tabLangue, tabAbbrege)
        ' The lists are filled in the same order as tabAbbrege, so a list index is also an index
        ' into the abbreviation list.
        lst_Langue.Items.Clear()
        For i = 0 To tabLangue.Count - 1
            lst_Langue.Items.Add(tabLangue.Item(i))
        Next
        ' Recherche de la position de la langue par défaut
        pos = -1
        i = 0
        While pos = -1 And i < tabAbbrege.Count
            i = i + 1
            If (InfoACB.Langue = tabAbbrege.Item(i - 1)) Then pos = i - 1
        End While
        ' An index of -1 leaves the list with no selection.
        lst_Langue.SelectedIndex = pos
        lst_Langue.Refresh()

        ' Initialisation de la liste modifiable Langue NDC
        RechercheLangue(RepACB.Config, "LorlaZo_NDC", tabLangueNDC, tabAbbregeNDC)
        lst_LangueNDC.Items.Clear()
        For i = 0 To tabLangueNDC.Count - 1
            lst_LangueNDC.Items.Add(tabLangueNDC.Item(i))
        Next
        ' Recherche de la position de la langue par défaut
        i = 0
        pos = -1
        While pos = -1 And i < tabAbbregeNDC.Count
            i = i + 1
            If (InfoACB.LangueNote = tabAbbregeNDC.Item(i - 1)) Then pos = i - 1
        End While
        lst_LangueNDC.SelectedIndex = pos
        lst_LangueNDC.Refresh()

        ' Initialiation des niveaux de DetailNDC
        NiveauNDC = InfoACB.DetailNDC
        ' Selects the saved level in the list, which has just been filled in the current language.
        InitialiseNiveauxNDC()
        ' Initialisation des conditions d'accès au web
        chk_ControlFichier.Checked = lControlWebFichier
        chk_ControlVersion.Checked = lControlWebVersion
        ' Initialisation des informations utilisateurs
        txt_Firm.Text = InfoACB.Societe
        txt_UserName.Text = InfoACB.User

        ' Initialisation des unités
        cmb_Longueur.Items.Clear()
        cmb_Dimensions.Items.Clear()
        ' Lengths and dimensions are offered from the same unit table, so both combo indices point
        ' into tabUnitLongueur. GetLength(0) is the element count of its first dimension.
        For i = 0 To tabUnitLongueur.GetLength(0) - 1
            cmb_Longueur.Items.Add(tabUnitLongueur(i))
            cmb_Dimensions.Items.Add(tabUnitLongueur(i))
        Next
        ' The stored unit indices must lie within the table, because a ComboBox throws
        ' ArgumentOutOfRangeException for an index other than -1 that is out of range.
        cmb_Longueur.SelectedIndex = indUnitLongueur
        cmb_Dimensions.SelectedIndex = indUnitDimensions
        ' Initialisation des unités des forces
        cmb_Forces.Items.Clear()
        For i = 0 To tabUnitForces.GetLength(0) - 1
            cmb_Forces.Items.Add(tabUnitForces(i))
        Next
        cmb_Forces.SelectedIndex = indUnitForces
        ' Initialisation des TextBox databases
        txt_Bac.Text = NomFichierSeul(FileACB.Bacs.Trim)
        txt_Hilti.Text = NomFichierSeul(FileACB.Hilti.Trim)
        txt_Studs.Text = NomFichierSeul(FileACB.Studs.Trim)
        txt_Profiles.Text = NomFichierSeul(FileACB.SectionsNew.Trim)
        txt_Acier.Text = NomFichierSeul(FileACB.SteelsNew.Trim)
        txt_Bac.BackColor = ColorFixe.Couleur
        txt_Hilti.BackColor = ColorFixe.Couleur
        txt_Studs.BackColor = ColorFixe.Couleur
        txt_Profiles.BackColor = ColorFixe.Couleur
        txt_Acier.BackColor = ColorFixe.Couleur
        txt_Bac.ReadOnly = True
        txt_Hilti.ReadOnly = True
        txt_Studs.ReadOnly = True
        txt_Profiles.ReadOnly = True
        txt_Acier.ReadOnly = True

        ' Initialisation du bouton répertoire de travail
        If RepACB.lWorkDefaut = True Then
            ' opt_Default is checked when the default working folder is in use, otherwise
            ' opt_Last; on OK the value of opt_Default alone is stored.
            opt_Default.Checked = True
        Else
            opt_Last.Checked = True
        End If

        ' Gestion des couleurs
        PrepareCouleurs()

        ' Initialisation des textes constantes generales
        etq_UnitPesanteur.Text = "m/s2"
        ' These constants are shown for information only, formatted with "0.00" or "0.". G and
        ' RHOACIER are global values, while the Young modulus of 210000 MPa and the Poisson ratio
        ' of 0.3 are literals written here.
        txt_Pesanteur.Text = Format(G, "0.00")
        etq_UnitRhoAcier.Text = "kg/m3"
        txt_RhoAcier.Text = Format(RHOACIER, "0.")
        etq_UnitYoung.Text = "MPa"
        txt_Young.Text = Format(210000, "0.")
        etq_UnitPoisson.Text = ""
        txt_Poisson.Text = Format(0.3, "0.00")
        etq_UnitShear.Text = "MPa"
        ' The shear modulus is derived as E / (2 × (1 + ν)). With the values above this is 210000
        ' / 2.6 = 80769.23, which the "0." format shows as 80769.
        txt_ShearM.Text = Format(210000 / (2 * (1 + 0.3)), "0.")

        ' Les objets suivant ne sont pas modifiables
        txt_Pesanteur.ReadOnly = True
        txt_RhoAcier.ReadOnly = True
        txt_Young.ReadOnly = True
        txt_ShearM.ReadOnly = True
        txt_Poisson.ReadOnly = True

        ' Sélection de l'onglet
        TabControl.SelectedIndex = LastIndexWindow.Configuration

        ' From this point on, user selections in the lists run their handlers.
        lBuild = False
    End Sub

    ''' <summary>
    ''' Hides the designer's template row: etq_Couleur1 and cmd_Couleur1 only supply the position
    ''' and size that AddCouleur copies to each new row.
    ''' </summary>
    Private Sub PrepareCouleurs()
        nbCouleurs = 0
        grp_Couleurs.Text = ""
        cmd_Couleur1.Visible = False
        etq_Couleur1.Visible = False

        ' Ajout des couleurs disponibles
        AddCouleur(Bloc.Item("CLRTOPCHORD"), New Cls_Couleurs(ColorLocalBeamSup), "BEAMSUP")
        AddCouleur(Bloc.Item("CLRBOTCHORD"), New Cls_Couleurs(ColorLocalBeamInf), "BEAMINF")
        AddCouleur(Bloc.Item("CLRCELL"), New Cls_Couleurs(ColorLocalOuverture), "CELL")
        AddCouleur(Bloc.Item("CLRRING"), New Cls_Couleurs(ColorLocalRing), "RING")
        AddCouleur(Bloc.Item("CLRFILLED"), New Cls_Couleurs(ColorLocalFilled), "FILLED")
        AddCouleur(Bloc.Item("CLRSLAB"), New Cls_Couleurs(ColorLocalDalle), "DALLE")
        AddCouleur(Bloc.Item("CLRENDSUPPORT"), New Cls_Couleurs(ColorLocalSupport), "SUPPORT")
        AddCouleur(Bloc.Item("CLRSPECSEC"), New Cls_Couleurs(ColorLocalSSinguliere), "SECSIN")

        ' Sets the label texts again by index, which is the same step used after a language
        ' preview.
        LangueCouleursACB()
    End Sub
    ''' <summary>
    ''' The indices follow the AddCouleur order in PrepareCouleurs, so adding or reordering rows
    ''' there means updating this list.
    ''' </summary>
    Private Sub LangueCouleursACB()
        tabEtiquettes(0).Text = Bloc.Item("CLRTOPCHORD")
        tabEtiquettes(1).Text = Bloc.Item("CLRBOTCHORD")
        tabEtiquettes(2).Text = Bloc.Item("CLRCELL")
        tabEtiquettes(3).Text = Bloc.Item("CLRRING")
        tabEtiquettes(4).Text = Bloc.Item("CLRFILLED")
        tabEtiquettes(5).Text = Bloc.Item("CLRSLAB")
        tabEtiquettes(6).Text = Bloc.Item("CLRENDSUPPORT")
        tabEtiquettes(7).Text = Bloc.Item("CLRSPECSEC")
    End Sub

    ''' <summary>
    ''' Handles the template button and, through AddHandler, every generated button. sender is used
    ''' late-bound. The dialog opens on the button's current colour and its result is not checked;
    ''' on Cancel the dialog keeps that preset colour, so the button and field are set to what they
    ''' already held. The button Name selects which local field changes, and the template's own Name
    ''' matches no case.
    ''' </summary>
    Private Sub GestionClickButton(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Couleur1.Click
        ColorDialog.Color = sender.BackColor
        ColorDialog.ShowDialog()
        sender.BackColor = ColorDialog.Color
        Select Case sender.name
            Case "BTN_BEAMSUP" : ColorLocalBeamSup = ColorDialog.Color
            Case "BTN_BEAMINF" : ColorLocalBeamInf = ColorDialog.Color
            Case "BTN_CELL" : ColorLocalOuverture = ColorDialog.Color
            Case "BTN_RING" : ColorLocalRing = ColorDialog.Color
            Case "BTN_FILLED" : ColorLocalFilled = ColorDialog.Color
            Case "BTN_RING" : ColorLocalRing = ColorDialog.Color
            Case "BTN_DALLE" : ColorLocalDalle = ColorDialog.Color
            Case "BTN_SUPPORT" : ColorLocalSupport = ColorDialog.Color
            Case "BTN_SECSIN" : ColorLocalSSinguliere = ColorDialog.Color
        End Select
    End Sub
    ''' <summary>
    ''' Lays the rows out downwards from the template. etq_Couleur1 is 15 pixels high, so each row
    ''' sits 20 pixels below the last: the first row is at 0 + 15 + 5 = 20, the second at 40, and so
    ''' on. Couleur is only read.
    ''' </summary>
    Private Sub AddCouleur(ByVal BlocT As String, ByRef Couleur As Cls_Couleurs, ByVal NameOfBtn As String)
        Dim YT As Integer

        nbCouleurs = nbCouleurs + 1

        ' A plain ReDim on the first row recreates both arrays, so a fresh PrepareCouleurs starts
        ' empty; later rows use ReDim Preserve to keep the existing entries.
        If nbCouleurs = 1 Then
            ReDim tabBoutons(0)
            ReDim tabEtiquettes(0)
            YT = 0
        Else
            ReDim Preserve tabBoutons(nbCouleurs - 1)
            ReDim Preserve tabEtiquettes(nbCouleurs - 1)
            ' Takes the top of the previous row's label as the base for the new row.
            YT = tabEtiquettes(nbCouleurs - 2).Top
        End If

        ' Créations dynamique des objets
        ' ------------------------------------------------------------------------
        tabEtiquettes(nbCouleurs - 1) = New Label()
        tabBoutons(nbCouleurs - 1) = New Button

        ' on ajoute tout dans le groupbox
        ' -------------------------------------------------------------------------
        grp_Couleurs.Controls.Add(tabEtiquettes(nbCouleurs - 1))
        grp_Couleurs.Controls.Add(tabBoutons(nbCouleurs - 1))

        ' Propriétés des étiquettes
        ' -------------------------------------------------------------------------
        tabEtiquettes(nbCouleurs - 1).AutoSize = False
        tabEtiquettes(nbCouleurs - 1).Left = etq_Couleur1.Left
        tabEtiquettes(nbCouleurs - 1).TextAlign = etq_Couleur1.TextAlign
        tabEtiquettes(nbCouleurs - 1).Width = etq_Couleur1.Width
        tabEtiquettes(nbCouleurs - 1).Height = etq_Couleur1.Height
        tabEtiquettes(nbCouleurs - 1).Text = BlocT
        tabEtiquettes(nbCouleurs - 1).Top = YT + etq_Couleur1.Height + 5
        ' Propriétés des boutons
        ' -------------------------------------------------------------------------
        tabBoutons(nbCouleurs - 1).Top = tabEtiquettes(nbCouleurs - 1).Top
        tabBoutons(nbCouleurs - 1).Width = cmd_Couleur1.Width
        tabBoutons(nbCouleurs - 1).Left = cmd_Couleur1.Left
        tabBoutons(nbCouleurs - 1).Height = cmd_Couleur1.Height
        tabBoutons(nbCouleurs - 1).Text = ""
        tabBoutons(nbCouleurs - 1).BackColor = Couleur.Couleur
        ' This Name is the key that GestionClickButton and ModifieCouleurBouton use to find the
        ' row's colour.
        tabBoutons(nbCouleurs - 1).Name = "BTN_" & NameOfBtn
        AddHandler tabBoutons(nbCouleurs - 1).Click, AddressOf GestionClickButton
    End Sub
    ''' <summary>
    ''' Runs for both OK and Cancel, releasing the pen created in InitialiseFenetre.
    ''' </summary>
    Private Sub Frm_Configuration_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Libère / Dispose les variables locales
        MyPenBord.Dispose()
    End Sub

    ''' <summary>
    ''' Works only when Ctrl is held. Answering Yes clears the global expert flag at once, not a
    ''' local copy. On OK the difference from OldlExpert then marks the file for rewriting.
    ''' </summary>
    Private Sub img_Expert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles img_Expert.Click
        Dim Retour As MsgBoxResult

        If My.Computer.Keyboard.CtrlKeyDown Then
            Retour = MsgBox(strCloseExpert, MsgBoxStyle.YesNo)
            If Retour = MsgBoxResult.Yes Then
                InfoACB.lExpert = False
            End If
            img_Expert.Visible = InfoACB.lExpert
            etq_Expert.Visible = InfoACB.lExpert
        End If
    End Sub
    ''' <summary>
    ''' Holding Ctrl turns OK into the expert-mode entry: Frm_ModeExpert is shown, the expert
    ''' indicator is refreshed, and the form stays open without saving anything.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        Dim iNdC As Enum_NiveauDetailNDC

        ' Gestion des personnes invited qui peuvent accéder au mode Expert
        If My.Computer.Keyboard.CtrlKeyDown Then
            ' The default form instance is shown modally and then disposed.
            Frm_ModeExpert.ShowDialog()
            Frm_ModeExpert.Dispose()
            img_Expert.Visible = InfoACB.lExpert
            etq_Expert.Visible = InfoACB.lExpert
        Else
            ' Each setting below follows the same pattern: compare the edited value with its
            ' global, set lModifieIni if they differ, then assign the global.
            Dim ValeurShort As Short
            Dim ValeurBool As Boolean
            Dim ValeurString As String
            Dim lModifieLangue As Boolean = False
            Dim lModifieIni As Boolean = False

            ' Gestion du logo sur la NdC
            If lAddLogoLocal <> InfoACB.lAddCustomLogo Then
                lModifieIni = True
            End If
            InfoACB.lAddCustomLogo = lAddLogoLocal

            If FileACB.LogoNdC <> FileLogoLocal Then
                ' Le logo est différent
                lModifieIni = True
            End If
            FileACB.LogoNdC = FileLogoLocal

            ' The expert flag is not assigned here because it is already global; only its change
            ' since load is detected.
            If InfoACB.lExpert <> OldlExpert Then
                lModifieIni = True
            End If

            ValeurBool = chk_ControlVersion.Checked
            If ValeurBool <> lControlWebVersion Then lModifieIni = True
            lControlWebVersion = ValeurBool

            ValeurBool = chk_ControlFichier.Checked
            If ValeurBool <> lControlWebFichier Then lModifieIni = True
            lControlWebFichier = ValeurBool

            ' *****************************************************************************
            ' Gestion des informations utilisateurs
            ' *****************************************************************************
            ' Le nom de l'utilisateur
            ValeurString = txt_UserName.Text
            If InfoACB.User <> ValeurString Then lModifieIni = True
            InfoACB.User = ValeurString

            ' *****************************************************************************
            ' Société
            ' *****************************************************************************
            ValeurString = txt_Firm.Text
            If InfoACB.Societe <> ValeurString Then lModifieIni = True
            InfoACB.Societe = ValeurString

            ' *****************************************************************************
            ' Gestion de la langue générale de l'application
            ' *****************************************************************************
            If lst_Langue.Items.IndexOf(lst_Langue.Text) >= 0 Then
                ValeurString = tabAbbrege.Item(lst_Langue.Items.IndexOf(lst_Langue.Text))
            Else
                ValeurString = InfoACB.Langue
            End If
            ' The list text is turned back into an index, which then picks the abbreviation in
            ' tabAbbrege. The global language, the main form's Tag and the language file change
            ' only when the code differs.
            If InfoACB.Langue <> ValeurString Then
                lModifieLangue = True
                lModifieIni = True
                ' On modifie la langue uniquement si la langue est différente
                ' Modification de la langue dans la mémoire extended ( info ACB )
                InfoACB.Langue = ValeurString
                ' Modification du tag de la fenetre mère de l'application
                Frm_LorlaZo.Tag = InfoACB.Langue
                ' Modification du fichier langue
                FileACB.Langue = GetFileLNGNameConfig()
            End If

            ' *****************************************************************************
            ' Gestion de la langue des note de calculs 
            ' *****************************************************************************
            ValeurString = tabAbbregeNDC.Item(lst_LangueNDC.Items.IndexOf(lst_LangueNDC.Text))
            ' The report language is mapped to its code the same way, through tabAbbregeNDC.
            If InfoACB.LangueNote <> ValeurString Then
                lModifieIni = True
                InfoACB.LangueNote = ValeurString
            End If

            ' *****************************************************************************
            ' Gestion du niveau de langague par défaut des note de calculs 
            ' *****************************************************************************
            Select Case lst_DetailNDC.SelectedIndex
                ' These cases mirror the item order set in InitialiseNiveauxNDC. With no
                ' selection, iNdC keeps its initial zero value.
                Case 0 : iNdC = Enum_NiveauDetailNDC.UltraSynthese
                Case 1 : iNdC = Enum_NiveauDetailNDC.Synthese
                Case 2 : iNdC = Enum_NiveauDetailNDC.Complete
                Case 3 : iNdC = Enum_NiveauDetailNDC.Detaillee
                Case 4 : iNdC = Enum_NiveauDetailNDC.DessinPoutre
            End Select
            ' In a single-line If, both statements joined by the colon run only when the level
            ' changed.
            If iNdC <> InfoACB.DetailNDC Then InfoACB.DetailNDC = iNdC : lModifieIni = True

            ' *****************************************************************************
            ' Gestion des unités
            ' *****************************************************************************
            ValeurShort = cmb_Longueur.SelectedIndex
            ' SelectedIndex is an Integer and is narrowed to Short to match the stored unit
            ' indices.
            If ValeurShort <> indUnitLongueur Then lModifieIni = True
            indUnitLongueur = ValeurShort
            ValeurShort = cmb_Dimensions.SelectedIndex
            If ValeurShort <> indUnitDimensions Then lModifieIni = True
            indUnitDimensions = ValeurShort
            ValeurShort = cmb_Forces.SelectedIndex
            If ValeurShort <> indUnitForces Then lModifieIni = True
            indUnitForces = ValeurShort

            ' *****************************************************************************
            ' Gestion des répertoires
            ' *****************************************************************************
            ' Répertoire de travail vers le fichier initial lui-même
            ' The change test compares against WorkDataDefault, from which RepTravail started;
            ' both globals receive the edited folder only when it changed.
            If RepTravail <> RepACB.WorkDataDefault Then
                lModifieIni = True
                RepACB.WorkDataDefault = RepTravail
                RepACB.WorkData = RepTravail
            End If

            ' Type de répertoire : Defaut ou last
            ValeurBool = opt_Default.Checked
            If ValeurBool <> RepACB.lWorkDefaut Then lModifieIni = True
            RepACB.lWorkDefaut = ValeurBool

            '' Gestion aussi des couleurs
            If ColorLocalBeamSup <> ColorBeamSup.Couleur Then lModifieIni = True
            If (ColorLocalBeamSup <> ColorBeamSup.Couleur) Then lModifieIni = True
            If (ColorLocalBeamInf <> ColorBeamInf.Couleur) Then lModifieIni = True
            If (ColorLocalOuverture <> ColorOuverture.Couleur) Then lModifieIni = True
            If (ColorLocalRing <> ColorRing.Couleur) Then lModifieIni = True
            If (ColorLocalDalle <> ColorDalle.Couleur) Then lModifieIni = True
            If (ColorLocalPreDalle <> ColorPreDalle.Couleur) Then lModifieIni = True
            If (ColorLocalFilled <> ColorFilled.Couleur) Then lModifieIni = True
            If (ColorLocalSSinguliere <> ColorSectionSinguliere.Couleur) Then lModifieIni = True
            If (ColorLocalSupport <> ColorSupport.Couleur) Then lModifieIni = True


            ' The write-back comes after all the comparisons. Assigning first would make every
            ' comparison equal, and colour-only edits would never be saved.
            ColorBeamSup.Couleur = ColorLocalBeamSup
            ColorBeamSup.Couleur = ColorLocalBeamSup
            ColorBeamInf.Couleur = ColorLocalBeamInf
            ColorOuverture.Couleur = ColorLocalOuverture
            ColorRing.Couleur = ColorLocalRing
            ColorDalle.Couleur = ColorLocalDalle
            ColorPreDalle.Couleur = ColorLocalPreDalle
            ColorFilled.Couleur = ColorLocalFilled
            ColorSectionSinguliere.Couleur = ColorLocalSSinguliere
            ColorSupport.Couleur = ColorLocalSupport

            ' The settings file is regenerated only when something changed, but the selected tab
            ' index is remembered on every OK.
            If lModifieIni = True Then GenereFichierINI(FileACB.INI)
            LastIndexWindow.Configuration = TabControl.SelectedIndex
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Nothing is copied back, so local edits are dropped. The designer also gives this button
    ''' DialogResult.Cancel.
    ''' </summary>
    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        ' 'sauvegarde de l'index du tabcontrol
        LastIndexWindow.Configuration = TabControl.SelectedIndex
        Me.Close()
    End Sub
    ''' <summary>
    ''' Resets only the local colours and their buttons; the defaults are saved only if OK follows.
    ''' The PreDalle colour has no button, so only its field is set.
    ''' </summary>
    Private Sub cmd_RetablirCouleursDefaut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_RetablirCouleursDefaut.Click
        ColorLocalBeamSup = Color.DarkBlue
        ModifieCouleurBouton("BTN_BEAMSUP", ColorLocalBeamSup)
        ColorLocalBeamInf = Color.DarkRed
        ModifieCouleurBouton("BTN_BEAMINF", ColorLocalBeamInf)
        ColorLocalOuverture = Color.White
        ModifieCouleurBouton("BTN_CELL", ColorLocalOuverture)
        ColorLocalDalle = Color.DarkSlateGray
        ModifieCouleurBouton("BTN_DALLE", ColorLocalDalle)
        ColorLocalPreDalle = Color.DarkGray
        ColorLocalRing = Color.Gray
        ModifieCouleurBouton("BTN_RING", ColorLocalRing)
        ColorLocalFilled = Color.Gray
        ModifieCouleurBouton("BTN_FILLED", ColorLocalFilled)
        ColorLocalSupport = Color.Green
        ModifieCouleurBouton("BTN_SUPPORT", ColorLocalSupport)
        ColorLocalSSinguliere = Color.BurlyWood
        ModifieCouleurBouton("BTN_SECSIN", ColorLocalSSinguliere)
    End Sub

    ''' <summary>
    ''' Scans all generated buttons and recolours those whose Name matches. An unknown name changes
    ''' nothing.
    ''' </summary>
    Private Sub ModifieCouleurBouton(ByVal BtnName As String, ByVal BtnColor As Color)
        Dim MyBtn As Button
        For Each MyBtn In tabBoutons
            If MyBtn.Name = BtnName Then MyBtn.BackColor = BtnColor
        Next
    End Sub


#Region "Repertoires et chemins"

    ''' <summary>
    ''' The configuration folder is read-only, so it is drawn on the fixed-colour background.
    ''' </summary>
    Private Sub img_Configuration_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Configuration.Paint
        AfficheRepertoire(RepACB.Config, e.Graphics, img_Configuration.ClientRectangle.Width, img_Configuration.ClientRectangle.Height, False)
    End Sub
    ''' <summary>
    ''' Draws a folder path inside a bordered box, shortening it until it fits. The first segment is
    ''' kept and the following segments are replaced by "\...\" one at a time. For example,
    ''' "C:\Data\Projets\Beams" becomes "C:\...\Projets\Beams", then "C:\...\Beams", with each step
    ''' measured in the text box font.
    ''' </summary>
    Private Sub AfficheRepertoire(ByVal Repertoire As String, ByVal MyGr As System.Drawing.Graphics, ByVal sWI As Single, ByVal sHI As Single, ByVal lModifiable As Boolean)
        Dim MotAffiche As String
        Dim b As SolidBrush
        Dim NomFONTLocal As New Font(txt_Bac.Font, FontStyle.Regular)
        Dim pos1 As Integer
        Dim posX As Integer

        ' Utilisé pour tracer le path séparateur
        Dim f1 As Single
        Dim f2 As Single
        Dim posY As Single
        Dim sPath As String = "\"

        ' Only read-only paths get the fixed-colour fill; the editable working folder keeps the
        ' control's own background.
        If lModifiable = False Then
            b = New SolidBrush(ColorFixe.Couleur)
            MyGr.FillRectangle(b, 0, 0, sWI, sHI)  ' On efface le path précédent
            b.Dispose()
        End If

        ' On dessine la bordure
        MyGr.DrawLine(MyPenBord, 0, 0, 0, sHI)
        MyGr.DrawLine(MyPenBord, 0, sHI - 1, sWI, sHI - 1)
        MyGr.DrawLine(MyPenBord, 0, 0, sWI, 0)
        MyGr.DrawLine(MyPenBord, sWI - 1, 0, sWI - 1, sHI - 1)

        ' On se positionne en haut à gauche de la box
        MotAffiche = Repertoire
        f1 = 2
        ' sWI is reduced by 4 for a 2-pixel margin on each side, matching the left offset f1 = 2.
        sWI = sWI - 4
        ' The text is centred vertically using the measured height of the separator.
        posY = (sHI - MyGr.MeasureString(sPath, NomFONTLocal).Height) / 2

        ' on vérifie que l'on peut afficher tout le path sans réduire
        pos1 = MotAffiche.IndexOf(sPath)
        posX = pos1
        f2 = MyGr.MeasureString(MotAffiche, NomFONTLocal).Width

        While (f2 > sWI)
            pos1 = Repertoire.IndexOf(sPath, pos1 + 1)
            If pos1 = -1 Then Exit While
            MotAffiche = Repertoire.Substring(0, posX) & sPath & "..." & sPath & Repertoire.Substring(pos1 + 1)
            f2 = MyGr.MeasureString(MotAffiche, NomFONTLocal).Width
        End While

        ' En dessine le path
        MyGr.DrawString(MotAffiche, NomFONTLocal, Brushes.Black, f1, posY)
        ' The font is created on every paint call, so it is disposed here.
        NomFONTLocal.Dispose()
    End Sub

    ''' <summary>
    ''' Drawn as modifiable, so there is no fill. The sizes come from img_Configuration, which the
    ''' designer gives the same 349 by 21 size.
    ''' </summary>
    Private Sub img_Travail_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Travail.Paint
        AfficheRepertoire(RepTravail, e.Graphics, img_Configuration.ClientRectangle.Width, img_Configuration.ClientRectangle.Height, True)
    End Sub
    Private Sub img_Install_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Install.Paint
        AfficheRepertoire(RepACB.Installation, e.Graphics, img_Configuration.ClientRectangle.Width, img_Configuration.ClientRectangle.Height, False)
    End Sub

    ''' <summary>
    ''' The dialog opens on RepACB.WorkData, and its result is not checked, so the non-empty test is
    ''' what decides. A missing folder is created. Only RepTravail changes, and Invalidate repaints
    ''' the box with the new path.
    ''' </summary>
    Private Sub img_Travail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles img_Travail.Click
        FolderDialog.SelectedPath = RepACB.WorkData
        FolderDialog.ShowNewFolderButton = True
        FolderDialog.Description = strFolder
        FolderDialog.ShowDialog()
        If (FolderDialog.SelectedPath <> "") Then
            If Not (Directory.Exists(FolderDialog.SelectedPath)) Then Directory.CreateDirectory(FolderDialog.SelectedPath)
            RepTravail = FolderDialog.SelectedPath
            img_Travail.Invalidate()
        End If
    End Sub

#End Region

#Region "Gestion du Web"
    ''' <summary>
    ''' iComWnd is set to Nulle before the update form opens modally, and that form is disposed
    ''' after it closes.
    ''' </summary>
    Private Sub cmd_CheckUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_CheckUpdates.Click
        ' Apelle la  procedure de mise à jour
        iComWnd = Enu_Fenetre.Nulle
        Frm_UpDate.ShowDialog()
        Frm_UpDate.Dispose()
    End Sub
#End Region

#Region "Evènements affectés aux langues"
    ''' <summary>
    ''' Previews another interface language without changing the global one. The file path is built
    ''' as Config &amp; "\" &amp; Racine &amp; "_" &amp; code &amp; ".LNG", the captions are
    ''' reloaded, and the level list is refilled and reselected from NiveauNDC.
    ''' </summary>
    Private Sub lst_Langue_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst_Langue.SelectedIndexChanged
        If (lBuild = True) Then Exit Sub
        Dim Langue As String = tabAbbrege.Item(lst_Langue.Items.IndexOf(lst_Langue.Text))
        ' Modifie les info de la fenetre
        MyLangue = RepACB.Config & "\" & InfoACB.Racine & "_" & Langue & ".LNG"
        ' Regénère l'interface
        GestionLangue()
        InitialiseNiveauxNDC()
        LangueCouleursACB()
    End Sub
    ''' <summary>
    ''' Keeps NiveauNDC in step with the list, so a language preview that refills the list restores
    ''' the same level.
    ''' </summary>
    Private Sub lst_DetailNDC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst_DetailNDC.SelectedIndexChanged
        If (lBuild = True) Then Exit Sub
        ' Reinitialise la visibilité des options dans la NdC
        Select Case lst_DetailNDC.SelectedIndex
            Case 0 : NiveauNDC = Enum_NiveauDetailNDC.UltraSynthese
            Case 1 : NiveauNDC = Enum_NiveauDetailNDC.Synthese
            Case 2 : NiveauNDC = Enum_NiveauDetailNDC.Complete
            Case 3 : NiveauNDC = Enum_NiveauDetailNDC.Detaillee
            Case 4 : NiveauNDC = Enum_NiveauDetailNDC.DessinPoutre
        End Select
    End Sub


#End Region

#Region "Logo Custom"
    ''' <summary>
    ''' iComWnd is set to Configuration while Frm_ConfigLogo is open and to Annuler once it is
    ''' closed and disposed.
    ''' </summary>
    Private Sub Btn_Logo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Logo.Click
        iComWnd = Enu_Fenetre.Configuration
        Frm_ConfigLogo.ShowDialog()
        Frm_ConfigLogo.Dispose()
        iComWnd = Enu_Fenetre.Annuler
    End Sub

#End Region

End Class
