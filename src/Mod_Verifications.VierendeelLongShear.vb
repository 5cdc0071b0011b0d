Option Strict Off
Option Explicit On

Imports System.Math


Partial Module Mod_Verifications


    ''' <summary>
    ''' Checks one circular web opening by sweeping inclined cuts through the tee chords above and
    ''' below it, one degree per index step, first leftward and then rightward from the index at
    ''' angle zero. Left-hand forces drive the left sweep and right-hand forces drive the right
    ''' sweep. Each cut is passed to VerificationELUUneMembrureCote, which raises the seven ByRef
    ''' criterion records whenever a cut gives a larger ratio. After the call each record holds the
    ''' worst angle and chord for its interaction. Classe0G and Classe0D are written only when
    ''' lMembrureImposee is set; otherwise they keep the caller's values.
    ''' </summary>
    Public Sub CheckVierendelOuverture(ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal Diametre As Double, ByVal Br As Double, ByVal Tr As Double, _
                    ByVal BfSup As Double, ByVal TfSup As Double, ByVal TwSup As Double, ByVal RcSup As Double, _
                    ByVal BfInf As Double, ByVal TfInf As Double, ByVal TwInf As Double, ByVal RcInf As Double, _
                    ByVal NmEdSupG As Double, ByVal NmEdInfG As Double, ByVal NmEdSupD As Double, ByVal NmEdInfD As Double, _
                    ByVal VmEdSupG As Double, ByVal VmEdInfG As Double, ByVal VmEdSupD As Double, ByVal VmEdInfD As Double, _
                    ByVal SectionsOuv As strucSectionsOuvertures, ByVal dGSup As Double, ByVal dGInf As Double, ByVal FySup As Double, ByVal FyInf As Double, ByVal GammaM0 As Double, _
                    ByRef VierMi As strucCritereVierendeel, ByRef VierNi As strucCritereVierendeel, ByRef VierVi As strucCritereVierendeel, _
                    ByRef VierMNi As strucCritereVierendeel, ByRef VierMVi As strucCritereVierendeel, ByRef VierNVi As strucCritereVierendeel, _
                    ByRef VierMNVi As strucCritereVierendeel, ByRef Classe0G As Integer, ByRef Classe0D As Integer, _
                    ByVal lMembrureImposee As Boolean, ByVal lMembSup As Boolean, _
                    ByVal lIncendie As Boolean, ByVal lTemp As Boolean, ByVal kyTemp As Double, ByVal kyTempCl4 As Double)

        Dim iAlpha As Integer
        Dim NbSecInfG As Integer, NbSecInfD As Integer
        Dim hTeCis As Double
        Dim cosPhi As Double, sinPhi As Double
        Dim Classe0GPhi As Integer, Classe0DPhi As Integer
        Dim lTopChord As Boolean
        Dim lBotChord As Boolean
        Dim dG As Double


        hTeCis = hMembSup + hMembInf
        lTopChord = Not lMembrureImposee Or lMembSup
        lBotChord = Not lMembrureImposee Or Not lMembSup
        dG = dGSup + dGInf

        Dim PhiDeg As Double
        Dim PasPhi As Double
        Dim deltaPhi As Double
        ' One degree in radians, so each index step of the section tables moves the cut angle by
        ' exactly one degree.
        PasPhi = PI / 180

        '1. Recherche du critère maximal pour les membrures (angle par angle)
        With VierMi
            ' Only Critere is reset, so the maximum search starts from zero; the other fields keep
            ' the caller's values until some cut beats zero. If every ratio is zero, none of the
            ' records is touched.
            .Critere = 0
        End With
        With VierNi
            .Critere = 0
        End With
        With VierVi
            .Critere = 0
        End With
        With VierMNi
            .Critere = 0
        End With
        With VierMVi
            .Critere = 0
        End With
        With VierNVi
            .Critere = 0
        End With
        With VierMNVi
            .Critere = 0
        End With

        'Classe 0 de la membrure du haut 
        Classe0GPhi = Mod_ProprietesSections.ClasseTeMembrure(NmEdSupG, hMembSup - Diametre / 2, BfSup, TfSup, TwSup, RcSup, Br, Tr, Diametre, FySup, lIncendie Or lTemp)
        ' Section class of the top tee, computed separately with the left and right axial forces
        ' because the class depends on the compression acting on it. The depth passed is the chord
        ' height less the opening radius.
        Classe0DPhi = Mod_ProprietesSections.ClasseTeMembrure(NmEdSupD, hMembSup - Diametre / 2, BfSup, TfSup, TwSup, RcSup, Br, Tr, Diametre, FySup, lIncendie Or lTemp)

        'Classe 0 de la membrure du bas
        NbSecInfG = Mod_ProprietesSections.ClasseTeMembrure(NmEdInfG, hMembInf - Diametre / 2, BfInf, TfInf, TwInf, RcInf, Br, Tr, Diametre, FyInf, lIncendie Or lTemp)
        ' The bottom-chord classes go into NbSecInfG and NbSecInfD, which are then used as class
        ' numbers for the bottom sweeps and for the imposed-chord outputs.
        NbSecInfD = Mod_ProprietesSections.ClasseTeMembrure(NmEdInfD, hMembInf - Diametre / 2, BfInf, TfInf, TwInf, RcInf, Br, Tr, Diametre, FyInf, lIncendie Or lTemp)
        ' With an imposed chord, only that chord's classes are reported back to the caller.
        If lMembrureImposee Then
            If lMembSup Then
                Classe0G = Classe0GPhi
                Classe0D = Classe0DPhi
            Else
                Classe0G = NbSecInfG
                Classe0D = NbSecInfD
            End If

        End If


        If lTopChord Then

            'membrure sup. originale gauche
            PhiDeg = 0
            ' The left sweep runs from the zero-angle index down to index 0 while PhiDeg
            ' decreases, so left cuts carry negative angles and negative index offsets.
            For iAlpha = SectionsOuv.iZeroSup To 0 Step -1
                cosPhi = Cos(PhiDeg)
                sinPhi = Sin(PhiDeg)
                ' deltaPhi is the signed index offset from the zero-angle cut, which equals the
                ' angle in whole degrees. It is what gets stored as Angle in the criterion
                ' records.
                deltaPhi = iAlpha - SectionsOuv.iZeroSup
                ' The flange thickness measured along a cut inclined by phi grows as TfSup /
                ' cos(phi); for example, at 30 degrees a 10 thick flange gives about 11.55. The
                ' final True marks the top chord, which fixes the sign convention for bending
                ' inside the section check.
                VerificationELUUneMembrureCote(SectionsOuv.APhiSup(iAlpha), SectionsOuv.AvPhiSup(iAlpha), SectionsOuv.InertieYSup(iAlpha), _
                        SectionsOuv.dGPhiSup(iAlpha) - Diametre / 2 + Tr, SectionsOuv.dGPhiSup(iAlpha), dGSup, _
                        SectionsOuv.FFormeSup(iAlpha), deltaPhi, cosPhi, sinPhi, _
                        NmEdSupG, VmEdSupG, FySup, SectionsOuv.hPhiSup(iAlpha), Diametre, _
                        BfSup, TfSup, TfSup / cosPhi, TwSup, RcSup, Br, Tr, Classe0GPhi, GammaM0, True, lTemp, kyTemp, kyTempCl4, _
                        VierMi, VierNi, VierVi, VierMNi, VierMVi, VierNVi, VierMNVi)
                PhiDeg -= PasPhi
            Next iAlpha
            'membrure sup. originale droite
            PhiDeg = 0
            ' The right sweep starts again at the zero-angle index, so the vertical cut is checked
            ' twice, once with left forces and once with right forces.
            For iAlpha = SectionsOuv.iZeroSup To SectionsOuv.nPhiSup Step 1
                cosPhi = Cos(PhiDeg)
                sinPhi = Sin(PhiDeg)
                deltaPhi = iAlpha - SectionsOuv.iZeroSup
                VerificationELUUneMembrureCote(SectionsOuv.APhiSup(iAlpha), SectionsOuv.AvPhiSup(iAlpha), SectionsOuv.InertieYSup(iAlpha), _
                        SectionsOuv.dGPhiSup(iAlpha) - Diametre / 2 + Tr, SectionsOuv.dGPhiSup(iAlpha), dGSup, _
                        SectionsOuv.FFormeSup(iAlpha), deltaPhi, cosPhi, sinPhi, _
                        NmEdSupD, VmEdSupD, FySup, SectionsOuv.hPhiSup(iAlpha), Diametre, _
                        BfSup, TfSup, TfSup / cosPhi, TwSup, RcSup, Br, Tr, Classe0DPhi, GammaM0, True, lTemp, kyTemp, kyTempCl4, _
                        VierMi, VierNi, VierVi, VierMNi, VierMVi, VierNVi, VierMNVi)
                PhiDeg += PasPhi
            Next iAlpha
        End If


        If lBotChord Then
            'membrure inf. originale gauche
            PhiDeg = 0
            For iAlpha = SectionsOuv.iZeroInf To 0 Step -1
                cosPhi = Cos(PhiDeg)
                sinPhi = Sin(PhiDeg)
                deltaPhi = iAlpha - SectionsOuv.iZeroInf
                VerificationELUUneMembrureCote(SectionsOuv.AphiInf(iAlpha), SectionsOuv.AvPhiInf(iAlpha), SectionsOuv.InertieYInf(iAlpha), _
                        SectionsOuv.dGPhiInf(iAlpha) - Diametre / 2 + Tr, SectionsOuv.dGPhiInf(iAlpha), dGInf, _
                        SectionsOuv.FFormeInf(iAlpha), deltaPhi, cosPhi, sinPhi, _
                        NmEdInfG, VmEdInfG, FyInf, SectionsOuv.hPhiInf(iAlpha), Diametre, _
                        BfInf, TfInf, TfInf / cosPhi, TwInf, RcInf, Br, Tr, NbSecInfG, GammaM0, False, lTemp, kyTemp, kyTempCl4, _
                        VierMi, VierNi, VierVi, VierMNi, VierMVi, VierNVi, VierMNVi)
                ' As in the top chord, the left sweep walks the angle negative in one-degree steps
                ' alongside the decreasing index.
                PhiDeg -= PasPhi
            Next iAlpha
            'membrure inf. originale droite
            PhiDeg = 0
            For iAlpha = SectionsOuv.iZeroInf To SectionsOuv.nPhiInf Step 1
                cosPhi = Cos(PhiDeg)
                sinPhi = Sin(PhiDeg)
                deltaPhi = iAlpha - SectionsOuv.iZeroInf
                ' Bottom-chord cuts pass False as the top-chord flag, so the section check flips
                ' the sign of the moment for the tee that hangs the other way.
                VerificationELUUneMembrureCote(SectionsOuv.AphiInf(iAlpha), SectionsOuv.AvPhiInf(iAlpha), SectionsOuv.InertieYInf(iAlpha), _
                        SectionsOuv.dGPhiInf(iAlpha) - Diametre / 2 + Tr, SectionsOuv.dGPhiInf(iAlpha), dGInf, _
                        SectionsOuv.FFormeInf(iAlpha), deltaPhi, cosPhi, sinPhi, _
                        NmEdInfD, VmEdInfD, FyInf, SectionsOuv.hPhiInf(iAlpha), Diametre, _
                        BfInf, TfInf, TfInf / cosPhi, TwInf, RcInf, Br, Tr, NbSecInfD, GammaM0, False, lTemp, kyTemp, kyTempCl4, _
                        VierMi, VierNi, VierVi, VierMNi, VierMVi, VierNVi, VierMNVi)
                PhiDeg += PasPhi
            Next iAlpha
        End If

    End Sub

    ''' <summary>
    ''' Resolves the chord forces taken at the opening's vertical axis onto one inclined cut, checks
    ''' that cut, and keeps the largest ratio of each interaction in the ByRef records. The records
    ''' are shared across every call of one CheckVierendelOuverture run, and that run resets them
    ''' beforehand.
    ''' </summary>
    Private Sub VerificationELUUneMembrureCote(ByVal APhi As Double, ByVal AvPhi As Double, ByVal InertieY As Double, _
                ByVal zGPhi As Double, ByVal dGPhi As Double, _
                ByVal dGMemb As Double, ByVal Massivete As Double, ByVal PhiDeg As Double, ByVal CosPhi As Double, ByVal SinPhi As Double, _
                ByVal NmEd As Double, ByVal VmEd As Double, ByVal Fy As Double, ByVal hTe As Double, ByVal Diametre As Double, _
                ByVal Bf As Double, ByVal Tf0 As Double, ByVal TfPhi As Double, ByVal Tw As Double, ByVal Rc As Double, ByVal Br As Double, ByVal Tr As Double, _
                ByVal Classe0 As Integer, ByVal GammaM0 As Double, ByVal lMembSup As Boolean, ByVal lTemp As Boolean, ByVal kyTemp As Double, ByVal kyTempCl4 As Double, _
                ByRef VerifMi As strucCritereVierendeel, _
                        ByRef VerifNi As strucCritereVierendeel, ByRef VerifVi As strucCritereVierendeel, _
                        ByRef VerifMNi As strucCritereVierendeel, ByRef VerifMVi As strucCritereVierendeel, ByRef VerifNVi As strucCritereVierendeel, _
                        ByRef VerifMNVi As strucCritereVierendeel)

        Dim GammaNVPhi As Double, GammaMVPhi As Double, GammaMNVPhi As Double
        Dim GammaMNPhi As Double, GammaMPhi As Double, GammaNPhi As Double, GammaVPhi As Double
        Dim NPhiEd As Double, VPhiEd As Double, MPhiEd As Double

        'formule de changement de repère
        NPhiEd = NmEd * CosPhi - VmEd * SinPhi
        ' Axis change onto the cut: the cut-normal force is N·cos minus V·sin. The shear takes
        ' N·sin scaled by the shear-area ratio AvPhi/APhi, plus V·cos. The moment adds the offset
        ' of the cut's centroid. At phi = 0 this gives N = NmEd, V = VmEd and M = NmEd·(dGMemb −
        ' dGPhi); for example NmEd = 100 with a 0.02 offset gives M = 2.
        VPhiEd = NmEd * SinPhi * AvPhi / APhi + VmEd * CosPhi
        MPhiEd = NmEd * (dGMemb - dGPhi * CosPhi) + VmEd * dGPhi * SinPhi


        ' Appel de la formule de vérif sur la section Phi
        VerificationsELUSectionInclinee(NPhiEd, VPhiEd, MPhiEd, Classe0, _
                                    APhi, AvPhi, InertieY, zGPhi, Fy, hTe, Diametre, _
                                    Bf, Tf0, TfPhi, Tw, Rc, Br, Tr, lMembSup, GammaM0, lTemp, kyTemp, kyTempCl4, _
                                    GammaVPhi, GammaNPhi, GammaMPhi, GammaMNPhi, GammaNVPhi, GammaMVPhi, GammaMNVPhi)

        ' The strict comparison keeps the first cut reaching a given maximum, so on ties the
        ' earlier sweep wins; for the top chord that is the left one, and the top chord is swept
        ' before the bottom.
        If GammaMPhi > VerifMi.Critere Then
            With VerifMi
                .Critere = GammaMPhi
                .Angle = PhiDeg
                .Massivete = Massivete
                .Classe = Classe0
                .lTopChord = lMembSup
            End With
        End If

        If GammaNPhi > VerifNi.Critere Then
            With VerifNi
                .Critere = GammaNPhi
                .Angle = PhiDeg
                .Massivete = Massivete
                .Classe = Classe0
                .lTopChord = lMembSup
            End With
        End If

        If GammaVPhi > VerifVi.Critere Then
            With VerifVi
                .Critere = GammaVPhi
                .Angle = PhiDeg
                .Massivete = Massivete
                .Classe = Classe0
                .lTopChord = lMembSup
            End With
        End If

        If GammaMNPhi > VerifMNi.Critere Then
            With VerifMNi
                .Critere = GammaMNPhi
                .Angle = PhiDeg
                .Massivete = Massivete
                .Classe = Classe0
                .lTopChord = lMembSup
            End With
        End If

        If GammaMVPhi > VerifMVi.Critere Then
            With VerifMVi
                .Critere = GammaMVPhi
                .Angle = PhiDeg
                .Massivete = Massivete
                .Classe = Classe0
                .lTopChord = lMembSup
            End With
        End If

        If GammaNVPhi > VerifNVi.Critere Then
            With VerifNVi
                .Critere = GammaNVPhi
                .Angle = PhiDeg
                .Massivete = Massivete
                .Classe = Classe0
                .lTopChord = lMembSup
            End With
        End If

        If GammaMNVPhi > VerifMNVi.Critere Then
            With VerifMNVi
                .Critere = GammaMNVPhi
                .Angle = PhiDeg
                .Massivete = Massivete
                .Classe = Classe0
                .lTopChord = lMembSup
            End With
        End If


    End Sub

    ''' <summary>
    ''' Computes seven utilisation ratios for one inclined tee cut: shear alone, axial alone,
    ''' bending alone, bending with axial, and the three shear-reduced combinations. The resistances
    ''' depend on the section class (1–2 plastic, 3 elastic, 4 effective). The ratios are returned
    ''' ByRef, and ratios at or below 1 mean the cut resists.
    ''' </summary>
    Private Sub VerificationsELUSectionInclinee(ByVal NPhiEd As Double, ByVal VPhiEd As Double, ByVal MPhiEd As Double, _
                                    ByVal Classe0 As Integer, ByVal APhi As Double, ByVal AvPhi As Double, _
                                    ByVal InertieY As Double, ByVal zGPhi As Double, ByVal Fy As Double, ByVal hTe As Double, ByVal Diametre As Double, _
                                    ByVal Bf As Double, ByVal Tf0 As Double, ByVal TfPhi As Double, ByVal Tw As Double, ByVal Rc As Double, ByVal Br As Double, ByVal Tr As Double, _
                                    ByVal lMembSup As Boolean, ByVal GammaM0 As Double, ByVal lTemp As Boolean, ByVal kyTemp As Double, ByVal kyTempCl4 As Double, _
                                    ByRef GammaVPhi As Double, ByRef GammaNPhi As Double, ByRef GammaMPhi As Double, _
                                    ByRef GammaMNPhi As Double, ByRef GammaNVPhi As Double, ByRef GammaMVPhi As Double, _
                                    ByRef GammaMNVPhi As Double)

        Dim VPhiRd As Double, NPhiRd As Double
        Dim AeffPhi As Double
        Dim MRdPy As Double
        Dim TetaSupInf As Double
        Dim racine3 As Double
        Dim Wpl As Double
        Dim kyFacto As Double, kyFactoCl4 As Double


        racine3 = System.Math.Sqrt(3)
        ' The temperature reduction factors apply only when lTemp is set; otherwise both factors
        ' are 1 and the resistances are the cold ones.
        If lTemp Then
            kyFacto = kyTemp
            kyFactoCl4 = kyTempCl4
        Else
            kyFacto = 1
            kyFactoCl4 = 1
        End If

        ' Vérifications de l'effort tranchant pour la section inclinée
        VPhiRd = AvPhi * Fy * 1000000.0# / racine3 / GammaM0 * kyFacto
        ' Shear resistance uses the shear area at yield divided by √3. The absolute value makes
        ' the ratio independent of the sign of the shear.
        GammaVPhi = Abs(VPhiEd / VPhiRd)


        ' Vérification de la Compression
        Select Case Classe0
            ' Classes 1 to 3 use the gross area of the cut for the axial resistance.
            Case 1, 2, 3
                NPhiRd = APhi * Fy * 1000000.0# / GammaM0 * kyFacto

            Case 4
                ' Class 4 replaces the gross area by the effective area AeffPhi. That area is also
                ' reused in the bending-plus-axial check below, so this call must run before it.
                Call Mod_ProprietesSections.SectionEfficaceTe(hTe, Bf, TfPhi, Tw, Rc, Br, _
                                                            Tr, Fy, Diametre, AeffPhi)
                NPhiRd = AeffPhi * Fy * 1000000.0# / GammaM0 * kyFactoCl4

        End Select
        ' Compression and tension are treated alike through Abs.
        GammaNPhi = Abs(NPhiEd) / NPhiRd



        ' Vérification du Moment Isolé i.e. N = 0
        If lMembSup Then
            ' +1 for the top chord and −1 for the bottom chord. It flips the moment sign so that
            ' the same fibre formulas apply to both tees.
            TetaSupInf = 1
        Else
            TetaSupInf = -1
        End If

        Dim Mpzb As Double, Mpzh As Double
        Dim MzPhiPlRd As Double, MzPhiEff As Double
        Dim MypPhi As Double
        Dim AireMembr As Double
        Dim InertiePz As Double

        Select Case Classe0
            
            ' Plastic bending resistance of the inclined tee. MRdPy comes back from the shared
            ' property routine and is then divided by GammaM0 and scaled by the temperature
            ' factor.
            Case 1, 2
                Call Mod_ProprietesSections.ProprietesPlastiquesSectionTePhi(hTe, Bf, TfPhi, Tw, Rc, Br, Tr, Fy, Fy, 0#, Wpl, MRdPy)
                MRdPy = MRdPy / GammaM0 * kyFacto 
            
            Case 3
                ' Elastic check: Mpzh and Mpzb are the distances from the centroid to the two
                ' extreme fibres. Dividing the inertia by each gives the two section moduli, and
                ' the smaller one governs. For example, I = 8, distances 2 and 4 give moduli 4 and
                ' 2, so 2 is used.
                Mpzh = zGPhi
                Mpzb = hTe + Tr - zGPhi
                MzPhiPlRd = InertieY / Mpzb
                InertiePz = InertieY / Mpzh
                MRdPy = System.Math.Min(MzPhiPlRd, InertiePz) * Fy * 1000000.0# / GammaM0 * kyFacto

            Case 4
                ' Class 4 bending uses effective properties that depend on the sign of the moment,
                ' hence the signed moment TetaSupInf·MPhiEd. MzPhiEff and MypPhi are reused in the
                ' combined check.
                Call Mod_ProprietesSections.SectionEfficaceFlexionTe(TetaSupInf * MPhiEd, hTe, Bf, TfPhi, Tw, Rc, Br, _
                                    Tr, Fy, AireMembr, MzPhiEff, MypPhi)
                MRdPy = System.Math.Min(MzPhiEff, MypPhi) * Fy * 1000000.0# / GammaM0 * kyFactoCl4

        End Select
        ' Bending is checked on its own with N taken as zero.
        GammaMPhi = Abs(MPhiEd) / MRdPy


        Dim GammaNp As Double, GammaMp As Double 


        ' Vérification M + N sans Vpi i.e. V = 0
 
        Select Case Classe0
            Case 1, 2
                ' Linear interaction for plastic classes: the axial ratio plus the bending ratio,
                ' for example 0.4 + 0.5 = 0.9.
                GammaMNPhi = Abs(NPhiEd) / NPhiRd + Abs(MPhiEd) / MRdPy

            Case 3
                'parce qu'on utilise le moment isolé
                GammaNp = Abs(NPhiEd / APhi + TetaSupInf * MPhiEd / MzPhiPlRd)
                ' For class 3 the stresses at the two extreme fibres are formed as N/A ± M/W. The
                ' larger absolute value is compared with the design yield stress Fy/GammaM0 (with
                ' the same 1e6 scaling and temperature factor), so the ratio is a stress ratio.
                GammaMp = Abs(NPhiEd / APhi - TetaSupInf * MPhiEd / InertiePz)
                GammaMNPhi = System.Math.Max(GammaNp, GammaMp) / 1000000.0# / (Fy / GammaM0) / kyFacto

            Case 4
                ' Same extreme-fibre stress check as class 3, but with the effective area and
                ' effective moduli from the class 4 calls above.
                GammaNp = Abs(NPhiEd / AeffPhi + TetaSupInf * MPhiEd / MzPhiEff)
                GammaMp = Abs(NPhiEd / AeffPhi - TetaSupInf * MPhiEd / MypPhi)
                GammaMNPhi = System.Math.Max(GammaNp, GammaMp) / 1000000.0# / (Fy / GammaM0) / kyFactoCl4
        End Select
   

        ' Vérifications M + N +V

        If GammaVPhi > 0.5 Then
            ' Shear reduction applies only above half the shear resistance. The reduction factor
            ' is (2·GammaVPhi − 1)², capped at 1; for example 0.75 gives 0.25, and 1.2 gives 1.96,
            ' which is capped to 1.
            Dim NV_PhiRed As Double, FacteurRho As Double, MPhiV As Double

            'Réduction de la résistance plastique de la membrure
            FacteurRho = Min(1, (2 * GammaVPhi - 1) ^ 2)

            ' The plastic axial resistance of the tee is recomputed with its yield reduced by
            ' FacteurRho, then scaled by the temperature factor and GammaM0.
            NV_PhiRed = Mod_ProprietesSections.EffortNormalPlastiqueSectionTePhi(hTe, Bf, TfPhi, Tw, Rc, Br, Tr, Fy, Fy, FacteurRho)
            NV_PhiRed = NV_PhiRed * kyFacto
            
            NV_PhiRed = NV_PhiRed / GammaM0
            GammaNVPhi = Abs(NPhiEd) / NV_PhiRed

            'calcul de MVrd
            Call Mod_ProprietesSections.ProprietesPlastiquesSectionTePhi(hTe, Bf, TfPhi, Tw, Rc, Br, Tr, Fy, Fy, FacteurRho, Wpl, MPhiV)
            ' Reduced plastic bending resistance from the same property routine with FacteurRho.
            ' The combined ratio is then the plain sum of the reduced bending and axial ratios.
            MPhiV = MPhiV / GammaM0 * kyFacto
            GammaMVPhi = Abs(MPhiEd) / MPhiV

            GammaMNVPhi = GammaMVPhi + GammaNVPhi
        Else
            ' At or below half the shear resistance, shear does not interact, so the
            ' shear-combined ratios equal the unreduced ones.
            GammaNVPhi = GammaNPhi
            GammaMVPhi = GammaMPhi
            GammaMNVPhi = GammaMNPhi
        End If

    End Sub


    ''' <summary>
    ''' Sizes the transverse slab reinforcement against longitudinal shear for one load combination.
    ''' It first builds the slab resistance profile NRdDalle along the beam and finds the sections
    ''' worth checking. At each such section it converts the slip force on every potential failure
    ''' surface into a shear stress, raises the strut angle until the concrete resists, and derives
    ''' the steel area per unit length. The largest values found are merged into MyBeam.TauLongi and
    ''' kept across combinations. When the moment is constant along the beam, only the minimum area
    ''' AsfSurSfMin is written.
    ''' </summary>
    Public Sub DimensionneArmaturesTrans(ByRef MyBeam As Cls_Beam, ByVal Moments() As Double, _
                                ByVal iCombi As Integer, ByVal lDefini() As Boolean)

        Dim nOuv As Integer
        Dim cEcartementConnecteurs As Double
        Dim j As Integer
        Dim ValTemp As Double 'variable homogène à M/V
        Dim Fck As Double
        Dim Fcd As Double, Fyd As Double
        Dim cFctRm As Double
        Dim TetaF As Double
        Dim MaxAngleAcceptable As Boolean
        Dim VEd As Double
        Dim pasTetaF As Double
        Dim AsfSurSfBrut() As Double
        Dim Asf As Double
        Dim RebarMax_Moy As struc_RebarMax
        Dim RebarMaxSurf() As struc_RebarMax
        Dim rTauCrit() As Double, rTeta() As Double
        Dim iBeton() As Integer
        Dim rHfBeton() As Double
        Dim lFlexMaxBeton() As Boolean
        Dim rDeltaFxBeton() As Double
        Dim RebarMax_Post As struc_RebarMax
        Dim lMomentConstant As Boolean
        Dim TauF As Double
        Dim iSurf As Integer
        Dim DeltaFx() As Double
        Dim lDalleIsole As Boolean
        Dim Nurotor As Double
        Dim NbSurfPot As Integer
        Dim LoadTemp As Double
        Dim NbFacesSurfaceBB(1) As Integer
        Dim iListSectionsLocauxMaxi As New List(Of Integer)
        Dim Lde(,) As Double
        Dim Ede() As Double
        Dim Bde() As Double
        Dim NRdDalle() As Double
        Dim Te As Double
        Dim xSec() As Double
        Dim xSurf() As Double
        Dim iSecL As Integer, iSecR As Integer
        Dim XG As Double, XD As Double
        Dim fp As Double, DpCRd As Double
        Dim AsfInfMaxima As Double, AsfSupMaxima As Double, AsfTot As Double
        Dim iMax As Integer, iMin As Integer
        Dim AsfVrd() As Double

        nOuv = MyBeam.Ouvertures.Count

        ' The slab counts as isolated only when it is a solid slab without a precast plank; that
        ' choice decides below how the steel is split between the two faces.
        lDalleIsole = MyBeam.Dalle.dType = Cls_Dalle.Enu_TypeDalle.DallePleine And Not MyBeam.Dalle.lPreDalle
        Fck = MyBeam.Dalle.Beton.ResistanceCompression
        Fcd = Fck / MyBeam.Gamma.GammaC
        cFctRm = MyBeam.Dalle.Beton.ShearReductionFactorNu
        Nurotor = MyBeam.Dalle.RebarFy
        ' Nurotor is the reinforcement yield strength, and Fyd is that strength divided by the
        ' steel partial factor.
        Fyd = Nurotor / MyBeam.Gamma.GammaS
        Te = MyBeam.Dalle.EpaisseurResistante()
        cEcartementConnecteurs = MyBeam.Dalle.EcartementMiniConnecteurs
        pasTetaF = PI / 180

        NbSurfPot = MyBeam.Dalle.NombreSurfacePotentielleRuineCisaillement

        ' Minimum transverse steel per unit length: 0.08·√fck / fyk times the resistant slab
        ' thickness. For example, fck = 25 and fyk = 500 give 0.0008·Te.
        Asf = 0.08 * Fck ^ 0.5 / Nurotor * Te
        MyBeam.TauLongi.AsfSurSfMin = Asf

        ' Inialisation des dimensions de dalle avec gousset
        Call Mod_ProprietesSections.InitialiseDimensionsDalleGD(MyBeam, Lde)

        Call Mod_ProprietesSections.InitialiseDimensionsDalle(MyBeam, MyBeam.Gamma.GammaM0, MyBeam.Gamma.GammaC, MyBeam.Gamma.GammaV, MyBeam.Gamma.GammaV2, Bde, Ede)


        ' NRdDalle receives one slab resistance per section. AnalyseDiagrammeNRD reads it for the
        ' main section and GlissementMixteELU reads it for every section of interest.
        PrepareNRdDalle(MyBeam, Lde, Ede, MyBeam.Gamma.GammaM0, MyBeam.Gamma.GammaC, NRdDalle)
        Erase Bde

        NbFacesSurfaceBB(0) = 1
        ' Surface 0 always counts one face. Surface 1 uses the beam's face count, which divides
        ' the shear stress on that surface.
        NbFacesSurfaceBB(1) = MyBeam.NombreFacesSurfaceBB

        'determination des indices de sections à valider
        ReDim xSec(MyBeam.nSec - 1)
        For j = 0 To MyBeam.nSec - 1
            ' Distance from each section to the nearer beam end; for example, on a 10-long beam a
            ' section at 7 gives 3. It serves as the shear length for every section of interest
            ' except the first.
            xSec(j) = System.Math.Min(MyBeam.xSec(j), MyBeam.Longueur - MyBeam.xSec(j))
        Next j

        'position relative des surfaces potentielles de ruine en cisaillement
        ReDim xSurf(NbSurfPot - 1)
        ' Both potential failure surfaces are given the resistant slab thickness as their height.
        xSurf(0) = Te
        If NbSurfPot > 1 Then
            xSurf(1) = xSurf(0)
        End If

        'recensement des sections d'étude
        'cas n°1: moment constant sur toute la longueur
        If EstMomentConstant(Moments, MyBeam.nSec) Then
            lMomentConstant = True
            'cas n°2: moment variant le long de la structure
        Else
            lMomentConstant = False
            'Recherche des sections d'intérêt (max moment local + point d'application des charges)
            RechercheSectionInteretTauLongi(MyBeam, iCombi, Moments, lDefini, True, iListSectionsLocauxMaxi)
        End If

        If lMomentConstant Then
            ' With constant moment the minimum steel is simply split evenly over the surfaces.
            AsfInfMaxima = Asf / NbSurfPot
            AsfSupMaxima = Asf - AsfInfMaxima
        Else
            ReDim DeltaFx(NbSurfPot - 1)
            ReDim RebarMaxSurf(NbSurfPot - 1)
            ReDim rTauCrit(NbSurfPot - 1)
            ReDim rTeta(NbSurfPot - 1)
            ReDim rHfBeton(NbSurfPot - 1)
            ReDim iBeton(NbSurfPot - 1)
            ReDim AsfSurSfBrut(NbSurfPot - 1)
            ReDim lFlexMaxBeton(NbSurfPot - 1)
            ReDim rDeltaFxBeton(NbSurfPot - 1)
            For iSurf = 0 To NbSurfPot - 1
                ' The raw area starts very negative so that the first section always records its
                ' value, even a negative one left after the deck contribution is subtracted.
                RebarMaxSurf(iSurf).AsfSurSf = -1
                RebarMaxSurf(iSurf).AsfSurSfBrut = -100000000000.0#
            Next iSurf


            For j = 0 To iListSectionsLocauxMaxi.Count - 1
                ' Slip force on surface 0 at this section; surface 1 is computed only when a
                ' second surface exists.
                GlissementMixteELU(MyBeam, NRdDalle, Lde, iListSectionsLocauxMaxi.Item(j), False, DeltaFx(0))

                If NbSurfPot > 1 Then GlissementMixteELU(MyBeam, NRdDalle, Lde, iListSectionsLocauxMaxi.Item(j), True, DeltaFx(1))

                ' Index 0 in the list is the section of global maximum moment, because the search
                ' routine clears the list and adds that section first. Its shear length comes from
                ' the plateau of equal slab resistance around it rather than from its position.
                If j = 0 Then
                    'evaluation de l'absisse de la section possédant un Nrd égal à celui de la section de référence
                    AnalyseDiagrammeNRD(NRdDalle, MyBeam.nSec, iListSectionsLocauxMaxi.Item(j), iSecL, iSecR)
                    'determination de la longueur de cisaillement le long de la poutre
                    XG = MyBeam.xSec(iSecL)
                    ' The shear length is the shorter of the distance from the left support to the
                    ' plateau start and the distance from the plateau end to the right support
                    ' span.
                    XD = MyBeam.PorteeH - MyBeam.xSec(iSecR)
                    LoadTemp = System.Math.Min(XG, XD)

                Else
                    LoadTemp = xSec(iListSectionsLocauxMaxi.Item(j))
                End If

                For iSurf = 0 To NbSurfPot - 1

                    ' A zero shear length, for example a section at a support, gives zero shear
                    ' stress instead of a division by zero.
                    If LoadTemp = 0 Then
                        VEd = 0
                    Else
                        ' Shear stress on the surface: the slip force divided by surface height
                        ' times shear length, then by 1e6, then by the face count. For example,
                        ' DeltaFx = 600000, h = 0.12, L = 2.5 and one face give 2.0.
                        VEd = DeltaFx(iSurf) / (xSurf(iSurf) * LoadTemp) / 1000000.0# / NbFacesSurfaceBB(iSurf)
                    End If

                    ' The strut angle search starts at 27 degrees and rises one degree at a time.
                    ' The concrete resistance Fcd·ν·sin·cos grows with the angle up to 45 degrees.
                    TetaF = 27
                    ValTemp = ResistanceBetonCisaillementLongi(Fcd, cFctRm, TetaF * pasTetaF)

                    ' A 0.01 % tolerance accepts a ratio that only rounding pushes past 1.
                    MaxAngleAcceptable = (VEd / ValTemp <= 1.0001)
                    ' The loop stops at the first acceptable angle or once the angle reaches 45,
                    ' so TetaF never exceeds 45.
                    Do While Not MaxAngleAcceptable And TetaF < 44.9955
                        TetaF = TetaF + 1
                        'résistance du béton en cisaillement transversal
                        ValTemp = ResistanceBetonCisaillementLongi(Fcd, cFctRm, TetaF * pasTetaF)
                        MaxAngleAcceptable = (VEd / ValTemp <= 1.0001)
                    Loop

                    ' Concrete utilisation at the chosen angle. It can exceed 1 when even 45
                    ' degrees is not enough, and the value is kept as the concrete criterion for
                    ' the surface.
                    TauF = VEd / ValTemp
                    If TauF > rTauCrit(iSurf) Then
                        rTauCrit(iSurf) = TauF
                        rTeta(iSurf) = TetaF
                        iBeton(iSurf) = iListSectionsLocauxMaxi.Item(j)
                        ' Records whether the governing concrete section is the global
                        ' maximum-moment section.
                        lFlexMaxBeton(iSurf) = j = 0
                        rHfBeton(iSurf) = xSurf(iSurf)
                        rDeltaFxBeton(iSurf) = DeltaFx(iSurf)
                    End If


                    'tirant d'acier correspondant à l'aire d'acier sur la hauteur canonique
                    AsfSurSfBrut(iSurf) = VEd * xSurf(iSurf) / Fyd / (Cos(TetaF * pasTetaF) / Sin(TetaF * pasTetaF))


                    ' Only for profiled sheeting that spans perpendicular to the beam and is
                    ' continuous over the support: the sheeting's contribution, its developed area
                    ' times fy/GammaP, is subtracted from the steel needed. This can make the raw
                    ' area negative.
                    If MyBeam.Dalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac And MyBeam.Dalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Perpendiculaire _
                                        And MyBeam.Dalle.Bac.lBacContinuSurApp Then
                        fp = MyBeam.Dalle.Bac.fy / MyBeam.Gamma.GammaP
                        DpCRd = MyBeam.Dalle.Bac.SurfDeveloppee
                        AsfSurSfBrut(iSurf) = AsfSurSfBrut(iSurf) - DpCRd * fp
                    End If


                    If AsfSurSfBrut(iSurf) > RebarMaxSurf(iSurf).AsfSurSfBrut Then
                        RebarMaxSurf(iSurf).AsfSurSfBrut = AsfSurSfBrut(iSurf)
                        ' The raw value is kept signed for comparison, while the usable area is
                        ' clamped at zero.
                        RebarMaxSurf(iSurf).AsfSurSf = System.Math.Max(0, AsfSurSfBrut(iSurf))
                        RebarMaxSurf(iSurf).iCombi = iCombi
                        RebarMaxSurf(iSurf).iSection = iListSectionsLocauxMaxi.Item(j)
                        RebarMaxSurf(iSurf).lFlexMax = j = 0
                        RebarMaxSurf(iSurf).vEd = VEd
                        RebarMaxSurf(iSurf).DeltaF = DeltaFx(iSurf)
                        RebarMaxSurf(iSurf).TetaF = TetaF
                        RebarMaxSurf(iSurf).HfSurfPot = xSurf(iSurf)
                    End If
                Next iSurf

                'Gestion des critères d'application pour la couture normale
                If lDalleIsole Then
                    ' For an isolated slab, AsfSupMaxima is the bottom layer, the only one that
                    ' crosses surface 1 (b-b): it carries surface 1 and at least half the minimum.
                    ' AsfInfMaxima is the top layer: it carries whatever surface 0 (a-a, crossed by
                    ' both layers) needs beyond the bottom layer, again at least half the minimum.
                    AsfSupMaxima = System.Math.Max(Asf / 2, RebarMaxSurf(1).AsfSurSf)
                    AsfInfMaxima = System.Math.Max(Asf / 2, RebarMaxSurf(0).AsfSurSf - AsfSupMaxima)
                Else
                    ' For other slabs all the computed steel goes to AsfInfMaxima, the single
                    ' As/sf value, with at least half the minimum, and AsfSupMaxima gets none.
                    AsfInfMaxima = System.Math.Max(Asf / 2, RebarMaxSurf(0).AsfSurSf)
                    AsfSupMaxima = 0
                End If

                AsfTot = AsfInfMaxima + AsfSupMaxima
                ' When the two layers together fall short of the minimum, the minimum is
                ' redistributed. With a single surface all of it goes to AsfInfMaxima.
                If AsfTot < Asf Then
                    If AsfTot = 0 Then
                        AsfInfMaxima = Asf / NbSurfPot
                        AsfSupMaxima = Asf - AsfInfMaxima
                    ElseIf NbSurfPot = 1 Then
                        AsfInfMaxima = Asf
                    ElseIf AsfInfMaxima * AsfSupMaxima < 0.0001 * Te Then
                        If AsfInfMaxima >= AsfSupMaxima Then
                            iMax = 0
                        Else
                            iMax = 1
                        End If
                        iMin = 1 - iMax
                        ReDim AsfVrd(1)
                        AsfVrd(0) = AsfInfMaxima
                        AsfVrd(1) = AsfSupMaxima
                        If AsfVrd(iMax) > Asf / 2 Then
                            AsfVrd(iMin) = Asf - AsfVrd(iMax)
                        Else
                            AsfVrd(0) = Asf / 2
                            AsfVrd(1) = Asf / 2
                        End If
                        AsfInfMaxima = AsfVrd(0)
                        AsfSupMaxima = AsfVrd(1)
                    Else
                        ' Otherwise both layers are scaled up in proportion until they sum to the
                        ' minimum; for example 6 and 2 with Asf = 10 become 7.5 and 2.5.
                        AsfInfMaxima = Asf / AsfTot * AsfInfMaxima
                        AsfSupMaxima = Asf / AsfTot * AsfSupMaxima
                    End If
                End If
                ' RebarMax_Moy and RebarMax_Post start with zeroed fields, so any positive layer
                ' area is recorded. They feed RebarTop and RebarBot respectively: AsfInfMaxima is
                ' the top layer (or the single value) and AsfSupMaxima the bottom layer.
                If AsfInfMaxima > RebarMax_Moy.AsfSurSf Then
                    RebarMax_Moy.AsfSurSf = AsfInfMaxima
                    RebarMax_Moy.iSection = iListSectionsLocauxMaxi.Item(j)
                    RebarMax_Moy.iCombi = iCombi
                    RebarMax_Moy.lFlexMax = j = 0
                End If

                If AsfSupMaxima > RebarMax_Post.AsfSurSf Then
                    RebarMax_Post.AsfSurSf = AsfSupMaxima
                    RebarMax_Post.iSection = iListSectionsLocauxMaxi.Item(j)
                    RebarMax_Post.iCombi = iCombi
                    RebarMax_Post.lFlexMax = j = 0
                End If
            Next j
        End If

        'écriture résultats couture brute
        If Not lMomentConstant Then

            MyBeam.TauLongi.lFlexionPure = False

            For iSurf = 0 To NbSurfPot - 1
                ' Values only replace the beam's stored results when larger, so repeated calls
                ' over all combinations keep the governing one together with its section and
                ' combination.
                If RebarMaxSurf(iSurf).AsfSurSfBrut > MyBeam.TauLongi.RebarSurf(iSurf).AsfSurSfBrut Then 'val Asf
                    MyBeam.TauLongi.RebarSurf(iSurf).AsfSurSfBrut = RebarMaxSurf(iSurf).AsfSurSfBrut
                    MyBeam.TauLongi.RebarSurf(iSurf).AsfSurSf = System.Math.Max(0, RebarMaxSurf(iSurf).AsfSurSfBrut)
                    MyBeam.TauLongi.RebarSurf(iSurf).iSection = RebarMaxSurf(iSurf).iSection
                    MyBeam.TauLongi.RebarSurf(iSurf).iCombi = RebarMaxSurf(iSurf).iCombi
                    MyBeam.TauLongi.RebarSurf(iSurf).lFlexMax = RebarMaxSurf(iSurf).lFlexMax
                    MyBeam.TauLongi.RebarSurf(iSurf).DeltaF = RebarMaxSurf(iSurf).DeltaF 'val DeltaF
                    MyBeam.TauLongi.RebarSurf(iSurf).TetaF = RebarMaxSurf(iSurf).TetaF 'val Teta
                    MyBeam.TauLongi.RebarSurf(iSurf).vEd = RebarMaxSurf(iSurf).vEd 'val vEd
                    MyBeam.TauLongi.RebarSurf(iSurf).HfSurfPot = RebarMaxSurf(iSurf).HfSurfPot 'val HfSurfPot
                End If
                If rTauCrit(iSurf) > MyBeam.TauLongi.CritereBeton(iSurf) Then
                    MyBeam.TauLongi.CritereBeton(iSurf) = rTauCrit(iSurf)
                    MyBeam.TauLongi.TetaBeton(iSurf) = rTeta(iSurf)
                    MyBeam.TauLongi.IndiceMaxBeton(iSurf).iReference = iBeton(iSurf)
                    MyBeam.TauLongi.IndiceMaxBeton(iSurf).iCombinaison = iCombi
                    MyBeam.TauLongi.lFlexMaxBeton(iSurf) = lFlexMaxBeton(iSurf)
                    MyBeam.TauLongi.HfBeton(iSurf) = rHfBeton(iSurf)
                    MyBeam.TauLongi.DeltaFxBeton(iSurf) = rDeltaFxBeton(iSurf)
                End If
            Next iSurf

            If RebarMax_Moy.AsfSurSf > MyBeam.TauLongi.RebarTop.AsfSurSf Then
                MyBeam.TauLongi.RebarTop.AsfSurSf = RebarMax_Moy.AsfSurSf 'val Asf 
                MyBeam.TauLongi.RebarTop.iCombi = RebarMax_Moy.iCombi
                MyBeam.TauLongi.RebarTop.iSection = RebarMax_Moy.iSection
                MyBeam.TauLongi.RebarTop.lFlexMax = RebarMax_Moy.lFlexMax
            End If

            If RebarMax_Post.AsfSurSf > MyBeam.TauLongi.RebarBot.AsfSurSf Then
                MyBeam.TauLongi.RebarBot.AsfSurSf = RebarMax_Post.AsfSurSf  'val Asf
                MyBeam.TauLongi.RebarBot.iCombi = RebarMax_Post.iCombi
                MyBeam.TauLongi.RebarBot.iSection = RebarMax_Post.iSection
                MyBeam.TauLongi.RebarBot.lFlexMax = RebarMax_Post.lFlexMax
            End If

        End If

    End Sub


    ''' <summary>
    ''' Starting at iSecRef, widens the index range to the left and right while neighbouring
    ''' sections keep a slab resistance within 0.5 % of the reference value. The result is the
    ''' plateau of equal resistance around that section. For example, NRd = 5, 8, 10, 10, 10, 7 with
    ''' reference 3 gives iSecL = 2 and iSecR = 4.
    ''' </summary>
    Public Sub AnalyseDiagrammeNRD(ByVal NRdSlab() As Double, ByVal nSec As Integer, _
                                    ByVal iSecRef As Integer, ByRef iSecL As Integer, ByRef iSecR As Integer)
        Dim NRd As Double
        Dim cEps As Double
        Dim bContinuer As Boolean

        NRd = NRdSlab(iSecRef)
        ' The tolerance is 0.5 % of the reference resistance; for example NRd = 2000 allows
        ' neighbours between 1990 and 2010.
        cEps = 0.005 * NRd

        If iSecRef > 0 Then
            ' If the immediate left neighbour already differs, the plateau starts at the reference
            ' section itself.
            If Math.Abs(NRdSlab(iSecRef - 1) - NRd) > cEps Then
                iSecL = iSecRef
            Else
                'deplacement de iSecL vers la gauche j'usqu'à ce que NsigdRd soit différent de Nsigrd en iSecRef
                iSecL = iSecRef
                bContinuer = True
                Do While bContinuer
                    iSecL = iSecL - 1
                    ' The walk stops at the first section, or at the last section whose left
                    ' neighbour still matches the reference.
                    If iSecL = 0 Then
                        bContinuer = False
                    ElseIf Math.Abs(NRdSlab(iSecL - 1) - NRd) > cEps Then
                        bContinuer = False
                    End If
                Loop
            End If
        Else
            iSecL = 0
        End If

        ' The right side mirrors the left, with the last section as its bound.
        If iSecRef < nSec - 1 Then
            If Math.Abs(NRdSlab(iSecRef + 1) - NRd) > cEps Then
                iSecR = iSecRef
            Else
                'deplacement de iSecD vers la droite j'usqu'à ce que NsigdRd soit différent de Nsigrd en iSecRef
                iSecR = iSecRef
                bContinuer = True
                Do While bContinuer
                    iSecR = iSecR + 1
                    If iSecR = nSec - 1 Then
                        bContinuer = False
                    ElseIf Math.Abs(NRdSlab(iSecR + 1) - NRd) > cEps Then
                        bContinuer = False
                    End If
                Loop
            End If
        Else
            iSecR = nSec - 1
        End If


    End Sub

    ''' <summary>
    ''' Builds the list of sections where longitudinal shear is checked. The first entry is the
    ''' section of global maximum moment. Each point load of the active load cases in this
    ''' combination then adds its own section, when the load contributes enough moment there. With
    ''' lInit set the list is cleared first, which keeps the maximum-moment section at index 0 as
    ''' DimensionneArmaturesTrans expects.
    ''' </summary>
    Public Sub RechercheSectionInteretTauLongi(ByVal MyBeam As Cls_Beam, _
                                ByVal iCombi As Integer, ByVal Moments() As Double, ByVal lDefini() As Boolean, _
                                ByVal lInit As Boolean, _
                                ByRef MySections As List(Of Integer))

        Dim PesTotal As Double
        Dim DeltaM As Double
        Dim MEd As Double
        Dim ValTemp As Double
        Dim iSecTmp As Integer
        Dim xPos As Double
        Dim iMaxMz As Integer
        Dim MaxMz As Double
        Dim ichg As Integer, iaff As Integer

        If lInit Then MySections.Clear()

        'moment max global
        iMaxMz = IndiceSectionMomentMax(MyBeam, Moments, False, MaxMz)
        ' Added first so it sits at index 0 of the list.
        MySections.Add(iMaxMz)

        '*-*-*-*-*-*-*-*-*-*-*-
        'efforts ponctuels
        '*-*-*-*-*-*-*-*-*-*-*-
        For ichg = 0 To 2 'il ne reste plus que 3 cas de chargement: g + q + qw
            ' Only the three load cases flagged in lDefini are scanned, and each is scaled by its
            ' factor in this ELU combination.
            If lDefini(ichg) Then
                ValTemp = MyBeam.CoefCombELU(iCombi)(ichg)

                'efforts ponctuels de cette charge
                For iaff = 0 To MyBeam.Chargements(ichg).PonctualLoads.Count - 1
                    'effort dans cette combinaison
                    PesTotal = ValTemp * MyBeam.Chargements(ichg).PonctualLoads.Item(iaff).Force
                    xPos = MyBeam.Chargements(ichg).PonctualLoads.Item(iaff).xPos
                    'section de moment local max
                    iSecTmp = SectionFromPosition(MyBeam, xPos)
                    ' Simply supported moment under a point load at its own position: P·x·(L −
                    ' x)/L. For example, P = 100, x = 2 and L = 8 give 150.
                    DeltaM = PesTotal * xPos * (MyBeam.PorteeH - xPos) / MyBeam.PorteeH
                    MEd = Moments(iSecTmp)
                    ' A load counts when its own moment exceeds 15 % of the design moment at its
                    ' section; with MEd = 800 the threshold is 120, so the 150 above qualifies.
                    ' Contains prevents duplicate entries.
                    If DeltaM > 0.15 * MEd Then
                        'prise en compte des charges les plus significatives
                        If Not MySections.Contains(iSecTmp) Then
                            MySections.Add(iSecTmp)
                        End If
                    End If
                Next iaff
            End If
        Next ichg

    End Sub

    ''' <summary>
    ''' Returns the index of the section nearest to xPos. It walks the section abscissas in order
    ''' and stops at an exact match within 0.001, or as soon as the distance starts to grow. This
    ''' relies on xSec increasing along the beam.
    ''' </summary>
    Private Function SectionFromPosition(ByVal MyBeam As Cls_Beam, ByVal xPos As Double) As Integer

        Dim iLoc As Integer, ValLoc As Double, ValOld As Double
        Dim bTrouve As Boolean
        Dim bProche As Boolean
        Dim iSecForce As Integer

        bTrouve = False
        iLoc = -1
        bProche = True
        ' The span is the starting reference distance, so the first section is never judged as
        ' moving away.
        ValOld = MyBeam.PorteeH 'Val de reference

        Do While bProche And Not bTrouve And iLoc < MyBeam.nSec - 1
            iLoc = iLoc + 1
            ValLoc = Math.Abs(MyBeam.xSec(iLoc) - xPos)
            If ValLoc < 0.001 Then bTrouve = True
            If Not bTrouve Then
                ' The distance grew, so the previous section was the closest; for example xSec =
                ' 0, 1, 2, 3 with x = 1.4 gives distances 1.4, 0.4 and 0.6, and index 1 is
                ' returned.
                If ValLoc > ValOld Then bProche = False
            End If
            ValOld = ValLoc
        Loop

        If bTrouve Then
            iSecForce = iLoc
        ElseIf Not bProche Then
            iSecForce = iLoc - 1
        Else
            ' If the distance never grew, the load lies at or beyond the last section, and the
            ' last index is returned.
            iSecForce = MyBeam.nSec - 1
        End If

        Return iSecForce

    End Function

    ''' <summary>
    ''' Fills NRdDalle with one value per section by running the shared plastic analysis of the
    ''' opening section. Each call uses that section's effective slab width and thickness. The array
    ''' is reallocated on each call, and when the beam has no sections it is left untouched.
    ''' </summary>
    Public Sub PrepareNRdDalle(ByVal MyBeam As Cls_Beam, ByVal LDalleSec(,) As Double, ByVal EDalleSec() As Double, ByVal CoefGammaM As Double, ByVal CoefGammaC As Double, ByRef NRdDalle() As Double)
        Dim iSec As Integer, Le As Double
        Dim eDalle As Double
        Dim LBeton As Double
        Dim Fyd As Double
        Dim sigpy As Double, sigpz As Double
        Dim eTot As Double
        Dim nSec As Integer
        Dim Fyk As Double, Fyp As Double
        Dim cFctFyMin As Double, cFctFypMin As Double
        Dim Ape As Double, Mpp As Double
        Dim eDalleTot As Double
        Dim iCwPlastique As Integer
        Dim XGNul As Double
        Dim ylNCur As Double, yDalleTot As Double

        'initialisation de la séquence en x
        nSec = MyBeam.nSec

        If nSec = 0 Then Exit Sub

        iCwPlastique = -1
        ReDim NRdDalle(nSec - 1)

        ' The value passed to the plastic analysis as Fyd is the concrete compressive strength.
        Fyd = MyBeam.Dalle.Beton.ResistanceCompression

        'Fyk = Base de calcul de la contrainte limite élastique minimale dans les membrures
        'Fyp = Base de calcul de la contrainte limite élastique minimale dans les platelages
        cFctFyMin = 0
        ' Both reduction factors are zero, so Fyk and Fyp equal the chord and plate yield limits
        ' returned by LimitesFy.
        cFctFypMin = 0

        MyBeam.LimitesFy(sigpy, sigpz)
        Fyk = sigpy * (1 - cFctFyMin)
        Fyp = sigpz * (1 - cFctFypMin)

        eDalleTot = MyBeam.Dalle.EpaisseurResistante()

        For iSec = 0 To nSec - 1
            XGNul = MyBeam.xSec(iSec)
            ' Only the first column of the slab width table is used for each section.
            LBeton = LDalleSec(iSec, 0)
            eDalle = EDalleSec(iSec)

            ' eTot is the slab thickness left after removing this section's effective slab
            ' thickness.
            eTot = MyBeam.Dalle.Epaisseur - eDalle
            Le = MyBeam.Diametre
            
            ' The opening diameter is passed as the width Le. The last ByRef argument of the call
            ' writes this section's entry of NRdDalle; the other outputs are discarded.
            Mod_ProprietesSections.MomentPlastiqueSectionOuv(1, 0, MyBeam.HMembSupOri, MyBeam.HMembInfOri, Le, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, _
                MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, _
                            MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, sigpy, sigpz, Fyk, Fyp, eDalle, LBeton, eTot, _
                                Fyd, CoefGammaM, CoefGammaC, ylNCur, yDalleTot, Ape, Mpp, NRdDalle(iSec))

        Next iSec
    End Sub

    ''' <summary>
    ''' Concrete strut resistance to longitudinal shear, Fcd·ν·cos θ·sin θ, with θ in radians. It
    ''' peaks at 45 degrees, where sin·cos = 0.5; for example Fcd = 16.67 and ν = 0.5 give 3.37 at
    ''' 27 degrees and 4.17 at 45.
    ''' </summary>
    Public Function ResistanceBetonCisaillementLongi(ByVal Fcd As Double, ByVal Nuck As Double, ByVal TetaF As Double) As Double

        ' Résistance du béton à la compression (6.2.4(4) )
        ResistanceBetonCisaillementLongi = Fcd * Nuck * Cos(TetaF) * Sin(TetaF)

    End Function


End Module
