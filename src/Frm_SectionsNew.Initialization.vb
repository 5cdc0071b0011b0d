Imports LorlaZo.Cls_Section
Imports LorlaZo.Cls_Acier
Imports LorlaZo.Cls_Beam

Partial Public Class Frm_SectionsNew
    Inherits System.Windows.Forms.Form

#Region "PROCEDURES DE GESTION"
    ''' <summary>
    ''' Sets the whole window up once, in this order: mode flags, demo checks, working sections,
    ''' colours, drawing size, layout by beam type, PRS panels and units, grade lists, grid looks,
    ''' error providers. It then calls InitialisationControles to show the current values. lBuild
    ''' stays True throughout.
    ''' </summary>
    Public Sub InitialisationFenetre()                                      'InitialisationFenetre(Initialise les contrôles d'affichage)

        Dim iLoopC As Integer                                               'I
        Dim dif As Single

        'Chargement de la fenetre

        lBuild = True                                                       'On signale que la fenetre est en cours de construction
        '
        Me.Icon = Frm_LorlaZo.Icon

        ' Any caller other than Nulle means wizard mode; this must be read before iComWnd is
        ' overwritten on the next line.
        lWizard = (iComWnd <> Enu_Fenetre.Nulle)                            'On regarde si nous sommes en "lWizard"
        ' Preset to Annuler so that closing by any path other than Valider or Précédent reports a
        ' cancel; those two handlers overwrite it before closing.
        iComWnd = Enu_Fenetre.Annuler                                       'Attention, si on quitte la fenetre Bouton Annuler !!

        cmd_Precedent.Visible = lWizard                                     'Si lWizard, on met le bouton Precedent => la touche Precedent renvoi dans la fenetre Choix d'implantation

        HelpProvider.HelpNamespace = FileACB.Help                           'Fichier d'aide

        ' The expert picture is shown only when InfoACB.lExpert is set.
        img_Expert.Visible = InfoACB.lExpert
        pgb_MAJ.Visible = False                                             'Progress bar quand la grille remplit un profil

        ' Without PRS rights, any one of three beam states is refused: SmartBeam cutting, a user
        ' section on either tee, or an imposed fy on either tee's steel. Each only sets
        ' lAnotherSect, so one message covers them all.
        If Not lAutorisePRS Then            'On vérifie si DEMO
            Dim lAnotherSect As Boolean = False                                         'AnotherSection
            '
            If tabPoutres(iPoutreEnCours).Decoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam Then     'Si SmartBeam
                lAnotherSect = True                                                             'Pas autorise dans la version DEMO
            End If
            '
            If tabPoutres(iPoutreEnCours).SectionSup.lUser Or tabPoutres(iPoutreEnCours).SectionInf.lUser Then      'Si section sup ou inf en user
                lAnotherSect = True                                                                             'Pas autorise dans la version DEMO
            End If
            '
            If tabPoutres(iPoutreEnCours).SectionSup.Acier.lFyImpose Or tabPoutres(iPoutreEnCours).SectionInf.Acier.lFyImpose Then       'Si fy imposé ......
                lAnotherSect = True                                                                             'Pas autorise dans la version DEMO
            End If
            '
            If lAnotherSect Then                                'Si AnotherSection
                MessageBox.Show(strNonAutorise, "ACB+", MessageBoxButtons.OK, MessageBoxIcon.Error)          'Message information (NonAutorise)
                iComWnd = Enu_Fenetre.Annuler                                           'Ecran actif bouton annuler
                Me.Close()                                                              'On ferme la fenêtre
            End If
        End If

        'Section à gérer dans la fenêtre

        MySectionSup = New Cls_Section(tabPoutres(iPoutreEnCours).SectionSup)           'MySectionSup = Section sup de la poutre
        ' The window reads and edits the tees through MySectionSup and MySectionInf, both built
        ' through the Cls_Section constructor from the current beam's sections.
        MySectionInf = New Cls_Section(tabPoutres(iPoutreEnCours).SectionInf)           'MySectionInf = Section inf de la poutre
        ' Only the PrimStifCourbe beam type counts as curved; this flag alone controls whether the
        ' final radius label is visible.
        lCourbe = (tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreCourbe)      'On ajoute la notion de section courbe
        RCourbure = tabPoutres(iPoutreEnCours).RayCourbe

        img_Section.BorderStyle = BorderStyle.None                          'Pas de bordure au PictureBox
        '
        etq_HiDispoSup.ForeColor = ColorGridHI                              'Etiquette HiStar disponible sup en couleur
        chk_HiStarSup.ForeColor = ColorGridHI                               'CheckBox Hi-Star sup en couleur
        etq_HiDispoInf.ForeColor = ColorGridHI                              'Etiquette HiStar disponible inf en couleur
        chk_HiStarInf.ForeColor = ColorGridHI                               'CheckBox Hi-Star inf en couleur
        '
        etq_DiametreFinal.ForeColor = ColorFinal                            'Etiquette Diamètre finale en couleur 
        etq_HauteurFinale.ForeColor = ColorFinal                            'Etiquette Hauteur Finale en couleur 
        etq_RayonFinal.ForeColor = ColorFinal                               'Etiquette Rayon Final (courbé) en couleur 
        '
        '*****************************
        ' CE QUI DOIT ETRE FAIT UNE SEULE FOIS:
        '
        '     Mise en place de toutes les entrées à l'affichage de la fenêtre
        '*****************************
        img_Section.Width = grp_Draw.Width - (2 * img_Section.Left)         'Largeur picturebox
        ' Drawing dimensions are taken after the width change above, so sWI matches the enlarged
        ' picture box.
        sHI = img_Section.ClientRectangle.Height                            'Nombre de pixels de hauteur
        sWI = img_Section.ClientRectangle.Width                             'Nombre de pixels de large
        Using gMesure As Graphics = CreateGraphics(), fMesure As New Font("Arial", 8)
            DecalLabel = gMesure.MeasureString("1000", fMesure).Width
        End Using
        '

        '*****************************
        ' ORGANISATION DES DIFFERENTES PARTIES:
        '       Pour chaque élément touchant à la section, on obtient une description complète
        '*****************************

        '   RECHERCHE GLOBALE DES DIFFERENTES PARTIES

        lSmartBeam = (tabPoutres(iPoutreEnCours).Decoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam)      'SmartBeam

        ' The lower tee group is hidden for SmartBeam beams. The layout block below hides it again
        ' and moves the final-data group into its place.
        grp_TeInf.Visible = Not lSmartBeam                                  'Si SmartBeam pas de section inf.

        '   RECHERCHE DES DIMENSIONS

        Select Case tabPoutres(iPoutreEnCours).Type
            ' For both ACB types and the curved type, the section is forced symmetric. The
            ' checkbox is disabled and the note label is coloured with ColorANoter so the user
            ' sees why.
            Case Enu_TypeBeam.HauteurVariableMonoPente, Enu_TypeBeam.HauteurVariableBiPente, Enu_TypeBeam.PoutreCourbe 'Cas des poutres à hauteur variable & courbes => section symétrique
                chk_Symetric.Enabled = False
                etq_SectSym.ForeColor = ColorANoter                         'Etiquette en V.Architecte et Courbe caché
            ' For every other type, the user may choose symmetry, and the note label is hidden.
            Case Else                                                       'GenerElec et Castellated : la section peut-être symétrique
                chk_Symetric.Enabled = True
                etq_SectSym.Visible = False                                 'Destiné à V.Architecte et Courbe
        End Select

        '   RESTRUCTURATION DES ZONES

        If lSmartBeam Then
            ' dif is the space from the final-data group's top to the form's bottom. After the
            ' group moves up, the form is shrunk so the same space remains; e.g. Height 700, Top
            ' 600 gives dif 100, and a new Top of 450 gives Height 550.
            dif = Me.Height - grp_DonneesFinales.Top
            grp_TeInf.Visible = False                                       'TeInf invisible
            grp_DonneesFinales.Top = grp_TeInf.Top
            grp_DonneesFinales.Width = grp_TeInf.Width
            ' grp_Draw now reaches down to the bottom of the moved final-data group. sHI is then
            ' read again so that drawing uses the height in force after this resize.
            grp_Draw.Height = grp_DonneesFinales.Top + grp_DonneesFinales.Height - grp_Draw.Top         'On agrandit l'espace pour le dessin
            sHI = img_Section.ClientRectangle.Height                            'Nombre de pixels de hauteur
            Me.Height = grp_DonneesFinales.Top + dif    'On diminue de la différence entre la hauteur initiale et le top de grp_donnéesfinales'
            etq_HauteurFinale.Visible = False
            ' With the height label hidden, the diameter label is centred vertically in the group.
            etq_DiametreFinal.Top = (grp_DonneesFinales.Height - etq_DiametreFinal.Height) / 2
        End If

        etq_RayonFinal.Visible = lCourbe                                    'Si courbe, on a besoin du rayon de courbure

        '   Acheminement des plans

        grp_TeSup.Controls.Add(pan_PRS_Sup)
        grp_TeInf.Controls.Add(pan_PRS_Inf)
        grp_TeSup.Controls.Add(pan_AcierSup)
        grp_TeInf.Controls.Add(pan_AcierInf)

        '   Manipulation PRS/Catalogue

        pan_CatalogueSup.BorderStyle = BorderStyle.None
        pan_CatalogueInf.BorderStyle = BorderStyle.None

        ' The PRS checkboxes appear only with PRS rights; without them, a tee can only be chosen
        ' from the catalogue.
        If lAutorisePRS Then
            chk_PRSSup.Visible = True
            chk_PRSInf.Visible = True
        Else
            chk_PRSSup.Visible = False
            chk_PRSInf.Visible = False
        End If

        If lAutorisePRS Then            'On initialise les unités PRS

            ' Length units apply to the five plate dimensions and pressure units to fy and fu,
            ' both taken from the user's current unit indexes.
            etq_UnitHtS.Text = tabUnitLongueur(indUnitDimensions)
            etq_UnitBfS.Text = tabUnitLongueur(indUnitDimensions)
            etq_UnitTfS.Text = tabUnitLongueur(indUnitDimensions)
            etq_UnitTwS.Text = tabUnitLongueur(indUnitDimensions)
            etq_UnitRcS.Text = tabUnitLongueur(indUnitDimensions)
            etq_UnitFyFS.Text = tabUnitPression(indUnitPression)
            etq_UnitFuFS.Text = tabUnitPression(indUnitPression)
            '
            pan_PRS_Sup.Top = pan_CatalogueSup.Top
            pan_PRS_Sup.Left = pan_CatalogueSup.Left
            pan_AcierSup.Top = pan_CatalogueSup.Top
            ' The steel panel sits to the right of the PRS panel with the same margin on both
            ' sides; e.g. a PRS panel at Left 6 and Width 200 puts the steel panel at 212, leaving
            ' a 6-pixel gap.
            pan_AcierSup.Left = pan_PRS_Sup.Width + 2 * pan_PRS_Sup.Left
            '----------------
            etq_HtS.Text = "Ht ="
            etq_BfS.Text = "bf ="
            etq_TfS.Text = "tf ="
            etq_TwS.Text = "tw ="
            etq_RcS.Text = "rc ="
            etq_FyFs.Text = "fy ="
            etq_FuFS.Text = "fu ="

            ' The lower tee's PRS labels and panels are set up only when a lower tee exists, that
            ' is, when the beam is not SmartBeam.
            If Not lSmartBeam Then           'On initialise les unités PRS

                etq_UnitHtI.Text = tabUnitLongueur(indUnitDimensions)
                etq_UnitBfI.Text = tabUnitLongueur(indUnitDimensions)
                etq_UnitTfI.Text = tabUnitLongueur(indUnitDimensions)
                etq_UnitTwI.Text = tabUnitLongueur(indUnitDimensions)
                etq_UnitRcI.Text = tabUnitLongueur(indUnitDimensions)
                etq_UnitFyFI.Text = tabUnitPression(indUnitPression)
                etq_UnitFuFI.Text = tabUnitPression(indUnitPression)
                '
                pan_PRS_Inf.Top = pan_CatalogueInf.Top
                pan_PRS_Inf.Left = pan_CatalogueInf.Left
                pan_AcierInf.Top = pan_CatalogueInf.Top
                pan_AcierInf.Left = pan_PRS_Inf.Width + 2 * pan_PRS_Inf.Left
                '----------------
                etq_HtI.Text = "Ht ="
                etq_BfI.Text = "bf ="
                etq_TfI.Text = "tf ="
                etq_TwI.Text = "tw ="
                etq_RcI.Text = "rc ="
                etq_FyFI.Text = "fy ="
                etq_FuFI.Text = "fu ="
            End If

        Else

            ' With the PRS checkboxes hidden, each catalogue panel moves up into the place of its
            ' checkbox.
            pan_CatalogueSup.Top = chk_PRSSup.Top
            pan_CatalogueInf.Top = chk_PRSInf.Top
            '
        End If

        '   RECHERCHE DES NUANCES DE L'ACIER

        If lAutorisePRS Then
            cmb_NuanceSup.Items.Clear()                                     'RAZ de la combobox
            cmb_NuanceInf.Items.Clear()                                     'RAZ de la combobox
            ' Both combos list Cls_Acier.ListeNuance in the same order. AffichageSection* later
            ' sets the combo's SelectedIndex from a row index of the grade grid, which assumes the
            ' grid lists grades in this same order.
            For iLoopC = 0 To Cls_Acier.ListeNuance.GetUpperBound(0)        'Liste des nuances au démarrage
                cmb_NuanceSup.Items.Add(Cls_Acier.ListeNuance(iLoopC))
                cmb_NuanceInf.Items.Add(Cls_Acier.ListeNuance(iLoopC))
            Next
        End If

        '   RECHERCHE DES PROFILES DE L'ACIER

        '   Chargement des couleurs dans la grille 1 SS
        PrepareLookGrille(Grid_ProfilesSup, Col_HISTARSup, Col_ListeSup, lst_GammeS.BackColor, 0.45)
        PrepareLookGrille(Grid_NuancesSup, Col_DisHISTARSup, Col_NuanceSup, lst_GammeS.BackColor, 0.5)
        Call RemplissageGrilleNuances(Grid_NuancesSup)

        '   Chargement des couleurs dans la grille 2 INF
        If Not lSmartBeam Then
            ' The lower grids take the upper list's colour too, so both tees look alike.
            PrepareLookGrille(Grid_ProfilesInf, Col_HISTARInf, Col_ListeInf, lst_GammeS.BackColor, 0.45)
            PrepareLookGrille(Grid_NuancesInf, Col_DisHISTARInf, Col_NuanceInf, lst_GammeS.BackColor, 0.5)
            Call RemplissageGrilleNuances(Grid_NuancesInf)
        End If


        '   OBTENTION DES DESCRIPTIONS


        '       Erreurs
        If lAutorisePRS Then
            ' Fourteen providers are made, one for each PRS text box listed below; their index
            ' order is the one described on tabErrorP.
            For iLoopC = 1 To 14                                            'Nbre de controles à controler
                tabErrorP.Add(New ErrorProvider)                                 'Création des controles
            Next
            ' Each text box is paired with its provider through PrepareErreurTextBox, always with
            ' False as the last argument.
            Call PrepareErreurTextBox(tabErrorP(0), txt_HtS, False)         'Préparation du controle de la hauteur
            Call PrepareErreurTextBox(tabErrorP(1), txt_BfS, False)         'Préparation du controle de la largeur
            Call PrepareErreurTextBox(tabErrorP(2), txt_TfS, False)         'Préparation du controle de TfS
            Call PrepareErreurTextBox(tabErrorP(3), txt_TwS, False)         'Préparation du controle de TwS
            Call PrepareErreurTextBox(tabErrorP(4), txt_RcS, False)         'Préparation du controle de RcS
            Call PrepareErreurTextBox(tabErrorP(5), txt_HtI, False)         'Préparation du controle de la hauteur
            Call PrepareErreurTextBox(tabErrorP(6), txt_BfI, False)         'Préparation du controle de la largeur
            Call PrepareErreurTextBox(tabErrorP(7), txt_TfI, False)         'Préparation du controle de TfI
            Call PrepareErreurTextBox(tabErrorP(8), txt_TwI, False)         'Préparation du controle de TwI
            Call PrepareErreurTextBox(tabErrorP(9), txt_RcI, False)         'Préparation du controle de RcI
            Call PrepareErreurTextBox(tabErrorP(10), txt_FyFS, False)       'Préparation du controle de FyFS
            Call PrepareErreurTextBox(tabErrorP(11), txt_FyFI, False)       'Préparation du controle de FyFI
            Call PrepareErreurTextBox(tabErrorP(12), txt_FuFS, False)       'Préparation du controle de FuFS
            Call PrepareErreurTextBox(tabErrorP(13), txt_FuFI, False)       'Préparation du controle de FuFI
        End If
        '\\\\\\\\\
        Call InitialisationControles()                                  'InitialisationControles(Initialiser l'état par défaut des différents contrôles d'affichage) 
        '\\\\\\\\\
        lBuild = False                                                      'Fin de l'initialisation de la fenetre
    End Sub
    '
    Public Sub InitialisationControles()                                    'InitialisationControles(ds InitialisationFenetre)                  
        ' Each catalogue entry pairs a range name with a dictionary of that range's sections; only
        ' the keys are used here.
        Dim myItem As KeyValuePair(Of String, Dictionary(Of String, Cls_Section))       'MyItem
        '
        lst_GammeS.Items.Clear()                                            'On vide la listebox sup
        lst_GammeI.Items.Clear()                                            'On vide la listebox inf
        '
        For Each myItem In Catalogue                                        'On regarde toutes les gammes
            lst_GammeS.Items().Add(myItem.Key)                              'On rempli la listbox sup
            lst_GammeI.Items().Add(myItem.Key)                              'On rempli la listbox inf
        Next
        ' A user section shows the PRS and steel panels instead of the catalogue, but only with
        ' PRS rights. Without them, a user section leaves the panels as they are.
        If MySectionSup.lUser Then                                          'La section est une section user  
            If lAutorisePRS Then
                pan_PRS_Sup.Visible = True                                  'On affiche les differents TP dessin PRS
                pan_AcierSup.Visible = True                                 'On affiche la comboBox
                pan_CatalogueSup.Visible = False                            'On desaffiche les differents TP dessin Catalogue User
            End If
        Else
            pan_PRS_Sup.Visible = False
            pan_AcierSup.Visible = False
            pan_CatalogueSup.Visible = True
        End If
        '
        AffichageSectionsup()
        If Not lSmartBeam Then
            ' The symmetry flag is read from the beam only when a lower tee exists; for SmartBeam
            ' beams, lSymetric keeps its previous value.
            lSymetric = tabPoutres(iPoutreEnCours).lSymetric
            chk_Symetric.Checked = lSymetric                                'On affiche la variable
            '
            If MySectionInf.lUser Then                                      'La section est une section user
                If lAutorisePRS Then
                    pan_PRS_Inf.Visible = True                              'On affiche les differents TP dessin PRS 
                    pan_AcierInf.Visible = True                             'On affiche la combobox
                    pan_CatalogueInf.Visible = False                        'On desaffiche les differents TP dessin Catalogue User
                End If
            Else
                pan_PRS_Inf.Visible = False
                pan_AcierInf.Visible = False
                pan_CatalogueInf.Visible = True                             'On affiche le catalogue
            End If
            AffichageSectionInf()
            '
        End If
        ' The final figures are refreshed once both tees have been shown.
        MAJ_DonneesFinales()                                                'MAJ_DonneesFinales
    End Sub
    '
#End Region

#Region "AFFICHAGE DES DONNEES"
    ''' <summary>
    ''' Shows MySectionSup: picks PRS or catalogue mode, selects its range and profile, then its
    ''' grade or imposed fy, fills the PRS strength boxes, and ends with MAJ_CustomAcierSup. lBuild
    ''' is forced True for the whole routine and restored at the end.
    ''' </summary>
    Public Sub AffichageSectionsup()                                        'AffichageSectionsup(AfficherSectionSup (ds InitialisationControles))
        Dim bBuild As Boolean                                               'Build
        Dim iLoopC As Integer                                               'I
        '
        bBuild = lBuild                                                     'On recupere la valeur de lbuild     
        lBuild = True                                                       'on indique l'etat de construction de la forme
        If MySectionSup.lUser Then                                          'C'est une section user
            chk_PRSSup.Checked = True
        Else                                                                'Pas de section user
            chk_PRSSup.Checked = False
            ' Setting Text selects the list item whose text matches the range name; the profile
            ' grid is then refilled for that range.
            lst_GammeS.Text = MySectionSup.Gamme                            'On utilise le varible qui contient la gamme pour choisir la gamme à l'affichage
            RemplissageGrilleProfile(Grid_ProfilesSup, MySectionSup.Gamme)  'Carga de la grille des profiles
            '
            Dim iLoopP As Integer = 0                                       'Recherche du profil
            Dim lTrouveProfil As Boolean = False                            'Profil trouvé
            ' The loop adds one before testing, so on exit iLoopP - 1 is the matching row. For
            ' example, a match in row 2 tests rows 0, 1 and 2 and stops with iLoopP = 3. When
            ' nothing matches, iLoopP equals Rows.Count and no row is selected.
            Do While iLoopP < Grid_ProfilesSup.Rows.Count And Not lTrouveProfil
                iLoopP = iLoopP + 1
                lTrouveProfil = (Grid_ProfilesSup(0, iLoopP - 1).Value.ToString = MySectionSup.Etiquette)
            Loop
            If lTrouveProfil Then
                Grid_ProfilesSup(0, iLoopP - 1).Selected = True             'Sélection de la ligne dans la grille
            End If
        End If
        ' Called with True for the upper tee, after the profile has been selected and before the
        ' steel part is handled.
        MAJ_PostSelection(True)                                              'MAJ_Profil

        '   Recherche du matériau
        lNuanceSup = True                                                    'NuanceSup
        iLoopC = 0                                                           'I
        ' An imposed fy is accepted only on a user section. On a catalogue section, the case goes
        ' to GestionErreursACB and neither strength option is checked here.
        If MySectionSup.Acier.lFyImpose Then                                 'Si fy imposé
            If Not MySectionSup.lUser Then
                Call GestionErreursACB(Me.Name, "AffichageSectionSup", "Configuration non prévue")
            Else
                opt_FyImpoSup.Checked = True                                 'Etat de la case à cocher
                lNuanceSup = False                                           'NuanceSup
            End If
        Else                                                                 'Si Nuance
            opt_NuanceSup.Checked = True                                     'Etat de la case à cocher
            Dim lTrouveNuance As Boolean = False                             'Nuance trouvée
            ' The grade search uses the same add-then-test pattern as the profile search,
            ' comparing column 0 with the steel's grade name.
            Do While iLoopC < Grid_NuancesSup.Rows.Count And Not lTrouveNuance
                iLoopC = iLoopC + 1
                lTrouveNuance = (Grid_NuancesSup(0, iLoopC - 1).Value.ToString = MySectionSup.Acier.Nuance)
            Loop
            If lTrouveNuance Then
                Grid_NuancesSup(0, iLoopC - 1).Selected = True              'on met en surbrillance la section actuelle
                ' The combo index is set from the grid row index, so both must list the grades in
                ' the same order.
                If lAutorisePRS Then cmb_NuanceSup.SelectedIndex = iLoopC - 1
            End If
            If Not MySectionSup.lUser Then                                  'Si pas User
                ' The Hi-Star checkbox is set only for catalogue sections, while the custom
                ' Hi-Star box always mirrors the steel's lHiStar.
                chk_HiStarSup.Checked = MySectionSup.Acier.lHiStar          'valeur HIstar de la section'
            End If
            chk_HistarCustomSup.Checked = MySectionSup.Acier.lHiStar        'recupération de la situation (Hicustom)
            '   Remplissage de la grille des nuances
            MAJ_NuancesSup(iLoopC - 1)                                      'MAJ_Nuance Supérieur
        End If
        If lAutorisePRS Then
            ' The value is written without its unit, since the unit is shown by the separate label
            ' set in InitialisationFenetre.
            txt_FyFS.Text = GetStringNoUnit(MySectionSup.Acier.Fy, Enu_TypeVariable.Pression)    'fy supérieur     
            txt_FuFS.Text = GetStringNoUnit(MySectionSup.Acier.Fu, Enu_TypeVariable.Pression)    'fu supérieur     
        End If

        MAJ_CustomAcierSup()                                                'MAJ_CustomAcier Supérieur
        ' Restores the caller's flag, so a call made during construction leaves lBuild True and a
        ' later call leaves it False.
        lBuild = bBuild
    End Sub
    '
    Public Sub AffichageSectionInf()                                        'AffichageSectionInf(AfficherSectionInf(ds InitialisationControles ))
        Dim bBuild As Boolean                                               'Build
        Dim iLoopC As Integer                                               'I
        '
        bBuild = lBuild                                                     'On recupere la valeur de lbuild     
        lBuild = True                                                       'on indique l'etat de construction de la forme
        '
        If MySectionInf.lUser Then                                          'C'est une section user
            chk_PRSInf.Checked = True
        Else                                                                'Pas de section user
            chk_PRSInf.Checked = False
            lst_GammeI.Text = MySectionInf.Gamme                            'On utilise le varible qui contient la gamme pour choisir la gamme à l'affichage
            RemplissageGrilleProfile(Grid_ProfilesInf, MySectionInf.Gamme)  'Carga de la grille des profiles
            '
            Dim iLoopP As Integer = 0                                       'Recherche du profil
            Dim lTrouveProfil As Boolean = False                            'Profil trouvé
            ' Same add-then-test search as on the upper tee; iLoopP - 1 is the matching row when
            ' lTrouveProfil is True.
            Do While iLoopP < Grid_ProfilesInf.Rows.Count And Not lTrouveProfil
                iLoopP = iLoopP + 1
                lTrouveProfil = (Grid_ProfilesInf(0, iLoopP - 1).Value.ToString = MySectionInf.Etiquette)
            Loop
            If lTrouveProfil Then
                Grid_ProfilesInf(0, iLoopP - 1).Selected = True             'Sélection de la ligne dans la grille
            End If
        End If
        '
        MAJ_PostSelection(False)                                            'MAJ_Profil
        '
        '   Recherche du matériau
        lNuanceInf = True                                                   'nuanceinf
        iLoopC = 0                                                          'I
        '
        If MySectionInf.Acier.lFyImpose Then                                'Si fy imposé
            If Not MySectionInf.lUser Then
                Call GestionErreursACB(Me.Name, "AffichageSectionSup", "Configuration non prévue")
            Else
                opt_FyImpoInf.Checked = True                                'Etat de la case à cocher
                lNuanceInf = False                                          'nuanceinf
            End If
        Else                                                                'Si Nuance
            opt_NuanceInf.Checked = True                                    'Etat de la case à cocher
            Dim lTrouveNuance As Boolean = False                            'Nuance trouvée
            ' The grade search stops at the first row whose column 0 equals the lower steel's
            ' grade name.
            Do While iLoopC < Grid_NuancesInf.Rows.Count And Not lTrouveNuance
                iLoopC = iLoopC + 1
                lTrouveNuance = (Grid_NuancesInf(0, iLoopC - 1).Value.ToString = MySectionInf.Acier.Nuance)
            Loop
            If lTrouveNuance Then
                Grid_NuancesInf(0, iLoopC - 1).Selected = True              'on met en surbrillance la section actuelle
                ' The combo index again assumes the grade grid and ListeNuance list grades in the
                ' same order.
                If lAutorisePRS Then cmb_NuanceInf.SelectedIndex = iLoopC - 1
            End If
            If Not MySectionInf.lUser Then                                  'Si pas user
                chk_HiStarInf.Checked = MySectionInf.Acier.lHiStar          'valeur HIstar de la section'
            End If
            chk_HistarCustomInf.Checked = MySectionInf.Acier.lHiStar        'recupération de la situation (Hicustom)
            '   Remplissage de la grille des nuances
            MAJ_NuancesInf()                                                'MAJ_nuances infèrieur
        End If
        '
        If lAutorisePRS Then
            ' The lower fy and fu boxes are filled only with PRS rights, in pressure units without
            ' the unit text.
            txt_FyFI.Text = GetStringNoUnit(MySectionInf.Acier.Fy, Enu_TypeVariable.Pression)   'fy inférieur  
            txt_FuFI.Text = GetStringNoUnit(MySectionInf.Acier.Fu, Enu_TypeVariable.Pression)   'fu inférieur  
        End If

        MAJ_CustomAcierInf()                                                'MAJ_CustomAcier infèrieur
        lBuild = bBuild
    End Sub
    '
#End Region

#Region "GESTION DES CONTROLES"
    ''' <summary>
    ''' Commits the edit only when ValideSaisie accepts all inputs; otherwise the window stays open
    ''' with nothing changed.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_Valider.Click     'On valide les données
        Dim OldHt As Double                                                 'OldHt
        Dim lModifHauteur As Boolean                                        'ModifHauteur
        '
        If ValideSaisie() Then                                              'ValideSaisie(on vérifie la saisie : les données sont correctes et saisies
            ' The upper tee's height is read from the beam before TransfertSaisie writes the new
            ' sections, so that AdaptePoutreForNewSection can compare it with the new height.
            OldHt = tabPoutres(iPoutreEnCours).SectionSup.Ht
            Call TransfertSaisie(lModifHauteur)                             'on charge les données de l'utilisateur dans les variables
            ' The flag is Dim'd False and acted on only if TransfertSaisie sets it to True. Bolts
            ' are shifted only when the height really changed.
            If lModifHauteur Then
                tabPoutres(iPoutreEnCours).AdaptePoutreForNewSection(OldHt)     'On décale les boulons
            End If
            '
            Call TraitementPoutresCourbes(tabPoutres(iPoutreEnCours))       'Cas des poutres courbes on vérifie le rayon de courbure saisi
            '
            If lWizard Then                                                 'on revient à la fenêtre Decoupe
                iComWnd = Enu_Fenetre.Decoupe                               'fenetre active
            Else
                iComWnd = Enu_Fenetre.Nulle                                 'on a validé le choix de la fenêtre on peut la fermer)
            End If
            '
            Me.Close()                                                      'on ferme cette fenêtre
        End If
    End Sub
    '
    Private Sub TraitementPoutresCourbes(MyBeam As Cls_Beam)
        Dim RMin As Double                                                  'RayonMinimal
        Dim inFy As Double                                                  'InFy
        Dim supFy As Double                                                 'SupFy
        '
        If MyBeam.Type = Enu_TypeBeam.PoutreCourbe And MyBeam.Ouvertures.Count > 1 Then   'Seulement pour les poutres Courbes
            ' LimitesFy fills inFy and supFy; only supFy is used, with the original lower member
            ' height, the diameter and MySectionInf.
            MyBeam.LimitesFy(inFy, supFy)                                   'LimiteFy
            RMin = RayonMinimalCourbure(MyBeam.HMembInfOri, MyBeam.Diametre, supFy, MySectionInf)   'RayonMinimal
            ' The tolerance of 1/100000 keeps a radius that equals the minimum up to rounding from
            ' being flagged; e.g. RMin 5000 and a radius of 4999.999995 give no warning.
            If MyBeam.RayCourbe < RMin - 1 / 100000 Then                    'Tolerance
                ' The minimum radius is formatted in length units and inserted at the dollar sign
                ' of strWarningC.
                Call UserWarning(RemplaceDollar(strWarningC, GetStringInUnit(RMin, Enu_TypeVariable.Longueur, 3, 2, True)))     'Rayon de courbure trop faible et on rappelle le rayon minimal
            End If
        End If
    End Sub
    '
    Private Sub cmd_Precedent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_Precedent.Click     'on revient à la fenêtre précedente
        If ValideSaisie() Then                                              'on vérifie la saisie : les données sont correctes et saisies
            Dim bModif As Boolean                                           'bModif
            Dim DiamMaxOld As Double                                        'DiamMaxOld
            '
            DiamMaxOld = tabPoutres(iPoutreEnCours).SectionSup.Ht
            Call TransfertSaisie(bModif)                                    'on charge les données de l'utilisateur dans les variables
            If bModif Then
                tabPoutres(iPoutreEnCours).AdaptePoutreForNewSection(DiamMaxOld)    'On décale les boulons
            End If

            ' Implantation is set as the next window whatever the entry mode, since this button
            ' only appears in wizard mode.
            iComWnd = Enu_Fenetre.Implantation                              'on met la bonne fenêtre active
            Me.Close()                                                      'on ferme cette fenêtre
        End If
    End Sub
    '
#End Region

End Class
