Partial Public Class Frm_DecoupeHConstante
    Inherits System.Windows.Forms.Form

#Region "Déclarations"


#End Region '"Déclarations"

#Region "Evènements"

#Region "Affichage effectif des chiffres"
#End Region 'Affichage effectif des chiffres

#End Region 'Evènements

#Region "Méthodes"


#Region "Extremites"
    ''' <summary>
    ''' Shows the end-post settings and values. The option button comes from DefEndMontant, and an
    ''' imposed end's box gets ColorSaisie while a derived end gets ColorSuivi. The symmetric field
    ''' is shown only in the equal-ends mode. The left and right clear distances are measured from
    ''' the first and last openings of MyBeam, and all three boxes are emptied when the beam has no
    ''' openings.
    ''' </summary>
    Private Sub AfficheMontantExtremites()

        Dim lEgaux As Boolean

        ' lEgaux drives the visibility of the three symmetric-end controls below, so they appear
        ' only in the MontantsEgaux mode.
        lEgaux = (DefEndMontant = Enu_MontantExtremites.MontantsEgaux)
        Select Case DefEndMontant
            Case Enu_MontantExtremites.MontantsEgaux
                opt_SEndSymetric.Checked = True
                txt_SEndLeft.BackColor = ColorSuivi
                txt_SEndRight.BackColor = ColorSuivi

            Case Enu_MontantExtremites.MontantOrigineImpose
                opt_SLeftEndImposed.Checked = True
                txt_SEndLeft.BackColor = ColorSaisie
                txt_SEndRight.BackColor = ColorSuivi

            Case Enu_MontantExtremites.MontantExtremiteImpose
                opt_SRightEndImposed.Checked = True
                txt_SEndLeft.BackColor = ColorSuivi
                txt_SEndRight.BackColor = ColorSaisie

        End Select

        'Affichage des valeurs

        etq_SEndSymetric.Visible = lEgaux
        txt_SEndSymetric.Visible = lEgaux
        etq_SUnitEndSymetric.Visible = lEgaux

        ' Openings are read from index 0 and index Count - 1, so this branch needs at least one
        ' opening. The Else branch clears the boxes for an empty list.
        If MyBeam.Ouvertures.Count > 0 Then
            Dim nbVide As Integer = MyBeam.Ouvertures.Count
            Dim xo, xe As Double
            ' On a curved beam, xPos is used as an angle from the middle of the arc. Adding half
            ' the total angle AnglePoutreCourbe gives the angle from the origin end, and
            ' multiplying by RayCourbe turns it into an arc length.
            If lCourbe Then
                Dim alVide As Double = MyBeam.AnglePoutreCourbe
                ' Left clear distance is the arc length to the first opening's centre minus its
                ' radius. For example, with RayCourbe 10000, total angle 0.5 and xPos -0.2: (-0.2
                ' + 0.25) * 10000 = 500, and with a diameter of 300 this gives 500 - 150 = 350.
                xo = (MyBeam.Ouvertures.Item(0).xPos + alVide / 2) * MyBeam.RayCourbe - MyBeam.Ouvertures.Item(0).Diametre / 2
                ' Right clear distance mirrors the left. It takes the remaining half-angle beyond
                ' the last opening's centre, times the radius, minus that opening's radius.
                xe = MyBeam.RayCourbe * (alVide / 2 - MyBeam.Ouvertures.Item(nbVide - 1).xPos) - MyBeam.Ouvertures.Item(nbVide - 1).Diametre / 2
            Else
                ' On a straight beam, xPos is the centre distance from the origin. With xPos 400
                ' and diameter 300, the left end post is 400 - 150 = 250.
                xo = MyBeam.Ouvertures.Item(0).xPos - MyBeam.Ouvertures.Item(0).Diametre / 2
                ' Right end post is the horizontal span minus the last centre minus its radius.
                ' With PorteeH 6000, last xPos 5600 and diameter 300: 6000 - 5600 - 150 = 250.
                xe = MyBeam.PorteeH - MyBeam.Ouvertures.Item(nbVide - 1).xPos - MyBeam.Ouvertures.Item(nbVide - 1).Diametre / 2
            End If
            txt_SEndLeft.Text = GetStringInUnit(xo, Enu_TypeVariable.Dimension, 4, 3, False)
            txt_SEndRight.Text = GetStringInUnit(xe, Enu_TypeVariable.Dimension, 4, 3, False)
            ' In equal-ends mode the symmetric box mirrors the left value, already formatted.
            ' Other modes leave it untouched, since it is hidden then.
            If DefEndMontant = Enu_MontantExtremites.MontantsEgaux Then txt_SEndSymetric.Text = txt_SEndLeft.Text
        Else
            txt_SEndLeft.Text = ""
            txt_SEndRight.Text = ""
            txt_SEndSymetric.Text = ""
        End If

    End Sub
#End Region 'Extremités

#Region "Boutons"

#End Region 'Boutons

#Region "Gestion des boutons de navigation"
    ''' <summary>
    ''' Closes without calling TransfertSaisie, so the stored beam in tabPoutres keeps its previous
    ''' geometry. The selected tab is still remembered for the next opening of this window.
    ''' </summary>
    Private Sub cmd_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        '----------------------
        'Sortie sans sauvegarde
        '----------------------
        iComWnd = Enu_Fenetre.Annuler
        LastIndexWindow.DecoupeHConstante = TabControl.SelectedIndex
        Me.Close()
    End Sub

    ''' <summary>
    ''' Goes back to the section window only after the end-post check passes and the geometry is
    ''' saved. If the check fails the form stays open on the solution tab.
    ''' </summary>
    Private Sub cmd_Precedent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Precedent.Click
        '---------------------------------
        'Revenir à la fenêtre de définition
        '---------------------------------
        If ValideSaisie() Then
            TransfertSaisie()
            iComWnd = Enu_Fenetre.Section
            LastIndexWindow.DecoupeHConstante = TabControl.SelectedIndex
            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' Saves and moves forward. In wizard mode the next window depends on the beam type: a cellular
    ''' floor goes to the slab window, any other type to the cells window. Outside the wizard, Nulle
    ''' is returned.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        '----------------------------------
        'Passer aux cellules de la poutre
        '----------------------------------

        If ValideSaisie() Then
            TransfertSaisie()
            If lWizard Then
                If tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Then
                    iComWnd = Enu_Fenetre.Dalle
                Else
                    iComWnd = Enu_Fenetre.Cellules
                End If
            Else
                iComWnd = Enu_Fenetre.Nulle
            End If
            LastIndexWindow.DecoupeHConstante = TabControl.SelectedIndex
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns False whenever MyBeam has no openings, so neither Précédent nor Valider can close
    ''' the form before a solution has been applied. Only the imposed end-post box is range-checked,
    ''' against wExtMINI to wExtMAXI.
    ''' </summary>
    Private Function ValideSaisie() As Boolean
        Dim lRet, lOk As Boolean
        lRet = (MyBeam.Ouvertures.Count > 0)
        Dim lErr As Boolean
        'Contrôle de la saisie

        If lRet Then

            If opt_SLeftEndImposed.Checked Then
                GestionErreurTextBox(txt_SEndLeft, tab_ErrP(Enu_Variables.MontantOrigine), wExtMINI, True, wExtMAXI, True, kUnitLongueur(indUnitDimensions), lOk, "wExtLeft", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), lErr)

                ' Each check is ANDed into lRet, so any single failure makes the whole validation
                ' fail.
                lRet = lRet And lOk
            End If


            If opt_SRightEndImposed.Checked Then
                GestionErreurTextBox(txt_SEndRight, tab_ErrP(Enu_Variables.MontantExtremite), wExtMINI, True, wExtMAXI, True, kUnitLongueur(indUnitDimensions), lOk, "wExtRight", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), lErr)

                lRet = lRet And lOk
            End If

            ' Switching to TabSolution brings the failing end-post box into view.
            If lRet = False Then TabControl.SelectedTab = TabSolution

        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Copies the working geometry of MyBeam into the current entry of tabPoutres. lModifGeom
    ''' records whether any height, the radius, the opening count, any diameter or position, or the
    ''' end-post mode changed. EstModifiee is called only in that case.
    ''' </summary>
    Private Sub TransfertSaisie()
        '-------------------
        'Sauvergarde en base
        '-------------------

        Dim i As Integer
        Dim lModifGeom As Boolean = False
        Dim lModifCharges As Boolean = False

        With tabPoutres.Item(iPoutreEnCours)

            'Section de la poutre
            'Hauteur
            If .HauteurOri <> MyBeam.HauteurOri Then lModifGeom = True
            .HauteurOri = MyBeam.HauteurOri
            .HMembInfOri = MyBeam.HMembInfOri
            .HMembSupOri = MyBeam.HMembSupOri
            If .HauteurExt <> MyBeam.HauteurExt Then lModifGeom = True
            .HauteurExt = MyBeam.HauteurExt
            .HMembInfExt = MyBeam.HMembInfExt
            .HMembSupExt = MyBeam.HMembSupExt
            'Rayon de courbure
            If .RayCourbe <> MyBeam.RayCourbe Then lModifGeom = True
            .RayCourbe = MyBeam.RayCourbe

            ' Called after both end heights and the radius have been written, so it runs on the
            ' new values.
            .InitialisePente()
            'Ouverture
            If .Ouvertures.Count <> MyBeam.Ouvertures.Count Then lModifGeom = True
            ' Opening-by-opening comparison runs only when the counts already match. This keeps
            ' index i within both lists.
            If Not lModifGeom Then
                For i = 0 To MyBeam.Ouvertures.Count - 1
                    If .Ouvertures.Item(i).Diametre <> MyBeam.Ouvertures.Item(i).Diametre Then lModifGeom = True
                    If .Ouvertures.Item(i).xPos <> MyBeam.Ouvertures.Item(i).xPos Then lModifGeom = True
                Next
            End If
            ' The stored opening list is rebuilt rather than updated in place. It ends up with
            ' exactly MyBeam's openings, in the same order.
            .Ouvertures.Clear()
            For i = 0 To MyBeam.Ouvertures.Count - 1
                .AjouterOuverture(MyBeam.Ouvertures.Item(i).Diametre, MyBeam.Ouvertures(i).xPos)
            Next
            ' AjouterOuverture receives only diameter and xPos. The vertical position is copied
            ' afterwards, and only for curved beams.
            If lCourbe Then
                For i = 0 To MyBeam.Ouvertures.Count - 1
                    .Ouvertures.Item(i).yPos = MyBeam.Ouvertures.Item(i).yPos
                Next
            End If

            'Espacement
            .Espacement = MyBeam.Espacement
            .Diametre = MyBeam.Diametre


            ' A change of end-post mode alone is enough to mark the geometry as modified.
            lModifGeom = lModifGeom Or (.DefEndMontant <> DefEndMontant)
            .DefEndMontant = DefEndMontant

            'Le traitement est terminé et s'est déroulé avec succès
            .lDefinie = True
            'Validation des modifications de la poutre
            If lModifGeom Or lModifCharges Then .EstModifiee()
        End With
    End Sub
#End Region 'Gestion des boutons de navigation

#Region "Boutons"

    ''' <summary>
    ''' Runs the opening search from the assistant fields. Validation fills DiametreImpose,
    ''' SpacingImpose and HauteurImposee, and the end-post mode is reset to equal ends before the
    ''' search. The Solutions list filled by GestionChercher is then shown in the grid.
    ''' </summary>
    Private Sub cmd_Chercher_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Chercher.Click
        Dim lDiametre, lHauteur, lSpacing As Boolean
        '-----------------------------
        'Preparation des boucles
        '-----------------------------
        If ValideSaisieAssistant() Then

            lDiametre = chk_WDiametre.Checked
            lHauteur = chk_WHauteur.Checked
            lSpacing = chk_WSpacingImpose.Checked
            DefEndMontant = Enu_MontantExtremites.MontantsEgaux
            GestionChercher(lDiametre, DiametreImpose, _
                            lSpacing, SpacingImpose, DefWCell, _
                            lHauteur, HauteurImposee)

            AfficheSolutions(Solutions)
        End If


    End Sub

    ''' <summary>
    ''' Chooses one search routine from the three imposed criteria (diameter, spacing, height),
    ''' which gives eight combinations. Each combination then picks a symmetric routine when
    ''' lProfilIdent is set, or a non-symmetric one that takes both sections and both cut values.
    ''' Every routine writes into the shared Solutions list. The Select Case blocks read the field
    ''' DefWCell.
    ''' </summary>
    Private Sub GestionChercher(ByVal lDiametreImpose As Boolean,
                                ByVal Diametre As Single,
                                ByVal lSpacingImpose As Boolean,
                                ByVal Spacing As Single,
                                ByVal DefSpacing As Enu_DefinitionEspacement,
                                ByVal lHauteurImposee As Boolean,
                                ByVal Hauteur As Single)
        Dim Espacement, Montant As Double
        'Recherche d'un profilé répondant aux critères
        Dim iNbOuv As Integer = 1
        Dim Alpha As Double = 1


        If lDiametreImpose Then
            If lHauteurImposee Then
                If lSpacingImpose Then
                    ' With the diameter known, the entered spacing is turned into a web-post
                    ' width. For Alpha: (1.5 - 1) * 400 = 200. For centre spacing: 600 - 400 =
                    ' 200. A web-post value is used as entered.
                    Select Case DefWCell
                        Case Enu_DefinitionEspacement.Alpha
                            Espacement = (Spacing - 1.0F) * Diametre

                        Case Enu_DefinitionEspacement.Spacing
                            Espacement = Spacing - Diametre

                        Case Enu_DefinitionEspacement.WebPost
                            Espacement = Spacing
                    End Select

                    ' The symmetric routine works from SectionSup only and also receives the
                    ' curvature data (lCourbe, RCourbure) and fyInf. The non-symmetric routine
                    ' takes SectionInf and DecoupeKInf as well.
                    If lProfilIdent Then
                        SolutionsDiametreMontantHauteurSym(LongueurD, Diametre, Espacement, Hauteur, _
                                               MyBeam.SectionSup, EpsilonW, _
                                               DecoupeKSup, _
                                               lCourbe, RCourbure, _
                                               fyInf, Solutions, True)

                    Else
                        SolutionsDiametreMontantHauteurNonSym(LongueurD, Diametre, Espacement, Hauteur, _
                                       MyBeam.SectionSup, MyBeam.SectionInf, _
                                       DecoupeKSup, DecoupeKInf, _
                                       EpsilonW, _
                                       Solutions, True)
                    End If

                Else
                    If lProfilIdent Then
                        SolutionsDiametreHauteurSym(LongueurD, Diametre, Hauteur, _
                                            MyBeam.SectionSup, EpsilonW, _
                                            DecoupeKSup, iNbOuv, False, Solutions, True)
                    Else
                        ' This branch passes MyBeam.PorteeH as the length, together with the Alpha
                        ' of 1 set above.
                        SolutionsDiametreHauteurNonSym(MyBeam.PorteeH, Diametre, Hauteur, Alpha, _
                                                    MyBeam.SectionSup, MyBeam.SectionInf, _
                                                    DecoupeKSup, DecoupeKInf, _
                                                    EpsilonW, False, _
                                                    Solutions, True)
                    End If

                End If
            Else
                ' Diameter imposed but not height. The spacing, when given, is converted to a
                ' web-post width the same way as above.
                If lSpacingImpose Then
                    Select Case DefWCell
                        Case Enu_DefinitionEspacement.Alpha
                            Espacement = (Spacing - 1.0F) * Diametre

                        Case Enu_DefinitionEspacement.Spacing
                            Espacement = Spacing - Diametre

                        Case Enu_DefinitionEspacement.WebPost
                            Espacement = Spacing
                    End Select

                    If lProfilIdent Then
                        SolutionsDiametreMontantSym(LongueurD, Diametre, Espacement, _
                                            MyBeam.SectionSup, EpsilonW, _
                                            DecoupeKSup, _
                                            lCourbe, RCourbure, _
                                             fyInf, Alpha, False, _
                                            Solutions, True)
                    Else
                        SolutionsDiametreMontantNonSym(LongueurD, Diametre, Espacement, _
                                            MyBeam.SectionSup, MyBeam.SectionInf, _
                                            DecoupeKSup, DecoupeKInf, _
                                            EpsilonW, Alpha, False, _
                                            Solutions, True)
                    End If

                Else
                    ' Only the diameter is imposed. The routine searches the other parameters from
                    ' it.
                    If lProfilIdent Then
                        SolutionsDiametreSym(LongueurD, Diametre, _
                                             MyBeam.SectionSup, EpsilonW, _
                                             DecoupeKSup, _
                                             lCourbe, RCourbure, _
                                             fyInf, Alpha, Solutions, True)
                    Else
                        SolutionsDiametreNonSym(LongueurD, Diametre, _
                                                MyBeam.SectionSup, MyBeam.SectionInf, _
                                                DecoupeKSup, DecoupeKInf, _
                                                EpsilonW, Alpha, False, _
                                                Solutions, True)
                    End If

                End If

            End If

        Else
            ' Without an imposed diameter the spacing cannot be turned into a web-post width. The
            ' raw value goes to a routine specific to the spacing kind: Alpha as entered, centre
            ' spacing via Espacement, or web post via Montant.
            If lHauteurImposee Then
                If lSpacingImpose Then
                    If lProfilIdent Then
                        Select Case DefWCell
                            Case Enu_DefinitionEspacement.Alpha
                                SolutionsHauteurAlphaSym(LongueurD, Hauteur, Spacing, _
                                                MyBeam.SectionSup, EpsilonW, _
                                                DecoupeKSup, Alpha, False, Solutions, True)
                            Case Enu_DefinitionEspacement.Spacing
                                Espacement = Spacing

                                SolutionsHauteurEntraxeSym(LongueurD, Hauteur, Espacement, _
                                                MyBeam.SectionSup, EpsilonW, _
                                                DecoupeKSup, Alpha, False, Solutions, True)
                            Case Enu_DefinitionEspacement.WebPost
                                Montant = Spacing

                                SolutionsHauteurMontantSym(LongueurD, Hauteur, Montant, _
                                                MyBeam.SectionSup, EpsilonW, _
                                                DecoupeKSup, Alpha, False, Solutions, True)
                        End Select
                    Else
                        Select Case DefWCell
                            Case Enu_DefinitionEspacement.Alpha
                                SolutionsHauteurAlphaNonSym(LongueurD, Hauteur, Spacing, _
                                                MyBeam.SectionSup, MyBeam.SectionInf, _
                                                DecoupeKSup, DecoupeKInf, _
                                                EpsilonW, Alpha, False, Solutions, True)
                            Case Enu_DefinitionEspacement.Spacing
                                Espacement = Spacing
                                SolutionsHauteurEntraxeNonSym(LongueurD, Hauteur, Espacement, _
                                                MyBeam.SectionSup, MyBeam.SectionInf, _
                                                DecoupeKSup, DecoupeKInf, _
                                                EpsilonW, Alpha, False, Solutions, True)
                            Case Enu_DefinitionEspacement.WebPost
                                Montant = Spacing
                                SolutionsHauteurMontantNonSym(LongueurD, Hauteur, Montant, _
                                                MyBeam.SectionSup, MyBeam.SectionInf, _
                                                DecoupeKSup, DecoupeKInf, _
                                                EpsilonW, Alpha, False, Solutions, True)
                        End Select
                    End If
                Else
                    ' Only the height is imposed.
                    If lProfilIdent Then
                        SolutionsHauteurSeuleSym(LongueurD, Hauteur, _
                                        MyBeam.SectionSup, EpsilonW, _
                                        DecoupeKSup, Alpha, False, Solutions, True)
                    Else
                        SolutionsHauteurNonSym(LongueurD, Hauteur, _
                                        MyBeam.SectionSup, MyBeam.SectionInf, _
                                        DecoupeKSup, DecoupeKInf, _
                                        EpsilonW, Alpha, False, Solutions, True)

                    End If
                End If
            Else
                ' Neither diameter nor height is imposed, so the search is driven by the spacing
                ' alone.
                If lSpacingImpose Then
                    If lProfilIdent Then
                        Select Case DefWCell
                            Case Enu_DefinitionEspacement.Alpha
                                SolutionsAlphaSeulSym(LongueurD, Spacing, _
                                                    MyBeam.SectionSup, EpsilonW, _
                                                    DecoupeKSup, _
                                                    lCourbe, RCourbure, _
                                                    fyInf, Alpha, False, Solutions, True)
                            Case Enu_DefinitionEspacement.Spacing
                                Espacement = Spacing

                                SolutionsEntraxeSeulSym(LongueurD, Espacement, _
                                                    MyBeam.SectionSup, EpsilonW, _
                                                    DecoupeKSup, _
                                                    lCourbe, RCourbure, _
                                                    fyInf, Alpha, False, Solutions, True)
                            Case Enu_DefinitionEspacement.WebPost
                                Montant = Spacing

                                SolutionsMontantSeulSym(LongueurD, Montant, _
                                                    MyBeam.SectionSup, EpsilonW, _
                                                    DecoupeKSup, _
                                                    lCourbe, RCourbure, _
                                                    fyInf, Alpha, False, Solutions, True)
                        End Select
                    Else
                        Select Case DefWCell
                            Case Enu_DefinitionEspacement.Alpha
                                SolutionsAlphaNonSym(LongueurD, Spacing, _
                                                MyBeam.SectionSup, MyBeam.SectionInf, _
                                                DecoupeKSup, DecoupeKInf, _
                                                EpsilonW, Alpha, False, Solutions, True)
                            Case Enu_DefinitionEspacement.Spacing
                                Espacement = Spacing
                                SolutionsEntraxeNonSym(LongueurD, Espacement, _
                                                MyBeam.SectionSup, MyBeam.SectionInf, _
                                                DecoupeKSup, DecoupeKInf, _
                                                EpsilonW, Alpha, False, Solutions, True)
                            Case Enu_DefinitionEspacement.WebPost
                                Montant = Spacing
                                SolutionsMontantNonSym(LongueurD, Montant, _
                                                MyBeam.SectionSup, MyBeam.SectionInf, _
                                                DecoupeKSup, DecoupeKInf, _
                                                EpsilonW, Alpha, False, Solutions, True)
                        End Select
                    End If
                Else
                    ' No criterion is ticked, so the list is emptied and the user is told.
                    ' AfficheSolutions still runs afterwards and shows a count of 0.
                    Solutions.Clear()
                    UserInformation(strNoParametre)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Validates each ticked assistant field through GestionErreurTextBox. All fields share
    ''' DiametreCalcule as the output value. An imposed value is overwritten only when its own field
    ''' is valid, so an invalid field keeps the previous value and makes the result False.
    ''' </summary>
    Private Function ValideSaisieAssistant() As Boolean
        Dim lOk As Boolean
        Dim lRet As Boolean = True
        Dim DiametreCalcule As Single

        'Contrôle de la saisie

        If chk_WDiametre.Checked Then

            ' Diameter is range-checked against DIAMINI..DIAMAXI, using the factor and label of
            ' the current dimension unit.
            GestionErreurTextBox(txt_WDiametre, tab_ErrP(Enu_Variables.Diametre), _
                                 DIAMINI, True, DIAMAXI, True, kUnitLongueur(indUnitDimensions), _
                                 lOk, "a0", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), _
                                 BlocMessage.Item("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), _
                                 DiametreCalcule)
            lRet = lRet And lOk
            If lOk Then DiametreImpose = DiametreCalcule
        End If


        If chk_WSpacingImpose.Checked Then
            Select Case DefWCell
                Case Enu_DefinitionEspacement.Alpha


                    ' Alpha is a ratio, so it is passed with a factor of 1 and an empty unit
                    ' label.
                    GestionErreurTextBox(txt_WAlpha, tab_ErrP(Enu_Variables.Alpha), _
                                         ALPHAMINI, True, ALPHAMAXI, True, 1, _
                                         lOk, "e/a0", BlocMessage.Item("ERRVALEUR"), _
                                         BlocMessage.Item("ERRVALNUM"), _
                                         BlocMessage.Item("ERRVALHLIM"), "", _
                                         DiametreCalcule)
                    lRet = lRet And lOk

                    ' SpacingImpose holds an alpha, a centre spacing or a web-post width depending
                    ' on DefWCell. GestionChercher reads it the same way.
                    If lOk Then SpacingImpose = DiametreCalcule

                Case Enu_DefinitionEspacement.Spacing

                    GestionErreurTextBox(txt_WSpacing, tab_ErrP(Enu_Variables.Entraxe), _
                                         EMINI, True, EMAXI, True, kUnitLongueur(indUnitDimensions), _
                                         lOk, "e", BlocMessage.Item("ERRVALEUR"), _
                                         BlocMessage.Item("ERRVALNUM"), _
                                         BlocMessage.Item("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), _
                                         DiametreCalcule)
                    lRet = lRet And lOk
                    If lOk Then SpacingImpose = DiametreCalcule


                Case Enu_DefinitionEspacement.WebPost
                    ' The web-post width is checked from WMONTANTMINI up to EMAXI. The flag after
                    ' EMAXI is False here, whereas the other checks pass True.
                    GestionErreurTextBox(txt_WMontant, tab_ErrP(Enu_Variables.Montant), _
                                         WMONTANTMINI, True, EMAXI, False, kUnitLongueur(indUnitDimensions), _
                                         lOk, "w", BlocMessage.Item("ERRVALEUR"), _
                                         BlocMessage.Item("ERRVALNUM"), _
                                         BlocMessage.Item("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), _
                                         DiametreCalcule)
                    lRet = lRet And lOk
                    If lOk Then SpacingImpose = DiametreCalcule

            End Select
        End If


        If chk_WHauteur.Checked Then

            GestionErreurTextBox(txt_WHauteur, tab_ErrP(Enu_Variables.Hauteur), _
                                 HMINI, True, HMAXI, True, kUnitLongueur(indUnitDimensions), _
                                 lOk, "Ht", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), _
                                 BlocMessage.Item("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), _
                                 DiametreCalcule)
            lRet = lRet And lOk
            ' HauteurImposee is updated only from a valid height entry.
            If lOk Then HauteurImposee = DiametreCalcule

        End If

        Return lRet
    End Function

    ''' <summary>
    ''' Rebuilds the solution grid with one row per solution. Each row shows diameter, web post,
    ''' spacing, alpha, opening count, total height and the computed beam mass. lBuild stays True
    ''' while the rows are written. Rows alternate between two background colours each time Alpha
    ''' changes from the previous row, so runs of equal Alpha share a colour.
    ''' </summary>
    Private Sub AfficheSolutions(ByVal Solutions As List(Of struc_SolutionDecoupe))

        Dim tabColor As Color() = {Color.LightGray, Color.White}
        Dim i, iCouleur, j As Integer
        Dim AlphaPrec As Single
        Dim MassePoutre As Single

        iCouleur = 0
        lBuild = True
        '---------------------
        'Affichage du nombre de solutions
        '---------------------
        etq_WNombreSolutions.Text = strNombreSolutions & " : " & Format(Solutions.Count, "0")

        Grid_Solutions.Rows.Clear()

        If Solutions.Count > 0 Then
            '-------------------------------------
            ' Affichage des solutions valides
            '-------------------------------------
            For i = 0 To Solutions.Count - 1
                Grid_Solutions.Rows.Add()
                ' Rows are added one at a time after Rows.Clear, so j - 1 always equals i and
                ' indexes both the grid row and the solution.
                j = Grid_Solutions.Rows.Count
                Grid_Solutions.Rows(j - 1).Height = 19

                With Me.Grid_Solutions
                    Dim icol As Integer = 0
                    ' The first column shows a 1-based solution number.
                    .Item(icol + 0, j - 1).Value = j.ToString
                    .Item(icol + 1, j - 1).Value = GetStringNoUnit(Solutions.Item(j - 1).DiaOri, Enu_TypeVariable.Dimension)
                    .Item(icol + 2, j - 1).Value = GetStringNoUnit(Solutions.Item(j - 1).wMontant, Enu_TypeVariable.Dimension)
                    .Item(icol + 3, j - 1).Value = GetStringNoUnit(Solutions.Item(j - 1).Espacement, Enu_TypeVariable.Dimension)
                    .Item(icol + 4, j - 1).Value = Format(Solutions.Item(j - 1).Alpha, "0.00")
                    .Item(icol + 5, j - 1).Value = Format(Solutions.Item(j - 1).nbOuv, "0")
                    ' The total height shown is the sum of the lower and upper tee heights of the
                    ' solution.
                    .Item(icol + 6, j - 1).Value = GetStringInUnit(Solutions.Item(j - 1).HMembInf + Solutions.Item(j - 1).HMembSup, _
                                       Enu_TypeVariable.Dimension, 4, 3, False)

                    ' The mass is computed from the span, both sections, and the solution's tee
                    ' heights, opening count and diameter. The grid shows it rounded to whole
                    ' units.
                    MassePoutre = GetMassePoutreCellulaire(MyBeam.PorteeH, _
                                                       Solutions.Item(j - 1).HMembSup, _
                                                       Solutions.Item(j - 1).HMembInf, _
                                                       MyBeam.SectionSup, MyBeam.SectionInf, _
                                                       Solutions.Item(j - 1).nbOuv, Solutions.Item(j - 1).DiaOri, _
                                                       MyBeam.lNewBase)
                    .Item(icol + 7, j - 1).Value = Format(MassePoutre, "0")
                End With

                ' The colour switches only when Alpha differs from the previous row. Alphas 1.5,
                ' 1.5, 1.6, 1.6, 1.5 give grey, grey, white, white, grey, so the grouping relies
                ' on the order the search produced.
                If i = 0 Then
                    AlphaPrec = Solutions.Item(j - 1).Alpha
                Else
                    If Solutions.Item(j - 1).Alpha <> AlphaPrec Then
                        iCouleur = 1 - iCouleur
                        AlphaPrec = Solutions.Item(j - 1).Alpha
                    End If
                End If
                Grid_Solutions.Rows.Item(j - 1).DefaultCellStyle.BackColor = tabColor(iCouleur)

            Next

            ' The first solution is passed to the screen only when at least one exists.
            PasseSolutionSurEcran(0)

        Else
            UserInformation(strNoSolution)
        End If


        ' lBuild is reset once the grid is complete, including when no solution was found.
        lBuild = False
    End Sub
#End Region '"Gestion des boutons"

#End Region 'Méthodes

End Class
