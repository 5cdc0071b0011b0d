Partial Public Class Frm_Charges
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the window state for tabPoutres(iPoutreEnCours), and the order of steps matters.
    ''' PreparationLoadCases fills MyCharges before anything reads it, both grids are created before
    ''' AfficheCasEnCours writes into their rows, and the unit factors are set before the grids and
    ''' the display use them.
    ''' </summary>
    Public Sub InitialisationFenetre()
        ' lBuild stays True until the last line, so every control write made here is flagged as
        ' coming from code.
        lBuild = True
        Me.Icon = Frm_LorlaZo.Icon
        ' iComWnd must be read here, before the next line overwrites it. When this window is
        ' opened by another one, it shows the Previous button.
        lWizard = iComWnd <> Enu_Fenetre.Nulle                                  ' TÈmoin de fenÍtre qui en appelle une autre
        iComWnd = Enu_Fenetre.Annuler                                           ' Valeur par dÈfaut si sortie sans validation

        cmd_Precedent.Visible = lWizard
        btn_Attraction.Checked = lSingulier                                     ' Derni∫re force non sÈlectionnÈe
        HelpProvider.HelpNamespace = FileACB.Help
        pan_Warning.Visible = False
        lDropComp = False

        '-------------------------------------------------
        ' Par dÈfaut lecture des charges Linìques
        '-------------------------------------------------
        btn_Linear.Checked = Not lSelectF
        btn_ForcePonctuelle.Checked = lSelectF

        '-------------------------------
        ' mise en place du poids propre
        '-------------------------------
        If tabPoutres(iPoutreEnCours).EstPoutreMixte Then
            If tabPoutres(iPoutreEnCours).Dalle.lEtaiement Then
                lPoidsPropreG = True                                            ' Le poids propre est dans G
            Else
                lPoidsPropreG = False
            End If
        Else
            lPoidsPropreG = True
        End If
        If lPoidsPropreG Then
            iCasPP = Enu_Chargements.G
        Else
            iCasPP = Enu_Chargements.G
        End If

        MyFont = New Font("Arial", 8)

        '-------------------------------------------------------------
        ' Transfert des diffÈrentes charges de la poutre en mÈmoire
        '-------------------------------------------------------------
        PreparationLoadCases()

        lAutoPP = tabPoutres(iPoutreEnCours).Dalle.lAutoPP                          ' Poids propre calculÈ automatiquement
        Alpha = tabPoutres(iPoutreEnCours).AlphaAxeNeutre                    ' Angle de l'axe neutre
        Beta = tabPoutres(iPoutreEnCours).AlphaSemelleSup                    ' Angle de la semelle supÈrieure
        Gamma = tabPoutres(iPoutreEnCours).AlphaSemelleInf                   ' Angle de la semelle infÈrieure
        Portee = tabPoutres(iPoutreEnCours).PorteeH                          ' RÈcupÈration de la portÈe en projection

        ' Example: HauteurOri 800, HMembInfOri 300 and SectionSup.Tf 20 give hSupO = 800 − 300 −
        ' 10 = 490. hSupE uses the end values the same way. hInfO and hInfE subtract only half of
        ' SectionInf.Tf from HMembInfOri and HMembInfExt.
        hSupO = tabPoutres(iPoutreEnCours).HauteurOri - tabPoutres(iPoutreEnCours).HMembInfOri - tabPoutres(iPoutreEnCours).SectionSup.Tf / 2
        hSupE = tabPoutres(iPoutreEnCours).HauteurExt - tabPoutres(iPoutreEnCours).HMembInfExt - tabPoutres(iPoutreEnCours).SectionSup.Tf / 2
        hInfO = tabPoutres(iPoutreEnCours).HMembInfOri - tabPoutres(iPoutreEnCours).SectionInf.Tf / 2
        hInfE = tabPoutres(iPoutreEnCours).HMembInfExt - tabPoutres(iPoutreEnCours).SectionInf.Tf / 2

        '------------------------------------------------------------------
        ' RÈvolution de la courbure si nÈcessaire et angle sous-tendu
        '-------------------------------------------------------------------
        lCourbe = tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreCourbe
        RCourbure = tabPoutres(iPoutreEnCours).RayCourbe
        HMembSup = tabPoutres(iPoutreEnCours).HMembSupOri
        ' AnglePoutreCourbe is read only for a curved beam; otherwise it keeps its earlier value.
        ' MiseAJourChargeConcentreesI uses it only when lCourbe is set.
        If lCourbe Then                                     ' Recherche angle sous-tendu
            AnglePoutreCourbe = tabPoutres(iPoutreEnCours).AnglePoutreCourbe
        End If

        '-----------------------------------------
        ' DÈtermination du signe pour dessin
        ' Gestion du nombre de tronÁons
        ' Gestion de la prÈcision
        '-----------------------------------------
        kSigne = 1
        nTroncons = 1
        ' With a projected span of 12, EPSILON is 0.012. A zero span gives a zero tolerance.
        EPSILON = Portee / 1000                                 ' PrÈcision pour les tests

        ' A double-slope beam flips the drawing sign to -1 and is handled as two segments. Every other
        ' type keeps sign 1 and a single segment.
        If tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente Then
            kSigne = -1
            nTroncons = 2
        End If
        ' On a curved beam xRegle is a thousandth of the subtended angle; on any other beam it is
        ' the fixed 0.01.
        If lCourbe Then
            xRegle = tabPoutres(iPoutreEnCours).AnglePoutreCourbe / 1000
        Else
            xRegle = 0.01                                       ' CoordonnÈes rÈglettes en m
        End If

        '----------------------------------------------------------------------
        ' Liaison des unitÈs
        ' Pour les forces concentrÈes
        '----------------------------------------------------------------------
        UnitMoment = tabUnitForces(indUnitForces) & "." & tabUnitLongueur(indUnitLongueur)
        kMoment = kUnitForces(indUnitForces) * kUnitLongueur(indUnitLongueur)

        etq_UnitMaGauche.Text = UnitMoment
        etq_UnitMaDroite.Text = UnitMoment
        ' Only a beam on two supports takes a moment at its left end. For any other support the
        ' left moment field and its labels are disabled.
        etq_UnitMaGauche.Enabled = tabPoutres(iPoutreEnCours).Support = Cls_Beam.Enu_Supports.BiAppuyee
        txt_MaGauche.Enabled = tabPoutres(iPoutreEnCours).Support = Cls_Beam.Enu_Supports.BiAppuyee
        etq_MaGauche.Enabled = tabPoutres(iPoutreEnCours).Support = Cls_Beam.Enu_Supports.BiAppuyee

        ' Axial end force entry, including its position choice, is allowed only when the beam is
        ' not composite.
        Dim lEffort As Boolean = Not tabPoutres(iPoutreEnCours).EstPoutreMixte
        etq_AppuiNGauche.Enabled = lEffort
        txt_NGauche.Enabled = lEffort
        etq_UnitNGauche.Enabled = lEffort
        etq_PositionNGauche.Enabled = lEffort
        cmb_PositionNGauche.Enabled = lEffort

        etq_UnitRAz.Text = tabUnitForces(indUnitForces)
        etq_UnitRz.Text = tabUnitForces(indUnitForces)
        txt_RAz.ReadOnly = True
        txt_RBz.ReadOnly = True
        txt_Rz.ReadOnly = True
        txt_RAz.BackColor = ColorFixe.Couleur
        txt_RBz.BackColor = ColorFixe.Couleur
        txt_Rz.BackColor = ColorFixe.Couleur
        ' On two supports, the total reaction is shown and the second reaction is a force. On a
        ' cantilever, the total is hidden and the second field shows a moment, so its unit becomes
        ' UnitMoment. Any other support value leaves these controls as designed.
        Select Case tabPoutres(iPoutreEnCours).Support
            Case Cls_Beam.Enu_Supports.BiAppuyee
                txt_Rz.Visible = True
                etq_Total.Visible = True
                etq_UnitRz.Visible = True
                etq_UnitRBz.Text = tabUnitForces(indUnitForces)
            Case Cls_Beam.Enu_Supports.Console
                txt_Rz.Visible = False
                etq_Total.Visible = False
                etq_UnitRz.Visible = False
                etq_UnitRBz.Text = UnitMoment
        End Select

        '-----------------------------------------------------
        ' Pour les forces Surfaciques
        '-----------------------------------------------------

        UnitSurfacic = tabUnitForces(indUnitForces) & "/" & tabUnitLongueur(indUnitLongueur) & "2"
        kSurfacic = kUnitForces(indUnitForces) / kUnitLongueur(indUnitLongueur) ^ 2
        LargeurFS = tabPoutres(iPoutreEnCours).LargeurSurfacicLoad
        txt_LargeurFS.Text = GetStringInUnit(LargeurFS, Enu_TypeVariable.Longueur, 4, 3, False)
        etq_UnitLargeurFS.Text = tabUnitLongueur(indUnitLongueur)
        etq_UnitFS.Text = UnitSurfacic

        ' The width comes from LargeurSurfacicLoad and is only displayed here, never edited.
        txt_LargeurFS.ReadOnly = True
        txt_LargeurFS.BackColor = ColorFixe.Couleur
        txt_Resultante.BackColor = ColorFixe.Couleur
        txt_Resultante.ReadOnly = True
        txt_Resultante.Text = "0"
        etq_UnitResultante.Text = tabUnitForces(indUnitForces)
        ' Surface loads are neither shown nor editable on a curved beam. Every control of that
        ' group follows Not lCourbe.
        etq_ChargeSurfacique.Visible = Not lCourbe
        etq_LargeurFS.Visible = Not lCourbe
        etq_OrientationFS.Visible = Not lCourbe
        etq_Resultante.Visible = Not lCourbe
        etq_UnitResultante.Visible = Not lCourbe
        etq_UnitLargeurFS.Visible = Not lCourbe
        etq_UnitFS.Visible = Not lCourbe
        grp_FSurfacique.Enabled = Not lCourbe
        txt_ChargeFS.Visible = Not lCourbe
        cmb_OrientationFS.Visible = Not lCourbe
        txt_LargeurFS.Visible = Not lCourbe
        txt_Resultante.Visible = Not lCourbe

        '-----------------------------------------------------
        ' PrÈparation de la grille de Forces ConcentrÈes
        '-----------------------------------------------------
        PrepareGrilleFConcentrees()

        '-----------------------------------------------------
        ' PrÈparation de la grille de Forces LinÈiques
        '-----------------------------------------------------
        txt_Force.Text = "F (" & tabUnitForces(indUnitForces) & ")"

        ' Both lineic values are set before PrepareGrilleFLineiques runs. AfficheCasEnCours then
        ' relies on that grid having at least rows 0 and 1.
        UnitLineic = tabUnitForces(indUnitForces) & "/" & tabUnitLongueur(indUnitLongueur)
        kLineic = kUnitForces(indUnitForces) / kUnitLongueur(indUnitLongueur)
        PrepareGrilleFLineiques()

        '-----------------------------------------------------------------
        ' Mise en place du cas de charge initial
        '-----------------------------------------------------------------
        iCas = LastIndexWindow.Charges
        AfficheCasEnCours()
        MAJ_LoadCases()

        '-------------------------------------------
        ' Gestion des erreurs sur champs de saisie
        '-------------------------------------------
        PrepareErreurTextBox(Err_MA, txt_MaGauche, False)
        PrepareErreurTextBox(Err_MB, txt_MaDroite, False)
        PrepareErreurTextBox(Err_NA, txt_NGauche, False)
        PrepareErreurTextBox(Err_Surfacic, txt_ChargeFS, False)
        PrepareErreurTextBox(Err_Q1Symbol, txt_Q1Symbole, False)
        PrepareErreurTextBox(Err_Q2Symbol, txt_Q2Symbole, False)
        PrepareErreurTextBox(Err_Q1Titre, txt_Q1Titre, False)
        PrepareErreurTextBox(Err_Q2Titre, txt_Q2Titre, False)

        ' On a curved beam the axial force position choice is hidden, on top of being disabled for
        ' a composite beam.
        cmb_PositionNGauche.Visible = Not lCourbe
        etq_PositionNGauche.Visible = Not lCourbe

        ' lBuild is cleared only here, so every later edit is treated as user input.
        lBuild = False
    End Sub

    ''' <summary>
    ''' Fills a new Cls_Chargement from each of the beam's load cases through TransfertFrom.
    ''' MyCharges(i) assumes the list is empty on entry, so each new entry lands at index i. Indices
    ''' 0 to 3 are read afterwards, so fewer than four load cases raises an
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub PreparationLoadCases()
        '-----------------------------------------------------------
        ' Transfert les chargements de la poutre dans les cas
        '-----------------------------------------------------------
        For i As Integer = 0 To tabPoutres(iPoutreEnCours).Chargements.Count - 1
            MyCharges.Add(New Cls_Chargement)                                               ' Initialisation d'une nouvelle charge
            MyCharges(i).TransfertFrom(tabPoutres(iPoutreEnCours).Chargements(i), True, True)
        Next i

        ' nbLoadCases comes from the beam's own count, not from the number of cases copied above.
        nbLoadCases = tabPoutres(iPoutreEnCours).NombreCasCharge

        '----------------------------------------------------------------
        ' Positionnement des titres et symboles de cas de chargement
        '----------------------------------------------------------------
        txt_GSymbole.Text = MyCharges(0).Symbole
        txt_GTitre.Text = MyCharges(0).Titre
        txt_GSymbole.ReadOnly = True
        txt_GTitre.ReadOnly = True

        txt_Q1Symbole.Text = MyCharges(1).Symbole
        txt_Q1Titre.Text = MyCharges(1).Titre

        txt_Q2Symbole.Text = MyCharges(2).Symbole
        txt_Q2Titre.Text = MyCharges(2).Titre

        If tabPoutres(iPoutreEnCours).EstPoutreMixte Then
            opt_Qc.Enabled = True
            txt_QCSymbole.Enabled = True
            txt_QcTitre.Enabled = True
        Else
            opt_Qc.Enabled = False
            txt_QCSymbole.Enabled = False
            txt_QcTitre.Enabled = False
        End If
        txt_QCSymbole.Text = MyCharges(3).Symbole
        txt_QcTitre.Text = MyCharges(3).Titre
        txt_QCSymbole.ReadOnly = True
        txt_QcTitre.ReadOnly = True

        txt_GSymbole.BackColor = ColorFixe.Couleur
        txt_GTitre.BackColor = ColorFixe.Couleur
        txt_QCSymbole.BackColor = ColorFixe.Couleur
        txt_QcTitre.BackColor = ColorFixe.Couleur

    End Sub

    ''' <summary>
    ''' Setting Checked on one radio button clears the others in the same container, so exactly one
    ''' button is ticked when iCas matches a case. Any other value leaves the buttons unchanged.
    ''' </summary>
    Private Sub MAJ_LoadCases()
        '-------------------------------------------------------------
        ' Mise en place des boutons radio de sÈlection du cas de charge
        '-------------------------------------------------------------
        Select Case iCas
            Case Enu_Chargements.G
                opt_G.Checked = True
            Case Enu_Chargements.Q1
                opt_Q1.Checked = True
            Case Enu_Chargements.Q2
                opt_Q2.Checked = True
            Case Enu_Chargements.QC
                opt_Qc.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Refreshes every control from MyCharges(iCas). It then recomputes reactions, sections and
    ''' internal forces and repaints the drawing. InitialisationFenetre calls it once iCas is set.
    ''' </summary>
    Private Sub AfficheCasEnCours()
        '------------------------------------------------------------------
        ' Affiche les caractÈristiques de la charge du cas en cours
        '------------------------------------------------------------------
        txt_MaGauche.Text = GetStringInUnit(MyCharges(iCas).EndMoments(0), Enu_TypeVariable.Moment, 4, 3, False)
        txt_MaDroite.Text = GetStringInUnit(MyCharges(iCas).EndMoments(1), Enu_TypeVariable.Moment, 4, 3, False)
        etq_UnitNGauche.Text = tabUnitForces(indUnitForces)
        txt_NGauche.Text = GetStringInUnit(MyCharges(iCas).EndNormal, Enu_TypeVariable.Force, 4, 3, False)
        MAJ_CmbNLocation()
        txt_ChargeFS.Text = GetStringInUnit(MyCharges(iCas).SurfacicF, Enu_TypeVariable.ForceSurfacique, 4, 3, False)
        ' The combo items follow the order Verticale, Normale, Projetee. An orientation outside
        ' these three leaves the previous selection in place.
        Select Case MyCharges(iCas).OrientSurf
            Case Cls_ForceRepartie.Enu_Orientation.Verticale
                cmb_OrientationFS.SelectedIndex = 0
            Case Cls_ForceRepartie.Enu_Orientation.Normale
                cmb_OrientationFS.SelectedIndex = 1
            Case Cls_ForceRepartie.Enu_Orientation.Projetee
                cmb_OrientationFS.SelectedIndex = 2
        End Select

        '------------------------------------------------
        ' Mise en place des diffÈrentes forces ponct.
        '------------------------------------------------
        RemplirGrilleFConcentrees()
        MAJ_AjouterSupprimerFPonctuelle()

        '---------------------------------------------------------------------------------
        ' Remplissage des informations de chargement linÈique
        ' On tient compte du poids propre si c'est le premier cas
        '---------------------------------------------------------------------------------
        tabTxt_Qx1Pos(0).ReadOnly = ((iCas = Enu_Chargements.G) Or lCourbe)
        tabTxt_Qx2Pos(0).ReadOnly = ((iCas = Enu_Chargements.G) Or lCourbe)
        tabTxt_Q1Value(0).ReadOnly = iCas = Enu_Chargements.G
        tabTxt_Q2Value(0).ReadOnly = ((iCas = Enu_Chargements.G) Or lCourbe)
        ' In the permanent case the orientation is fixed to vertical, so a read-only text box
        ' takes the place of the combo.
        tabCmb_QOrient(0).Visible = iCas <> Enu_Chargements.G
        txt_OrientationPP.Visible = iCas = Enu_Chargements.G
        ' The information button follows iCasPP rather than testing for the permanent case
        ' directly.
        cmd_InfoPP.Visible = iCas = iCasPP

        txt_OrientationPP.ReadOnly = True
        txt_OrientationPP.Text = strVertical

        If iCas = Enu_Chargements.G Then
            tabTxt_Qx1Pos(0).BackColor = ColorPP
            tabTxt_Qx2Pos(0).BackColor = ColorPP
            tabTxt_Q1Value(0).BackColor = ColorPP
            tabTxt_Q2Value(0).BackColor = ColorPP
            txt_OrientationPP.BackColor = ColorPP
        Else
            ' Row 1's background is taken as the normal editable colour, so the grid needs at
            ' least two rows. On a curved beam, row 0's locked fields get the fixed colour
            ' instead.
            Dim MyColor As Color = tabTxt_Q1Value(1).BackColor
            tabTxt_Q1Value(0).BackColor = MyColor
            If lCourbe Then
                tabTxt_Qx1Pos(0).BackColor = ColorFixe.Couleur
                tabTxt_Qx2Pos(0).BackColor = ColorFixe.Couleur
                tabTxt_Q2Value(0).BackColor = ColorFixe.Couleur
            Else
                tabTxt_Qx1Pos(0).BackColor = MyColor
                tabTxt_Qx2Pos(0).BackColor = MyColor
                tabTxt_Q2Value(0).BackColor = MyColor
            End If
        End If

        RemplirGrilleQLineique()
        MAJ_AjouterSupprimerFLineique()

        '----------------------------
        ' Mise à jour des RÈactions
        '----------------------------
        MAJ_Reactions()

        '----------------------------
        ' Mise Ö jour des sections internes
        '----------------------------
        GenereSections()
        MAJ_MVNInternes()

        ' Invalidate only queues a repaint. The drawing then reflects the case just displayed.
        img_Dessin.Invalidate()

    End Sub

    ''' <summary>
    ''' Creates nFmax rows of controls inside grp_FPonctuelles. Each control sits under its header
    ''' (txt_Indice, txt_Position, txt_Force or txt_Orientation) with the same width and left edge.
    ''' New rows start visible and empty; RemplirGrilleFConcentrees later shows or hides them for
    ''' each case.
    ''' </summary>
    Private Sub PrepareGrilleFConcentrees()
        '------------------------------------------------------------------
        ' Mise en place des objets binaires gÈrant les forces ponctuelles
        '------------------------------------------------------------------
        ReDim tabTxt_FInd(nFmax - 1)                                                ' Tableau de contrÙle des indice de chargement ponctuels
        ReDim tabTxt_FxPos(nFmax - 1)                                               ' Tableau de contrÙle des positions des chargements ponctuels
        ReDim tabTxt_FValue(nFmax - 1)                                              ' Tableau de contrÙle des valeurs des chargements ponctuels
        ReDim tabCmb_FOrient(nFmax - 1)                                             ' Tableau de contrÙle des orientations des forces ponctuelles
        ReDim tabErr_FxPos(nFmax - 1)                                               ' Tableau de contrÙle des erreurs de positions des forces ponctuelles
        ReDim tabErr_FValue(nFmax - 1)                                              ' Tableau de contrÙle des erreurs de valeur des forces ponctuelles

        txt_Indice.BackColor = ColorFixe.Couleur
        txt_Position.BackColor = ColorFixe.Couleur
        txt_Force.BackColor = ColorFixe.Couleur
        txt_Orientation.BackColor = ColorFixe.Couleur

        txt_Indice.Text = "i"
        txt_Position.Text = "x (" & tabUnitLongueur(indUnitLongueur) & ")"
        txt_Force.Text = "F (" & tabUnitForces(indUnitForces) & ")"

        For i As Integer = 0 To nFmax - 1
            '---------------------------------------------------------
            ' Gestion de l'indice
            '-------------------------------------------------------
            tabTxt_FInd(i) = New TextBox()
            grp_FPonctuelles.Controls.Add(tabTxt_FInd(i))

            With tabTxt_FInd(i)
                .Width = txt_Indice.Width                                           ' Largeur identique
                .Left = txt_Indice.Left                                             ' cote Ö cote
                ' Row i sits (i + 1) header heights below its header. With a header at top 20 and
                ' height 20, row 0 is at 40 and row 2 at 80.
                .Top = txt_Indice.Top + (i + 1) * txt_Indice.Height                 ' En dessous
                .Text = CStr(i + 1)
                ' Each control name ends with its row index: FS_, FX_, FF_ and FO_ for index,
                ' position, force and orientation.
                .Name = "FS_" & i
                .TextAlign = HorizontalAlignment.Center
                .ReadOnly = True
                .BringToFront()
                .BackColor = ColorFixe.Couleur
            End With

            '---------------------------------------------------------
            ' Gestion des positions
            '-------------------------------------------------------
            tabTxt_FxPos(i) = New TextBox()
            grp_FPonctuelles.Controls.Add(tabTxt_FxPos(i))

            With tabTxt_FxPos(i)
                .Width = txt_Position.Width                                             ' Largeur identique
                .Left = txt_Position.Left                                               ' cote Ö cote
                .Top = txt_Position.Top + (i + 1) * txt_Position.Height                 ' En dessous
                .Text = ""                                                              ' Texte vide
                .Name = "FX_" & i
                .TextAlign = HorizontalAlignment.Center
                .BringToFront()
                ' Handlers are attached once, when the control is created. The same Enter and
                ' Leave handlers serve both the position and the force boxes.
                AddHandler .TextChanged, AddressOf GestionXPosChanged
                AddHandler .Enter, AddressOf GestionEnterChargesP
                AddHandler .Leave, AddressOf GestionExitTextBox
            End With

            tabErr_FxPos(i) = New ErrorProvider()
            PrepareErreurTextBox(tabErr_FxPos(i), tabTxt_FxPos(i), True)
            '---------------------------------------------------------
            '---------- gestion de la force
            '---------------------------------------------------------
            tabTxt_FValue(i) = New TextBox()
            grp_FPonctuelles.Controls.Add(tabTxt_FValue(i))

            With tabTxt_FValue(i)
                .Width = txt_Force.Width                                             ' Largeur identique
                .Left = txt_Force.Left                                               ' cote Ö cote
                .Top = txt_Force.Top + (i + 1) * txt_Force.Height                 ' En dessous
                .Text = ""                                                              ' Texte vide
                .Name = "FF_" & i
                .TextAlign = HorizontalAlignment.Center
                .BringToFront()
                AddHandler .TextChanged, AddressOf GestionForceChanged
                AddHandler .Enter, AddressOf GestionEnterChargesP
                AddHandler .Leave, AddressOf GestionExitTextBox
            End With

            tabErr_FValue(i) = New ErrorProvider()
            PrepareErreurTextBox(tabErr_FValue(i), tabTxt_FValue(i), False)

            '---------------------------------------------------------
            ' Gestion de l'orientation
            '-------------------------------------------------------
            tabCmb_FOrient(i) = New ComboBox
            grp_FPonctuelles.Controls.Add(tabCmb_FOrient(i))

            With tabCmb_FOrient(i)
                .Width = txt_Orientation.Width                                          ' Largeur identique
                .Left = txt_Orientation.Left                                            ' cote Ö cote
                ' Bottom-aligns the combo with its row. With a header of height 20 at top 0 and a
                ' combo of height 21, row 0 is at 20 + 20 − 21 = 19, so both bottoms sit at 40.
                .Top = txt_Orientation.Top + (i + 1) * txt_Orientation.Height +
                        txt_Orientation.Height - tabCmb_FOrient(i).Height
                .Name = "FO_" & i
                .DropDownStyle = ComboBoxStyle.DropDownList
                .BringToFront()
                ' The order of the items sets the SelectedIndex mapping used in
                ' MiseAJourChargeConcentreesI: 0 for vertical, 1 for normal.
                .Items.Add(strVertical)
                .Items.Add(strNormal)
                AddHandler .SelectedIndexChanged, AddressOf GestionOrientationFPChanged
            End With
        Next i

    End Sub

    ''' <summary>
    ''' Shows one row per point load of the current case, up to nFmax, and hides the rest. Example:
    ''' with nFmax = 10 and 3 loads, rows 0 to 2 are filled and rows 3 to 9 hidden. With 12 loads,
    ''' only the first 10 appear.
    ''' </summary>
    Private Sub RemplirGrilleFConcentrees()
        '---------------------------------------
        ' Remplace les forces ponctuelles
        '---------------------------------------
        Dim i, n As Integer
        Dim sav As Boolean
        n = Math.Min(nFmax, MyCharges(iCas).PonctualLoads.Count)

        '---------------------------------
        ' Mise à jour des forces dÈfinies
        '---------------------------------
        sav = lBuild
        lBuild = True
        For i = 0 To n - 1
            AfficherChargeConcentreesI(i)
        Next i

        '-----------------------------
        ' Cacher les forces inutiles
        '-----------------------------
        For i = n To nFmax - 1
            CacherChargeConcentreesI(i)
        Next i
        lBuild = sav

    End Sub

    ''' <summary>
    ''' Makes row Indice visible before filling it, so a row hidden for an earlier case reappears.
    ''' </summary>
    Private Sub AfficherChargeConcentreesI(ByVal Indice As Integer)
        tabTxt_FxPos(Indice).Visible = True
        tabTxt_FValue(Indice).Visible = True
        tabCmb_FOrient(Indice).Visible = True
        MiseAJourChargeConcentreesI(Indice)
    End Sub

    ''' <summary>
    ''' Writes load Indice of the current case into its row with lBuild raised, restoring the
    ''' previous flag at the end. Indice must be below both nFmax and the case's load count.
    ''' </summary>
    Private Sub MiseAJourChargeConcentreesI(ByVal Indice As Integer)
        Dim sav As Boolean
        Dim Position As Double

        sav = lBuild
        lBuild = True
        ' On a curved beam, xPos is an angle measured from the middle of the arc, turned here into
        ' an arc length from the origin. With RCourbure 20, AnglePoutreCourbe 0.5 and xPos −0.1,
        ' the position is 20 × (0.25 − 0.1) = 3. An xPos of −0.25 gives 0, and +0.25 gives the
        ' full 10.
        If lCourbe Then
            Position = RCourbure * (AnglePoutreCourbe / 2 + MyCharges(iCas).PonctualLoads(Indice).xPos)
        Else
            Position = MyCharges(iCas).PonctualLoads(Indice).xPos
        End If
        tabTxt_FxPos(Indice).Text = GetStringInUnit(Position, Enu_TypeVariable.Longueur, 4, 3, False)
        tabTxt_FValue(Indice).Text = GetStringInUnit(MyCharges(iCas).PonctualLoads(Indice).Force, Enu_TypeVariable.Force, 4, 3, False)

        ' A load type other than Verticale or Normale leaves the combo's earlier selection in
        ' place.
        Select Case MyCharges(iCas).PonctualLoads(Indice).Type
            Case Cls_Force.Enu_Orientation.Verticale
                tabCmb_FOrient(Indice).SelectedIndex = 0
            Case Cls_Force.Enu_Orientation.Normale
                tabCmb_FOrient(Indice).SelectedIndex = 1
        End Select

        lBuild = sav
    End Sub

    ''' <summary>
    ''' Only hides the row. Its texts, its selected orientation and its index box are left
    ''' unchanged.
    ''' </summary>
    Private Sub CacherChargeConcentreesI(ByVal Indice As Integer)
        tabTxt_FxPos(Indice).Visible = False
        tabTxt_FValue(Indice).Visible = False
        tabCmb_FOrient(Indice).Visible = False
    End Sub

End Class
