#Region " Imports "

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Threading
Imports System.ComponentModel

#End Region 'Imports

Partial Public Class Frm_SectionsNewBase
    Inherits System.Windows.Forms.Form

#Region " Initialisation "

    ''' <summary>
    ''' The order matters: GestionLangue reads iComWnd to choose between the OK and Next captions
    ''' before InitialiseFenetre overwrites it with Annuler. It also loads strCustom, strBothChords
    ''' and strDeliveryConditions, which the initialisation and the series handler use later.
    ''' </summary>
    Private Sub Frm_SectionsNewBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Module de gestion du Load de la fenetre Sections

        ' Gestion de la langue sur les controles de la fenetre
        GestionLangue()

        ' Lecture du binaire et remplissage du catalogue, de la base des aciers, 
        InitialiseFenetre()

    End Sub

    ''' <summary>
    ''' lBuild stays True from the start of the build to the end. Any SelectedIndexChanged raised in
    ''' between, including the one from InitialiseControles setting lst_GammeS.SelectedIndex to 0,
    ''' makes GestionGammeChanged return at once. The build runs in this order: layout of fixed
    ''' controls, working sections, catalogue and steel base, series list, grid styling, default
    ''' selections, progress visual, then the no-profile warning.
    ''' </summary>
    Private Sub InitialiseFenetre()
        ' Initialisation de la fenetre
        ' - table des gammes
        ' - implantation Form et controles fixes
        ' - remplissage bases + objets
        ' - remplissage de ListSeries, declenche donc le remplissage de ListProfiles ...

        Dim RatioGrade As Single
        Dim RatioQualite As Single

        'On initialise
        lBuild = True
        ' Récupération de l'Icône
        Me.Icon = Frm_LorlaZo.Icon

        ' Détermination du mode wizard
        lWizard = (iComWnd <> Enu_Fenetre.Nulle)
        ' The wizard flag is captured first because iComWnd is overwritten here. From now on it
        ' holds Annuler unless other code changes it.
        iComWnd = Enu_Fenetre.Annuler

        ' Afficher le bouton précédent en mode wizard
        cmd_Precedent.Visible = lWizard

        ' Visibilite eventuelle des controles
        img_Expert.Visible = InfoACB.lExpert
        btn_Options.Visible = False ' Visibilite Associee aux boutons Custom sur lignes de la grille
        etq_VersionBases.Visible = InfoACB.lExpert

        ' Affichage des versions bases de profiles et aciers (Expert Only)
        If InfoACB.lExpert Then
            ' Shown only to expert users. Each base contributes its Year and Indice joined by an
            ' underscore, and the two bases are separated by " | ".
            etq_VersionBases.Text = "Profiles V" & OptionsDataBase.VersionBaseProfiles.Year & "_" & OptionsDataBase.VersionBaseProfiles.Indice & " | Steel V" & OptionsDataBase.VersionBaseAciers.Year & "_" & OptionsDataBase.VersionBaseAciers.Indice
        End If
        ' Etablissement table des gammes
        lNuanceBotOK = True
        lNuanceTopOK = True
        ' lSmartBeam is True for either of the two cut types. It later hides TabChord and
        ' chk_Symetric and switches drawing to a single full section instead of two tees.
        lSmartBeam = (tabPoutres(iPoutreEnCours).Decoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam) Or (tabPoutres(iPoutreEnCours).Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening)
        ' The same three Type values select the imposed-symmetry text in GestionLangue (4 gives
        ' CURVEDSYM, 2 and 3 give HVARSYM). Here they force lSymetric to True in
        ' InitialiseControles.
        lBeamIVorCurved = (tabPoutres(iPoutreEnCours).Type = 4) Or (tabPoutres(iPoutreEnCours).Type = 3) Or (tabPoutres(iPoutreEnCours).Type = 2)

        ' Label SymetrieImposee / Checkbox sym
        ' Label existe toujours et n est visible que que si necessaire
        ' Checkbox existe toujours et n est visible que que si necessaire
        etq_SymetrieImposee.Visible = lBeamIVorCurved
        chk_Symetric.Visible = Not lBeamIVorCurved
        ' The label takes the checkbox position, so the two controls swap in place.
        etq_SymetrieImposee.Left = chk_Symetric.Left
        etq_SymetrieImposee.ForeColor = ColorANoter

        ' With imposed symmetry only one tee table is kept. The page at index 1 is removed, and
        ' the remaining page is captioned with strBothChords, already loaded by GestionLangue, to
        ' show it drives both chords.
        If lBeamIVorCurved Then
            TabChord.TabPages.RemoveAt(1) 'Card BotTE only
            TabTopTE.Text = strBothChords
        End If

        ' Memorisation de la couleur initiale de ListSeries
        BClrCompatible = lst_GammeS.BackColor

        ' Alerte : positionnee sur img_ReductionCurve
        Pan_Alerte.Location = img_ReductionCurve.Location
        ' The alert panel exactly covers img_ReductionCurve and stays hidden until needed.
        Pan_Alerte.Size = img_ReductionCurve.Size
        Pan_Alerte.Visible = False


        ' Panneau Warning Custom Shapes
        pan_Warning.Visible = False

        ' Elements du panneau et graphique
        img_Danger.Left = (Pan_Alerte.Width - img_Danger.Width) / 2
        ' The integer Left and Top properties receive the rounded result of the division. For
        ' example, a panel 200 wide and an image 48 wide give Left = 76, and a panel 160 high
        ' gives Top = 40.
        img_Danger.Top = Pan_Alerte.Height / 4
        If String.IsNullOrEmpty(etq_Alerte.Text) Then etq_Alerte.Text = "No steel compatible with the selected profil"
        etq_Alerte.AutoSize = True
        ' Centering reads Width after AutoSize has been enabled, so the text's own width is used.
        ' The label sits 10 below the image.
        etq_Alerte.Left = (Pan_Alerte.Width - etq_Alerte.Width) / 2
        etq_Alerte.Top = img_Danger.Top + img_Danger.Height + 10

        If String.IsNullOrEmpty(lnk_Alerte.Text) Then lnk_Alerte.Text = "Please contact ACB+ support"
        lnk_Alerte.Left = (Pan_Alerte.Width - lnk_Alerte.Width) / 2
        ' The link is stacked under the label with another 10 gap: image bottom + 10 + label
        ' height + 10.
        lnk_Alerte.Top = img_Danger.Top + img_Danger.Height + 10 + etq_Alerte.Height + 10

        ' Implantation image section
        img_Section.Width = grp_Draw.Width - 2 * img_Section.Left
        img_Section.BorderStyle = BorderStyle.None
        ' sHI and sWI are captured once here and passed on every paint. Later resizing of
        ' img_Section is therefore not reflected in the drawing scale.
        sHI = img_Section.ClientRectangle.Height
        sWI = img_Section.ClientRectangle.Width

        ' Implantation panel smartbeam
        TabChord.Visible = Not lSmartBeam
        chk_Symetric.Visible = Not lSmartBeam And Not lBeamIVorCurved

        ' Implantation panel Top Custom    
        pan_Custom.Top = Grid_ProfilesSup.Top
        pan_Custom.Left = Grid_ProfilesSup.Left

        ' Implantation panel acier custom
        pan_Acier.Top = etq_Qualite.Top
        pan_Acier.Left = pan_Custom.Left
        pan_Acier.Visible = False
        pan_Acier.Width = pan_Custom.Width

        ' Unite longueur
        lCourbe = (tabPoutres(iPoutreEnCours).Type = 4)
        RCourbure = tabPoutres(iPoutreEnCours).RayCourbe
        etq_RayonFinal.Visible = lCourbe

        'Unites eventuelles
        If InfoACB.lExpert Then
            ' Unit and symbol captions for the custom dimension and strength fields are filled
            ' only for expert users, who alone get the custom series.
            etq_UnitHtS.Text = tabUnitLongueur(indUnitDimensions)
            etq_UnitBfS.Text = tabUnitLongueur(indUnitDimensions)
            etq_UnitTfS.Text = tabUnitLongueur(indUnitDimensions)
            etq_UnitTwS.Text = tabUnitLongueur(indUnitDimensions)
            etq_UnitRcS.Text = tabUnitLongueur(indUnitDimensions)

            etq_UnitFyFS.Text = tabUnitPression(indUnitPression)
            etq_UnitFuFS.Text = tabUnitPression(indUnitPression)

            etq_HtS.Text = "Ht ="
            etq_BfS.Text = "bf ="
            etq_TfS.Text = "tf ="
            etq_TwS.Text = "tw ="
            etq_RcS.Text = "rc ="

            etq_FyFs.Text = "fy ="
            etq_FuFS.Text = "fu ="

        End If

        'Couleur Titres
        etq_TitreSection.BackColor = LightGreenAM
        etq_TitreAcier.BackColor = LightGreenAM

        ' Implantation sections de travail
        MySectionSup = New Cls_Section(tabPoutres(iPoutreEnCours).SectionSup)
        MySectionInf = New Cls_Section(tabPoutres(iPoutreEnCours).SectionInf)

        ' Gestion des parametres de poutre
        '-------------------------------------------------
        ' Gestion des coefficient de flambement souhaites

        ' Gestion de la courbure
        lCourbe = (tabPoutres(iPoutreEnCours).Type = 4)
        RCourbure = tabPoutres(iPoutreEnCours).RayCourbe

        ' Lecture du binaire et remplissage du catalogue, de la base des aciers, 
        InitialiseCatalogue(FileACB.SectionsNew, MyCatalogue)

        InitialiseBaseAciers(FileACB.SteelsNew, 10, SteelBase)

        ' Positionnement du bon lngDelivery IndexLangue
        InitialiseLngDeliveryIndex()

        'Definition des ratio de largeurs des colonnes de la grille des aciers
        RatioGrade = etq_Grade.Width / (etq_Grade.Width + etq_Qualite.Width + etq_ReductionCurve.Width)
        RatioQualite = etq_Qualite.Width / (etq_Grade.Width + etq_Qualite.Width + etq_ReductionCurve.Width)

        ' Declenche le remplissage des Series disponibles
        RemplirSeries()

        'Mise en place des couleurs grilles profile et acier
        PrepareLookGrille(Grid_ProfilesSup, Col_HISTARSup, Col_ListeSup, lst_GammeS.BackColor, 0.45F)
        PrepareLookGrille(GridAciers, Col_Grade, Col_Qualite, Col_ReductionCurve, lst_GammeS.BackColor, RatioGrade, RatioQualite)
        PrepareLookGrille(GridDelivery, Col_Index, Col_Message, lst_GammeS.BackColor, 0.1F)

        ' Mise en forme de la grille delivery
        PrepareGridDelivery()

        'Mise en place des controles : visibilite...
        InitialiseControles()

        'Mise en place du visuel d'avancement
        InitialiseProgress()

        ' Etablissement Avertissement Aucun profile disponible
        PrepareAvertissementNoAvailablePro()

        ' Fin du Build des controles de la fenetre
        lBuild = False

    End Sub
    ''' <summary>
    ''' The delivery message column is chosen in this order: the UI language if the catalogue lists
    ''' it, otherwise "EN", otherwise the first language. For example, with Langues = {"FR","EN"}
    ''' and UI "DE", ILangueDelivery becomes 1.
    ''' </summary>
    Private Sub InitialiseLngDeliveryIndex()

        ' Positionnement du bon lngDelivery IndexLangue
        If MyCatalogue.Langues.IndexOf(InfoACB.Langue) >= 0 Then
            ' Langue dans le message
            ILangueDelivery = MyCatalogue.Langues.IndexOf(InfoACB.Langue)
        Else
            If MyCatalogue.Langues.IndexOf("EN") >= 0 Then
                ' Langue de l'ACB
                ILangueDelivery = MyCatalogue.Langues.IndexOf("EN")
            Else
                ' Premier dans le fichier catalogue
                ILangueDelivery = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' All key lookups share one Try. A missing key raises KeyNotFoundException, stops every
    ''' assignment after it and reports through GestionErreursACB. Labels and strings set before
    ''' that key keep their new values; the rest keep their previous ones.
    ''' </summary>
    Private Sub GestionLangue()
        ' Module de gestion de la langue
        Dim _Ini As cls_LinesOfFile
        Dim DicoIni As Generic.Dictionary(Of String, String)

        ' Lecture du fichier langue de la fenetre
        _Ini = New cls_LinesOfFile(FileACB.Langue, "#FRMSECTIONSNEWBASE")
        ' Creation dictionnaire cle-valeurs
        DicoIni = New Generic.Dictionary(Of String, String)
        ' Remplissage dictionnaire
        _Ini.CreationBloc(DicoIni)

        ' Gestion des labels de la fenetre selon langue
        Try
            ' Titres
            Me.Text = DicoIni("TITLE")
            cmd_Valider.Text = DicoIni("OK")
            cmd_Annuler.Text = DicoIni("CANCEL")
            ' The arrow prefixes mirror the " >" suffix appended to strNext.
            cmd_Precedent.Text = "< " & DicoIni("PREVIOUS")

            ' Group captions are cleared; titles are carried by the coloured header labels
            ' instead.
            grp_Draw.Text = ""
            grp_DonneesFinales.Text = ""

            grp_Profile.Text = ""
            etq_TitreAcier.Text = DicoIni("STEEL").ToUpper
            etq_TitreSection.Text = DicoIni("SECTION").ToUpper

            ' Caracteristique section
            etq_GammeS.Text = DicoIni("SERIE")
            etq_ProfilS.Text = DicoIni("PROFIL")
            chk_Symetric.Text = DicoIni("SECTSYM")
            ' Caracteristique acier
            etq_Grade.Text = DicoIni("GRADE")
            etq_Qualite.Text = DicoIni("QUALITE")
            etq_ReductionCurve.Text = DicoIni("NORM")
            TabTopTE.Text = DicoIni("TOPTE")
            TabBotTE.Text = DicoIni("BOTTE")
            ' The current length unit from tabUnitLongueur is appended in parentheses after the
            ' localized caption.
            etq_Dimensions.Text = DicoIni("DIMENSIONS") & " (" & tabUnitLongueur(indUnitDimensions) & ")"

            etq_DimensionsCustom.Text = DicoIni("CUSTOMDIMENSION")
            etq_AcierCustom.Text = DicoIni("CUSTOMSTEEL")

            ' Messages
            strOK = DicoIni("OK")
            strNext = DicoIni("NEXT") & " >"
            strCustom = DicoIni("CUSTOM")
            strWarningC = DicoIni("WARNINGC")
            strDeliveryConditions = DicoIni("DELIVERY")
            strValDia = DicoIni("VALDIA")
            strValHauteur = DicoIni("VALHEIGHT")
            strValRayon = DicoIni("VALRADIUS")
            ' strEnviron is stored ready to append, with a leading space and parentheses.
            strEnviron = " (" & DicoIni("ABOUT") & ")"
            strNoCompatible = DicoIni("NOTCOMPATIBLE")
            strRatioMaxi = DicoIni("MAXIRATIO")
            strRatioHauteurMaxi = DicoIni("MAXIRATIOHEIGHT")
            strConfirm = DicoIni("CONFIRM")
            strNuanceNoCompProfileSup = DicoIni("INCPROGRADESUP")
            strNuanceNoCompProfileInf = DicoIni("INCPROGRADEINF")
            strNuanceNoCompProfileBoth = DicoIni("INCPROGRADEBOTH")
            strBothChords = DicoIni("BOTHCHORDS")

            ' Only Types 4, 2 and 3 set the imposed-symmetry text; other types leave the label
            ' unchanged, and it is hidden for them anyway.
            Select Case tabPoutres(iPoutreEnCours).Type
                ' Etablissement langue label explications si symetrie imposee
                Case 4
                    etq_SymetrieImposee.Text = DicoIni("CURVEDSYM")
                Case 2, 3
                    etq_SymetrieImposee.Text = DicoIni("HVARSYM")
            End Select

            etq_Alerte.Text = DicoIni("INCOMPSTEEL")
            lnk_Alerte.Text = DicoIni("CONTACTSUPP")
            SentenceNotPossible = DicoIni("GRADENOTAVAIL")

            ' Warning Rayon
            etq_WarningTitre.Text = DicoIni("WARNING")
            strWarningRadius = DicoIni("WARNINGRADIUS")

            ' Avertissement Aucun Profile Disponible
            etq_NoAvailablePro.Text = DicoIni("NOAVAILPRO")

        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

        ' Suivant, Check si dispo
        If iComWnd = Enu_Fenetre.Nulle Then
            cmd_Valider.Text = strOK
        Else
            cmd_Valider.Text = strNext
        End If

    End Sub
    ''' <summary>
    ''' Series appear in the enumeration order of MyCatalogue.Series. For experts the custom entry
    ''' is appended last, so index 0 is the first catalogue series whenever the catalogue has any.
    ''' </summary>
    Private Sub RemplirSeries()
        ' Remplissage de la liste des series
        Dim MyKey As KeyValuePair(Of String, strucGamme)

        lst_GammeS.Items.Clear()
        For Each MyKey In MyCatalogue.Series
            lst_GammeS.Items.Add(MyKey.Key)
        Next

        'ajout de la serie CUSTOM
        If InfoACB.lExpert Then
            lst_GammeS.Items.Add(strCustom)
        End If

    End Sub


    ''' <summary>
    ''' The top chord is forced as the active tee before symmetry and custom preparation run.
    ''' AfficheChord and PreparationObjetCustom then work on that chord.
    ''' </summary>
    Private Sub InitialiseControles()
        '-------------------------------------------------

        'Initialisation des controles
        'Selection par defaut du premier profile visible ou 0 si aucun

        'Selection par defaut

        ' Premiere serie disponible
        lst_GammeS.SelectedIndex = 0

        'Par defaut, HisTar
        Dim IHisTar As Integer = 1
        ' On force la selection par defaut sur le ChordTop
        ' Selection tour a tour de chaque table TE
        TabChord.SelectedIndex = 0
        ' SelectedChord must be set before AfficheChord, which receives it, and before
        ' TransfertLastSectionCustom, which dispatches on it.
        SelectedChord = EnuChord.TopChord
        AfficheChord(SelectedChord)

        ' Symmetry is on if the beam stored it or if the beam type imposes it, so an imposed type
        ' always starts checked.
        lSymetric = tabPoutres(iPoutreEnCours).lSymetric Or lBeamIVorCurved
        chk_Symetric.Checked = lSymetric

        ' Preparation de l'objet custom au niveau interface
        PreparationObjetCustom()

        ' Warning Custom Shapes
        img_WarningRadius.Visible = False

    End Sub


    ''' <summary>
    ''' The progress image is made to fill grp_DonneesFinales with a 10-pixel margin on each side.
    ''' The timer is left disabled with a one-second tick until something starts it.
    ''' </summary>
    Private Sub InitialiseProgress()
        ' Initialisation du visuel d'Avancement Stage
        ' --------------------------------------------

        ' Controle Timer Invisible apres creation
        Tim_Progress.Enabled = False

        ' Controle Image Invisible apres creation
        img_Progress.Top = 10
        img_Progress.Left = 10
        img_Progress.Width = grp_DonneesFinales.ClientRectangle.Width - 20
        img_Progress.Height = grp_DonneesFinales.ClientRectangle.Height - 20
        img_Progress.Visible = False

        ' Intervale Timer
        Tim_Progress.Interval = 1000

    End Sub

    ''' <summary>
    ''' The warning label covers the profile grid exactly so it can replace the grid visually. It
    ''' stays hidden until MAJ_AvailablePro shows it.
    ''' </summary>
    Private Sub PrepareAvertissementNoAvailablePro()

        ' Implantation du message d'avertissement
        etq_NoAvailablePro.Top = Grid_ProfilesSup.Top
        etq_NoAvailablePro.Width = Grid_ProfilesSup.Width
        etq_NoAvailablePro.Left = Grid_ProfilesSup.Left
        etq_NoAvailablePro.Height = Grid_ProfilesSup.Height
        etq_NoAvailablePro.Visible = False

    End Sub
    ''' <summary>
    ''' Each catalogue delivery condition flagged 1 for this series and profile becomes a row,
    ''' numbered consecutively from 1 and showing the message in column ILangueDelivery. For
    ''' example, flags {0,1,1} give rows "1" and "2" holding messages 1 and 2 of the zero-based
    ''' Delivery list. The loop is 1-based while IndDeliv and Delivery are 0-based, hence ip - 1.
    ''' </summary>
    Private Sub RemplirDelivery(ByVal Serie As String, ByVal Profile As String)
        '-------------------------------------------------
        ' Retourne les conditions de livraison applicables pour une serie / profile donne
        ' Contenu controle etq_delivery tel que texte et profil   
        ' Remplissage grille a partir du texte particulier strDelivery & des messages catalogue associes


        ' Gestion Grille
        Dim ncol As Integer = 0


        ' Construction de l'objet deliveries pour la serie / profile donnes
        etq_Delivery.Text = RemplaceDollar(strDeliveryConditions, Profile)


        ' Remplissage de la grille d'explications
        GridDelivery.Rows.Clear()

        For ip = 1 To MyCatalogue.nbDelivery
            ' Attention en retour de fonction, le flag devient 1; 0 : entete

            If MyCatalogue.Series(Serie).Profiles(Profile).IndDeliv(ip - 1) = 1 Then

                ' Ajout ligne
                GridDelivery.Rows.Add()
                ' ncol counts rows added so far, not columns. It doubles as the displayed index
                ' and, minus one, as the row position.
                ncol += 1

                ' Remplissage cellules
                GridDelivery.Item(0, ncol - 1).Value = CStr(ncol)
                GridDelivery.Item(1, ncol - 1).Value = MyCatalogue.Delivery(ip - 1)(ILangueDelivery)

                ' Gestion grille
                GridDelivery.Item(1, ncol - 1).Selected = False

            End If
        Next

    End Sub
    ''' <summary>
    ''' Wrapping on the message column together with AllCells row sizing lets long delivery texts
    ''' grow the row height instead of being clipped.
    ''' </summary>
    Private Sub PrepareGridDelivery()
        ' Format cell for wrapping
        Me.GridDelivery.Columns(1).CellTemplate.Style.WrapMode = DataGridViewTriState.True
        ' Set AutosizeMode to AllCells
        Me.GridDelivery.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
    End Sub
#End Region 'Initialisation

#Region " Dessin Section "

    ''' <summary>
    ''' Nothing is drawn when lAvailPro is False, so an empty series leaves the image blank. The
    ''' custom series sets lAvailPro True and does get drawn.
    ''' </summary>
    Private Sub img_Section_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Section.Paint
        ' Module de dessin de la section

        ' Dessin Section si statut OK et si profile disponible et non CUSTOM
        If lAvailPro Then
            DrawSectionACB(e.Graphics, sHI, sWI)
        End If

    End Sub

    ''' <summary>
    ''' ht and hb are the drawn depths of each tee: half the section height minus the web thickness,
    ''' but never less than Tf + Rc + 0.005. For example, Ht 0.6, Tw 0.012, Tf 0.02 and Rc 0.03 give
    ''' max(0.288, 0.055) = 0.288. Each part is drawn only if its DimensionsOK holds; the True/False
    ''' argument selects the top or bottom tee.
    ''' </summary>
    Public Sub DrawSectionACB(ByVal MyGr As Graphics, ByVal sHI As Single, ByVal sWI As Single)
        ' Dessin des sections Sup & Inf + Symetrie si demandee
        Dim ht As Double
        Dim hb As Double
        Dim sDecalF As Double

        ' Recuperation frontieres sections
        ht = Math.Max(MySectionSup.Ht / 2 - MySectionSup.Tw, MySectionSup.Tf + MySectionSup.Rc + 0.005)
        hb = Math.Max(MySectionInf.Ht / 2 - MySectionInf.Tw, MySectionInf.Tf + MySectionInf.Rc + 0.005)

        ' Implantation des parametres d'affichage section
        InitialisationParAff(lSmartBeam, sDecalF)

        ' Deux cas possibles : 
        If lSmartBeam Then
            ' cas d'une smartbeam, une seule section
            If MySectionSup.DimensionsOK Then
                'PartialCut
                MySectionSup.DrawSection(MyGr, sHI, sWI, MyParAff, sDecalF, strHISTAR)
            End If
        Else
            ' Les autres cas : une section superieure toujours definie
            ' Dessin Section superieure 
            If MySectionSup.DimensionsOK Then
                MySectionSup.DrawTe(MyGr, sHI, sWI, MyParAff, True, ht, sDecalF, strHISTAR, True)
            End If

            ' Et, eventuellement, la section inferieure
            If MySectionInf.DimensionsOK Then
                MySectionInf.DrawTe(MyGr, sHI, sWI, MyParAff, False, hb, sDecalF, strHISTAR, True)
            End If

        End If


    End Sub

    ''' <summary>
    ''' The method sets the shared DecalLabel to a quarter of the top flange width and returns the
    ''' vertical margin in sDecalF. It then calls ParametresAffichage with the drawing window's
    ''' lower-left corner (dRInf, dh), its width and height, and the pixel sizes. For a smart beam
    ''' with Bf 0.2, Ht 0.6 and Tf 0.02: margin 0.06, x from -0.15 to 0.15 and y from -0.36 to 0.36.
    ''' </summary>
    Public Sub InitialisationParAff(ByVal lSmartBeam As Boolean, ByRef sDecalF As Double)
        '-----------------------------------------------------
        ' Initialisation des parametres d'affichage pour smartbeam ou T/IT
        Dim dRSup As Single
        Dim dRInf As Single
        Dim dl As Single
        Dim dHaut As Single
        Dim dh As Single

        DecalLabel = (MySectionSup.Bf / 4)
        sDecalF = DecalLabel

        If lSmartBeam Then
            'Determination des dimensions conditionné a la smart
            sDecalF = 3 * CSng(MySectionSup.Tf)
            dRSup = MySectionSup.Bf / 2
            dl = DecalLabel
            dRSup += dl
            dRInf = -dRSup
            dh = -MySectionSup.Ht / 2 - sDecalF
            dHaut = MySectionSup.Ht / 2 + sDecalF

        Else
            ' For two tees the window spans the wider flange and runs from the bottom section's
            ' half height to the top section's half height. The horizontal margin dl is DecalLabel
            ' rescaled by 2·dRSup / sWI.
            sDecalF = CSng(1.5 * Math.Max(MySectionSup.Tf, MySectionInf.Tf))
            dRSup = Math.Max(MySectionSup.Bf, MySectionInf.Bf) / 2
            dl = 2 * dRSup * DecalLabel / sWI
            dRSup += dl
            dRInf = -dRSup
            dh = -MySectionInf.Ht / 2 - sDecalF
            dHaut = MySectionSup.Ht / 2 + sDecalF
        End If

        ParametresAffichage(MyParAff, dRInf, dh, dRSup - dRInf, dHaut - dh, sWI, sHI)

    End Sub
    ''' <summary>
    ''' This overload styles the three-column steel grid. The column widths follow Ratio1, Ratio2
    ''' and the remainder, so the two ratios must sum to at most 1 for the reduction column to keep
    ''' a non-negative width.
    ''' </summary>
    Public Sub PrepareLookGrille(ByVal MyGrille As DataGridView, ByVal ColGrade As DataGridViewTextBoxColumn, ByVal ColQualite As DataGridViewTextBoxColumn, ByVal ColReduc As DataGridViewTextBoxColumn, ByVal BackColor As Color, ByVal Ratio1 As Single, ByVal Ratio2 As Single)
        '-----------------------------------------------------
        ' Preparation de l aspect de la grille des aciers

        ' Style des separateurs des colonnes
        MyGrille.CellBorderStyle = DataGridViewCellBorderStyle.SingleVertical

        ' Padding : espace entre cellule et bordure
        MyGrille.DefaultCellStyle.Padding = New Padding(0)

        ' Style de la figure
        MyGrille.Font = New Font(MyGrille.Font.FontFamily, 8, FontStyle.Regular, GraphicsUnit.Point)

        ' Bordures grille
        MyGrille.BorderStyle = BorderStyle.Fixed3D

        ' Back color datagridview
        MyGrille.BackgroundColor = BackColor

        ' Alignement contenu colonnes
        ColGrade.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColQualite.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColReduc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        ' Largeur relative des colonnes par rapport au total de la grille
        ColGrade.Width = MyGrille.Width * Ratio1
        ColQualite.Width = MyGrille.Width * Ratio2
        ColReduc.Width = MyGrille.Width * (1 - Ratio1 - Ratio2)

        ' Style face de presentation : couleur jaune clair
        ColGrade.DefaultCellStyle.ForeColor = ColorGridHI

    End Sub


    ''' <summary>
    ''' This overload styles the two-column profile or delivery grid. The first column takes RatioHI
    ''' of the width and the second the rest; the first column text is coloured with ColorGridHI.
    ''' </summary>
    Public Sub PrepareLookGrille(ByVal MyGrille As DataGridView, ByVal ColHiStar As DataGridViewTextBoxColumn, ByVal ColListe As DataGridViewTextBoxColumn, ByVal BackColor As Color, ByVal RatioHI As Single)
        '-----------------------------------------------------
        ' Preparation de l aspect de la grille des profiles

        ' Style des separateurs des colonnes
        MyGrille.CellBorderStyle = DataGridViewCellBorderStyle.None

        ' Padding : espace entre cellule et bordure
        MyGrille.DefaultCellStyle.Padding = New Padding(0)

        ' Style de la figure
        MyGrille.Font = New Font(MyGrille.Font.FontFamily, 8, FontStyle.Regular, GraphicsUnit.Point)

        ' Bordures grille
        MyGrille.BorderStyle = BorderStyle.Fixed3D

        ' Back color datagridview
        MyGrille.BackgroundColor = BackColor

        ' Alignement contenu colonnes
        ColListe.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColHiStar.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        ' Largeur relative des colonnes par rapport au total de la grille
        ColHiStar.Width = MyGrille.Width * RatioHI
        ColListe.Width = MyGrille.Width * (1 - RatioHI)

        ' Style face de presentation : couleur jaune clair
        ColHiStar.DefaultCellStyle.ForeColor = ColorGridHI

    End Sub
#End Region 'Dessin Section

#Region " Gestion saisie "

    ''' <summary>
    ''' lCustomSerieCalled keeps the previous lCustom so that profile objects are reset only on a
    ''' transition into or out of the custom series, not when the custom series is reselected. For a
    ''' catalogue series the first grid row becomes the default profile. Steel filtering, default
    ''' steel, grade reading, possible grades and delivery conditions then follow in that order.
    ''' </summary>
    Private Sub GestionGammeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst_GammeS.SelectedIndexChanged
        '-------------------------------------------------------------------
        ' A chaque nouvelle serie, nom d une nouvelle serie :
        ' remplissage de la liste des profiles associes
        Dim gamme As String
        Dim Profile As String
        Dim NbrPro As Integer
        Dim lCustomSerieCalled As Boolean

        ' The handler returns immediately while the window is being built.
        If lBuild Then Exit Sub

        ' Preservation serie OnCall
        lCustomSerieCalled = lCustom

        ' The custom series exists only for expert users, so both conditions are required.
        If InfoACB.lExpert And lst_GammeS.Text = strCustom Then

            ' Rendre visible le panel de saisie custom
            lCustom = True
            ' Activation section dans datamove
            lAvailPro = True

            ' Masquer le message "no available profile"
            MAJ_AvailablePro(False)

            ' Nettoyage des objets eventuels préexistants 
            If lCustomSerieCalled = False Then
                MAJ_ObjetsProfile()

                ' Repositionnement des Sections Custom
                TransfertLastSectionCustom()

                ' Transfert du choix Custom vers la classe de section
                TransfertSaisieIsCustom(lCustom)
            End If

        Else
            ' Nettoyage eventuel labels
            lCustom = False
            ' Leaving the custom series resets the profile objects and tells the section it is no
            ' longer custom.
            If lCustomSerieCalled = True Then
                MAJ_ObjetsProfile()

                ' Transfert du choix Custom vers la classe de section
                TransfertSaisieIsCustom(lCustom)
            End If


            'Remplissage de la grille selon profiles de la nouvelle gamme
            RemplissageGrilleProfile(Grid_ProfilesSup, lst_GammeS.Text, NbrPro)

            '>>> Gestion dispo profile pour serie choisie
            ' Gestion indispo pour cette serie de profile
            lAvailPro = (NbrPro > 0)
            ' lAvailPro is True only when NbrPro, as left by RemplissageGrilleProfile, is
            ' positive. Series and profile dependent steps run only in that case.
            MAJ_AvailablePro(False)
            If lAvailPro Then
                ' Si profile dispo pour cette serie pour section
                ' Remplire par defaut les donnees de granulometries
                gamme = lst_GammeS.Text
                ' The default profile is the text of the first cell of row 0, with any leading
                ' star removed before it is used as a catalogue key.
                Profile = NettoieNomProfil(Grid_ProfilesSup.Item(0, 0).Value.ToString)
                TransfertSaisieGridProfile(gamme, Profile)

                ' Maj filtre aciers pour serie / profile selectionné
                MAJ_Aciers(gamme, Profile)

                ' Selection par defaut de l acier le plus courant
                ' Selection + Transfert section + nuance
                SelectDefaultSteel(True)

                ' Dans la meme procedure : GetGradeFromGrid
                ' Mise a jour visuelle des possibles nuances pour la serie de profile selectionnee
                GetAcierFromGrid()

                ' Mise a jour visuelle des possibles nuances pour la serie de profile selectionnee
                MAJNuancesPossibles()

                ' Affichage Delivery Conditions
                RemplirDelivery(gamme, Profile)
            End If

        End If

        ' Dessiner la section selon nouveau profile ou apres customisation
        img_Section.Invalidate()

        ' Mise a jour des donnees finales
        ' gestion de lAvaiPro inclu dans ce call
        MAJ_DonneesFinales()

    End Sub
    ''' <summary>
    ''' A single leading "*" is removed, so "*A1" becomes "A1" and "A1" is returned unchanged.
    ''' Profile must not be empty, because Substring(0, 1) throws on an empty string.
    ''' </summary>
    Private Function NettoieNomProfil(ByVal Profile As String) As String
        'retire l'étoile dans le nom du profile
        Dim sChaine As String

        sChaine = Profile.Substring(0, 1)

        If sChaine = "*" Then
            NettoieNomProfil = Profile.Substring(1)
        Else
            NettoieNomProfil = Profile
        End If

    End Function
    ''' <summary>
    ''' The call goes to the overload for the section of the active chord. Any other SelectedChord
    ''' value does nothing.
    ''' </summary>
    Private Sub TransfertLastSectionCustom()
        ' Transfert category de la table TE affichee (SupMaj) vers la category de section
        ' uniquement pour la section active sectionChord (TopChord par defaut)
        Select Case SelectedChord
            Case EnuChord.BotChord
                TransfertLastSectionCustom(MySectionInf)
            Case EnuChord.TopChord
                TransfertLastSectionCustom(MySectionSup)
        End Select


    End Sub

#End Region 'Gestion saisie

End Class
