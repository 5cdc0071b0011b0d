Imports LorlaZo.Enumerations
Imports LorlaZo.Mod_Eurocode
Imports LorlaZo.Mod_Calculs
Imports LorlaZo.Mod_Maths
Imports LorlaZo.Mod_MgtUtil
Imports LorlaZo.Mod_SectionsOuvertures

Partial Module Mod_Verifications


    ''' <summary>
    ''' Public flag with no use in the code shown here, so its effect lies in code that reads it
    ''' elsewhere.
    ''' </summary>
    Public Const lMethodSoudureMoment = True

    ''' <summary>
    ''' Passed as the last integer argument of every ultimate-limit-state CombineMNV call, paired
    ''' with 0; the construction stage passes 3 and 4 in these two places instead.
    ''' </summary>
    Private Const NSOUDPOSTDEFAUT As Integer = 2


    Private Const NSoudPost As Integer = 2

    Private Const BORNESIGMA As Double = 1

    ''' <summary>
    ''' Runs the ultimate-limit-state checks for a bare steel cellular beam. It builds the internal
    ''' forces for each active combination, distributes them onto the upper and lower tees, then
    ''' runs the criteria for that combination. All results go into MyBeam.Verifications(0).
    ''' </summary>
    Public Sub AAA_CriteresELU(ByRef MyBeam As Cls_Beam)

        Dim Ti(), Ai() As Double
        Dim Beff, Ceff, Weff, Aeff As Double
        Dim tabAirescisaillees(), tabAiresTe() As Double

        Dim tabKi, MyReductionE As Double
        Dim Xch, FuSup, fy, fu As Double
        Dim NoCritere As Integer

        Dim cosTeta, hOuverture, hMembInf, ZOuverture As Double
        Dim Rdx, Rdy As Double
        Dim lOkComb() As Boolean
        Dim Hourdis(), Gwd() As Double

        Dim WplY0Sup, WplZ0Sup As Double
        Dim J, I As Integer
        Dim lOkComb2() As Boolean


        Dim lReductionFy As Boolean
        Dim AuxDouble As Double

        Dim VRep() As Double
        Dim MRep() As Double

        Dim tabMomentsOuv()(,) As Double
        Dim tabAciersOuv()(,) As Double
        Dim tabEffortsOuv()() As Double

        Dim tabRepAcierSup(,) As Double = Nothing
        Dim tabRepAcierInf(,) As Double = Nothing
        Dim tabSectionsOuv() As strucSectionsOuvertures
        Dim tabRepTranchantSup(,) As Double = Nothing
        Dim tabRepTranchantInf(,) As Double = Nothing

        tabSectionsOuv = Nothing
        Ai = Nothing
        Ti = Nothing
        tabAiresTe = Nothing
        tabAirescisaillees = Nothing
        Gwd = Nothing
        Hourdis = Nothing
        lOkComb2 = Nothing


        ' Fire reduction applies only when expert mode and the imposed-reduction option are both
        ' on; otherwise the neutral factor 1 is passed wherever a reduction factor is expected.
        lReductionFy = (InfoACB.lExpert And OptionsLogiciel.lImposeReduction)
        If lReductionFy Then
            ' AuxDouble carries the yield-strength reduction factor, tabKi the class 4 factor and
            ' MyReductionE the Young's modulus factor, all for the same imposed temperature.
            AuxDouble = ReductionFy(OptionsLogiciel.ImposedTemp)
            tabKi = ReductionFyClass4(OptionsLogiciel.ImposedTemp)
            MyReductionE = ReductionYoung(OptionsLogiciel.ImposedTemp)
        Else
            AuxDouble = 1
            tabKi = 1
            MyReductionE = 1
        End If

        lOkComb = Nothing
        ' lOkComb starts as Nothing, is handed to ChargementsDefinis, and is then passed unchanged
        ' to every CombineMNV call below.
        MyBeam.ChargementsDefinis(lOkComb)
        MyBeam.LimitesFy(fy, fu)
        ' Index 0 of Verifications holds the results of this check; the composite routine reserves
        ' index 1 for the construction stage.
        Call InitialiseVerifications(MyBeam.Verifications(0), MyBeam.NombreCombinaisonsELU, MyBeam.Ouvertures.Count)

        FuSup = MyBeam.SectionSup.LimiteFu(MyBeam.lNewBase)
        Xch = MyBeam.SectionInf.LimiteFu(MyBeam.lNewBase)
        cosTeta = MyBeam.SectionSup.BetaWGorge(MyBeam.lNewBase)
        Rdx = MyBeam.SectionInf.BetaWGorge(MyBeam.lNewBase)
        ' The section with the lower fu governs the weld check, and the BetaWGorge of that same
        ' section is kept with it. For example, FuSup 430 and Xch 510 give Rdy = 430 and
        ' ZOuverture = cosTeta, the upper section's value; on a tie the lower section is taken.
        If FuSup < Xch Then
            Rdy = FuSup
            ZOuverture = cosTeta
        Else
            Rdy = Xch
            ZOuverture = Rdx
        End If

        'Initialisation des données de base propres aux ouvertures
        Call InitialiseProprietesOuvertures(MyBeam, tabSectionsOuv)
        ' Argument order maps Ai, Ti, tabAiresTe and tabAirescisaillees to A0Sup, A0Inf, AvSup and
        ' AvInf of ExtraireAireTes.
        Call ExtraireAireTes(MyBeam, tabSectionsOuv, Ai, Ti, tabAiresTe, tabAirescisaillees)

        ' MRep and VRep get one entry per opening, each filled by CentreGraviteTes for that
        ' opening's tees.
        ReDim MRep(MyBeam.Ouvertures.Count - 1)
        ReDim VRep(MyBeam.Ouvertures.Count - 1)

        For J = 0 To MyBeam.Ouvertures.Count - 1
            Call MyBeam.CentreGraviteTes(J, MRep(J), VRep(J))
        Next


        'REPARTITION DES EFFORTS SUR LES SEMELLES ET RECUPERATION INFOS
        Dim NCombi As Integer
        ' Internal forces come either from user tables, one entry per table with its own lELU
        ' flag, or from elementary load cases combined with CoefCombELU. NCombi follows whichever
        ' source is used.
        If MyBeam.lLoadsByTables Then

            NCombi = MyBeam.TabMVinterne.Count
            ' Jagged result arrays are indexed by combination; entries for inactive combinations
            ' stay Nothing, so every later use must first test lOkComb2.
            lOkComb2 = New Boolean(NCombi - 1) {}
            tabEffortsOuv = New Double(NCombi - 1)() {}
            ReDim tabAciersOuv(NCombi - 1)
            ReDim tabMomentsOuv(NCombi - 1)

            For NoCritere = 0 To NCombi - 1    'Recherche + défavorable de tous les moments et efforts tranchants---------------
                lOkComb2(NoCritere) = MyBeam.TabMVinterne(NoCritere).lELU
                If lOkComb2(NoCritere) Then
                    Call PrepareDiagrammeMomV(MyBeam.TabMVinterne(NoCritere), MyBeam.nSec, MyBeam.xSec, tabEffortsOuv(NoCritere), tabAciersOuv(NoCritere), tabMomentsOuv(NoCritere))
                End If
            Next

        Else

            NCombi = MyBeam.NombreCombinaisonsELU
            lOkComb2 = New Boolean(NCombi - 1) {}
            tabEffortsOuv = New Double(NCombi - 1)() {}
            ReDim tabAciersOuv(NCombi - 1)
            ReDim tabMomentsOuv(NCombi - 1)

            For NoCritere = 0 To NCombi - 1    'Recherche + défavorable de tous les moments et efforts tranchants---------------
                lOkComb2(NoCritere) = MyBeam.lCombELURules(NoCritere)
                If MyBeam.lCombELURules(NoCritere) Then
                    Call CombineMNV(MyBeam.CoefCombELU(NoCritere), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, 0, NSOUDPOSTDEFAUT, lOkComb, tabEffortsOuv(NoCritere), tabAciersOuv(NoCritere), tabMomentsOuv(NoCritere))
                End If
            Next

        End If

        ' The distribution arrays are shared across combinations. RepartitionAcier and
        ' RepartitionEffortTranchant must therefore run for the current combination before any
        ' criterion reads those arrays.
        For NoCritere = 0 To NCombi - 1
            If lOkComb2(NoCritere) Then

                Call RepartitionAcier(MyBeam, tabEffortsOuv(NoCritere), tabMomentsOuv(NoCritere), Ai, Ti, tabRepAcierSup, tabRepAcierInf)    'Répartition acier sur semelles
                Call RepartitionEffortTranchant(MyBeam, False, tabAciersOuv(NoCritere), tabAiresTe, tabAirescisaillees, False, 1, tabRepTranchantSup, tabRepTranchantInf)

                'SECTIONS Strictes  - semelles ouvertures - récupération des infos
                Call CriteresELUResistanceOuvertures(MyBeam, NoCritere, 0, tabRepAcierSup, tabRepAcierInf, tabRepTranchantSup, tabRepTranchantInf, tabSectionsOuv, fy, fu, False)

                'CONTROLE STABILITE MONTANT
                Select Case MyBeam.Type
                    ' Constant-height beams take tee areas, shear areas and plastic moduli from
                    ' the first opening flagged as normal, and reuse them for all web posts in the
                    ' stability check.
                    Case Cls_Beam.Enu_TypeBeam.HauteurConstante, Cls_Beam.Enu_TypeBeam.PoutreCourbe, Cls_Beam.Enu_TypeBeam.PoutreMixte

                        hOuverture = MyBeam.HauteurOri
                        hMembInf = MyBeam.HMembInfOri
                        I = MyBeam.IndicePremiereOuvertureNormale
                        MyBeam.AiresCisaillees(I, Aeff, Weff)
                        MyBeam.AiresTes(I, Beff, Ceff)
                        MyBeam.MomentPlastiqueTes(I, False, WplZ0Sup, WplY0Sup)
                        ' The three fire factors are passed here, so the web-post stability result
                        ' reflects the imposed temperature when lReductionFy is set.
                        Call CritereELUStabiliteMontantHConstant(MyBeam, NoCritere, 0, tabEffortsOuv(NoCritere), tabAciersOuv(NoCritere), MRep, VRep, Beff, Ceff, Aeff, Weff, WplZ0Sup, WplY0Sup, fy, fu, False, lReductionFy, AuxDouble, MyReductionE)
                        Call CritereELUCisaillementMontant(MyBeam, 0, NoCritere, tabEffortsOuv(NoCritere), MRep, VRep, fy, fu, False, lReductionFy, AuxDouble)
                        ' The weld parameter takes Espacement - Diametre as a length. For example,
                        ' 600 - 450 gives 150, together with the governing BetaWGorge and fu
                        ' chosen above.
                        Call ParametreELUGorgeMontantHConstant(MyBeam, NoCritere, 0, tabEffortsOuv(NoCritere), tabRepTranchantInf, MyBeam.Espacement - MyBeam.Diametre, MRep, VRep, ZOuverture, Rdy)
                        Call CritereELUVoilementCisaillement(MyBeam, Hourdis, Gwd, NoCritere, 0, tabAciersOuv(NoCritere), tabMomentsOuv(NoCritere), tabEffortsOuv(NoCritere), fy, fu)
                        Call CritereELUSectionsBrutes(MyBeam, NoCritere, 0, tabEffortsOuv(NoCritere), tabAciersOuv(NoCritere), tabMomentsOuv(NoCritere), fy, fu, False, lReductionFy, AuxDouble, tabKi)
                        Call CritereELUDeversement(MyBeam, NoCritere, 0, tabRepAcierSup, tabRepAcierInf, tabEffortsOuv(NoCritere), False, lReductionFy, AuxDouble, MyReductionE)

                    ' Variable-height beams compute web-post stability from the combined forces
                    ' and steel distribution alone, without the first-normal-opening tee
                    ' properties.
                    Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente, Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                        Call CritereELUStabiliteMontantHVariable(MyBeam, NoCritere, 0, tabEffortsOuv(NoCritere), tabAciersOuv(NoCritere), fy, fu, lReductionFy, AuxDouble, MyReductionE)
                        Call CritereELUCisaillementMontant(MyBeam, 0, NoCritere, tabEffortsOuv(NoCritere), MRep, VRep, fy, fu, False, lReductionFy, AuxDouble)
                        Call ParametreELUGorgeMontantHVariable(MyBeam, NoCritere, tabEffortsOuv(NoCritere), tabRepTranchantInf, ZOuverture, Rdy)
                        Call CritereELUVoilementCisaillement(MyBeam, Hourdis, Gwd, NoCritere, 0, tabAciersOuv(NoCritere), tabMomentsOuv(NoCritere), tabEffortsOuv(NoCritere), fy, fu)
                        Call CritereELUSectionsBrutes(MyBeam, NoCritere, 0, tabEffortsOuv(NoCritere), tabAciersOuv(NoCritere), tabMomentsOuv(NoCritere), fy, fu, False, lReductionFy, AuxDouble, tabKi)
                        Call CritereELUDeversement(MyBeam, NoCritere, 0, tabRepAcierSup, tabRepAcierInf, tabEffortsOuv(NoCritere), False, lReductionFy, AuxDouble, MyReductionE)
                End Select

            End If
        Next NoCritere


    End Sub

    ''' <summary>
    ''' Runs the ultimate-limit-state checks for a composite beam. It optionally adds the steel-only
    ''' construction stage, with results in Verifications(1). Each combination's degree of shear
    ''' connection is always recorded, and the remaining checks may be gated by the minimum degree.
    ''' </summary>
    Public Sub AAA_CriteresELUMixte(ByRef MyBeam As Cls_Beam, ByVal lConstruction As Boolean)

        Dim A01sup() As Double, A01inf() As Double
        Dim Trous As Double
        Dim AS0inf, AV0Inf, AS0Sup, AV0Sup As Double
        Dim Avsup() As Double, Avinf() As Double
        Dim ancGam, FxPlastique, Zmin As Double
        Dim GammaMFeu As Double
        Dim GammaCfeu As Double
        Dim GammaVfeu As Double
        Dim GammaVSTrouFeu As Double
        Dim R, SigmaAs As Double
        Dim MRepl() As Double, VRepl() As Double
        Dim Gwd() As Double
        Dim MomentAcier()(,) As Double, AO()(,) As Double
        Dim Xinf, Xch, Anc, Rdy, Rdx As Double
        Dim NoCritere, iMaxConnexion As Integer
        Dim tabKi, MyReductionE, auxDouble As Double
        Dim Hourdis() As Double
        Dim lOkComb() As Boolean = Nothing
        Dim lSR, lReductionFy As Boolean
        Dim lOkComb2() As Boolean
        Dim Effort()() As Double
        Dim Moufl() As Double = Nothing
        Dim Vouinf() As Double = Nothing
        Dim WplY0Sup, WplZ0Sup As Double
        Dim tabMPESup() As Double
        Dim NCombi, NombreCombi As Integer
        Dim FxAcierSup(), FxAcierInf() As Double
        Dim Aosup(,), Aoinf(,), acierSup(,), acierInf(,) As Double
        Dim Teff01sup(), Teff01inf(), Heff01sup(), Heff01inf() As Double
        Dim M01sup() As Double = Nothing
        Dim M01inf() As Double = Nothing
        Dim J As Integer
        Dim tabSectionsOuv() As strucSectionsOuvertures
        Dim Rrepsup(,), Rrepinf(,), Rrepsup2(,), Rrepinf2(,), FlambPostSup(,), FlambPostInf(,) As Double
        Dim VRdDalle() As Double = Nothing

        Heff01sup = Nothing
        Heff01inf = Nothing
        acierSup = Nothing
        Aosup = Nothing
        Teff01sup = Nothing
        Teff01inf = Nothing
        FxAcierSup = Nothing
        tabSectionsOuv = Nothing
        A01sup = Nothing
        A01inf = Nothing
        Avsup = Nothing
        Avinf = Nothing
        Rrepsup = Nothing
        Rrepinf = Nothing
        Rrepsup2 = Nothing
        Rrepinf2 = Nothing
        ' Ratio of spacing to diameter; for example, 600 / 450 gives about 1.33. It is passed only
        ' to RepartitionTranchantMixteFlambPost.
        Trous = MyBeam.Espacement / MyBeam.Diametre
        Hourdis = Nothing
        Gwd = Nothing
        tabMPESup = Nothing
        lOkComb2 = Nothing
        acierInf = Nothing
        Aoinf = Nothing
        FxAcierInf = Nothing
        FlambPostSup = Nothing
        FlambPostInf = Nothing


        ' When reduction applies, the fire partial factors replace GammaM0, GammaC and
        ' GetGammaV(1) and GetGammaV(2). GammaVSTrouFeu then equals GammaVFeu.
        lReductionFy = (InfoACB.lExpert And OptionsLogiciel.lImposeReduction)
        If lReductionFy Then
            auxDouble = ReductionFy(OptionsLogiciel.ImposedTemp)
            tabKi = ReductionFyClass4(OptionsLogiciel.ImposedTemp)
            MyReductionE = ReductionYoung(OptionsLogiciel.ImposedTemp)
            GammaMFeu = MyBeam.Gamma.GammaMFeu
            GammaCfeu = MyBeam.Gamma.GammaCFeu
            GammaVfeu = MyBeam.Gamma.GammaVFeu
            GammaVSTrouFeu = MyBeam.Gamma.GammaVFeu
        Else
            auxDouble = 1
            tabKi = 1
            MyReductionE = 1
            GammaMFeu = MyBeam.Gamma.GammaM0
            GammaCfeu = MyBeam.Gamma.GammaC
            GammaVfeu = MyBeam.GetGammaV(1)
            GammaVSTrouFeu = MyBeam.GetGammaV(2)
        End If



        'Détermination du degré de connexion minimal--------------------------------------
        If MyBeam.Dalle.lEtaiement Then
            lSR = False
        Else
            lSR = MyBeam.lCombELCURules(0) Or MyBeam.lCombELCURules(1)
        End If

        '-------------------------------------------------------------------------------
        NombreCombi = MyBeam.NombreCombinaisonsELU

        Call MyBeam.ChargementsDefinis(lOkComb)

        ' These per-combination arrays are sized by NombreCombinaisonsELU and filled inside the
        ' combination loop for active combinations only.
        ReDim MyBeam.VerificationsMixtes(0).DegreConnexion(MyBeam.NombreCombinaisonsELU - 1)
        ReDim MyBeam.VerificationsMixtes(0).iSecMaxConnexion(MyBeam.NombreCombinaisonsELU - 1)

        Call InitialiseVerifications(MyBeam.Verifications(0), MyBeam.NombreCombinaisonsELU, MyBeam.Ouvertures.Count)
        ' Connection zones are updated for the span before the minimum degree R is computed. R is
        ' later compared with each combination's degree.
        Call MyBeam.Dalle.MAJConnexionZones(MyBeam.PorteeH)
        R = DegreConnexionMinimal(MyBeam)
        MyBeam.VerificationsMixtes(0).DegreConnexionMini = R
        ' LimitesFy fills the pair that AAA_CriteresELU names fy and fu; here Rdx and Rdy hold
        ' them and are passed where fy and fu go.
        Call MyBeam.LimitesFy(Rdx, Rdy)

        ' Shear areas, tee areas and plastic moduli are taken from opening 0 here.
        Call MyBeam.AiresCisaillees(0, AV0Sup, AS0Sup)
        Call MyBeam.AiresTes(0, AV0Inf, AS0inf)
        Call MyBeam.MomentPlastiqueTes(0, False, WplZ0Sup, WplY0Sup)

        Call MomentsPlastiquesTeSupMixtes(MyBeam, GammaMFeu, GammaCfeu, tabMPESup)

        ReDim MRepl(MyBeam.Ouvertures.Count - 1)
        ReDim VRepl(MyBeam.Ouvertures.Count - 1)

        For J = 0 To MyBeam.Ouvertures.Count - 1
            Call MyBeam.CentreGraviteTes(J, MRepl(J), VRepl(J))
        Next

        Anc = MyBeam.SectionSup.LimiteFu(MyBeam.lNewBase)
        Xch = MyBeam.SectionInf.LimiteFu(MyBeam.lNewBase)
        ancGam = MyBeam.SectionSup.BetaWGorge(MyBeam.lNewBase)
        FxPlastique = MyBeam.SectionInf.BetaWGorge(MyBeam.lNewBase)
        ' Same governing-weld rule as in the steel routine: Xinf takes the lower fu and Zmin the
        ' BetaWGorge of that section; the lower section wins ties.
        If Anc < Xch Then
            Xinf = Anc
            Zmin = ancGam
        Else
            Xinf = Xch
            Zmin = FxPlastique
        End If

        'Initialisation des données de base propres aux ouvertures
        Call InitialiseProprietesOuvertures(MyBeam, tabSectionsOuv)
        ' A01sup, A01inf, Avsup and Avinf receive, in order, A0Sup, A0Inf, AvSup and AvInf.
        Call ExtraireAireTes(MyBeam, tabSectionsOuv, A01sup, A01inf, Avsup, Avinf)

        'Semelles + TransD - dimensions de la dalle en béton-------------------------------
        Call InitialiseDimensionsDalle(MyBeam, GammaMFeu, GammaCfeu, GammaVfeu, GammaVSTrouFeu, Hourdis, Gwd)

        'Calcul des vérifications élu Mixtes dans le cas d'une sollicitation verticale - efforts de cisaillement longitudinaux-------
        Call EffortTranchantResistantDalleBeton(MyBeam, GammaCfeu, VRdDalle)
        ' The longitudinal-shear result storage is sized to the slab's number of potential shear
        ' failure surfaces.
        Call MyBeam.InitialiseResultTauLongi(MyBeam.Dalle.NombreSurfacePotentielleRuineCisaillement)

        If MyBeam.lLoadsByTables Then

            NCombi = MyBeam.TabMVinterne.Count
            lOkComb2 = New Boolean(NCombi - 1) {}
            Effort = New Double(NCombi - 1)() {}
            ReDim AO(NCombi - 1)
            ReDim MomentAcier(NCombi - 1)

            For NoCritere = 0 To NCombi - 1    'Recherche + défavorable de tous les moments et efforts tranchants---------------
                lOkComb2(NoCritere) = MyBeam.TabMVinterne(NoCritere).lELU
                If lOkComb2(NoCritere) Then
                    Call PrepareDiagrammeMomV(MyBeam.TabMVinterne(NoCritere), MyBeam.nSec, MyBeam.xSec, Effort(NoCritere), AO(NoCritere), MomentAcier(NoCritere))
                End If
            Next

        Else

            NCombi = MyBeam.NombreCombinaisonsELU
            lOkComb2 = New Boolean(NCombi - 1) {}
            Effort = New Double(NCombi - 1)() {}
            ReDim AO(NCombi - 1)
            ReDim MomentAcier(NCombi - 1)

            For NoCritere = 0 To NCombi - 1    'Recherche + défavorable de tous les moments et efforts tranchants---------------
                lOkComb2(NoCritere) = MyBeam.lCombELURules(NoCritere)
                If MyBeam.lCombELURules(NoCritere) Then
                    Call CombineMNV(MyBeam.CoefCombELU(NoCritere), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, 0, NSOUDPOSTDEFAUT, lOkComb, Effort(NoCritere), AO(NoCritere), MomentAcier(NoCritere))
                End If
            Next

        End If

        'Détermination des paramètres pour vérification en cisaillement longitudinal de la dalle en béton-------------------------
        Call MomentsPlastiquesOuverturesMixtes(MyBeam, Hourdis, Gwd, GammaMFeu, GammaCfeu, Moufl, M01sup, Heff01sup, Teff01sup, True)
        ' Computed once before the combination loop for the upper (True) and lower (False) tee.
        ' The loop reads these arrays but does not change them.
        Call MomentsPlastiquesOuverturesMixtes(MyBeam, Hourdis, Gwd, GammaMFeu, GammaCfeu, Vouinf, M01inf, Heff01inf, Teff01inf, False)

        For NoCritere = 0 To NCombi - 1
            If lOkComb2(NoCritere) Then

                ' Per combination, the upper-tee distribution and the composite shear split come
                ' first, then CheckDegreConnexion. That call returns the degree of connection in
                ' SigmaAs and the governing section index in iMaxConnexion.
                Call RepartitionMixte(MyBeam, Effort(NoCritere), Moufl, M01sup, Heff01sup, Teff01sup, MRepl, VRepl, acierSup, Aosup, FxAcierSup)    'Répartition acier sur semelles
                Call RepartitionEffortTranchantMixte(MyBeam, AO(NoCritere), Avsup, Avinf, False, 1, VRdDalle, Rrepsup, Rrepinf, Rrepsup2, Rrepinf2)
                Call CheckDegreConnexion(MyBeam, False, Effort(NoCritere), GammaMFeu, GammaCfeu, GammaVfeu, GammaVSTrouFeu, SigmaAs, iMaxConnexion)
                MyBeam.VerificationsMixtes(0).DegreConnexion(NoCritere) = SigmaAs
                MyBeam.VerificationsMixtes(0).iSecMaxConnexion(NoCritere) = iMaxConnexion

                ' VB applies Not before Or. With the minimum-degree option off every active
                ' combination is checked; with it on, a combination with SigmaAs 0.35 against R
                ' 0.40 is skipped, though its degree stays recorded.
                If Not OptionsLogiciel.lMinDegConnexion Or SigmaAs >= R Then

                    Call CriteresELUResistanceOuvertures(MyBeam, NoCritere, 0, acierSup, Aosup, Rrepsup, Rrepinf, tabSectionsOuv, Rdx, Rdy, False, lReductionFy, auxDouble, tabKi)
                    ' The lower-tee distribution is built only after the opening resistance check,
                    ' and feeds acierInf and Aoinf into the web-post stability check.
                    Call RepartitionMixte(MyBeam, Effort(NoCritere), Vouinf, M01inf, Heff01inf, Teff01inf, MRepl, VRepl, acierInf, Aoinf, FxAcierInf)

                    'Section NON POTELEE SUR LA SEMELLE INFERIEURE------------------------------------------------------------------------------------------------------------
                    Call RepartitionTranchantMixteFlambPost(MyBeam, AO(NoCritere), Avsup, Avinf, True, Trous, VRdDalle, FlambPostSup, FlambPostInf)

                    ' Only the first opening's MRepl and VRepl are passed to the composite
                    ' stability check.
                    Call CritereELUStabiliteMontantMixte(MyBeam, NoCritere, Effort(NoCritere), AO(NoCritere), acierInf, Aoinf, FlambPostSup, FlambPostInf, MRepl(0), VRepl(0), AV0Inf, AS0inf, AV0Sup, AS0Sup, tabMPESup, WplY0Sup, Rdx, Rdy, False, lReductionFy, auxDouble, MyReductionE)
                    Call CritereELUCisaillementMontantMixte(MyBeam, NoCritere, Aosup, Rdx, Rdy, False, lReductionFy, auxDouble)
                    Call CritereELUVoilementCisaillement(MyBeam, Hourdis, Gwd, NoCritere, 0, AO(NoCritere), MomentAcier(NoCritere), Effort(NoCritere), Rdx, Rdy)
                    Call ParametreELUGorgeMontantMixte(MyBeam, NoCritere, Aosup, Rrepinf, MyBeam.Espacement - MyBeam.Diametre, VRepl, MRepl, Zmin, Xinf)
                    Call CritereELUSectionsBrutesMixtes(MyBeam, NoCritere, Hourdis, Gwd, True, Effort(NoCritere), AO(NoCritere), MomentAcier(NoCritere), Rdx, Rdy, False, lReductionFy, auxDouble, tabKi)
                    ' Transverse reinforcement is sized only at normal temperature.
                    If Not lReductionFy Then
                        Call DimensionneArmaturesTrans(MyBeam, Effort(NoCritere), NoCritere, lOkComb)
                    End If
                End If
            End If
        Next

        'PARTIE AVEC CONSTRUCTION------
        'PARTIE AVEC CONSTRUCTION------
        'PARTIE AVEC CONSTRUCTION------
        If lConstruction And Not lReductionFy Then
            ' Preserve keeps Verifications(0) from the composite stage while adding entry 1; entry
            ' 1's web-post ratio arrays are then sized like entry 0's.
            ReDim Preserve MyBeam.Verifications(1)
            ReDim MyBeam.Verifications(1).tabELURatioShearMontant(MyBeam.NombreCombinaisonsELU - 1, MyBeam.Ouvertures.Count - 2)
            ReDim MyBeam.Verifications(1).tabELURatioStabMontant(MyBeam.NombreCombinaisonsELU - 1, MyBeam.Ouvertures.Count - 2)

            ' Only two construction combinations exist. Their forces overwrite slots 0 and 1 of
            ' Effort, AO and MomentAcier, which the composite loop has already finished reading.
            For NoCritere = 0 To 1

                If MyBeam.lCombELCURules(NoCritere) = True Then

                    ' Construction forces use CoefCombELCU with the integer pair 3 and 4 instead
                    ' of 0 and NSOUDPOSTDEFAUT.
                    Call CombineMNV(MyBeam.CoefCombELCU(NoCritere), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, 3, 4, lOkComb, Effort(NoCritere), AO(NoCritere), MomentAcier(NoCritere))
                    ' The stage uses the steel routines of AAA_CriteresELU with verification index
                    ' 1, reusing the composite-stage steel, weld and section data.
                    Call RepartitionAcier(MyBeam, Effort(NoCritere), MomentAcier(NoCritere), A01sup, A01inf, acierSup, Aosup)    'Répartition acier sur semelles
                    'effort tranchant  -------------------------------------------------------------------------------------------------------------------------------------------------
                    Call RepartitionEffortTranchant(MyBeam, False, AO(NoCritere), Avsup, Avinf, False, 1, Rrepsup, Rrepinf)

                    'SECTIONS Strictes  - semelles ouvertures - récupération des infos
                    Call CriteresELUResistanceOuvertures(MyBeam, NoCritere, 1, acierSup, Aosup, Rrepsup, Rrepinf, tabSectionsOuv, Rdx, Rdy, False)
                    ' Fire arguments are fixed to False, 1 and 1 because this branch runs only
                    ' without reduction.
                    Call CritereELUStabiliteMontantHConstant(MyBeam, NoCritere, 1, Effort(NoCritere), AO(NoCritere), MRepl, VRepl, AV0Inf, AS0inf, AV0Sup, AS0Sup, WplZ0Sup, WplY0Sup, Rdx, Rdy, False, False, 1, 1)
                    Call CritereELUCisaillementMontant(MyBeam, 1, NoCritere, Effort(NoCritere), MRepl, VRepl, Rdx, Rdy, False)
                    Call ParametreELUGorgeMontantHConstant(MyBeam, NoCritere, 1, Effort(NoCritere), Rrepinf, MyBeam.Espacement - MyBeam.Diametre, MRepl, VRepl, Zmin, Xinf)
                    Call CritereELUVoilementCisaillement(MyBeam, Hourdis, Gwd, NoCritere, 1, AO(NoCritere), MomentAcier(NoCritere), Effort(NoCritere), Rdx, Rdy)
                    Call CritereELUDeversement(MyBeam, NoCritere, 1, acierSup, Aosup, Effort(NoCritere), False, False, 1, 1)
                    Call CritereELUSectionsBrutes(MyBeam, NoCritere, 1, Effort(NoCritere), AO(NoCritere), MomentAcier(NoCritere), Rdx, Rdy, False, False, 0, 0)

                End If
            Next NoCritere

        End If

    End Sub

    ''' <summary>
    ''' Prepares a results record for NbComb combinations and NbOuv openings before any criterion
    ''' writes to it.
    ''' </summary>
    Private Sub InitialiseVerifications(ByRef Verifications As struc_Verifications, ByVal NbComb As Integer, ByVal NbOuv As Integer)

        ' The second dimension has upper bound NbOuv - 2, giving NbOuv - 1 columns; for example, 5
        ' openings give columns 0 to 3.
        ReDim Verifications.tabELURatioShearMontant(NbComb - 1, NbOuv - 2)
        ReDim Verifications.tabELURatioStabMontant(NbComb - 1, NbOuv - 2)
        ' -1 lies outside the valid combination range 0 to NbComb - 1, so it marks that no
        ' governing combination has been recorded yet for each criterion.
        Verifications.IndiceELUCisaillementBrut.iCombinaison = -1
        Verifications.IndiceELUDeversement.iCombinaison = -1
        Verifications.IndiceELUFlexionBrut.iCombinaison = -1
        Verifications.IndiceELUGorge.iCombinaison = -1
        Verifications.IndiceELUInteractionBrut.iCombinaison = -1
        Verifications.IndiceELUInteractionVoilementCisaillement.iCombinaison = -1
        Verifications.IndiceELUShearMontant.iCombinaison = -1
        Verifications.IndiceELUStabMontant.iCombinaison = -1
        Verifications.IndiceELUVoilementCisaillement.iCombinaison = -1
        Verifications.ELUOuvFlexion.Indices.iCombinaison = -1
        Verifications.ELUOuvNormal.Indices.iCombinaison = -1
        Verifications.ELUOuvTranchant.Indices.iCombinaison = -1
        Verifications.ELUOuvInteractionMN.Indices.iCombinaison = -1
        Verifications.ELUOuvInteractionMV.Indices.iCombinaison = -1
        Verifications.ELUOuvInteractionNV.Indices.iCombinaison = -1
        Verifications.ELUOuvInteractionMNV.Indices.iCombinaison = -1
        Verifications.lClasse3FELUFlexionBrut = False
    End Sub

    ''' <summary>
    ''' Copies, for each opening, the tee area and shear area of the upper and lower tee at the
    ''' section index stored in iZeroSup or iZeroInf. tabSectionsOuv must come from
    ''' InitialiseProprietesOuvertures for the same beam.
    ''' </summary>
    Public Sub ExtraireAireTes(ByVal MyBeam As Cls_Beam, ByVal tabSectionsOuv() As strucSectionsOuvertures, ByRef A0Sup() As Double, ByRef A0Inf() As Double, ByRef AvSup() As Double, _
                               ByRef AvInf() As Double)

        Dim J, Nbouv, MyI0 As Integer

        Nbouv = MyBeam.Ouvertures.Count

        ' With no openings the ByRef arrays are left as passed; both callers pass Nothing.
        If Nbouv = 0 Then Exit Sub

        'Récupération des infos
        ReDim A0Sup(Nbouv - 1)
        ReDim A0Inf(Nbouv - 1)
        ReDim AvSup(Nbouv - 1)
        ReDim AvInf(Nbouv - 1)

        For J = 0 To Nbouv - 1
            ' Openings marked CELLULEFERMEE are skipped and keep the zero that ReDim gives every
            ' element.
            If MyBeam.Ouvertures(J).Remplissage <> Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then

                ' The same index selects both the area and the shear area, so the two values
                ' describe one section of the opening.
                MyI0 = tabSectionsOuv(J).iZeroSup
                A0Sup(J) = tabSectionsOuv(J).APhiSup(MyI0)
                AvSup(J) = tabSectionsOuv(J).AvPhiSup(MyI0)

                MyI0 = tabSectionsOuv(J).iZeroInf
                A0Inf(J) = tabSectionsOuv(J).AphiInf(MyI0)
                AvInf(J) = tabSectionsOuv(J).AvPhiInf(MyI0)

            End If
        Next J
    End Sub

    ''' <summary>
    ''' Builds the per-opening section data once per beam; both ultimate-limit-state routines call
    ''' it before ExtraireAireTes.
    ''' </summary>
    Public Sub InitialiseProprietesOuvertures(ByVal MyBeam As Cls_Beam, ByRef tabSectionsOuv() As strucSectionsOuvertures)

        'Les données de base ne sont récupérées qu'une seule fois à ce niveau pour les poutres : Aouv - Zouv - Aire cisaillée - Aire TE
        'Enfin der récupérer les données, on y calcule les hauteurs hm et hp, la première ouverture "normale" et la denrière ouverture "Normale"

        If MyBeam.Ouvertures.Count = 0 Then Exit Sub

        ' Types 1, 4 and 5 use the constant-height routine, types 2 and 3 the variable-height
        ' one. Any other type leaves tabSectionsOuv unchanged.
        Select Case MyBeam.Type
            Case Cls_Beam.Enu_TypeBeam.HauteurConstante, Cls_Beam.Enu_TypeBeam.PoutreCourbe, Cls_Beam.Enu_TypeBeam.PoutreMixte
                Call InitialiseProprietesOuverturesPoutresHauteurConstante(MyBeam, tabSectionsOuv)
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente, Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                Call InitialiseProprietesOuverturesPoutresHauteurVariable(MyBeam, tabSectionsOuv)
        End Select


    End Sub


End Module
