Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Collections.Generic

''' <summary>
''' Lets the user choose the material, geometry, cut type, end supports and flange orientation for a
''' beam, showing a live preview, then writes the choice into the project's beam list. The fields
''' TypePoutre, Support, Orientation, TypeDecoupe, Geometrie and iMode hold the working choice, and
''' every option handler turns the controls into these fields. Each handler then refreshes the same
''' way: MAJ_OptButtons re-checks the options, MAJ_Disponibilite enables or disables them,
''' InitialisePoutre rebuilds the MyBeam preview, and img_Poutre.Invalidate triggers
''' img_Poutre_Paint. While MAJ_OptButtons sets check states in code, lBuild is True so that the
''' handlers this sets off return early. On confirmation, TransfertSaisie updates
''' tabPoutres(iPoutreEnCours) or appends a new beam, and iComWnd tells the caller which window to
''' open next.
''' </summary>
Public Class Frm_TypePoutre

    Private MyCouleurs As struc_Colors            ' Couleurs du formulaire paramétré suivant XP, VISTA ou SEVEN

    ''' <summary>
    ''' True only while MAJ_OptButtons is setting check states in code, so that CheckedChanged
    ''' handlers which test it skip their recalculation during that time.
    ''' </summary>
    Private lBuild As Boolean
    ''' <summary>
    ''' True when the dialog was opened with iComWnd other than Nulle, so the wizard box starts in
    ''' the state that the last confirmation left.
    ''' </summary>
    Private lWizard As Boolean
    ''' <summary>
    ''' Remembers the SmartBeam checkbox state while a non-expert user is in New mode, where the box
    ''' is cleared, so that switching back to Modify can restore it.
    ''' </summary>
    Private lSmartBack As Boolean

    ''' <summary>
    ''' Working beam type code, written into the target beam's Type by TransfertSaisie.
    ''' </summary>
    Private TypePoutre As Integer
    Private Support As Cls_Beam.Enu_Supports
    ''' <summary>
    ''' Last steel geometry chosen; -1 until InitialiseFenetre derives it from the current beam.
    ''' </summary>
    Private Geometrie As Integer = -1
    ''' <summary>
    ''' Preview-only beam that is rebuilt on every option change and drawn in img_Poutre; it is
    ''' never put into tabPoutres here.
    ''' </summary>
    Private MyBeam As New Cls_Beam("Locale")
    Private Orientation As Cls_Beam.Enu_ConfigurationHVariable
    ''' <summary>
    ''' Starts from ModeConception and selects the default flange option in MAJ_OptButtons
    ''' (MODECALCUL or MODEDESIGN).
    ''' </summary>
    Private iMode As Integer
    Private TypeDecoupe As Cls_Beam.Enu_TypeDecoupe

    Private strSuivant As String
    Private strOK As String
    Private strProjet As String
    Private strNoModify As String

    Const LONGUEURMIN As Integer = 3

    ''' <summary>
    ''' True means confirming updates the current beam; False means confirming appends a new beam
    ''' named TitreNouveau.
    ''' </summary>
    Private lModify As Boolean = True
    ''' <summary>
    ''' Copied from the current beam's NouvellePoutre flag; a beam still flagged new may be fully
    ''' retyped and is always reinitialised on confirmation.
    ''' </summary>
    Private lNewEncours As Boolean

    Private lCourbe As Boolean
    Private lMixte As Boolean
    ''' <summary>
    ''' True when the cellular page (grp_Cellular) is shown, False for the web-openings page;
    ''' PomBoutonsClick uses it to ignore clicks on the page that is already active.
    ''' </summary>
    Private lCellular As Boolean

    ''' <summary>
    ''' Title given to a beam added in New mode; it comes from GetTitleForNewBeam during
    ''' GestionLangue.
    ''' </summary>
    Private TitreNouveau As String
    ''' <summary>
    ''' Display parameters recomputed on every paint from the preview's current size.
    ''' </summary>
    Private MyParAff As strAffichage


    ''' <summary>
    ''' Language strings must be loaded first, because InitialiseFenetre calls
    ''' MAJ_BoutonSuivantOuOK, which uses strOK and strSuivant.
    ''' </summary>
    Private Sub Frm_TypePoutre_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GestionLangue()
        InitialiseFenetre()
    End Sub

    ''' <summary>
    ''' Loads the "#FRMTYPEPOUTRE" block of the language file into a dictionary and fills the
    ''' captions. A missing key throws inside the Try, is reported through GestionErreursACB, and
    ''' leaves every caption and string after it (TitreNouveau, strNoModify, strProjet) at its
    ''' designer value or unset.
    ''' </summary>
    Private Sub GestionLangue()
        Dim MyRecherche As cls_LinesOfFile
        Dim MyDic As Dictionary(Of String, String)

        MyRecherche = New cls_LinesOfFile(FileACB.Langue, "#FRMTYPEPOUTRE")

        MyDic = New Dictionary(Of String, String)
        MyRecherche.CreationBloc(MyDic)
        Try
            Me.Text = MyDic("TITLE")
            cmd_Annuler.Text = MyDic("CANCEL")
            cmd_Valider.Text = MyDic("OK")
            strOK = MyDic("OK")
            strSuivant = MyDic("NEXT")

            TitreNouveau = GetTitleForNewBeam()
            ' Reads the current beam's BeamID, so tabPoutres(iPoutreEnCours) must already exist
            ' when the form loads.
            btn_Modify.Text = MyDic("MODIFY") & " " & tabPoutres(Mod_Declarations.iPoutreEnCours).BeamID
            btn_New.Text = MyDic("NEW") & " " & TitreNouveau
            strNoModify = MyDic("NOMODIFY")

            grp_PoutreAcierMixte.Text = MyDic("TYPE")
            opt_PoutreAcier.Text = MyDic("STEELBEAM")
            opt_PoutreMixte.Text = MyDic("COMPOSITEBEAM")


            grp_TypePoutre.Text = MyDic("GEOMETRY")
            opt_Smartbeam.Text = MyDic("SMARTBEAM")
            chk_SmartBeam.Text = MyDic("SMARTBEAM")
            opt_PoutreDroite.Text = MyDic("STRAIGHTBEAM")
            opt_PoutreMonoPente.Text = MyDic("ONESLOPEBEAM")
            opt_PoutreBiPente.Text = MyDic("TWOSLOPESBEAM")
            opt_PoutreCourbe.Text = MyDic("CURVEDBEAM")

            grp_ConditionsLimites.Text = MyDic("ENDSUPPORTS")
            opt_PoutreBiAppuyee.Text = MyDic("SINGLESUPPORTS")
            opt_PoutreConsole.Text = MyDic("CANTILEVER")

            grp_Image.Text = MyDic("BEAM")
            opt_SemSup.Text = MyDic("CHECK")
            opt_SemInf.Text = MyDic("DESIGN")
            grp_Wizard.Text = MyDic("GRPWIZARD")
            chk_Assistant.Text = MyDic("WIZARD")

            grp_Orientation.Text = MyDic("ORIENTATION")
            ' These overwrite the CHECK and DESIGN texts set on the same two buttons above, so the
            ' flange-orientation wording is what the user sees.
            opt_SemInf.Text = MyDic("HBOTFLANGE")
            opt_SemSup.Text = MyDic("HTOPFLANGE")
            strProjet = MyDic("PROJECT")

            ' The tab and page captions below are fixed English text, not taken from the language
            ' file.
            TabCellular.Text = "Cellular beams"
            TabWebOpenings.Text = "Web openings"

            opt_Smartbeam.Text = MyDic("SMARTBEAM")
            opt_WebOpenings.Text = "Isolated web openings"

            PomBtnCellular.Caption = "Cellular beams"
            PomBtnLWO.Caption = "Web openings"

        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

    End Sub

    ''' <summary>
    ''' Reads the current beam's configuration into the working fields, sets the controls to match
    ''' it, builds the first preview and picks Modify or New mode.
    ''' </summary>
    Private Sub InitialiseFenetre()

        ' -------------------------------------
        ' Initialisations des variables locales
        ' -------------------------------------
        lWizard = iComWnd <> Enu_Fenetre.Nulle
        ' Marks the dialog as cancelled by default; only cmd_Valider_Click replaces this, so
        ' closing by any other means reports Annuler to the caller.
        iComWnd = Enu_Fenetre.Annuler
        opt_PoutreDroite.Checked = True

        ' The web-openings option is the default only when that feature is available or the user
        ' is an expert; otherwise SmartBeam is the only choice on that page.
        If InfoACB.lLWOavailable Or InfoACB.lExpert Then
            opt_WebOpenings.Checked = True
        Else
            opt_Smartbeam.Checked = True
        End If

        opt_WebOpenings.Visible = InfoACB.lLWOavailable Or InfoACB.lExpert
        PomBtnLWO.Visible = InfoACB.lLWOavailable Or InfoACB.lExpert

        Me.Icon = Frm_LorlaZo.Icon

        ' ----------------------------------
        ' Initialisations des variables Form
        ' ----------------------------------
        img_Poutre.BorderStyle = BorderStyle.None
        HelpProvider.HelpNamespace = FileACB.Help

        ' -----------------------------------------------
        ' Initialisations des variables d'affichage Form
        ' -----------------------------------------------
        img_Expert.Visible = InfoACB.lExpert
        ' The tab control stays hidden; the two POM buttons switch between the cellular and
        ' web-openings pages instead. TextBox1 is kept only as the source of the default back
        ' color in InitialiseCouleurs.
        TabControl1.Visible = False
        TextBox1.Visible = False

        '---------------------------------------------------
        ' Elimine la barre verticale grise (delimiteur zoom)
        ' liée à un bug système
        '---------------------------------------------------
        grp_TypePoutre.Visible = False

        ' Must run before PrepareBoutons, which copies MyCouleurs into the POM buttons.
        InitialiseCouleurs()

        PrepareBoutons()


        '-----
        ' Lecture de la configuration de la poutre en cours
        '-----

        chk_SmartBeam.Enabled = InfoACB.lExpert

        TypePoutre = tabPoutres(iPoutreEnCours).Type
        Support = tabPoutres(iPoutreEnCours).Support
        TypeDecoupe = tabPoutres(iPoutreEnCours).Decoupe

        Orientation = tabPoutres(Mod_Declarations.iPoutreEnCours).ConfigurationHV
        iMode = ModeConception

        lSmartBack = False
        ' Remembers whether the beam starts as SmartBeam, for the non-expert checkbox restore in
        ' MAJ_ModifyOrNew.
        If TypeDecoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam Then lSmartBack = True

        ' A composite beam is treated as straight geometry, because MAJ_Disponibilite disables the
        ' curved and sloped options for PoutreMixte.
        If TypePoutre = Cls_Beam.Enu_TypeBeam.PoutreMixte Then Geometrie = Cls_Beam.Enu_TypeBeam.HauteurConstante Else Geometrie = TypePoutre

        ' Checks are set first with lBuild raised, then availability is applied, so no handler
        ' rebuilds the preview halfway through.
        MAJ_OptButtons(TypePoutre, Support, Orientation)
        MAJ_Disponibilite(TypePoutre)

        '-----
        ' Initialisation des données nécessaires a l'affichage
        '-----
        InitialisePoutre(MyBeam, TypePoutre, Support, Orientation, TypeDecoupe, True)

        ' Places the web-openings group exactly over the cellular group, so MAJ_TypePoutre can
        ' switch pages by toggling visibility alone.
        grp_WebOpenings.Left = grp_Cellular.Left
        grp_WebOpenings.Top = grp_Cellular.Top
        grp_WebOpenings.Width = grp_Cellular.Width

        ' Any cut other than PoutrelleACB (SmartBeam or isolated web openings) opens on the
        ' web-openings page.
        If TypeDecoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB Then
            PomBtnCellular.Checked = True
        Else
            PomBtnLWO.Checked = True
            ' Reads MyBeam.Decoupe, so it relies on the preview beam initialised just above.
            AffichageParametresPoutreNonCellulaire()
        End If

        lCellular = TypeDecoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB

        MAJ_TypePoutre()

        ' Shows the OK button with the default-button border; AcceptButton already makes Enter
        ' trigger it.
        cmd_Valider.NotifyDefault(True)
        chk_Assistant.Checked = lWizard
        MAJ_BoutonSuivantOuOK()

        lNewEncours = tabPoutres(iPoutreEnCours).NouvellePoutre
        lCourbe = tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreCourbe
        lMixte = tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreMixte

        ' A Tag of "N" on the main form forces New mode. Otherwise Modify is used unless the beam
        ' is an existing curved or composite beam. For example, an existing composite beam not
        ' flagged new gives lModify False, so btn_New starts checked.
        If Frm_LorlaZo.Tag = "N" Then
            lModify = False
        Else
            If lNewEncours Or (Not lCourbe And Not lMixte) Then
                lModify = True
            Else
                lModify = False
            End If
        End If


        btn_Modify.Checked = lModify
        btn_New.Checked = Not lModify
        MAJ_ModifyOrNew()

    End Sub


    ''' <summary>
    ''' Applies the form palette to a POM button; MyCouleurs must already be filled by
    ''' InitialiseCouleurs.
    ''' </summary>
    Private Sub PreparePomBouton(ByVal MyPomBtn As POMButton)
        MyPomBtn.CouleurChecked = MyCouleurs.ColorSelectedBtn
        MyPomBtn.CouleurForGradient = MyCouleurs.ColorWhiteForGradient
        MyPomBtn.CouleurMouseOnBtn = MyCouleurs.ColorMouseOnBtn
        MyPomBtn.BorderStyle = BorderStyle.None
        MyPomBtn.RatioArrondi = 0.25
        MyPomBtn.CaptionAlignement = HorizontalAlignment.Left
        MyPomBtn.CouleurContourChecked = MyCouleurs.ContourSelect
        MyPomBtn.CouleurContourMouseOn = MyCouleurs.ContourMouse
        MyPomBtn.lContourFond = False
    End Sub


    Private Sub PrepareBoutons()
        PreparePomBouton(PomBtnCellular)
        PreparePomBouton(PomBtnLWO)
    End Sub


    Private Sub InitialiseCouleurs()

        With MyCouleurs
            .TextBoxEnSaisie = TextBox1.BackColor
            .TextBoxFixe = Color.Gray
            .TextBoxEnInfo = Color.LightGray
            .SaisieOK = Color.Black
            .SaisieError = Color.Red
            .EtqInfo = Color.LightGoldenrodYellow
            .EtqInfo = Color.Gold
            .Panels = TextBox1.BackColor
            ' Alpha values 95 and 142 make the gradient, hover and selected fills partly
            ' transparent over the control background.
            .ColorWhiteForGradient = Color.FromArgb(95, 245, 245, 245)
            .ColorMouseOnBtn = Color.FromArgb(95, 255, 215, 0)
            .ColorSelectedBtn = Color.FromArgb(142, 255, 215, 0)
            .ContourMouse = Color.DarkOrange
            .ContourNormal = Color.Black
            .ContourSelect = Color.Orange
        End With

    End Sub


    ''' <summary>
    ''' Selects the web-openings option when the preview beam's cut is IsolatedWebOpening, and the
    ''' SmartBeam option for any other non-cellular cut.
    ''' </summary>
    Private Sub AffichageParametresPoutreNonCellulaire()
        If MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening Then
            opt_WebOpenings.Checked = True
        Else
            opt_Smartbeam.Checked = True
        End If
    End Sub


    ''' <summary>
    ''' Color set shared by the form's controls, filled once by InitialiseCouleurs.
    ''' </summary>
    Public Structure struc_Colors

        Public TextBoxFixe As Color           ' Couleur du fond des textes non modifiables
        Public TextBoxEnSaisie As Color       ' Couleur du fond des textes modifiables en cours d'edition
        Public TextBoxEnInfo As Color         ' Couleur du fond des textes modifiables en cours d'edition non valides
        Public SaisieOK As Color              ' Couleur des textes en saisie bonne
        Public SaisieError As Color           ' Couleur des textes en saisie non valide
        Public Panels As Color                ' Couleur panels
        Public EtqInfo As Color               '  Couleur texte infos
        Public ColorWhiteForGradient As Color
        Public ColorMouseOnBtn As Color
        Public ColorSelectedBtn As Color
        Public ContourNormal As Color
        Public ContourSelect As Color
        Public ContourMouse As Color
    End Structure

    ''' <summary>
    ''' Writes the dialog choice into tabPoutres, first appending a new beam in New mode.
    ''' iPoutreEnCoursPrev keeps the index from before the switch, so the caller can still tell
    ''' which beam was current before.
    ''' </summary>
    Private Sub TransfertSaisie()
        Dim lCalculNecessaire As Boolean
        Dim lGeometrieChanged As Boolean = False


        ' __________________________________________________
        '
        ' Ajout d'une poutre dans la collection de poutres
        ' __________________________________________________
        '
        iPoutreEnCoursPrev = iPoutreEnCours

        If Not lModify Then
            ' The new beam becomes current by taking the last index, and Frm_LorlaZo.iZoomP gets a
            ' zero entry added alongside it.
            tabPoutres.Add(New Cls_Beam(TitreNouveau))
            iPoutreEnCours = tabPoutres.Count - 1
            Frm_LorlaZo.iZoomP.Add(0)
        End If


        ' Change detection compares against the target beam before it is overwritten. Composite
        ' types (PoutreMixte and 9) compare the type only, because their support is always forced
        ' to BiAppuyee below. Other types compare the type, then the support.
        If TypePoutre = Cls_Beam.Enu_TypeBeam.PoutreMixte Then
            If tabPoutres(Mod_Declarations.iPoutreEnCours).Type <> Cls_Beam.Enu_TypeBeam.PoutreMixte Then lGeometrieChanged = True
        ElseIf TypePoutre = 9 Then
            If tabPoutres(Mod_Declarations.iPoutreEnCours).Type <> 9 Then lGeometrieChanged = True
        ElseIf TypePoutre <> tabPoutres(Mod_Declarations.iPoutreEnCours).Type Then
            lGeometrieChanged = True
        ElseIf Support <> tabPoutres(Mod_Declarations.iPoutreEnCours).Support Then
            lGeometrieChanged = True
        End If

        ' Sets the shared lEnCoursModifie flag; it is never cleared here.
        If lGeometrieChanged Then lEnCoursModifie = True

        tabPoutres(Mod_Declarations.iPoutreEnCours).Type = TypePoutre

        ' Composite types are always stored as simply supported, whatever Support holds.
        If TypePoutre = Cls_Beam.Enu_TypeBeam.PoutreMixte Or TypePoutre = 9 Then
            tabPoutres(Mod_Declarations.iPoutreEnCours).Support = Cls_Beam.Enu_Supports.BiAppuyee
        Else
            tabPoutres(Mod_Declarations.iPoutreEnCours).Support = Support
        End If

        ' Reset to a horizontal neutral axis, then overridden: HauteurVariableBiPente always keeps the bottom
        ' flange horizontal, and HauteurVariableMonoPente follows the flange option that is checked.
        tabPoutres(Mod_Declarations.iPoutreEnCours).ConfigurationHV = Cls_Beam.Enu_ConfigurationHVariable.AxeNeutreHorinzontal
        Select Case TypePoutre
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                tabPoutres(Mod_Declarations.iPoutreEnCours).ConfigurationHV = Cls_Beam.Enu_ConfigurationHVariable.SemelleInfHorizontale
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente
                If opt_SemSup.Checked Then
                    tabPoutres(Mod_Declarations.iPoutreEnCours).ConfigurationHV = Cls_Beam.Enu_ConfigurationHVariable.SemelleSupHorizontale
                Else
                    tabPoutres(Mod_Declarations.iPoutreEnCours).ConfigurationHV = Cls_Beam.Enu_ConfigurationHVariable.SemelleInfHorizontale
                End If
            Case Else

        End Select


        ' A change of cut type is the only change that sets lCalculNecessaire.
        If TypeDecoupe <> tabPoutres(iPoutreEnCours).Decoupe Then
            lGeometrieChanged = True
            lCalculNecessaire = True
            lEnCoursModifie = True
        End If

        tabPoutres(Mod_Declarations.iPoutreEnCours).Decoupe = TypeDecoupe

        ' __________________________
        '
        ' Initialisation des autres caracteristiques
        ' de la poutre
        '
        If Not lModify Or lNewEncours Or lCalculNecessaire Then
            ' Full reinitialisation happens only for an appended beam, a beam still flagged new,
            ' or a changed cut. A change of type or support alone only raises lEnCoursModifie and
            ' keeps the existing beam data.
            InitialisePoutre(tabPoutres(iPoutreEnCours), False)
        End If

        ' Self weight and slope are recomputed after every transfer, whatever changed.
        tabPoutres(iPoutreEnCours).MAJ_PoidsPropre()
        tabPoutres(iPoutreEnCours).InitialisePente()

        ' Mise a jour des positions des ouvertures
        tabPoutres(Mod_Declarations.iPoutreEnCours).MAJ_Ouvertures()

    End Sub


    ''' <summary>
    ''' iComWnd is the hand-off to the caller. Identification opens the next wizard step, while
    ''' Nulle ends the sequence; on the next opening, InitialiseFenetre turns a non-Nulle value into
    ''' a checked wizard box.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click

        If ValideSaisie() Then

            ' ________________________________
            '
            ' Transfere des resultats de saisie
            ' vers la collection de poutres
            '
            TransfertSaisie()

            ' __________________________
            '
            ' Determine la fenetre suivante a afficher
            ' Puis ferme la fenetre en cours
            ' _________________________________________
            '
            If chk_Assistant.Checked Then iComWnd = Enu_Fenetre.Identification Else iComWnd = Enu_Fenetre.Nulle

            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Returns True in every case, so confirmation always goes on to TransfertSaisie.
    ''' </summary>
    Private Function ValideSaisie() As Boolean

        ' Vérification de la validité des données tapees par l'utilisateur
        ' ________________________________________________________________
        '
        Return True

    End Function


    ''' <summary>
    ''' Closes without transferring anything; iComWnd stays Annuler from InitialiseFenetre.
    ''' </summary>
    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Shows exactly one of the two overlapping option groups, according to lCellular.
    ''' </summary>
    Private Sub MAJ_TypePoutre()
        grp_Cellular.Visible = lCellular
        grp_WebOpenings.Visible = Not lCellular
    End Sub


    ''' <summary>
    ''' Sets which material, geometry and support options are enabled for the Modify or New mode. It
    ''' is called at startup and after each toggle of btn_Modify or btn_New.
    ''' </summary>
    Public Sub MAJ_ModifyOrNew()
        '----------------------------------------------------
        ' lModify = True  --> Calcul d'origine ou design
        '                     boutons modify peut être actif 
        '                     et new peut etre actif
        '                     mise a jour de l'UI dependant
        '                     du type de poutre
        '
        ' lModify = False --> Ajout d'une nouvelle poutre
        '                     bouton modify désactivé pour poutre
        '                     courbe ou mixte déja existante
        '----------------------------------------------------
        If lModify Then
            btn_Modify.Enabled = True
            btn_New.Enabled = True
            ' A beam still flagged new may be retyped freely: everything is enabled first, then
            ' MAJ_Disponibilite narrows the choices by type.
            If lNewEncours Then
                ' --------------------------------------
                ' Pour une poutre nouvelle
                ' --------------------------------------
                btn_New.Enabled = True
                opt_PoutreAcier.Enabled = True
                opt_PoutreMixte.Enabled = True
                chk_SmartBeam.Enabled = InfoACB.lExpert
                opt_PoutreDroite.Enabled = True
                opt_PoutreCourbe.Enabled = True
                opt_PoutreMonoPente.Enabled = True
                opt_PoutreBiPente.Enabled = True
                opt_PoutreBiAppuyee.Enabled = True
                opt_PoutreConsole.Enabled = True

                MAJ_Disponibilite(TypePoutre)
                MAJ_OptButtons(TypePoutre, Support, Orientation)

            Else
                '
                ' NON --> Modification type de poutre
                '         déja définie
                '
                opt_PoutreMixte.Enabled = TypePoutre = Cls_Beam.Enu_TypeBeam.PoutreMixte Or TypePoutre = 9
                ' For an existing beam, only the current material stays enabled, and only the
                ' geometry option matching the current type. For example, TypePoutre 3 leaves only
                ' opt_PoutreBiPente enabled among the geometries and disables the cantilever
                ' option.
                opt_PoutreAcier.Enabled = Not (TypePoutre = Cls_Beam.Enu_TypeBeam.PoutreMixte Or TypePoutre = 9)
                chk_SmartBeam.Enabled = False
                chk_SmartBeam.Enabled = InfoACB.lExpert
                opt_PoutreDroite.Enabled = TypePoutre = Cls_Beam.Enu_TypeBeam.HauteurConstante Or TypePoutre = Cls_Beam.Enu_TypeBeam.PoutreMixte Or TypePoutre = 9 Or TypePoutre = 8
                opt_PoutreBiPente.Enabled = TypePoutre = 3
                opt_PoutreMonoPente.Enabled = TypePoutre = 2
                opt_PoutreCourbe.Enabled = TypePoutre = 4
                Select Case TypePoutre
                    Case Cls_Beam.Enu_TypeBeam.HauteurConstante, Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente
                        opt_PoutreConsole.Enabled = True
                    Case Else
                        opt_PoutreConsole.Enabled = False
                End Select
                ' The orientation group and both flange options are enabled only for type 2.
                grp_Orientation.Enabled = TypePoutre = 2
                opt_SemSup.Enabled = TypePoutre = 2
                opt_SemInf.Enabled = TypePoutre = 2

            End If
            ' A non-expert sees the SmartBeam box restored from lSmartBack, the value saved when
            ' New mode cleared it.
            If Not InfoACB.lExpert Then chk_SmartBeam.Checked = lSmartBack

        Else
            '
            ' Cas --> On envisage de modifier
            '         les caractéristiques d'une poutre déja existante
            If Not (lCourbe Or lMixte) Or lNewEncours Then
                ' Modifying is refused for an existing curved or composite beam; the tooltip then
                ' shows strNoModify with the beam's ID inserted by RemplaceDollar.
                btn_Modify.Enabled = True
                btn_Modify.ToolTipText = btn_Modify.Text

            Else
                btn_Modify.Enabled = False
                btn_Modify.ToolTipText = RemplaceDollar(strNoModify, tabPoutres(Mod_Declarations.iPoutreEnCours).BeamID)
            End If

            opt_PoutreMixte.Enabled = True
            opt_PoutreAcier.Enabled = True
            grp_Orientation.Enabled = True
            chk_SmartBeam.Enabled = InfoACB.lExpert
            chk_SmartBeam.Enabled = True
            opt_PoutreDroite.Enabled = True
            opt_PoutreCourbe.Enabled = True
            opt_PoutreMonoPente.Enabled = True
            opt_PoutreBiPente.Enabled = True

            MAJ_Disponibilite(TypePoutre)
            MAJ_OptButtons(TypePoutre, Support, Orientation)

            ' Saves the non-expert's SmartBeam state before clearing it, so a later switch back to
            ' Modify restores it.
            If Not InfoACB.lExpert Then
                lSmartBack = chk_SmartBeam.Checked
                chk_SmartBeam.Checked = False
            End If

        End If

    End Sub


    ''' <summary>
    ''' Enables options by type. Composite disables curved and sloped geometries. The cantilever
    ''' option is enabled for straight, HauteurVariableMonoPente or type 6. Because opt_SemInf is finally copied
    ''' from opt_SemSup, both flange options end up enabled only for HauteurVariableMonoPente.
    ''' </summary>
    Public Sub MAJ_Disponibilite(ByVal TypePoutre As Integer)

        opt_PoutreCourbe.Enabled = TypePoutre <> Cls_Beam.Enu_TypeBeam.PoutreMixte
        opt_PoutreMonoPente.Enabled = TypePoutre <> Cls_Beam.Enu_TypeBeam.PoutreMixte
        opt_PoutreBiPente.Enabled = TypePoutre <> Cls_Beam.Enu_TypeBeam.PoutreMixte
        opt_PoutreConsole.Enabled = TypePoutre = Cls_Beam.Enu_TypeBeam.HauteurConstante Or TypePoutre = Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente Or TypePoutre = 6
        opt_SemInf.Enabled = TypePoutre = Cls_Beam.Enu_TypeBeam.HauteurConstante Or TypePoutre = Cls_Beam.Enu_TypeBeam.PoutreMixte
        opt_SemSup.Enabled = TypePoutre = Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente
        opt_SemInf.Enabled = opt_SemSup.Enabled
        ' SmartBeam is offered only to experts, and only for straight or composite beams.
        chk_SmartBeam.Enabled = (TypePoutre = Cls_Beam.Enu_TypeBeam.HauteurConstante Or TypePoutre = Cls_Beam.Enu_TypeBeam.PoutreMixte) And InfoACB.lExpert

    End Sub

    Public Sub MAJ_BoutonSuivantOuOK()
        ' In wizard mode the OK button reads as a "next" step.
        If chk_Assistant.Checked Then cmd_Valider.Text = strSuivant & " >" Else cmd_Valider.Text = strOK
    End Sub


    Public Sub MAJ_OptButtons(ByVal TypePoutre As Integer, ByVal EndSupport As Cls_Beam.Enu_Supports, ByVal Orientation As Cls_Beam.Enu_ConfigurationHVariable)

        ' Raised for the whole body so that the CheckedChanged handlers set off by these
        ' assignments return early; it is lowered again at the end.
        lBuild = True

        '
        ' _______________________________________________________
        ' Mis a jour du matériau de la poutre et du type de poutre
        '
        Select Case TypePoutre
            Case Cls_Beam.Enu_TypeBeam.HauteurConstante
                opt_PoutreDroite.Checked = True
                opt_PoutreAcier.Checked = True
            Case 2
                opt_PoutreMonoPente.Checked = True
                opt_PoutreAcier.Checked = True
            Case 3
                opt_PoutreBiPente.Checked = True
                opt_PoutreAcier.Checked = True
            Case 4
                opt_PoutreCourbe.Checked = True
                opt_PoutreAcier.Checked = True
            Case Cls_Beam.Enu_TypeBeam.PoutreMixte
                opt_PoutreMixte.Checked = True
                opt_PoutreDroite.Checked = True


            Case 8
                opt_PoutreAcier.Checked = True
                opt_WebOpenings.Checked = True

            Case 9
                opt_PoutreMixte.Checked = True
                opt_WebOpenings.Checked = True


        End Select

        '
        ' _______________________________________________________
        ' Mis à jour des conditions d'appuis en extremité de poutre
        '
        Select Case TypePoutre
            ' Types 1, 2 and 8 show the stored support. Types 3, 4, 5 and 9 always show simply
            ' supported. Any other type leaves the support options as they are.
            Case 1, 2, 8
                Select Case EndSupport
                    Case Cls_Beam.Enu_Supports.BiAppuyee
                        opt_PoutreBiAppuyee.Checked = True
                    Case Cls_Beam.Enu_Supports.Console
                        opt_PoutreConsole.Checked = True
                End Select
            Case 3, 4, 5, 9
                opt_PoutreBiAppuyee.Checked = True

        End Select

        '
        ' _____________________________________________________________________
        ' Mis à jour de l'orientation de la partie variable de la semelle de la poutre
        '
        Select Case TypePoutre
            ' Straight and composite types choose the default flange option from iMode; all other
            ' types default to the top flange.
            Case Cls_Beam.Enu_TypeBeam.HauteurConstante, Cls_Beam.Enu_TypeBeam.PoutreMixte, 8, 9
                If iMode = MyConst.MODECALCUL Then
                    opt_SemSup.Checked = True
                ElseIf iMode = MyConst.MODEDESIGN Then
                    opt_SemInf.Checked = True
                End If
            Case Else ' Courbe ou Mono-Pente ou bi pente 
                opt_SemSup.Checked = True
        End Select

        ' HauteurVariableMonoPente then shows the stored Orientation; every other type ends with opt_SemInf
        ' checked, whatever was chosen above.
        If TypePoutre = Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente Then
            Select Case Orientation
                Case Cls_Beam.Enu_ConfigurationHVariable.SemelleInfHorizontale
                    opt_SemInf.Checked = True
                Case Cls_Beam.Enu_ConfigurationHVariable.SemelleSupHorizontale
                    opt_SemSup.Checked = True
            End Select

        Else
            opt_SemInf.Checked = True
        End If
        '
        ' ___________________________________________
        ' Mis a jour du type de decoupe de la poutre
        '
        Select Case TypePoutre
            ' For straight, composite and web-opening types, the SmartBeam checkbox and the
            ' web-openings options follow TypeDecoupe; all other types clear the checkbox.
            Case 1, Cls_Beam.Enu_TypeBeam.PoutreMixte, 8, 9
                Select Case TypeDecoupe
                    Case Cls_Beam.Enu_TypeDecoupe.PoutrelleACB
                        chk_SmartBeam.Checked = False
                    Case Cls_Beam.Enu_TypeDecoupe.SmartBeam
                        chk_SmartBeam.Checked = True
                        opt_Smartbeam.Checked = True
                    Case Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening
                        opt_WebOpenings.Checked = True
                End Select
            Case Else
                chk_SmartBeam.Checked = False
        End Select

        lBuild = False

    End Sub

    ''' <summary>
    ''' Each radio change raises CheckedChanged for both the button losing the check and the one
    ''' gaining it; testing sender.checked keeps only the newly selected one. With Option Strict
    ''' Off, sender.checked and sender.name are resolved late at run time.
    ''' </summary>
    Private Sub ChangeOptions(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_PoutreDroite.CheckedChanged, opt_PoutreCourbe.CheckedChanged, opt_PoutreBiPente.CheckedChanged, opt_PoutreMonoPente.CheckedChanged, opt_PoutreBiAppuyee.CheckedChanged, opt_PoutreConsole.CheckedChanged

        If sender.checked And Not lBuild Then

            Select Case sender.name
                Case "opt_PoutreAcier"
                    Select Case Geometrie
                        Case Cls_Beam.Enu_TypeBeam.HauteurConstante
                        Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente
                        Case Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                        Case Cls_Beam.Enu_TypeBeam.PoutreCourbe
                    End Select
                    TypePoutre = Geometrie
                Case "opt_SmartBeam"
                    TypePoutre = 6
                Case "opt_PoutreMixte"
                    TypePoutre = Cls_Beam.Enu_TypeBeam.PoutreMixte
                Case "opt_PoutreDroite"
                    TypePoutre = Cls_Beam.Enu_TypeBeam.HauteurConstante
                    ' Geometrie keeps the chosen shape apart from TypePoutre, which the material
                    ' handlers may replace.
                    Geometrie = TypePoutre
                Case "opt_PoutreMonoPente"
                    TypePoutre = Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente
                    Geometrie = TypePoutre
                Case "opt_PoutreBiPente"
                    TypePoutre = Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                    Geometrie = TypePoutre
                Case "opt_PoutreCourbe"
                    TypePoutre = Cls_Beam.Enu_TypeBeam.PoutreCourbe
                    Geometrie = TypePoutre
                Case "opt_PoutreBiAppuyee"
                    Support = Cls_Beam.Enu_Supports.BiAppuyee
                Case "opt_PoutreConsole"
                    Support = Cls_Beam.Enu_Supports.Console
                Case "opt_Check"
                    iMode = MyConst.MODECALCUL
                Case "opt_Design"
                    iMode = MyConst.MODEDESIGN
                Case Else
            End Select
            ' Standard refresh: re-check the options, apply availability, rebuild the preview
            ' beam, then repaint it.
            MAJ_OptButtons(TypePoutre, Support, Orientation)
            MAJ_Disponibilite(TypePoutre)

            InitialisePoutre(MyBeam, TypePoutre, Support, Orientation, TypeDecoupe, True)
            img_Poutre.Invalidate()

        End If
    End Sub


    ''' <summary>
    ''' Maps the material choice to a type code according to the current cut. Cellular and SmartBeam
    ''' cuts give PoutreDroite or PoutreMixte, which resets the geometry to straight. Isolated web
    ''' openings give 8 for steel and 9 for composite.
    ''' </summary>
    Private Sub ChangeMixteNonMixte(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_PoutreMixte.CheckedChanged, opt_PoutreAcier.CheckedChanged

        ' only changing option to Steel or Composite is taken into account
        If sender.checked And Not lBuild Then

            Select Case TypeDecoupe

                Case Cls_Beam.Enu_TypeDecoupe.PoutrelleACB, Cls_Beam.Enu_TypeDecoupe.SmartBeam
                    Select Case sender.name
                        Case opt_PoutreAcier.Name
                            TypePoutre = Cls_Beam.Enu_TypeBeam.HauteurConstante
                        Case opt_PoutreMixte.Name
                            TypePoutre = Cls_Beam.Enu_TypeBeam.PoutreMixte
                    End Select

                Case Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening
                    Select Case sender.name
                        Case opt_PoutreAcier.Name
                            TypePoutre = 8
                        Case opt_PoutreMixte.Name
                            TypePoutre = 9
                    End Select

            End Select

            MAJ_OptButtons(TypePoutre, Support, Orientation)
            MAJ_Disponibilite(TypePoutre)

            InitialisePoutre(MyBeam, TypePoutre, Support, Orientation, TypeDecoupe, True)
            img_Poutre.Invalidate()

        End If

    End Sub

    ''' <summary>
    ''' Same mapping as LireTypePoutreCellular and LireTypePoutreLWO, chosen by the tab index. If no
    ''' option in a page matches, TypePoutre and TypeDecoupe stay unchanged.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        If lBuild Then Exit Sub

        Select Case TabControl1.SelectedIndex

            Case 0 ' "Cellular beams"
                TypeDecoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB

                If opt_PoutreDroite.Checked Then
                    TypePoutre = Cls_Beam.Enu_TypeBeam.HauteurConstante
                ElseIf opt_PoutreCourbe.Checked Then
                    TypePoutre = Cls_Beam.Enu_TypeBeam.PoutreCourbe
                ElseIf opt_PoutreMonoPente.Checked Then
                    TypePoutre = Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente
                ElseIf opt_PoutreBiPente.Checked Then
                    TypePoutre = Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                End If

            Case 1 ' "Web openings"

                If opt_WebOpenings.Checked Then
                    TypeDecoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening
                    If opt_PoutreMixte.Checked Then TypePoutre = 9 Else TypePoutre = 8
                ElseIf opt_Smartbeam.Checked Then
                    TypeDecoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam
                    If opt_PoutreMixte.Checked Then TypePoutre = 5 Else TypePoutre = 1
                End If

        End Select

        ' Disable Typepoutre not available with typedecoupe

        MAJ_OptButtons(TypePoutre, Support, Orientation)
        MAJ_Disponibilite(TypePoutre)

        InitialisePoutre(MyBeam, TypePoutre, Support, Orientation, TypeDecoupe, True)
        img_Poutre.Invalidate()

    End Sub


    ''' <summary>
    ''' Has no sender.checked test, so it runs for both the button being unchecked and the one being
    ''' checked. LireTypePoutreLWO reads only the final check state, so both calls give the same
    ''' result.
    ''' </summary>
    Private Sub WebOpenigs_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt_WebOpenings.CheckedChanged, opt_Smartbeam.CheckedChanged
        If lBuild Then
            Exit Sub
        End If

        LireTypePoutreLWO()

        MAJ_OptButtons(TypePoutre, Support, Orientation)
        MAJ_Disponibilite(TypePoutre)

        InitialisePoutre(MyBeam, TypePoutre, Support, Orientation, TypeDecoupe, True)
        img_Poutre.Invalidate()
    End Sub

    ''' <summary>
    ''' Sets the cut to cellular and takes the type from the checked geometry option; if none is
    ''' checked, TypePoutre keeps its previous value.
    ''' </summary>
    Private Sub LireTypePoutreCellular()
        TypeDecoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB

        If opt_PoutreDroite.Checked Then
            TypePoutre = Cls_Beam.Enu_TypeBeam.HauteurConstante
        ElseIf opt_PoutreCourbe.Checked Then
            TypePoutre = Cls_Beam.Enu_TypeBeam.PoutreCourbe
        ElseIf opt_PoutreMonoPente.Checked Then
            TypePoutre = Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente
        ElseIf opt_PoutreBiPente.Checked Then
            TypePoutre = Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
        End If

    End Sub

    ''' <summary>
    ''' For example, web openings with composite checked gives TypeDecoupe IsolatedWebOpening and
    ''' TypePoutre 9. SmartBeam with steel checked gives SmartBeam and 1. If neither option is
    ''' checked, both fields stay unchanged.
    ''' </summary>
    Private Sub LireTypePoutreLWO()
        If opt_WebOpenings.Checked Then
            TypeDecoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening

            If opt_PoutreMixte.Checked Then
                TypePoutre = 9
            Else
                TypePoutre = 8
            End If

        ElseIf opt_Smartbeam.Checked Then
            TypeDecoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam
            If opt_PoutreMixte.Checked Then
                TypePoutre = 5
            Else
                TypePoutre = 1
            End If
        End If

    End Sub

    Private Sub img_Poutre_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Poutre.Paint

        ' Display parameters are recomputed from the current client size on each paint, so the
        ' drawing fits the box whatever its size.
        MyParAff = MyBeam.GetParametresAffichage(img_Poutre.ClientRectangle.Height, img_Poutre.ClientRectangle.Width)

        MyBeam.FilledDrawBasic(e.Graphics, img_Poutre.ClientRectangle.Height, _
                               img_Poutre.ClientRectangle.Width, MyParAff, False, False, True, _
                               False, False, False, True, 0)

    End Sub


    ''' <summary>
    ''' Each button selects its own mode, so clicking the already checked button keeps the current
    ''' mode.
    ''' </summary>
    Private Sub GestionNewModify(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Modify.Click, btn_New.Click
        lModify = sender Is btn_Modify
        btn_Modify.Checked = lModify
        btn_New.Checked = Not lModify
        MAJ_ModifyOrNew()
    End Sub

    Private Sub chk_Assistant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Assistant.CheckedChanged
        ' Keeps the confirm button's caption in step with the wizard box.
        MAJ_BoutonSuivantOuOK()
    End Sub


    Private Sub ChangeOrientation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_SemInf.CheckedChanged, opt_SemSup.CheckedChanged
        ' Acts only for type 2. It does not test lBuild, so checks made in code by MAJ_OptButtons
        ' for that type also update Orientation and rebuild the preview.
        If TypePoutre <> 2 Then Exit Sub
        If opt_SemSup.Checked Then
            Orientation = Cls_Beam.Enu_ConfigurationHVariable.SemelleSupHorizontale
        Else
            Orientation = Cls_Beam.Enu_ConfigurationHVariable.SemelleInfHorizontale
        End If

        InitialisePoutre(MyBeam, TypePoutre, Support, Orientation, TypeDecoupe, True)
        img_Poutre.Invalidate()
    End Sub

    Private Sub chk_SmartBeam_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_SmartBeam.CheckedChanged

        ' The checkbox toggles the cut between SmartBeam and the cellular cut, leaving TypePoutre
        ' unchanged.
        If lBuild Then Exit Sub

        If chk_SmartBeam.Checked Then
            TypeDecoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam
        Else
            TypeDecoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB
        End If

        MAJ_OptButtons(TypePoutre, Support, Orientation)
        MAJ_Disponibilite(TypePoutre)

        InitialisePoutre(MyBeam, TypePoutre, Support, Orientation, TypeDecoupe, True)
        img_Poutre.Invalidate()
    End Sub

    Private Sub img_Wizard_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles img_Wizard.MouseEnter
        ' Hover highlight for the wizard image; MouseLeave restores the preview box's back color.
        img_Wizard.BackColor = Color.DarkOrange
    End Sub

    Private Sub img_Wizard_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles img_Wizard.MouseLeave
        img_Wizard.BackColor = img_Poutre.BackColor
    End Sub

    Private Sub img_Wizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles img_Wizard.Click
        ' Toggling the box raises its CheckedChanged, which updates the confirm button's caption.
        chk_Assistant.Checked = Not chk_Assistant.Checked
    End Sub


    ''' <summary>
    ''' Switches between the cellular and web-openings pages. A click on the page already active
    ''' changes nothing, and the web-openings button is ignored while its Enable is False. After a
    ''' switch: clear the other button, swap the visible group, repaint the buttons, then resync
    ''' options and preview from the fields read by LireTypePoutreCellular or LireTypePoutreLWO.
    ''' </summary>
    Private Sub PomBoutonsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PomBtnCellular.Click, PomBtnLWO.Click

        Dim strSenderName As String
        Dim lChange As Boolean

        strSenderName = sender.name

        lChange = False

        Select Case strSenderName

            Case PomBtnCellular.Name

                If Not lCellular Then
                    lChange = True
                    lCellular = True
                    LireTypePoutreCellular()
                End If

            Case PomBtnLWO.Name

                If PomBtnLWO.Enable Then
                    If lCellular Then
                        lChange = True
                        lCellular = False
                        LireTypePoutreLWO()
                    End If
                End If

        End Select

        If lChange Then
            UncheckedAllPomBtns(strSenderName)
            MAJ_TypePoutre()
            RedrawAllPomBtns()
            MAJ_OptButtons(TypePoutre, Support, Orientation)
            MAJ_Disponibilite(TypePoutre)

            InitialisePoutre(MyBeam, TypePoutre, Support, Orientation, TypeDecoupe, True)
            img_Poutre.Invalidate()
        End If

    End Sub


    Private Sub RedrawAllPomBtns()
        Dim Control As Control

        ' Walks only the form's direct children; both POM buttons are added to the form itself, so
        ' both are found by the case-insensitive "POM" name test.
        For Each Control In Me.Controls
            If Control.Name.ToUpper.Contains("POM") Then Control.Invalidate()
        Next
    End Sub


    Private Sub UncheckedAllPomBtns(ByVal SenderName As String)

        ' Unchecks every POM button except the one clicked, so at most one page button stays
        ' checked.
        If SenderName <> PomBtnCellular.Name Then PomBtnCellular.Checked = False
        If SenderName <> PomBtnLWO.Name Then PomBtnLWO.Checked = False

    End Sub

End Class
