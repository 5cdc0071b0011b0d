Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports LorlaZo.Mod_Declarations
Imports System.Collections.Generic
Imports System.Drawing

Partial Module Mod_NoteDeCalcul

#Region "Private Constants"

#End Region

#Region "Variables Privées"

#End Region

#Region "Verification des montants"

    ' Calcul en un point de la section les efforts locaux
    Private Sub EditionDetailMontantLWOEffortsLocauxAcier(MySection As Cls_Section, HmTop As Double, HmBot As Double, _
                                                          HauteurOuv As Double, AreaRMax As Double, Spacing As Double, e0 As Double, FyAcier As Double, _
                                                          MEdL As Double, MEdR As Double, VEdL As Double, VEdR As Double, kVTop As Double, lCircular As Boolean, _
                                                          lRaidiG As Boolean, lRaidiD As Boolean, lDoubleG As Boolean, lDoubleD As Boolean, _
                                                          MyRaidG As struc_Raidisseur, MyRaidD As struc_Raidisseur, iCrit As Integer, _
                                                          ByRef VwpEd As Double, ByRef MwpEd As Double, ByRef MwpEdCheck As Double)

        ' The area outputs are overwritten on every call and never read here; only zNet (from the
        ' top tee) and zGross (from the bottom tee) feed the lever arms.
        Dim Aire As Double, Anet As Double, zGross As Double, zNet As Double

        Dim htg As Double, htD As Double

        Dim VEdTopL As Double, VEdBotL As Double
        Dim VEdTopR As Double, VEdBotR As Double

        Dim lMembrureTopRaid As Boolean

        ' If a stiffener is on either side, the left and right lever arms may differ and both may
        ' be printed.
        lMembrureTopRaid = lRaidiG Or lRaidiD


        ' The top tee is treated as compressed and the bottom tee as tensioned, both with the left
        ' stiffener data. The lever arm is Ht minus both tee offsets; for example, Ht 0.6, zNet
        ' 0.04 and zGross 0.05 give htg 0.51.
        CalculeProprietesMembrure(MySection, HmTop, True, lRaidiG, lDoubleG, MyRaidG, lRaidiG, AreaRMax, FyAcier, 0, Anet, zNet)
        CalculeProprietesMembrure(MySection, HmBot, False, lRaidiG, lDoubleG, MyRaidG, lRaidiG, AreaRMax, FyAcier, 0, Aire, zGross)
        htg = MySection.Ht - zGross - zNet

        ' Same pair of calls with the right stiffener data, giving htD; the left-side outputs are
        ' overwritten, so htg must already have been computed.
        CalculeProprietesMembrure(MySection, HmTop, True, lRaidiD, lDoubleD, MyRaidD, lRaidiD, AreaRMax, FyAcier, 0, Anet, zNet)
        CalculeProprietesMembrure(MySection, HmBot, False, lRaidiD, lDoubleD, MyRaidD, lRaidiD, AreaRMax, FyAcier, 0, Aire, zGross)
        htD = MySection.Ht - zGross - zNet


        '-------------------------------------------------------------------
        ' Hauteurs disponibles
        If lMembrureTopRaid = False Then
            ' Without stiffeners only htg is printed, although htD is computed and used for the
            ' right chord force.
            AddLigneNDC(DTAB01 & BlocELU("LWOWARML") & "\T40d\-G\=\T48=\T51" & GetStringInUnit(htg, Enu_TypeVariable.DimensionNDC, 4, 3, True))
        Else
            ' Lever arms closer than 1e-5 count as equal, so a single value is printed.
            If Math.Abs(htg - htD) < 0.00001 Then
                AddLigneNDC(DTAB01 & BlocELU("LWOWARML") & "\T40d\-G\=\T48=\T51" & GetStringInUnit(htg, Enu_TypeVariable.DimensionNDC, 4, 3, True))
            Else
                AddLigneNDC(DTAB01 & BlocELU("LWOWARML") & "\T40d\-G,l\=\T48=\T51" & GetStringInUnit(htg, Enu_TypeVariable.DimensionNDC, 4, 3, True) & "\T65d\-G,r\=\T48=\T51" & GetStringInUnit(htD, Enu_TypeVariable.DimensionNDC, 4, 3, True))
            End If
        End If

        ' Efforts normaux dans les membrures
        VEdTopL = MEdL / htg
        ' The chord forces form a couple, N = M / h, equal top and bottom. For example, MEdL
        ' 300000 over htg 0.5 gives 600000 in each chord. A zero lever arm gives an infinite or
        ' NaN Double, not an exception.
        VEdBotL = VEdTopL
        VEdTopR = MEdR / htD
        VEdBotR = VEdTopR

        ' Only the top values are printed, because the bottom chord force equals the top one on
        ' each side.
        AddLigneNDC(DTAB01 & BlocELU("LWOWCHORDN") & "\T40N\-Ed,l\=\T48=\T51" & GetStringInUnit(VEdTopL, Enu_TypeVariable.Force, 4, 3, True) & "\T65N\-ED,r\=\T73=\T76" & GetStringInUnit(VEdTopR, Enu_TypeVariable.Force, 4, 3, True))

        ' Efforts tranchants et moments dans les cordes
        AddLigneNDC(DTAB01 & BlocELU("LWOWCHORDV") & "\T40V\-Ed,l,top\=\T48=\T51" & GetStringInUnit(kVTop * VEdL, Enu_TypeVariable.Force, 4, 3, True) & "\T65V\-ED,l,bot\=\T73=\T76" & GetStringInUnit((1 - kVTop) * VEdL, Enu_TypeVariable.Force, 4, 3, True))
        ' The shear is split between the chords: kVTop goes to the top one and 1 − kVTop to the
        ' bottom. For example, kVTop 0.5 and VEdL 100 give 50 and 50.
        AddLigneNDC(                                                                                                                    "\T40V\-Ed,r,top\=\T48=\T51" & GetStringInUnit(kVTop * VEdR, Enu_TypeVariable.Force, 4, 3, True) & "\T65V\-ED,r,bot\=\T73=\T76" & GetStringInUnit((1 - kVTop) * VEdR, Enu_TypeVariable.Force, 4, 3, True))

        ' The horizontal shear in the web post is the jump in chord force across it. For example,
        ' 600000 on the left and 700000 on the right give 100000.
        VwpEd = VEdTopR - VEdTopL

        ' Calcul du moment dans le montant
        ' -> il s'agit du moment pour le plus près du chargement
        MwpEd = VwpEd * e0 - (2 * kVTop - 1) * (VEdR + VEdL) * Spacing / 4

        ' MwpEdCheck starts from MwpEd; only the bending check may enlarge it. The spacing term
        ' vanishes when kVTop is 0.5. With kVTop 0.75, VEdL + VEdR of 200 and Spacing 1, it
        ' subtracts 0.5·200·1/4 = 25.
        MwpEdCheck = MwpEd
        AddLigneNDC(DTAB01 & BlocELU("LWOWCHORDWP") & "\T40V\-wp,Ed\=\T48=\T51" & GetStringInUnit(VwpEd, Enu_TypeVariable.Force, 4, 3, True) & "\T65M\-wp,Ed\=\T73=\T76" & GetStringInUnit(MwpEd, Enu_TypeVariable.Moment, 4, 3, True))

        ' Only non-circular openings under the bending criterion get the extra 0.5·h0·Vwp. For
        ' example, h0 0.4 and Vwp 100 add 20. MwpEd itself stays unchanged for the axial check.
        If lCircular = False And iCrit = 0 Then
            ' Cf. plus loin
            MwpEdCheck += 0.5 * HauteurOuv * VwpEd
            AddLigneNDC("\T40M\-wp,Ed\= + 0.5 h\-0\= V\-wp,Ed\=\T48=\T51" & GetStringInUnit(MwpEdCheck, Enu_TypeVariable.Moment, 4, 3, True))
        End If


    End Sub

    ''' <summary>
    ''' Runs exactly one check chosen by iCrit: 0 bending, 1 shear, 2 post buckling. It uses the
    ''' VwpEd, MwpEd and MwpEdCheck produced by EditionDetailMontantLWOEffortsLocauxAcier, and any
    ''' other iCrit value prints nothing.
    ''' </summary>
    Private Sub EditionDetailMontantLWOVerif(wPost As Double, Tw As Double, HauteurOuv As Double, lCircular As Boolean, _
                                             FyAcier As Double, GammaM0 As Double, GammaM1 As Double, _
                                             VwpEd As Double, MwpEd As Double, MwpEdCheck As Double, _
                                             lRaidiG As Boolean, lRaidiD As Boolean, aVsG As Double, aVsD As Double, _
                                             iCrit As Integer)

        Dim NbOmega As Double
        Dim MwpRd As Double
        Dim Chi As Double
        Dim Lambdw As Double
        Dim VwpRd As Double
        Dim VwpRdBis As Double
        Dim Rapport As Double
        Dim NwpRd As Double

        Dim StringInfo As String, StringDetail As String, StringCourt As String

        Dim weff As Double

        Dim SRacine3 As Double

        ' √3 is the divisor of the plastic shear resistance below.
        SRacine3 = Math.Sqrt(3)

        ' Moment?
        If iCrit = 0 Then

            ' Elastic modulus of a rectangular post (w²·t/6) times the yield strength, with the
            ' 1000000 factor scaling FyAcier. For example, w 0.2, t 0.01, fy 355 and γM0 1 give
            ' 4e-4·355e6/6 ≈ 23667.
            MwpRd = wPost ^ 2 * Tw * FyAcier * 1000000.0! / (6 * GammaM0)
            ' The absolute value makes the sign of the moment irrelevant. A zero wPost or Tw gives
            ' an infinite or NaN ratio.
            Rapport = Math.Abs(MwpEdCheck / MwpRd)

            MiseEnFormeSyntheseELU(Rapport, "", StringCourt, StringDetail, StringInfo)

            AddLigneNDC(DTAB01 & BlocELU("LWOWCHORDMRD") & "\T40M\-wp,Rd\=\T48=\T51" & GetStringInUnit(MwpRd, Enu_TypeVariable.Moment, 4, 3, True))
            AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 & StringCourt & "\SG\s\-Mwp\=\T48=\T51" & GetStringInUnit(Rapport, Enu_TypeVariable.SansDimension, 4, 3, True) & StringDetail)

        End If

        ' Efforts tranchants?
        If iCrit = 1 Then

            ' Plastic shear resistance of the post section. For example, w 0.2, t 0.01 and fy 355
            ' give 0.002·355e6/√3 ≈ 409919.
            VwpRd = wPost * Tw * FyAcier * 1000000.0! / (SRacine3 * GammaM0)
            Rapport = Math.Abs(VwpEd / VwpRd)

            MiseEnFormeSyntheseELU(Rapport, "", StringCourt, StringDetail, StringInfo)

            AddLigneNDC(DTAB01 & BlocELU("LWOWCHORDVRD") & "\T40V\-wp,Rd\=\T48=\T51" & GetStringInUnit(VwpRd, Enu_TypeVariable.Force, 4, 3, True))
            AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 & StringCourt & "\SG\s\-Vwp\=\T48=\T51" & GetStringInUnit(Rapport, Enu_TypeVariable.SansDimension, 4, 3, True) & StringDetail)

        End If

        ' Effort normaux
        If iCrit = 2 Then

            ' Pour Et, Eb: on prend les valeurs absolues des résultats (pire cus possible, ...)
            VwpRdBis = VwpEd + 2 * MwpEd / HauteurOuv
            ' Despite the names, VwpRdBis and VwpRd hold the two candidate axial forces VwpEd ±
            ' 2·MwpEd/h0, and the larger absolute value governs. For example, Vwp 100, Mwp 20 and
            ' h0 0.4 give 200 and 0, so 200 governs.
            VwpRd = VwpEd - 2 * MwpEd / HauteurOuv

            ' Attention, avec raidisseur, reduction de wpost
            weff = wPost
            If lRaidiG Then
                weff -= aVsG
            End If
            If lRaidiD Then
                weff -= aVsD
            End If

            ' Reference slenderness with E fixed at 210000. For fy 355 it is π·√591.5 ≈ 76.4.
            Lambdw = Math.PI * Math.Sqrt(EYOUNG / FyAcier)

            If lCircular Then
                ' The buckling length is the smaller of a diagonal-based length and a multiple of
                ' h0, with factors 1.75/2.4 for circular openings and 2.5/3.5 otherwise. It is
                ' divided by Tw, then by the reference value. For example, w 0.2 and h0 0.4
                ' (non-circular) give min(1.118, 1.4)/0.01/76.4 ≈ 1.46.
                Lambdw = Math.Min(1.75 * Math.Sqrt(weff ^ 2 + HauteurOuv ^ 2), 2.4 * HauteurOuv) / Tw / Lambdw
            Else
                Lambdw = Math.Min(2.5 * Math.Sqrt(weff ^ 2 + HauteurOuv ^ 2), 3.5 * HauteurOuv) / Tw / Lambdw
            End If

            Chi = CourbeReductionA(Lambdw)

            ' NwpRd is a design stress: it is printed as a pressure after dividing by 1000000, and
            ' times the gross post area it gives the axial resistance NbOmega.
            NwpRd = Chi * FyAcier * 1000000.0! / GammaM1
            NbOmega = wPost * Tw * NwpRd

            AddLigneNDC(DTAB01 & BlocELU("LWOWCHORDNED") & "\T40N\-wp,Ed\=\T48=\T51" & GetStringInUnit(Math.Max(Math.Abs(VwpRdBis), Math.Abs(VwpRd)), Enu_TypeVariable.Force, 4, 3, True))
            AddLigneNDC(DTAB01 & BlocELU("LWOWCHORDWEFF") & "\T40w\-eff\=\T48=\T51" & GetStringInUnit(weff, Enu_TypeVariable.DimensionNDC, 4, 3, True))
            AddLigneNDC(DTAB01 & BlocELU("LWOWCHORDLAMBD") & "\T40\Sl\s\-1\=\T48=\T51" & GetStringInUnit(Math.PI * Math.Sqrt(EYOUNG / FyAcier), Enu_TypeVariable.SansDimension, 4, 3, True) & "\T65\Sl\s\-wp\=\T48=\T51" & GetStringInUnit(Lambdw, Enu_TypeVariable.SansDimension, 4, 3, True))
            AddLigneNDC(DTAB01 & BlocELU("LWOWCHORDKHI") & "\T40\Sc\s\-wp\=\T48=\T51" & GetStringInUnit(Chi, Enu_TypeVariable.SansDimension, 4, 3, True))
            AddLigneNDC(DTAB01 & BlocELU("LWOWCHORDSIG") & "\T40\Ss\s\-wp,Rd\=\T48=\T51" & GetStringInUnit(NwpRd / 1000000.0!, Enu_TypeVariable.Pression, 4, 3, True))
            AddLigneNDC(DTAB01 & BlocELU("LWOWCHORDNRD") & "\T40N\-wp,Rd\=\T48=\T51" & GetStringInUnit(NbOmega, Enu_TypeVariable.Force, 4, 3, True))

            ' A zero reduction factor makes NbOmega zero and the ratio infinite.
            Rapport = Math.Max(Math.Abs(VwpRdBis), Math.Abs(VwpRd)) / NbOmega

            MiseEnFormeSyntheseELU(Rapport, "", StringCourt, StringDetail, StringInfo)

            AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 & StringCourt & "\SG\s\-bwp\=\T48=\T51" & GetStringInUnit(Rapport, Enu_TypeVariable.SansDimension, 4, 3, True) & StringDetail)

        End If


    End Sub

#End Region

#Region "Vérifications ELU"

    ''' <summary>
    ''' Combines the load cases iCasDeb to iCasFin with the coefficients of combination iComb. It
    ''' returns and prints the moments and shears at the two sections SecOuv(iOuv) and SecOuv(iOuv +
    ''' 1), so iOuv cannot be the last entry of SecOuv.
    ''' </summary>
    Private Sub EditionDetailleeMontantSollicitations(MyBeam As Cls_Beam, _
                                                      CoefComb As Collections.Generic.List(Of Double)(), iCasDeb As Integer, iCasFin As Integer, iOuv As Integer, iComb As Integer, SymbolU As String, _
                                                      ByRef MEdG As Double, ByRef MEdD As Double, ByRef VEdG As Double, ByRef VEdD As Double)

        Dim VEd As Double(,), MEd As Double(), NEd As Double(,)
        Dim lDefini() As Boolean

        ' lDefini flags the defined load cases; it is filled before CombineMNV uses it.
        MyBeam.ChargementsDefinis(lDefini)
        Call CombineMNV(CoefComb(iComb), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, iCasDeb, iCasFin, lDefini, MEd, VEd, NEd)

        MEdG = MEd(MyBeam.SecOuv(iOuv))
        MEdD = MEd(MyBeam.SecOuv(iOuv + 1))
        VEdG = VEd(MyBeam.SecOuv(iOuv), 1)
        ' The two shears come from different columns of VEd: column 1 at the left section and
        ' column 0 at the right one.
        VEdD = VEd(MyBeam.SecOuv(iOuv + 1), 0)

        ' Combination numbers are printed one-based: iComb 0 with symbol U gives U1.
        AddLigneNDC(DTAB01 & BlocELU("DETGNCOMBI") & " " & SymbolU & (iComb + 1))
        AddLigneNDC(DTAB01 & BlocELU("DETGNMOMENT") & "\T40M\-Ed,l\=\T48=\T51" & GetStringInUnit(MEdG, Enu_TypeVariable.Moment, 4, 3, True) & "\T65M\-Ed,r\=\T73=\T76" & GetStringInUnit(MEdD, Enu_TypeVariable.Moment, 4, 3, True))
        AddLigneNDC(DTAB01 & BlocELU("DETGNSHEAR") & "\T40V\-Ed,l\=\T48=\T51" & GetStringInUnit(VEdG, Enu_TypeVariable.Force, 4, 3, True) & "\T65V\-Ed,r\=\T73=\T76" & GetStringInUnit(VEdD, Enu_TypeVariable.Force, 4, 3, True))

    End Sub

    ''' <summary>
    ''' Returns the area and centroid offset of one tee. A compressed tee is reduced to its
    ''' effective section according to its class. A tensioned tee uses the gross flange width and
    ''' height Hm, or for a stiffened tee the plastic axial routine.
    ''' </summary>
    Private Sub CalculeProprietesMembrure(MySection As Cls_Section, Hm As Double, lComprimee As Boolean, _
                                          lRaidie As Boolean, lDoubleR As Boolean, Raidisseur As struc_Raidisseur, lLimitCRaid As Boolean, _
                                          AreaRMax As Double, FyAcier As Double, FyRaid As Double, _
                                          ByRef AireM As Double, ByRef zGm As Double)

        Dim Beff As Double

        Dim iClassT As Integer, iClassNT As Integer, iClassNAT As Integer
        Dim HTe As Double, Dummy As Double

        If lComprimee Then
            ' Limitation de la classe selon la présence de raidisseurs
            If lRaidie Then
                ' The stiffened classification also returns iClassNT, which is not used here.
                ClassificationTeRaidiNAxialLWO(MySection, Hm, Raidisseur, FyAcier, FyRaid, iClassT, iClassNAT, iClassNT)
            Else
                ClassificationTeNAxialLWO(MySection, Hm, FyAcier, iClassT, iClassNAT)
            End If

            ' Largeur efficace de l'aile
            If iClassT = 4 Then
                ' Only a class 4 flange is reduced to an effective width; other classes keep the
                ' full Bf.
                Beff = LargeurEfficaceSemelleComprimee(MySection.Bf, MySection.Tf, MySection.Tw, MySection.Rc, FyAcier)
            Else
                Beff = MySection.Bf
            End If

            ' hauteur de l'âme
            If iClassNAT = 4 Then
                ' The web height is capped: class 4 uses the class 3 outstand limit, and
                ' unstiffened class 3 uses the class 2 limit. A stiffened class 3 web, or any
                ' lower class, keeps Hm.
                HTe = HTeLimiteClass3Outstand(MySection, FyAcier)
            ElseIf iClassNAT = 3 Then
                If lRaidie Then
                    HTe = Hm
                Else
                    HTe = HTeLimiteClass2Outstand(MySection, FyAcier)
                End If
            Else
                HTe = Hm
            End If

            '-----------------------------------------------------------------------
            ' Propriétés section efficaces
            ProprietesSectionTeLWO(MySection, HTe, Beff, AireM, zGm)

        Else

            '-----------------------------------------------------------------------
            ' Si cas de la traction (partie inférieure) calcul plus simple
            If lRaidie = True Then

                ' On this path only zGm is written, and the area goes into Dummy. AireM keeps
                ' whatever the caller held, which the callers above never read.
                ResistanceAxialPlastiqueTeRaidiLWO(MySection, Hm, MySection.Bf, lRaidie, lDoubleR, Raidisseur, lLimitCRaid, AreaRMax, FyAcier, FyRaid, 0, Dummy, zGm)

            Else
                ProprietesSectionTeLWO(MySection, Hm, MySection.Bf, AireM, zGm)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Lateral-torsional buckling check of the beam between restraints iSeg − 1 and iSeg, for one
    ''' combination. The steps are: critical length, moment diagram coefficients, properties of the
    ''' segment with its openings, critical moment, reduced resistance, then the ratio of the
    ''' largest moment in the segment to that resistance. lExpert is not read.
    ''' </summary>
    Private Sub EditionDetailDeversementLW0(MyBeam As Cls_Beam, _
                                            CoefComb As Collections.Generic.List(Of Double)(), iCasDeb As Integer, iCasFin As Integer, iSeg As Integer, iComb As Integer, _
                                            symbolU As String, lExpert As Boolean)

        Dim VEd As Double(,), NEd As Double(,)

        Dim lDefini() As Boolean

        Dim iOuvDeb As Integer, iOuvFin As Integer
        Dim iOpEnCours As Integer, nbOp As Integer

        Dim zToit As Double
        Dim EIz As Double, EIw As Double, EIt As Double
        Dim Cpt As Integer

        Dim xDeb As Double, xFin As Double
        Dim lCr As Double, C2 As Double, C1 As Double, Kz As Double, Kw As Double

        Dim lMomentENul As Boolean

        Dim CoefPerso As Double() = New Double(0 To 1) {}

        Dim Moment() As Double

        Dim MIso As Double

        Dim lBred As Double, Mrk As Double, Lambda As Double
        Dim MbRk As Double
        Dim CourbeLT As Double, Alpha As Double

        Dim MaxMoment As Double

        Dim Rapport As Double
        Dim SyntheseCourt As String, SyntheseDetail As String, SyntheseInfo As String

        Dim FyAcier As Double
        Dim GammaM1 As Double

        ' Kz and Kw stay 1, so the critical length equals the segment length. C1 starts at 1 but
        ' is passed to AnalyseDiagrammeMomentTroncon along with C2.
        C1 = 1.0
        Kz = 1.0
        Kw = 1.0

        GammaM1 = MyBeam.Gamma.GammaM1
        FyAcier = MyBeam.SectionSup.LimiteFy(MyBeam.lNewBase)

        AddTitre(3, BlocELU("DETLTBLWO"))

        ' With only two restrained sections, the segment is the whole beam. Otherwise both end
        ' abscissae are inserted into the label, which requires iSeg ≥ 1.
        If MyBeam.MaintienLateral.nbSectMaintenues = 2 Then
            AddLigneNDC(DTAB01 & BlocELU("DETLTBENDS"))
        Else
            AddLigneNDC(DTAB01 & RemplaceDollar(RemplaceDollar(BlocELU("DETLTBSEG"), GetStringInUnit(MyBeam.MaintienLateral.xSections(iSeg - 1), Enu_TypeVariable.LongueurNDC, 4, 3, True)), GetStringInUnit(MyBeam.MaintienLateral.xSections(iSeg), Enu_TypeVariable.LongueurNDC, 4, 3, True)))
        End If

        xDeb = MyBeam.MaintienLateral.xSections(iSeg - 1)
        xFin = MyBeam.MaintienLateral.xSections(iSeg)

        ' Détermination des indices des sections présentes dans l'intervalle considéré
        iOuvDeb = RechercheSectionCalculX(MyBeam, xDeb)
        iOuvFin = RechercheSectionCalculX(MyBeam, xFin)

        ' If either restraint has no matching calculation section, an error is reported and the
        ' check stops with only its heading printed.
        If iOuvDeb = -1 Or iOuvFin = -1 Then
            GestionErreursACB("Mod_VerificationsLWO", "CritereELUDeversementLWO", "Section not found")
            Exit Sub
        End If

        ' Determination de la distance entre points (cf. refs.)
        lBred = xFin - xDeb

        ' For example, restraints at 2.0 and 6.5 give lCr 4.5.
        lCr = Kz * lBred
        AddLigneNDC( _
                    DTAB01 & BlocELU("DETLTBLCR") & _
                    "\T40L\-cr\=\T48=\T51" & GetStringInUnit(lCr, Enu_TypeVariable.LongueurNDC, 4, 3, True) _
                    )

        MyBeam.ChargementsDefinis(lDefini)
        CombineMNV(CoefComb(iComb), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, iCasDeb, iCasFin, lDefini, Moment, VEd, NEd)
        ' Fills CoefPerso with the end moments printed as M1 and M2, sets lMomentENul, and sets C1
        ' and C2 from the combined moment diagram between the two sections.
        AnalyseDiagrammeMomentTroncon(MyBeam, Moment, iOuvDeb, iOuvFin, True, CoefPerso, lMomentENul, C1, C2)

        If lMomentENul = False Then
            AddLigneNDC(DTAB01 & BlocELU("DETLTBMEND") & "\T40M\-1\=\T48=\T51" & GetStringInUnit(CoefPerso(0), Enu_TypeVariable.Moment, 4, 3, True) & "\T65M\-2\=\T73=\T76" & GetStringInUnit(CoefPerso(1), Enu_TypeVariable.Moment, 4, 3, True))
        End If

        AddLigneNDC(DTAB01 & BlocELU("DETLTBCOEFC") & "\T40C\-1\=\T48=\T51" & GetStringInUnit(C1, Enu_TypeVariable.SansDimension, 4, 3, True) & "\T65C\-2\=\T73=\T76" & GetStringInUnit(C2, Enu_TypeVariable.SansDimension, 4, 3, True))

        ' Recherche des troncons associés à l'intervalle considéré
        RechercheOuvertureTroncons(MyBeam, xDeb, xFin, nbOp, iOpEnCours)

        ' The label shows the range of openings in the segment. For example, first opening 3 with
        ' nbOp 4 prints 3 to 6.
        If nbOp = 0 Then

            AddLigneNDC(DTAB01 & BlocELU("DETLTBNOOP"))

        ElseIf nbOp = 1 Then

            AddLigneNDC(DTAB01 & RemplaceDollar(BlocELU("DETLTB1OP"), iOpEnCours.ToString))

        Else

            AddLigneNDC(DTAB01 & RemplaceDollar(RemplaceDollar(BlocELU("DETLTB2OP"), iOpEnCours.ToString), (iOpEnCours + nbOp - 1).ToString))

        End If

        ProprietesSectionTroncon(MyBeam, nbOp, iOpEnCours, EIz, EIw, EIt)
        AddLigneNDC(DTAB01 & BlocELU("DETLTBCSP") & "\T40I\-z\=\T48=\T51" & GetStringInUnit(EIz, Enu_TypeVariable.InertieCM4, 4, 3, True) & "\T65I\-t\=\T73=\T76" & GetStringInUnit(EIt, Enu_TypeVariable.InertieCM4, 4, 3, True))
        AddLigneNDC(("\T40I\-w\=\T48=\T51" & GetStringInUnit(EIw, Enu_TypeVariable.InertieWCM6, 4, 3, True)))

        ' Half the section height is passed as zToit to the critical moment calculation.
        zToit = MyBeam.SectionSup.Ht / 2

        MaxMoment = MomentCritiqueDeversementLWO(EIz, EIw, EIt, C1, C2, lCr, Kz, Kw, zToit)
        AddLigneNDC(DTAB01 & BlocELU("DETLTBMCR") & "\T40M\-cr,LT\=\T48=\T51" & GetStringInUnit(MaxMoment, Enu_TypeVariable.Moment, 4, 3, True))

        ResistanceCaracSectionTroncon(MyBeam, nbOp, iOpEnCours, FyAcier, MbRk)
        AddLigneNDC(DTAB01 & BlocELU("DETLTBMRK") & "\T40M\-Rk\=\T48=\T51" & GetStringInUnit(MbRk, Enu_TypeVariable.Moment, 4, 3, True))

        ' For example, MRk 400 and Mcr 900 give λLT ≈ 0.667. A zero critical moment gives an
        ' infinite slenderness.
        Lambda = Math.Sqrt(MbRk / MaxMoment)
        AddLigneNDC(DTAB01 & BlocELU("DETLTBLBDB") & "\T40\Sl\s\-LT\=\T48=\T51" & GetStringInUnit(Lambda, Enu_TypeVariable.SansDimension, 4, 3, True))

        If MyBeam.SectionSup.lUser Then
            ' The imperfection factor is 0.76 for user-defined sections and 0.49 otherwise.
            Alpha = 0.76
        Else
            Alpha = 0.49
        End If

        CourbeLT = CourbeReductionInstabilitesEN1993(Lambda, Alpha)
        AddLigneNDC(DTAB01 & BlocELU("DETLTBKHI") & "\T40\Sc\s\-LT\=\T48=\T51" & GetStringInUnit(CourbeLT, Enu_TypeVariable.SansDimension, 4, 3, True))

        ' The design moment is the largest absolute moment over the sections iOuvDeb to iOuvFin
        ' inclusive. If iOuvFin < iOuvDeb, the loop does not run and only the first section
        ' counts.
        MIso = Math.Abs(Moment(iOuvDeb))
        For Cpt = iOuvDeb + 1 To iOuvFin
            MIso = Math.Max(MIso, Math.Abs(Moment(Cpt)))
        Next Cpt

        Mrk = CourbeLT * MbRk / GammaM1

        AddLigneNDC(DTAB01 & BlocELU("DETLTBBENDM") & "\T40M\-Ed\=\T48=\T51" & GetStringInUnit(MIso, Enu_TypeVariable.Moment, 4, 3, True) & "\T65M\-b,Rd\=\T73=\T76" & GetStringInUnit(Mrk, Enu_TypeVariable.Moment, 4, 3, True))

        ' Mise en forme des résultats
        Rapport = Math.Abs(MIso) / Mrk

        ' The argument order differs from the other calls, but the third-position output, here
        ' SyntheseInfo, is again the one printed.
        MiseEnFormeSyntheseELU(Rapport, "", SyntheseInfo, SyntheseDetail, SyntheseCourt)

        AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 & SyntheseInfo & "\SG\s\-LT\=\T48=\T51" & GetStringInUnit(Rapport, Enu_TypeVariable.SansDimension, 4, 3, True) & SyntheseDetail)

    End Sub

#End Region


    ''' <summary>
    ''' Prints the moment-diagram parameters of the critical moment only when the moment is not
    ''' null; otherwise it writes nothing.
    ''' </summary>
    Public Sub EditeNdCParametreMomentCritiqueDeversement(lMomentENul As Boolean, MIso As Double, CoefC10 As Double, Psi As Double, Mu As Double)

        If lMomentENul = False Then
            AddLigneNDC("\T40M\-iso\=\T48=\T51" & GetStringInUnit(MIso, Enu_TypeVariable.Moment, 4, 3, True))
            AddLigneNDC("\T40\Sy\s\T48=\T51" & GetStringInUnit(Psi, Enu_TypeVariable.SansDimension, 4, 3, True) & "\T65\Sm\s\T73=\T76" & GetStringInUnit(Mu, Enu_TypeVariable.SansDimension, 4, 3, True))
            AddLigneNDC("\T40C\-10\=\T48=\T51" & GetStringInUnit(CoefC10, Enu_TypeVariable.SansDimension, 4, 3, True))
        End If

    End Sub

    ''' <summary>
    ''' Writes the full ULS note for one combination. It breaks the page when more than 28 lines are
    ''' used, then prints the title and the combination formula. For composite beams it prints the
    ''' connector check first, then the openings detail, then the gross-section table.
    ''' </summary>
    Private Sub AAC_EditionCompleteELU_LWO(MyBeam As Cls_Beam, iVerif As Integer, iComb As Integer, lDefini() As Boolean)

        Dim lConnecteRenfort As Boolean = True
        ' Var pour test si autres pages
        If nbLignes > 28 Then
            SautePage()
        End If
        ' Titre
        AddTitre(3, BlocELU("CCOMB") & " " & "U" & (iComb + 1), True)
        ' Combinaison U
        AddLigneNDC(ChaineCombinaison(MyBeam, lDefini, MyBeam.CoefCombELU(iComb), True, "U", iComb + 1))
        SauteLigne()

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''' Résistance connecteur en présence d'effort de corde
        '''
        If tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.LWOMixte Then
            ' lConnecteRenfort starts True; only this composite-beam check can leave it False.
            EditionConnexionELUMixte(iComb, lConnecteRenfort)
        End If
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        If OptionsLogiciel.lMinDegConnexion = True Then
            ' When the minimum connection degree option is on, an unjustified connector stops this
            ' combination before the openings and gross-section output.
            If lConnecteRenfort = False Then
                Exit Sub ' On arrete la vérification tant que tous les connecteurs ne sont pas justifiés
            End If
        End If

        ' nouvelle présentation

        '-----------------------------------------------------------
        EditionCompleteELULWO_Ouvertures(MyBeam, iComb, iVerif)

        EditionCompleteELULWO_Brutes(MyBeam, iComb, iVerif)


    End Sub

    ''' <summary>
    ''' One row per non-opening section, giving its one-based number, its abscissa and five ratios
    ''' for combination iComb from VerificationsLWO(iVerif). Past 56 lines the table is closed and
    ''' reopened with its header on a new page.
    ''' </summary>
    Private Sub EditionCompleteELULWO_Brutes(MyBeam As Cls_Beam, iComb As Integer, iVerif As Integer)

        Dim iSec As Integer
        Dim TabWidth() As Single = {5, 8, 8, 8, 8, 8, 8}

        AddLigneNDC("\T15\I\G" & BlocELU("LWOCOMPGROSS") & "\i\g")

        EnteteTableauCompleteLWO_Brutes(TabWidth, 7)

        For iSec = 0 To MyBeam.nSec - 1
            ' Var pour test si autres pages
            If nbLignes > 56 Then
                FinTableau()
                SautePage()
                EnteteTableauCompleteLWO_Brutes(TabWidth, 7)
            End If

            ' Opening sections are skipped, so row numbers can have gaps.
            If MyBeam.tSec(iSec) <> Cls_Beam.Enu_TypeSection.Ouverture Then

                InitialiseLigne(7, HLIGNE)
                AddCellule(TabWidth(0), 15, PositionTexteInCell.Centre, (iSec + 1).ToString)
                AddCellule(TabWidth(1), 12, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.xSec(iSec), Enu_TypeVariable.LongueurNDC, 4, 3, False))
                AddCellule(TabWidth(2), 12, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.VerificationsLWO(iVerif).ELU_BrutM.TabRatio(iComb, iSec), Enu_TypeVariable.SansDimension, 4, 3, False))
                AddCellule(TabWidth(3), 12, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.VerificationsLWO(iVerif).ELU_BrutV.TabRatio(iComb, iSec), Enu_TypeVariable.SansDimension, 4, 3, False))
                AddCellule(TabWidth(4), 12, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.TabRatio(iComb, iSec), Enu_TypeVariable.SansDimension, 4, 3, False))
                AddCellule(TabWidth(5), 12, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.VerificationsLWO(iVerif).ELU_BrutVb.TabRatio(iComb, iSec), Enu_TypeVariable.SansDimension, 4, 3, False))
                AddCellule(TabWidth(6), 12, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.VerificationsLWO(iVerif).ELU_BrutMVb.TabRatio(iComb, iSec), Enu_TypeVariable.SansDimension, 4, 3, False))

            End If

        Next

        FinTableau()

    End Sub

End Module
