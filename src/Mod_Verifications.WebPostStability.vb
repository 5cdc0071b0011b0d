Partial Module Mod_Verifications

    ' Procedure de vérification de la résistance au cisaillement des montants mixte en ELU
    Public Sub CritereELUCisaillementMontantMixte(ByRef MyBeam As Cls_Beam,
                                                  ByVal iComb As Integer,
                                                  ByVal NmInf(,) As Double,
                                                  ByVal FySup As Double, ByVal FyInf As Double,
                                                  ByVal lIncendie As Boolean, ByVal lTemp As Boolean, ByVal kyTemp As Double)

        'Déclaration des variables propres à la procédure
        Dim iM As Integer
        ' Hauteur does not hold a height here: for each post it is set to the change of the
        ' lower-chord axial force across that post. Entraxe is the solid width between two
        ' openings. Both are passed to CheckCisaillementUnMontant.
        Dim Hauteur, Entraxe As Double
        Dim NmG, NmD As Double
        Dim GammaM0 As Double
        ' VRdD and VRdF are both filled by CheckCisaillementUnMontant for each post, and only the
        ' larger of the two is kept, so the order in which that routine fills them does not matter
        ' here.
        Dim VRdD As Double
        Dim VRdF As Double
        Dim VEdM As Double
        Dim Ratio As Double
        ' kyAS divides the ratio below. It is kyTemp only when lTemp is set and 1.0 otherwise, so
        ' cold checks are not scaled.
        Dim kyAS As Double

        'Initialisation des variables propres à la procédure
        If lTemp Then kyAS = kyTemp Else kyAS = 1.0

        'Vérification si le logiciel est en phase incendie
        If lIncendie Or lTemp Then
            ' Either fire flag selects GammaMFeu. A temperature-only run (lTemp without lIncendie)
            ' therefore uses the fire partial factor but still writes its results into the normal
            ' Verifications(0) tables.
            GammaM0 = MyBeam.Gamma.GammaMFeu
        Else
            GammaM0 = MyBeam.Gamma.GammaM0
        End If 'lIncendie

        'Largeur des montants
        Entraxe = MyBeam.Espacement - MyBeam.Diametre

        ' Boucle sur les montants de la poutre
        For iM = 0 To MyBeam.Ouvertures.Count - 2
            ' Posts are numbered by the opening on their right: iM runs from 0 to Count-2, so the
            ' post between openings iM and iM+1 is post iM+1. With fewer than two openings the
            ' body never runs and nothing is stored.
            If MyBeam.EstVraiMontant(iM + 1) Then
                'Détermination des caractéristiques du montant
                Dim hWebSup As Double = MyBeam.SectionSup.Tw ' Epaisseur de l'ame sup
                ' Both values are web thicknesses of the upper and lower sections, passed in that
                ' order to the shear routine.
                Dim hWebInf As Double = MyBeam.SectionInf.Tw ' Epaisseur de l'ame inferieure

                ' Column 1 of NmInf is the value on the right side of an opening and column 0 the
                ' left side, so this pair brackets the post. For example, NmG = -100 and NmD = 150
                ' give Hauteur = 250.
                NmG = NmInf(iM, 1)
                NmD = NmInf(iM + 1, 0)
                Hauteur = NmD - NmG

                'Calcul effort tranchant resistant du montant
                Call CheckCisaillementUnMontant(Entraxe, hWebSup, hWebInf, Hauteur, FySup, FyInf, GammaM0, VRdF, VRdD)
                ' The larger output becomes the ratio, and dividing by kyAS raises it under
                ' temperature. For example, 0.8 with kyTemp = 0.6 gives 1.333.
                VEdM = System.Math.Max(VRdF, VRdD)

                If lIncendie Then
                    ' In fire only the governing post is kept. The stored criterion is overwritten
                    ' only by a strictly larger ratio, and no per-post table entry is written.
                    Ratio = VEdM / kyAS
                    'Coordonnées du ratio max de la poutre en situation Feu
                    If Ratio > MyBeam.VerificationsFeu.CisaillementMontant.Critere Then
                        ' Massivite is 2 divided by the thinner web thickness, the section factor
                        ' of a plate heated on both faces. For example, webs of 0.008 and 0.010
                        ' give 2/0.008 = 250.
                        Dim Massivite As Double
                        'Massiveté du montant
                        Massivite = 2.0 / System.Math.Min(MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw)
                        ' Criterion, combination, post number iM+1 and section factor are written
                        ' together, so they always describe the same governing case. Classe is
                        ' reset to 0 for this check.
                        MyBeam.VerificationsFeu.CisaillementMontant.Critere = Ratio
                        MyBeam.VerificationsFeu.CisaillementMontant.IndicesMax.iCombinaison = iComb
                        MyBeam.VerificationsFeu.CisaillementMontant.IndicesMax.iReference = iM + 1
                        MyBeam.VerificationsFeu.CisaillementMontant.Massivete = Massivite
                        MyBeam.VerificationsFeu.CisaillementMontant.Classe = 0
                    End If
                Else
                    Ratio = VEdM / kyAS
                    ' Cold results always go into Verifications(0). Every ratio is stored at row
                    ' iComb, column iM, while the envelope and its indices change only on a
                    ' strictly larger ratio, so ties keep the earliest combination and post.
                    MyBeam.Verifications(0).tabELURatioShearMontant(iComb, iM) = Ratio
                    If MyBeam.Verifications(0).ELUCisaillementMontant < Ratio Then
                        MyBeam.Verifications(0).ELUCisaillementMontant = Ratio
                        MyBeam.Verifications(0).IndiceELUShearMontant.iCombinaison = iComb
                        MyBeam.Verifications(0).IndiceELUShearMontant.iReference = iM + 1
                    End If
                End If

            End If 'MyBeam.EstVraiMontant(iM + 1)
        Next
    End Sub

    Public Function KappaReserveFlambementMontant(ByVal Psi As Double) As Double

        Dim Kappa As Double

        ' The result is 1 + 0.625(Psi - 0.3) clamped to [1, 1.25]. Psi of 0.3 or below gives 1,
        ' Psi = 0.5 gives 1.125, and Psi of 0.7 or above gives 1.25. Callers divide by Kappa times
        ' the design stress, so the ratio drops by at most 20 percent.
        Kappa = 1.0 + (0.625 * (Psi - 0.3))
        If Kappa < 1.0 Then Kappa = 1
        If Kappa > 1.25 Then Kappa = 1.25
        KappaReserveFlambementMontant = Kappa

    End Function

    'Fonction donnant l'effort tranchant critique d'un montant,
    ' à partir des données géométriques
    Public Function EffortTranchantCritiqueMontant(ByVal Alpha As Double,
                                                   ByVal tW As Double,
                                                   ByVal hW As Double,
                                                   ByVal wMontant As Double,
                                                   ByVal Diametre As Double,
                                                   ByVal EYoung As Double) As Double

        ' A fitted expression in two geometric parameters gives a critical shear for one post.
        ' Thickness and post width are converted below from metres to millimetres; Diametre and hW
        ' enter only as ratios.
        Dim VRd As Double
        Dim tW_mm As Double = tW * 1000
        Dim WMontant_mm As Double = wMontant * 1000
        ' E1 needs hW/Diametre above 0.5 and E2 needs Alpha above 1. At either limit the division
        ' gives infinity, and below it Math.Sqrt returns NaN, which carries through to the result.
        Dim Lambda As Double = hW / Diametre
        Dim E1 As Double = 1 / Math.Sqrt(Lambda - 0.5)
        Dim E2 As Double
        E2 = 1 / System.Math.Sqrt(Alpha - 1)
        ' DiamMt is opening diameter over web thickness, dimensionless because both are in the
        ' same unit.
        Dim DiamMt As Double = Diametre / tW
        Dim Ai, Bi As Double
        Dim xAi, yAi, zAi, pentAi, cAi, kLTAi, kss As Double
        ' The fitted constants are combined linearly. Ai depends on E1 and E2, while Bi also has
        ' an E1·E2 product term and is later multiplied by the thickness in millimetres.
        xAi = -0.2503
        yAi = 0.1901
        zAi = 0.1314
        pentAi = 0.0007611
        cAi = -0.0004279
        kLTAi = -0.000019205
        kss = -0.00024

        Ai = xAi + (yAi * E2) + (zAi * E1)
        Bi = pentAi + (cAi * E2) + (kLTAi * E1) + (kss * E1 * E2)

        Dim Coeff As Double
        ' Coeff is pi²·E·w·t/(D/t)² with w and t in millimetres, cast through CSng to single
        ' precision. For example, E = 210000, w = 0.1 m, t = 0.01 m and D = 0.5 m give 9.8696 ×
        ' 210000 × 100 × 10 / 2500 ≈ 829000.
        Coeff = CSng(System.Math.PI ^ 2 * EYoung * WMontant_mm * tW_mm / DiamMt ^ 2)
        ' The critical shear grows linearly with the thickness in millimetres through Ai +
        ' Bi·tW_mm.
        VRd = Coeff * (Ai + (Bi * tW_mm))

        Return VRd

    End Function

    'Fonction donnant l'effort normal critique d'un montant,
    ' à partir des données géométriques
    Public Function EffortNormalCritiqueMontant(ByVal Alpha As Double,
                                                ByVal tW As Double,
                                                ByVal hW As Double,
                                                ByVal wMontant As Double,
                                                ByVal Diametre As Double,
                                                ByVal EYoung As Double) As Double

        ' The critical axial force of a post follows the same scheme as the critical shear:
        ' millimetre conversion, the same E1 and E2, and a different set of fitted constants.
        Dim NRd As Double
        Dim tW_mm As Double = tW * 1000
        Dim WMontant_mm As Double = wMontant * 1000
        Dim Lambda As Double = hW / Diametre
        ' The same preconditions apply: hW/Diametre above 0.5 and Alpha above 1, otherwise the
        ' result is infinity or NaN.
        Dim E1 As Double = 1 / Math.Sqrt(Lambda - 0.5)
        Dim E2 As Double = 1 / Math.Sqrt(Alpha - 1)

        Dim DiamMt As Double = Diametre / tW
        Dim Ai, Bi As Double
        Dim xAi, yAi, zAi, pentAi, cAi, kllAi, kl1Ai, kl2Ai As Double
        xAi = 0.476
        yAi = -0.2208
        zAi = (-0.1615)
        pentAi = 0.2239
        cAi = (-0.002693)
        kllAi = 0.002057
        kl1Ai = 0.002238
        kl2Ai = -0.002158

        ' Here E2 appears only squared, i.e. as 1/(Alpha - 1), and Ai also has a term linear in
        ' Alpha itself.
        Ai = xAi + yAi * Alpha + zAi * E1 + pentAi * E1 * E2 * E2
        Bi = cAi + kllAi * E2 * E2 + kl1Ai * E1 + kl2Ai * E1 * E2 * E2

        Dim Coeff As Double
        ' Unlike the shear version, Coeff keeps full double precision.
        Coeff = System.Math.PI ^ 2 * EYoung * WMontant_mm * tW_mm / DiamMt ^ 2
        NRd = Coeff * (Ai + ((Bi * tW_mm)))

        Return NRd

    End Function

    'Procédure donnant d'une part pour une section (supérieure ou inférieure)
    ' la moitié de la largeur de l'ouverture et d'autre part la position du moment maximal
    ' du montant à partir du facteur d'ouverture
    Public Sub SectionCritiqueMontant(ByVal Diametre As Double,
                                      ByVal Alpha As Double,
                                      ByRef dW As Double,
                                      ByRef LargW As Double)

        ' dW, the height of the maximum post moment from the opening centre, is a fraction of D/2
        ' that depends only on Alpha. For Alpha = 1.5 the fraction is sqrt((4.8023 - 2 - 2.25)/2)
        ' = 0.5255, so dW = 0.2627 D. The fraction tends to 1 as Alpha grows but stays below it,
        ' so the next square root stays real.
        dW = (Diametre / 2) * Math.Sqrt((Math.Sqrt(Alpha ^ 4 + 8 * Alpha ^ 2) - 2 - Alpha ^ 2) / 2)
        ' LargW is the spacing Alpha·D minus the width of the circular opening at height dW, i.e.
        ' the solid post width there. For Alpha = 1.5 it is D(1.5 - sqrt(1 - 0.5255²)) = 0.6492 D.
        LargW = Diametre * (Alpha - Math.Sqrt(1 - (2 * dW / Diametre) ^ 2))

    End Sub

    'Procédure donnant à partir de la géométrie de l'ouverture
    ' et du chargement appliqué, les contraintes principales du montant
    ' en MPa
    Public Sub ContraintesPrincipalesMontant(ByVal Vhm As Double,
                                             ByVal Mhm As Double,
                                             ByVal dW As Double,
                                             ByVal LargW As Double,
                                             ByVal Diametre As Double,
                                             ByVal tWSup As Double,
                                             ByVal tWInf As Double,
                                             ByRef SigmaWSup As Double,
                                             ByRef SigmaWInf As Double)

        ' Both stresses use the elastic formula 6(V·dW ∓ M)/(LargW²·t·(1 - 4(dW/D)²)), where the
        ' last factor is the squared ratio of the opening width at dW to D. Dividing by 10^6 turns
        ' N and m into MPa.
        Dim Numerateur1, Numerateur2 As Double
        Dim Denominateur1, Denominateur2 As Double
        Dim ConvMMeToN As Double = 1000 * 1000 'Conversion en MPa

        ' The moment is subtracted on the upper side and added on the lower side, so a positive
        ' Mhm lowers the upper stress and raises the lower one. For example, Vhm·dW = 10 and Mhm =
        ' 4 give numerators 6 and 14.
        Numerateur1 = Vhm * dW - Mhm
        Numerateur2 = Vhm * dW + Mhm
        Denominateur1 = LargW ^ 2 * tWSup * (1 - 4 * (dW / Diametre) ^ 2)
        Denominateur2 = LargW ^ 2 * tWInf * (1 - 4 * (dW / Diametre) ^ 2)
        SigmaWSup = 6 * Numerateur1 / Denominateur1 / ConvMMeToN
        SigmaWInf = 6 * Numerateur2 / Denominateur2 / ConvMMeToN

        ' Only magnitudes are returned, so the sign convention of Vhm and Mhm decides which side
        ' governs but never gives a negative stress.
        SigmaWSup = System.Math.Abs(SigmaWSup)
        SigmaWInf = System.Math.Abs(SigmaWInf)

    End Sub

    'Fonction renvoyant la valeur maximale en valeur absolue de l'effort
    'normal d'une poutre se trouvant sous un linteau ou une allege
    Public Function EffortNormalModule(ByVal NmG As Double, ByVal NmD As Double) As Double

        ' One axial force is chosen from the two side values. Opposite signs give the larger
        ' value, e.g. (-50, 30) gives 30. A left value below 0.1 in magnitude gives the right
        ' value, e.g. (0.05, 80) gives 80. Otherwise the smaller magnitude is kept with the left
        ' sign, e.g. (-50, -30) gives -30.
        Dim NmModule As Double
        If NmG * NmD < 0 Then
            NmModule = System.Math.Max(NmG, NmD)
        Else
            If System.Math.Abs(NmG) < 0.1 Then
                NmModule = NmD
            Else
                Dim Signe As Double
                If NmG < 0 Then Signe = -1 Else Signe = 1
                NmModule = Signe * System.Math.Min(System.Math.Abs(NmG), System.Math.Abs(NmD))
            End If
        End If
        Return NmModule

    End Function

    'Procédure de vérification des contraintes critiques d'un module
    ' avec montant rigidifié central (à savoir seuls les panneaux
    ' de part et d'autres sont raidis par les diagonales)
    Private Sub ContraintesCritiquesMontant(ByVal hModule As Double,
                                            ByVal hMembInf As Double,
                                            ByVal Diametre As Double,
                                            ByVal wMontant As Double,
                                            ByVal Alpha As Double,
                                            ByVal ATeSup As Double,
                                            ByVal ATeInf As Double,
                                            ByVal AmWSup As Double,
                                            ByVal AmWInf As Double,
                                            ByVal NmSupG As Double,
                                            ByVal NmSupD As Double,
                                            ByVal NmInfG As Double,
                                            ByVal NmInfD As Double,
                                            ByVal tFSup As Double,
                                            ByVal tFInf As Double,
                                            ByVal tWSup As Double,
                                            ByVal tWInf As Double,
                                            ByVal EYoung As Double,
                                            ByVal Vhm As Double,
                                            ByVal SigmaWSup As Double,
                                            ByVal SigmaWInf As Double,
                                            ByRef SigmaCrSup As Double,
                                            ByRef SigmaCrInf As Double)

        ' Pure-shear principal stresses become critical stresses in three steps. Each side gets a
        ' sum EtaV of shear over critical shear plus web force over critical axial force. Its
        ' inverse BetaW acts as a load amplifier, and the stress is multiplied by the larger of
        ' that side's amplifier and a combined one.
        Dim EtaSupN, EtaInfN, EtaSupV, EtaInfV As Double
        Dim EtaMaxSup, EtaMaxInf As Double
        Dim BetaWSup, BetaWInf, BetaW As Double
        Dim VcrWInf, VcrWSup As Double
        Dim NcrWInf, NcrWSup As Double

        ' Callers pass the tee area minus the flange area as AmW, so AmW/ATe is the web share of
        ' the tee. Multiplied by the force from EffortNormalModule, it gives the axial force
        ' carried by the web.
        EtaSupN = AmWSup / ATeSup * EffortNormalModule(NmSupG, NmSupD)
        EtaInfN = AmWInf / ATeInf * EffortNormalModule(NmInfG, NmInfD)

        Dim hWebSup, hWebInf As Double
        ' These clear web depths become hW in the critical-force formulas, so each must exceed
        ' half the diameter or those formulas return infinity or NaN.
        hWebSup = hModule - hMembInf - tFSup
        hWebInf = hMembInf - tFInf
        ' Four critical values are needed because the upper and lower webs can differ in thickness
        ' and depth. wMontant is the solid width Entraxe - Diametre supplied by the callers.
        VcrWSup = Mod_Verifications.EffortTranchantCritiqueMontant(Alpha, tWSup, hWebSup, wMontant, Diametre, EYoung)
        VcrWInf = Mod_Verifications.EffortTranchantCritiqueMontant(Alpha, tWInf, hWebInf, wMontant, Diametre, EYoung)
        NcrWSup = Mod_Verifications.EffortNormalCritiqueMontant(Alpha, tWSup, hWebSup, wMontant, Diametre, EYoung)
        NcrWInf = Mod_Verifications.EffortNormalCritiqueMontant(Alpha, tWInf, hWebInf, wMontant, Diametre, EYoung)

        ' A zero or positive web force adds in full, while a negative one counts at half. For
        ' example, |Vhm|/Vcr = 0.4 and EtaN/Ncr = -0.2 give 0.3.
        If EtaSupN >= 0 Then
            EtaSupV = System.Math.Abs(Vhm) / VcrWSup + EtaSupN / NcrWSup
        Else
            EtaSupV = System.Math.Abs(Vhm) / VcrWSup + 0.5 * EtaSupN / NcrWSup
        End If
        If EtaInfN >= 0 Then
            EtaInfV = System.Math.Abs(Vhm) / VcrWInf + EtaInfN / NcrWInf
        Else
            EtaInfV = System.Math.Abs(Vhm) / VcrWInf + 0.5 * EtaInfN / NcrWInf
        End If

        ' BetaW = 1/EtaV is formed only above 0.0001, a Single literal, so a vanishing sum is
        ' never inverted. A side at or below that threshold gets 0.
        If EtaSupV > 0.0001F Then
            BetaWSup = 1.0 / EtaSupV
        Else
            BetaWSup = 0
        End If
        If EtaInfV > 0.0001F Then
            BetaWInf = 1.0 / EtaInfV
        Else
            BetaWInf = 0
        End If

        If EtaSupV > 0.0001F And EtaInfV > 0.0001F Then
            ' With both sides active the combined amplifier is their harmonic mean, e.g. 2 and 4
            ' give 2×2×4/6 = 2.667. With one side active it is that side's value, and with none it
            ' is 0.
            BetaW = 2.0 * BetaWSup * BetaWInf / (BetaWSup + BetaWInf)
        ElseIf EtaSupV > 0.0001F Then
            BetaW = BetaWSup
        ElseIf EtaInfV > 0.0001F Then
            BetaW = BetaWInf
        Else
            BetaW = 0.0
        End If

        ' Each side takes the larger of its own and the combined amplifier, e.g. SigmaW = 100 MPa
        ' with 2.667 gives 266.7 MPa. A zero amplifier gives a zero critical stress, which both
        ' stability routines treat as no check.
        EtaMaxSup = Math.Max(BetaWSup, BetaW)
        EtaMaxInf = Math.Max(BetaWInf, BetaW)
        SigmaCrSup = EtaMaxSup * SigmaWSup
        SigmaCrInf = EtaMaxInf * SigmaWInf

    End Sub

    'Procédure réalisant la vérification au Voilement du montant situé
    'à droite de l'ouverture considérée. Il s'agit d'un voilement
    'dû au cisaillement et à la flexion associés de la poutre
    Public Sub CheckStabiliteUnMontantMixte(ByVal hModule As Double,
                                            ByVal hMembInf As Double,
                                            ByVal Entraxe As Double, ByVal Diametre As Double,
                                            ByVal dGSup As Double, ByVal dGInf As Double,
                                            ByVal ATeSup As Double, ByVal ATeInf As Double,
                                            ByVal Av0Sup As Double, ByVal Av0Inf As Double,
                                            ByVal tWSup As Double, ByVal tWInf As Double,
                                            ByVal bFSup As Double, ByVal bFInf As Double,
                                            ByVal tFSup As Double, ByVal tFInf As Double,
                                            ByVal MplRdSup As Double, ByVal MplRdInf As Double,
                                            ByVal NmSupG As Double, ByVal NmSupD As Double,
                                            ByVal NmInfG As Double, ByVal NmInfD As Double,
                                            ByVal VmSupG As Double, ByVal VmSupD As Double,
                                            ByVal VmInfG As Double, ByVal VmInfD As Double,
                                            ByVal EYoung As Double, ByVal FySup As Double, ByVal FyInf As Double,
                                            ByVal lIncendie As Boolean,
                                            ByVal kYTemp As Double, ByVal kETemp As Double,
                                            ByVal GammaM1 As Double,
                                            ByRef GammaBSup As Double, ByRef GammaBInf As Double)

        ' Déclaration des variables
        Dim LambdaWSup, LambdaWInf As Double
        Dim NcrW_Sup, NcrW_Inf As Double
        Dim Chi_Sup, Chi_Inf As Double
        Dim Alpha As Double
        Dim kV_Sup, kV_Inf As Double
        Dim dW As Double
        Dim LargW As Double
        Dim SigmaWSup As Double
        Dim SigmaWInf As Double
        Dim SigmaCrSup, SigmaCrInf As Double
        Dim MAV_SupC, MAV_InfC As Double
        Dim kES, kY As Double

        Dim SigmaWSupFlexion As Double
        Dim SigmaWInfFlexion As Double
        Dim LargeurInf As Double

        Dim hMontantSup As Double = hModule - hMembInf - (Diametre / 2)
        Dim hMontantInf As Double = hMembInf - (Diametre / 2)
        Dim Alpha0 As Double = Entraxe / Diametre
        Dim kRepartition As Double = Mod_Calculs.kRepartitionShear(Av0Sup, Av0Inf, Alpha0)
        Dim ATeSupModule As Double
        Dim ATeInfModule As Double
        ' Subtracting the flange area bf·tf from each tee area leaves the web part.
        ' ContraintesCritiquesMontant uses it as AmW to take the web share of the chord force.
        ATeSupModule = ATeSup - bFSup * tFSup
        ATeInfModule = ATeInf - bFInf * tFInf

        'Largeur du montant
        Dim EntraxeMontant As Double
        ' The post width Entraxe - Diametre is passed as wMontant. Entraxe itself stays the centre
        ' spacing used for Alpha0 above.
        EntraxeMontant = Entraxe - Diametre
        Dim NminfMembSup As Double
        ' The horizontal post shear is the jump of the lower-chord force across the post.
        ' LargeurInf holds a moment: that shear times half the difference of the centroid
        ' distances, e.g. 200 × (0.12 - 0.08)/2 = 4.
        NminfMembSup = NmInfD - NmInfG
        LargeurInf = NminfMembSup * (dGInf - dGSup) / 2

        ' A zero shear jump also makes the moment zero, so both ratios are returned as 0 before
        ' any stress is divided.
        If (NminfMembSup = 0 And LargeurInf = 0) Then
            GammaBSup = 0.0
            GammaBInf = 0.0
            Exit Sub
        End If

        'Appel des procedures pour le calcul des contraintes critiques
        Call SectionCritiqueMontant(Diametre, Alpha0, dW, LargW)
        ' The first call includes the moment and gives the stresses that are checked. The second
        ' uses zero moment, and those pure-shear stresses are scaled into critical stresses.
        Call ContraintesPrincipalesMontant(NminfMembSup, LargeurInf, dW, LargW,
                                           Diametre, tWSup, tWInf, SigmaWSup, SigmaWInf)
        Call ContraintesPrincipalesMontant(NminfMembSup, 0.0, dW, LargW,
                                           Diametre, tWSup, tWInf, SigmaWSupFlexion, SigmaWInfFlexion)

        ' The horizontal shear is passed as Vhm, so the critical-shear term uses the same force as
        ' the stresses.
        Call ContraintesCritiquesMontant(hModule, hMembInf, Diametre, EntraxeMontant,
                                         Alpha0, ATeSup, ATeInf, ATeSupModule, ATeInfModule,
                                         NmSupG, NmSupD, NmInfG, NmInfD,
                                         tFSup, tFInf, tWSup, tWInf, EYoung,
                                         NminfMembSup,
                                         SigmaWSupFlexion, SigmaWInfFlexion,
                                         SigmaCrSup, SigmaCrInf)

        ' When both critical stresses are below 1 MPa the amplifiers were zero or tiny, and the
        ' ratios are returned as 0 instead of dividing by them.
        If SigmaCrSup < 1.0 And SigmaCrInf < 1.0 Then
            GammaBSup = 0.0
            GammaBInf = 0.0
            Exit Sub
        End If

        ' Vérification du moment résistant
        Alpha = 1.5 + 0.00002 / (1.0 - Alpha0) ^ 4
        ' Alpha = 1.5 + 0.00002/(1 - Alpha0)^4 stays near 1.5, e.g. Alpha0 = 1.5 gives 1.50032;
        ' Alpha0 = 1 would divide by zero. The slenderness is sqrt(Alpha·Fy/SigmaCr), e.g. Fy =
        ' 355 and SigmaCr = 300 give 1.3325.
        LambdaWSup = Math.Sqrt(Alpha * FySup / SigmaCrSup)
        LambdaWInf = Math.Sqrt(Alpha * FyInf / SigmaCrInf)

        If lIncendie Then
            ' In fire the slenderness is scaled by sqrt(kY/kE) before the fire reduction curve,
            ' and the design stress below is multiplied by kYTemp.
            kES = Math.Sqrt(kYTemp / kETemp)

            'Classe 1
            Chi_Sup = Mod_CalculIncendie.CourbeReductionFeu(LambdaWSup * kES, FySup)
            Chi_Inf = Mod_CalculIncendie.CourbeReductionFeu(LambdaWInf * kES, FyInf)
            kY = kYTemp

        Else
            Chi_Sup = Mod_Verifications.CourbeReductionA(LambdaWSup)
            Chi_Inf = Mod_Verifications.CourbeReductionA(LambdaWInf)
            kY = 1.0
        End If 'lIncendie
        ' The design buckling stress is Chi·Alpha·Fy/GammaM1·kY. For example, Chi = 0.5, Alpha =
        ' 1.5, Fy = 355, GammaM1 = 1 and kY = 1 give 266.25 MPa.
        NcrW_Sup = Chi_Sup * Alpha * FySup / GammaM1 * kY
        NcrW_Inf = Chi_Inf * Alpha * FyInf / GammaM1 * kY

        'Calcul des moments sur appuis
        MAV_SupC = MplRdSup / (Entraxe * Math.Max(Math.Abs(VmSupG), Math.Abs(VmSupD)))
        ' MAV is the plastic moment over the larger chord shear times the spacing. If both shears
        ' are zero and MplRd is positive, the quotient is positive infinity, which
        ' KappaReserveFlambementMontant clamps to 1.25.
        MAV_InfC = MplRdInf / (Entraxe * Math.Max(Math.Abs(VmInfG), Math.Abs(VmInfD)))

        'Coeff d'interaction Cisaillement/Effort normal
        kV_Inf = KappaReserveFlambementMontant(kY * MAV_InfC)
        ' kY scales the MAV ratio before clamping, so a reduced kY in fire moves Kappa toward 1.
        kV_Sup = KappaReserveFlambementMontant(kY * MAV_SupC)

        'Coeff au voilement
        GammaBSup = SigmaWSup / (kV_Sup * NcrW_Sup)
        ' The ratio is the checked stress over Kappa times the buckling stress, e.g. 150/(1.125 ×
        ' 266.25) = 0.5.
        GammaBInf = SigmaWInf / (kV_Inf * NcrW_Inf)

    End Sub

    ' Procedure realisant la vérification au Voilement du premier ou du second
    ' montant d'une ouverture considérée : il s'agit d'un voilement
    'du a la flexocompression due au cisaillement du montant
    Public Sub CheckStabiliteUnMontant(ByVal hModule As Double,
                                       ByVal hMembInf As Double,
                                       ByVal Entraxe As Double, ByVal Diametre As Double,
                                       ByVal dGSupG As Double, ByVal dGInfG As Double,
                                       ByVal dGSupD As Double, ByVal dGInfD As Double,
                                       ByVal ATeSup As Double, ByVal ATeInf As Double,
                                       ByVal Av0Sup As Double, ByVal Av0Inf As Double,
                                       ByVal tWSup As Double, ByVal tWInf As Double,
                                       ByVal bFSup As Double, ByVal bFInf As Double,
                                       ByVal tFSup As Double, ByVal tFInf As Double,
                                       ByVal MEdG As Double, ByVal VEdG As Double,
                                       ByVal MEdD As Double, ByVal VEdD As Double,
                                       ByVal MplRdSup As Double, ByVal MplRdInf As Double,
                                       ByVal EYoung As Double, ByVal FySup As Double, ByVal FyInf As Double,
                                       ByVal lIncendie As Boolean,
                                       ByVal kYTemp As Double, ByVal kETemp As Double,
                                       ByVal GammaM1 As Double,
                                       ByRef GammaBSup As Double, ByRef GammaBInf As Double)

        ' Déclaration des variables
        Dim LambdaWSup, LambdaWInf As Double
        Dim NcrW_Sup, NcrW_Inf As Double
        Dim Chi_Sup, Chi_Inf As Double
        Dim Alpha As Double
        Dim NmFlex_Sup, NmFlex_Inf As Double
        Dim kV_Sup, kV_Inf As Double
        Dim dW As Double
        Dim LargW As Double
        Dim SigmaWSup As Double
        Dim SigmaWInf As Double

        Dim hMontantSup As Double = hModule - hMembInf - (Diametre / 2)
        Dim hMontantInf As Double = hMembInf - (Diametre / 2)
        Dim Alpha0 As Double = Entraxe / Diametre
        ' kRepartition is computed from Av0Sup, Av0Inf and Alpha0, and below it splits each side's
        ' global shear between the upper and lower tees.
        Dim kRepartition As Double = Mod_Calculs.kRepartitionShear(Av0Sup, Av0Inf, Alpha0)
        Dim ATeSupModule As Double
        Dim ATeInfModule As Double
        ' Tee areas minus flange areas give the web parts used as AmW.
        ATeSupModule = ATeSup - bFSup * tFSup
        ATeInfModule = ATeInf - bFInf * tFInf
        Dim MBV_Sup1, MBV_Inf1 As Double
        Dim VEdSup, VEdInf As Double
        Dim VmEdSup, VmEdInf As Double
        Dim NmFlex As Double
        Dim MAC_Sup, MAC_Inf As Double

        Dim SigmaWSup_cr, SigmaWInf_cr As Double
        Dim SigmaWSup1, SigmaWInf1 As Double
        Dim NminfMembSup As Double
        Dim dGeoTotalG, dGeoTotalD As Double

        Dim EntraxeMontant As Double
        EntraxeMontant = Entraxe - Diametre

        'Bras de levier à gauche et à droite du montant
        dGeoTotalG = dGSupG + dGInfG
        ' The lever arm on each side is the sum of the upper and lower centroid distances; a zero
        ' sum makes the divisions below infinite or NaN.
        dGeoTotalD = dGSupD + dGInfD

        'Calcul M et N
        '------------
        MBV_Sup1 = MEdG / dGeoTotalG
        ' MBV_Sup1 is the left moment over the left lever arm and MBV_Inf1 the right moment over
        ' the right lever arm. For example, MEdG = 300 over 0.6 gives 500.
        MBV_Inf1 = MEdD / dGeoTotalD
        ' These negatives and the two MBV values fill the four chord-force arguments of
        ' ContraintesCritiquesMontant. The upper web therefore gets EffortNormalModule(MBV_Sup1,
        ' MBV_Inf1), and the lower web the same pair with flipped signs.
        NmFlex_Sup = -MBV_Sup1
        NmFlex_Inf = -MBV_Inf1

        ' Effort tranchant à gauche du montant
        VEdSup = (1.0 - kRepartition) * VEdG
        ' The lower tee takes the share kRepartition and the upper tee the rest. For example, 0.4
        ' and VEdG = 100 give 60 above and 40 below.
        VEdInf = (kRepartition) * VEdG

        ' Effort tranchant à droite du montant
        VmEdSup = (1.0 - kRepartition) * VEdD
        ' The right-hand shear is split the same way.
        VmEdInf = (kRepartition) * VEdD

        'Effort de cisaillement horizontal dans le montant
        NminfMembSup = MBV_Inf1 - MBV_Sup1

        'Calcul du moment de flexion du montant
        NmFlex = (VmEdSup + VEdSup) * Entraxe / 2 - MBV_Inf1 * dGInfD + MBV_Sup1 * dGInfG

        ' The horizontal shear computed above is MBV_Inf1 - MBV_Sup1, so equal side forces return
        ' 0 ratios. The post moment NmFlex adds half the spacing times both upper shears and the
        ' two chord forces times the lower centroid distances.
        If NminfMembSup = 0 Then
            GammaBSup = 0.0
            GammaBInf = 0.0
            Exit Sub
        End If

        Call Mod_Verifications.SectionCritiqueMontant(Diametre, Alpha0, dW, LargW)
        ' The first call, with NmFlex, gives the checked stresses. The second, with zero moment,
        ' gives the pure-shear stresses that become critical stresses.
        Call ContraintesPrincipalesMontant(NminfMembSup, NmFlex, dW, LargW, Diametre, tWSup, tWInf, SigmaWSup, SigmaWInf)
        Call ContraintesPrincipalesMontant(NminfMembSup, 0, dW, LargW, Diametre, tWSup, tWInf, SigmaWSup1, SigmaWInf1)

        ' The horizontal shear is again passed as Vhm, and the critical stresses come out in
        ' SigmaWSup_cr and SigmaWInf_cr.
        Call Mod_Verifications.ContraintesCritiquesMontant(hModule, hMembInf, Diametre, EntraxeMontant,
               Alpha0, ATeSup, ATeInf, ATeSupModule, ATeInfModule, MBV_Sup1, MBV_Inf1, NmFlex_Sup, NmFlex_Inf,
               tFSup, tFInf, tWSup, tWInf, EYoung, NminfMembSup, SigmaWSup1, SigmaWInf1, SigmaWSup_cr, SigmaWInf_cr)

        ' Vérification du moment résistant
        Alpha = 1.5 + 0.00002 / (1.0 - Alpha0) ^ 4

        'Montant supérieur
        If Math.Abs(SigmaWSup) > 1.0 And Math.Abs(SigmaWSup_cr) > 1.0 Then
            ' A side is checked only when its acting and critical stresses both exceed 1 MPa;
            ' otherwise its ratio is 0. The upper MAC ratio pairs MplRdSup with the larger
            ' lower-tee shear share, and the lower check uses the upper shares.
            MAC_Sup = MplRdSup / (Entraxe * Math.Max(Math.Abs(VEdInf), Math.Abs(VmEdInf)))
            If lIncendie Then
                ' In fire the slenderness gets the sqrt(kY/kE) factor, and both the MAC ratio and
                ' the design stress are multiplied by kYTemp.
                LambdaWSup = Math.Sqrt(Alpha * FySup / SigmaWSup_cr) * Math.Sqrt(kYTemp / kETemp)
                Chi_Sup = Mod_CalculIncendie.CourbeReductionFeu(LambdaWSup, FySup)
                MAC_Sup *= kYTemp
                NcrW_Sup = Chi_Sup * Alpha * FySup * kYTemp / GammaM1
            Else
                ' Cold checks use curve A with no temperature factor, and the MAC ratio enters
                ' KappaReserveFlambementMontant unscaled.
                LambdaWSup = Math.Sqrt(Alpha * FySup / SigmaWSup_cr)
                Chi_Sup = Mod_Verifications.CourbeReductionA(LambdaWSup)
                NcrW_Sup = Chi_Sup * Alpha * FySup / GammaM1
            End If 'lIncendie

            'Coeff d'interaction Cisaillement/Effort normal
            kV_Sup = Mod_Verifications.KappaReserveFlambementMontant(MAC_Sup)

            'Coeff au voilement
            GammaBSup = SigmaWSup / (kV_Sup * NcrW_Sup)
        Else
            GammaBSup = 0.0
        End If

        'Montant inférieur
        If Math.Abs(SigmaWInf) > 1.0 And Math.Abs(SigmaWInf_cr) > 1.0 Then
            ' The lower side mirrors the upper one with FyInf, MplRdInf and the upper-tee shear
            ' shares.
            MAC_Inf = MplRdInf / (Entraxe * Math.Max(Math.Abs(VEdSup), Math.Abs(VmEdSup)))
            If lIncendie Then
                LambdaWInf = Math.Sqrt(Alpha * FyInf / SigmaWInf_cr) * Math.Sqrt(kYTemp / kETemp)
                Chi_Inf = Mod_CalculIncendie.CourbeReductionFeu(LambdaWInf, FyInf)
                MAC_Inf *= kYTemp
                NcrW_Inf = Chi_Inf * Alpha * FyInf * kYTemp / GammaM1
            Else
                LambdaWInf = Math.Sqrt(Alpha * FyInf / SigmaWInf_cr)
                Chi_Inf = Mod_Verifications.CourbeReductionA(LambdaWInf)
                NcrW_Inf = Chi_Inf * Alpha * FyInf / GammaM1
            End If 'lIncendie

            'Coeff d'interaction Cisaillement/Effort normal
            kV_Inf = Mod_Verifications.KappaReserveFlambementMontant(MAC_Inf)

            'Coeff au voilement
            GammaBInf = SigmaWInf / (kV_Inf * NcrW_Inf)
        Else
            GammaBInf = 0.0
        End If

    End Sub

    'Procédure réalisant la vérification au Voilement d'un tronçon au
    ' moins d'une ouverture du module : il s'agit d'un voilement
    'dû au cisaillement et à la flexion associés de la poutre
    Public Sub CritereELUStabiliteMontantHConstant(ByRef MyBeam As Cls_Beam, ByVal iComb As Integer, ByVal iVerif As Integer, ByVal Moments() As Double, ByVal EffortsT(,) As Double, ByVal dGSup() As Double, ByVal dGInf() As Double, ByVal ATeSup As Double, ByVal ATeInf As Double, ByVal Av0Sup As Double, ByVal Av0Inf As Double, ByVal MplRdSup As Double, ByVal MplRdInf As Double, ByVal FySup As Double, ByVal FyInf As Double, ByVal lIncendie As Boolean, ByVal lTemp As Boolean, ByVal kyTemp As Double, ByVal kETemp As Double)

        ' Déclaration des variables
        Dim EtaB, EtaBSup, EtaBInf As Double
        Dim iM As Integer ' Numéro du montant
        Dim GammaM1 As Double
        ' kES and kY stay 1 unless lTemp is set, in which case they take kETemp and kyTemp and the
        ' fire partial factor applies. lIncendie only decides where results are stored.
        Dim kES As Double = 1.0
        Dim kY As Double = 1.0

        If lTemp Then
            GammaM1 = MyBeam.Gamma.GammaMFeu
            kES = kETemp
            kY = kyTemp
        Else
            GammaM1 = MyBeam.Gamma.GammaM1
        End If

        ' Boucle sur les montants de la poutre
        For iM = 0 To MyBeam.Ouvertures.Count - 2
            ' Only true, unstiffened posts are checked; this routine writes nothing for stiffened
            ' ones.
            If MyBeam.EstVraiMontant(iM + 1) And MyBeam.EstMontantNonRaidi(iM + 1) Then

                ' Vérification du comportement global de la poutre
                Dim MEdG, MEdD, VEdG, VEdD As Double
                ' SecOuv maps an opening to its index in Moments and EffortsT. The left side reads
                ' opening iM and the right side opening iM+1.
                MEdG = Moments(MyBeam.SecOuv(iM)) ' On lit la valeur du moment sous l'ouverture de gauche
                MEdD = Moments(MyBeam.SecOuv(iM + 1)) ' On lit la valeur du moment sous l'ouverture suivante
                ' Shear is read from column 1 (right of the left opening) and column 0 (left of
                ' the right opening), both with reversed sign.
                VEdG = -EffortsT(MyBeam.SecOuv(iM), 1)
                VEdD = -EffortsT(MyBeam.SecOuv(iM + 1), 0)

                ' The call gets the original beam heights, the uniform spacing and diameter, and
                ' the centroid distances of both openings. 210000 goes in as EYoung, lTemp as the
                ' fire flag and kES as the kE factor.
                Call Mod_Verifications.CheckStabiliteUnMontant(MyBeam.HauteurOri, MyBeam.HMembInfOri,
                                                               MyBeam.Espacement, MyBeam.Diametre,
                                                               dGSup(iM), dGInf(iM), dGSup(iM + 1), dGInf(iM + 1),
                                                               ATeSup, ATeInf,
                                                               Av0Sup, Av0Inf,
                                                               MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw,
                                                               MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf,
                                                               MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf,
                                                               MEdG, VEdG, MEdD, VEdD,
                                                               MplRdSup, MplRdInf, 210000, FySup, FyInf, lTemp, kY, kES, GammaM1,
                                                               EtaBSup, EtaBInf)


                'Meilleur critère retenu-------
                EtaB = System.Math.Max(EtaBSup, EtaBInf)

                ' In fire only the envelope and its indices are kept, updated on a strictly larger
                ' ratio.
                If lIncendie Then
                    If MyBeam.VerificationsFeu.StabiliteMontant.Critere < EtaB Then
                        MyBeam.VerificationsFeu.StabiliteMontant.Critere = EtaB
                        MyBeam.VerificationsFeu.StabiliteMontant.IndicesMax.iCombinaison = iComb
                        MyBeam.VerificationsFeu.StabiliteMontant.IndicesMax.iReference = iM + 1
                    End If
                Else
                    ' Cold results fill row iComb, column iM of the table of entry iVerif and
                    ' update its envelope on a strictly larger ratio.
                    MyBeam.Verifications(iVerif).tabELURatioStabMontant(iComb, iM) = EtaB
                    If MyBeam.Verifications(iVerif).ELUStabiliteMontant < EtaB Then
                        MyBeam.Verifications(iVerif).ELUStabiliteMontant = EtaB
                        MyBeam.Verifications(iVerif).IndiceELUStabMontant.iCombinaison = iComb
                        MyBeam.Verifications(iVerif).IndiceELUStabMontant.iReference = iM + 1
                    End If
                End If

            End If
        Next iM

    End Sub

    ''' <summary>
    ''' An equivalent module for post iMontant is built from openings iMontant-1 and iMontant, so
    ''' iMontant must be at least 1. The diameter is always their average; spacing and height depend
    ''' on the beam type.
    ''' </summary>
    Public Sub ParametresEquivalentModule(ByVal MyBeam As Cls_Beam, ByVal iMontant As Integer,
                                          ByRef DiaEq As Double, ByRef HauteurEq As Double, ByRef EntraxeEq As Double)

        Dim Diam_AvantRechapage As Double
        Dim Diam_ApresRechapage As Double
        Dim Haut_AvantRechapage As Double
        Dim Haut_ApresRechapage As Double
        Dim HautSection As Double
        Dim HautSectionInf As Double
        ' Beam Type 4 is handled as the mixed case with uniform geometry.
        Dim lMixte As Boolean = (MyBeam.Type = 4)


        'Calcul du diamètre équivalent
        Diam_AvantRechapage = MyBeam.Ouvertures(iMontant - 1).Diametre
        Diam_ApresRechapage = MyBeam.Ouvertures(iMontant).Diametre
        ' For example, diameters 0.4 and 0.5 give 0.45.
        DiaEq = (Diam_AvantRechapage + Diam_ApresRechapage) / 2

        'Calcul de l'entraxe équivalent
        If lMixte Then
            ' In the mixed case, spacing and height come straight from the beam, and opening
            ' positions and local heights are not read.
            EntraxeEq = MyBeam.Espacement
            HauteurEq = MyBeam.HauteurOri
        Else
            ' Otherwise the spacing is the distance between the two opening centres.
            EntraxeEq = MyBeam.Ouvertures(iMontant).xPos - MyBeam.Ouvertures(iMontant - 1).xPos

            'Calcul de la hauteur équivalente
            MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(iMontant - 1).xPos, HautSectionInf, HautSection)
            ' The two heights read after the call at the left opening are summed now, because the
            ' same variables are reused for the right opening.
            Haut_AvantRechapage = HautSectionInf + HautSection
            MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(iMontant).xPos, HautSectionInf, HautSection)
            Haut_ApresRechapage = HautSectionInf + HautSection

            ' The height is the average of both totals, e.g. 0.6 and 0.7 give 0.65.
            HauteurEq = (Haut_AvantRechapage + Haut_ApresRechapage) / 2
        End If
    End Sub

    'Procédure réalisant la vérification au Voilement d'un tronçon au
    ' moins d'une ouverture du module : il s'agit d'un voilement
    'dû au cisaillement et à la flexion associés de la poutre
    Private Sub CritereELUStabiliteMontantHVariable(ByRef MyBeam As Cls_Beam,
                                                    ByVal iComb As Integer,
                                                    ByVal iVerif As Integer,
                                                    ByVal Moments() As Double,
                                                    ByVal EffortsT(,) As Double,
                                                    ByVal FySup As Double, ByVal FyInf As Double,
                                                    ByVal lTemp As Boolean,
                                                    ByVal kyTemp As Double, ByVal kETemp As Double)

        ' Déclaration des variables
        Dim EtaB, EtaBSup, EtaBInf As Double
        Dim iM As Integer ' Numéro du montant
        Dim MEdG, MEdD, VEdG, VEdD As Double ' Moment GCH / Droite (KN.m)
        Dim GammaM1 As Double
        ' Diameter, height and spacing are rebuilt for each post, so a varying-depth beam is
        ' checked as a uniform module of averaged geometry.
        Dim DiaEq, HauteurEq, EntraxeEq As Double
        Dim Dia_0 As Double
        Dim Haut_0 As Double

        'Declaration Mixte
        Dim yTeSup As Double
        Dim CrTeSup As Double
        Dim CrTeInf As Double
        Dim AvSup As Double
        Dim AvInf As Double
        Dim AeFSup, AeFInf As Double
        Dim MplSup, MplInf As Double
        Dim kES, kY As Double

        ' The factors follow lTemp exactly as in the constant-height check.
        If lTemp Then
            GammaM1 = MyBeam.Gamma.GammaMFeu
            kES = kETemp
            kY = kyTemp
        Else
            GammaM1 = MyBeam.Gamma.GammaM1
            kES = 1.0
            kY = 1.0
        End If

        ' Boucle sur les montants de la poutre
        For iM = 0 To MyBeam.Ouvertures.Count - 2
            If MyBeam.EstVraiMontant(iM + 1) And MyBeam.EstMontantNonRaidi(iM + 1) Then

                ' Vérification du comportement global de la poutre

                MEdG = Moments(MyBeam.SecOuv(iM)) ' On lit la valeur du moment sous l'ouverture de gauche
                MEdD = Moments(MyBeam.SecOuv(iM + 1)) ' On lit la valeur du moment sous l'ouverture suivante
                VEdG = -EffortsT(MyBeam.SecOuv(iM), 1)
                VEdD = -EffortsT(MyBeam.SecOuv(iM + 1), 0)

                'Paramètres du module équivalent
                Call Mod_Verifications.ParametresEquivalentModule(MyBeam, iM + 1,
                                                                  DiaEq,
                                                                  HauteurEq, EntraxeEq)

                'Caractéristiques de la section Te supérieure
                MyBeam.SectionSup.CaracteristiquesTe(HauteurEq / 2 - DiaEq / 2, 0, yTeSup, Haut_0, CrTeSup, Dia_0)
                ' The upper tee is cut at HauteurEq/2 - DiaEq/2, and the values then read from
                ' yTeSup, CrTeSup and Dia_0 are used below. The lower tee is taken as identical,
                ' so each lower value copies the upper one.
                AvSup = HauteurEq / 2 - Dia_0
                AvInf = AvSup

                CrTeInf = CrTeSup

                ' The shear area of the same tee is used for both chords.
                AeFSup = MyBeam.SectionSup.AireCisailleeTe(HauteurEq / 2 - DiaEq / 2)
                AeFInf = AeFSup

                'Recherche de la limite d'élasticité de l'âme
                Dim fySupPlq, fySupWeb, fyWeb As Double
                ' The flange-thickness and web-thickness yield strengths come from AcierNew when
                ' lNewBase is set, otherwise from Acier with NormeAcier. The smaller is passed as
                ' fyWeb.
                If MyBeam.lNewBase Then
                    fySupPlq = MyBeam.SectionSup.AcierNew.LimiteFy(MyBeam.SectionSup.Tf)
                    fySupWeb = MyBeam.SectionSup.AcierNew.LimiteFy(MyBeam.SectionSup.Tw)
                Else
                    fySupPlq = MyBeam.SectionSup.Acier.LimiteFy(NormeAcier, MyBeam.SectionSup.Tf)
                    fySupWeb = MyBeam.SectionSup.Acier.LimiteFy(NormeAcier, MyBeam.SectionSup.Tw)
                End If
                fyWeb = Math.Min(fySupPlq, fySupWeb)
                'Module plastique de la section Te
                MplSup = MyBeam.SectionSup.MomentPlastiqueTe(HauteurEq / 2 - DiaEq / 2, 0, yTeSup, fySupPlq, fySupWeb, fyWeb)
                ' The lower plastic moment copies the upper one, keeping the module symmetric.
                MplInf = MplSup

                ' HauteurEq/2 is the lower-chord height. AvSup and AvInf fill both left and right
                ' centroid distances, CrTe fills the tee areas and AeF the shear areas, so the
                ' lever arm is 2·AvSup on both sides.
                Call Mod_Verifications.CheckStabiliteUnMontant(HauteurEq, HauteurEq / 2, EntraxeEq, DiaEq,
                                                               AvSup, AvInf,
                                                               AvSup, AvInf,
                                                               CrTeSup, CrTeInf,
                                                               AeFSup, AeFInf,
                                                               MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw,
                                                               MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf,
                                                               MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf,
                                                               MEdG, VEdG, MEdD, VEdD,
                                                               MplSup, MplInf, 210000, FySup, FyInf, lTemp, kY, kES, GammaM1,
                                                               EtaBSup, EtaBInf)

                'Meilleur critère retenu
                EtaB = System.Math.Max(EtaBSup, EtaBInf)

                ' There is no fire branch here: results always go to the table and envelope of
                ' entry iVerif.
                MyBeam.Verifications(iVerif).tabELURatioStabMontant(iComb, iM) = EtaB
                If MyBeam.Verifications(iVerif).ELUStabiliteMontant < EtaB Then
                    MyBeam.Verifications(iVerif).ELUStabiliteMontant = EtaB
                    MyBeam.Verifications(iVerif).IndiceELUStabMontant.iCombinaison = iComb
                    MyBeam.Verifications(iVerif).IndiceELUStabMontant.iReference = iM + 1
                End If

            End If
        Next iM

    End Sub


    'Procédure réalisant la vérification au Voilement d'un tronçon au
    ' moins d'une ouverture du module : il s'agit d'un voilement
    'dû au cisaillement et à la flexion associés de la poutre
    Public Sub CritereELUStabiliteMontantMixte(ByRef MyBeam As Cls_Beam,
                                               ByVal iComb As Integer,
                                               ByVal Moments() As Double,
                                               ByVal EffortsT(,) As Double,
                                               ByVal NmSup(,) As Double, ByVal NmInf(,) As Double,
                                               ByVal VmSup(,) As Double, ByVal VmInf(,) As Double,
                                               ByVal dGSup As Double, ByVal dGInf As Double,
                                               ByVal ATeSup As Double, ByVal ATeInf As Double,
                                               ByVal Av0Sup As Double, ByVal Av0Inf As Double,
                                               ByVal MplRdSupOuv() As Double, ByVal MplRdInf As Double,
                                               ByVal FySup As Double, ByVal FyInf As Double,
                                               ByVal lIncendie As Boolean, ByVal lTemp As Boolean,
                                               ByVal kyTemp As Double, ByVal kETemp As Double)

        ' Déclaration des variables
        Dim EtaB, EtaBSup, EtaBInf As Double
        Dim iM As Integer
        Dim GammaM1 As Double

        ' The fire partial factor is selected by lTemp alone.
        If lTemp Then
            GammaM1 = MyBeam.Gamma.GammaMFeu
        Else
            GammaM1 = MyBeam.Gamma.GammaM1
        End If

        'Efforts dans les membrures de part et d'autre du montant
        Dim NmSupG, NmSupD, NmInfG, NmInfD As Double
        Dim VmSupG, VmSupD, VmInfG, VmInfD As Double
        Dim MplRdSupMin As Double

        ' Boucle sur les montants de la poutre
        For iM = 0 To MyBeam.Ouvertures.Count - 2
            If MyBeam.EstVraiMontant(iM + 1) And MyBeam.EstMontantNonRaidi(iM + 1) Then

                ' Chord forces on both sides of the post come from column 1 of opening iM and
                ' column 0 of opening iM+1. The upper plastic moment is then the smaller of the
                ' two openings' values.
                NmSupG = NmSup(iM, 1)
                NmSupD = NmSup(iM + 1, 0)
                NmInfG = NmInf(iM, 1)
                NmInfD = NmInf(iM + 1, 0)
                VmSupG = VmSup(iM, 1)
                VmSupD = VmSup(iM + 1, 0)
                VmInfG = VmInf(iM, 1)
                VmInfD = VmInf(iM + 1, 0)

                ' Vérification du comportement global de la poutre

                'Vérification du moment résistant à prendre en compte pour le parametre Gamma,
                ' cas où les montants sont sollicités simultanément
                MplRdSupMin = Math.Min(MplRdSupOuv(iM), MplRdSupOuv(iM + 1))

                'Prise en compte contraintes thermique
                Call Mod_Verifications.CheckStabiliteUnMontantMixte(MyBeam.HauteurOri, MyBeam.HMembInfOri,
                                                                MyBeam.Espacement, MyBeam.Diametre,
                                                                dGSup, dGInf, ATeSup, ATeInf,
                                                                Av0Sup, Av0Inf,
                                                                MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw,
                                                                MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf,
                                                                MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf,
                                                                MplRdSupMin, MplRdInf, NmSupG, NmSupD,
                                                                NmInfG, NmInfD, VmSupG, VmSupD,
                                                                VmInfG, VmInfD, 210000, FySup, FyInf, lTemp, kyTemp, kETemp,
                                                                GammaM1, EtaBSup, EtaBInf)

                'Meilleur critère retenu
                EtaB = System.Math.Max(EtaBSup, EtaBInf)

                ' The stability routine received lTemp as its fire flag, plus kyTemp and kETemp
                ' regardless of lTemp. Here lIncendie only chooses between the fire envelope and
                ' the Verifications(0) table.
                If lIncendie Then
                    If MyBeam.VerificationsFeu.StabiliteMontant.Critere < EtaB Then
                        MyBeam.VerificationsFeu.StabiliteMontant.Critere = EtaB
                        MyBeam.VerificationsFeu.StabiliteMontant.IndicesMax.iCombinaison = iComb
                        MyBeam.VerificationsFeu.StabiliteMontant.IndicesMax.iReference = iM + 1
                    End If

                Else
                    ' Cold results fill row iComb, column iM and update the envelope on a strictly
                    ' larger ratio.
                    MyBeam.Verifications(0).tabELURatioStabMontant(iComb, iM) = EtaB
                    If MyBeam.Verifications(0).ELUStabiliteMontant < EtaB Then
                        MyBeam.Verifications(0).ELUStabiliteMontant = EtaB
                        MyBeam.Verifications(0).IndiceELUStabMontant.iCombinaison = iComb
                        MyBeam.Verifications(0).IndiceELUStabMontant.iReference = iM + 1
                    End If

                End If

            End If


        Next iM

    End Sub

    ' Procédure réalisant la vérification des poutres mixtes à l'interaction
    ' entre le voilement par cisaillement et la flexion de l'âme dans son plan
    Private Sub CheckInteractionVoilementShearMixte(ByVal hMembSup As Double, ByVal hMembInf As Double,
                                                    ByVal bFSup As Double, ByVal bFInf As Double,
                                                    ByVal tFSup As Double, ByVal tFInf As Double,
                                                    ByVal tWSup As Double, ByVal tWInf As Double,
                                                    ByVal RcSup As Double, ByVal RcInf As Double,
                                                    ByVal LDalle As Double, ByVal EDalle As Double, ByVal zDalle As Double,
                                                    ByVal MEd As Double,
                                                    ByVal FySup As Double, ByVal FyInf As Double,
                                                    ByVal FcK As Double, ByVal GammaM0 As Double, ByVal GammaC As Double,
                                                    ByVal CritereEta3 As Double,
                                                    ByRef GammaVbM As Double)


        Dim MplRd As Double, MplRdRed As Double
        Dim MrF As Double
        Dim MEdRed As Double

        'Calculs des efforts de calcul dans le profilé d'acier (sans dalle)
        Call Mod_ProprietesSections.MomentPlastiqueSectionBrute(MEd,
                                                                0.0,
                                                                hMembSup, hMembInf,
                                                                bFSup, bFInf,
                                                                tFSup, tFInf,
                                                                0, 0,
                                                                0, 0,
                                                                FySup, FyInf,
                                                                0, 0,
                                                                EDalle, LDalle, zDalle, FcK, GammaM0, GammaC,
                                                                MplRdRed, MrF)

        ' The first call zeroes web thicknesses, radii and web yield strengths, so MrF is the
        ' resistance of flanges and slab alone, and MEdRed compares the moment with it.
        MEdRed = Math.Abs(MEd) / MrF
        ' The interaction applies only when CritereEta3 exceeds 0.5 and the moment exceeds the
        ' flange-only resistance; otherwise the ratio is 0.
        If CritereEta3 > 0.5 And MEdRed > 1.0 Then

            'Moment réduit résistance
            Call Mod_ProprietesSections.MomentPlastiqueSectionBrute(MEd,
                                                                    0.0,
                                                                    hMembSup, hMembInf,
                                                                    bFSup, bFInf, tFSup, tFInf,
                                                                    tWSup, tWInf,
                                                                    RcSup, RcInf,
                                                                    FySup, FyInf,
                                                                    FySup, FyInf,
                                                                    EDalle, LDalle, zDalle, FcK, GammaM0, GammaC,
                                                                    MplRdRed, MplRd)

            ' The second call includes the webs and gives MplRd. For example, MEd = 500, MplRd =
            ' 600, MrF = 450 and CritereEta3 = 0.8 give 0.8333 + 0.25 × 0.36 = 0.9233.
            GammaVbM = Math.Abs(MEd) / MplRd + (1.0 - MrF / MplRd) * (2.0 * CritereEta3 - 1.0) ^ 2
        Else
            GammaVbM = 0.0
        End If

    End Sub

    'Procédure réalisant la vérification de l'interaction par
    ' cisaillement et flexion de l'âme dans son plan
    Private Sub CheckInteractionVoilementShearSection(ByVal hModule As Double, ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal bFSup As Double, ByVal bFInf As Double, ByVal tFSup As Double, ByVal tFInf As Double, ByVal tWSup As Double, ByVal tWInf As Double, ByVal RcSup As Double, ByVal RcInf As Double, ByVal NEdG As Double, ByVal NEdD As Double, ByVal MEd As Double, ByVal FySup As Double, ByVal FyInf As Double, ByVal GammaM0 As Double, ByVal GammaM1 As Double, ByVal CritereEta3 As Double, ByRef GammaVbM As Double)

        ' Déclaration des variables
        Dim NEd As Double
        Dim S1, S2, Sn As Double
        Dim A1, A2 As Double
        Dim MplRd, MrF As Double
        Dim MEd1, MEd2 As Double
        Dim MplRdRed As Double

        ' Below or at 0.5 for CritereEta3 no interaction is computed and the ratio is 0.
        If CritereEta3 > 0.5 Then

            ' NEd is the side force of larger magnitude; ties take the right value.
            If Math.Abs(NEdG) > Math.Abs(NEdD) Then
                NEd = NEdG
            Else
                NEd = NEdD
            End If

            'Calcul de S1 et S2
            A1 = bFInf * tFInf
            A2 = bFSup * tFSup
            ' Each flange takes an axial share proportional to its area, minus or plus the moment
            ' over the distance between flange mid-planes. For example, equal flanges, NEd = 100,
            ' MEd = 200 and a distance of 0.5 give -350 and 450.
            MEd1 = NEd * A1 / (A2 + A1) - ((MEd) / (hModule - (tFInf + tFSup) / 2))
            MEd2 = NEd * A2 / (A2 + A1) + ((MEd) / (hModule - (tFInf + tFSup) / 2))

            ' Each flange force is compared with its area times yield over GammaM1, and the larger
            ' utilisation governs.
            S1 = Math.Abs(MEd1) / (A1 * FyInf / GammaM1)
            S2 = Math.Abs(MEd2) / (A2 * FySup / GammaM1)
            Sn = Math.Max(S1, S2)

            ' The interaction is computed only when a flange alone is overloaded.
            If Sn > 1.0 Then
                'Calcul de MplRD et MrF
                MplRd = Mod_ProprietesSections.MomentPlastiqueSemelles(hModule, bFSup, bFInf, tFSup, tFInf, tWSup, tWInf, RcSup, RcInf, FySup, FyInf, MEd, GammaM0)
                ' Here MplRd comes from the flanges only, and MrF from the full section with webs
                ' and NEd but no slab.
                Call Mod_ProprietesSections.MomentPlastiqueSectionBrute(MEd, NEd, hMembSup, hMembInf, bFSup, bFInf, tFSup, tFInf, tWSup, tWInf, RcSup, RcInf, FySup, FyInf, FySup, FyInf, 0, 0, 0, 0, GammaM0, 1.0, MplRdRed, MrF)
                ' The formula mirrors the mixed one with the two resistances swapped in name. For
                ' example, MEd = 500, MrF = 600, MplRd = 450 and CritereEta3 = 0.8 give 0.9233.
                GammaVbM = Math.Abs(MEd) / MrF + (1.0 - MplRd / MrF) * (2.0 * CritereEta3 - 1.0) ^ 2

            Else
                GammaVbM = 0.0
            End If

        Else
            GammaVbM = 0.0
        End If

    End Sub

    'Procédure réalisant la vérification au voilement par cisaillement pur de l'âme d'une section donnée
    Private Sub CheckVoilementCisaillementUneSection(ByVal hModule As Double, ByVal tWSup As Double, ByVal tWInf As Double, ByVal tFSup As Double, ByVal tFInf As Double, ByVal VEdG As Double, ByVal VEdD As Double, ByVal FySup As Double, ByVal FyInf As Double, ByVal GammaM1 As Double, ByRef LambdaW As Double, ByRef P72Epsilon As Double, ByRef GammaVbW As Double)

        ' Déclaration des constantes et des variables
        Dim x, y, Kepsilon, Kkappa, TauCrOnK As Double
        Dim Eta As Double
        Dim VbRd, VEd As Double
        ' The clear web depth, the thinner web and the weaker steel are taken, so the check
        ' follows the weakest combination.
        Dim hW As Double = hModule - tFSup - tFInf
        Dim tWMin As Double = Math.Min(tWSup, tWInf)
        Dim Fy As Double = Math.Min(FyInf, FySup)

        'Calcul de epsilon
        Kepsilon = Math.Sqrt(235.0 / Fy)

        'Calcul Limite GammaM1
        Kkappa = 1.2

        ' Epsilon is sqrt(235/Fy), e.g. 0.8136 for Fy = 355. The slenderness is depth over
        ' thickness, e.g. 0.6/0.006 = 100.
        LambdaW = hW / tWMin
        ' The limit is 72·epsilon/1.2 = 60·epsilon, e.g. 48.8 for Fy = 355.
        P72Epsilon = 72 * Kepsilon / Kkappa

        ' A web at or below the limit gets a ratio of 0 and LambdaW is still returned.
        If LambdaW <= P72Epsilon Then
            GammaVbW = 0.0
        Else
            ' For example, LambdaW = 100 and epsilon = 0.8136 give 100/70.3 = 1.4224. That is
            ' above 0.83/1.2 = 0.6917, so the elastic branch gives Eta = 0.83/1.4224 = 0.5835.
            TauCrOnK = LambdaW / (86.4 * Kepsilon)
            If TauCrOnK < 0.83 / Kkappa Then ' Plastique
                Eta = Kkappa
            Else
                Eta = 0.83 / TauCrOnK ' Elastique
            End If

            ' VbRd is Eta·hW·t·Fy/√3/GammaM1 times 10^6, so metres and MPa give N. For example,
            ' 0.5835 × 0.6 × 0.006 × 355/1.732/1 × 10^6 ≈ 430500.
            x = Math.Sqrt(3)
            y = (10 ^ 6)
            VbRd = Eta * hW * tWMin * Fy / x / GammaM1 * y
            ' The ratio uses the larger shear magnitude of the two sides.
            VEd = Math.Max(Math.Abs(VEdG), Math.Abs(VEdD))
            GammaVbW = VEd / VbRd
        End If

    End Sub

End Module
