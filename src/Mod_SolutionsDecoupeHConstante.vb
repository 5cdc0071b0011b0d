Imports System.Math

''' <summary>
''' Every search and envelope in this module reads ALPHAMINI, ALPHAMAXI, WMONTANTMINI, DIAMETREMINI,
''' DecoupeB, lDecoupeEndPost, lOptimisationAssistant and the LimitesACB criteria unqualified rather
''' than as parameters. Their current values therefore shape every result, and changing them between
''' an envelope scan and a solution search makes the two disagree.
''' </summary>
Module Mod_SolutionsDecoupeHConstante

    ''' <summary>
    ''' Small tolerance used in two ways: comparisons against limits are relaxed by it, and some
    ''' stepped candidate values are nudged up by it. A value that lands exactly on a limit through
    ''' rounding still passes.
    ''' </summary>
    Private Const ResaCut As Double = 0.00001

    ''' <summary>
    ''' Rebuilds the cutting geometry of an existing beam from its current Diametre, Espacement and
    ''' opening positions, for the upper flange when lMembrureSup is True and for the lower flange
    ''' otherwise. Results come back through the ByRef arguments; DiaMax and DiaMin are never
    ''' written here.
    ''' </summary>
    Public Sub ParametresDecoupePoutreHConstante(ByVal MyBeam As Cls_Beam, ByVal lMembrureSup As Boolean,
                                                 ByRef Diametre As Double, ByRef Entraxe As Double,
                                                 ByVal wMontant As Double, ByVal Alpha As Double,
                                                 ByRef sUN As Double, ByRef sW0 As Double, ByRef sWN As Double,
                                                 ByRef LInitial As Double, ByRef HMembrure As Double, ByRef dW As Double, ByRef xDecal As Double,
                                                 ByRef DiaMax As Double, ByRef DiaMin As Double,
                                                 ByRef hTe As Double, ByRef bW As Double, ByRef rW As Double,
                                                 ByRef bWEnd As Double, ByRef rWEnd As Double, ByRef MontantExtOut As Integer)

        'Calcule les terme =>  hTe, bW, rW, bWEnd, rWEnd, LInitial, MontantExtOut, xDecal

        '---------------------------------------------------------------------------------------------------------------------------------------------
        Dim lPoutreCourbe As Boolean = MyBeam.Type = 4
        ' With fewer than two openings the sub returns before any ByRef output is written, so the
        ' caller keeps whatever values it passed in.
        If MyBeam.Ouvertures.Count < 2 Then Return

        Dim Fi As Double       'Angle d'une courbure
        Dim Rcourbe As Double
        Dim Portee As Double
        Dim MySection As Cls_Section
        ' The opening count is taken from the beam's current opening list, not recomputed, so it
        ' must match the Diametre and Espacement read below.
        Dim NbOuv As Integer = MyBeam.Ouvertures.Count

        ' Type 4 is the case handled as curved: the span becomes the developed length and end
        ' distances are converted from angles using the curvature radius.
        If lPoutreCourbe Then
            Fi = MyBeam.AnglePoutreCourbe
            Rcourbe = MyBeam.RayCourbe
            Portee = MyBeam.LongueurDeveloppee()
        Else
            Portee = MyBeam.PorteeH
        End If
        Diametre = MyBeam.Diametre
        Entraxe = MyBeam.Espacement
        ' The post width is the pitch minus the diameter, for example 600 - 400 = 200; alpha is
        ' the pitch over the diameter, 600 / 400 = 1.5.
        wMontant = Entraxe - Diametre
        Alpha = Entraxe / Diametre
        '---------------------------------------------------------------------------------------------------------------------
        MySection = New Cls_Section
        ' The upper flange height is the original total height minus the original lower flange
        ' height, for example 800 - 380 = 420; the lower flange uses HMembInfOri directly.
        If lMembrureSup Then

            'Section malm
            MySection.TransfertFrom(MyBeam.SectionSup)
            HMembrure = (MyBeam.HauteurOri - MyBeam.HMembInfOri)
        Else
            'Section malm
            MySection.TransfertFrom(MyBeam.SectionInf)
            HMembrure = MyBeam.HMembInfOri
        End If

        ' dW is twice the flange height minus the profile height. For example, 2 × 400 - 600 =
        ' 200. It is zero when the flange height is exactly half the section height and negative
        ' below that.
        dW = 2.0 * HMembrure - MySection.Ht                              'Distance entre l'axe neutre de la membrure et l'axe neutre des conteur

        ' rW is the distance from the opening centre to the post corner: the vertical offset dW
        ' combined with half the post width. With dW 200 and a 200 post, rW = sqrt(200² + 100²) ≈
        ' 223.6. A 600 diameter then gives bW = 300 - 223.6 ≈ 76.4.
        rW = Sqrt((dW ^ 2.0) + (wMontant ^ 2.0) / 4)
        bW = Diametre / 2.0 - rW
        ' hTe is what remains of the flange height once the opening radius is removed, for example
        ' 400 - 600 / 2 = 100.
        hTe = HMembrure - Diametre / 2.0

        ' Limites 
        xDecal = 0.0
        ' Both branches give sW0 as the material from the beam start to the first opening edge and
        ' sWN as the material after the last opening. Together they account for the whole length:
        ' sW0 + opening edges + pitches + sWN = span.
        If lPoutreCourbe Then
            ' For a curved beam xPos is an angle. Shifting it by half of AnglePoutreCourbe and
            ' multiplying by the radius turns it into an arc length measured from the beam end.
            sUN = (MyBeam.Ouvertures(0).xPos + Fi / 2) * Rcourbe               'Distance entre l'extrémité de la poutre et le centre du premier cadran 
            sW0 = sUN - Diametre / 2.0
            sWN = Portee - (NbOuv - 1) * Entraxe - sW0 - Diametre
        Else
            sUN = MyBeam.Ouvertures(0).xPos
            sW0 = sUN - Diametre / 2.0
            ' Straight example: PorteeH 10000, first xPos 500, diameter 400, pitch 600, 16
            ' openings. sW0 = 500 - 200 = 300 and sWN = 10000 - 15 × 600 - 300 - 400 = 300.
            sWN = MyBeam.PorteeH - (NbOuv - 1) * Entraxe - sW0 - Diametre
        End If

        Dim [wEnd] As Double
        ' The wider end is tried first. MontantExtOut is 0 when the far end sWN is strictly wider
        ' and 1 otherwise, so a tie selects sW0.
        If sW0 < sWN Then
            MontantExtOut = 0
            [wEnd] = sWN
        Else
            MontantExtOut = 1
            [wEnd] = sW0
        End If
        ' At the end post, the horizontal offset from the opening centre is the end width less
        ' half a post, instead of half a post. With wEnd 300 and post 200 the offset is 200, so
        ' rWEnd = sqrt(dW² + 200²).
        rWEnd = Sqrt((dW ^ 2.0) + (([wEnd] - wMontant / 2) ^ 2.0))
        bWEnd = Diametre / 2.0 - rWEnd

        ' Example: span 10000, wEnd 300, diameter 400, pitch 600, 16 openings. LInitial = 20000 -
        ' 600 - 400 - 600 × 14.5 = 10300. The same formula is recomputed whenever wEnd changes.
        LInitial = 2.0 * Portee - 2.0 * [wEnd] - Diametre - Entraxe * (NbOuv - 1.5)

        ' If the wider end leaves less than DecoupeB of clearance, the narrower end is tried
        ' instead. MontantExtOut flips and the end values and LInitial are recomputed from it.
        If bWEnd < DecoupeB Then
            If sW0 < sWN Then
                MontantExtOut = 1
                [wEnd] = sW0
            Else
                MontantExtOut = 0
                [wEnd] = sWN
            End If
            rWEnd = Sqrt((dW ^ 2.0) + (([wEnd] - wMontant / 2) ^ 2.0))
            bWEnd = Diametre / 2.0 - rWEnd
            LInitial = 2.0 * Portee - 2.0 * [wEnd] - Diametre - Entraxe * (NbOuv - 1.5)

            ' Only when both ends fail and end-post cutting is enabled is the cut shifted
            ' horizontally by xDecal. Otherwise xDecal stays 0 and the outputs remain those of the
            ' narrower end.
            If bWEnd < DecoupeB And lDecoupeEndPost Then
                Dim hDecal As Double
                ' gen2m is the horizontal half-chord at which the clearance equals exactly
                ' DecoupeB: sqrt((D/2 - DecoupeB)² - dW²). With D/2 - DecoupeB = 290 and dW = 200
                ' it is 210.
                Dim gen2m As Double = Sqrt((Diametre / 2.0 - DecoupeB) ^ 2.0 - dW ^ 2.0)
                Dim gen2Ext As Double = Sqrt((Diametre / 2.0 - DecoupeB) ^ 2.0 - dW ^ 2.0)

                ' When D/2 - DecoupeB is smaller than dW, the square root argument is negative and
                ' Math.Sqrt returns NaN. NaN >= 0 is False, so that case skips the shift.
                If gen2Ext >= 0 Then
                    ' The shift may not exceed the half-chord less half a post; with the numbers
                    ' above, 210 - 100 = 110.
                    Dim xDecalMax As Double = gen2m - wMontant / 2
                    ' hDecal is the shift that brings the end clearance back to DecoupeB. With
                    ' wEnd 400, post 200 and half-chord 210 it is 400 - 100 - 210 = 90, which is
                    ' within the 110 limit.
                    hDecal = [wEnd] - wMontant / 2 - Sqrt((Diametre / 2.0 - DecoupeB) ^ 2.0 - dW ^ 2.0)
                    If hDecal <= xDecalMax Then

                        ' The accepted shift lengthens LInitial by the same amount. It moves the
                        ' inner offset to half a post plus xDecal and the end offset to wEnd -
                        ' half a post - xDecal.
                        xDecal = hDecal
                        LInitial = LInitial + xDecal
                        rW = Sqrt((dW ^ 2.0) + ((wMontant / 2 + xDecal) ^ 2.0))
                        bW = Diametre / 2.0 - rW

                        ' Continuing the example with D 600, DecoupeB 10 and dW 200: the end
                        ' offset is 400 - 100 - 90 = 210. Then rWEnd = sqrt(200² + 210²) = 290 and
                        ' bWEnd = 300 - 290 = 10, exactly DecoupeB. Meanwhile rW = sqrt(200² +
                        ' 190²) ≈ 275.9 and bW ≈ 24.1.
                        rWEnd = Sqrt((dW ^ 2.0) + (([wEnd] - wMontant / 2 - xDecal) ^ 2.0))
                        bWEnd = Diametre / 2.0 - rWEnd
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Symmetric search at a fixed diameter and total height; both flanges are always stored as
    ''' Hauteur / 2. In assistant mode it derives one post width from the height and stops at the
    ''' first success. Otherwise it steps the post width across the alpha-limited range and keeps
    ''' every valid post, or only the first when lTestPossible is set.
    ''' </summary>
    Public Sub SolutionsDiametreHauteurSym(ByVal Portee As Double, ByVal Diametre As Double, ByVal Hauteur As Double,
                                         ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double, ByVal kFinesse As Double,
                                         ByVal lTestPossible As Boolean,
                                         ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)
        'à un diamètre et à une hauteur imposés 
        'balaye l'ensemble de solutions possibles en faisant varier l'entraxe 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée

        Dim lCasPossible As Boolean
        Dim lGlobalPossible As Boolean
        Dim nbOuv As Integer
        Dim SolTrouvee As Boolean
        Dim WMontantMax As Double
        Dim Tfmax As Double
        Dim iIter, nIter As Integer
        Dim WMontantMini, WMontantMaxi As Double
        Dim kPas As Double = 0.001       'Le pas en mm
        Dim WMontantDeb As Double        'Valeur de départ
        Dim WMontant As Double           'Section de montant utilisée


        'Calcul de la hauteur de memebrure
        Tfmax = MySection.Tf

        ' This web height between the fillet zones feeds the slenderness check. For example, 600 -
        ' 2 × (15 + 20) = 530.
        Dim HauteurMembrure As Double = Hauteur - 2.0 * (Tfmax + MySection.Rc) 'Hauteur disponible pour entourer les cadrans

        ' With lInitSol False results are appended, which is how the outer sweeps chain several
        ' inner searches into one list.
        If lInitSol Then
            Solutions.Clear()
        End If

        ' Assistant mode stops at its first stored solution regardless of lTestPossible.
        If lOptimisationAssistant Then
            SolTrouvee = True
            nIter = 0
            ' The section supplies the range stepped below through its two last ByRef arguments.
            MySection.LimitesVarationsTraitDecoupe(Diametre, WMontantMax, 1.0, True, WMontantMini, WMontantMaxi)

            kPas = 0.001
            ' The start is floored to a multiple of the step so later values sit on a fixed grid;
            ' the floored count passes through Single, so it keeps only about seven significant
            ' digits.
            WMontantDeb = CSng(Floor(WMontantMini / kPas)) * kPas
            WMontant = WMontantMini

            ' The loop ends when the stepped value reaches the upper bound or after the first
            ' stored solution.
            Do While WMontant < WMontantMaxi And SolTrouvee
                ' Each candidate is clamped into [mini, maxi] and then raised by ResaCut, so the
                ' last candidate can sit just above WMontantMaxi.
                WMontant = Min(Max(WMontantDeb + nIter * kPas, WMontantMini), WMontantMaxi) + ResaCut
                ' The post width used is sqrt((D - 2W)² - 4(H - Ht)²). For example, D 600, W 10, H
                ' 600 and Ht 500 give sqrt(580² - 4 × 100²) = sqrt(296400) ≈ 544.4. A non-positive
                ' argument skips the candidate and the loop moves on.
                Dim dummy = (Diametre - 2.0 * WMontant) ^ 2.0 - 4.0 * (Hauteur - MySection.Ht) ^ 2.0
                If dummy > 0 Then
                    WMontantMax = Sqrt(dummy)
                    ' The pitch passed is diameter plus derived post, and both end posts are
                    ' counted at WMONTANTMINI through MontantsEgaux.
                    lCasPossible = CasEstPossible(Portee, Hauteur / 2.0, MySection.Ht, MySection.Tw, DecoupeK, 0, Enu_MontantExtremites.MontantsEgaux, Diametre, Diametre + WMontantMax, nbOuv)
                    lGlobalPossible = CasGlobalEstPossible(Hauteur, Diametre, HauteurMembrure, MySection.Tw, EpsilonW)
                    If lCasPossible And lGlobalPossible Then
                        'on peut stocker une solution => au suivant
                        AjouterSolution(Solutions, True, Diametre, Diametre, WMontantMax, Portee, Hauteur / 2.0, Hauteur / 2.0, nbOuv)
                        SolTrouvee = False
                    End If
                End If
                nIter = nIter + 1
            Loop
        Else
            ' The post range keeps Entraxe / Diametre between the alpha limits: post = (alpha - 1)
            ' × D. The lower end is never below WMONTANTMINI. A 400 diameter with alpha 1.3 gives
            ' a 120 post and a 520 pitch.
            WMontantMini = Max((ALPHAMINI - 1.0) * Diametre, WMONTANTMINI)
            WMontantMaxi = (ALPHAMAXI - 1.0) * Diametre
            WMontant = WMontantMini
            nIter = 0
            ' kFinesse scales the step: 1 gives 0.001 and 10 gives 0.01, trading resolution for
            ' the number of checks.
            kPas = kFinesse * 0.001
            WMontantDeb = Floor(WMontant / kPas) * kPas
            SolTrouvee = True

            Do While WMontant < WMontantMaxi And SolTrouvee

                ' Example of the floor-and-clamp pattern with mini 123.4567 and step 0.01. The
                ' grid starts at 123.45 and the first candidate is raised to 123.4567; later
                ' candidates are 123.46, 123.47 and so on. The last is clamped to maxi, tested,
                ' and then ends the loop.
                WMontant = Min(Max(WMontantDeb + nIter * kPas, WMontantMini), WMontantMaxi)

                lCasPossible = CasEstPossible(Portee, Hauteur / 2.0, MySection.Ht, MySection.Tw, DecoupeK, 0, Enu_MontantExtremites.MontantsEgaux, Diametre, Diametre + WMontant, nbOuv)
                lGlobalPossible = CasGlobalEstPossible(Hauteur, Diametre, HauteurMembrure, MySection.Tw, EpsilonW)

                If lCasPossible And lGlobalPossible Then
                    'on peut stocker une solution => au suivant
                    AjouterSolution(Solutions, True, Diametre, Diametre, WMontant, Portee, Hauteur / 2.0, Hauteur / 2.0, nbOuv)
                    ' Without lTestPossible every valid post width is appended for the same
                    ' diameter and height.
                    If lTestPossible Then SolTrouvee = False              'Au plus une solution stockée dans la lity
                End If
                nIter = nIter + 1
            Loop
        End If
    End Sub
    ''' <summary>
    ''' Performs no sweep: one feasibility check of the given diameter, post and total height,
    ''' appending at most one solution with both flanges at HTotal / 2.
    ''' </summary>
    Public Sub SolutionsDiametreMontantHauteurSym(ByVal Portee As Double, ByVal Diametre As Double, ByVal wMontant As Double, ByVal HTotal As Double,
                                                  ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                                                  ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double,
                                                  ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)
        'Au Plus une solution 
        'à un diamètre et à une hauteur imposés 
        'Pas de variation du montant 

        Dim nbOuv As Integer
        If lInitSol Then
            Solutions.Clear()
        End If

        If DecoupePossibleDiametreMontantHauteurSym(Portee, Diametre, wMontant, HTotal, MySection, EpsilonW,
                                                    DecoupeK, lCourbe, RCourbure, FyInf, nbOuv) Then
            'On a trouvé une solution
            AjouterSolution(Solutions, True, Diametre, Diametre, wMontant, Portee, HTotal / 2.0, HTotal / 2.0, nbOuv)
        End If
    End Sub
    ''' <summary>
    ''' For a fixed diameter and post width, steps the range that LimitesVarationsTraitDecoupe
    ''' returns. Each stepped value is passed to HMembrureDecoupe to derive a flange height, and
    ''' every stored solution keeps the fixed wMontant with that derived height on both flanges. It
    ''' stops at the first solution when lOptimisationAssistant or lTestPossible is set.
    ''' </summary>
    Public Sub SolutionsDiametreMontantSym(ByVal Portee As Double, ByVal Diametre As Double, ByVal wMontant As Double,
                                           ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                                           ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double,
                                           ByVal kFinesse As Double, ByVal lTestPossible As Boolean,
                                           ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)
        'à un diamètre imposés 
        'balaye l'ensemble de solutions possibles en faisant varier le montant 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée
        Dim SolTrouvee As Boolean = True
        Dim wMontantMax As Double
        Dim wMontantMini As Double, wMontantMaxi As Double
        Dim kPas As Double
        Dim wMontantDeb As Double
        Dim wMontant2 As Double
        Dim Epsilonw2 As Double
        Dim nIter As Integer
        Dim lCourbePossible As Boolean
        Dim lGlobalPossible As Boolean
        Dim lCasPossible As Boolean
        Dim HMembrure As Double
        Dim nbOuv As Integer

        If lInitSol Then Solutions.Clear()

        ' wMontantMini and wMontantMaxi are filled by the section for this diameter and post;
        ' wMontant2 keeps the upper bound of the sweep.
        MySection.LimitesVarationsTraitDecoupe(Diametre, wMontant, 1.0, True, wMontantMini, wMontantMaxi)
        wMontant2 = wMontantMaxi
        kPas = kFinesse * 0.001

        ' An empty range (mini above maxi) produces no candidates and leaves the list as it was
        ' after the optional clear.
        If wMontantMini <= wMontant2 Then

            ' Any two candidates closer than ResaCutTol are treated as the same value.
            Dim ResaCutTol As Double = 0.001

            wMontantMax = wMontantMini
            wMontantDeb = Floor(wMontantMini / kPas) * kPas
            nIter = 0

            Do While wMontantMax < wMontant2 And SolTrouvee
                ' ResaCut is added after clamping so the value handed to the section never sits
                ' exactly on the lower limit.
                wMontantMax = Min(Max(wMontantDeb + nIter * kPas, wMontantMini), wMontant2) + ResaCut          'ajout de ResaCut pour avoir toujour une solution réalisable 

                If nIter = 0 Or Abs(wMontantMax - Epsilonw2) > ResaCutTol Then


                    ' This count is provisional: CasEstPossible below always rewrites nbOuv
                    ' through its ByRef argument, so the stored count is the one it computes.
                    nbOuv = GetNombreOuvertures(Portee, Diametre + wMontant, True, Diametre, 0, 0)
                    ' A non-positive height from the section means no geometry exists for this
                    ' value; the candidate is skipped without any check.
                    HMembrure = MySection.HMembrureDecoupe(1, wMontant, Diametre, wMontantMax)
                    If HMembrure > 0.0 Then
                        Dim Tfmax As Double = MySection.Tf
                        ' Web height between fillets for a beam of total height 2 × HMembrure. For
                        ' example, HMembrure 400, Tf 15 and Rc 20 give 2 × (400 - 35) = 730.
                        Dim HautMemb As Double = 2.0 * (HMembrure - Tfmax - MySection.Rc)

                        lCasPossible = CasEstPossible(Portee, HMembrure, MySection.Ht, MySection.Tw, DecoupeK, 0.0, Enu_MontantExtremites.MontantsEgaux, Diametre, Diametre + wMontant, nbOuv)
                        ' The global check receives the total height 2 × HMembrure, the same value
                        ' that AjouterSolution stores as two equal flanges.
                        lGlobalPossible = CasGlobalEstPossible(2.0 * HMembrure, Diametre, HautMemb, MySection.Tw, EpsilonW)

                        ' A curved beam also needs its radius to be at least the minimum radius
                        ' computed from this flange height.
                        If lCourbe Then
                            lCourbePossible = CasCourbeEstPossible(RCourbure, HMembrure, Diametre, 210000.0, FyInf, MySection)
                            If lCasPossible And lGlobalPossible And lCourbePossible Then
                                'decoupage possible
                                AjouterSolution(Solutions, True, Diametre, Diametre, wMontant, Portee, HMembrure, HMembrure, nbOuv)
                                If lOptimisationAssistant Or lTestPossible Then
                                    SolTrouvee = False
                                End If
                            End If
                        Else
                            If lCasPossible And lGlobalPossible Then
                                'decoupage possible
                                AjouterSolution(Solutions, True, Diametre, Diametre, wMontant, Portee, HMembrure, HMembrure, nbOuv)
                                If lOptimisationAssistant Or lTestPossible Then
                                    SolTrouvee = False
                                End If
                            End If
                        End If

                    End If

                    nIter = nIter + 1
                End If
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Nested sweep at a fixed diameter. The outer loop steps the post width across the
    ''' alpha-limited range; the inner search steps the section-derived value. All results land in
    ''' one list, and nothing at this level stops early.
    ''' </summary>
    Public Sub SolutionsDiametreSym(ByVal Portee As Double, ByVal Diametre As Double,
                                         ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                                         ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double,
                                         ByVal kFinesse As Double, ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)
        'à un diamètre  imposés 
        'balaye l'ensemble de solutions possibles en faisant varier le montant 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        If lInitSol Then
            Solutions.Clear()
        End If

        'Montant
        Dim wMontantMini As Double = Max((ALPHAMINI - 1.0) * Diametre, WMONTANTMINI)
        Dim wMontantMaxi As Double = (ALPHAMAXI - 1.0) * Diametre
        Dim wMontant As Double = wMontantMini
        Dim nIter As Integer = 0
        Dim kPas As Double = kFinesse * 0.001               'Le pas en mm
        ' The grid start passes through Single before scaling, as in the other floored starts.
        Dim WMontantDeb As Double = CSng(Floor(wMontant / kPas)) * kPas           'Valeur de départ

        Do While wMontant < wMontantMaxi

            wMontant = Min(Max(WMontantDeb + nIter * kPas, wMontantMini), wMontantMaxi)
            ' The inner call receives lTestPossible False and lInitSol False, so every inner
            ' result accumulates in the caller's list.
            SolutionsDiametreMontantSym(Portee, Diametre, wMontant, MySection, EpsilonW, DecoupeK, lCourbe, RCourbure, FyInf,
                                        kFinesse, False, Solutions, False)
            nIter = nIter + 1

        Loop

    End Sub
    ''' <summary>
    ''' Fixed total height and alpha. The post width is stepped and the diameter follows it through
    ''' D = w / (alpha - 1); for example, post 200 at alpha 1.5 gives D 400.
    ''' </summary>
    Public Sub SolutionsHauteurAlphaSym(ByVal Portee As Double, ByVal Hauteur As Double, ByVal Alpha As Double, ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                                        ByVal kFinesse As Double, ByVal lTestPossible As Boolean,
                                        ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)

        'à une hauteur imposées 
        'balaye l'ensemble de solutions possibles en faisant varier le montant et en fixant l'entraxe via <Alpha>
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée

        If lInitSol Then
            Solutions.Clear()
        End If

        Dim lCasPossible As Boolean
        Dim lGlobalPossible As Boolean
        Dim nbOuv As Integer
        ' The post starts at the one matching the smallest diameter at the lowest alpha, or
        ' WMONTANTMINI if that is larger. The upper bound is the post for the largest alpha with a
        ' diameter equal to the height less 2 × DecoupeK.
        Dim wMontantMini As Double = Max((ALPHAMINI - 1.0) * DIAMETREMINI, WMONTANTMINI)
        Dim wMontantMaxi As Double = (ALPHAMAXI - 1.0) * (Hauteur - 2 * DecoupeK)
        Dim wMontant As Double = wMontantMini
        Dim nIter As Integer = 0
        ' This step is five times coarser than the plain kFinesse × 0.001 step used in most post
        ' sweeps.
        Dim kPas As Double = kFinesse * 0.001 * 5.0         'Le pas en mm
        Dim wMontantDeb As Double = Floor(wMontant / kPas) * kPas           'Valeur de départ


        ' Web height between the fillets of a total height Hauteur; it feeds the slenderness
        ' check.
        Dim HauteurMembrure As Double = Hauteur - 2.0 * (MySection.Tf + MySection.Rc) 'Hauteur disponible pour entourer les cadrans
        Dim DiametreOri As Double
        Dim SolTrouvee As Boolean = True

        Do While wMontant < wMontantMaxi And SolTrouvee
            wMontant = Min(Max(wMontantDeb + nIter * kPas, wMontantMini), wMontantMaxi)

            'Calcul du diamètre correspondant à un alpha imposé 
            DiametreOri = wMontant / (Alpha - 1.0)
            lCasPossible = CasEstPossible(Portee, Hauteur / 2.0, MySection.Ht, MySection.Tw, DecoupeK, 0, Enu_MontantExtremites.MontantsEgaux, DiametreOri, DiametreOri + wMontant, nbOuv)
            lGlobalPossible = CasGlobalEstPossible(Hauteur, DiametreOri, HauteurMembrure, MySection.Tw, EpsilonW)

            If lCasPossible And lGlobalPossible Then
                'on peut stocker une solution 

                AjouterSolution(Solutions, True, DiametreOri, DiametreOri, wMontant, Portee, Hauteur / 2.0, Hauteur / 2.0, nbOuv)
                ' With lTestPossible the loop ends after the first stored solution; otherwise it
                ' keeps scanning.
                SolTrouvee = Not lTestPossible            'Au plus une solution stockée dans la lity

            End If
            nIter = nIter + 1
        Loop

    End Sub
    ''' <summary>
    ''' Fixed total height and pitch. Alpha steps from ALPHAMINI to ALPHAMAXI inclusive, and each
    ''' alpha fixes the diameter as Entraxe / alpha and the post as Entraxe minus that diameter.
    ''' </summary>
    Public Sub SolutionsHauteurEntraxeSym(ByVal Portee As Double, ByVal Hauteur As Double, ByVal Entraxe As Double,
                                        ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double, ByVal kFinesse As Double, ByVal lTestPossible As Boolean,
                                        ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)

        'à une hauteur imposées 
        'balaye l'ensemble de solutions possibles en faisant varier l'alpha pour imposer l'Entraxe
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée

        If lInitSol Then
            Solutions.Clear()
        End If

        Dim lCasPossible As Boolean
        Dim lGlobalPossible As Boolean
        Dim nbOuv As Integer
        Dim Alpha As Double               'alpha réel
        Dim DiametreOri As Double
        Dim SolTrouvee As Boolean = True
        Dim HauteurMembrure As Double = Hauteur - 2.0 * (MySection.Rc + MySection.Tf) 'Hauteur disponible pour entourer les cadrans

        ' The alpha step is 0.01 × kFinesse. Repeated addition can leave the last alpha a hair off
        ' ALPHAMAXI, so the final value tested depends on rounding.
        Dim Pas As Double = 0.01 * kFinesse

        Alpha = ALPHAMINI

        Do While Alpha <= ALPHAMAXI And SolTrouvee

            'Calcul du diamètre correspondant à  l'entraxe imposé 
            DiametreOri = Entraxe / Alpha

            ' A larger alpha gives a smaller diameter: a 600 pitch gives 500 at alpha 1.2 and 400
            ' at alpha 1.5. Diameters below DIAMETREMINI are skipped.
            If DiametreOri >= DIAMETREMINI Then
                lCasPossible = CasEstPossible(Portee, Hauteur / 2.0, MySection.Ht, MySection.Tw, DecoupeK, 0, Enu_MontantExtremites.MontantsEgaux, DiametreOri, Entraxe, nbOuv)
                lGlobalPossible = CasGlobalEstPossible(Hauteur, DiametreOri, HauteurMembrure, MySection.Tw, EpsilonW)

                If lCasPossible And lGlobalPossible Then
                    'on peut stocker une solution 

                    AjouterSolution(Solutions, True, DiametreOri, DiametreOri, Entraxe - DiametreOri, Portee, Hauteur / 2.0, Hauteur / 2.0, nbOuv)
                    SolTrouvee = Not lTestPossible            'Au plus une solution stockée dans la lity

                End If
            End If
            Alpha = Alpha + Pas
        Loop

    End Sub
    ''' <summary>
    ''' Fixed total height and post width. Alpha steps upward and the diameter shrinks as w / (alpha
    ''' - 1): a 120 post gives 600 at alpha 1.2 and 240 at alpha 1.5. Diameters below DIAMETREMINI
    ''' are skipped.
    ''' </summary>
    Public Sub SolutionsHauteurMontantSym(ByVal Portee As Double, ByVal Hauteur As Double, ByVal wMontant As Double,
                                        ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double, ByVal kFinesse As Double, ByVal lTestPossible As Boolean,
                                        ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)

        'à une hauteur imposées 
        'balaye l'ensemble de solutions possibles en faisant varier l'alpha 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée

        If lInitSol Then
            Solutions.Clear()
        End If

        Dim lCasPossible As Boolean
        Dim lGlobalPossible As Boolean
        Dim nbOuv As Integer
        Dim Alpha As Double               'alpha réel
        Dim DiametreOri As Double
        Dim SolTrouvee As Boolean = True
        Dim HauteurMembrure As Double = Hauteur - 2.0 * (MySection.Tf + MySection.Rc) 'Hauteur disponible pour entourer les cadrans

        Dim Pas As Double = 0.01 * kFinesse


        Alpha = ALPHAMINI
        Do While Alpha <= ALPHAMAXI And SolTrouvee

            'Calcul du diamètre correspondant à  l'entraxe imposé 
            DiametreOri = wMontant / (Alpha - 1.0)

            If DiametreOri >= DIAMETREMINI Then
                lCasPossible = CasEstPossible(Portee, Hauteur / 2.0, MySection.Ht, MySection.Tw, DecoupeK, 0, Enu_MontantExtremites.MontantsEgaux, DiametreOri, DiametreOri + wMontant, nbOuv)
                lGlobalPossible = CasGlobalEstPossible(Hauteur, DiametreOri, HauteurMembrure, MySection.Tw, EpsilonW)

                If lCasPossible And lGlobalPossible Then
                    'on peut stocker une solution 

                    AjouterSolution(Solutions, True, DiametreOri, DiametreOri, wMontant, Portee, Hauteur / 2.0, Hauteur / 2.0, nbOuv)
                    SolTrouvee = Not lTestPossible            'Au plus une solution stockée dans la lity

                End If
            End If
            Alpha = Alpha + Pas

        Loop

    End Sub

    ''' <summary>
    ''' Fixed alpha with no imposed height. The post is stepped and each post fixes the diameter as
    ''' w / (alpha - 1). Assistant mode checks one height per diameter, while the other mode runs
    ''' the full section-driven sweep for each diameter.
    ''' </summary>
    Public Sub SolutionsAlphaSeulSym(ByVal Portee As Double, ByVal Alpha As Double, ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                                     ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double, ByVal kFinesse As Double, ByVal lTestPossible As Boolean,
                                     ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)
        'à un alpha imposé 
        'balaye l'ensemble de solutions possibles en faisant varier la hauteur 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée

        Dim DiametreMax As Double = MySection.DiametreMax(1, Alpha)

        If lInitSol Then
            Solutions.Clear()
        End If

        Dim nbOuv As Integer
        Dim wMontantMini As Double = WMONTANTMINI
        ' Upper bound of the post sweep: the post that goes with the largest diameter at this
        ' alpha.
        Dim wMontantMaxi As Double = (Alpha - 1.0) * DiametreMax              'Valeur min du montant 
        Dim wMontant As Double = wMontantMini
        Dim nIter As Integer = 0
        Dim kPas As Double = kFinesse * 0.001        'Le pas
        Dim wMontantDeb As Double = Floor(wMontant / kPas) * kPas           'Valeur de départ
        Dim DiametreOri As Double

        Dim SolTrouvee As Boolean = True

        ' The two modes differ in how the height is chosen: the assistant mode takes a single
        ' derived height per diameter instead of sweeping.
        If lOptimisationAssistant Then
            Do While wMontant < wMontantMaxi And SolTrouvee
                wMontant = Min(Max(wMontantDeb + nIter * kPas, wMontantMini), wMontantMaxi)

                'Calcul du diamètre correspondant au montant 
                DiametreOri = wMontant / (Alpha - 1.0)

                Dim Tw_Membrures As Double = DecoupeB
                ' Height formula: Ht / 2 + sqrt((D - 2 × DecoupeB)² - w²) / 4, kept at Single
                ' precision. For Ht 300 with D - 2 × DecoupeB 500 and post 300 it gives 150 + 400
                ' / 4 = 250, so the total is 500. This is the per-flange maximum also used in
                ' OptimiseHauteurMembrure.
                Dim HMembrure As Double = CSng(MySection.Ht / 2.0 + 0.25 * Sqrt((DiametreOri - 2 * Tw_Membrures) ^ 2.0 - wMontant ^ 2.0))
                Dim Hauteur As Double = HMembrure * 2.0
                ' The derived height goes through the single-check routine, so each diameter
                ' yields at most one solution in this mode.
                If DecoupePossibleDiametreMontantHauteurSym(Portee, DiametreOri, wMontant, Hauteur, MySection, EpsilonW, DecoupeK,
                                                       lCourbe, RCourbure, FyInf, nbOuv) Then
                    'On a trouvé une solution
                    AjouterSolution(Solutions, True, DiametreOri, DiametreOri, wMontant, Portee, HMembrure, HMembrure, nbOuv)
                    If lTestPossible Then SolTrouvee = False            'Au plus une solution stockée dans la lity
                End If

                nIter = nIter + 1
            Loop

        Else
            Do While wMontant < wMontantMaxi And SolTrouvee

                wMontant = Min(Max(wMontantDeb + nIter * kPas, wMontantMini), wMontantMaxi)

                'Calcul du diamètre correspondant au montant 
                DiametreOri = wMontant / (Alpha - 1.0)
                'On cherche l'ensemble de toutes les solutions 
                'possibles pour un diamètre donné en faisant varier la hauteur de membrure
                SolutionsDiametreMontantSym(Portee, DiametreOri, wMontant, MySection, EpsilonW, DecoupeK, lCourbe, RCourbure, FyInf,
                                        kFinesse, False, Solutions, False)

                ' The stop test reads the count of the whole list. A list already holding entries
                ' when lInitSol is False therefore ends the sweep after its first pass.
                If lTestPossible Then SolTrouvee = (Solutions.Count = 0)

                nIter = nIter + 1
            Loop

        End If

    End Sub
    ''' <summary>
    ''' Fixed pitch. Alpha steps by a fixed 0.01, independent of kFinesse; each alpha gives diameter
    ''' Entraxe / alpha and post Entraxe - diameter. Each pair is then checked with one derived
    ''' height in assistant mode, or with the full inner sweep otherwise.
    ''' </summary>
    Public Sub SolutionsEntraxeSeulSym(ByVal Portee As Double, ByVal Entraxe As Double, ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                                    ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double, ByVal kFinesse As Double, ByVal lTestPossible As Boolean,
                                    ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)
        'à un entraxe imposé 
        'balaye l'ensemble de solutions possibles en faisant varier le montant via l'alpha 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée

        Dim wMontantMini2 As Double = WMONTANTMINI

        Dim Alpha As Double, DiametreOri As Double
        Dim SolTrouvee As Boolean = True
        Dim wMontant As Double
        If lInitSol Then
            Solutions.Clear()
        End If

        Alpha = ALPHAMINI
        Dim kPas As Double = 0.01
        Do While Alpha <= ALPHAMAXI And SolTrouvee

            'Calcul du montant correspondant au diamètre imposé 
            DiametreOri = Entraxe / Alpha

            wMontant = Entraxe - DiametreOri
            ' The post is Entraxe × (1 - 1 / alpha), so it grows with alpha and the smallest
            ' alphas are the ones dropped: 600 at alpha 1.2 gives diameter 500 and post 100.
            If wMontant >= wMontantMini2 Then

                If lOptimisationAssistant Then
                    'Nouvelle philosophie
                    'Laisser la voûte travailler pour descendre 

                    Dim Tw_Membrures As Double = DecoupeB
                    ' Same derived height as in the fixed-alpha search: half the profile height
                    ' plus a quarter of the chord that fits the diameter less 2 × DecoupeB across
                    ' the post.
                    Dim HMembrure As Double = CSng(MySection.Ht / 2.0 + 0.25 * Sqrt((DiametreOri - 2 * Tw_Membrures) ^ 2.0 - wMontant ^ 2.0))
                    Dim Hauteur As Double = HMembrure * 2.0
                    SolutionsDiametreMontantHauteurSym(Portee, DiametreOri, wMontant, Hauteur, MySection, EpsilonW, DecoupeK,
                                                       lCourbe, RCourbure, FyInf, Solutions, False)
                    If lTestPossible Then SolTrouvee = (Solutions.Count = 0)
                Else
                    ' The inner sweep receives lTestPossible False, so the inner search runs its
                    ' full range and the stop is decided only here from the list count.
                    SolutionsDiametreMontantSym(Portee, DiametreOri, wMontant, MySection, EpsilonW, DecoupeK, lCourbe, RCourbure, FyInf,
                                        kFinesse, False, Solutions, False)
                    If lTestPossible Then SolTrouvee = (Solutions.Count = 0)

                End If


            End If
            Alpha = Alpha + kPas
        Loop
    End Sub
    ''' <summary>
    ''' Fixed post width. Alpha steps by a fixed 0.01 and the diameter is w / (alpha - 1), skipped
    ''' below DIAMETREMINI. Each diameter is checked either with one derived height or with the full
    ''' inner sweep.
    ''' </summary>
    Public Sub SolutionsMontantSeulSym(ByVal Portee As Double, ByVal wMontant As Double, ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                                       ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double, ByVal kFinesse As Double, ByVal lTestPossible As Boolean,
                                        ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)
        'à une largeur de montant imposée
        'balaye l'ensemble de solutions possibles en faisant varier l'alpha 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée

        Dim DiametreMini2 As Double = DIAMETREMINI

        Dim Alpha As Double, DiametreOri As Double
        Dim SolTrouvee As Boolean = True

        If lInitSol Then
            Solutions.Clear()
        End If

        Alpha = ALPHAMINI
        Dim kPas As Double = 0.01
        Do While Alpha <= ALPHAMAXI And SolTrouvee

            'Calcul du montant correspondant au diamètre imposé 
            DiametreOri = wMontant / (Alpha - 1)

            If DiametreOri >= DiametreMini2 Then

                If lOptimisationAssistant Then
                    'Nouvelle philosophie
                    'Laisser la voûte travailler pour descendre 

                    Dim Tw_Membrures As Double = DecoupeB
                    ' Unlike the other two derived-height lines, this value is kept at Double
                    ' precision.
                    Dim HMembrure As Double = MySection.Ht / 2.0 + 0.25 * Sqrt((DiametreOri - 2 * Tw_Membrures) ^ 2.0 - wMontant ^ 2.0)
                    Dim Hauteur As Double = HMembrure * 2.0
                    SolutionsDiametreMontantHauteurSym(Portee, DiametreOri, wMontant, Hauteur, MySection, EpsilonW, DecoupeK,
                                                       lCourbe, RCourbure, FyInf, Solutions, False)
                    If lTestPossible Then SolTrouvee = (Solutions.Count = 0)

                Else
                    ' Here lTestPossible is passed inward, so in test mode the inner sweep also
                    ' ends at its first solution.
                    SolutionsDiametreMontantSym(Portee, DiametreOri, wMontant, MySection, EpsilonW, DecoupeK, lCourbe, RCourbure, FyInf,
                                            kFinesse, lTestPossible, Solutions, False)
                    If lTestPossible Then SolTrouvee = (Solutions.Count = 0)
                End If


            End If
            Alpha = Alpha + kPas

        Loop

    End Sub
    ''' <summary>
    ''' Fixed total height. Alpha steps by a fixed 0.01, and for each alpha the full post sweep of
    ''' SolutionsHauteurAlphaSym runs. In test mode both levels end at the first solution.
    ''' </summary>
    Public Sub SolutionsHauteurSeuleSym(ByVal Portee As Double, ByVal Hauteur As Double, ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                                        ByVal kFinesse As Double, ByVal lTestPossible As Boolean,
                                        ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)
        'à une hauteur imposée 
        'balaye l'ensemble de solutions possibles en faisant varier le l'alpha pour obtenir un montant 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée

        Dim Alpha As Double

        Dim SolTrouvee As Boolean = True
        If lInitSol Then
            Solutions.Clear()
        End If

        Alpha = ALPHAMINI
        Dim kPas As Double = 0.01
        Do While Alpha <= ALPHAMAXI And SolTrouvee
            SolutionsHauteurAlphaSym(Portee, Hauteur, Alpha, MySection, EpsilonW, DecoupeK, kFinesse, lTestPossible,
                                     Solutions, False)
            Alpha = Alpha + kPas
            If lTestPossible Then SolTrouvee = (Solutions.Count = 0)
        Loop

    End Sub

    ''' <summary>
    ''' Unequal sections at a fixed diameter and total height. The post width is stepped across the
    ''' alpha-limited range, and each post is checked once, with the height split between the two
    ''' flanges by OptimiseHauteurMembrure.
    ''' </summary>
    Public Sub SolutionsDiametreHauteurNonSym(ByVal Longueur As Double, ByVal Diametre As Double, ByVal Hauteur As Double, ByVal kFinesse As Double,
                                                 ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double,
                                             ByVal lTestPossible As Boolean, ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)
        'à un diamètre et à une hauteur imposés 
        'balaye l'ensemble de solutions possibles en faisant varier l'entraxe 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée

        If lInitSol Then
            Solutions.Clear()
        End If

        'Montant
        Dim wMontantMini As Double = Max((ALPHAMINI - 1.0) * Diametre, WMONTANTMINI)
        Dim wMontantMaxi As Double = (ALPHAMAXI - 1.0) * Diametre
        Dim wMontant As Double = wMontantMini
        Dim nIter As Integer = 0
        Dim kPas As Double = kFinesse * 0.001               'Le pas en mm
        Dim WMontantDeb As Double = Floor(wMontant / kPas) * kPas           'Valeur de départ

        Dim SolTrouvee As Boolean = True
        Do While wMontant < wMontantMaxi And SolTrouvee

            wMontant = Min(Max(WMontantDeb + nIter * kPas, wMontantMini), wMontantMaxi)
            SolutionsDiametreMontantHauteurNonSym(Longueur, Diametre, wMontant, Hauteur, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW,
                                             Solutions, False)
            ' The stop test reads the whole list's count, so the list should be empty on entry
            ' when lTestPossible is used.
            If lTestPossible Then SolTrouvee = (Solutions.Count = 0)

            nIter = nIter + 1

        Loop

    End Sub
    ''' <summary>
    ''' Single check for unequal sections. OptimiseHauteurMembrure splits HTotal into two flange
    ''' heights, returned as HMemb1 (upper) and HMemb2 (lower), and a pass appends one solution.
    ''' </summary>
    Public Sub SolutionsDiametreMontantHauteurNonSym(ByVal Longueur As Double, ByVal Diametre As Double, ByVal wMontant As Double, ByVal HTotal As Double,
                                                 ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double,
                                                  ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)
        'Au Plus une solution 
        'à un diamètre et à une hauteur imposés 
        'Pas de variation du montant 

        If lInitSol Then
            Solutions.Clear()
        End If

        Dim HMemb1 As Double, HMemb2 As Double, nbOuv As Integer

        If DecoupePossibleDiametreMontantHauteurNonSym(Longueur, Diametre, wMontant, HTotal,
                                              SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW, nbOuv, HMemb1, HMemb2) Then
            'On a trouvé une solution
            AjouterSolution(Solutions, True, Diametre, Diametre, wMontant, Longueur, HMemb2, HMemb1, nbOuv)
        End If
    End Sub
    ''' <summary>
    ''' Unequal sections with fixed diameter and post. A stepped value (wMontantMax) sets a vertical
    ''' offset between the two opening axes, and both flange heights follow from it. Its growth
    ''' shrinks both heights, so the first candidate has the greatest heights.
    ''' </summary>
    Public Sub SolutionsDiametreMontantNonSym(ByVal Longueur As Double, ByVal Diametre As Double, ByVal wMontant As Double,
                                            ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double,
                                            ByVal kFinesse As Double, ByVal lTestPossible As Boolean,
                                            ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)
        'à un diamètre et à une hauteur imposés 
        'balaye l'ensemble de solutions possibles en faisant varier le montant 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée

        Dim SolTrouvee As Boolean = True
        Dim wMontantMax As Double, wMontantMini As Double, wMontantMaxi As Double
        Dim kPas As Double
        Dim DiaExt2 As Double = Diametre + wMontant
        Dim HMembSupMax As Double, HMembInfMax As Double
        Dim lGlobalPossible As Boolean, lCasInfPossible As Boolean, lCasSupPossible As Boolean
        Dim HTotal As Double

        If lInitSol Then
            Solutions.Clear()
        End If

        Dim nbOuv As Integer
        ' The count uses the post as part of the pitch and WMONTANTMINI at both ends; a span
        ' giving fewer than NombreOuverturesMini openings produces no solution at all.
        nbOuv = NombreOuvertures(Longueur, Diametre, DiaExt2, WMONTANTMINI, WMONTANTMINI)
        If nbOuv < LimitesACB.NombreOuverturesMini Then
            'on ne monte pas plus en montant => pas de solution possible    
            Exit Sub
        End If

        ' Half of the length left after the openings. For example, (10000 - 15 × 600 - 400) / 2 =
        ' 300 for 16 openings of 400 at a 600 pitch.
        Dim Checkmax As Double = (Longueur - (nbOuv - 1) * DiaExt2 - Diametre) / 2.0

        ' Step of 2 × kFinesse × 0.001, twice the base post step.
        kPas = kFinesse * 2 * 0.001
        ' The swept value starts just above DecoupeB.
        wMontantMini = DecoupeB + ResaCut                         'Valeur de départ
        wMontantMax = wMontantMini

        SolTrouvee = True
        ' The thinner of the two webs governs the slenderness check.
        Dim Tw_Min As Double = Min(SectionSup.Tw, SectionInf.Tw)

        Dim Bord_Post As Double
        ' With end-post cutting the governing edge is the wider of the post and the half leftover;
        ' otherwise it is the post itself.
        If lDecoupeEndPost Then
            Bord_Post = Max(wMontant, Checkmax)
        Else
            Bord_Post = wMontant
        End If

        'Si distance entre le rayon intérieur et la fin du post est inférieure a la distance de l'entreToile 
        'et du la fin du cadran, Point mort => Exit de fonction
        If Diametre / 2 - DecoupeB < (Bord_Post - wMontant / 2) Then Exit Sub

        ' Upper bound of the sweep, for example (400 - 200) / 2 = 100.
        wMontantMaxi = (Diametre - wMontant) / 2

        'La découpe ne doit compromettre en longueur ni la découpe du post, ni la découpe inter-toiles

        Do While wMontantMax <= wMontantMaxi And SolTrouvee

            'Tant qu'on a pas trouvé de solution recouvrante possible

            'Calcul de la distance entre l'axe du cadran supérieur  et inférieur resp. setting hauteurs membrures inf et sup
            Dim DiffVert As Double = Sqrt((Diametre / 2 - wMontantMax) ^ 2.0 - (Bord_Post - wMontant / 2) ^ 2.0)

            'setting hauteurs membrures inf et sup
            HMembSupMax = SectionSup.Ht / 2.0 + DiffVert / 2.0
            ' The vertical offset is sqrt((D/2 - wMontantMax)² - (Bord_Post - w/2)²) and each
            ' flange adds half of it. With D 400, wMontantMax 10, Bord_Post 200 and post 200:
            ' sqrt(190² - 100²) ≈ 161.6, so each flange gets Ht / 2 + 80.8.
            HMembInfMax = SectionInf.Ht / 2.0 + DiffVert / 2.0
            ' HTotal here is the web height between fillets, used only for slenderness; the global
            ' check receives the sum of the flange heights as the total height.
            HTotal = HMembSupMax + HMembInfMax - SectionSup.Tf - SectionSup.Rc - SectionInf.Tf - SectionInf.Rc
            lCasSupPossible = CasEstPossible(Longueur, HMembSupMax, SectionSup.Ht, SectionSup.Tw, DecoupeKSup, 0.0, Enu_MontantExtremites.MontantsEgaux, Diametre, Diametre + wMontant, nbOuv)
            lCasInfPossible = CasEstPossible(Longueur, HMembInfMax, SectionInf.Ht, SectionInf.Tw, DecoupeKInf, 0.0, Enu_MontantExtremites.MontantsEgaux, Diametre, Diametre + wMontant, nbOuv)
            lGlobalPossible = CasGlobalEstPossible(HMembSupMax + HMembInfMax, Diametre, HTotal, Tw_Min, EpsilonW)

            If lCasSupPossible And lCasInfPossible And lGlobalPossible Then
                ' Argument order is lower flange then upper flange, matching AjouterSolution.
                AjouterSolution(Solutions, True, Diametre, Diametre, wMontant, Longueur, HMembInfMax, HMembSupMax, nbOuv)
                If lTestPossible Or lOptimisationAssistant Then SolTrouvee = False
            End If
            ' The loop test uses <=, so a step landing exactly on wMontantMaxi is still tested.
            wMontantMax = wMontantMax + kPas

        Loop

    End Sub
    ''' <summary>
    ''' Unequal sections at a fixed diameter. The post is stepped across the alpha-limited range
    ''' with a step of 5 × kFinesse × 0.001, and the inner sweep runs for each post.
    ''' </summary>
    Public Sub SolutionsDiametreNonSym(ByVal LongueurD As Double, ByVal Diametre As Double,
                                       ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double,
                                       ByVal kFinesse As Double, ByVal lTestPossible As Boolean,
                                       ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)
        'à un diamètre et à une hauteur imposés 
        'balaye l'ensemble de solutions possibles en faisant varier l'entraxe 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée

        If lInitSol Then
            Solutions.Clear()
        End If
        'Montant
        Dim wMontantMini As Double = Max((ALPHAMINI - 1.0) * Diametre, WMONTANTMINI)
        Dim wMontantMaxi As Double = (ALPHAMAXI - 1.0) * Diametre
        Dim wMontant As Double = wMontantMini
        Dim kPas As Double = kFinesse * 5 * 0.001               'Le pas en mm
        Dim nIter As Integer = 0
        Dim WMontantDeb As Double = Floor(wMontant / kPas) * kPas           'Valeur de départ

        Dim SolTrouvee As Boolean = True
        Do While wMontant < wMontantMaxi And SolTrouvee

            wMontant = Min(Max(WMontantDeb + nIter * kPas, wMontantMini), wMontantMaxi)
            SolutionsDiametreMontantNonSym(LongueurD, Diametre, wMontant, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW,
                                             kFinesse, lTestPossible, Solutions, False)

            If lTestPossible Then SolTrouvee = (Solutions.Count = 0)

            nIter = nIter + 1

        Loop

    End Sub
    ''' <summary>
    ''' Unequal sections with a fixed post width. Alpha steps by 0.01 × kFinesse and the diameter is
    ''' w / (alpha - 1), skipped below DIAMETREMINI.
    ''' </summary>
    Public Sub SolutionsMontantNonSym(ByVal Longueur As Double, ByVal wMontant As Double,
                                       ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double,
                                       ByVal kFinesse As Double, ByVal lTestPossible As Boolean,
                                       ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)
        'à une épaisseur de montant imposée
        'balaye l'ensemble de solutions possibles en faisant varier l'alpha (Espacement)
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        Dim Alpha As Double, DiametreOri As Double
        Dim SolTrouvee As Boolean = True

        If lInitSol Then
            Solutions.Clear()
        End If

        Alpha = ALPHAMINI
        Dim kPas As Double = 0.01 * kFinesse
        Do While Alpha <= ALPHAMAXI And SolTrouvee

            'Calcul du diamètre correspondant au montant 
            DiametreOri = wMontant / (Alpha - 1)

            If DiametreOri >= DIAMETREMINI Then
                SolutionsDiametreMontantNonSym(Longueur, DiametreOri, wMontant, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW,
                                            kFinesse, lTestPossible, Solutions, False)
                If lTestPossible Then SolTrouvee = (Solutions.Count = 0)

            End If
            Alpha = Alpha + kPas

        Loop

    End Sub
    ''' <summary>
    ''' Unequal sections at a fixed alpha. The post is stepped from WMONTANTMINI to the post of the
    ''' larger of the two sections' largest diameters at this alpha, and each post fixes the
    ''' diameter as w / (alpha - 1).
    ''' </summary>
    Public Sub SolutionsAlphaNonSym(ByVal Longueur As Double, ByVal Alpha As Double, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double,
                                        ByVal kFinesse As Double, ByVal lTestPossible As Boolean,
                                        ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)
        'à un alpha imposé 
        'balaye l'ensemble de solutions possibles en faisant varier la hauteur 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        If lInitSol Then
            Solutions.Clear()
        End If

        Dim DiametreMax As Double = Max(SectionSup.DiametreMax(1, Alpha), SectionInf.DiametreMax(1, Alpha))

        Dim wMontantMini As Double = WMONTANTMINI
        Dim wMontantMaxi As Double = (Alpha - 1.0) * DiametreMax              'Valeur min du montant 
        Dim wMontant As Double = wMontantMini
        Dim nIter As Integer = 0
        Dim kPas As Double = kFinesse * 5 * 0.001                             'Le pas
        Dim wMontantDeb As Double = Floor(wMontant / kPas) * kPas           'Valeur de départ
        Dim DiametreOri As Double

        Dim SolTrouvee As Boolean = True

        Do While wMontant < wMontantMaxi And SolTrouvee

            wMontant = Min(Max(wMontantDeb + nIter * kPas, wMontantMini), wMontantMaxi)

            'Calcul du diamètre correspondant au montant 
            DiametreOri = wMontant / (Alpha - 1.0)

            'On cherche l'ensemble de toutes les solutions 
            'possibles pour un diamètre donné en faisant varier la hauteur de membrure
            SolutionsDiametreMontantNonSym(Longueur, DiametreOri, wMontant, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW,
                                                    kFinesse, lTestPossible, Solutions, False)
            If lTestPossible Then SolTrouvee = (Solutions.Count = 0)

            nIter = nIter + 1
        Loop

    End Sub
    ''' <summary>
    ''' Unequal sections with a fixed pitch. Alpha gives diameter Entraxe / alpha and post Entraxe -
    ''' diameter, and posts below WMONTANTMINI are skipped.
    ''' </summary>
    Public Sub SolutionsEntraxeNonSym(ByVal Longueur As Double, ByVal Entraxe As Double, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double,
                                        ByVal kFinesse As Double, ByVal lTestPossible As Boolean,
                                        ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)

        'à un entraxe imposé 
        'balaye l'ensemble de solutions possibles en faisant varier le montant via l'alpha 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée


        Dim wMontantMini2 As Double = WMONTANTMINI

        Dim Alpha As Double, DiametreOri As Double
        Dim SolTrouvee As Boolean = True
        Dim wMontant As Double
        If lInitSol Then
            Solutions.Clear()
        End If

        Alpha = ALPHAMINI
        Dim kPas As Double = 0.01 * kFinesse
        Do While Alpha <= ALPHAMAXI And SolTrouvee

            'Calcul du montant correspondant au diamètre imposé 
            DiametreOri = Entraxe / Alpha

            wMontant = Entraxe - DiametreOri
            If wMontant >= wMontantMini2 Then

                SolutionsDiametreMontantNonSym(Longueur, DiametreOri, wMontant, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW,
                                            kFinesse, lTestPossible, Solutions, False)

            End If
            ' The stop test runs on every alpha, including alphas whose post was skipped.
            If lTestPossible Then SolTrouvee = (Solutions.Count = 0)

            Alpha = Alpha + kPas
        Loop
    End Sub
    ''' <summary>
    ''' Unequal sections at a fixed height and alpha. The post is stepped and the diameter follows
    ''' as w / alpha - 1; the post upper bound uses the height less both DecoupeK values.
    ''' </summary>
    Public Sub SolutionsHauteurAlphaNonSym(ByVal Longueur As Double, ByVal Hauteur As Double, ByVal Alpha As Double, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double,
                                        ByVal kFinesse As Double, ByVal lTestPossible As Boolean,
                                        ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)
        'à une hauteur imposée 
        'balaye l'ensemble de solutions possibles en faisant varier le montant et en fixant l'entraxe via <Alpha>
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        If lInitSol Then
            Solutions.Clear()
        End If

        Dim DiaOri As Double, DiaExt As Double
        Dim wMontantMini As Double = Max((ALPHAMINI - 1.0) * DIAMETREMINI, WMONTANTMINI)
        Dim wMontantMaxi As Double = (ALPHAMAXI - 1.0) * (Hauteur - DecoupeKSup - DecoupeKInf)
        Dim wMontant As Double = wMontantMini
        Dim nIter As Integer = 0
        Dim kPas As Double = kFinesse * 5 * 0.001                   'Le pas en mm
        Dim wMontantDeb As Double = Floor(wMontant / kPas) * kPas           'Valeur de départ

        Dim SolTrouvee As Boolean = True

        Do While wMontant < wMontantMaxi And SolTrouvee

            wMontant = Min(Max(wMontantDeb + nIter * kPas, wMontantMini), wMontantMaxi)

            'Calcul du diamètre correspondant à un alpha imposé 
            DiaOri = wMontant / (Alpha - 1.0)
            DiaExt = DiaOri + wMontant

            ' DiaExt - DiaOri is the post itself, so the single check receives the stepped post.
            SolutionsDiametreMontantHauteurNonSym(Longueur, DiaOri, DiaExt - DiaOri, Hauteur, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW,
                                                                 Solutions, False)
            If lTestPossible Then SolTrouvee = (Solutions.Count = 0)
            nIter = nIter + 1
        Loop

    End Sub
    ''' <summary>
    ''' Unequal sections at a fixed height and pitch. Each alpha yields diameter Entraxe / alpha,
    ''' and every alpha in range is checked without a minimum-diameter filter.
    ''' </summary>
    Public Sub SolutionsHauteurEntraxeNonSym(ByVal Longueur As Double, ByVal Hauteur As Double, ByVal Entraxe As Double,
                                        ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double, ByVal kFinesse As Double, ByVal lTestPossible As Boolean,
                                        ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)
        'à une hauteur imposée 
        'balaye l'ensemble de solutions possibles en faisant varier l'alpha pour imposer l'Entraxe
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée

        Dim DiaOri As Double

        Dim SolTrouvee As Boolean = True

        If lInitSol Then
            Solutions.Clear()
        End If

        Dim Alpha As Double = ALPHAMINI
        Dim kPas As Double = 0.01 * kFinesse

        Do While Alpha <= ALPHAMAXI And SolTrouvee
            'Calcul du diamètre correspondant à  l'entraxe imposé 
            DiaOri = Entraxe / Alpha

            SolutionsDiametreMontantHauteurNonSym(Longueur, DiaOri, Entraxe - DiaOri, Hauteur, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW,
                                                             Solutions, False)
            If lTestPossible Then SolTrouvee = (Solutions.Count = 0)
            Alpha = Alpha + kPas
        Loop

    End Sub
    ''' <summary>
    ''' Unequal sections at a fixed height and post. Each alpha yields diameter w / (alpha - 1), and
    ''' every alpha in range is checked without a minimum-diameter filter.
    ''' </summary>
    Public Sub SolutionsHauteurMontantNonSym(ByVal Longueur As Double, ByVal Hauteur As Double, ByVal wMontant As Double,
                                        ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double, ByVal kFinesse As Double, ByVal lTestPossible As Boolean,
                                        ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)

        'à une hauteur imposée 
        'balaye l'ensemble de solutions possibles en faisant varier l'alpha 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        If lInitSol Then
            Solutions.Clear()
        End If

        Dim Alpha As Double = ALPHAMINI
        Dim DiaOri As Double
        Dim SolTrouvee As Boolean
        Dim kPas As Double = 0.01 * kFinesse

        SolTrouvee = True
        Do While Alpha <= ALPHAMAXI And SolTrouvee

            'Calcul du diamètre correspondant à  l'entraxe imposé 
            DiaOri = wMontant / (Alpha - 1.0)

            SolutionsDiametreMontantHauteurNonSym(Longueur, DiaOri, wMontant, Hauteur, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW,
                                                             Solutions, False)
            If lTestPossible Then SolTrouvee = (Solutions.Count = 0)
            Alpha = Alpha + kPas
        Loop

    End Sub
    ''' <summary>
    ''' Unequal sections at a fixed height. Alpha steps by 0.01 × kFinesse while strictly below
    ''' ALPHAMAXI, and each alpha runs the full post sweep of SolutionsHauteurAlphaNonSym.
    ''' </summary>
    Public Sub SolutionsHauteurNonSym(ByVal Longueur As Double, ByVal Hauteur As Double, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double,
                                        ByVal kFinesse As Double,
                                        ByVal lTestPossible As Boolean, ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lInitSol As Boolean)
        'à une hauteur imposée 
        'balaye l'ensemble de solutions possibles en faisant varier le l'alpha pour obtenir un montant 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        If lInitSol Then
            Solutions.Clear()
        End If

        Dim Alpha As Double
        Dim AlphaMini As Double = ALPHAMINI
        Dim AlphaMaxi As Double = ALPHAMAXI

        Dim iIter As Integer = 0

        'Réduction du pas pour Alpha >1 
        Dim SolTrouvee As Boolean = True
        Dim kPas As Double = kFinesse * 0.01                               'Le pas en mm

        Alpha = AlphaMini

        Do While Alpha < AlphaMaxi And SolTrouvee
            SolutionsHauteurAlphaNonSym(Longueur, Hauteur, Alpha, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW,
                                     kFinesse, lTestPossible, Solutions, False)
            If lTestPossible Then SolTrouvee = (Solutions.Count = 0)
            Alpha = Alpha + kPas
            iIter = iIter + 1
        Loop

    End Sub
#Region "Optimisation et Enveloppe"
    ''' <summary>
    ''' Splits a total height between two flanges of different profiles for a given diameter and
    ''' post. lTrouve stays False when the total lies outside the reachable range or when the
    ''' opening plus the two DecoupeK margins cannot fit. On success the two heights always sum to
    ''' HTotal.
    ''' </summary>
    Private Sub OptimiseHauteurMembrure(ByVal HTotal As Double, ByVal Diametre As Double, ByVal wMontant As Double, ByVal HtSup As Double, ByVal HtInf As Double, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double,
                                         ByRef lTrouve As Boolean, ByRef HMembSup As Double, ByRef HMembInf As Double)
        '------------- IMPOSE PAR COMPACITE ----------
        'Si la hauteur de cintre est imposée, on cherche à la respecter et donc à répartir les hauteurs de membrure au mieux 
        '---------------------------------------------
        lTrouve = False

        Dim HMemSupFabAmax As Double, HMemInfFabAmax As Double
        Dim HMemSupFabAMini As Double, HMemInfFabAMini As Double


        '-----------------------------------------------------------------------------------------------
        'Cherche les bornes pour lesquelles il est possible de trouver HMembSup et HMembInf de manière 
        'à avoir la contrainte d'égalité 
        '-----------------------------------------------------------------------------------------------
        HMemSupFabAMini = HtSup / 2.0
        HMemInfFabAMini = HtInf / 2.0

        ' Each flange can rise at most by a quarter of the chord sqrt((D - 2 × DecoupeB)² - w²)
        ' above half its profile height. With chord 400 that is 100, so a 300 profile reaches 250.
        ' Both quarters together give the half-chord used for HauteurMax in EnveloppeHauteur.
        HMemSupFabAmax = HtSup / 2.0 + Sqrt((Diametre - 2.0 * DecoupeB) ^ 2.0 - wMontant ^ 2.0) / 4.0
        HMemInfFabAmax = HtInf / 2.0 + Sqrt((Diametre - 2.0 * DecoupeB) ^ 2.0 - wMontant ^ 2.0) / 4.0


        ' HTotal must lie between the sum of the minima and the sum of the maxima, within ResaCut.
        ' Two 300 profiles with chord 400 allow totals from 300 to 500.
        If HTotal + ResaCut < HMemSupFabAMini + HMemInfFabAMini Or HTotal - ResaCut > HMemSupFabAmax + HMemInfFabAmax Then
            Exit Sub                                                'Pas de solution possible avec cette quantité 
            'de de membrure     =>  on passe à la solution suivante 
        End If

        'On a trouvé une plage qui peut convenir aux membrures 
        'Toutefois, il convient de vérifier que HMembSupFab ne donne pas une interfernece @PossibleInterference = True
        'i.e. les cadrans ne peuvent aller plus haut que la valeur de hauteur disponibile pour la récupérer
        '-------------------------------------------------------------------------------------------------------------------------------
        Dim BordPost As Double = HTotal - DecoupeKSup - DecoupeKInf

        ' The diameter must fit in the total height less both DecoupeK margins: 500 - 40 - 40 =
        ' 420 accepts a 400 opening.
        If Diametre - ResaCut > BordPost Then
            Exit Sub                                                'Pas de solution possible avec cette condition
        End If

        'Les hauteurs nécessaire à la faisabilité du découpage à la demande du FAB ne peuvent 
        'outrepassées les distances maxis supérieures et inférieures correspondant à la hauteur 
        'de la membrure fournie 
        '------------------------------------------------------------------------------------

        If DecoupeKSup + Diametre / 2.0 - ResaCut > HMemSupFabAmax Then
            Exit Sub                                                'Pas de solution possible avec cette condition
        End If

        ' Each flange's reachable maximum must cover the opening radius plus that flange's
        ' DecoupeK margin; either shortfall ends the search.
        If DecoupeKInf + Diametre / 2.0 - ResaCut > HMemInfFabAmax Then
            Exit Sub                                                'Pas de solution possible avec cette condition
        End If

        ' lTrouve is set before the heights, and every later branch assigns both heights.
        lTrouve = True

        'Si le FAB n'a pas d'interference avec les membrure , 
        'On peut dès lors essayer de repartir les hauteurs de membrure 
        'SANS problème 
        Dim ResteHauteursMembrures As Double
        'répartition initiale 
        ResteHauteursMembrures = HTotal - (HtSup + HtInf) / 2.0   'Restant

        'COMPACITE 
        'no interference
        HMembSup = HtSup / 2.0 + ResteHauteursMembrures / 2.0
        ' First split: each flange gets half its profile height plus half the remainder. For
        ' HTotal 500 with two 300 profiles the remainder is 200, giving 250 each.
        HMembInf = HtInf / 2.0 + ResteHauteursMembrures / 2.0


        Dim HMemSupMini As Double, HMemInfMini As Double
        HMemSupMini = (Diametre / 2.0) + DecoupeKSup
        HMemInfMini = (Diametre / 2.0) + DecoupeKInf
        ' The first split is kept only when each flange covers its radius plus DecoupeK. Example:
        ' profiles 400 and 300, HTotal 500, D 400, both K 40, chord 500. The split gives 275 and
        ' 225, and 225 is below the 240 required for the lower flange.
        If HMembSup < HMemSupMini - ResaCut Or HMembInf < HMemInfMini - ResaCut Then
            'Le cadran ne peut plus être placé correctement. On fait donc en sorte de maximiser son rayon en refaisant une solution
            Dim RestreMaxSup As Double
            RestreMaxSup = HMemSupFabAmax - (Diametre / 2.0) - DecoupeKSup
            Dim RestreMaxInf As Double
            RestreMaxInf = HMemInfFabAmax - (Diametre / 2.0) - DecoupeKInf
            ' Both flanges have more room than half the slack (BordPost - D) / 2, so each gets
            ' radius + own K + that half. With equal K this gives HTotal / 2 each, and in every
            ' case the sum is HTotal.
            If RestreMaxSup > ((BordPost - Diametre) / 2.0) And RestreMaxInf > ((BordPost - Diametre) / 2.0) Then
                HMembSup = Diametre / 2.0 + DecoupeKSup + ((BordPost - Diametre) / 2.0)
                HMembInf = Diametre / 2.0 + DecoupeKInf + ((BordPost - Diametre) / 2.0)
            ElseIf RestreMaxSup < RestreMaxInf Then
                HMembSup = Diametre / 2.0 + DecoupeKSup + RestreMaxSup
                HMembInf = HTotal - HMembSup
            Else
                ' In the example, the upper room is 300 - 200 - 40 = 60 and the lower room is 250
                ' - 240 = 10, while half the slack is (420 - 400) / 2 = 10. The lower flange
                ' therefore becomes 200 + 40 + 10 = 250 and the upper takes 500 - 250 = 250.
                HMembInf = Diametre / 2.0 + DecoupeKInf + RestreMaxInf
                HMembSup = HTotal - HMembInf
            End If
        End If

    End Sub

    ''' <summary>
    ''' Calls the full overload and discards dW, bW, bWEnd, HauteurTe, LInitial and xDecal; only the
    ''' verdict and nbOuv reach the caller.
    ''' </summary>
    Private Function CasEstPossible(ByVal Portee As Double, ByVal HMemb As Double, ByVal Ht As Double, ByVal Tw As Double, ByVal DecoupeK As Double, ByVal wMontantBord As Double,
                                   ByVal iK As Enu_MontantExtremites, ByVal Diametre As Double, ByVal Entraxe As Double,
                                   ByRef nbOuv As Integer) As Boolean
        Dim dummy1 As Double, dummy2 As Double, dummy3 As Double, dummy4 As Double
        Dim dummy5 As Double, dummy6 As Double
        Return CasEstPossible(Portee, HMemb, Ht, Tw, DecoupeK, wMontantBord, iK, Diametre, Entraxe, nbOuv,
                              dummy1, dummy2, dummy3, dummy4, dummy5, dummy6)
    End Function
    ''' <summary>
    ''' Checks one flange layout against every local rule: post width, alpha range, diameter-to-web
    ''' ratio, height left outside the opening, cutter clearance, minimum opening count and end-post
    ''' clearance. No check returns early, so every ByRef output is computed even when the verdict
    ''' is False.
    ''' </summary>
    Private Function CasEstPossible(ByVal Portee As Double, ByVal HMemb As Double, ByVal Ht As Double, ByVal Tw As Double, ByVal DecoupeK As Double, ByVal wMontantBord As Double,
                                   ByVal iK As Enu_MontantExtremites, ByVal Diametre As Double, ByVal Entraxe As Double,
                                   ByRef nbOuv As Integer, ByRef dW As Double, ByRef bW As Double, ByRef bWEnd As Double,
                                    ByRef HauteurTe As Double, ByRef LInitial As Double, ByRef xDecal As Double) As Boolean

        'DecoupeK et donc calculé à part 
        'définit les hauteurs minimales de découpe au niveau hyperstatique et extrémité 
        '--------------------------------------------------------------------------------------------------------------


        Dim lPossible As Boolean = True
        ' Because rW is a Single, bW carries single-precision rounding (about seven significant
        ' digits) of the corner distance.
        Dim rW As Single              'Important car en single 
        Dim Alpha As Double
        Dim DecoupeBTol As Double
        Dim wMontant As Double
        Dim WMontantOrigine As Double, WMontantExt As Double
        Dim LExt As Double

        wMontant = Entraxe - Diametre
        ' The post may undershoot WMONTANTMINI by one thousandth of its own value.
        DecoupeBTol = WMONTANTMINI / 1000
        'Je dois ajouter 2.0*DecoupeA car on en a besoin pour la découpe
        If wMontant < WMONTANTMINI - DecoupeBTol Then lPossible = False
        ' Alpha outside [ALPHAMINI, ALPHAMAXI] fails with no tolerance.
        Alpha = Entraxe / Diametre

        'Modif 2008 0701
        '---------------------------------------
        If Alpha > ALPHAMAXI Or Alpha < ALPHAMINI Then lPossible = False

        ' When enabled, the diameter over the web thickness may not exceed ValCrit90TW.
        If LimitesACB.lCritere_90_Tw Then
            If Diametre / Tw > LimitesACB.ValCrit90TW Then lPossible = False
        End If

        'Nouveau crayon 20131024 : on part du principe que l'ext est découpée et que l'entre toile stoppe au diamètre
        HauteurTe = HMemb - Diametre / 2
        ' The flange height less the opening radius must reach DecoupeK, within ResaCut.
        If HauteurTe < (DecoupeK - ResaCut) Then lPossible = False


        'No CONTACT between cutters
        'Prise en compte de l' Intersection entre le Cadran et la semelle supérieure
        'On stocke la valeur du dx vertical dW 
        'dW = hMemInfFab + hMemSupFab - WebFab - 2R
        'dW = ((H - WebFab - 2R) / 2 + dW) - (H - dW)
        dW = 2.0 * HMemb - Ht
        ' dW = 2 × HMemb - Ht; a flange lower than half its profile, beyond ResaCut, fails.
        If dW < -ResaCut Then lPossible = False
        'Prise en compte de l'interférence entre les deux couteaux 
        rW = CSng(Sqrt((wMontant ^ 2) / 4.0 + dW ^ 2.0))
        'Dégagement arrière (signé)
        bW = Diametre / 2.0 - rW
        ' bW is the radius less the corner distance. It must reach DecoupeB within ResaCut, so a
        ' larger post or a higher flange reduces it.
        If bW < (DecoupeB - ResaCut) Then lPossible = False

        'Cassure              Relationship géométrique 
        Select Case iK
            ' Counting uses the imposed width on the imposed side and WMONTANTMINI on the other;
            ' MontantsEgaux uses WMONTANTMINI on both.
            Case Enu_MontantExtremites.MontantExtremiteImpose
                WMontantExt = wMontantBord
                WMontantOrigine = WMONTANTMINI
                If wMontantBord < WMONTANTMINI - ResaCut Then lPossible = False
            Case Enu_MontantExtremites.MontantOrigineImpose
                WMontantExt = WMONTANTMINI
                WMontantOrigine = wMontantBord
                If wMontantBord < WMONTANTMINI - ResaCut Then lPossible = False
            Case Enu_MontantExtremites.MontantsEgaux
                WMontantOrigine = WMONTANTMINI
                WMontantExt = WMONTANTMINI
        End Select

        ' The count uses minimum end posts, so the real end posts computed next are at least
        ' WMONTANTMINI.
        nbOuv = NombreOuvertures(Portee, Diametre, Entraxe, WMontantOrigine, WMontantExt)

        ' A count below NombreOuverturesMini fails the case but the end computation still runs
        ' with it.
        If nbOuv < LimitesACB.NombreOuverturesMini Then
            lPossible = False

        End If

        'LInitial
        Dim hAdis As Double
        Select Case iK
            Case Enu_MontantExtremites.MontantExtremiteImpose
                hAdis = wMontantBord
                LExt = Portee - Diametre - (nbOuv - 1) * Entraxe - hAdis
            Case Enu_MontantExtremites.MontantOrigineImpose
                LExt = wMontantBord
                hAdis = Portee - Diametre - (nbOuv - 1) * Entraxe - LExt
            Case Enu_MontantExtremites.MontantsEgaux
                ' Equal ends split the leftover evenly. For example, 10000 - 400 - 15 × 600 = 600
                ' gives 300 at each end.
                LExt = (Portee - Diametre - (nbOuv - 1) * Entraxe) / 2.0
                hAdis = LExt
        End Select

        'QA20110508 Modif globale de CasEstPossibleSym
        Dim lExtreme = Min(LExt, hAdis)
        ' Same length formula as ParametresDecoupePoutreHConstante, taken with the narrower end.
        LInitial = 2 * Portee - 2 * lExtreme - Diametre - Entraxe * (nbOuv - 1.5)
        xDecal = 0
        ' The end check runs only when the narrower end is wider than a post and end-post cutting
        ' is enabled; bWEnd is written only inside this branch, otherwise the caller's value is
        ' kept.
        If lExtreme > wMontant And lDecoupeEndPost Then
            'C'est ici qu'il faut freiner le cutter
            Dim loZ As Double = Sqrt(dW ^ 2.0 + (lExtreme - wMontant / 2) ^ 2.0)
            Dim bWEnd2 As Double = Diametre / 2.0 - loZ
            bWEnd = bWEnd2
            If bWEnd2 < DecoupeB Then
                'Il faut controler

                Dim gen2Ext As Double = Sqrt((Diametre / 2.0 - DecoupeB) ^ 2.0 - dW ^ 2.0)
                ' If D/2 - DecoupeB is below dW the root is NaN and NaN >= 0 is False, so that
                ' case goes to the Else and fails.
                If gen2Ext >= 0 Then

                    Dim xDecalMax As Double = Sqrt((Diametre / 2.0 - DecoupeB) ^ 2.0 - dW ^ 2.0) - wMontant / 2
                    ' Same shift as in ParametresDecoupePoutreHConstante: end offset less the
                    ' half-chord at which clearance equals DecoupeB. For example, 400 - 100 - 210
                    ' = 90 against a limit of 110.
                    xDecal = lExtreme - wMontant / 2 - Sqrt((Diametre / 2.0 - DecoupeB) ^ 2.0 - dW ^ 2.0)
                    If xDecal > xDecalMax Then
                        'trop décalé
                        lPossible = False
                    Else
                        bWEnd2 = DecoupeB
                    End If
                Else
                    'trop décalé
                    lPossible = False
                End If
            End If

        End If

        ' A False verdict still comes with computed nbOuv, dW, bW, HauteurTe, LInitial and xDecal.
        Return lPossible

    End Function
    ''' <summary>
    ''' Height-to-diameter and web slenderness limits, each applied only when its LimitesACB switch
    ''' is on.
    ''' </summary>
    Private Function CasGlobalEstPossible(ByVal Hauteur As Double, ByVal Diametre As Double, ByVal Hw As Double, ByVal TwMin As Double, ByVal EpsilonW As Double) As Boolean
        Dim bPossible As Boolean     'Test de possibilité : retour de Function
        Dim dummy As Double

        bPossible = True
        If LimitesACB.lCritere_Ht_Sur_A0 Then
            dummy = (Hauteur / Diametre)
            ' The ratio is compared with a 0.1% relative tolerance. Hauteur 600 over diameter 400
            ' gives 1.5, which fails only if it is more than 0.1% below the minimum or above the
            ' maximum.
            If dummy / LimitesACB.ValCrit7HtsurA0MINI - 1.0 < -0.001 Then bPossible = False
            If dummy / LimitesACB.ValCrit7HtsurA0MAXI - 1.0 > 0.001 Then bPossible = False
        End If

        If LimitesACB.lCritere_ElancementAme Then
            dummy = Hw / TwMin
            ' The web height over the thinnest web must not exceed ElancementAme × EpsilonW.
            If dummy > LimitesACB.ElancementAme * EpsilonW Then bPossible = False
        End If

        Return bPossible

    End Function
    ''' <summary>
    ''' Counts the openings that fit after removing one diameter and both end posts. For example,
    ''' span 10000, diameter 400, ends 100 + 100 and pitch 600 give 1 + Floor(9400 / 600) = 1 + 15 =
    ''' 16. A pitch of zero is not guarded.
    ''' </summary>
    Public Function NombreOuvertures(ByVal Portee As Double, ByVal Diametre As Double, ByVal Entraxe As Double, ByVal wMontantOri As Double, ByVal wMontantExt As Double) As Integer
        Return CInt(1 + Floor((Portee - Diametre - (wMontantOri + wMontantExt)) / Entraxe))

    End Function
#End Region
    ''' <summary>
    ''' Passes when RCourbure reaches the minimum radius computed for this flange height; EYoung
    ''' does not enter the result.
    ''' </summary>
    Private Function CasCourbeEstPossible(ByVal RCourbure As Double, ByVal hMembInf As Double, ByVal Diametre As Double, ByVal EYoung As Double, ByVal FyInf As Double, ByVal SectionInf As Cls_Section) As Boolean
        Dim lPossible As Boolean = True
        Dim Rcourbemini As Double

        Rcourbemini = RayonMinimalCourbure(hMembInf, Diametre, FyInf, SectionInf)
        lPossible = (RCourbure >= Rcourbemini)

        Return lPossible

    End Function
    ''' <summary>
    ''' Minimum radius from the flange's tee below the opening. The tee height is the flange height
    ''' less the radius, and the section returns Vy for it. The distance hTe - Vy is scaled by
    ''' 210000 / FyInf and added to the radius before kRayonElastique is applied. With FyInf 355 the
    ''' factor is about 591.5.
    ''' </summary>
    Public Function RayonMinimalCourbure(ByVal hMembrure As Double, ByVal Diametre As Double, ByVal FyInf As Double,
                                          ByVal SectionInf As Cls_Section) As Double

        Dim hTe As Double = hMembrure - Diametre / 2.0
        Dim a, Iy, Vy As Double
        SectionInf.CaracteristiquesTe(hTe, 0, 0, Iy, a, Vy)

        Dim bVanElastique As Double = hTe - Vy

        Dim dummy As Double = Diametre / 2.0 + 210000.0 / FyInf * bVanElastique

        Return kRayonElastique * dummy

    End Function
    ''' <summary>
    ''' Packs one candidate into a new struc_SolutionDecoupe and appends it. Espacement and Alpha
    ''' are assigned only when lPoutreDroite is True; every caller in this module passes True.
    ''' </summary>
    Public Sub AjouterSolution(ByRef Solutions As List(Of struc_SolutionDecoupe),
                              ByVal lPoutreDroite As Boolean, ByVal DiaOri As Double, ByVal DiaExt As Double, ByVal wMontant As Double,
                              ByVal Portee As Double, ByVal HMembInf As Double, ByVal HMembSup As Double, ByVal nbOuv As Integer)
        Dim Solution As New struc_SolutionDecoupe        'Sert de Tampon
        Solution.DiaOri = DiaOri
        Solution.DiaExt = DiaExt
        If lPoutreDroite Then
            ' For example, DiaOri 400 with post 200 gives Espacement 600 and Alpha 1.5.
            Solution.Espacement = DiaOri + wMontant
            Solution.Alpha = Solution.Espacement / DiaOri
        End If

        Solution.Longueur = Portee
        Solution.HMembInf = HMembInf
        Solution.HMembSup = HMembSup
        Solution.nbOuv = nbOuv
        Solution.wMontant = wMontant
        Solutions.Add(Solution)           'Ajoute nouvelle solution 
    End Sub
    ''' <summary>
    ''' Copies one stored solution onto the beam: diameter, pitch and equal origin and end heights
    ''' for both flanges. It then clears and rebuilds the opening list, so IndSol must be a valid
    ''' index of SolutionsDecoupe.
    ''' </summary>
    Public Sub TransfertSolution(ByVal SolutionsDecoupe As List(Of struc_SolutionDecoupe), ByVal IndSol As Integer, ByRef MyBeam As Cls_Beam)
        'Setting des sections et des hauteurs de découpe 
        '--------------------------------------------------------------------------------
        MyBeam.Diametre = SolutionsDecoupe(IndSol).DiaOri

        MyBeam.Espacement = SolutionsDecoupe(IndSol).Espacement
        MyBeam.HMembInfOri = SolutionsDecoupe(IndSol).HMembInf
        MyBeam.HMembInfExt = SolutionsDecoupe(IndSol).HMembInf
        MyBeam.HMembSupOri = SolutionsDecoupe(IndSol).HMembSup
        MyBeam.HMembSupExt = SolutionsDecoupe(IndSol).HMembSup

        ' Origin and end total heights are the same sum, so the beam is given constant height.
        MyBeam.HauteurOri = SolutionsDecoupe(IndSol).HMembInf + SolutionsDecoupe(IndSol).HMembSup
        MyBeam.HauteurExt = SolutionsDecoupe(IndSol).HMembInf + SolutionsDecoupe(IndSol).HMembSup

        MyBeam.Ouvertures.Clear()
        'Setting des ouvertures 
        'Setting of l' LInitial, axe de découpe, ... 
        Dim Fi As Double
        Dim xPos As Double, xini As Double, xNext As Double
        Dim i As Integer

        If MyBeam.Type = 4 Then
            ' Fi is the angle subtended by one pitch on the arc, the pitch over the radius.
            Fi = MyBeam.Espacement / MyBeam.RayCourbe

            For i = 1 To SolutionsDecoupe(IndSol).nbOuv
                ' Angles are centred on zero: four openings with Fi 0.1 land at -0.15, -0.05, 0.05
                ' and 0.15.
                xPos = -(SolutionsDecoupe(IndSol).nbOuv * Fi) / 2.0 + (i - 0.5) * Fi
                MyBeam.AjouterOuverture(MyBeam.Diametre, xPos)
            Next i
        Else
            ' xini is the centre of the first opening: half the leftover plus the radius. For
            ' 10000, 16 openings, a 600 pitch and a 400 diameter it is (10000 - 9000 - 400) / 2 +
            ' 200 = 500, and the openings sit at 500, 1100, ... 9500.
            xini = (SolutionsDecoupe(IndSol).Longueur - (SolutionsDecoupe(IndSol).nbOuv - 1) * SolutionsDecoupe(IndSol).Espacement - SolutionsDecoupe(IndSol).DiaOri) / 2.0 +
                   SolutionsDecoupe(IndSol).DiaOri / 2.0
            xNext = xini
            For i = 1 To SolutionsDecoupe(IndSol).nbOuv
                xPos = xNext + (i - 1) * MyBeam.Espacement
                MyBeam.AjouterOuverture(MyBeam.Diametre, xPos)
            Next i
        End If
    End Sub

#Region "Enveloppe"
    ''' <summary>
    ''' Largest diameter of a section at the imposed alpha, or at ALPHAMINI when no alpha is
    ''' imposed.
    ''' </summary>
    Public Function DiametreMaxiEquation(ByVal MySection As Cls_Section, ByVal lAlphaImpose As Boolean, ByVal Alpha As Double) As Double
        Dim AlphaTol As Double
        If lAlphaImpose Then
            AlphaTol = Alpha
        Else
            AlphaTol = ALPHAMINI
        End If
        Return MySection.DiametreMax(1, AlphaTol)
    End Function
    ''' <summary>
    ''' Narrows the alpha range by stepping down from ALPHAMAXI and then up from ALPHAMINI by 0.01
    ''' until DecoupePossible accepts. When no alpha works, AlphaMax ends below AlphaMin, which
    ''' marks an empty range.
    ''' </summary>
    Public Sub EnveloppeAlpha(ByVal Portee As Double, ByVal lProfilIdent As Boolean, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section,
                             ByVal lDiametreImpose As Boolean, ByVal Diametre As Double,
                             ByVal lHauteurImposee As Boolean, ByVal Hauteur As Double,
                             ByVal EpsilonW As Double, ByVal DecoupeKSup As Double, ByVal DecoupeKinf As Double,
                             ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double,
                             ByVal kFinesse As Double, ByRef AlphaMax As Double, ByRef AlphaMin As Double)

        AlphaMax = ALPHAMAXI
        AlphaMin = ALPHAMINI
        Dim lBoubleEncore As Boolean
        Dim Pas As Double = 0.01

        lBoubleEncore = True
        Do While lBoubleEncore
            If DecoupePossible(Portee, lProfilIdent, SectionSup, SectionInf, lDiametreImpose, Diametre, lHauteurImposee, Hauteur,
                               True, AlphaMax, Enu_DefinitionEspacement.Alpha,
                               EpsilonW, DecoupeKSup, DecoupeKinf,
                               lCourbe, RCourbure, FyInf, kFinesse) Then

                lBoubleEncore = False
            Else
                AlphaMax = AlphaMax - Pas
                ' When AlphaMax crosses AlphaMin, the second loop tests once more, steps past, and
                ' stops.
                lBoubleEncore = (AlphaMax >= AlphaMin)
            End If
        Loop

        lBoubleEncore = True
        Do While lBoubleEncore
            If DecoupePossible(Portee, lProfilIdent, SectionSup, SectionInf, lDiametreImpose, Diametre, lHauteurImposee, Hauteur,
                               True, AlphaMin, Enu_DefinitionEspacement.Alpha,
                               EpsilonW, DecoupeKSup, DecoupeKinf,
                               lCourbe, RCourbure, FyInf, kFinesse) Then

                lBoubleEncore = False
            Else
                AlphaMin = AlphaMin + Pas
                lBoubleEncore = (AlphaMax >= AlphaMin)
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Finds the feasible diameter range. It starts from the section bounds rounded down to 0.001,
    ''' steps down from the top by 0.001, then steps up from the bottom by 0.01 and refines the
    ''' first success at 0.001.
    ''' </summary>
    Public Sub EnveloppeDiametre(ByVal Portee As Double, ByVal lProfilIdent As Boolean, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section,
                                 ByVal lHauteurImposee As Boolean, ByVal Hauteur As Double,
                                   ByVal lSpacingImpose As Boolean, ByVal Spacing As Double, ByVal DefSpacing As Enu_DefinitionEspacement,
                                   ByVal EpsilonW As Double, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double,
                                   ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double,
                                   ByVal kFinesse As Double, ByRef DiaMax As Double, ByRef DiaMin As Double)
        Dim DiaMaxSup As Double, DiaMaxInf As Double, DiaMaxAssistant As Double
        Dim DiaMiniAssistant As Double

        '--- Cas de l' Réduction optimale par l' Assistant
        '-------------------------------------------------------
        'Bornès déterminer par l'Assistant 
        DiaMaxSup = DiametreMaxiEquation(SectionSup, lSpacingImpose And DefSpacing = Enu_DefinitionEspacement.Alpha, Spacing)
        DiaMaxInf = DiametreMaxiEquation(SectionInf, lSpacingImpose And DefSpacing = Enu_DefinitionEspacement.Alpha, Spacing)
        ' The upper bound is the smaller of the two sections' maxima, while the lower bound comes
        ' from SectionSup alone.
        DiaMaxAssistant = Min(DiaMaxSup, DiaMaxInf)
        DiaMiniAssistant = SectionSup.DiametreMin(1, ALPHAMINI)
        DiaMax = ArrondiUnite(DiaMaxAssistant, 0.001)
        DiaMin = ArrondiUnite(DiaMiniAssistant, 0.001)

        Dim dummy As Double

        Dim iDeb, iFin As Integer, iDelta As Double
        Dim lBoubleEncore As Boolean, lReste As Boolean, lPremierPassage As Boolean
        Dim Pas, DMaxParErreur As Double
        DMaxParErreur = DiaMax
        Pas = 0.001                                             'Pour avoir en mm => mm 

        lBoubleEncore = True
        ' iDelta receives each scan's elapsed time in seconds from the millisecond tick count.
        iDeb = My.Computer.Clock.TickCount
        Do While lBoubleEncore
            If DecoupePossible(Portee, lProfilIdent, SectionSup, SectionInf, True, DiaMax, lHauteurImposee, Hauteur, lSpacingImpose, Spacing, DefSpacing,
                               EpsilonW, DecoupeKSup, DecoupeKInf,
                               lCourbe, RCourbure, FyInf, kFinesse) Then

                lBoubleEncore = False
            Else
                DiaMax = DiaMax - Pas
                ' If no diameter passes, DiaMax ends below DiaMin and the next scan also stops
                ' after one test.
                lBoubleEncore = DiaMax >= DiaMin
            End If
        Loop
        dummy = DMaxParErreur - DiaMax
        iFin = My.Computer.Clock.TickCount
        iDelta = (iFin - iDeb) / 1000

        iDeb = My.Computer.Clock.TickCount
        'Test pour voir si on ne peut pas monter plus haut
        lPremierPassage = True
        lReste = True

        lBoubleEncore = True
        Pas = 0.01
        Do While lBoubleEncore
            If DecoupePossible(Portee, lProfilIdent, SectionSup, SectionInf, True, DiaMin, lHauteurImposee, Hauteur, lSpacingImpose, Spacing, DefSpacing,
                               EpsilonW, DecoupeKSup, DecoupeKInf,
                               lCourbe, RCourbure, FyInf, kFinesse) Then

                lBoubleEncore = False
            Else
                DiaMin = DiaMin + Pas
                lBoubleEncore = DiaMax >= DiaMin
                ' lReste becomes False once any coarse step has failed, which enables the single
                ' refinement pass.
                lReste = False
            End If

            'Si lReste = False, c'est qu'au moins 1 découpe a été possible dans le pas et qu'on va donc investiguer
            'Concrètement => On a a une solution à t=t-1 et une autre t=t 
            'Pour trouver laquelle conserver, on doit voir si une solution antérieure à celles identifiées existe => trop lourd avec une dichotomie 
            'Donc ruse => On revient en arrière avec un pas plus petit 

            If lPremierPassage And lBoubleEncore = False And lReste = False Then
                ' After the first coarse stop following a failure, the scan steps back one 0.01
                ' step and re-scans at 0.001. A success at 200.03 therefore becomes the first
                ' passing value between 200.02 and 200.03. The same refinement also runs when the
                ' coarse scan ran out of range.
                lBoubleEncore = True
                lPremierPassage = False
                DiaMin = DiaMin - Pas

                Pas = 0.001
                Do While lBoubleEncore
                    If DecoupePossible(Portee, lProfilIdent, SectionSup, SectionInf, True, DiaMin, lHauteurImposee, Hauteur, lSpacingImpose, Spacing, DefSpacing,
                               EpsilonW, DecoupeKSup, DecoupeKInf,
                                lCourbe, RCourbure, FyInf, kFinesse) Then

                        lBoubleEncore = False
                    Else
                        DiaMin = DiaMin + Pas
                        lBoubleEncore = DiaMax >= DiaMin
                    End If
                Loop

            End If
        Loop

        iFin = My.Computer.Clock.TickCount
        iDelta = (iFin - iDeb) / 1000

    End Sub
    ''' <summary>
    ''' Finds the feasible pitch range by stepping down from the top and up from the bottom by 0.001
    ''' until DecoupePossible accepts; the pitch is passed as Spacing.
    ''' </summary>
    Public Sub EnveloppeEntraxe(ByVal Portee As Double, ByVal lProfilIdent As Boolean, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section,
                                ByVal lDiametreImpose As Boolean, ByVal Diametre As Double,
                                ByVal lHauteurImposee As Boolean, ByVal Hauteur As Double,
                                ByVal EpsilonW As Double, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double,
                                ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double,
                                ByVal kFinesse As Double, ByRef EntraxeMax As Double, ByRef EntraxeMin As Double)
        Dim lBoubleEncore As Boolean
        Dim DiametreMaxi As Double, DiametreMaxiSup As Double, DiametreMaxiInf As Double

        If lDiametreImpose Then
            EntraxeMax = ALPHAMAXI * Diametre
            ' With a fixed diameter the pitch spans ALPHAMINI × D to ALPHAMAXI × D, raised if
            ' needed so the post reaches WMONTANTMINI: 400 × 1.3 = 520 versus 400 + WMONTANTMINI.
            EntraxeMin = Max(ALPHAMINI * Diametre, Diametre + WMONTANTMINI)
        Else
            DiametreMaxiSup = DiametreMaxiEquation(SectionSup, False, 0)
            DiametreMaxiInf = DiametreMaxiEquation(SectionInf, False, 0)
            DiametreMaxi = Max(DiametreMaxiSup, DiametreMaxiInf)
            ' Without a fixed diameter the bounds come from the larger section maximum and from
            ' DIAMETREMINI.
            EntraxeMax = ALPHAMAXI * DiametreMaxi + DiametreMaxi
            EntraxeMin = Max(ALPHAMINI * DIAMETREMINI, WMONTANTMINI + DIAMETREMINI)
        End If
        EntraxeMax = ArrondiUnite(EntraxeMax, 0.001)
        EntraxeMin = ArrondiUnite(EntraxeMin, 0.001)

        Dim Pas = 0.001
        lBoubleEncore = True
        Do While lBoubleEncore
            If DecoupePossible(Portee, lProfilIdent, SectionSup, SectionInf, lDiametreImpose, Diametre, lHauteurImposee, Hauteur,
                               True, EntraxeMax, Enu_DefinitionEspacement.Spacing,
                               EpsilonW, DecoupeKSup, DecoupeKInf,
                               lCourbe, RCourbure, FyInf, kFinesse) Then

                lBoubleEncore = False
            Else
                EntraxeMax = EntraxeMax - Pas
                lBoubleEncore = EntraxeMax >= EntraxeMin
            End If
        Loop

        lBoubleEncore = True
        Do While lBoubleEncore
            If DecoupePossible(Portee, lProfilIdent, SectionSup, SectionInf, lDiametreImpose, Diametre, lHauteurImposee, Hauteur,
                               True, EntraxeMin, Enu_DefinitionEspacement.Spacing,
                               EpsilonW, DecoupeKSup, DecoupeKInf,
                               lCourbe, RCourbure, FyInf, kFinesse) Then

                lBoubleEncore = False
            Else
                EntraxeMin = EntraxeMin + Pas
                lBoubleEncore = EntraxeMax >= EntraxeMin
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Finds the feasible total-height range. It starts from half of each profile height up to the
    ''' largest height reachable with a minimum post. It then steps down from the top, refining once
    ''' at 0.001, and up from the bottom at 0.001.
    ''' </summary>
    Public Sub EnveloppeHauteur(ByVal LongueurD As Double, ByVal lProfilIdent As Boolean, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section,
                                ByVal lDiametreImpose As Boolean, ByVal Diametre As Double,
                                ByVal lSpacingImpose As Boolean, ByVal Spacing As Double, ByVal DefSpacing As Enu_DefinitionEspacement,
                                ByVal EpsilonW As Double, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double,
                                ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double,
                                ByVal kFinesse As Double, ByRef HauteurMax As Double, ByRef HauteurMin As Double)

        Dim lReste, lBoubleEncore, lBoubleSuperieur As Boolean
        ' The lowest starting height is half of each profile, for example 150 + 150 = 300.
        HauteurMin = (SectionSup.Ht / 2.0 + SectionInf.Ht / 2.0)

        If lDiametreImpose Then
            ' The top adds half the chord for a minimum post: a chord of 400 adds 200.
            HauteurMax = HauteurMin + Sqrt((Diametre - 2.0 * DecoupeB) ^ 2.0 - WMONTANTMINI ^ 2.0) / 2.0
            ' The height-to-diameter limits clip both bounds when enabled, for example a 400
            ' diameter times the maximum ratio.
            If LimitesACB.lCritere_Ht_Sur_A0 Then
                HauteurMax = Min(HauteurMax, Diametre * LimitesACB.ValCrit7HtsurA0MAXI)
                HauteurMin = Max(HauteurMin, Diametre * LimitesACB.ValCrit7HtsurA0MINI)
            End If

        Else
            Dim DiaMaxSup As Double, DiaMaxInf As Double, DiaMaxi As Double
            DiaMaxSup = DiametreMaxiEquation(SectionSup, lSpacingImpose And DefSpacing = Enu_DefinitionEspacement.Alpha, Spacing)
            DiaMaxInf = DiametreMaxiEquation(SectionInf, lSpacingImpose And DefSpacing = Enu_DefinitionEspacement.Alpha, Spacing)
            DiaMaxi = Min(DiaMaxSup, DiaMaxInf)
            ' Without a fixed diameter the chord uses the smaller of the two sections' maximum
            ' diameters.
            HauteurMax = HauteurMin + Sqrt((DiaMaxi - 2.0 * DecoupeB) ^ 2.0 - WMONTANTMINI ^ 2.0) / 2.0
        End If
        HauteurMax = ArrondiUnite(HauteurMax, 0.001)
        HauteurMin = ArrondiUnite(HauteurMin, 0.001)

        Dim Pas = 0.01
        lBoubleEncore = True
        lReste = True
        lBoubleSuperieur = True
        Do While lBoubleEncore
            If DecoupePossible(LongueurD, lProfilIdent, SectionSup, SectionInf, lDiametreImpose, Diametre, True, HauteurMax, lSpacingImpose, Spacing, DefSpacing,
                               EpsilonW, DecoupeKSup, DecoupeKInf,
                               lCourbe, RCourbure, FyInf, kFinesse) Then

                lBoubleEncore = False
            Else
                HauteurMax = HauteurMax - Pas
                ' Strict comparison: the scan stops once HauteurMax no longer exceeds HauteurMin.
                lBoubleEncore = HauteurMax > HauteurMin
                lReste = False

            End If
            ' On the first stop after any failure, the scan steps back to the last failing height,
            ' retests it, and from then on continues downward at 0.001. The refinement happens
            ' only once because lBoubleSuperieur is cleared.
            If lBoubleSuperieur And lBoubleEncore = False And lReste = False Then
                lBoubleEncore = True
                lBoubleSuperieur = False
                HauteurMax = HauteurMax + Pas
                Pas = 0.001
                If DecoupePossible(LongueurD, lProfilIdent, SectionSup, SectionInf, lDiametreImpose, Diametre, True, HauteurMax, lSpacingImpose, Spacing, DefSpacing,
                               EpsilonW, DecoupeKSup, DecoupeKInf,
                               lCourbe, RCourbure, FyInf, kFinesse) Then

                    lBoubleEncore = False
                Else
                    HauteurMax = HauteurMax - Pas
                    lBoubleEncore = HauteurMax > HauteurMin
                    lReste = False
                End If
            End If
        Loop

        lBoubleEncore = True
        Pas = 0.001
        ' The lower bound rises by 0.001 until a height passes or it meets HauteurMax.
        Do While lBoubleEncore
            If DecoupePossible(LongueurD, lProfilIdent, SectionSup, SectionInf, lDiametreImpose, Diametre, True, HauteurMin, lSpacingImpose, Spacing, DefSpacing,
                               EpsilonW, DecoupeKSup, DecoupeKInf,
                               lCourbe, RCourbure, FyInf, kFinesse) Then

                lBoubleEncore = False
            Else
                HauteurMin = HauteurMin + Pas
                lBoubleEncore = HauteurMax > HauteurMin

            End If
        Loop

    End Sub
    ''' <summary>
    ''' Finds the feasible post range. The top is the post for the smaller section's largest
    ''' diameter at ALPHAMINI stretched to ALPHAMAXI; the scans step down from it and up from
    ''' WMONTANTMINI by 0.001.
    ''' </summary>
    Public Sub EnveloppeWMontant(ByVal Portee As Double, ByVal lProfilIdent As Boolean, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section,
                               ByVal lDiametreImpose As Boolean, ByVal Diametre As Double,
                               ByVal lHauteurImposee As Boolean, ByVal Hauteur As Double,
                               ByVal EpsilonW As Double, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double,
                               ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double,
                               ByVal kFinesse As Double, ByRef wMontantMax As Double, ByRef wMontantMin As Double)

        Dim DiaMaxiAlphaMini As Double
        DiaMaxiAlphaMini = SectionSup.DiametreMax(1, ALPHAMINI)
        DiaMaxiAlphaMini = Min(DiaMaxiAlphaMini, SectionInf.DiametreMax(1, ALPHAMINI))
        wMontantMax = (ALPHAMAXI - 1) * DiaMaxiAlphaMini
        wMontantMin = WMONTANTMINI
        Dim Pas As Double = 0.001            'Pour avoir en mm => mm 

        Dim lBoubleEncore As Boolean

        lBoubleEncore = True
        Do While lBoubleEncore
            If DecoupePossible(Portee, lProfilIdent, SectionSup, SectionInf, lDiametreImpose, Diametre, lHauteurImposee, Hauteur,
                               True, wMontantMax, Enu_DefinitionEspacement.WebPost,
                               EpsilonW, DecoupeKSup, DecoupeKInf,
                               lCourbe, RCourbure, FyInf, kFinesse) Then

                lBoubleEncore = False
            Else
                wMontantMax = wMontantMax - Pas
                lBoubleEncore = wMontantMax >= wMontantMin
            End If
        Loop

        lBoubleEncore = True
        Do While lBoubleEncore
            If DecoupePossible(Portee, lProfilIdent, SectionSup, SectionInf, lDiametreImpose, Diametre, lHauteurImposee, Hauteur,
                               True, wMontantMin, Enu_DefinitionEspacement.WebPost,
                               EpsilonW, DecoupeKSup, DecoupeKInf,
                               lCourbe, RCourbure, FyInf, kFinesse) Then

                lBoubleEncore = False
            Else
                wMontantMin = wMontantMin + Pas
                lBoubleEncore = wMontantMax >= wMontantMin
            End If
        Loop

    End Sub
    ''' <summary>
    ''' Minimum curvature radius for a symmetric profile under the given constraints. With a fixed
    ''' diameter it uses either half the fixed height or a minimum tee height. Otherwise it first
    ''' finds the largest feasible diameter and derives a reference tee height from section limits.
    ''' </summary>
    Public Sub EnveloppeRayonCourbure(ByVal LongueurD As Double, ByVal MySection As Cls_Section,
                                      ByVal EpsilonW As Double, ByVal DecoupeK As Double, ByVal FyInf As Double,
                                      ByVal lDiametreImpose As Boolean, ByVal Diametre As Double,
                                      ByVal lSpacingImpose As Boolean, ByVal Spacing As Double, ByVal DefSpacing As Enu_DefinitionEspacement,
                                      ByVal lHauteurImposee As Boolean, ByVal Hauteur As Double,
                                      ByVal kFinesse As Double, ByRef RayonMin As Double)

        Dim DiaMaxi As Double, DiaMini As Double
        Dim SolDeCoupe As List(Of struc_SolutionDecoupe) = New List(Of struc_SolutionDecoupe)

        If lDiametreImpose Then
            If lHauteurImposee Then
                'Raymin hauteur = cste
                RayonMin = RayonMinimalCourbure(Hauteur / 2, Diametre, FyInf, MySection)
            Else
                'Raymin maximal : Min(Image )
                Dim HTeMin As Double = HauteurTeMinFromDiametre(Diametre, DecoupeK)
                ' The flange height passed is HTeMin + D/2, so the tee seen by RayonMinimalCourbure
                ' is HTeMin.
                RayonMin = RayonMinimalCourbure(HTeMin + Diametre / 2.0, Diametre, FyInf, MySection)
            End If
        Else
            ' The diameter scan treats both flanges as MySection and ignores curvature, so DiaMaxi
            ' reflects only straight-beam limits.
            EnveloppeDiametre(LongueurD, True, MySection, MySection, lHauteurImposee, Hauteur, lSpacingImpose, Spacing, DefSpacing,
                              EpsilonW, DecoupeK, DecoupeK, False, 0, 0,
                              kFinesse, DiaMaxi, DiaMini)
            If lHauteurImposee Then
                'On croate une pseudo-solution en diamètre et hauteur
                Dim hMembInf As Double, hMembSup As Double
                ' HauteurTeMinimale returns HTeMin in hMembInf and a reference diameter in
                ' hMembSup.
                HauteurTeMinimale(MySection, DiaMaxi, DecoupeK, EpsilonW, True, Hauteur, hMembInf, hMembSup)
                ' The flange passed is HTeMin + DiaRef / 2 with DiaRef as the diameter, so the tee
                ' height inside RayonMinimalCourbure works out to exactly HTeMin.
                RayonMin = RayonMinimalCourbure(hMembInf + hMembSup / 2.0, hMembSup, FyInf, MySection)
            Else
                'Raymin hauteur = max
                Dim HMembInf As Double, HMembSup As Double
                HauteurTeMinimale(MySection, DiaMaxi, DecoupeK, EpsilonW, False, 0, HMembInf, HMembSup)
                RayonMin = RayonMinimalCourbure(HMembInf + HMembSup / 2.0, HMembSup, FyInf, MySection)
            End If
        End If

    End Sub
    ''' <summary>
    ''' The smallest tee height is DecoupeK, raised when enabled to D × (minimum ratio - 1) / 2. For
    ''' example, a 400 diameter with ratio 1.25 gives 50.
    ''' </summary>
    Private Function HauteurTeMinFromDiametre(ByVal Diametre As Double, ByVal DecoupeK As Double) As Double
        Dim HTeMin As Double = DecoupeK
        If LimitesACB.lCritere_Ht_Sur_A0 Then
            HTeMin = Max(HTeMin, Diametre * (LimitesACB.ValCrit7HtsurA0MINI - 1) / 2)
        End If
        Return HTeMin
    End Function
    ''' <summary>
    ''' Reduces a0Max by every active limit: height ratio, web slenderness less a cutting allowance,
    ''' diameter-to-web ratio and an imposed height less 2 × DecoupeK. It then returns the tee
    ''' height that the reduced diameter leaves on the profile.
    ''' </summary>
    Private Sub HauteurTeMinimale(ByVal MySection As Cls_Section, ByVal a0Max As Double, ByVal DecoupeK As Double, ByVal EpsilonW As Double,
                                 ByVal lHauteurImposee As Boolean, ByVal HauteurImp As Double,
                                 ByRef HTeMin As Double, ByRef DiaRef As Double)
        Dim dummy As Double
        Dim a0Lim As Double = a0Max
        If LimitesACB.lCritere_Ht_Sur_A0 Then
            dummy = MySection.Ht / LimitesACB.ValCrit7HtsurA0MINI
            a0Lim = Min(a0Lim, dummy)
        End If

        If LimitesACB.lCritere_ElancementAme Then
            dummy = LimitesACB.ElancementAme * EpsilonW * MySection.Tw - Max(DecoupeC - MySection.Rc, DecoupeA)
            a0Lim = Min(a0Lim, dummy)
        End If

        If LimitesACB.lCritere_90_Tw Then
            dummy = LimitesACB.ValCrit90TW * MySection.Tw
            a0Lim = Min(a0Lim, dummy)
        End If

        If lHauteurImposee Then
            dummy = HauteurImp - 2 * DecoupeK
            a0Lim = Min(a0Lim, dummy)
        End If

        ' The tee is half of what the profile height leaves after the diameter, but at least
        ' DecoupeK: Ht 600 with a0Lim 450 gives 75.
        HTeMin = Max(DecoupeK, (MySection.Ht - a0Lim) / 2)
        DiaRef = a0Lim
    End Sub
    ''' <summary>
    ''' Returns the larger root of A·x² + B·x + C = 0 built from alpha, half the profile height less
    ''' the tee minimum, and TraitDecoupe. With alpha 1.5, A = 3 + 0.25 = 3.25. A negative
    ''' discriminant yields NaN.
    ''' </summary>
    Private Function SolutionEQ(ByVal Alpha As Double, ByVal Ht As Double, ByVal HTeMin As Double, ByVal TraitDecoupe As Double) As Double
        Dim SolEQpos As Double
        Dim Aeq, Beq, Ceq, Deq, Rhs As Double

        Rhs = Ht / 2 - HTeMin
        Aeq = 3.0 + (Alpha - 1.0) ^ 2.0
        Beq = -4.0 * (4.0 * Rhs - TraitDecoupe)
        Ceq = 16.0 * Rhs ^ 2.0 - 4.0 * TraitDecoupe ^ 2.0
        Deq = Beq ^ 2 - 4 * Aeq * Ceq
        SolEQpos = (Sqrt(Deq) - Beq) / (2.0 * Aeq)

        Return SolEQpos
    End Function
    ''' <summary>
    ''' Rounds down to a multiple of Unite: 123.4567 at 0.001 gives 123.456, and -1.2345 gives
    ''' -1.235.
    ''' </summary>
    Public Function ArrondiUnite(ByVal Valeur As Double, ByVal Unite As Double) As Double

        Return Floor(Valeur / Unite) * Unite

    End Function
#End Region

    ''' <summary>
    ''' Single feasibility entry point used by every envelope scan. It routes on which of diameter,
    ''' height and spacing are fixed and on equal or unequal profiles, and converts the spacing to a
    ''' post width where the target needs one.
    ''' </summary>
    Public Function DecoupePossible(ByVal Longueur As Double, ByVal lProfilIdent As Boolean, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section,
                                    ByVal lDiametreImpose As Boolean, ByVal Diametre As Double,
                                    ByVal lHauteurImposee As Boolean, ByVal Hauteur As Double,
                                    ByVal lSpacingImpose As Boolean, ByVal Spacing As Double, ByVal DefSpacing As Enu_DefinitionEspacement,
                                    ByVal EpsilonW As Double, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double,
                                    ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double,
                                    ByVal kFinesse As Double) As Boolean
        Dim wMontant As Double, Alphadummy As Double
        Dim iT As Double
        Dim lTrouve As Boolean = False
        Dim nbOuv As Integer = 1
        Dim HMembSup As Double, HMembInf As Double

        If lDiametreImpose Then
            If lHauteurImposee Then
                If lSpacingImpose Then
                    Select Case DefSpacing
                        Case Enu_DefinitionEspacement.Alpha
                            ' Alpha 1.5 with diameter 400 gives post 200; pitch 600 gives 600 -
                            ' 400 = 200; WebPost uses the value as is.
                            wMontant = (Spacing - 1.0) * Diametre

                        Case Enu_DefinitionEspacement.Spacing
                            wMontant = Spacing - Diametre

                        Case Enu_DefinitionEspacement.WebPost
                            wMontant = Spacing

                    End Select

                    If lProfilIdent Then
                        lTrouve = DecoupePossibleDiametreMontantHauteurSym(Longueur, Diametre, wMontant, Hauteur, SectionSup,
                                                                    EpsilonW, DecoupeKSup,
                                                                    lCourbe, RCourbure, FyInf, nbOuv)
                    Else
                        lTrouve = DecoupePossibleDiametreMontantHauteurNonSym(Longueur, Diametre, wMontant, Hauteur,
                                                                       SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW,
                                                                              nbOuv, HMembSup, HMembInf)
                    End If

                Else
                    'Spacing n'est pas imposé
                    'Découpe en fonction de la hauteur 

                    If lProfilIdent Then
                        ' The integer finesse 1 gives the finest 0.001 post step in that search.
                        lTrouve = DecoupePossibleDiametreHauteurSym(Longueur, Diametre, Hauteur, SectionSup, EpsilonW, DecoupeKSup, 1)

                    Else
                        lTrouve = DecoupePossibleDiametreHauteurNonSym(Longueur, Diametre, Hauteur, kFinesse,
                                                              SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW)
                    End If
                End If
            Else
                'Hauteur n'est pas imposé => Découpe possible en fonction de l'entraxe 
                If lSpacingImpose Then
                    Select Case DefSpacing
                        Case Enu_DefinitionEspacement.Alpha
                            wMontant = (Spacing - 1.0) * Diametre

                        Case Enu_DefinitionEspacement.Spacing
                            wMontant = Spacing - Diametre

                        Case Enu_DefinitionEspacement.WebPost
                            wMontant = Spacing

                    End Select
                    If lProfilIdent Then
                        lTrouve = DecoupePossibleDiametreMontantSym(Longueur, Diametre, wMontant, SectionSup, EpsilonW, DecoupeKSup, lCourbe, RCourbure, FyInf, kFinesse)

                    Else
                        lTrouve = DecoupePossibleDiametreMontantNonSym(Longueur, Diametre, wMontant, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW, kFinesse)
                    End If
                Else
                    'Entraxe n'est pas imposé
                    If lProfilIdent Then
                        lTrouve = DecoupePossibleDiametreSym(Longueur, Diametre, SectionSup, EpsilonW, DecoupeKSup, lCourbe, RCourbure, FyInf, kFinesse)
                    Else
                        lTrouve = DecoupePossibleDiametreNonSym(Longueur, Diametre, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW, kFinesse)
                    End If
                End If

            End If
        Else
            'Diamètre non imposé
            If lHauteurImposee Then
                If lSpacingImpose Then

                    If lProfilIdent Then
                        Select Case DefSpacing
                            Case Enu_DefinitionEspacement.Alpha
                                Alphadummy = Spacing
                                lTrouve = DecoupePossibleHauteurAlphaSym(Longueur, Hauteur, Alphadummy, SectionSup, EpsilonW, DecoupeKSup, kFinesse)

                            Case Enu_DefinitionEspacement.Spacing
                                iT = Spacing
                                lTrouve = DecoupePossibleHauteurEntraxeSym(Longueur, Hauteur, iT, SectionSup, EpsilonW, DecoupeKSup, kFinesse)

                            Case Enu_DefinitionEspacement.WebPost
                                wMontant = Spacing
                                lTrouve = DecoupePossibleHauteurMontantSym(Longueur, Hauteur, wMontant, SectionSup, EpsilonW, DecoupeKSup, kFinesse)
                        End Select

                    Else
                        Select Case DefSpacing
                            Case Enu_DefinitionEspacement.Alpha
                                Alphadummy = Spacing
                                lTrouve = DecoupePossibleHauteurAlphaNonSym(Longueur, Hauteur, Alphadummy, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW, kFinesse)

                            Case Enu_DefinitionEspacement.Spacing
                                iT = Spacing
                                lTrouve = DecoupePossibleHauteurEntraxeNonSym(Longueur, Hauteur, iT, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW, kFinesse)

                            Case Enu_DefinitionEspacement.WebPost
                                wMontant = Spacing
                                lTrouve = DecoupePossibleHauteurMontantNonSym(Longueur, Hauteur, wMontant, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW, kFinesse)
                        End Select

                    End If
                Else
                    If lProfilIdent Then
                        lTrouve = DecoupePossibleHauteurSeuleSym(Longueur, Hauteur, SectionSup, EpsilonW, DecoupeKSup, kFinesse)
                    Else
                        lTrouve = DecoupePossibleHauteurNonSym(Longueur, Hauteur, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW,
                                                          kFinesse)
                    End If
                End If
            Else
                'Si aucune donnée
                If lSpacingImpose Then
                    If lProfilIdent Then
                        Select Case DefSpacing
                            Case Enu_DefinitionEspacement.Alpha
                                Alphadummy = Spacing
                                lTrouve = DecoupePossibleAlphaSeulSym(Longueur, Alphadummy, SectionSup, EpsilonW, DecoupeKSup, lCourbe, RCourbure, FyInf, kFinesse)

                            Case Enu_DefinitionEspacement.Spacing
                                iT = Spacing
                                lTrouve = DecoupePossibleEntraxeSeulSym(Longueur, iT, SectionSup, EpsilonW, DecoupeKSup, lCourbe, RCourbure, FyInf, kFinesse)

                            Case Enu_DefinitionEspacement.WebPost
                                wMontant = Spacing
                                lTrouve = DecoupePossibleMontantSeulSym(Longueur, wMontant, SectionSup, EpsilonW, DecoupeKSup, lCourbe, RCourbure, FyInf, kFinesse)
                        End Select

                    Else
                        Select Case DefSpacing
                            Case Enu_DefinitionEspacement.Alpha
                                Alphadummy = Spacing
                                lTrouve = DecoupePossibleAlphaNonSym(Longueur, Alphadummy, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW, kFinesse)

                            Case Enu_DefinitionEspacement.Spacing
                                iT = Spacing
                                lTrouve = DecoupePossibleEntraxeNonSym(Longueur, iT, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW, kFinesse)

                            Case Enu_DefinitionEspacement.WebPost
                                wMontant = Spacing
                                lTrouve = DecoupePossibleMontantNonSym(Longueur, wMontant, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW, kFinesse)

                        End Select

                    End If
                End If
            End If
        End If
        DecoupePossible = lTrouve
    End Function

    ''' <summary>
    ''' Splits HTotal between the flanges with OptimiseHauteurMembrure, then checks each flange
    ''' locally and the whole beam globally. It fails at once if no split exists.
    ''' </summary>
    Public Function DecoupePossibleDiametreMontantHauteurNonSym(ByVal Longueur As Double, ByVal Diametre As Double, ByVal wMontant As Double, ByVal HTotal As Double,
                                                                ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double,
                                                                ByRef nbOuv As Integer, ByRef HMembSup As Double, ByRef HMembInf As Double) As Boolean
        'hMemInf + hMemSup = HTotal => 1 inconnue gérée par la relation de 2nd degré
        'On a deux inconnues => on cherche à simplifier
        'On a deux membrures => 4 inconnues 
        'hMemInf + hMemSup = HTotal => on a 3 
        'On ajoute hTe1 = hTe2 (donnée par l'utilisateur) => on a 2 inconnues 
        'S'il est impossible de remplir la première relation, on sort immédiatement => pas de sol
        '------------------------------------------------------------------------------------------'

        Dim n1 As Double, HTeSup As Double, HTeInf As Double
        Dim Tw_Min As Double

        'Calcul des caractéristiques nécessaires à la pharse de faisabilité
        '-------------------------------------------------------------------


        'NE DEVRAIT PAS ETRE ICI
        HTeSup = SectionSup.Ht                                          'Hauteur de l'aile supérieure
        ' The profile heights are what is passed as Ht to the split and to both flange checks.
        HTeInf = SectionInf.Ht                                          'Hauteur de l'aile inférieure

        '-----------------------------------------------------------------------------------------------
        'Cherche les bornes pour lesquelles il est possible de trouver hMemSupFab et hMemInfFab de manière 
        'à avoir la contrainte d'égalité 
        '-----------------------------------------------------------------------------------------------
        Dim lTest As Boolean
        OptimiseHauteurMembrure(HTotal, Diametre, wMontant, HTeSup, HTeInf, DecoupeKSup, DecoupeKInf,
                                lTest, HMembSup, HMembInf)

        If lTest = False Then
            DecoupePossibleDiametreMontantHauteurNonSym = False
        Else


            Tw_Min = Min(SectionSup.Tw, SectionInf.Tw)
            ' n1 is the web height between fillets for slenderness, the total less both flanges'
            ' Tf and Rc.
            n1 = HMembSup + HMembInf - SectionSup.Tf - SectionSup.Rc - SectionInf.Tf - SectionInf.Rc

            Dim lSupPossible As Boolean = CasEstPossible(Longueur, HMembSup, HTeSup, SectionSup.Tw, DecoupeKSup, 0,
                                                         Enu_MontantExtremites.MontantsEgaux, Diametre, Diametre + wMontant, nbOuv)

            ' Both flange checks use the same span, diameter, pitch and end rule, so the count
            ' written by the second call equals the first.
            Dim lInfPossible As Boolean = CasEstPossible(Longueur, HMembInf, HTeInf, SectionInf.Tw, DecoupeKInf, 0,
                                                         Enu_MontantExtremites.MontantsEgaux, Diametre, Diametre + wMontant, nbOuv)

            Dim lGlobalPossible As Boolean = CasGlobalEstPossible(HTotal, Diametre, n1, Tw_Min, EpsilonW)

            DecoupePossibleDiametreMontantHauteurNonSym = lSupPossible And lInfPossible And lGlobalPossible
        End If
    End Function
    ''' <summary>
    ''' Wrapper: runs the fixed-diameter-and-height sweep in test mode on a fresh list and reports
    ''' whether it found anything.
    ''' </summary>
    Public Function DecoupePossibleDiametreHauteurNonSym(ByVal Longueur As Double, ByVal Diametre As Double, ByVal Hauteur As Double, ByVal kFinesse As Double,
                                                         ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double
                                                         ) As Boolean

        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)
        'à un diamètre et à une hauteur imposés 
        'balaye l'ensemble de solutions possibles en faisant varier l'entraxe 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        SolutionsDiametreHauteurNonSym(Longueur, Diametre, Hauteur, kFinesse, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW,
                                            True, SolutionsTest, True)
        DecoupePossibleDiametreHauteurNonSym = (SolutionsTest.Count > 0)

    End Function
    ''' <summary>
    ''' Test-mode run of the unequal-section search for a fixed diameter and post; the list is
    ''' local, so the caller's solutions are untouched.
    ''' </summary>
    Public Function DecoupePossibleDiametreMontantNonSym(ByVal Longueur As Double, ByVal Diametre As Double, ByVal wMontant As Double,
                                            ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double,
                                            ByVal kFinesse As Double) As Boolean
        'à un diamètre et à une hauteur imposés 
        'balaye l'ensemble de solutions possibles en faisant varier le montant 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)


        SolutionsDiametreMontantNonSym(Longueur, Diametre, wMontant, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW,
                                          kFinesse, True, SolutionsTest, True)

        DecoupePossibleDiametreMontantNonSym = (SolutionsTest.Count > 0)
    End Function
    ''' <summary>
    ''' Test-mode nested search over posts for one diameter with unequal sections.
    ''' </summary>
    Public Function DecoupePossibleDiametreNonSym(ByVal LongueurD As Double, ByVal Diametre As Double,
                                       ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double,
                                       ByVal kFinesse As Double) As Boolean
        'à un diamètre  imposés 
        'balaye l'ensemble de solutions possibles en faisant varier le montant 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)
        SolutionsDiametreNonSym(LongueurD, Diametre, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW, kFinesse, True, SolutionsTest, True)
        DecoupePossibleDiametreNonSym = (SolutionsTest.Count > 0)

    End Function
    ''' <summary>
    ''' Test-mode search at a fixed alpha with unequal sections.
    ''' </summary>
    Public Function DecoupePossibleAlphaNonSym(ByVal Longueur As Double, ByVal Alpha As Double, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double,
                                        ByVal kFinesse As Double) As Boolean
        'à un alpha imposé 
        'balaye l'ensemble de solutions possibles en faisant varier la hauteur 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)
        SolutionsAlphaNonSym(Longueur, Alpha, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW, kFinesse, True, SolutionsTest, True)
        DecoupePossibleAlphaNonSym = (SolutionsTest.Count > 0)

    End Function
    ''' <summary>
    ''' Test-mode search at a fixed pitch with unequal sections.
    ''' </summary>
    Public Function DecoupePossibleEntraxeNonSym(ByVal Longueur As Double, ByVal Entraxe As Double, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double,
                                        ByVal kFinesse As Double) As Boolean
        'à un entraxe imposé 
        'balaye l'ensemble de solutions possibles en faisant varier le montant via l'alpha 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée

        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)
        SolutionsEntraxeNonSym(Longueur, Entraxe, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW, kFinesse, True, SolutionsTest, True)
        DecoupePossibleEntraxeNonSym = (SolutionsTest.Count > 0)

    End Function
    ''' <summary>
    ''' Test-mode search at a fixed post with unequal sections.
    ''' </summary>
    Public Function DecoupePossibleMontantNonSym(ByVal Longueur As Double, ByVal wMontant As Double,
                                       ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double,
                                       ByVal kFinesse As Double) As Boolean
        'à une épaisseur de montant imposée
        'balaye l'ensemble de solutions possibles en faisant varier l'alpha 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)
        SolutionsMontantNonSym(Longueur, wMontant, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW, kFinesse, True, SolutionsTest, True)
        DecoupePossibleMontantNonSym = (SolutionsTest.Count > 0)

    End Function
    ''' <summary>
    ''' Test-mode search at a fixed height and alpha with unequal sections.
    ''' </summary>
    Public Function DecoupePossibleHauteurAlphaNonSym(ByVal Portee As Double, ByVal Hauteur As Double, ByVal Alpha As Double, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double, ByVal kFinesse As Double) As Boolean
        'à un alpha imposé 
        'balaye l'ensemble de solutions possibles en faisant varier la hauteur 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>


        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)
        SolutionsHauteurAlphaNonSym(Portee, Hauteur, Alpha, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW, kFinesse, True, SolutionsTest, True)
        DecoupePossibleHauteurAlphaNonSym = (SolutionsTest.Count > 0)


    End Function
    ''' <summary>
    ''' Test-mode search at a fixed height and pitch with unequal sections.
    ''' </summary>
    Public Function DecoupePossibleHauteurEntraxeNonSym(ByVal Longueur As Double, ByVal Hauteur As Double, ByVal Entraxe As Double,
                                        ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double,
                                          ByVal kFinesse As Double) As Boolean
        'à une hauteur imposée 
        'balaye l'ensemble de solutions possibles en faisant varier l'alpha pour imposer l'Entraxe
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)
        SolutionsHauteurEntraxeNonSym(Longueur, Hauteur, Entraxe, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW, kFinesse, True, SolutionsTest, True)
        DecoupePossibleHauteurEntraxeNonSym = (SolutionsTest.Count > 0)


    End Function
    ''' <summary>
    ''' Test-mode search at a fixed height and post with unequal sections.
    ''' </summary>
    Public Function DecoupePossibleHauteurMontantNonSym(ByVal Longueur As Double, ByVal Hauteur As Double, ByVal wMontant As Double,
                            ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double, ByVal kFinesse As Double) As Boolean
        'à une hauteur imposée 
        'balaye l'ensemble de solutions possibles en faisant varier l'alpha 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée 


        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)
        SolutionsHauteurMontantNonSym(Longueur, Hauteur, wMontant, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW, kFinesse, True, SolutionsTest, True)
        DecoupePossibleHauteurMontantNonSym = (SolutionsTest.Count > 0)


    End Function
    ''' <summary>
    ''' Test-mode search at a fixed height with unequal sections; it runs the widest nested sweep of
    ''' these wrappers.
    ''' </summary>
    Public Function DecoupePossibleHauteurNonSym(ByVal Longueur As Double, ByVal Hauteur As Double,
                                        ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal DecoupeKSup As Double, ByVal DecoupeKInf As Double, ByVal EpsilonW As Double,
                                        ByVal kFinesse As Double) As Boolean
        'à une hauteur imposée 
        'balaye l'ensemble de solutions possibles en faisant varier le l'alpha pour obtenir un montant 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)

        SolutionsHauteurNonSym(Longueur, Hauteur, SectionSup, SectionInf, DecoupeKSup, DecoupeKInf, EpsilonW,
                                        kFinesse, True, SolutionsTest, True)
        DecoupePossibleHauteurNonSym = (SolutionsTest.Count > 0)

    End Function
    ''' <summary>
    ''' Test-mode run of the symmetric fixed-diameter-and-height search; iFinesse scales its post
    ''' step.
    ''' </summary>
    Public Function DecoupePossibleDiametreHauteurSym(ByVal Portee As Double, ByVal Diametre As Double, ByVal Hauteur As Double,
                                        ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                                        ByVal iFinesse As Integer) As Boolean
        'à un diamètre et à une hauteur imposés 
        'balaye l'ensemble de solutions possibles en faisant varier l'entraxe 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        '-----------------------------------------------------------------------------------------------
        'Cherche les bornes pour lesquelles il est possible de trouver hMemSupFab et hMemInfFab de manière 
        'à avoir la contrainte d'égalité 
        '-----------------------------------------------------------------------------------------------
        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)
        DecoupePossibleDiametreHauteurSym = False
        SolutionsDiametreHauteurSym(Portee, Diametre, Hauteur, MySection, EpsilonW, DecoupeK, iFinesse,
                                    True, SolutionsTest, True)

        DecoupePossibleDiametreHauteurSym = (SolutionsTest.Count > 0)

    End Function
    ''' <summary>
    ''' Steps the post across the alpha-limited range for one diameter and stops at the first post
    ''' the fixed-post test accepts.
    ''' </summary>
    Public Function DecoupePossibleDiametreSym(ByVal Portee As Double, ByVal Diametre As Double,
                                          ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                                          ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double,
                                          ByVal kFinesse As Double) As Boolean
        'à un diamètre imposés 
        'balaye l'ensemble de solutions possibles en faisant varier le montant 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée

        Dim wMontantMax As Double
        Dim WMontantMini As Double
        Dim wMontantMaxi As Double
        Dim kPas As Double
        Dim WMontantDeb As Double
        Dim iIter As Integer
        Dim lTrouve As Boolean

        WMontantMini = Max((ALPHAMINI - 1) * Diametre, WMONTANTMINI)
        wMontantMaxi = (ALPHAMAXI - 1.0) * Diametre
        wMontantMax = WMontantMini
        iIter = 0
        kPas = kFinesse * 0.001        'Le pas en mm
        lTrouve = True
        WMontantDeb = Floor(wMontantMax / kPas) * kPas

        Dim lPossible As Boolean = False

        Do While wMontantMax < wMontantMaxi And lTrouve


            wMontantMax = Min(Max(WMontantDeb + iIter * kPas, WMontantMini), wMontantMaxi)
            If DecoupePossibleDiametreMontantSym(Portee, Diametre, wMontantMax, MySection, EpsilonW, DecoupeK, lCourbe, RCourbure, FyInf, kFinesse) Then
                lTrouve = False
                lPossible = True

            End If
            iIter = iIter + 1
        Loop
        DecoupePossibleDiametreSym = lPossible
    End Function

    ''' <summary>
    ''' Single check with both flanges at HTotal / 2; no split or sweep is needed because the
    ''' profiles are equal.
    ''' </summary>
    Public Function DecoupePossibleDiametreMontantHauteurSym(ByVal Portee As Double, ByVal Diametre As Double, ByVal wMontant As Double, ByVal HTotal As Double,
                                                          ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                                                          ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double, ByRef nbOuv As Integer) As Boolean
        'à un diamètre et à une hauteur imposés 
        'balaye l'ensemble de solutions possibles en faisant varier l'entraxe 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        '-----------------------------------------------------------------------------------------------
        'Cherche les bornes pour lesquelles il est possible de trouver hMemSupFab et hMemInfFab de manière 
        'à avoir la contrainte d'égalité 
        '-----------------------------------------------------------------------------------------------
        Dim lCasPossible As Boolean
        Dim lGlobalPossible As Boolean
        DecoupePossibleDiametreMontantHauteurSym = False
        'Calcul de la hauteur de memebrure
        Dim HMembrure As Double = HTotal / 2.0
        Dim fU, Tfmin As Double, tW As Double, rC As Double
        Dim lCourbePossible As Boolean

        fU = MySection.Ht
        tW = MySection.Tw
        Tfmin = MySection.Tf
        rC = MySection.Rc
        lCasPossible = CasEstPossible(Portee, HMembrure, fU, tW, DecoupeK, 0, Enu_MontantExtremites.MontantsEgaux, Diametre, Diametre + wMontant, nbOuv)

        ' The web height for slenderness is the total less two flange thicknesses and two fillets,
        ' for example 600 - 30 - 40 = 530.
        lGlobalPossible = CasGlobalEstPossible(HTotal, Diametre, HTotal - 2 * Tfmin - 2 * rC, tW, EpsilonW)

        If lCourbe Then
            lCourbePossible = CasCourbeEstPossible(RCourbure, HMembrure, Diametre, 210000.0, FyInf, MySection)
            DecoupePossibleDiametreMontantHauteurSym = lCasPossible And lGlobalPossible And lCourbePossible
        Else
            DecoupePossibleDiametreMontantHauteurSym = lCasPossible And lGlobalPossible
        End If
    End Function

    ''' <summary>
    ''' Test-mode run of the section-driven sweep for a fixed diameter and post on a local list.
    ''' </summary>
    Public Function DecoupePossibleDiametreMontantSym(ByVal Portee As Double, ByVal Diametre As Double, ByVal wMontant As Double,
                                            ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                                            ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double,
                                            ByVal kFinesse As Double) As Boolean
        'à un diamètre et à une hauteur imposés 
        'balaye l'ensemble de solutions possibles en faisant varier le montant 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        Dim bPossible As Boolean = False

        Dim cursol As New List(Of struc_SolutionDecoupe)
        SolutionsDiametreMontantSym(Portee, Diametre, wMontant, MySection, EpsilonW, DecoupeK, lCourbe, RCourbure, FyInf, kFinesse, True, cursol, True)
        bPossible = (cursol.Count > 0)

        Return bPossible

    End Function
    ''' <summary>
    ''' Test-mode search at a fixed alpha for a symmetric profile.
    ''' </summary>
    Public Function DecoupePossibleAlphaSeulSym(ByVal Portee As Double, ByVal Alpha As Double, ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                              ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double, ByVal kFinesse As Double) As Boolean
        'Entrée : Une ouverture sur une poutre symétrique non courbe 
        'à un alpha imposé 
        'balaye l'ensemble de solutions possibles en faisant varier la hauteur 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)
        SolutionsAlphaSeulSym(Portee, Alpha, MySection, EpsilonW, DecoupeK, lCourbe, RCourbure, FyInf, kFinesse, True, SolutionsTest, True)
        DecoupePossibleAlphaSeulSym = (SolutionsTest.Count > 0)

    End Function
    ''' <summary>
    ''' Test-mode search at a fixed height and alpha for a symmetric profile.
    ''' </summary>
    Public Function DecoupePossibleHauteurAlphaSym(ByVal Portee As Double, ByVal Hauteur As Double, ByVal Alpha As Double, ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                                                ByVal kFinesse As Double) As Boolean
        'à un alpha imposé 
        'balaye l'ensemble de solutions possibles en faisant varier la hauteur 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)
        SolutionsHauteurAlphaSym(Portee, Hauteur, Alpha, MySection, EpsilonW, DecoupeK, kFinesse, True, SolutionsTest, True)
        DecoupePossibleHauteurAlphaSym = (SolutionsTest.Count > 0)


    End Function
    ''' <summary>
    ''' Test-mode search at a fixed height and pitch for a symmetric profile.
    ''' </summary>
    Public Function DecoupePossibleHauteurEntraxeSym(ByVal Portee As Double, ByVal Hauteur As Double, ByVal Entraxe As Double, ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                                                ByVal kFinesse As Double) As Boolean
        'à une hauteur imposée 
        'balaye l'ensemble de solutions possibles en faisant varier l'alpha pour imposer l'Entraxe
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)
        SolutionsHauteurEntraxeSym(Portee, Hauteur, Entraxe, MySection, EpsilonW, DecoupeK, kFinesse, True, SolutionsTest, True)
        DecoupePossibleHauteurEntraxeSym = (SolutionsTest.Count > 0)

    End Function
    ''' <summary>
    ''' Test-mode search at a fixed height and post for a symmetric profile.
    ''' </summary>
    Public Function DecoupePossibleHauteurMontantSym(ByVal Portee As Double, ByVal Hauteur As Double, ByVal wMontant As Double,
                                                    ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double, ByVal kFinesse As Double) As Boolean
        'à une hauteur imposée 
        'balaye l'ensemble de solutions possibles en faisant varier l'alpha 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée

        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)
        SolutionsHauteurMontantSym(Portee, Hauteur, wMontant, MySection, EpsilonW, DecoupeK, kFinesse, True, SolutionsTest, True)
        DecoupePossibleHauteurMontantSym = (SolutionsTest.Count > 0)

    End Function
    ''' <summary>
    ''' Test-mode search at a fixed post for a symmetric profile.
    ''' </summary>
    Public Function DecoupePossibleMontantSeulSym(ByVal Portee As Double, ByVal wMontant As Double,
                                        ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                                        ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double, ByVal kFinesse As Double) As Boolean
        'à une épaisseur de montant imposée
        'balaye l'ensemble de solutions possibles en faisant varier l'alpha 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)
        SolutionsMontantSeulSym(Portee, wMontant, MySection, EpsilonW, DecoupeK, lCourbe, RCourbure, FyInf, kFinesse, True, SolutionsTest, True)
        DecoupePossibleMontantSeulSym = (SolutionsTest.Count > 0)

    End Function
    ''' <summary>
    ''' Test-mode search at a fixed pitch for a symmetric profile.
    ''' </summary>
    Public Function DecoupePossibleEntraxeSeulSym(ByVal Portee As Double, ByVal Entraxe As Double, ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                                        ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal FyInf As Double, ByVal kFinesse As Double) As Boolean
        'à un entraxe imposé 
        'balaye l'ensemble de solutions possibles en faisant varier le montant via l'alpha 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>
        'Si <lTestPossible> est à Vrai, la lity comprendra au plus une solution et la boucle se terminera dès que cette dernière est trouvée

        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)
        SolutionsEntraxeSeulSym(Portee, Entraxe, MySection, EpsilonW, DecoupeK, lCourbe, RCourbure, FyInf, kFinesse, True, SolutionsTest, True)
        DecoupePossibleEntraxeSeulSym = (SolutionsTest.Count > 0)

    End Function

    ''' <summary>
    ''' Test-mode search at a fixed height for a symmetric profile; it nests the alpha and post
    ''' sweeps.
    ''' </summary>
    Public Function DecoupePossibleHauteurSeuleSym(ByVal Portee As Double, ByVal Hauteur As Double,
                                            ByVal MySection As Cls_Section, ByVal EpsilonW As Double, ByVal DecoupeK As Double,
                                            ByVal kFinesse As Double) As Boolean
        'à une hauteur imposée 
        'balaye l'ensemble de solutions possibles en faisant varier le l'alpha pour obtenir un montant 
        'Retourne toutes les solutions trouvées dans la lity <SolutionsDecoupe>

        Dim SolutionsTest As New List(Of struc_SolutionDecoupe)
        SolutionsHauteurSeuleSym(Portee, Hauteur, MySection, EpsilonW, DecoupeK, kFinesse, True, SolutionsTest, True)
        DecoupePossibleHauteurSeuleSym = (SolutionsTest.Count > 0)

    End Function

    ''' <summary>
    ''' Opening count by whole pitches, less iCutCells. With lMemeExt the length is simply divided
    ''' by the pitch. Otherwise the length is first shortened by wGauche less half a post.
    ''' </summary>
    Public Function GetNombreOuvertures(ByVal Longueur As Double, ByVal Entraxe As Double, ByVal lMemeExt As Boolean,
                    ByVal Diametre As Double,
                    ByVal wGauche As Double, ByVal iCutCells As Integer) As Integer

        Dim nbOuv As Integer

        If lMemeExt Then
            ' For example, 10000 / 600 = 16.67 floors to 16 openings.
            nbOuv = CInt(Floor(Longueur / Entraxe)) - iCutCells

        Else
            Dim Resteg As Double = Entraxe - Diametre
            ' With pitch 600 and diameter 400 the post is 200; wGauche 300 shortens the length by
            ' 300 - 100 = 200.
            Dim LOriFab = Longueur - (wGauche - Resteg / 2.0)
            nbOuv = CInt(Floor(LOriFab / Entraxe)) - iCutCells

        End If

        Return nbOuv
    End Function


End Module
