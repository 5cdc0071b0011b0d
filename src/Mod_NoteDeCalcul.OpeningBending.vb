Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Collections.Generic

Partial Module Mod_NoteDeCalcul

#Region "Déclarations"

#End Region

#Region "Edition détaillée des données"

    ''' <summary>
    ''' Writes the bending check of one opening. It checks the top chord (Cs) when lTopChord is set,
    ''' the bottom chord (Ci) otherwise, and both when lExpert is set. Each chord gets its class,
    ''' its design moment resistance and the ratio ΓM = |MEd| / Mc,Rd. No shear reduction is applied
    ''' here, unlike in EditionDetailOuvertureGammaMNV, which shares the same preparation steps.
    ''' </summary>
    Private Sub EditionDetailOuvertureGammaM(ByVal MyBeam As Cls_Beam, ByVal lMixte As Boolean, ByVal CoefComb() As List(Of Double), ByVal iCasDeb As Integer, ByVal iCasFin As Integer, _
                                               ByVal iOuv As Integer, ByVal iComb As Integer, ByVal symbolU As String, ByVal Angle As Double, ByVal lTopChord As Boolean, ByVal lExpert As Boolean, _
                                               ByVal lIncendie As Boolean, ByVal lTemp As Boolean, ByVal MyTemp As Double, ByVal kyTemp As Double, ByVal kyTempCl4 As Double)
        '----------------------------------------------------------
        ' Vérification de résistance - Refend
        '----------------------------------------------------------

        'Titre
        AddTitre(3, BlocELU("DETOPENING") & " " & iOuv + 1 & " - " & BlocELU("DETGAMMAM"), 4)

        ' These locals are filled as outputs by the helper calls below. Call order matters because
        ' later steps read Diam, yDebord, MyGammaM0 and the chord stresses that earlier calls
        ' produce.
        Dim fyTop As Double, fyBot As Double, Ae As Double, Av As Double, At As Double, Ab As Double, hTop As Double, hBot As Double
        Dim Debord As Double, SigmaW As Double, SigmaP As Double, KvCharge As Double, CoefPsi0 As Double
        ' Eight stresses: top and bottom chord, each for a positive and a negative angle. Only one
        ' Te/Ta pair per chord is kept below, chosen by the sign of Angle.
        Dim SigmaTeTopPos As Double, SigmaTeBotPos As Double, SigmaTeTopNeg As Double, SigmaTeBotNeg As Double
        Dim SigmaTaTopPos As Double, SigmaTaBotPos As Double, SigmaTaTopNeg As Double, SigmaTaBotNeg As Double
        Dim SigmaTep As Double, SigmaTap As Double
        ' MyGammaM0 divides every resistance, so EditionDetailleeGammaM0 must set it before the
        ' chord blocks run.
        Dim MyGammaM0 As Double, Diam As Double, yDebord As Double, yRing As Double, fyCorde As Double
        Dim ClasseCorde As Integer, HauteurEfficaceFlexion As Double, AireTe As Double, AireCisTe As Double, InertieTe As Double, yGTe As Double
        Dim EffortNormal As Double, EffortTranchant As Double, MomentEd As Double
        ' yc is the sign given to MomentEd before it goes into the class 4 effective section: +1
        ' for the top chord, -1 for the bottom chord.
        Dim Bf As Double, Tf As Double, TfNominal As Double, Tw As Double, Rc As Double, yc As Double
        ' ReducFy multiplies every resistance. It is produced per chord by
        ' EditionDetailReductionFactorFyTemp once that chord's class is known.
        Dim ReducFy As Double, MvRdTemp As Double, MRdUnique As Double, GammaM As Double
        Dim VSup As Double, VInf As Double, WelSup As Double, WelInf As Double
        Dim AireEffTop As Double, WeffSupTop As Double, WeffInfTop As Double
        Dim AireEffBot As Double, WeffSupBot As Double, WeffInfBot As Double
        Dim R As Double
        Dim CosChord As Double  'Cosinus de l'angle
        Dim SinChord As Double  'Sinus de l'angle

        ' Limites élastiques
        MyBeam.LimitesFy(fyTop, fyBot)

        ' Aires de cisaillement et aire des raidisseurs
        MyBeam.AiresCisaillees(iOuv, Av, Ae)
        ' With Av and Ae, the tee areas At and Ab feed EditionDetailleeEffortsMembrure, which
        ' fills the eight chord stresses used by both chord blocks.
        MyBeam.AiresTes(iOuv, At, Ab)

        ' Distance entre les tés
        Call MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(iOuv).xPos, hTop, hBot)

        'Edition des résistances des matériaux à determiner
        If lIncendie Then EditionTemperatureDetaillee(Mod_CalculIncendie.TempRef, "\Sq\s\-Ref\=")

        'Edition détails des efforts
        Call EditionDetailleeOuvertureSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iOuv, iComb, symbolU, Debord, SigmaW, SigmaP, KvCharge, CoefPsi0)

        'Edition détaillé des efforts dans la membrure
        Call EditionDetailleeEffortsMembrure(MyBeam, lMixte, iOuv, lIncendie, At, Ab, Av, Ae, Debord, SigmaW, SigmaP, KvCharge, CoefPsi0, _
                                             SigmaTeTopPos, SigmaTeBotPos, SigmaTeTopNeg, SigmaTeBotNeg, SigmaTaTopPos, SigmaTaBotPos, SigmaTaTopNeg, SigmaTaBotNeg)

        'Angle formé par la pente du cadre avec l'âme
        AddLigneNDC(DTAB01 & BlocELU("DETGNANGLE") & "\T40\Sf\s\T48=\T51" & Format(Angle, "0.0"))

        'Facteur de sécurité ELU
        Call EditionDetailleeGammaM0(MyBeam.Gamma, lIncendie Or lTemp, MyGammaM0)

        'Limite élastique
        AddLigneNDC(DTAB01 & BlocELU("DPBFY") & "\T40f\-y,top\=\T48=\T51" & GetStringInUnit(fyTop, Enu_TypeVariable.Pression, 3, 0, True) & _
                    "\T65f\-y,bot\=\T73=\T76" & GetStringInUnit(fyBot, Enu_TypeVariable.Pression, 3, 0, True))

        'Edition des informations de la section 
        Call EditionDetailleeOuvertureInfoRing(MyBeam, iOuv, Diam, yDebord)

        ' R is the reduction input of the plastic-property routine. It stays 0 throughout this
        ' method, so the class 1-2 moment is never reduced for shear.
        R = 0
        ' Angle is in degrees; 30° gives cos 0.866 and sin 0.5. The values are computed once and
        ' reused by both chords.
        CosChord = System.Math.Cos(Angle * PI / 180)
        SinChord = System.Math.Sin(Angle * PI / 180)
        '
        ' *** Criteres Moment sur la Cs
        If lTopChord Or lExpert Then
            '
            ' Caracteristiques geometriques Cs
            Bf = MyBeam.SectionSup.Bf
            ' The flange thickness is divided by the cosine of the angle, so a sloped flange is
            ' taken thicker: Tf = 10 at 30° gives 10 / 0.866 ≈ 11.55. At 0° the nominal thickness
            ' is kept.
            Tf = MyBeam.SectionSup.Tf / CosChord
            TfNominal = MyBeam.SectionSup.Tf
            Tw = MyBeam.SectionSup.Tw
            Rc = MyBeam.SectionSup.Rc
            ' Positive sign: the top chord passes MomentEd unchanged to the class 4 effective
            ' section.
            yc = 1
            ' An angle of exactly 0 takes the positive-angle stresses, like any positive angle.
            ' Only a strictly negative angle selects the Neg pair.
            If Angle >= 0 Then
                SigmaTap = SigmaTaTopPos
                SigmaTep = SigmaTeTopPos
            Else
                SigmaTap = SigmaTaTopNeg
                SigmaTep = SigmaTeTopNeg
            End If
            ' fyCorde is the yield stress read by the resistance formulas. Setting it per chord
            ' lets the same formulas serve Cs with fyTop and Ci with fyBot.
            fyCorde = fyTop
            '
            ' Redéfinition des caracteristiques de la section Cs
            yRing = hTop - MyBeam.Ouvertures(iOuv).Diametre / 2
            '
            ' Pour la section Ts
            EditionDetailleeOuvertureInfoSectionPhi(MyBeam, MyBeam.SectionSup, True, iOuv, MyBeam.Ouvertures(iOuv).Diametre, _
                                                    Diam, yDebord, yRing, fyTop, Angle, CosChord, _
                                                    SinChord, SigmaTep, SigmaTap, lIncendie, ClasseCorde, _
                                                    HauteurEfficaceFlexion, AireTe, AireCisTe, InertieTe, yGTe, _
                                                    EffortNormal, EffortTranchant, MomentEd)
            ' Must follow the section call, because the class-4 flag comes from the ClasseCorde it
            ' just returned. ReducFy then scales whichever class branch runs.
            EditionDetailReductionFactorFyTemp(lTemp, MyTemp, kyTemp, kyTempCl4, ClasseCorde = 4, ReducFy)
            '
            ' Determination du moment resistant de la Cs
            Select Case ClasseCorde
                ' Classes 1 and 2 take the plastic moment returned by
                ' ProprietesPlastiquesSectionTePhi. That value is used directly, without the 1e6
                ' factor applied to the modulus products of classes 3 and 4.
                Case 1, 2
                    ProprietesPlastiquesSectionTePhi(HauteurEfficaceFlexion, Bf, Tf, Tw, _
                                                     Rc, Diam, yDebord, fyCorde, fyCorde, _
                                                     R, yGTe, MvRdTemp)
                    ' The design value is the plastic moment over γM0 times the reduction: 120 /
                    ' 1.0 × 0.8 = 96.
                    MRdUnique = MvRdTemp / MyGammaM0 * ReducFy
                ' Class 3 uses the elastic moduli of the tee. Each extreme-fibre distance is
                ' measured from the centroid yGTe, and the total depth is HauteurEfficaceFlexion +
                ' yDebord.
                Case 3
                    VSup = yGTe
                    ' Worked case: InertieTe = 1000, yGTe = 20 and a depth of 50 give VInf = 30,
                    ' WelInf ≈ 33.3 and WelSup = 50.
                    VInf = HauteurEfficaceFlexion + yDebord - yGTe
                    WelInf = InertieTe / VInf
                    WelSup = InertieTe / VSup
                    ' The smaller modulus, 33.3 in that case, governs because the fibre farther
                    ' from the centroid reaches fy first.
                    MRdUnique = System.Math.Min(WelInf, WelSup) * fyCorde * ReducFy * 1000000.0 / MyGammaM0
                ' Class 4 uses effective moduli from SectionEfficaceFlexionTe. The moment is
                ' passed with the sign chosen for this chord through yc.
                Case 4
                    SectionEfficaceFlexionTe(yc * MomentEd, HauteurEfficaceFlexion, Bf, Tf, Tw, _
                                             Rc, Diam, yDebord, fyCorde, AireEffTop, WeffSupTop, WeffInfTop)
                    ' As in class 3, the smaller of the two effective moduli sets the resistance.
                    MRdUnique = System.Math.Min(WeffSupTop, WeffInfTop) * fyCorde * ReducFy * 1000000.0 / MyGammaM0
            End Select
            '
            ' Taux de travail ELU
            GammaM = System.Math.Abs(MomentEd) / MRdUnique
            '
            ' Edition
            AddLigneNDC(DTAB01 & BlocELU("DETGNCLASSCHORD") & DTAB02 & BlocELU("DETGNCLASS") & " " & ClasseCorde)
            ' The bottom-chord block below overwrites MRdUnique, GammaM and ClasseCorde, so each
            ' printed line belongs to the chord just checked.
            AddLigneNDC(DTAB01 & BlocELU("DETGMMRD") & "\T40M\-c,Rd\Sf\s\=\T48=\T51" & GetStringInUnit(MRdUnique, Enu_TypeVariable.Moment, 4, 3, True))
            ' A ratio above 1.000 means the design moment exceeds the resistance.
            AddLigneNDC(DTAB01 & BlocELU("DETGNCHECK") & "\T40\SG\s\-M\=\T48=\T51" & Format(GammaM, FORMATGAMMA))
        End If
        '
        ' *** Criteres Moment sur la Ci
        If Not lTopChord Or lExpert Then
            ' Same sign rule as the top chord, picking the bottom-chord stresses.
            If Angle >= 0 Then
                SigmaTap = SigmaTaBotPos
                SigmaTep = SigmaTeBotPos
            Else
                SigmaTap = SigmaTaBotNeg
                SigmaTep = SigmaTeBotNeg
            End If
            ' fyBot replaces fyTop so the shared formulas use the bottom-chord yield stress.
            fyCorde = fyBot
            ' Caracteristiques geometriques Ci
            Bf = MyBeam.SectionInf.Bf
            ' Same 1/cos thickening as the top chord, applied to the bottom flange.
            Tf = MyBeam.SectionInf.Tf / CosChord
            Tw = MyBeam.SectionInf.Tw
            Rc = MyBeam.SectionInf.Rc
            ' Negative sign: the bottom chord passes -MomentEd to the class 4 effective section.
            yc = -1

            ' Redéfinition des caracteristiques de la section Ci
            yRing = hBot - MyBeam.Ouvertures(iOuv).Diametre / 2

            ' Pour la section Ci
            EditionDetailleeOuvertureInfoSectionPhi(MyBeam, MyBeam.SectionInf, False, iOuv, MyBeam.Ouvertures(iOuv).Diametre, _
                                                    Diam, yDebord, yRing, fyBot, Angle, CosChord, _
                                                    SinChord, SigmaTep, SigmaTap, lIncendie, ClasseCorde, _
                                                    HauteurEfficaceFlexion, AireTe, AireCisTe, InertieTe, yGTe, _
                                                    EffortNormal, EffortTranchant, MomentEd)
            ' Again after the section call, since the class-4 flag depends on the bottom chord's
            ' own class.
            EditionDetailReductionFactorFyTemp(lTemp, MyTemp, kyTemp, kyTempCl4, ClasseCorde = 4, ReducFy)

            ' Determination du moment resistant de la Ci
            Select Case ClasseCorde
                ' Same rules as the top-chord branch; only the section data and fyBot differ.
                Case 1, 2
                    'moment resistant plastique
                    ProprietesPlastiquesSectionTePhi(HauteurEfficaceFlexion, Bf, Tf, Tw, _
                                                     Rc, Diam, yDebord, fyCorde, fyCorde, _
                                                     R, yGTe, MvRdTemp)
                    MRdUnique = MvRdTemp / MyGammaM0 * ReducFy
                Case 3
                    VSup = yGTe
                    VInf = HauteurEfficaceFlexion + yDebord - yGTe
                    WelInf = InertieTe / VInf
                    WelSup = InertieTe / VSup
                    ' Multiplication order differs from the top chord but the product is the same.
                    MRdUnique = System.Math.Min(WelInf, WelSup) * ReducFy * fyCorde * 1000000.0 / MyGammaM0
                Case 4
                    ' Unlike the top chord, yc = -1 here, so the helper receives the moment with
                    ' its sign reversed.
                    SectionEfficaceFlexionTe(yc * MomentEd, HauteurEfficaceFlexion, Bf, Tf, Tw, _
                                             Rc, Diam, yDebord, fyCorde, AireEffBot, WeffSupBot, WeffInfBot)
                    MRdUnique = System.Math.Min(WeffSupBot, WeffInfBot) * ReducFy * fyCorde * 1000000.0 / MyGammaM0
            End Select
            '
            ' Taux de travail ELU
            GammaM = System.Math.Abs(MomentEd) / MRdUnique
            '
            ' Edition
            AddLigneNDC(DTAB01 & BlocELU("DETGNCLASSCHORD") & DTAB02 & BlocELU("DETGNCLASS") & " " & ClasseCorde)
            ' Same print layout as the top chord, so a note with lExpert set shows the two chords
            ' one after the other.
            AddLigneNDC(DTAB01 & BlocELU("DETGMMRD") & "\T40M\-c,Rd\Sf\s\=\T48=\T51" & GetStringInUnit(MRdUnique, Enu_TypeVariable.Moment, 4, 3, True))
            AddLigneNDC(DTAB01 & BlocELU("DETGNCHECK") & "\T40\SG\s\-M\=\T48=\T51" & Format(GammaM, FORMATGAMMA))
        End If

    End Sub

    ''' <summary>
    ''' Writes the combined check of one opening, per chord as selected by lTopChord and lExpert. It
    ''' first compares the chord shear with its plastic shear resistance. Above a ratio of 0.5, the
    ''' axial and moment resistances come from plastic routines reduced by R; otherwise the
    ''' unreduced resistances by class are used. The axial and bending ratios are then added into
    ''' ΓMNV.
    ''' </summary>
    Private Sub EditionDetailOuvertureGammaMNV(ByVal MyBeam As Cls_Beam, ByVal lMixte As Boolean, ByVal CoefComb() As List(Of Double), ByVal iCasDeb As Integer, ByVal iCasFin As Integer, _
                                               ByVal iOuv As Integer, ByVal iComb As Integer, ByVal SymbolU As String, ByVal Angle As Double, ByVal lTopChord As Boolean, ByVal lExpert As Boolean, _
                                               ByVal lIncendie As Boolean, ByVal lTemp As Boolean, ByVal MyTemp As Double, ByVal kyTemp As Double, ByVal kyTempCl4 As Double)
        '----------------------------------------------------------
        ' Vérification de résistance - Refend
        '----------------------------------------------------------
        'Titre
        AddTitre(3, BlocELU("DETOPENING") & " " & iOuv + 1 & " - " & BlocELU("DETGAMMAMNV"), 4)

        ' Preparation matches EditionDetailOuvertureGammaM, in the same order, because each call
        ' fills values read by the next.
        Dim fyTop As Double, fyBot As Double, Ae As Double, Av As Double, At As Double, Ab As Double, hTop As Double, hBot As Double
        Dim Debord As Double, SigmaW As Double, SigmaP As Double, KvCharge As Double, CoefPsi0 As Double
        Dim SigmaTeTopPos As Double, SigmaTeBotPos As Double, SigmaTeTopNeg As Double, SigmaTeBotNeg As Double
        Dim SigmaTaTopPos As Double, SigmaTaBotPos As Double, SigmaTaTopNeg As Double, SigmaTaBotNeg As Double
        Dim SigmaTep As Double, SigmaTap As Double
        Dim MyGammaM0 As Double, Diam As Double, yDebord As Double, yRing As Double, fyCorde As Double
        Dim ClasseCorde As Integer, HauteurEfficaceFlexion As Double, AireTe As Double, AireCisTe As Double, InertieTe As Double, yGTe As Double
        Dim EffortNormal As Double, EffortTranchant As Double, MomentEd As Double
        Dim sinAngle As Double, cosAngle As Double, sqrt3 As Double
        ' R holds the shear reduction of the current chord. Both branches assign it, so no value
        ' carries from the top chord to the bottom chord.
        Dim ReducFy As Double, VRd As Double, rapport As Double, R As Double
        Dim NRdyC As Double, GammaMN As Double, yPlastique As Double, MRdNV As Double, GammaMV As Double, GammaMNV As Double
        Dim NRdTop As Double, NRdBot As Double, AireEffTop As Double, AireEffBot As Double
        Dim PlateauPente As Boolean, Coeff As Double
        Dim MRdTop As Double, MRdBot As Double
        Dim VSup As Double, VInf As Double, WelSup As Double, WelInf As Double
        Dim AireEffFlexTop As Double, WeffSupTop As Double, WeffInfTop As Double
        Dim AireEffFlexBot As Double, WeffSupBot As Double, WeffInfBot As Double

        ' Limites élastiques
        MyBeam.LimitesFy(fyTop, fyBot)

        ' Aires de cisaillement et aire des raidisseurs
        MyBeam.AiresCisaillees(iOuv, Av, Ae)
        MyBeam.AiresTes(iOuv, At, Ab)

        ' Distance entre les tés
        Call MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(iOuv).xPos, hTop, hBot)

        'Edition des résistances des matériaux à determiner
        If lIncendie Then EditionTemperatureDetaillee(Mod_CalculIncendie.TempRef, "\Sq\s\-Ref\=")

        ' Edition détails des sollicitations
        Call EditionDetailleeOuvertureSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iOuv, iComb, SymbolU, Debord, SigmaW, SigmaP, KvCharge, CoefPsi0)

        ' Edition détails des contraintes
        Call EditionDetailleeEffortsMembrure(MyBeam, lMixte, iOuv, lIncendie, At, Ab, Av, Ae, Debord, SigmaW, SigmaP, KvCharge, CoefPsi0, _
                                             SigmaTeTopPos, SigmaTeBotPos, SigmaTeTopNeg, SigmaTeBotNeg, SigmaTaTopPos, SigmaTaBotPos, SigmaTaTopNeg, SigmaTaBotNeg)

        'Angle formé par la pente du cadre avec l'âme
        AddLigneNDC(DTAB01 & BlocELU("DETGNANGLE") & "\T40\Sf\s\T48=\T51" & Format(Angle, "0.0"))

        'Facteur de sécurité ELU
        Call EditionDetailleeGammaM0(MyBeam.Gamma, lIncendie Or lTemp, MyGammaM0)

        'Limite élastique
        AddLigneNDC(DTAB01 & BlocELU("DPBFY") & "\T40f\-y,top\=\T48=\T51" & GetStringInUnit(fyTop, Enu_TypeVariable.Pression, 3, 0, True) & _
                    "\T65f\-y,bot\=\T73=\T76" & GetStringInUnit(fyBot, Enu_TypeVariable.Pression, 3, 0, True))

        'Edition des informations de la section
        Call EditionDetailleeOuvertureInfoRing(MyBeam, iOuv, Diam, yDebord)

        ' Degrees to radians. cosAngle also thickens the flange in every section call below.
        cosAngle = Cos(Angle * PI / 180)
        sinAngle = Sin(Angle * PI / 180)
        ' √3 ≈ 1.732 turns the yield stress into the shear yield stress in VRd.
        sqrt3 = System.Math.Sqrt(3)
        '
        ' *** Criteres sur la Cs
        If lTopChord Or lExpert Then
            '
            ' Criteres Moment, Cisaillement, Normal dans la Cs
            ' ************************************************
            If Angle >= 0 Then
                SigmaTap = SigmaTaTopPos
                SigmaTep = SigmaTeTopPos
            Else
                SigmaTap = SigmaTaTopNeg
                SigmaTep = SigmaTeTopNeg
            End If
            fyCorde = fyTop

            ' Redéfinition des caracteristiques de la section Cs
            yRing = hTop - MyBeam.Ouvertures(iOuv).Diametre / 2
            '
            ' Pour la section Ts
            EditionDetailleeOuvertureInfoSectionPhi(MyBeam, MyBeam.SectionSup, True, iOuv, MyBeam.Ouvertures(iOuv).Diametre, _
                                                    Diam, yDebord, yRing, fyTop, Angle, cosAngle, _
                                                    sinAngle, SigmaTep, SigmaTap, lIncendie, ClasseCorde, _
                                                    HauteurEfficaceFlexion, AireTe, AireCisTe, InertieTe, yGTe, _
                                                    EffortNormal, EffortTranchant, MomentEd)
            ' Here the class-4 flag is always False, so ReducFy does not depend on the chord class
            ' just found.
            EditionDetailReductionFactorFyTemp(lTemp, MyTemp, kyTemp, kyTempCl4, False, ReducFy)

            ' Resistance de la Cs en cisaillement
            ' ***********************************
            VRd = AireCisTe * fyCorde * 1000000.0 / sqrt3 / MyGammaM0 * ReducFy
            ' Abs makes a negative shear give the same ratio as a positive one.
            rapport = System.Math.Abs(EffortTranchant / VRd)
            AddLigneNDC(DTAB01 & BlocELU("DETGVVRD") & "\T40V\-c,Rd\Sf\s\=\T48=\T51" & _
                        GetStringInUnit(VRd, Enu_TypeVariable.Force, 4, 3, True) & _
                        "\T65\SG\s\-V\=\T73=\T76" & Format(rapport, FORMATGAMMA))

            ' R = (2 × ratio − 1)², capped at 1. A ratio of 0.75 gives 0.25, and 1.2 gives 1.96,
            ' capped to 1. The test is strict, so exactly 0.5 takes the unreduced branch.
            If rapport > 0.5 Then
                '
                ' Reduction
                R = System.Math.Min(1, (2 * rapport - 1) ^ 2)
                ' The printed value is the R passed to both reduced-resistance routines below.
                AddLigneNDC(DTAB01 & BlocELU("DETGREDUCTION") & "\T40\Sr\s\T48=\T51" & Format(R, FORMATGAMMA))
                '
                ' Resistance a l'effort normal de la Cs
                NRdyC = EffortNormalPlastiqueSectionTePhi(HauteurEfficaceFlexion, MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf / cosAngle, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc, Diam, yDebord, fyTop, fyTop, R) / MyGammaM0 * ReducFy
                '
                ' Taux de travail en effort normal
                GammaMN = System.Math.Abs(EffortNormal) / NRdyC
                ' NRdyC comes from the plastic axial routine with R, over γM0 and times ReducFy.
                ' In this branch the chord class plays no part; both resistances are plastic.
                AddLigneNDC(DTAB01 & BlocELU("DETREDUCNRD") & "\T40N\-V,Rd\=\T48=\T51" & _
                            GetStringInUnit(NRdyC, Enu_TypeVariable.Force, 4, 3, True) & _
                            "\T65\SG\s\-NV\=\T73=\T76" & Format(GammaMN, FORMATGAMMA))
                '
                ' Taux de travail en flexion
                ProprietesPlastiquesSectionTePhi(HauteurEfficaceFlexion, MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf / cosAngle, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc, Diam, yDebord, fyTop, fyTop, R, yPlastique, MRdNV)
                ' The routine's output variable receives the raw reduced moment, so the design
                ' value is formed afterwards, in place.
                MRdNV = MRdNV / MyGammaM0 * ReducFy
                ' Ratio against the shear-reduced moment resistance.
                GammaMV = System.Math.Abs(MomentEd) / MRdNV
                AddLigneNDC(DTAB01 & BlocELU("DETREDUCMRD") & "\T40M\-V,Rd\=\T48=\T51" & _
                            GetStringInUnit(MRdNV, Enu_TypeVariable.Moment, 4, 3, True) & _
                            "\T65\SG\s\-MV\=\T73=\T76" & Format(GammaMV, FORMATGAMMA))
                '
                ' Calcul du taux de travail sous Mv,Ed et NV,Ed
                GammaMNV = GammaMV + GammaMN
                ' Linear interaction: ΓMV = 0.60 and ΓMN = 0.30 give ΓMNV = 0.90. The two ratios
                ' are simply added.
                AddLigneNDC(DTAB01 & BlocELU("DETMNV") & "\T40\SG\s\-MNV\=\T48=\T51" & Format(GammaMNV, FORMATGAMMA))
            Else
                ' Réduction
                R = 0
                ' At or below the threshold no reduction applies. R = 0 is printed with the "no
                ' reduction" note, and the resistances below depend on the chord class.
                AddLigneNDC(DTAB01 & BlocELU("DETGREDUCTION") & "\T40\Sr\s\T48=\T51" & Format(R, FORMATGAMMA) & _
                            "\T65(" & BlocELU("DETNOREDUCTION") & ")")

                ' Resistance a l'effort normal de la Cs
                Select Case ClasseCorde
                    ' Classes 1 to 3 use the gross tee area. For example, AireTe = 0.003 and fy =
                    ' 355 give 0.003 × 355 × 1e6 = 1 065 000 before γM0 and ReducFy.
                    Case 1, 2, 3
                        NRdTop = AireTe * fyCorde * 1000000.0 / MyGammaM0 * ReducFy
                    Case 4
                        ' Class 4 replaces the gross area with an effective area from
                        ' SectionEfficaceTe, which also receives the opening diameter.
                        SectionEfficaceTe(HauteurEfficaceFlexion, MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf / cosAngle, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc, Diam, yDebord, fyCorde, MyBeam.Ouvertures(iOuv).Diametre, AireEffTop)
                        NRdTop = AireEffTop * fyCorde * 1000000.0 / MyGammaM0 * ReducFy
                End Select

                ' Taux de travail en effort normal
                GammaMN = System.Math.Abs(EffortNormal) / NRdTop
                AddLigneNDC(DTAB01 & BlocELU("DETGNNRD") & "\T40N\-V,Rd\=\T48=\T51" & _
                            GetStringInUnit(NRdTop, Enu_TypeVariable.Force, 4, 3, True) & _
                            "\T65\SG\s\-NV\=\T73=\T76" & Format(GammaMN, FORMATGAMMA))

                'recherche de la zone tendue
                PlateauPente = True
                If PlateauPente Then Coeff = 1 Else Coeff = -1

                ' Resistance en flexion de la Cs
                Select Case ClasseCorde
                    ' Plastic moment with a reduction of 0, matching a shear ratio of at most 0.5.
                    Case 1, 2
                        ProprietesPlastiquesSectionTePhi(HauteurEfficaceFlexion, MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf / cosAngle, MyBeam.SectionSup.Tw, _
                                                         MyBeam.SectionSup.Rc, Diam, yDebord, fyTop, fyTop, 0, yPlastique, MRdTop)
                        MRdTop = MRdTop / MyGammaM0 * ReducFy
                    ' Same elastic approach as the bending-only check: the smaller of the two
                    ' extreme-fibre moduli governs.
                    Case 3
                        VSup = yGTe
                        VInf = HauteurEfficaceFlexion + yDebord - yGTe
                        WelInf = InertieTe / VInf
                        WelSup = InertieTe / VSup
                        MRdTop = System.Math.Min(WelInf, WelSup) * fyCorde * 1000000.0 / MyGammaM0 * ReducFy
                    Case 4
                        'largeur efficace
                        SectionEfficaceFlexionTe(Coeff * MomentEd, HauteurEfficaceFlexion, MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf / cosAngle, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc, Diam, yDebord, fyTop, AireEffFlexTop, WeffSupTop, WeffInfTop)
                        ' Class 4 takes the smaller effective modulus from
                        ' SectionEfficaceFlexionTe.
                        MRdTop = System.Math.Min(WeffSupTop, WeffInfTop) * fyCorde * 1000000.0 / MyGammaM0 * ReducFy
                End Select
                ' The bending ratio uses the class-based resistance just computed, with no shear
                ' reduction.
                GammaMV = System.Math.Abs(MomentEd) / MRdTop
                AddLigneNDC(DTAB01 & BlocELU("DETGMMRD") & "\T40M\-V,Rd\=\T48=\T51" & _
                            GetStringInUnit(MRdTop, Enu_TypeVariable.Moment, 4, 3, True) & _
                            "\T65\SG\s\-MV\=\T73=\T76" & _
                            Format(GammaMV, FORMATGAMMA))
                '
                'calcul du taux de travail sous Mv,Ed et NV,Ed
                GammaMNV = GammaMV + GammaMN
                ' Same additive interaction as the reduced branch.
                AddLigneNDC(DTAB01 & BlocELU("DETMNV") & "\T40\SG\s\-MNV\=\T48=\T51" & Format(GammaMNV, FORMATGAMMA))
            End If
        End If
        '
        ' *** Criteres sur la Ci
        If Not lTopChord Or lExpert Then
            '
            ' Criteres Moment, Cisaillement, Normal dans la Ci
            ' ************************************************
            If Angle >= 0 Then
                ' Same sign rule as the top chord: an angle of 0 or more selects the
                ' positive-angle stresses.
                SigmaTap = SigmaTaBotPos
                SigmaTep = SigmaTeBotPos
            Else
                SigmaTap = SigmaTaBotNeg
                SigmaTep = SigmaTeBotNeg
            End If
            ' The bottom-chord formulas below read fyCorde, now set to fyBot.
            fyCorde = fyBot
            '
            ' Redéfinition des caracteristiques de la section Ci
            yRing = hBot - MyBeam.Ouvertures(iOuv).Diametre / 2
            '
            ' Pour la section Ci
            EditionDetailleeOuvertureInfoSectionPhi(MyBeam, MyBeam.SectionInf, False, iOuv, MyBeam.Ouvertures(iOuv).Diametre, _
                                                    Diam, yDebord, yRing, fyBot, Angle, cosAngle, _
                                                    sinAngle, SigmaTep, SigmaTap, lIncendie, ClasseCorde, _
                                                    HauteurEfficaceFlexion, AireTe, AireCisTe, InertieTe, yGTe, _
                                                    EffortNormal, EffortTranchant, MomentEd)
            ' As for the top chord, the class-4 flag passed is False.
            EditionDetailReductionFactorFyTemp(lTemp, MyTemp, kyTemp, kyTempCl4, False, ReducFy)
            '
            ' Resistance de la Ci en cisaillement
            ' ***********************************
            VRd = AireCisTe * fyCorde * 1000000.0 / sqrt3 / MyGammaM0 * ReducFy
            rapport = System.Math.Abs(EffortTranchant / VRd)
            AddLigneNDC(DTAB01 & BlocELU("DETGVVRD") & "\T40V\-c,Rd\Sf\s\=\T48=\T51" & _
                        GetStringInUnit(VRd, Enu_TypeVariable.Force, 4, 3, True) & _
                        "\T65\SG\s\-V\=\T73=\T76" & Format(rapport, FORMATGAMMA))

            ' Same threshold and reduction formula as the top chord: a ratio of 0.6 gives R =
            ' 0.04.
            If rapport > 0.5 Then
                ' Reduction
                R = System.Math.Min(1, (2 * rapport - 1) ^ 2)
                AddLigneNDC(DTAB01 & BlocELU("DETGREDUCTION") & "\T40\Sr\s\T48=\T51" & Format(R, FORMATGAMMA))
                '
                ' Resistance a l'effort normal de la Ci
                NRdyC = EffortNormalPlastiqueSectionTePhi(HauteurEfficaceFlexion, MyBeam.SectionInf.Bf, MyBeam.SectionInf.Tf / cosAngle, MyBeam.SectionInf.Tw, MyBeam.SectionInf.Rc, Diam, yDebord, fyBot, fyBot, R) / MyGammaM0 * ReducFy
                '
                ' Taux de travail en effort normal
                GammaMN = System.Math.Abs(EffortNormal) / NRdyC
                AddLigneNDC(DTAB01 & BlocELU("DETREDUCNRD") & "\T40N\-V,Rd\=\T48=\T51" & _
                            GetStringInUnit(NRdyC, Enu_TypeVariable.Force, 4, 3, True) & _
                            "\T65\SG\s\-NV\=\T73=\T76" & Format(GammaMN, FORMATGAMMA))
                '
                ' Taux de travail en flexion
                ProprietesPlastiquesSectionTePhi(HauteurEfficaceFlexion, MyBeam.SectionInf.Bf, MyBeam.SectionInf.Tf / cosAngle, MyBeam.SectionInf.Tw, MyBeam.SectionInf.Rc, Diam, yDebord, fyBot, fyBot, R, yPlastique, MRdNV)
                ' Converted to a design value after the routine returns, as for the top chord.
                MRdNV = MRdNV / MyGammaM0 * ReducFy
                GammaMV = System.Math.Abs(MomentEd) / MRdNV
                AddLigneNDC(DTAB01 & BlocELU("DETREDUCMRD") & "\T40M\-V,Rd\=\T48=\T51" & _
                            GetStringInUnit(MRdNV, Enu_TypeVariable.Moment, 4, 3, True) & _
                            "\T65\SG\s\-MV\=\T73=\T76" & Format(GammaMV, FORMATGAMMA))

                ' Calcul du taux de travail sous Mv,Ed et NV,Ed
                GammaMNV = GammaMV + GammaMN
                ' Sum of the reduced axial and bending ratios for the bottom chord.
                AddLigneNDC(DTAB01 & BlocELU("DETMNV") & "\T40\SG\s\-MNV\=\T48=\T51" & Format(GammaMNV, FORMATGAMMA))
            Else
                ' Réduction
                R = 0
                ' No reduction for the bottom chord; class-based resistances follow.
                AddLigneNDC(DTAB01 & BlocELU("DETGREDUCTION") & "\T40\Sr\s\T48=\T51" & Format(R, FORMATGAMMA) & _
                            "\T65(" & BlocELU("DETNOREDUCTION") & ")")
                '
                ' Resistance a l'effort normal de la Ci
                Select Case ClasseCorde
                    Case 1, 2, 3
                        ' Gross-area axial resistance for classes 1 to 3.
                        NRdBot = AireTe * fyCorde * 1000000.0 / MyGammaM0 * ReducFy
                    Case 4
                        SectionEfficaceTe(HauteurEfficaceFlexion, MyBeam.SectionInf.Bf, MyBeam.SectionInf.Tf / cosAngle, MyBeam.SectionInf.Tw, MyBeam.SectionInf.Rc, Diam, yDebord, fyCorde, MyBeam.Ouvertures(iOuv).Diametre, AireEffBot)
                        ' Effective-area axial resistance for class 4.
                        NRdBot = AireEffBot * fyCorde * 1000000.0 / MyGammaM0 * ReducFy
                End Select
                '
                ' Taux de travail en effort normal
                GammaMN = System.Math.Abs(EffortNormal) / NRdBot
                AddLigneNDC(DTAB01 & BlocELU("DETGNNRD") & "\T40N\-V,Rd\=\T48=\T51" & _
                            GetStringInUnit(NRdBot, Enu_TypeVariable.Force, 4, 3, True) & _
                            "\T65\SG\s\-NV\=\T73=\T76" & Format(GammaMN, FORMATGAMMA))

                ' recherche de la zone tendue
                PlateauPente = True
                If PlateauPente Then Coeff = 1 Else Coeff = -1
                '
                ' Resistance en flexion de la Ci
                Select Case ClasseCorde
                    Case 1, 2
                        ProprietesPlastiquesSectionTePhi(HauteurEfficaceFlexion, MyBeam.SectionInf.Bf, MyBeam.SectionInf.Tf / cosAngle, MyBeam.SectionInf.Tw, _
                                                         MyBeam.SectionInf.Rc, Diam, yDebord, fyBot, fyBot, 0, yPlastique, MRdBot)
                        ' Unreduced plastic moment turned into a design value.
                        MRdBot = MRdBot / MyGammaM0 * ReducFy

                    Case 3
                        VSup = yGTe
                        VInf = HauteurEfficaceFlexion + yDebord - yGTe
                        WelInf = InertieTe / VInf
                        WelSup = InertieTe / VSup
                        ' Smaller elastic modulus of the bottom tee governs.
                        MRdBot = System.Math.Min(WelInf, WelSup) * fyCorde * 1000000.0 / MyGammaM0 * ReducFy

                    Case 4
                        SectionEfficaceFlexionTe(Coeff * MomentEd, HauteurEfficaceFlexion, MyBeam.SectionInf.Bf, MyBeam.SectionInf.Tf / cosAngle, MyBeam.SectionInf.Tw, MyBeam.SectionInf.Rc, Diam, yDebord, fyBot, AireEffFlexBot, WeffSupBot, WeffInfBot)
                        ' Smaller effective modulus of the bottom tee governs.
                        MRdBot = System.Math.Min(WeffSupBot, WeffInfBot) * fyCorde * 1000000.0 / MyGammaM0 * ReducFy
                End Select
                GammaMV = System.Math.Abs(MomentEd) / MRdBot
                AddLigneNDC(DTAB01 & BlocELU("DETGMMRD") & "\T40M\-V,Rd\=\T48=\T51" & _
                            GetStringInUnit(MRdBot, Enu_TypeVariable.Moment, 4, 3, True) & _
                            "\T65\SG\s\-MV\=\T73=\T76" & Format(GammaMV, FORMATGAMMA))

                ' Calcul du taux de travail sous Mv,Ed et NV,Ed
                GammaMNV = GammaMV + GammaMN
                ' Printed last. A value above 1.000 means the combined demand exceeds the chord's
                ' capacity.
                AddLigneNDC(DTAB01 & BlocELU("DETMNV") & "\T40\SG\s\-MNV\=\T48=\T51" & Format(GammaMNV, FORMATGAMMA))
            End If
        End If
    End Sub


#End Region

End Module
