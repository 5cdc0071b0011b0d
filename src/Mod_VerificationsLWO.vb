Option Explicit On

Imports System.Math
Imports LorlaZo.Mod_Declarations
Imports LorlaZo.Mod_ProprietesSectionsLWO
Imports LorlaZo.Mod_ProprietesSections
Imports LorlaZo.Mod_NoteDeCalcul
Imports LorlaZo.Mod_Outils
Imports LorlaZo.Mod_Verifications

''' <summary>
''' Two entry points, one for composite beams and one for bare steel beams, combine the load cases
''' into moments and shears per calculation section and run every criterion for each active ULS
''' combination. Each criterion writes its ratio into a TabRatio table indexed by combination and by
''' opening or section, and keeps in RatioMax and Indice the largest ratio with its combination and
''' opening or section. The global opening check must run first for a combination: the Vierendeel
''' checks read its shear ratio from ELU_OuvGlobalV.TabRatio, and the steel web-post check reads the
''' chord lever arms it writes into dGtee.
''' </summary>
Module Mod_VerificationsLWO

    ''' <summary>
    ''' Imperfection factor passed to CourbeReductionInstabilitesEN1993 in the lateral-torsional
    ''' buckling check for sections that are not user-defined.
    ''' </summary>
    Public Const ALPHA_CourbeC As Double = 0.49
    ''' <summary>
    ''' Used instead of curve C for user-defined sections; the chord-buckling check passes
    ''' Max(ALPHA_CourbeC, ALPHA_CourbeD), which is always this value.
    ''' </summary>
    Public Const ALPHA_CourbeD As Double = 0.76
    ''' <summary>
    ''' Ratio written by the steel Vierendeel check when the combined chord resistance is exactly
    ''' zero, so that the opening is reported with a large ratio and no division by zero occurs.
    ''' </summary>
    Public Const VINFINI As Double = 999

    '-------------------------------------------------------------------------------
    '           VERIFICATIONS D'ELU EN FLEXION, CISAILLEMENT
    '-------------------------------------------------------------------------------

    Public Sub AAA_CriteresELU_LWO_MIXTE(ByVal MyBeam As Cls_Beam)
        ' Composite entry point. It loads the combination table, reads the partial factors and
        ' sizes the result tables. It computes slab effective widths and depths once, then
        ' combines the loads for every active ULS rule and runs the composite criteria for each
        ' combination, writing them into VerificationsLWO(0). When the slab is not flagged
        ' lEtaiement and an ELCU rule is active, it repeats the steel-only criteria, including
        ' lateral-torsional buckling, into a second entry VerificationsLWO(1).
        Dim GammaC As Double
        Dim Gamma0 As Double
        Dim mFlexion As Double
        Dim dFlexion As Double
        Dim DegreConnexion As Double
        Dim DegreConnexionMinimal As Double
        Dim yTee() As Double
        Dim EDalleSec() As Double
        Dim myMTFT As Double()(,)
        Dim myMNV As Double()(,)
        Dim FyAcierP As Double
        Dim iSec As Integer
        Dim iSecMax As Integer
        Dim LDalleSec() As Double
        Dim lCombCriteri() As Boolean
        Dim lELUCU As Boolean
        Dim lEtaiement As Boolean
        ' Remembers which combinations were actually combined, so the verification loop skips the
        ' others, whose myMT entries stay Nothing.
        Dim lCombVerif() As Boolean = Nothing
        Dim myMT()() As Double = Nothing
        myMNV = Nothing
        myMTFT = Nothing
        lCombCriteri = Nothing
        LDalleSec = Nothing
        EDalleSec = Nothing
        yTee = Nothing
        lEtaiement = False
        '---------------------------------------------------------------------------------------------------
        '       Initialisation des efforts de combinaison dans les deux cas possibles de chargement par 
        'Excel ( onglet 'Loads' ) et par AcierBCPlus (boite de dialogue).
        ' Dans les deux cas, ils sont combinés et stockés dans Mod_Declarations,...
        ' Vérifie aussi très rapidement que les données sont rentrées
        '---------------------------------------------------------------------------------------------------

        MyBeam.ChargementsDefinis(lCombCriteri) ' Charge le tableau des combos présent dans Mod.Declarations

        ' Coefficients partiels considérés :
        Gamma0 = MyBeam.Gamma.GammaM0
        GammaC = MyBeam.Gamma.GammaC
        mFlexion = MyBeam.GetGammaV(1)
        dFlexion = MyBeam.GetGammaV(2)
        ' When the slab's lEtaiement flag is set the ELCU checks are switched off; otherwise they
        ' run if either of the two ELCU rules is active.
        If MyBeam.Dalle.lEtaiement Then
            lELUCU = False
        Else
            lELUCU = MyBeam.lCombELCURules(0) Or MyBeam.lCombELCURules(1)
        End If
        ' Index 0 receives the results of the main ULS combinations; the ELCU results go to index
        ' 1, which is added further down only when needed.
        InitialiseVerifications(MyBeam.VerificationsLWO(0), MyBeam.NombreCombinaisonsELU, MyBeam.Ouvertures.Count, MyBeam.nSec)

        '------------ Vérifications vis-à-vis des états limites ultimes mixtes
        ' 1) 'Flexion+effort tranchant globale'.
        ' 2) 'Cisaillement vertical seulement'.
        '-----------------------------------------------------------------------------------------------------------

        DegreConnexionMinimal = Mod_Verifications.DegreConnexionMinimal(MyBeam)
        ' Stored once per beam; the degree reached by each combination is stored separately in
        ' DegreConnexion inside the verification loop.
        MyBeam.VerificationsMixtes(0).DegreConnexionMini = DegreConnexionMinimal

        ' Initialisation des largeurs efficaces qui sont nécessaires pour plusieurs routines,
        ' quel que soit le mode utilisé (choap A ou Choap B)
        Call Mod_ProprietesSections.InitialiseLargeurEfficaceDalle(MyBeam, LDalleSec)
        FyAcierP = MyBeam.SectionSup.LimiteFy(MyBeam.lNewBase)
        Dim iCombMax As Integer
        Dim AireCisaillementProfile As Double = MyBeam.SectionSup.AireCisaillementProfile
        '-------------------------------------------
        ' Critères pour chaque combinaison ELU
        '---------------------------------------
        ReDim MyBeam.VerificationsMixtes(0).DegreConnexion(MyBeam.NombreCombinaisonsELU - 1)
        ReDim MyBeam.VerificationsMixtes(0).iSecMaxConnexion(MyBeam.NombreCombinaisonsELU - 1)
        ' LDalleSec (filled just above) and EDalleSec hold one effective slab width and one slab
        ' depth per calculation section. Every composite criterion reads them through index iSec,
        ' so both must be filled before the loop. The slab depths depend on the partial factors
        ' passed here.
        Mod_ProprietesSections.InitialiseDimensionsDalle(MyBeam, Gamma0, GammaC, mFlexion, dFlexion, LDalleSec, EDalleSec)
        MyBeam.InitialiseResultTauLongi(MyBeam.Dalle.NombreSurfacePotentielleRuineCisaillement)

        If MyBeam.lLoadsByTables Then

        Else
            iCombMax = MyBeam.NombreCombinaisonsELU
            ReDim lCombVerif(iCombMax - 1)
            ReDim myMT(iCombMax - 1)
            ReDim myMNV(iCombMax - 1)
            ReDim myMTFT(iCombMax - 1)

            'Initialisation des efforts combinés par la méthode 'historique' d'AcierBC
            For iSec = 0 To iCombMax - 1
                ' The loop variable iSec indexes combinations here, not sections.
                lCombVerif(iSec) = MyBeam.lCombELURules(iSec)
                If MyBeam.lCombELURules(iSec) Then
                    ' For this combination CombineMNV fills myMT with one moment per calculation
                    ' section and myMNV with a two-column shear table per section. The criteria
                    ' treat column 0 as the value on the left of a section and column 1 as the
                    ' value on its right.
                    Mod_Calculs.CombineMNV(MyBeam.CoefCombELU(iSec), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, 0, 2, lCombCriteri, myMT(iSec), myMNV(iSec), myMTFT(iSec))
                End If
            Next
        End If

        '--------------
        ' Verifications
        '--------------
        For iSec = 0 To iCombMax - 1
            If lCombVerif(iSec) Then
                ' The degree of connection and its governing section are kept per combination for
                ' the report; none of the criteria below read them.
                Call CheckDegreConnexion(MyBeam, True, myMT(iSec), Gamma0, GammaC, mFlexion, dFlexion, DegreConnexion, iSecMax)
                MyBeam.VerificationsMixtes(0).DegreConnexion(iSec) = DegreConnexion
                MyBeam.VerificationsMixtes(0).iSecMaxConnexion(iSec) = iSecMax

                ' Must come first for the combination: it writes ELU_OuvGlobalV.TabRatio(iSec,
                ' iOuv), which the composite Vierendeel check reads back as the shear ratio that
                ' reduces the chord yield strength.
                Call CritereELUMixtes_OuverturesFlexionGlobale(MyBeam, LDalleSec, iSec, 0, myMT(iSec), myMNV(iSec), AireCisaillementProfile, FyAcierP)
                CritereELUMixtes_OuverturesVierendeel(MyBeam, LDalleSec, EDalleSec, iSec, 0, myMT(iSec), myMNV(iSec), AireCisaillementProfile, FyAcierP)
                CritereELUOuverturesLWOFlambementMontantIsole(MyBeam, iSec, 0, myMT(iSec), myMNV(iSec), AireCisaillementProfile, FyAcierP)
                ' yTee is still Nothing here. Only the steel-only web-post branch reads it, and
                ' that branch is taken when the beam type is not CIRCULAROPENINGS.
                CritereELUOuverturesOuverturesProches(MyBeam, LDalleSec, iSec, 0, myMT(iSec), myMNV(iSec), FyAcierP, yTee)
                ' True makes the gross-section check take the slab depth from EDalleSec rather
                ' than the full resistant slab depth.
                CritereELUMixtes_LWOSectionsBrutes(MyBeam, iSec, LDalleSec, EDalleSec, True, 0, myMT(iSec), myMNV(iSec), AireCisaillementProfile, FyAcierP)

                If Not lEtaiement Then
                    ' lEtaiement is the local set to False at the top of the method, so transverse
                    ' reinforcement is sized for every checked combination.
                    Call Mod_Verifications.DimensionneArmaturesTrans(MyBeam, myMT(iSec), iSec, lCombCriteri)
                End If
            End If

        Next iSec
        '--------------
        ' Verifications
        '--------------
        If lELUCU And Not lEtaiement Then
            ' ReDim Preserve keeps the composite results in index 0 while adding the slot for the
            ' ELCU results.
            ReDim Preserve MyBeam.VerificationsLWO(1)
            InitialiseVerifications(MyBeam.VerificationsLWO(1), MyBeam.NombreCombinaisonsELU, MyBeam.Ouvertures.Count, MyBeam.nSec)
            ' Only two ELCU rules exist. The loop reuses slots 0 and 1 of myMT, myMNV and myMTFT,
            ' overwriting ELU forces that have already been checked and stored.
            For iSec = 0 To 1
                If MyBeam.lCombELCURules(iSec) Then

                    Mod_Calculs.CombineMNV(MyBeam.CoefCombELCU(iSec), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, 3, 4, lCombCriteri, myMT(iSec), myMNV(iSec), myMTFT(iSec))

                    ' The steel criteria run here with iVerif 1. The steel global check fills yTee
                    ' with the chord lever arms that the web-post check three lines below needs.
                    Call CritereELU_OuverturesFlexionGlobale(MyBeam, iSec, 1, myMT(iSec), myMNV(iSec), AireCisaillementProfile, FyAcierP, yTee)
                    CritereELU_OuverturesVierendeel(MyBeam, iSec, 1, myMT(iSec), myMNV(iSec), AireCisaillementProfile, FyAcierP)
                    CritereELUOuverturesLWOFlambementMontantIsole(MyBeam, iSec, 1, myMT(iSec), myMNV(iSec), AireCisaillementProfile, FyAcierP)
                    CritereELUOuverturesOuverturesProches(MyBeam, LDalleSec, iSec, 1, myMT(iSec), myMNV(iSec), FyAcierP, yTee)
                    CritereELU_LWOSectionsBrutes(MyBeam, iSec, 1, myMT(iSec), myMNV(iSec), AireCisaillementProfile, FyAcierP)
                    ' Lateral-torsional buckling is checked only in this steel-only pass, never
                    ' for the composite results above.
                    CritereELUDeversementLWO(MyBeam, iSec, 1, myMT(iSec), myMNV(iSec), FyAcierP)
                End If
            Next iSec

        End If
    End Sub

    ''' <summary>
    ''' Steel-only entry point: the same combination and verification sequence as the composite one
    ''' without any slab data, writing into VerificationsLWO(0). Within each combination the global
    ''' opening check must run before the others.
    ''' </summary>
    Public Sub AAA_CriteresELU_LWO(ByRef MyBeam As Cls_Beam)
        Dim yTee() As Double
        Dim myMTF As Double()(,)
        Dim myMNV As Double()(,)
        Dim FyAcier As Double
        Dim iSec As Integer
        Dim LDalleSec() As Double
        Dim lCombCriteri() As Boolean
        Dim lCombVerif() As Boolean = Nothing
        Dim myMT()() As Double = Nothing
        myMNV = Nothing
        myMTF = Nothing
        yTee = Nothing
        lCombCriteri = Nothing
        LDalleSec = Nothing
        '------------
        ' Verifications
        '------------

        Call MyBeam.ChargementsDefinis(lCombCriteri) ' Charge le tableau des combos présent dans Mod.Declarations
        ' The tables must be sized before any criterion writes TabRatio(iComb, ...).
        InitialiseVerifications(MyBeam.VerificationsLWO(0), MyBeam.NombreCombinaisonsELU, MyBeam.Ouvertures.Count, MyBeam.nSec)
        FyAcier = MyBeam.SectionSup.LimiteFy(MyBeam.lNewBase)
        Dim iCombMax As Integer
        Dim AireCisaillementProfile As Double = MyBeam.SectionSup.AireCisaillementProfile

        If MyBeam.lLoadsByTables Then

        Else
            iCombMax = MyBeam.NombreCombinaisonsELU
            ReDim lCombVerif(iCombMax - 1)
            ReDim myMT(iCombMax - 1)
            ReDim myMNV(iCombMax - 1)
            ReDim myMTF(iCombMax - 1)

            'Initialisation des efforts combinés par la méthode 'historique' d'AcierBC
            For iSec = 0 To iCombMax - 1
                ' As in the composite entry point, iSec indexes combinations, and only
                ' combinations whose rule is active get forces.
                lCombVerif(iSec) = MyBeam.lCombELURules(iSec)
                If MyBeam.lCombELURules(iSec) Then
                    Mod_Calculs.CombineMNV(MyBeam.CoefCombELU(iSec), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, 0, 2, lCombCriteri, myMT(iSec), myMNV(iSec), myMTF(iSec))
                End If

            Next
        End If
        '--------------
        ' Verifications
        '--------------
        For iSec = 0 To iCombMax - 1
            If lCombVerif(iSec) Then
                ' Runs first because it fills yTee, which is passed ByRef and re-dimensioned
                ' inside. It also writes the shear ratios that the Vierendeel check reads back.
                CritereELU_OuverturesFlexionGlobale(MyBeam, iSec, 0, myMT(iSec), myMNV(iSec), AireCisaillementProfile, FyAcier, yTee)
                CritereELU_OuverturesVierendeel(MyBeam, iSec, 0, myMT(iSec), myMNV(iSec), AireCisaillementProfile, FyAcier)

                CritereELUOuverturesLWOFlambementMontantIsole(MyBeam, iSec, 0, myMT(iSec), myMNV(iSec), AireCisaillementProfile, FyAcier)
                ' Reads the yTee lever arms written two calls earlier for the same combination.
                CritereELUOuverturesOuverturesProches(MyBeam, LDalleSec, iSec, 0, myMT(iSec), myMNV(iSec), FyAcier, yTee)
                CritereELU_LWOSectionsBrutes(MyBeam, iSec, 0, myMT(iSec), myMNV(iSec), AireCisaillementProfile, FyAcier)
                CritereELUDeversementLWO(MyBeam, iSec, 0, myMT(iSec), myMNV(iSec), FyAcier)
            End If
        Next iSec
    End Sub
    ''' <summary>
    ''' Prepares one verification set. Every Indice.iCombinaison is set to -1, meaning no
    ''' combination recorded yet, and each TabRatio is re-dimensioned, which zeroes it.
    ''' Opening-based criteria get one column per opening, gross-section criteria one column per
    ''' calculation section, and lateral-torsional buckling a single column. RatioMax fields are not
    ''' touched here.
    ''' </summary>
    Private Sub InitialiseVerifications(ByRef Verifications As struc_VerificationsLWO, ByVal NbComb As Integer, ByVal NbOuv As Integer, ByVal NbSec As Integer)
        ' The chord-buckling criteria test this -1 to force storage of the first value even when
        ' that value is zero.
        Verifications.ELU_OuvGlobalM.Indice.iCombinaison = -1
        Verifications.ELU_OuvGlobalMV.Indice.iCombinaison = -1
        Verifications.ELU_OuvGlobalV.Indice.iCombinaison = -1
        Verifications.ELU_OuvGlobalNBucklingOP.Indice.iCombinaison = -1
        Verifications.ELU_OuvGlobalNBucklingIP.Indice.iCombinaison = -1
        Verifications.ELU_OuvFlambWeb.Indice.iCombinaison = -1
        Verifications.ELU_OuvVierendeel.Indice.iCombinaison = -1
        Verifications.ELU_BrutM.Indice.iCombinaison = -1
        Verifications.ELU_BrutV.Indice.iCombinaison = -1
        Verifications.ELU_BrutVb.Indice.iCombinaison = -1
        Verifications.ELU_BrutMV.Indice.iCombinaison = -1
        Verifications.ELU_BrutMVb.Indice.iCombinaison = -1
        Verifications.ELU_MontantBLocal.Indice.iCombinaison = -1
        Verifications.ELU_MontantMLocal.Indice.iCombinaison = -1
        Verifications.ELU_MontantVLocal.Indice.iCombinaison = -1
        Verifications.ELU_Deversement.Indice.iCombinaison = -1

        ReDim Verifications.ELU_OuvGlobalM.TabRatio(NbComb - 1, NbOuv - 1)
        ReDim Verifications.ELU_OuvGlobalMV.TabRatio(NbComb - 1, NbOuv - 1)
        ReDim Verifications.ELU_OuvGlobalV.TabRatio(NbComb - 1, NbOuv - 1)
        ReDim Verifications.ELU_OuvGlobalNBucklingOP.TabRatio(NbComb - 1, NbOuv - 1)
        ReDim Verifications.ELU_OuvGlobalNBucklingIP.TabRatio(NbComb - 1, NbOuv - 1)
        ReDim Verifications.ELU_OuvFlambWeb.TabRatio(NbComb - 1, NbOuv - 1)
        ReDim Verifications.ELU_OuvVierendeel.TabRatio(NbComb - 1, NbOuv - 1)

        ReDim Verifications.ELU_BrutM.TabRatio(NbComb - 1, NbSec - 1)
        ReDim Verifications.ELU_BrutV.TabRatio(NbComb - 1, NbSec - 1)
        ReDim Verifications.ELU_BrutMV.TabRatio(NbComb - 1, NbSec - 1)
        ReDim Verifications.ELU_BrutVb.TabRatio(NbComb - 1, NbSec - 1)
        ReDim Verifications.ELU_BrutMVb.TabRatio(NbComb - 1, NbSec - 1)

        ReDim Verifications.ELU_MontantBLocal.TabRatio(NbComb - 1, NbOuv - 1)
        ReDim Verifications.ELU_MontantMLocal.TabRatio(NbComb - 1, NbOuv - 1)
        ReDim Verifications.ELU_MontantVLocal.TabRatio(NbComb - 1, NbOuv - 1)

        ' One column only: the lateral-torsional buckling ratio is not tied to an opening or a
        ' section.
        ReDim Verifications.ELU_Deversement.TabRatio(NbComb - 1, 0)
    End Sub

    '-------------------------------------------------------------------------------
    '           DEVERSEMENT
    '-------------------------------------------------------------------------------

    Private Sub CritereELUDeversementLWO(ByRef MyBeam As Cls_Beam, ByVal iComb As Integer, ByVal iVerif As Integer, ByVal Moments() As Double, ByVal EffortsT(,) As Double, ByVal FyAcier As Double)
        ' Lateral-torsional buckling of the steel beam between consecutive lateral restraints. For
        ' each segment it finds the calculation sections at both ends and derives C1 and C2 from
        ' the moment diagram. It takes the smallest section properties and characteristic moment
        ' over the gross section and every opening in the segment, computes the elastic critical
        ' moment with the load at Ht/2, reduces the resistance with the EN 1993 curve and compares
        ' it with the largest absolute moment in the segment.
        Dim CoefK As Double
        Dim CoefKw As Double
        Dim AlphaCourbe As Double
        Dim xGauche As Double
        Dim xDroite As Double
        Dim Longueur As Double
        Dim iGauche As Integer
        Dim iDroite As Integer
        Dim InertieZ As Double
        Dim InertieW As Double
        Dim InertieT As Double
        Dim nbOuvSec As Integer
        Dim iOuvert As Integer
        Dim hSec As Double
        Dim Mom(1) As Double
        Dim CoefC1 As Double
        Dim CoefC2 As Double
        Dim lMomentENul As Boolean
        Dim GammaM1 As Double
        Dim MomCritique As Double
        Dim CourbeReduction As Double
        Dim MomMax As Double
        Dim MomEd As Double
        Dim MrdPos As Double
        Dim iSec As Integer
        Dim Ratio As Double
        Dim j As Integer
        Dim MRkTroncon As Double
        Dim Excent As Double
        Dim LongeurTroncon As Double

        ' CoefK and CoefKw are fixed to 1, so the segment length is used unchanged for both
        ' bending and warping.
        CoefK = 1
        CoefKw = 1
        GammaM1 = MyBeam.Gamma.GammaM1

        ' Continuous lateral restraint gives a zero ratio for this combination without any further
        ' computation.
        If MyBeam.MaintienLateral.lContinu Then
            MyBeam.VerificationsLWO(iVerif).ELU_Deversement.RatioMax = 0
            MyBeam.VerificationsLWO(iVerif).ELU_Deversement.TabRatio(iComb, 0) = 0
        Else
            '----------------------
            For iSec = 1 To MyBeam.MaintienLateral.nbSectMaintenues - 1
                ' Segments run between consecutive restraint abscissae; fewer than two restrained
                ' sections give no segment and leave the ratio untouched.
                xGauche = MyBeam.MaintienLateral.xSections(iSec - 1)
                xDroite = MyBeam.MaintienLateral.xSections(iSec)
                iGauche = RechercheSectionCalculX(MyBeam, xGauche)
                iDroite = RechercheSectionCalculX(MyBeam, xDroite)
                ' A restraint abscissa that matches no calculation section within PorteeH / 1000
                ' stops the whole check for this combination after logging the error, so later
                ' segments stay unchecked.
                If iGauche = -1 Or iDroite = -1 Then
                    Call GestionErreursACB("Mod_VerificationsLWO", "CritereELUDeversementLWO", "Section not found")
                    Exit Sub
                End If
                LongeurTroncon = xDroite - xGauche
                Longueur = CoefK * LongeurTroncon
                'Coefficients de charge
                Call AnalyseDiagrammeMomentTroncon(MyBeam, Moments, iGauche, iDroite, False, Mom, lMomentENul, CoefC1, CoefC2)
                'Recherche de l'ouverture dans le tronçon étudié
                Call RechercheOuvertureTroncons(MyBeam, xGauche, xDroite, nbOuvSec, iOuvert)
                'Propriétés de section
                Call ProprietesSectionTroncon(MyBeam, nbOuvSec, iOuvert, InertieZ, InertieW, InertieT)
                ' By this point CoefC1 and CoefC2 come from the segment's moment diagram, and the
                ' openings found between xGauche and xDroite have lowered the inertias to their
                ' smallest values along the segment.
                hSec = MyBeam.SectionSup.Ht
                ' The load is taken at half the section height from the centre, which enters the
                ' critical moment through the product CoefC2 * Excent.
                Excent = hSec / 2
                ' Moment critique de déversement
                MomCritique = MomentCritiqueDeversementLWO(InertieZ, InertieW, InertieT, CoefC1, CoefC2, LongeurTroncon, CoefK, CoefKw, Excent)
                ' Résistance caractéristique de la section de moment maximum du tronçon
                Call ResistanceCaracSectionTroncon(MyBeam, nbOuvSec, iOuvert, FyAcier, MRkTroncon)
                'Elancement réduit
                CourbeReduction = Sqrt(MRkTroncon / MomCritique)
                'Courbe de stabilité
                If MyBeam.SectionSup.lUser Then
                    ' User-defined sections use the more severe curve; the choice depends only on
                    ' SectionSup.lUser.
                    AlphaCourbe = ALPHA_CourbeD
                Else
                    AlphaCourbe = ALPHA_CourbeC
                End If
                ' Courbe de réduction
                CourbeReduction = CourbeReductionInstabilitesEN1993(CourbeReduction, AlphaCourbe)
                ' Détermine le moment maximum dans le tronçon étudié
                MomMax = Abs(Moments(iGauche))
                ' The largest absolute moment over all sections of the segment, ends included, is
                ' the design moment, wherever it occurs.
                For j = iGauche + 1 To iDroite
                    MomMax = Max(MomMax, Abs(Moments(j)))
                Next
                ' CourbeReduction first held the slenderness sqrt(MRk / Mcr) and now holds the
                ' reduction factor. For example, MRk = 400 kNm and Mcr = 900 kNm give a
                ' slenderness of 0.667 before reduction.
                MrdPos = CourbeReduction * MRkTroncon / GammaM1
                MomEd = Abs(MomMax)
                Ratio = MomEd / MrdPos
                MyBeam.VerificationsLWO(iVerif).ELU_Deversement.TabRatio(iComb, 0) = Max(MyBeam.VerificationsLWO(iVerif).ELU_Deversement.TabRatio(iComb, 0), Ratio)

                ' Only the governing segment and combination are kept; the iSec saved as
                ' iReference is the index of the right-hand restraint of that segment.
                If Ratio > MyBeam.VerificationsLWO(iVerif).ELU_Deversement.RatioMax Then
                    MyBeam.VerificationsLWO(iVerif).ELU_Deversement.RatioMax = Ratio
                    MyBeam.VerificationsLWO(iVerif).ELU_Deversement.Indice.iCombinaison = iComb
                    MyBeam.VerificationsLWO(iVerif).ELU_Deversement.Indice.iReference = iSec
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Derives the lateral-torsional buckling factors C1 and C2 for one segment from the moments at
    ''' its calculation sections. Mom receives the two end moments. Mini (psi) is the smaller end
    ''' moment divided by the larger, and Ratio (mu) is the largest deviation of an inner moment
    ''' from the straight line joining the ends, divided by the larger end moment. With lNdC set the
    ''' parameters are also written to the calculation report.
    ''' </summary>
    Public Sub AnalyseDiagrammeMomentTroncon(ByVal MyBeam As Cls_Beam, ByVal Moments() As Double, ByVal iGauche As Integer, ByVal iDroite As Integer, ByVal lNdC As Boolean, ByRef Mom() As Double, ByRef lMomentENul As Boolean, ByRef CoefC1 As Double, ByRef CoefC2 As Double)
        Dim C10 As Double
        Dim MomMaxNonExtr As Double
        Dim iMax As Integer
        Dim EspaceTroncon As Double
        Dim MomLin As Double
        Dim Maxi As Double
        Dim Mini As Double
        Dim Ratio As Double

        ' End moments below 1 in absolute value count as zero.
        Dim seuil As Double = 1
        Dim xOri As Double = MyBeam.xSec(iGauche)
        EspaceTroncon = MyBeam.xSec(iDroite) - xOri

        ' Affectation à Mom()
        Mom(0) = Moments(iGauche)
        ' The test that follows needs both end moments below the threshold; one near-zero end
        ' alone still goes through the general branch.
        Mom(1) = Moments(iDroite)
        ' Détermination de l'extremum de moment entre les deux sections extrêmes du tronçon
        If Abs(Mom(0)) < seuil And Abs(Mom(1)) < seuil = True Then
            ' tous les moments sont nuls
            lMomentENul = True
            ' With both ends near zero, fixed factors C1 = 1.127 and C2 = 0.454 are used whatever
            ' the inner moments are. MomMaxNonExtr, C10, Mini and Ratio then stay zero for the
            ' report call below.
            CoefC1 = 1.127
            CoefC2 = 0.454
        Else
            lMomentENul = False
            ' calcul des coefs de déversement pour 2 cas
            ' Détermine les moments extrême à gauche&droite du tronçon, le moment maximum et sa position iMax dans le tronçon
            If Abs(Mom(0)) >= Abs(Mom(1)) Then
                ' The larger end moment in absolute value becomes Maxi, so Mini lies between -1
                ' and 1; end moments 100 and -50 give Maxi = 100 and Mini = -0.5. Maxi cannot be
                ' zero here because at least one end passed the threshold.
                Maxi = Mom(0)
                Mini = Mom(1) / Mom(0)
            Else
                Maxi = Mom(1)
                Mini = Mom(0) / Mom(1)
            End If
            MomMaxNonExtr = 0
            For i = iGauche + 1 To iDroite - 1
                ' MomLin is the moment at section i minus the straight-line value between the two
                ' end moments. Example: ends 100 and 50 over 4 m, with 120 at 2 m, give an
                ' interpolated 75 and MomLin = 120 - 100 + 50 * 0.5 = 45.
                MomLin = Moments(i) - Mom(0) + (Mom(0) - Mom(1)) * (MyBeam.xSec(i) - xOri) / EspaceTroncon
                ' The signed deviation with the largest magnitude is kept. Only inner sections are
                ' scanned, so a segment without inner sections gives Ratio = 0.
                If Abs(MomLin) > Abs(MomMaxNonExtr) Then
                    MomMaxNonExtr = MomLin
                    iMax = i
                End If
            Next i
            ' Ratio keeps its sign, so a span load opposing the larger end moment gives a negative
            ' mu.
            Ratio = MomMaxNonExtr / Maxi
            ' C10 is computed first because C1 and C2 are both scaled by it.
            C10 = CoefficientDeversementC10(Ratio, Mini)

            CoefC1 = CoefficientDeversementC1(Ratio, Mini, C10)
            CoefC2 = CoefficientDeversementC2(Ratio, Mini, C10)
        End If
        ' Only report output depends on lNdC; the returned coefficients are the same either way.
        If lNdC Then
            Call EditeNdCParametreMomentCritiqueDeversement(lMomentENul, MomMaxNonExtr, C10, Mini, Ratio)
        End If

    End Sub
    ''' <summary>
    ''' Elastic critical moment of a segment in the three-factor form C1 * Terme1 * (sqrt(Terme2 +
    ''' Terme3 + (C2 * zg)^2) - C2 * zg). Terme1 is InertieZ times a fixed stiffness constant over
    ''' the squared length. Terme2 is the warping term Iw / Iz scaled by (k / kw)^2. Terme3 is the
    ''' torsion term (L / pi)^2 * It / Iz * GSHEAR / 210000. A positive DecalZG with a positive C2
    ''' lowers the result.
    ''' </summary>
    Public Function MomentCritiqueDeversementLWO(ByVal InertieZ As Double, ByVal InertieW As Double, ByVal InertieT As Double, ByVal CoefC1 As Double, ByVal CoefC2 As Double, ByVal LongCr As Double, ByVal CoefK As Double, ByVal CoefKw As Double, ByVal DecalZG As Double) As Double
        Dim Terme1 As Double
        Dim Terme2 As Double
        Dim Terme3 As Double
        Dim Terme4 As Double

        Terme1 = 2.0726169242287651E+12 * InertieZ / LongCr ^ 2
        Terme2 = (CoefK / CoefKw) ^ 2 * InertieW / InertieZ
        Terme3 = (LongCr / PI) ^ 2 * (InertieT / InertieZ) * (GSHEAR / EYOUNG)
        Terme4 = CoefC2 * DecalZG

        MomentCritiqueDeversementLWO = CoefC1 * Terme1 * (Sqrt(Terme2 + Terme3 + Terme4 ^ 2) - Terme4)
    End Function
    ''' <summary>
    ''' The segment's characteristic moment is the smallest of the gross-section value and the
    ''' values at the nbOuvT openings starting at Indice0, so the weakest section governs. With no
    ''' opening only the gross value is used.
    ''' </summary>
    Public Sub ResistanceCaracSectionTroncon(ByVal MyBeam As Cls_Beam, ByVal nbOuvT As Integer, ByVal Indice0 As Integer, ByVal FyAcier As Double, ByRef MRkTr As Double)
        MRkTr = ResistanceCaracteristiqueLWOSectionBrute(MyBeam.SectionSup, FyAcier)
        If nbOuvT > 0 Then
            For i = 0 To nbOuvT - 1
                MRkTr = Min(MRkTr, ResistanceCaracteristiqueLWOSectionOuv(MyBeam, Indice0 + i, FyAcier))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Characteristic bending resistance of the unperforated steel section, from its class under
    ''' zero moment and zero axial force: plastic modulus for class 1 and 2, elastic modulus for
    ''' class 3, times FyAcier scaled by 1e6.
    ''' </summary>
    Private Function ResistanceCaracteristiqueLWOSectionBrute(ByVal MySection As Cls_Section, ByVal FyAcier As Double) As Double
        Dim Classe1 As Integer
        Dim Classe21 As Integer
        Dim ClasseS As Integer
        Dim MRkSec As Double
        Dim WCoef As Double

        Call ClasseSectionBruteProf(0, 0, MySection, FyAcier, 1, False, Classe1, Classe21)
        ' The worse of the two class results from ClasseSectionBruteProf governs.
        ClasseS = Max(Classe1, Classe21)
        Select Case ClasseS
            Case 1, 2
                WCoef = MySection.ModulePlastiqueYYProfile
                MRkSec = WCoef * FyAcier * 1000000.0
            Case 3
                WCoef = MySection.ModuleElastiqueYYProfile
                MRkSec = WCoef * FyAcier * 1000000.0
            Case 4
                MsgBox("ResistanceCaracSectionTroncon - Classe 4 à programmer")
        End Select
        ResistanceCaracteristiqueLWOSectionBrute = MRkSec
    End Function

    ''' <summary>
    ''' Characteristic bending resistance at opening iOuv: the smaller axial resistance of the two
    ''' tees times the distance between their centroids. A double-sided stiffener that passes
    ''' IsOuvertureRaidieGlobal leads to the stiffened-tee routines, whose outputs are used
    ''' directly. Otherwise ProprietesSectionTeLWO provides areas, and that branch multiplies them
    ''' by FyAcier and 1e6.
    ''' </summary>
    Private Function ResistanceCaracteristiqueLWOSectionOuv(ByVal MyBeam As Cls_Beam, ByVal iOuv As Integer, ByVal FyAcier As Double) As Double
        Dim ResistanceTraction As Double
        Dim ResistanceCompression As Double
        Dim AWTRk As Double
        Dim bEff As Double
        Dim Classe_W_Compr As Integer
        Dim Classe_W_Tract As Integer
        Dim Classe_W_Diff As Integer
        Dim yGCompr As Double
        Dim yg1 As Double
        Dim e1 As Double
        Dim yg2 As Double
        Dim L As Double
        Dim Hlim As Double
        Dim hOuv As Double
        Dim HmInf As Double
        Dim HmSup As Double
        Dim lAmeRaidie As Boolean
        Dim lClasse4Direct As Boolean
        Dim MyAcier As Cls_Acier
        '--------------------------------------------------
        ' Prépare les propriétés de l'acier du profil
        '---------------------------------------------------
        MyAcier = New Cls_Acier(MyBeam.RingNuance)
        '------------------------------------------------------------------------------
        ' Se ramène au cas de figure d'un panneau raidi (ou d'un raidisseur de rive)
        ' par transposition pour mutualiser les calculs
        '------------------------------------------------------------------------------
        lAmeRaidie = True
        hOuv = MyBeam.Ouvertures.Item(iOuv).Hauteur
        yg1 = MyBeam.Ouvertures.Item(iOuv).Excentrement(MyBeam.SectionSup.Ht / 2)
        ' e1 is the stiffener's yield strength, looked up from its thickness tSl under EN
        ' 1993-1-1; it also enters the stiffener test on the next line.
        e1 = MyAcier.LimiteFy(Cls_Acier.Enu_NormeAcier.EN1993_1_1, MyBeam.Ouvertures.Item(iOuv).Raidisseur.tSl)
        lClasse4Direct = IsOuvertureRaidieGlobal(MyBeam.Ouvertures.Item(iOuv).RaidissageLongi,
                                                 MyBeam.Ouvertures.Item(iOuv).Raidisseur, e1, MyBeam.Ouvertures.Item(iOuv).LargeurEffective)
        ' L is the depth of the tee above the opening and yg2 the depth of the tee below it, each
        ' measured from the opening edge to the outer face.
        L = MyBeam.HauteurOri - MyBeam.Ouvertures.Item(iOuv).yPos - MyBeam.Ouvertures.Item(iOuv).Hauteur / 2
        yg2 = MyBeam.Ouvertures.Item(iOuv).yPos - MyBeam.Ouvertures.Item(iOuv).Hauteur / 2
        Dim zGCompr As Double
        Dim zGTrac As Double

        ' Both branches produce ResistanceTraction from the L tee and ResistanceCompression from
        ' the yg2 tee, then combine them with the same lever-arm rule.
        If lClasse4Direct Then
            '----------------------
            'Calcul suivant la méthode monomodale de la norme pour un raidisseur de rive ou un panel elémentaire raidi
            '------------------------
            ' Classification de la section
            Call ClassificationTeRaidiNAxialLWO(MyBeam.SectionSup, L, MyBeam.Ouvertures.Item(iOuv).Raidisseur, FyAcier, e1, Classe_W_Compr, Classe_W_Diff, Classe_W_Tract)

            ' A class 4 compressed flange is replaced by its effective width; otherwise the full
            ' flange width Bf is used.
            If Classe_W_Compr = 4 Then
                bEff = LargeurEfficaceSemelleComprimee(MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc, FyAcier)
            Else
                bEff = MyBeam.SectionSup.Bf
            End If
            ' AWTRk, half the opening height times the web thickness, is passed to the
            ' stiffened-tee routines together with lAmeRaidie.
            AWTRk = 0.5 * MyBeam.Ouvertures(iOuv).Hauteur * MyBeam.SectionSup.Tw
            ' Calcul des propriétés de la section d'âme comprimée
            If Classe_W_Diff = 4 Then
                ' For a class 4 web the retained web parts HmSup and HmInf are computed here and
                ' used only by the class 4 resistance routine just below.
                Call ReductionAmeComprimeTeSupRaidi(MyBeam.SectionSup, L, MyBeam.Ouvertures.Item(iOuv).Raidisseur.tSl, FyAcier, HmSup, HmInf)
            End If
            If Classe_W_Diff = 4 Then
                Call ResistanceAxialPlastiqueTeRaidiLWO_ClasseW4(MyBeam.SectionSup, L, HmSup, HmInf, bEff, MyBeam.Ouvertures.Item(iOuv).Raidisseur, lAmeRaidie, AWTRk,
                                            FyAcier, e1, 0, ResistanceTraction, zGCompr)
            Else
                ' cas de section tendue ou section comprimée classe 1,2 ou 3
                Call ResistanceAxialPlastiqueTeRaidiLWO(MyBeam.SectionSup, L, bEff, lClasse4Direct, True, MyBeam.Ouvertures.Item(iOuv).Raidisseur,
                                        lAmeRaidie, AWTRk, FyAcier, e1, 0, ResistanceTraction, zGCompr)
            End If
            Call ResistanceAxialPlastiqueTeRaidiLWO(MyBeam.SectionSup, yg2, MyBeam.SectionSup.Bf, lClasse4Direct, True, MyBeam.Ouvertures.Item(iOuv).Raidisseur,
                                    lAmeRaidie, AWTRk, FyAcier, e1, 0, ResistanceCompression, zGTrac)

            ' The lever arm is the total height minus the two centroid distances, each measured
            ' from the outer face of its tee.
            yGCompr = MyBeam.SectionSup.Ht - zGCompr - zGTrac
            ResistanceCaracteristiqueLWOSectionOuv = Min(ResistanceCompression, ResistanceTraction) * yGCompr / 1
        Else
            ' Cas d'une section Te non raidie avec son raidisseur
            ' Classification de la section
            Call ClassificationTeNAxialLWO(MyBeam.SectionSup, L, FyAcier, Classe_W_Compr, Classe_W_Diff)

            If Classe_W_Compr = 4 Then
                bEff = LargeurEfficaceSemelleComprimee(MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc, FyAcier)
            Else
                bEff = MyBeam.SectionSup.Bf
            End If

            Call ProprietesSectionTeLWO(MyBeam.SectionSup, yg2, MyBeam.SectionSup.Bf, ResistanceTraction, zGTrac)
            ' Calcul de l'élancement de la paroi en console et détermination de la position Hlim de Hcr qui forment
            ' 2 zones de la section
            If Classe_W_Diff = 4 Then
                ' The top tee depth counted is the class 3 outstand limit for a class 4 web and
                ' the class 2 limit for a class 3 web; in this branch lClasse4Direct is False, so
                ' the full depth L is kept only for class 1 and 2.
                Hlim = HTeLimiteClass3Outstand(MyBeam.SectionSup, FyAcier)
            ElseIf Classe_W_Diff = 3 Then
                If lClasse4Direct Then
                    Hlim = L
                Else
                    Hlim = HTeLimiteClass2Outstand(MyBeam.SectionSup, FyAcier)
                End If
            Else
                Hlim = L
            End If

            ' Calcul de la compression
            Call ProprietesSectionTeLWO(MyBeam.SectionSup, Hlim, bEff, ResistanceCompression, zGCompr)

            yGCompr = MyBeam.SectionSup.Ht - zGCompr - zGTrac

            ' Smaller area times lever arm times FyAcier scaled by 1e6 gives the moment. No
            ' partial factor is applied because this is a characteristic value.
            ResistanceCaracteristiqueLWOSectionOuv = Min(ResistanceCompression, ResistanceTraction) * yGCompr * FyAcier * 1000000.0 / 1
        End If

    End Function

    ''' <summary>
    ''' Section properties for lateral-torsional buckling of a segment. Each inertia is the smallest
    ''' over the gross section and the nbOuvT openings from Indice0, taken independently, so the
    ''' three minima may come from different sections.
    ''' </summary>
    Public Sub ProprietesSectionTroncon(ByVal MyBeam As Cls_Beam, ByVal nbOuvT As Integer, ByVal Indice0 As Integer, ByRef InertieZ As Double, ByRef InertieW As Double, ByRef InertieT As Double)
        Dim InertZ As Double
        Dim InertW As Double
        Dim InertT As Double

        Call ProprietesSectionTronconBrute(MyBeam, InertieZ, InertieW, InertieT)
        If nbOuvT > 0 Then
            For i = 0 To nbOuvT - 1
                Call ProprietesSectionTronconOuv(MyBeam, Indice0 + i, InertZ, InertW, InertT)
                InertieZ = Min(InertieZ, InertZ)
                InertieW = Min(InertieW, InertW)
                InertieT = Min(InertieT, InertT)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Properties of the section at opening iOuv; only a DoubleSided longitudinal stiffener counts
    ''' for them.
    ''' </summary>
    Private Sub ProprietesSectionTronconOuv(ByVal MyBeam As Cls_Beam,
                                            ByVal iOuv As Integer,
                                            ByRef InertieZ As Double,
                                            ByRef InertieW As Double,
                                            ByRef InertieT As Double)
        Dim hSection As Double
        Dim lRaidissage As Boolean
        hSection = MyBeam.Ouvertures.Item(iOuv).Hauteur
        lRaidissage = MyBeam.Ouvertures.Item(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
        InertieZ = InertieFlexionAxeFaibleLWOSectionOuv(MyBeam.SectionSup, hSection, lRaidissage, MyBeam.Ouvertures.Item(iOuv).Raidisseur)
        InertieT = InertieTorsionLWOSectionOuv(MyBeam.SectionSup, hSection,
                                               MyBeam.Ouvertures.Item(iOuv).Excentrement(MyBeam.SectionSup.Ht / 2),
                                               lRaidissage, MyBeam.Ouvertures.Item(iOuv).Raidisseur)
        ' Warping inertia by the I-section approximation: Iz times the squared distance between
        ' flange mid-planes, divided by four.
        InertieW = InertieZ / 4 * (MyBeam.SectionSup.Ht - MyBeam.SectionSup.Tf) ^ 2
    End Sub
    ''' <summary>
    ''' Gross-section counterpart of ProprietesSectionTronconOuv. It uses the same warping
    ''' approximation, so the minima in ProprietesSectionTroncon compare like with like.
    ''' </summary>
    Private Sub ProprietesSectionTronconBrute(ByVal MyBeam As Cls_Beam,
                                              ByRef InertieZ As Double,
                                              ByRef InertieW As Double,
                                              ByRef InertieT As Double)
        'Propriétés Brutes
        InertieZ = InertieFlexionAxeFaibleLWOSectionBrute(MyBeam.SectionSup)

        InertieT = InertieTorsionLWOSectionBrute(MyBeam.SectionSup)
        InertieW = InertieZ / 4 * (MyBeam.SectionSup.Ht - MyBeam.SectionSup.Tf) ^ 2
    End Sub
    ''' <summary>
    ''' Load-height factor C2 from mu (Mu) and psi (Psi), scaled by C10. The bracket |0.425 + mu +
    ''' 0.675 psi| is compared with 0.65 - 0.35 psi. Above that limit the factor ValeurB is 1; below
    ''' it ValeurB rises linearly from 0.81 + 0.05 psi at zero to 1 at the limit. C2 is proportional
    ''' to |mu|, so a purely linear moment diagram (mu = 0) gives C2 = 0 and no load-height effect.
    ''' </summary>
    Private Function CoefficientDeversementC2(ByVal Mu As Double, ByVal Psi As Double, ByVal C10 As Double) As Double
        Dim Parenthese As Double
        Dim ValeurLim As Double
        Dim ValeurA As Double
        Dim ValeurB As Double
        Dim CoefC2 As Double

        Parenthese = Abs(0.425 + Mu + 0.675 * Psi)
        ValeurLim = 0.65 - 0.35 * Psi
        If Parenthese > ValeurLim Then
            ValeurB = 1
        Else
            ValeurA = 0.81 + 0.05 * Psi
            ValeurB = ValeurA + Parenthese * (1 - ValeurA) / ValeurLim
        End If
        CoefC2 = 0.398 * ValeurB * Abs(Mu) * C10

        CoefficientDeversementC2 = CoefC2

    End Function
    ''' <summary>
    ''' Base factor C10 from mu and psi. X and the first Racine combine them, and Coef1, Coef2 and
    ''' Coef3 are fitted quadratic forms. C10 is the square root of the smaller root of Numerateur *
    ''' x^2 - Racine * x + 1 = 0, times a correction ValeurB. Traced for mu = 0, psi = 1: X = 0,
    ''' Coef1 = Coef2 = 0.5, Coef3 = 0, Numerateur = 0.25, Racine = 1.25, root term sqrt((1.25 -
    ''' 0.75) / 0.5) = 1 and ValeurB = 0.84, so C10 = 0.84.
    ''' </summary>
    Private Function CoefficientDeversementC10(ByVal Mu As Double, ByVal Psi As Double) As Double
        Dim X As Double
        Dim Racine As Double
        Dim Coef1 As Double
        Dim Coef2 As Double
        Dim Coef3 As Double
        Dim Numerateur As Double
        Dim Parenthese As Double
        Dim ValeurLim As Double
        Dim ValeurA As Double
        Dim ValeurB As Double
        Dim C10 As Double

        X = Psi + 4 * Mu - 1
        Racine = X ^ 2 - 8 * Mu
        '-------------------
        Coef1 = 0.5 * (1 + X) + 0.1413364 * Racine - 0.6960364 * X * Mu + 0.9126223 * Mu ^ 2
        Coef2 = 0.5 * (1 + X) + 0.1603341 * Racine - 0.9240091 * X * Mu + 1.4281556 * Mu ^ 2
        Coef3 = -0.1801266 * X - 0.0900633 * Racine + 0.5940757 * X * Mu - 0.9352904 * Mu ^ 2
        Numerateur = Coef1 * Coef2 - Coef3 ^ 2
        ' ----------------------
        Racine = 2 * Coef1 + Coef2 / 2
        ' Racine was reassigned on the line above, with a new meaning: it is now the linear
        ' coefficient of the quadratic, no longer the first discriminant-like term.
        Parenthese = Abs(Mu + 0.52 * (1 - Psi))
        ValeurLim = 0.3
        ' For small brackets ValeurB rises linearly from 0.88 - 0.04 psi at zero to 1 at 0.3;
        ' beyond 0.3 it stays 1.
        If Parenthese > ValeurLim Then
            ValeurB = 1
        Else
            ValeurA = 0.88 - 0.04 * Psi
            ValeurB = ValeurA + Parenthese * (1 - ValeurA) / ValeurLim
        End If
        C10 = ValeurB * Sqrt((Racine - Sqrt(Racine ^ 2 - 4 * Numerateur)) / (2 * Numerateur))

        CoefficientDeversementC10 = C10
    End Function
    ''' <summary>
    ''' C1 is C10 times a factor Terme3 that is never below 1. Terme4 is clipped to [0, 1]. For mu =
    ''' 0 it depends only on the sign of 1 - psi: 0 when psi &lt; 1, 0.5 when psi = 1, 1 when psi
    ''' &gt; 1. With mu = 0 and psi in [-1, 1], Terme3 is 1, so C1 equals C10; the uniform case
    ''' traced in C10 gives C1 = 0.84.
    ''' </summary>
    Private Function CoefficientDeversementC1(ByVal Mu As Double, ByVal Psi As Double, ByVal CoefC10 As Double) As Double
        Dim Terme3 As Double
        Dim Terme4 As Double
        Dim CoefC1 As Double

        If Mu = 0 Then
            Terme4 = 0.5 - Sign(1 - Psi) / 2
        Else
            Terme4 = 0.5 - (1 - Psi) / (8 * Mu)
            Terme4 = Min(1, Max(0, Terme4))
        End If
        ' The lower bound of 1 means the span-load term can only raise C1 above C10, never lower
        ' it.
        Terme3 = Max(1, Abs(1 - Terme4 * (1 - Psi) + 4 * Mu * Terme4 * (1 - Terme4)))

        CoefC1 = Terme3 * CoefC10
        CoefficientDeversementC1 = CoefC1
    End Function

    ''' <summary>
    ''' Returns the index of the first calculation section whose abscissa lies within PorteeH / 1000
    ''' of xPos, or -1 if there is none. With PorteeH = 12 the tolerance is 0.012, so xPos = 3.005
    ''' matches a section at 3.0. With nSec = 0 the loop never runs and -1 is returned.
    ''' </summary>
    Public Function RechercheSectionCalculX(ByVal MyBeam As Cls_Beam,
                                            ByVal xPos As Double) As Integer
        Dim Milieu As Double
        Dim iSec As Integer
        Dim certain As Boolean

        certain = True
        Milieu = MyBeam.PorteeH / 1000
        iSec = -1
        ' Recherche de la section numéro 'iSec'
        While certain = True And iSec < MyBeam.nSec - 1
            iSec = iSec + 1
            ' le programme considère 2 nombres comme identiques s'ils diffèrent de moins de 1/1000ème de l'ouverture
            If Abs(MyBeam.xSec(iSec) - xPos) <= Milieu Then certain = False
        End While
        ' Reaching the end without a match leaves certain True, which is turned back into -1 so
        ' callers can detect the failure.
        If certain = True Then iSec = -1
        RechercheSectionCalculX = iSec
    End Function
    ''' <summary>
    ''' Finds the run of openings overlapping [xGauche, xDroite]. Indice0 is the first opening whose
    ''' right edge reaches xGauche; nbOuv counts consecutive openings up to the last one whose left
    ''' edge does not pass xDroite. Openings are assumed sorted by xPos. Example with rectangular
    ''' openings of Largeur 0.5 at x = 2, 5, 8 and the segment [3, 6]: the first is skipped (right
    ''' edge 2.25), the second sets Indice0 = 1, the third stops the loop (left edge 7.75), so nbOuv =
    ''' 1.
    ''' </summary>
    Public Sub RechercheOuvertureTroncons(ByVal Mybeam As Cls_Beam,
                                          ByVal xGauche As Double,
                                          ByVal xDroite As Double,
                                          ByRef nbOuv As Integer,
                                          ByRef Indice0 As Integer)
        Dim prem As Boolean
        Dim GGauche As Boolean
        Dim DDroite As Boolean
        Dim xO As Double
        Dim Largeur As Double
        Dim xGO As Double
        Dim xDO As Double
        Dim i0 As Integer
        Dim i1 As Integer
        prem = Mybeam.Ouvertures.Count > 0
        i0 = -1
        Indice0 = -1
        Do While prem = True
            i0 = i0 + 1
            xO = Mybeam.Ouvertures.Item(i0).xPos
            Largeur = Mybeam.Ouvertures.Item(i0).Largeur
            ' The edge offset from the centre is half of Largeur for every shape.
            Largeur = Largeur / 2
            xGO = xO - Largeur
            xDO = xO + Largeur
            ' xGO et xDO respectivement abscisses de la rive gauche et droite de l'ouverture
            GGauche = xDO >= xGauche
            DDroite = xGO <= xDroite
            If GGauche = True And Indice0 = -1 Then Indice0 = i0
            ' The scan ends at the last opening or at the first opening whose left edge lies
            ' beyond xDroite.
            prem = (i0 + 1 < Mybeam.Ouvertures.Count) And DDroite = True
        Loop
        ' If the scan ended with DDroite still True, it ran to the last opening, which is
        ' included; otherwise the opening that stopped the scan is excluded.
        If DDroite Then
            i1 = Mybeam.Ouvertures.Count - 1
        Else
            i1 = i0 - 1
        End If
        ' With no opening at all, or none reaching xGauche, nbOuv = 0 and Indice0 = -1. An opening
        ' lying wholly beyond xDroite can set Indice0 yet still give nbOuv = 0.
        If Indice0 = -1 Then
            nbOuv = 0
        Else
            nbOuv = i1 - Indice0 + 1
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '           ECHANCRURES DE MONTANT
    '-------------------------------------------------------------------------------
    Private Sub CritereELUOuverturesOuverturesProches(ByRef MyBeam As Cls_Beam,
                                                      ByVal LDalleSec() As Double,
                                                      ByVal iComb As Integer,
                                                      ByVal iVerif As Integer,
                                                      ByVal Moments() As Double,
                                                      ByVal EffortsT(,) As Double,
                                                      ByVal FyAcier As Double,
                                                      ByVal dGTee() As Double)
        ' Checks the web post between each pair of neighbouring openings. A pair qualifies only
        ' when both openings have the same shape and their eccentricities differ by less than
        ' 1e-4, as do their widths (circular) or heights (rectangular). The free distance between
        ' edges must also be below the LimitesLWO limit times the width (circular) or height
        ' (rectangular) of the left opening. Ratios for local bending, shear and buckling go under
        ' the left opening's index; other posts keep the zero from InitialiseVerifications.
        Dim CritereBLocal As Double
        Dim CritereMTraction As Double
        Dim CritereVLocal As Double
        Dim dLargeurD As Double
        Dim dexcE As Double
        Dim dLargeurG As Double
        Dim lCircular As Boolean
        Dim lProcheUser As Boolean = False
        Dim DistlibFree As Double
        Dim hCoefFer As Double
        Dim icr As Integer

        ' Half the profile height is the reference passed to Excentrement for both openings, so
        ' their eccentricities are compared on the same basis.
        hCoefFer = MyBeam.SectionSup.Ht / 2
        ' The beam type, not the shape of the openings, chooses between the composite and the
        ' steel-only post check.
        lCircular = (MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte)

        ' Pairs (icr, icr + 1) are checked, so the loop stops one short of the last opening; with
        ' fewer than two openings it does nothing.
        For icr = 0 To MyBeam.Ouvertures.Count - 2
            Select Case MyBeam.Ouvertures(icr).Shape
                Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                    If MyBeam.Ouvertures(icr + 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE Then
                        ' Free distance between edges is the centre spacing minus the mean of the
                        ' two widths. Two circles of width 0.4 at x = 1.0 and 1.5 leave 0.5 - 0.4
                        ' = 0.1.
                        DistlibFree = MyBeam.Ouvertures(icr + 1).xPos - MyBeam.Ouvertures(icr).xPos - (MyBeam.Ouvertures(icr + 1).Largeur + MyBeam.Ouvertures(icr).Largeur) / 2
                        dexcE = Math.Abs(MyBeam.Ouvertures(icr + 1).Excentrement(hCoefFer) - MyBeam.Ouvertures(icr).Excentrement(hCoefFer))
                        dLargeurD = Math.Abs(MyBeam.Ouvertures(icr + 1).Largeur - MyBeam.Ouvertures(icr).Largeur)
                        ' Pairs that differ in eccentricity or size are not checked here and keep
                        ' a zero ratio.
                        If dexcE < 0.0001 And dLargeurD < 0.0001 Then
                            If DistlibFree < LimitesLWO.MontantCircIsolated * MyBeam.Ouvertures(icr).Largeur Then
                                ' Montant suspect
                                If lCircular Then
                                    CheckCriteresMixtesOuverturesProches(MyBeam, LDalleSec, icr, True, Moments, EffortsT, FyAcier, CritereMTraction, CritereVLocal, CritereBLocal)
                                Else
                                    CheckCriteresOuverturesProches(MyBeam, icr, True, Moments, EffortsT, FyAcier, dGTee, CritereMTraction, CritereVLocal, CritereBLocal)
                                End If
                                StockeCritereOuverturesProches(MyBeam, iComb, iVerif, icr, CritereMTraction, CritereVLocal, CritereBLocal)
                            End If
                        End If
                    End If
                Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                    If MyBeam.Ouvertures(icr + 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE Then
                        DistlibFree = MyBeam.Ouvertures(icr + 1).xPos - MyBeam.Ouvertures(icr).xPos - (MyBeam.Ouvertures(icr + 1).Largeur + MyBeam.Ouvertures(icr).Largeur) / 2
                        dexcE = Math.Abs(MyBeam.Ouvertures(icr + 1).Excentrement(hCoefFer) - MyBeam.Ouvertures(icr).Excentrement(hCoefFer))
                        dLargeurG = Math.Abs(MyBeam.Ouvertures(icr + 1).Hauteur - MyBeam.Ouvertures(icr).Hauteur)
                        If dexcE < 0.0001 And dLargeurG < 0.0001 Then
                            If DistlibFree < LimitesLWO.MontantRectCircH * MyBeam.Ouvertures(icr).Hauteur Then
                                ' Montant suspect

                                If lCircular Then
                                    CheckCriteresMixtesOuverturesProches(MyBeam, LDalleSec, icr, False, Moments, EffortsT, FyAcier, CritereMTraction, CritereVLocal, CritereBLocal)

                                Else

                                    CheckCriteresOuverturesProches(MyBeam, icr, False, Moments, EffortsT, FyAcier, dGTee, CritereMTraction, CritereVLocal, CritereBLocal)
                                End If
                                StockeCritereOuverturesProches(MyBeam, iComb, iVerif, icr, CritereMTraction, CritereVLocal, CritereBLocal)
                            End If
                        End If
                    End If

            End Select


        Next icr

    End Sub
    ''' <summary>
    ''' Writes the three post ratios for one combination and opening, and updates each criterion's
    ''' maximum with its combination and opening index.
    ''' </summary>
    Private Sub StockeCritereOuverturesProches(ByRef MyBeam As Cls_Beam, ByVal iComb As Integer, ByVal iVerif As Integer, ByVal iOuv As Integer, ByVal CritMLocal As Double, ByVal CritVLocal As Double, ByVal CritBLocal As Double)

        MyBeam.VerificationsLWO(iVerif).ELU_MontantBLocal.TabRatio(iComb, iOuv) = CritBLocal

        ' A new maximum must be strictly larger, so ties keep the pair recorded first.
        If CritBLocal > MyBeam.VerificationsLWO(iVerif).ELU_MontantBLocal.RatioMax Then
            MyBeam.VerificationsLWO(iVerif).ELU_MontantBLocal.RatioMax = CritBLocal
            MyBeam.VerificationsLWO(iVerif).ELU_MontantBLocal.Indice.iCombinaison = iComb
            MyBeam.VerificationsLWO(iVerif).ELU_MontantBLocal.Indice.iReference = iOuv
        End If

        '---------------------
        MyBeam.VerificationsLWO(iVerif).ELU_MontantMLocal.TabRatio(iComb, iOuv) = CritMLocal

        If CritMLocal > MyBeam.VerificationsLWO(iVerif).ELU_MontantMLocal.RatioMax Then
            MyBeam.VerificationsLWO(iVerif).ELU_MontantMLocal.RatioMax = CritMLocal
            MyBeam.VerificationsLWO(iVerif).ELU_MontantMLocal.Indice.iCombinaison = iComb
            MyBeam.VerificationsLWO(iVerif).ELU_MontantMLocal.Indice.iReference = iOuv
        End If
        '---------------------
        MyBeam.VerificationsLWO(iVerif).ELU_MontantVLocal.TabRatio(iComb, iOuv) = CritVLocal

        If CritVLocal > MyBeam.VerificationsLWO(iVerif).ELU_MontantVLocal.RatioMax Then
            MyBeam.VerificationsLWO(iVerif).ELU_MontantVLocal.RatioMax = CritVLocal
            MyBeam.VerificationsLWO(iVerif).ELU_MontantVLocal.Indice.iCombinaison = iComb
            MyBeam.VerificationsLWO(iVerif).ELU_MontantVLocal.Indice.iReference = iOuv
        End If
    End Sub
    ''' <summary>
    ''' Steel-only web-post forces between openings iOuv and iOuv + 1. Each opening's moment divided
    ''' by its chord lever arm dGTee gives a chord force, and the difference of the two forces is
    ''' the horizontal shear VwpEd in the post. The post moment adds the effect of eccentricity and
    ''' of an unequal shear split between the tees. dGTee must have been filled by
    ''' CritereELU_OuverturesFlexionGlobale for the same combination.
    ''' </summary>
    Private Sub CheckCriteresOuverturesProches(ByRef MyBeam As Cls_Beam,
                                               ByVal iOuv As Integer,
                                               ByVal lCircular As Boolean,
                                               ByVal Moments() As Double,
                                               ByVal EffortsT(,) As Double,
                                               ByVal FyAcier As Double,
                                               ByVal dGTee() As Double,
                                               ByRef CritMLocal As Double,
                                               ByRef CritVLocal As Double,
                                               ByRef CritBLocal As Double)
        Dim AireCisaillementD As Double
        Dim aVsD As Double
        Dim aVsG As Double
        Dim AireCisaillementG As Double
        Dim DiamOuv As Double
        Dim Excent As Double
        Dim HauteurOuv As Double
        Dim hOuv As Double
        Dim yDRaid As Double
        Dim yGRaid As Double
        Dim AireCisaillementM As Double
        Dim lRaidiD As Boolean
        Dim lRaidiG As Boolean
        Dim MGEd As Double
        Dim MDEd As Double
        Dim MpwpEd As Double
        Dim MwpEdCheck As Double
        Dim MwpEd As Double
        Dim VwpEd As Double
        Dim DistDispo As Double
        Dim Tw As Double
        Dim VGEd As Double
        Dim VDEd As Double
        Dim dLibreLongi As Double

        '--------------------------------------
        ' Cisaillement global de l'ouverture
        '--------------------------------------

        DiamOuv = MyBeam.Ouvertures.Item(iOuv).Diametre
        HauteurOuv = MyBeam.Ouvertures.Item(iOuv).Hauteur
        Excent = MyBeam.Ouvertures.Item(iOuv).Excentrement(MyBeam.SectionSup.Ht / 2)
        ' DistDispo is the centre-to-centre spacing; the free post width dLibreLongi is derived
        ' from it below.
        DistDispo = MyBeam.Ouvertures.Item(iOuv + 1).xPos - MyBeam.Ouvertures.Item(iOuv).xPos

        ' A circular post subtracts the left opening's diameter once, so both openings are taken
        ' as equal.
        If lCircular Then
            dLibreLongi = DistDispo - DiamOuv
            ' yGRaid and yDRaid are the depths of the tees above and below the opening, shifted in
            ' opposite directions by its eccentricity.
            yGRaid = (MyBeam.HauteurOri - DiamOuv) / 2 - Excent
            yDRaid = (MyBeam.HauteurOri - DiamOuv) / 2 + Excent
        Else
            dLibreLongi = DistDispo - (MyBeam.Ouvertures.Item(iOuv).Largeur + MyBeam.Ouvertures.Item(iOuv + 1).Largeur) / 2
            yGRaid = (MyBeam.HauteurOri - HauteurOuv) / 2 - Excent
            yDRaid = (MyBeam.HauteurOri - HauteurOuv) / 2 + Excent
        End If
        AireCisaillementG = Mod_ProprietesSectionsLWO.AireCisaillementTe(MyBeam.SectionSup, yGRaid)
        AireCisaillementD = Mod_ProprietesSectionsLWO.AireCisaillementTe(MyBeam.SectionSup, yDRaid)
        ' Fraction of the vertical shear taken by the yGRaid tee, in proportion to the two shear
        ' areas; equal tees give 0.5.
        AireCisaillementM = AireCisaillementG / (AireCisaillementG + AireCisaillementD)
        Tw = MyBeam.SectionSup.Tw
        MGEd = Moments(MyBeam.SecOuv(iOuv))
        MDEd = Moments(MyBeam.SecOuv(iOuv + 1))
        ' Shear on the right of the left opening's section and on the left of the right opening's
        ' section, both on the post side.
        VGEd = EffortsT(MyBeam.SecOuv(iOuv), 1)
        VDEd = EffortsT(MyBeam.SecOuv(iOuv + 1), 0)
        ' The variables are reused. MwpEd first holds the chord force at the left opening and
        ' VwpEd the one at the right opening; then VwpEd becomes their difference. Moments 200 and
        ' 260 kNm with lever arms 0.4 m give 500 and 650 kN, so VwpEd = 150 kN.
        MwpEd = MGEd / dGTee(iOuv)
        MpwpEd = MwpEd
        VwpEd = MDEd / dGTee(iOuv + 1)
        MwpEdCheck = VwpEd
        VwpEd = VwpEd - MwpEd

        ' Post moment: VwpEd times the eccentricity, minus a term that vanishes when the tees
        ' share the shear equally (AireCisaillementM = 0.5). With zero eccentricity and equal tees
        ' the moment is zero.
        MpwpEd = (VwpEd) * Excent - (2 * AireCisaillementM - 1) * (VDEd + VGEd) * DistDispo / 4
        MwpEdCheck = MpwpEd
        ' For rectangular openings the checked moment adds VwpEd acting at half the opening
        ' height; H = 0.3 m and VwpEd = 150 kN add 22.5 kNm.
        If Not lCircular Then
            MwpEdCheck = MwpEdCheck + 0.5 * HauteurOuv * (VwpEd)
        End If
        ' calcul de la résistance

        lRaidiG = (MyBeam.Ouvertures(iOuv).RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie)
        lRaidiD = (MyBeam.Ouvertures(iOuv + 1).RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie)
        ' Any longitudinal stiffening, single- or double-sided, sets the flags above, so the
        ' stiffener's aVs shortens the post's buckling length.
        aVsG = MyBeam.Ouvertures.Item(iOuv).Raidisseur.aVs
        aVsD = MyBeam.Ouvertures.Item(iOuv + 1).Raidisseur.aVs
        hOuv = MyBeam.Ouvertures.Item(iOuv).Hauteur

        Call CheckCritereMontantOuverturesProches(dLibreLongi, Tw, hOuv, lCircular, FyAcier, MyBeam.Gamma.GammaM0,
                                            MyBeam.Gamma.GammaM1, lRaidiG, lRaidiD, aVsG, aVsD,
                                            VwpEd, MpwpEd, MwpEdCheck, CritMLocal, CritVLocal, CritBLocal)
    End Sub
    ''' <summary>
    ''' Local checks of a web post of width wPost and thickness Tw: elastic bending of the post
    ''' cross-section, plastic shear, and buckling under the vertical forces VwpEd ± 2 MwpEd /
    ''' HauteurOuv. All three results are effect-over-resistance ratios.
    ''' </summary>
    Private Sub CheckCritereMontantOuverturesProches(ByVal wPost As Double,
                                                     ByVal Tw As Double,
                                                     ByVal HauteurOuv As Double,
                                                     ByVal lCircular As Boolean,
                                                     ByVal FyAcier As Double,
                                                     ByVal CoefGammaM0 As Double,
                                                     ByVal CoefGammaM1 As Double,
                                                     ByVal lRaidiG As Boolean,
                                                     ByVal lRaidiD As Boolean,
                                                     ByVal aVsG As Double,
                                                     ByVal aVsD As Double,
                                                     ByVal VwpEd As Double,
                                                     ByVal MwpEd As Double,
                                                     ByVal MwpEdCheck As Double,
                                                     ByRef CritMLocal As Double,
                                                     ByRef CritVLocal As Double,
                                                     ByRef CritBLocal As Double)

        Dim CoefReductionAlpha As Double
        Dim Epsilon As Double
        Dim Dcr As Double
        Dim Wply As Double
        Dim Vweb_Ed_Minus As Double
        Dim Vweb_Ed_Plus As Double
        Dim FcrkVwp As Double
        Dim Racine3 As Double
        Dim Brut3V As Double
        Dim Brut As Double
        Dim HwpRaid As Double

        Racine3 = Sqrt(3)
        '---------------------------------
        ' Flexion locale du montant
        '---------------------------------
        Wply = wPost ^ 2 * Tw * FyAcier * 1000000.0 / (6 * CoefGammaM0)
        ' Wply is the post's elastic modulus wPost^2 * Tw / 6 times the design yield strength.
        ' With wPost = 0.1 m, Tw = 0.01 m, FyAcier = 355 and GammaM0 = 1 it is about 5.9 kNm.
        CritMLocal = Abs(MwpEdCheck / Wply)

        '--------------------------------------------
        ' Cisaillement brut du montant
        '--------------------------------------------
        Brut = wPost * Tw * FyAcier * 1000000.0 / (Racine3 * CoefGammaM0)
        ' Brut is the plastic shear resistance of the post cross-section; the same data give about
        ' 205 kN.
        CritVLocal = Abs(VwpEd / Brut)

        ' Horizontal shear and moment become two vertical edge forces; the larger magnitude is
        ' checked for buckling.
        Vweb_Ed_Plus = VwpEd + 2 * MwpEd / HauteurOuv
        Vweb_Ed_Minus = VwpEd - 2 * MwpEd / HauteurOuv

        '------------------------
        ' Flambement local du montant'
        '------------------------

        ' Longueur libre'
        HwpRaid = wPost
        ' A 0.1 m post with stiffeners of aVs = 0.02 on both sides has a free length of 0.06.
        If lRaidiG Then
            HwpRaid = HwpRaid - aVsG
        End If
        If lRaidiD Then
            HwpRaid = HwpRaid - aVsD
        End If

        ' Epsilon here is pi * sqrt(210000 / FyAcier), not the usual sqrt(235 / FyAcier); for
        ' FyAcier = 355 it is about 76.4.
        Epsilon = PI * Sqrt(EYOUNG / FyAcier)
        If lCircular Then
            ' The effective length is the smaller of a multiple of the diagonal from post width
            ' and opening height and a multiple of the opening height; rectangular openings use
            ' larger multiples. Rectangular with HwpRaid = 0.1, HauteurOuv = 0.3, Tw = 0.01 and
            ' FyAcier = 355 gives min(0.79, 1.05) / 0.01 / 76.4, a slenderness of about 1.03.
            Dcr = Min(1.75 * Sqrt(HwpRaid ^ 2 + HauteurOuv ^ 2), 2.4 * HauteurOuv) / Tw / Epsilon
        Else
            Dcr = Min(2.5 * Sqrt(HwpRaid ^ 2 + HauteurOuv ^ 2), 3.5 * HauteurOuv) / Tw / Epsilon
        End If
        CoefReductionAlpha = CourbeReductionA(Dcr)

        ' The curve-a reduction factor scales the yield strength divided by GammaM1; the full post
        ' width wPost carries the force, not the reduced HwpRaid.
        Brut3V = CoefReductionAlpha * FyAcier * 1000000.0 / CoefGammaM1
        FcrkVwp = wPost * Tw * Brut3V

        CritBLocal = Max(Abs(Vweb_Ed_Plus), Abs(Vweb_Ed_Minus)) / FcrkVwp
    End Sub

    ''' <summary>
    ''' Composite web-post check between openings iOuv and iOuv + 1. Tee properties come from the
    ''' actual opening height. The slab adds a shear resistance MV3 and, through the connectors
    ''' between the two opening centres, a longitudinal force that relieves the post. The horizontal
    ''' post shear MVoD is the larger of two estimates, one giving all compression to the slab and
    ''' one subtracting the connector force. It is passed with the post moment to
    ''' CheckCritereMontantOuverturesProches.
    ''' </summary>
    Private Sub CheckCriteresMixtesOuverturesProches(ByRef MyBeam As Cls_Beam,
                                                     ByVal LDalleSec() As Double,
                                                     ByVal iOuv As Integer,
                                                     ByVal lCircular As Boolean,
                                                     ByVal Moments() As Double,
                                                     ByVal EffortsT(,) As Double,
                                                     ByVal FyAcier As Double,
                                                     ByRef CritMLocal As Double,
                                                     ByRef CritVLocal As Double,
                                                     ByRef CritBLocal As Double)

        Dim JTAcier As Double
        Dim JT1 As Double
        Dim JT1c3 As Double
        Dim AireCisaillementD As Double
        Dim AireCisaillementG As Double
        Dim aVsD As Double
        Dim aVsG As Double
        Dim bEquiv As Double
        Dim dCoefGammaC As Double
        Dim dCoefGammaM0 As Double = MyBeam.Gamma.GammaM0
        dCoefGammaC = MyBeam.Gamma.GammaC
        Dim ResConnexion As Double
        Dim Excent As Double
        Dim EpSlab As Double
        Dim iAEff As Double
        Dim iEffD As Double
        Dim iEffG As Double
        Dim Fck As Double
        Dim hOuv As Double
        Dim Hw3 As Double
        Dim hw1 As Double
        ' Executes among the declarations; hw1 and Hw3 are the top and bottom tee depths for the
        ' actual opening height.
        Call HauteursMembruresAcierLWO(MyBeam, iOuv, False, hw1, Hw3)
        Dim JTDalle As Double
        Dim WoS As Double
        Dim aTop As Double
        Dim AireCisaillementM As Double
        Dim lRaidiG As Boolean
        Dim lRaidiD As Boolean
        Dim MGEd As Double
        Dim MDEd As Double
        Dim MwpEd As Double
        Dim Mcc As Double
        Dim iPos As Double
        Dim iNeg As Double
        Dim DistDispo As Double = MyBeam.Ouvertures.Item(iOuv + 1).xPos - MyBeam.Ouvertures.Item(iOuv).xPos
        Excent = MyBeam.Ouvertures.Item(iOuv).Excentrement(MyBeam.SectionSup.Ht / 2)
        EpSlab = MyBeam.Dalle.Epaisseur
        ' For the section properties only a DoubleSided stiffener counts; lRaidiG is reassigned
        ' further down with a broader meaning.
        lRaidiG = (MyBeam.Ouvertures.Item(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided)
        Dim Tw As Double
        Dim MV3 As Double
        Dim VEd As Double
        Dim VGEd As Double
        Dim VDEd As Double
        Dim iBuckWebAxialRk As Double
        Dim FcrkMVWp As Double
        Dim Mby As Double
        Dim MVoD As Double
        Dim M3c As Double
        Dim MiAcierEd As Double
        Dim dLibreLongi As Double
        Dim zGInf As Double
        Dim zGSup As Double
        Dim Mbw2 As Double
        Dim Vweb_Ed_Plus As Double
        Dim Vweb_Ed_Minus As Double
        '-------------------------------------------
        ' Calculs des propriétés de la membrure acier seulement
        ' On fait comme si l'acier était autonome
        '-------------------------------------------
        If lRaidiG Then
            ' Of these outputs only the centroid distances zGSup and zGInf enter the forces below.
            Call Mod_ProprietesSectionsLWO.ProprietesElastiqueTeRaidiLWO(MyBeam.SectionSup, hw1, MyBeam.SectionSup.Bf, lRaidiG, True, MyBeam.Ouvertures(iOuv).Raidisseur, False, 0, JT1c3, JT1, WoS, zGSup)
            Call Mod_ProprietesSectionsLWO.ProprietesElastiqueTeRaidiLWO(MyBeam.SectionSup, Hw3, MyBeam.SectionSup.Bf, lRaidiG, True, MyBeam.Ouvertures(iOuv).Raidisseur, False, 0, JTAcier, JT1, WoS, zGInf)

        Else
            Call Mod_ProprietesSectionsLWO.ProprietesSectionTeLWO(MyBeam.SectionSup, hw1, MyBeam.SectionSup.Bf, JT1c3, zGSup)
            Call Mod_ProprietesSectionsLWO.ProprietesSectionTeLWO(MyBeam.SectionSup, Hw3, MyBeam.SectionSup.Bf, JTAcier, zGInf)

        End If

        ' Critère d'interaction dans le montant

        AireCisaillementG = Mod_ProprietesSectionsLWO.AireCisaillementTe(MyBeam.SectionSup, hw1)
        AireCisaillementD = Mod_ProprietesSectionsLWO.AireCisaillementTe(MyBeam.SectionSup, Hw3)

        ' For circular openings only the left opening's width is subtracted from the spacing.
        If lCircular Then
            dLibreLongi = DistDispo - MyBeam.Ouvertures.Item(iOuv).Largeur
        Else
            dLibreLongi = DistDispo - (MyBeam.Ouvertures.Item(iOuv).Largeur + MyBeam.Ouvertures.Item(iOuv + 1).Largeur) / 2
        End If
        AireCisaillementM = AireCisaillementG / (AireCisaillementG + AireCisaillementD)

        Tw = MyBeam.SectionSup.Tw

        Fck = MyBeam.Dalle.Beton.ResistanceCompression

        ' aTop is capped at 2. A resistant depth of 0.1 gives 1 + sqrt(2) = 2.41, so 2 is used.
        aTop = Math.Min(2, 1 + Math.Sqrt(0.2 / MyBeam.Dalle.EpaisseurResistante()))

        ' The concrete shear strength grows with aTop and the square root of the concrete
        ' strength. MV3 applies it over a width of Bf plus twice the slab thickness and over the
        ' resistant depth.
        iBuckWebAxialRk = 0.035 * aTop ^ 1.5 * Fck ^ 0.5
        bEquiv = MyBeam.SectionSup.Bf + 2 * MyBeam.Dalle.Epaisseur
        MV3 = iBuckWebAxialRk * 1000000.0 * bEquiv * MyBeam.Dalle.EpaisseurResistante()


        ' Only the participating slab depths iEffG and iEffD from these two calls are used; their
        ' mean iAEff sets where the slab force acts.
        Call ResistanceDalleSectionOuv(MyBeam, iOuv, LDalleSec, iNeg, iEffG)
        Call ResistanceDalleSectionOuv(MyBeam, iOuv + 1, LDalleSec, iPos, iEffD)
        iAEff = (iEffG + iEffD) / 2

        ' Connector resistance available between the two opening centres, from
        ' ResistanceConnexionEntreXPos.
        ResConnexion = ResistanceConnexionEntreXPos(MyBeam.Ouvertures.Item(iOuv).xPos, MyBeam.Ouvertures.Item(iOuv + 1).xPos,
                                                        MyBeam.Gamma.GammaV, MyBeam.Gamma.GammaV2, MyBeam.PorteeH, MyBeam.Dalle)

        MGEd = Moments(MyBeam.SecOuv(iOuv))
        MDEd = Moments(MyBeam.SecOuv(iOuv + 1))

        VGEd = EffortsT(MyBeam.SecOuv(iOuv), 1)
        VDEd = EffortsT(MyBeam.SecOuv(iOuv + 1), 0)
        ' The larger shear magnitude on the two post sides is used.
        VEd = Max(Abs(VGEd), Abs(VDEd))


        ' M3c assumes the slab takes all the compression. The moment change VEd * DistDispo over
        ' the spacing is divided by the lever arm from the bottom tee centroid to mid-depth of the
        ' participating slab.
        M3c = VEd * DistDispo / (MyBeam.SectionSup.Ht - zGInf + EpSlab - 0.5 * iAEff)

        ' MiAcierEd removes the part carried by the connectors, acting at their arm about the top
        ' tee centroid, and divides the rest by the steel lever arm between the two tee centroids.
        MiAcierEd = (VEd * DistDispo - ResConnexion * (zGSup + EpSlab - 0.5 * iAEff)) / (MyBeam.SectionSup.Ht - zGInf - zGSup)
        MVoD = Max(Abs(M3c), Abs(MiAcierEd))
        JTDalle = EpSlab - iAEff / 2

        ' FcrkMVWp is the plastic shear resistance of both tee webs. Mby and Mbw2 split VEd
        ' between the two tees by AireCisaillementM, scaled by the steel share FcrkMVWp /
        ' (FcrkMVWp + MV3) of the total steel-plus-slab resistance.
        FcrkMVWp = (AireCisaillementD + AireCisaillementG) * FyAcier * 1000000.0 / dCoefGammaM0 / Sqrt(3)
        Mby = VEd * AireCisaillementM * FcrkMVWp / (FcrkMVWp + MV3)
        Mbw2 = VEd * (1 - AireCisaillementM) * FcrkMVWp / (FcrkMVWp + MV3)

        ' The two post forces differ only in which tee's share is subtracted; their larger
        ' magnitude becomes the post moment MwpEd.
        Vweb_Ed_Plus = (VEd - 2 * Mbw2) * DistDispo / 2 + MVoD * Excent - 0.5 * ResConnexion * (JTDalle + zGSup)
        Vweb_Ed_Minus = (VEd - 2 * Mby) * DistDispo / 2 + MVoD * Excent - 0.5 * ResConnexion * (JTDalle + zGSup)
        MwpEd = Max(Abs(Vweb_Ed_Plus), Abs(Vweb_Ed_Minus))

        ' From here on any stiffening counts, single- or double-sided, as in the steel-only check,
        ' so aVs shortens the buckling length.
        lRaidiG = (MyBeam.Ouvertures.Item(iOuv).RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie)
        lRaidiD = (MyBeam.Ouvertures.Item(iOuv + 1).RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie)

        aVsG = MyBeam.Ouvertures.Item(iOuv).Raidisseur.aVs
        aVsD = MyBeam.Ouvertures.Item(iOuv + 1).Raidisseur.aVs

        hOuv = MyBeam.Ouvertures.Item(iOuv).Hauteur
        ' For rectangular openings half the opening height times MVoD is added to the checked
        ' moment. MVoD itself is passed as the horizontal post shear.
        If lCircular Then
            Mcc = MwpEd
        Else
            Mcc = MwpEd + 0.5 * MVoD * hOuv
        End If
        Call CheckCritereMontantOuverturesProches(dLibreLongi, Tw, hOuv, lCircular, FyAcier, MyBeam.Gamma.GammaM0,
                                            MyBeam.Gamma.GammaM1, lRaidiG, lRaidiD, aVsG, aVsD,
                                            MVoD, MwpEd, Mcc, CritMLocal, CritVLocal, CritBLocal)

    End Sub

    '-------------------------------------------------------------------------------
    '           CALCUL DES SECTIONS OUVERTES
    '-------------------------------------------------------------------------------
    Private Sub CritereELUMixtes_OuverturesFlexionGlobale(ByRef MyBeam As Cls_Beam, ByVal LDalleSec() As Double, ByVal iComb As Integer, ByVal iVerif As Integer, _
    ByVal Moments() As Double, ByVal EffortsT(,) As Double, ByVal ProfileAireV As Double, ByVal FyAcier As Double)
        ' Composite global check at each opening centre. The moment is resisted by a couple
        ' between the slab plus top tee and the bottom tee. The bottom tee force is the larger of
        ' two estimates, and the top tee takes whatever exceeds the slab resistance NcRd. Shear is
        ' resisted by the remaining steel web plus a concrete share, and steel shear beyond half
        ' its resistance reduces both chord resistances. Three ratios are stored per combination
        ' and opening, updating the maxima.
        Dim AireInf As Double
        Dim AireSup As Double
        Dim AireAcierInf As Double
        Dim AireAcierSup As Double
        Dim AWTRk As Double
        Dim bEquiv As Double
        Dim GammaC As Double
        Dim GammaM0 As Double
        Dim CritM As Double
        Dim CritMV As Double
        Dim CritV As Double
        Dim EpRes As Double
        Dim EpPart As Double
        Dim EpsilonAcier As Double
        Dim Fck As Double
        Dim FyRaid As Double
        Dim HmInf As Double
        Dim HmSup As Double
        Dim EpSlab As Double
        Dim InertieTemp As Double
        Dim iSec As Integer
        Dim iOuv As Integer
        Dim kTau As Double
        Dim lDoubleR As Boolean
        Dim lRaidi As Boolean
        Dim lCoefSl As Boolean
        Dim MyAcier As New Cls_Acier(MyBeam.RingNuance)
        GammaM0 = MyBeam.Gamma.GammaM0
        GammaC = MyBeam.Gamma.GammaC
        EpsilonAcier = Sqrt(235 / FyAcier)
        EpRes = MyBeam.Dalle.EpaisseurResistante()
        EpSlab = MyBeam.Dalle.Epaisseur
        Fck = MyBeam.Dalle.Beton.ResistanceCompression
        ' lRaidi is always True, so AWTRk is always set and passed to the stiffened-tee property
        ' routine.
        lRaidi = True
        Dim NcRd As Double
        Dim NEd1 As Double
        Dim NEd2 As Double
        Dim NEdInf As Double
        Dim NRdInf As Double
        Dim NEdSup As Double
        Dim NRdSup As Double
        Dim Rho As Double
        Dim VcRd As Double
        Dim VEdAcier As Double
        Dim VEd As Double
        Dim vRdc As Double
        Dim VplRd As Double
        Dim VRd As Double
        Dim xPos As Double
        Dim zGInf As Double
        Dim zGSup As Double

        For iOuv = 0 To MyBeam.Ouvertures.Count - 1
            iSec = MyBeam.SecOuv(iOuv)
            xPos = MyBeam.xSec(iSec)
            ' HmSup and HmInf are the depths of the tees above and below the opening. HauteurOri =
            ' 0.6, yPos = 0.25 and Hauteur = 0.3 give 0.2 and 0.1.
            HmSup = MyBeam.HauteurOri - MyBeam.Ouvertures.Item(iOuv).yPos - MyBeam.Ouvertures.Item(iOuv).Hauteur / 2
            HmInf = MyBeam.Ouvertures.Item(iOuv).yPos - MyBeam.Ouvertures.Item(iOuv).Hauteur / 2
            ' FyRaid, the stiffener's yield strength from its thickness, decides whether the
            ' stiffener counts in IsOuvertureRaidieGlobal and prices the stiffener area in NRdInf
            ' and NRdSup.
            FyRaid = MyAcier.LimiteFy(Cls_Acier.Enu_NormeAcier.EN1993_1_1, MyBeam.Ouvertures.Item(iOuv).Raidisseur.tSl)
            lCoefSl = IsOuvertureRaidieGlobal(MyBeam.Ouvertures.Item(iOuv).RaidissageLongi, MyBeam.Ouvertures.Item(iOuv).Raidisseur, FyRaid, MyBeam.Ouvertures.Item(iOuv).LargeurEffective)
            lDoubleR = lCoefSl
            If lRaidi Then
                AWTRk = 0.5 * MyBeam.Ouvertures.Item(iOuv).Hauteur * MyBeam.SectionSup.Tw
            End If
            ' Résistance de la dalle au droit de l'ouverture
            Call ResistanceDalleSectionOuv(MyBeam, iOuv, LDalleSec, NcRd, EpPart)
            ' Before this call, NcRd received the slab force available at the opening and EpPart
            ' the slab depth it needs. These calls give full tee areas AireInf and AireSup, the
            ' parts AireAcierInf and AireAcierSup at FyAcier, and centroid distances zGInf and
            ' zGSup, which the lever arms below measure from the outer faces.
            Call Mod_ProprietesSectionsLWO.ProprietesElastiqueTeRaidiLWO(MyBeam.SectionSup, HmInf, MyBeam.SectionSup.Bf, lCoefSl, lDoubleR, MyBeam.Ouvertures.Item(iOuv).Raidisseur, lRaidi, AWTRk, AireInf, AireAcierInf, InertieTemp, zGInf)
            Call Mod_ProprietesSectionsLWO.ProprietesElastiqueTeRaidiLWO(MyBeam.SectionSup, HmSup, MyBeam.SectionSup.Bf, lCoefSl, lDoubleR, MyBeam.Ouvertures.Item(iOuv).Raidisseur, lRaidi, AWTRk, AireSup, AireAcierSup, InertieTemp, zGSup)
            ' Efforts dans les membrures
            NEd1 = Moments(iSec) / (MyBeam.SectionSup.Ht + EpSlab - EpPart / 2 - zGInf)
            ' NEd2: the slab is at NcRd acting at its arm about the top tee centroid, and the rest
            ' of the moment is carried by the two tees over their own lever arm.
            NEd2 = (Moments(iSec) - NcRd * (EpSlab - EpPart / 2 + zGSup)) / (MyBeam.SectionSup.Ht - zGSup - zGInf)
            NEdInf = Max(NEd1, NEd2)
            ' The top tee is loaded only by the part of the bottom tee force that the slab cannot
            ' balance; NEdInf = 1500 kN and NcRd = 1200 kN leave 300 kN.
            If NEdInf <= NcRd Then
                NEdSup = 0
            Else
                NEdSup = NEdInf - NcRd
            End If
            ' The stiffener area (AireInf - AireAcierInf) is priced at FyRaid and the rest at
            ' FyAcier.
            NRdInf = (AireAcierInf * FyAcier + (AireInf - AireAcierInf) * FyRaid) * 1000000.0 / GammaM0
            NRdSup = (AireAcierSup * FyAcier + (AireSup - AireAcierSup) * FyRaid) * 1000000.0 / GammaM0
            CritM = Max(Abs(NEdInf / NRdInf), Abs(NEdSup / NRdSup))
            ' Cisaillement repris par l'acier et par la dalle
            VEd = Max(Abs(EffortsT(iSec, 0)), Abs(EffortsT(iSec, 1)))
            ' VplRd removes the opening height times the web thickness from the profile's shear
            ' area.
            VplRd = (ProfileAireV - MyBeam.Ouvertures.Item(iOuv).Hauteur * MyBeam.SectionSup.Tw) * FyAcier * 1000000.0 / Sqrt(3) / GammaM0
            ' kTau is capped at 2. VcRd applies the resulting concrete shear strength over a width
            ' of Bf plus twice the slab thickness and over the resistant depth.
            kTau = Min(2, 1 + Sqrt(0.2 / EpRes))
            vRdc = 0.035 * kTau ^ 1.5 * Fck ^ 0.5
            bEquiv = MyBeam.SectionSup.Bf + 2 * EpSlab
            VcRd = vRdc * 1000000.0 * bEquiv * EpRes
            VRd = VplRd + VcRd
            CritV = VEd / VRd
            ' Interaction moment - effort tranchant
            VEdAcier = Max(0, VEd - VcRd)
            If VEdAcier > 0.5 * VplRd Then
                Rho = (2 * VEdAcier / VplRd - 1) ^ 2
            Else
                Rho = 0
            End If
            CritMV = Max(Abs(NEdInf / (NRdInf * (1 - Rho))), Abs(NEdSup / (NRdSup * (1 - Rho))))

            MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalM.TabRatio(iComb, iOuv) = CritM
            MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.TabRatio(iComb, iOuv) = CritV
            MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalMV.TabRatio(iComb, iOuv) = CritMV
            If CritM > MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalM.RatioMax Then
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalM.RatioMax = CritM
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalM.Indice.iCombinaison = iComb
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalM.Indice.iReference = iOuv
            End If
            If CritV > MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.RatioMax Then
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.RatioMax = CritV
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.Indice.iCombinaison = iComb
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.Indice.iReference = iOuv
            End If
            If CritMV > MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalMV.RatioMax Then
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalMV.RatioMax = CritMV
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalMV.Indice.iCombinaison = iComb
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalMV.Indice.iReference = iOuv
            End If
        Next iOuv
    End Sub
    ''' <summary>
    ''' Looks up the effective slab width at the opening's calculation section and delegates to
    ''' ResistanceDalleSectionOuvG.
    ''' </summary>
    Private Sub ResistanceDalleSectionOuv(ByRef MyBeam As Cls_Beam, ByVal iOuv As Integer, ByVal LDalleSec() As Double, ByRef NcRd_dc As Double, ByRef EpPart As Double)
        Dim iSec As Integer = MyBeam.SecOuv(iOuv)
        Dim xPos As Double = MyBeam.xSec(iSec)
        Call ResistanceDalleSectionOuvG(MyBeam, iOuv, LDalleSec(iSec), NcRd_dc, EpPart)
    End Sub
    ''' <summary>
    ''' Slab force available at opening iOuv: the smaller of the concrete compression resistance,
    ''' 0.85 fck / GammaC over width LDalle and the resistant depth, and the connection resistance
    ''' at the opening abscissa reduced by kCell. EpPart is the slab depth that force needs, never
    ''' more than the resistant depth. Concrete 2000 kN and connection 1200 kN give NcRd_dc = 1200
    ''' kN and EpPart = 0.6 EpRes.
    ''' </summary>
    Public Sub ResistanceDalleSectionOuvG(ByRef MyBeam As Cls_Beam, ByVal iOuv As Integer, ByVal LDalle As Double, ByRef NcRd_dc As Double, ByRef EpPart As Double)
        Dim GammaC As Double
        Dim GammaV1 As Double
        Dim GammaV2 As Double
        Dim EpRes As Double
        Dim Fck As Double
        Dim iSec As Integer = MyBeam.SecOuv(iOuv)
        Dim kCell As Double
        Dim NcRd As Double
        Dim NcfRd As Double
        Dim RdJS As Double
        Dim RkJS As Double
        Dim xPos As Double = MyBeam.xSec(iSec)
        GammaC = MyBeam.Gamma.GammaC
        GammaV1 = MyBeam.GetGammaV(1)
        GammaV2 = MyBeam.GetGammaV(2)
        Fck = MyBeam.Dalle.Beton.ResistanceCompression
        EpRes = MyBeam.Dalle.EpaisseurResistante()
        kCell = CoefficientkCellLWOMixte(MyBeam, iOuv)
        ' Résistance de la dalle en compression
        NcRd = LDalle * EpRes * 0.85 * Fck * 1000000.0 / GammaC
        ' Résistance de la connexion
        RkJS = Mod_Verifications.ResistanceConnexionMixte(xPos, MyBeam.PorteeH, MyBeam.Dalle, GammaV1, GammaV2, False, True)
        RdJS = Mod_Verifications.ResistanceConnexionMixte(xPos, MyBeam.PorteeH, MyBeam.Dalle, GammaV1, GammaV2, False, False)
        ' ResistanceConnexionMixte was evaluated with its last flag True and False; the smaller
        ' value is scaled by kCell.
        NcfRd = kCell * Min(RkJS, RdJS)
        NcRd_dc = Min(NcRd, NcfRd)
        EpPart = Min(1, NcfRd / NcRd) * EpRes
    End Sub
    ''' <summary>
    ''' Reduction factor kCell for the connection force at an opening. It is 1 unless the opening is
    ''' closely spaced; then it is 1 - 0.7 * (opening height / profile height) * (top tee area /
    ''' bottom tee area). Hauteur / Ht = 0.5 with equal tee areas gives 0.65.
    ''' </summary>
    Public Function CoefficientkCellLWOMixte(ByRef MyBeam As Cls_Beam, ByVal iOuv As Integer) As Double
        Dim AireInf As Double
        Dim AireSup As Double
        Dim HmInf As Double
        Dim HmSup As Double
        Dim InertieTemp As Double
        Dim kCell As Double
        Dim lCloselySpaced As Boolean = MyBeam.IsOuvertureCloselySpaced(iOuv)
        Dim zGTemp As Double
        If lCloselySpaced Then
            ' Tee depths come from the actual opening height (False), not the equivalent one.
            Call HauteursMembruresAcierLWO(MyBeam, iOuv, False, HmSup, HmInf)
            Call Mod_ProprietesSectionsLWO.ProprietesElastiqueTeLWO(MyBeam.SectionSup, HmSup, MyBeam.SectionSup.Bf, AireSup, InertieTemp, zGTemp)
            Call Mod_ProprietesSectionsLWO.ProprietesElastiqueTeLWO(MyBeam.SectionSup, HmInf, MyBeam.SectionSup.Bf, AireInf, InertieTemp, zGTemp)
            kCell = 1 - 0.7 * MyBeam.Ouvertures.Item(iOuv).Hauteur / MyBeam.SectionSup.Ht * AireSup / AireInf
        Else
            kCell = 1
        End If
        CoefficientkCellLWOMixte = kCell
    End Function
    ''' <summary>
    ''' Steel-only global check at each opening centre. Bending is resisted by the couple of the two
    ''' tee axial resistances and shear by the web left beside the opening; bending is then
    ''' re-checked with resistances reduced for that shear ratio. It records each opening's lever
    ''' arm in dGtee, re-dimensioned here and returned ByRef for the web-post check. For rectangular
    ''' openings it also computes the two chord-buckling ratios stored under NBucklingOP and
    ''' NBucklingIP.
    ''' </summary>
    Private Sub CritereELU_OuverturesFlexionGlobale(ByRef MyBeam As Cls_Beam, ByVal iComb As Integer, ByVal iVerif As Integer, _
    ByVal Moments() As Double, ByVal EffortsT(,) As Double, ByVal ProfileAireV As Double, ByVal FyAcier As Double, ByRef dGtee() As Double)
        Dim LargeurEff As Double
        Dim AireInf As Double
        Dim AireSup As Double
        Dim AWTRk As Double
        Dim bEff As Double
        Dim Classe_W_Compr As Integer
        Dim Classe_W_Tract As Integer
        Dim Classe_W_Diff As Integer
        Dim GammaM0 As Double
        Dim CritereBOP As Double
        Dim CritereBIP As Double
        Dim CritM As Double
        Dim CritereMVov As Double
        Dim CritereV2 As Double
        Dim yGCompr As Double
        Dim zGTer As Double
        Dim EpsilonAcier As Double
        Dim Rsup As Double
        Dim yg2 As Double
        Dim HWp As Double
        Dim HMembr As Double
        Dim HmInf As Double
        Dim HmSup As Double
        Dim iOuv As Integer
        Dim sLim(1) As Double
        Dim lRaidi As Boolean
        Dim lPrems As Boolean = False
        Dim Lir As Boolean
        Dim lCoefSl As Boolean
        Dim MrdRed As Double
        Dim Mrsupk As Double
        Dim Mrsupkob As Double
        Dim MyAcier As New Cls_Acier(MyBeam.RingNuance)
        lRaidi = True
        GammaM0 = MyBeam.Gamma.GammaM0
        EpsilonAcier = Sqrt(235 / FyAcier)
        ' Re-dimensioned on every call, so the caller's array always has one entry per opening.
        ReDim dGtee(MyBeam.Ouvertures.Count - 1)
        Dim NmEd As Double
        Dim ResistanceTraction As Double
        Dim ResistanceCompression As Double
        Dim tract As Double
        Dim VplRdNet As Double
        Dim zGInf As Double
        Dim zGSup As Double

        For iOuv = 0 To MyBeam.Ouvertures.Count - 1

            ' HWp is the depth of the tee above the opening and yg2 the depth of the tee below.
            HWp = MyBeam.HauteurOri - MyBeam.Ouvertures.Item(iOuv).yPos - MyBeam.Ouvertures.Item(iOuv).Hauteur / 2
            yg2 = MyBeam.Ouvertures.Item(iOuv).yPos - MyBeam.Ouvertures.Item(iOuv).Hauteur / 2
            Rsup = MyAcier.LimiteFy(Cls_Acier.Enu_NormeAcier.EN1993_1_1, MyBeam.Ouvertures.Item(iOuv).Raidisseur.tSl)
            lCoefSl = IsOuvertureRaidieGlobal(MyBeam.Ouvertures.Item(iOuv).RaidissageLongi, MyBeam.Ouvertures.Item(iOuv).Raidisseur, Rsup, MyBeam.Ouvertures.Item(iOuv).LargeurEffective)
            ' Lir is True for any stiffening and selects the stiffened classification; the
            ' stricter lCoefSl selects the stiffened resistance routines.
            Lir = (MyBeam.Ouvertures.Item(iOuv).RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie)
            If Lir Then
                Call ClassificationTeRaidiNAxialLWO(MyBeam.SectionSup, HWp, MyBeam.Ouvertures.Item(iOuv).Raidisseur, FyAcier, Rsup, Classe_W_Compr, Classe_W_Diff, Classe_W_Tract)
            Else
                Call ClassificationTeNAxialLWO(MyBeam.SectionSup, HWp, FyAcier, Classe_W_Compr, Classe_W_Diff)
            End If

            If Classe_W_Compr = 4 Then
                bEff = LargeurEfficaceSemelleComprimee(MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc, FyAcier)
            Else
                bEff = MyBeam.SectionSup.Bf
            End If


            ' In this branch the resistance products omit FyAcier, unlike the area-based branch
            ' below, and are divided by GammaM0.
            If lCoefSl Then
                AWTRk = 0.5 * MyBeam.Ouvertures(iOuv).Hauteur * MyBeam.SectionSup.Tw
                ' Calcul des propriétés de la section d'âme comprimée
                If Classe_W_Diff = 4 Then
                    Call ReductionAmeComprimeTeSupRaidi(MyBeam.SectionSup, HWp, MyBeam.Ouvertures.Item(iOuv).Raidisseur.tSl, FyAcier, HmSup, HmInf)
                End If
                If Classe_W_Diff = 4 Then
                    Call ResistanceAxialPlastiqueTeRaidiLWO_ClasseW4(MyBeam.SectionSup, HWp, HmSup, HmInf, bEff, MyBeam.Ouvertures.Item(iOuv).Raidisseur, lRaidi, AWTRk, FyAcier, Rsup, 0, ResistanceCompression, zGSup)
                Else
                    ' cas de section tendue ou section comprimée classe 1,2 ou 3
                    Call ResistanceAxialPlastiqueTeRaidiLWO(MyBeam.SectionSup, HWp, bEff, lCoefSl, True, MyBeam.Ouvertures.Item(iOuv).Raidisseur, lRaidi, AWTRk, FyAcier, Rsup, 0, ResistanceCompression, zGSup)
                End If
                Call ResistanceAxialPlastiqueTeRaidiLWO(MyBeam.SectionSup, yg2, MyBeam.SectionSup.Bf, lCoefSl, True, MyBeam.Ouvertures.Item(iOuv).Raidisseur, lRaidi, AWTRk, FyAcier, Rsup, 0, ResistanceTraction, zGInf)

                ' MrdRed holds the absolute design moment at the opening centre, not a resistance.
                MrdRed = Math.Abs(Moments(MyBeam.SecOuv(iOuv)))
                ' Lever arm between the two tee centroids, also stored as this opening's dGtee for
                ' the web-post check.
                yGCompr = MyBeam.SectionSup.Ht - zGSup - zGInf
                Mrsupk = Min(ResistanceTraction, ResistanceCompression) * yGCompr / GammaM0
                CritM = MrdRed / Mrsupk
                HMembr = HWp
                dGtee(iOuv) = yGCompr
            Else
                ' Without an effective stiffener ProprietesSectionTeLWO provides areas, so the
                ' moment resistance multiplies by FyAcier and 1e6 below.
                Call ProprietesSectionTeLWO(MyBeam.SectionSup, yg2, MyBeam.SectionSup.Bf, AireInf, zGInf)

                ' Calcul de l'élancement de la paroi en console et détermination de la position Hp de Hcr0 qui forment
                ' 2 zones de la section
                If Classe_W_Diff = 4 Then
                    ' HMembr is the top tee depth counted: the class 3 outstand limit for a class
                    ' 4 web, the full depth for a stiffened class 3 web, the class 2 limit for an
                    ' unstiffened class 3 web, and the full depth for class 1 and 2.
                    HMembr = Mod_ProprietesSectionsLWO.HTeLimiteClass3Outstand(MyBeam.SectionSup, FyAcier)
                ElseIf Classe_W_Diff = 3 Then
                    If Lir Then
                        HMembr = HWp
                    Else
                        HMembr = Mod_ProprietesSectionsLWO.HTeLimiteClass2Outstand(MyBeam.SectionSup, FyAcier)
                    End If
                Else
                    HMembr = HWp
                End If
                ' Calcul de la compression
                Call ProprietesSectionTeLWO(MyBeam.SectionSup, HMembr, bEff, AireSup, zGSup)

                yGCompr = MyBeam.SectionSup.Ht - zGSup - zGInf
                dGtee(iOuv) = yGCompr
                MrdRed = Math.Abs(Moments(MyBeam.SecOuv(iOuv)))
                Mrsupk = Min(AireSup, AireInf) * yGCompr * FyAcier * 1000000.0 / GammaM0
                CritM = MrdRed / Mrsupk

            End If

            ' The larger shear on either side of the opening section; tract is also passed on as
            ' the chord's shear in the buckling check.
            tract = Max(Math.Abs(EffortsT(MyBeam.SecOuv(iOuv), 0)), Math.Abs(EffortsT(MyBeam.SecOuv(iOuv), 1)))
            VplRdNet = (ProfileAireV - MyBeam.Ouvertures.Item(iOuv).Hauteur * MyBeam.SectionSup.Tw) * FyAcier * 1000000.0 / Sqrt(3) / GammaM0

            ' Shear ratio against the plastic resistance of the web beside the opening. It also
            ' feeds the reduced resistances below, the Vierendeel checks and the chord-buckling
            ' bypass.
            CritereV2 = tract / VplRdNet

            '----------------------------------
            ' Interaction Moment- effort tranchant
            '----------------------------------
            If lCoefSl Then
                ' cas d'une membrure supérieure raidie
                Call ResistanceAxialPlastiqueTeRaidiLWO(MyBeam.SectionSup, HWp, bEff, lCoefSl, True, MyBeam.Ouvertures.Item(iOuv).Raidisseur, lRaidi, AWTRk, FyAcier, Rsup, CritereV2, ResistanceCompression, zGSup)
                ' Passing CritereV2 instead of 0 makes the same routines return shear-reduced
                ' resistances and new centroids.
                Call ResistanceAxialPlastiqueTeRaidiLWO(MyBeam.SectionSup, yg2, MyBeam.SectionSup.Bf, lCoefSl, True, MyBeam.Ouvertures.Item(iOuv).Raidisseur, lRaidi, AWTRk, FyAcier, Rsup, CritereV2, ResistanceTraction, zGInf)
            Else
                Call Mod_ProprietesSectionsLWO.ResistanceAxialPlastiqueTeLWO(MyBeam.SectionSup, HMembr, bEff, FyAcier, CritereV2, ResistanceCompression, zGSup)
                Call Mod_ProprietesSectionsLWO.ResistanceAxialPlastiqueTeLWO(MyBeam.SectionSup, yg2, MyBeam.SectionSup.Bf, FyAcier, CritereV2, ResistanceTraction, zGInf)

            End If
            ' zGTer is the lever arm after the shear reduction and may differ from yGCompr.
            zGTer = MyBeam.SectionSup.Ht - zGSup - zGInf
            Mrsupkob = Min(ResistanceTraction, ResistanceCompression) * zGTer / GammaM0
            CritereMVov = MrdRed / Mrsupkob

            MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalM.TabRatio(iComb, iOuv) = CritM
            MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.TabRatio(iComb, iOuv) = CritereV2
            MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalMV.TabRatio(iComb, iOuv) = CritereMVov

            If CritM > MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalM.RatioMax Then
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalM.RatioMax = CritM
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalM.Indice.iCombinaison = iComb
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalM.Indice.iReference = iOuv
            End If
            If CritereV2 > MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.RatioMax Then
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.RatioMax = CritereV2
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.Indice.iCombinaison = iComb
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.Indice.iReference = iOuv
            End If
            If CritereMVov > MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalMV.RatioMax Then
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalMV.RatioMax = CritereMVov
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalMV.Indice.iCombinaison = iComb
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalMV.Indice.iReference = iOuv
            End If

            '****************************
            ' Flambement de la membrure des ouvertures rectangulaires
            '****************************
            If MyBeam.Ouvertures.Item(iOuv).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE Then
                ' Chord axial force: the design moment over the bending lever arm yGCompr.
                NmEd = MrdRed / yGCompr

                LargeurEff = MyBeam.Ouvertures(iOuv).LargeurEffective
                ' Bypass limits depend on stiffening: 10 and 12 times the chord depth without a
                ' stiffener, 13 and 16 with one. The first limit also scales with EpsilonAcier and
                ' falls as the reduced bending ratio rises.
                If MyBeam.Ouvertures.Item(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.NonRaidie Then
                    sLim(0) = 10 * HMembr * EpsilonAcier / Sqrt(CritereMVov)
                    sLim(1) = 12 * HMembr
                Else
                    sLim(0) = 13 * HMembr * EpsilonAcier / Sqrt(CritereMVov)
                    sLim(1) = 16 * HMembr
                End If

                ' Buckling is skipped, with ratios 0, only when the effective opening length is
                ' within both limits, the shear ratio is at most 0.15 and the full-check option is
                ' off. HMembr = 0.15, EpsilonAcier = 0.81 and CritereMVov = 0.64 give limits of
                ' 1.52 and 1.8, so LargeurEffective = 1.2 qualifies. A zero CritereMVov makes the
                ' first limit infinite.
                If LargeurEff <= sLim(0) And LargeurEff <= sLim(1) And CritereV2 <= 0.15 And Not OptionsLogiciel.lLWOfullcheckChordBuckling Then
                    CritereBOP = 0
                    CritereBIP = 0
                Else
                    Call CritereELUStabiliteMembrure(MyBeam, iOuv, LargeurEff, HWp, yg2, AWTRk, NmEd, tract, FyAcier, Rsup, CritereV2, CritereBIP, CritereBOP)
                End If
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingOP.TabRatio(iComb, iOuv) = CritereBOP
                ' Also stored while iCombinaison is still -1, so the first opening and combination
                ' are recorded even with a zero ratio.
                If CritereBOP > MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingOP.RatioMax Or MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingOP.Indice.iCombinaison = -1 Then
                    MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingOP.RatioMax = CritereBOP
                    MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingOP.Indice.iCombinaison = iComb
                    MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingOP.Indice.iReference = iOuv
                End If
                MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingIP.TabRatio(iComb, iOuv) = CritereBIP
                If CritereBIP > MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingIP.RatioMax Or MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingIP.Indice.iCombinaison = -1 Then
                    MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingIP.RatioMax = CritereBIP
                    MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingIP.Indice.iCombinaison = iComb
                    MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingIP.Indice.iReference = iOuv
                End If

            End If
        Next iOuv
    End Sub
    ''' <summary>
    ''' Retained web parts of a compressed web panel between the flange root and a longitudinal
    ''' stiffener of thickness tRaid. The panel length is the tee depth minus flange, root radius
    ''' and stiffener reach tRaid * (1 + sqrt(2) / 2). Its plate slenderness uses a buckling factor
    ''' of 4, hence Sqrt(4). The reduced length is split evenly between HmSup, next to the flange,
    ''' and HmInf, next to the stiffener.
    ''' </summary>
    Private Sub ReductionAmeComprimeTeSupRaidi(ByVal MySection As Cls_Section, ByVal Hm As Double, ByVal tRaid As Double, ByVal FyAcier As Double, ByRef HmSup As Double, ByRef HmInf As Double)
        Dim LongPanneau As Double
        Dim EpsilonAcier As Double
        Dim Lambda As Double
        Dim RacineDe2 As Double
        Dim CoefReduc As Double
        Dim LongRaid1 As Double

        RacineDe2 = Sqrt(2)
        EpsilonAcier = Sqrt(235 / FyAcier)
        ' Calcul de la longueur d'un panneau
        LongRaid1 = tRaid * (1 + RacineDe2 / 2)

        With MySection
            ' A tee too shallow to leave a panel beyond flange, radius and stiffener makes
            ' LongPanneau zero or negative.
            LongPanneau = Hm - .Tf - .Rc - LongRaid1
            Lambda = LongPanneau / .Tw / (28.4 * EpsilonAcier * Sqrt(4))
        End With
        ' calcul du coefficient de réduction bExtremites
        CoefReduc = CourbeReductionVoilementParoiInterne(Lambda, 1)
        With MySection
            ' Each retained part adds half the reduced panel length to its fixed zone: the flange
            ' plus root radius above, the stiffener reach below.
            HmSup = .Tf + .Rc + LongPanneau * CoefReduc / 2
            HmInf = LongRaid1 + LongPanneau * CoefReduc / 2
        End With
    End Sub
    ''' <summary>
    ''' Stability of the chord above a rectangular opening under axial force NmEd and a Vierendeel
    ''' moment. It computes the chord's critical force and critical moment over the effective
    ''' opening length AEff and forms critical multipliers for both axes. The moment is amplified by
    ''' a second-order factor including the opening's shear deflection. GammaBip = GammaM1 * (N /
    ''' NplRd + M / MplRd), and GammaBop also divides by the reduction factor from sqrt(AlphaUlt /
    ''' AlphaCrZ).
    ''' </summary>
    Private Sub CritereELUStabiliteMembrure(ByVal MyBeam As Cls_Beam, ByVal iOuv As Integer, ByVal AEff As Double, _
        ByVal Hm As Double, ByVal HmBot As Double, ByVal AreaRMax As Double, ByVal NmEd As Double, ByVal VOuvEd As Double, ByVal FyAcier As Double, ByVal FyRaid As Double, ByVal CritVo As Double, ByRef GammaBip As Double, ByRef GammaBop As Double)
        Dim WeffSup As Double
        Dim AlphaCrY As Double
        Dim AlphaCrZ As Double
        Dim AlphaUlt As Double
        Dim kAmpli As Double
        Dim AireCisaillementBot As Double
        Dim AireCisaillementTop As Double
        Dim bEff As Double
        Dim Bsl As Double
        Dim ClasseW As Integer
        Dim ClasseS As Integer
        Dim ClasseF As Integer
        Dim Alpha_Cr As Double = 0.9
        Dim Fleche As Double
        Dim EpsilonAcier As Double
        Dim GammaM1 As Double = MyBeam.Gamma.GammaM1
        ' The 0.9 given at declaration is always replaced by the program option.
        Alpha_Cr = OptionsLogiciel.UniformMomentFactor
        EpsilonAcier = Sqrt(235 / FyAcier)
        bEff = MyBeam.SectionSup.Bf
        Dim hEff As Double
        Dim InertieYBot As Double
        Dim InertieY As Double
        Dim InertieZ As Double
        Dim InertieT As Double
        Dim InertieW As Double
        Dim AireEff As Double
        Dim CoefReduction As Double
        Dim LambdaBarre As Double
        Dim lRaidiG As Boolean
        Dim MEdAmpli As Double
        Dim McrY As Double
        Dim McrZ As Double
        Dim MEdTop As Double
        Dim MplRd As Double
        Dim NcrY As Double
        Dim NcrZ As Double
        Dim NplRd As Double
        Dim WeffInf As Double
        Dim Rc As Double
        Dim CoefReducFy As Double
        Dim tf As Double = MyBeam.SectionSup.Tf
        Dim Tsl As Double
        Dim Tw As Double = MyBeam.SectionSup.Tw
        Rc = MyBeam.SectionSup.Rc
        '------------------------
        ' Aires de cisaillement des membrures
        '------------------------
        AireCisaillementTop = Mod_ProprietesSectionsLWO.AireCisaillementTe(MyBeam.SectionSup, Hm)
        AireCisaillementBot = Mod_ProprietesSectionsLWO.AireCisaillementTe(MyBeam.SectionSup, HmBot)
        lRaidiG = MyBeam.Ouvertures.Item(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
        Dim VEdTop As Double
        Dim InertieEff As Double
        Dim zGEff As Double
        Dim zGTee As Double
        '-----------------------------------------
        '           Résistance plastique en compression de la membrure
        '-----------------------------------------
        If lRaidiG Then
            Bsl = MyBeam.Ouvertures.Item(iOuv).Raidisseur.bSl
            Tsl = MyBeam.Ouvertures.Item(iOuv).Raidisseur.tSl
            Call Mod_ProprietesSectionsLWO.ResistanceAxialPlastiqueTeRaidiLWO(MyBeam.SectionSup, Hm, bEff, lRaidiG, True, MyBeam.Ouvertures.Item(iOuv).Raidisseur, True, AreaRMax, FyAcier, FyRaid, 0, NplRd, zGTee)
        Else
            Bsl = 0
            Tsl = 0
            ' Without a stiffener only the web within 14 EpsilonAcier Tw of the flange root counts
            ' for the squash load.
            hEff = Min(Hm, tf + Rc + 14 * EpsilonAcier * Tw)
            Call Mod_ProprietesSectionsLWO.ResistanceAxialPlastiqueTeLWO(MyBeam.SectionSup, hEff, bEff, FyAcier, 0, NplRd, zGTee)
        End If
        ' Inerties de la membrure
        InertieZ = InertieTeRaidiFlexionZ(Hm, bEff, tf, Tw, Rc, Bsl, Tsl)
        InertieT = InertieTeRaidiZTorsion(Hm, bEff, tf, Tw, Rc, Bsl, Tsl)
        InertieY = InertieTeRaidiYFlexion(MyBeam.SectionSup, Hm, lRaidiG, True, Bsl, Tsl)
        If lRaidiG Then
            InertieW = InertieGauchissementTeRaidi(InertieZ, Hm, bEff, tf, Tsl)
        Else
            InertieW = 0
        End If
        ' Efforts et moments critiques
        NcrY = EffortCritiqueFlambement(AEff / 2, InertieY)
        ' Both critical forces use half the effective opening length.
        NcrZ = EffortCritiqueFlambement(AEff / 2, InertieZ)
        McrY = MomentCritiqueLT(AEff, InertieY, InertieT, InertieW)
        McrZ = MomentCritiqueLT(AEff, InertieZ, InertieT, InertieW)
        ' Moment de Vierendeel dans la membrure
        VEdTop = Abs(VOuvEd * AireCisaillementTop / (AireCisaillementTop + AireCisaillementBot))
        ' The chord takes its share of the opening shear in proportion to the two tees' shear
        ' areas; the Vierendeel moment is that shear times half the opening length.
        MEdTop = VEdTop * AEff / 2
        ' Critical multipliers from the linear sum N / Ncr + M / Mcr about each axis.
        AlphaCrY = 1 / (NmEd / NcrY + MEdTop / McrY)
        AlphaCrZ = 1 / (NmEd / NcrZ + MEdTop / McrZ)
        ' Flèche de cisaillement de l'ouverture
        Select Case OptionsLogiciel.ShearOpenDeflectionMethod
            ' Shear deflection of the opening: computed from both chord inertias, neglected, or
            ' AEff over a user ratio. NmEd times this deflection is added before amplification.
            Case Enu_ShearOpenDeflectionMethod.Actual
                InertieYBot = InertieTeRaidiYFlexion(MyBeam.SectionSup, HmBot, lRaidiG, True, Bsl, Tsl)
                Fleche = VOuvEd * AEff ^ 3 / (2.52E+12 * (InertieY + InertieYBot))
            Case Enu_ShearOpenDeflectionMethod.NotConsidered
                Fleche = 0
            Case Enu_ShearOpenDeflectionMethod.Simplified
                Fleche = AEff / OptionsLogiciel.ShearOpenDefSimple
        End Select
        ' Moment amplifié du second ordre
        kAmpli = Alpha_Cr / (1 - 1 / AlphaCrY)
        ' The amplification is Alpha_Cr / (1 - 1 / AlphaCrY); AlphaCrY = 5 with Alpha_Cr = 0.9
        ' gives 1.125.
        MEdAmpli = kAmpli * (MEdTop + NmEd * Fleche)
        ' Résistance en flexion de la membrure
        Call Mod_ProprietesSectionsLWO.ClassificationTeMBendingLWO(MyBeam.SectionSup, Hm, FyAcier, ClasseW, ClasseF, ClasseS)
        ' The bending resistance uses a yield strength reduced for the opening's shear ratio
        ' CritVo.
        CoefReducFy = Mod_ProprietesSectionsLWO.CoefLimiteElasticiteReduite(CritVo)
        If ClasseS <= 2 Then
            If lRaidiG Then
                Call Mod_ProprietesSectionsLWO.ProprietesPlastiquesSectionTeRaidi(Hm, bEff, tf, Tw, Rc, Bsl, Tsl, False, 0, FyAcier, FyRaid, CoefReducFy, 0, 1, zGTee, MplRd)
            Else
                Call Mod_ProprietesSectionsLWO.ProprietesPlastiquesSectionTe(Hm, bEff, tf, Tw, Rc, FyAcier, CoefReducFy, 0, 1, zGTee, MplRd)
            End If
        ElseIf lRaidiG Then
            MplRd = 1000000.0
            MsgBox("CritereELUStabiliteMembrure à compléter")
        Else
            Call Mod_ProprietesSectionsLWO.ProprietesEfficacesTeNonRaidi(MyBeam.SectionSup, Hm, FyAcier, 1, AireEff, zGEff, InertieEff, MplRd, WeffSup, WeffInf)
        End If
        ' Facteur d'amplification ultime et élancement réduit
        AlphaUlt = 1 / (NmEd / NplRd + MEdAmpli / MplRd)
        ' N / NplRd = 0.3 and M / MplRd = 0.2 give AlphaUlt = 2. With GammaM1 = 1, GammaBip = 0.5,
        ' and a reduction factor of 0.8 gives GammaBop = 0.625.
        LambdaBarre = Sqrt(AlphaUlt / AlphaCrZ)
        ' Max of the two curve factors is always the curve D value.
        CoefReduction = CourbeReductionInstabilitesEN1993(LambdaBarre, Max(ALPHA_CourbeC, ALPHA_CourbeD))
        GammaBip = 1 / (AlphaUlt / GammaM1)
        GammaBop = GammaM1 / CoefReduction * (NmEd / NplRd + MEdAmpli / MplRd)
    End Sub
    ''' <summary>
    ''' Elastic critical moment of a chord with a fixed effective length factor Lambda = 0.5 and
    ''' warping factor Gamma = 1, so both terms use half of Longueur. InertieF is the bending
    ''' inertia about the axis considered; callers pass the strong-axis and the weak-axis inertia in
    ''' turn.
    ''' </summary>
    Public Function MomentCritiqueLT(ByVal Longueur As Double, ByVal InertieF As Double, ByVal InertieT As Double, ByVal InertieW As Double) As Double
        Dim ofr As Double
        Dim Lambda As Double
        Dim Gamma As Double
        ofr = PI ^ 2
        Lambda = 0.5
        Gamma = 1
        MomentCritiqueLT = ofr * EYOUNG * 1000000.0 * InertieF / (Lambda * Longueur) ^ 2 * Sqrt((Lambda / Gamma) ^ 2 * InertieW / InertieF + (Lambda * Longueur) ^ 2 * GSHEAR * InertieT / (2072616.924228765 * InertieF))
    End Function
    ''' <summary>
    ''' A fixed stiffness constant times Inertie over LongueurF squared; callers pass half the
    ''' opening length.
    ''' </summary>
    Public Function EffortCritiqueFlambement(ByVal LongueurF As Double, ByVal Inertie As Double) As Double
        EffortCritiqueFlambement = 2.0726169242287651E+12 * Inertie / LongueurF ^ 2
    End Function
    ''' <summary>
    ''' Weak-axis inertia of a stiffened tee as the sum of four parts: flange Bf^3 Tf / 12, a fillet
    ''' term with fixed coefficients, web (Hm - Tf) Tw^3 / 12, and a pair of stiffener plates whose
    ''' centroids lie (Bsl + Tw) / 2 from the web axis. Bsl = Tsl = 0 removes the stiffener term.
    ''' </summary>
    Public Function InertieTeRaidiFlexionZ(ByVal Hm As Double, ByVal Bf As Double, ByVal Tf As Double, ByVal Tw As Double, ByVal Rc As Double, ByVal Bsl As Double, ByVal Tsl As Double) As Double
        'Calcul de l'inertie en flexion / axe z-z'
        Dim Inertie As Double
        Dim TabIner() As Double
        Dim i As Integer
        Inertie = 0
        ReDim TabIner(3)
        Dim Epsilon As Double = 0.22336793894575213
        'Semelle
        TabIner(0) = Bf ^ 3 * Tf / 12
        'Congés
        TabIner(1) = 0.0151 * Rc ^ 4 + 0.8584073464102069 * Rc ^ 2 / 8 * (Tw + 2 * Epsilon * Rc) ^ 2
        'Ame
        TabIner(2) = (Hm - Tf) * Tw ^ 3 / 12
        'Raidisseur'
        TabIner(3) = Bsl * Tsl ^ 3 / 6 + 1 / 2 * Bsl * Tsl * (Bsl + Tw) ^ 2
        For i = 0 To 3
            Inertie = Inertie + TabIner(i)
        Next i

        InertieTeRaidiFlexionZ = Inertie
    End Function
    ''' <summary>
    ''' Strong-axis inertia of a tee of depth Hm. It builds a stiffener record with only tSl and bSl
    ''' set and reads the inertia output of ProprietesElastiqueTeRaidiLWO.
    ''' </summary>
    Public Function InertieTeRaidiYFlexion(ByVal MySection As Cls_Section,
                                           ByVal Hm As Double,
                                           ByVal lRaidi As Boolean,
                                           ByVal lDoubleR As Boolean,
                                           ByVal Bsl As Double,
                                           ByVal Tsl As Double) As Double
        Dim Aire As Double
        Dim AireAcier As Double
        Dim InertieY As Double
        Dim Raid As struc_Raidisseur
        Dim zG As Double

        With Raid
            .tSl = Tsl
            .bSl = Bsl
        End With
        Call Mod_ProprietesSectionsLWO.ProprietesElastiqueTeRaidiLWO(MySection, Hm, MySection.Bf, lRaidi, lDoubleR, Raid, False, 0, Aire, AireAcier, InertieY, zG)
        InertieTeRaidiYFlexion = InertieY
    End Function
    ''' <summary>
    ''' St Venant torsion constant of a stiffened tee as the sum of thin-plate terms: flange b t^3 /
    ''' 3 with an end correction, a fillet term, web (Hm - Tf - Rc) Tw^3 / 3, and two stiffener
    ''' plates.
    ''' </summary>
    Public Function InertieTeRaidiZTorsion(ByVal Hm As Double, ByVal Bf As Double, ByVal Tf As Double, ByVal Tw As Double, ByVal Rc As Double, ByVal Bsl As Double, ByVal Tsl As Double) As Double
        'Calcul de l'inertie en torsion (St-Venant) / axe z-z'
        Dim Inertie As Double
        Dim TabIner() As Double
        Dim Conges As Double

        Dim i As Integer
        Inertie = 0
        ReDim TabIner(3)

        'Semelle
        TabIner(0) = Bf * Tf ^ 3 / 3 * (1 - 0.63 * Tf / Bf * (1 - (Tf / Bf) ^ 4 / 12))
        'congés
        Conges = (((Rc + Tf) ^ 2 + Tw * (Rc + Tw / 4)) / (2 * Rc + Tf)) ^ 4
        TabIner(1) = Tw / Tf * (0.1 * Rc / Tf + 0.15) * Conges
        'âme
        TabIner(2) = (Hm - Tf - Rc) * Tw ^ 3 / 3
        'Raidisseur de rive
        If Bsl > 0 And Tsl > 0 Then
            ' The stiffener term is zero unless both Bsl and Tsl are positive.
            TabIner(3) = Bsl * Tsl ^ 3 * 2 / 3 * (1 - 0.315 * Tsl / Bsl * (1 - (Tsl / (2 * Bsl)) ^ 4 / 12))
        Else
            TabIner(3) = 0
        End If

        For i = 0 To 3
            Inertie = Inertie + TabIner(i)
        Next i

        InertieTeRaidiZTorsion = Inertie
    End Function
    ''' <summary>
    ''' Warping constant of a stiffened tee, taken as two flanges: the tee flange, of weak-axis
    ''' inertia Bf^3 Tf / 12, and the stiffener share the chord's InertieMZ, so Iw = (1 - If / Iz) If h^2.
    ''' It is called only for DoubleSided chords; unstiffened chords get zero warping inertia in
    ''' CritereELUStabiliteMembrure.
    ''' </summary>
    Public Function InertieGauchissementTeRaidi(ByVal InertieMZ As Double, ByVal Hm As Double, ByVal Bf As Double, ByVal Tf As Double, ByVal Tsl As Double) As Double
        'Calcul de l'inertie de gauchissement d'une section en T raidie'

        Dim InertZT As Double
        Dim Inertie As Double
        Dim sqrt2 As Double

        sqrt2 = Sqrt(2)
        InertZT = Bf ^ 3 * Tf / 12

        Inertie = (1 - InertZT / InertieMZ) * InertZT * (Hm - Tf / 2 - ((1 + sqrt2) * Tsl) / 2) ^ 2

        InertieGauchissementTeRaidi = Inertie
    End Function
    ''' <summary>
    ''' True only when the opening has a DoubleSided longitudinal stiffener whose outstand bSl / tSl
    ''' is class 1 or 2 for the stiffener's yield strength FyR and whose aVs reaches the limit
    ''' below. Passed with LargeurEffective as AEff.
    ''' </summary>
    Private Function IsOuvertureRaidieGlobal(ByVal RaidissageLongi As Cls_Ouverture.Enu_RaidissageLongi, ByVal Raidiseur As struc_Raidisseur, ByVal FyR As Double, ByVal AEff As Double) As Boolean
        Dim Lim2Outstand3 As Double
        Dim lClasse2 As Integer
        Dim buRS As Double
        Dim EpsilonAcier As Double
        Dim lCoefSl As Boolean = False
        ' The 0.999 factor puts the limit just under 0.2 AEff; AEff = 1.0 requires aVs of at least
        ' 0.1998.
        Lim2Outstand3 = 0.2 * AEff * 0.999
        buRS = Raidiseur.bSl / Raidiseur.tSl
        EpsilonAcier = Math.Sqrt(235 / FyR)
        lClasse2 = Mod_ProprietesSectionsLWO.ClasseParoiConsoleLWO(EpsilonAcier, buRS)
        lCoefSl = RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided And lClasse2 <= 2 And Raidiseur.aVs >= Lim2Outstand3
        IsOuvertureRaidieGlobal = lCoefSl
    End Function

    '-------------------------------------------------------------------------------
    '           LES OUVERTURES EN VIERENDEEL
    '-------------------------------------------------------------------------------
    Private Sub CritereELU_OuverturesVierendeel(ByRef MyBeam As Cls_Beam, ByVal iComb As Integer, ByVal iVerif As Integer, _
    ByVal Moments() As Double, ByVal EffortsT(,) As Double, ByVal ProfileAireV As Double, ByVal FyAcier As Double)
        ' Steel-only Vierendeel check per opening. The chord moments reduced for axial force give
        ' a shear resistance 2 (MNtop + MNbot) / LargeurEquivalente, compared with the larger
        ' shear at the sections just before and just after the opening centre. SecOuv(iOuv) must
        ' therefore have a calculation section on each side.
        Dim AEq As Double
        Dim ECS_Vie As Double
        Dim iOuv As Integer
        Dim MEd_Ouv As Double
        Dim MRdNVBot As Double
        Dim MRdNVTop As Double
        Dim NEd_Ouv As Double
        Dim VEdD As Double
        Dim VEdG As Double
        Dim CritVie As Double
        For iOuv = 0 To MyBeam.Ouvertures.Count - 1
            MEd_Ouv = Math.Abs(Moments(MyBeam.SecOuv(iOuv)))
            VEdG = Math.Abs(EffortsT(MyBeam.SecOuv(iOuv) - 1, 0))
            VEdD = Math.Abs(EffortsT(MyBeam.SecOuv(iOuv) + 1, 1))
            Call ResistancesElementairesVierendeel(MyBeam, iComb, iVerif, iOuv, FyAcier, MEd_Ouv, NEd_Ouv, MRdNVTop, MRdNVBot, AEq)
            ' Reduced chord moments of 40 and 30 kNm with an equivalent width of 0.6 m give 2 * 70
            ' / 0.6 = 233 kN.
            CritVie = 2 * (MRdNVTop + MRdNVBot) / AEq
            If CritVie = 0 Then
                ECS_Vie = VINFINI
            Else
                ECS_Vie = Math.Max(VEdG, VEdD) / CritVie
            End If


            MyBeam.VerificationsLWO(iVerif).ELU_OuvVierendeel.TabRatio(iComb, iOuv) = ECS_Vie

            If ECS_Vie > MyBeam.VerificationsLWO(iVerif).ELU_OuvVierendeel.RatioMax Then
                MyBeam.VerificationsLWO(iVerif).ELU_OuvVierendeel.RatioMax = ECS_Vie
                MyBeam.VerificationsLWO(iVerif).ELU_OuvVierendeel.Indice.iCombinaison = iComb
                MyBeam.VerificationsLWO(iVerif).ELU_OuvVierendeel.Indice.iReference = iOuv
            End If
        Next iOuv
    End Sub
    ''' <summary>
    ''' Chord resistances for the steel Vierendeel check. It reads the opening's shear ratio from
    ''' ELU_OuvGlobalV, so the global check for this combination must have run. It then gets plastic
    ''' or elastic chord resistances, derives the chord axial force from the moment over the lever
    ''' arm between the chord centroids, and reduces both chord moments for that force.
    ''' </summary>
    Private Sub ResistancesElementairesVierendeel(ByRef MyBeam As Cls_Beam, ByVal iComb As Integer, ByVal iVerif As Integer, ByVal iOuv As Integer, ByVal FyAcier As Double, ByVal MEd_Ouv As Double, ByRef NEd_Ouv As Double, ByRef MRdNVTop As Double, ByRef MRdNVBot As Double, ByRef AEq As Double)
        Dim ClasseSBot As Integer
        Dim ClasseSTop As Integer
        Dim LimCoefSecSup As Double
        Dim BrasLevier As Double
        Dim lRaidiG As Boolean
        '---------------------
        ' Paramètres ouverture
        '--------------
        lRaidiG = MyBeam.Ouvertures.Item(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
        LimCoefSecSup = MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.TabRatio(iComb, iOuv)
        Dim MRdBot As Double
        Dim NRdBot As Double
        Dim MRdTop As Double
        Dim NRdTop As Double
        Dim zGTeeBot As Double
        Dim zGTeeTop As Double
        Call ProprietesMembruresAcierPourVierendeel(MyBeam, iOuv, FyAcier, LimCoefSecSup, ClasseSTop, ClasseSBot, zGTeeTop, zGTeeBot, MRdTop, NRdTop, MRdBot, NRdBot)

        ' Calcul des membrures Supérieure et inférieure de l'ouverture
        ' Détermination de l'interaction des membrures supérieure et inférieure des sections élémentaires
        BrasLevier = MyBeam.HauteurOri - zGTeeTop - zGTeeBot
        ' The same axial force is used for both chords and passed twice below.
        NEd_Ouv = MEd_Ouv / BrasLevier
        Call InteractionMembruresPourVierendeel(MyBeam, iOuv, ClasseSTop, ClasseSBot, MRdTop, NRdTop, MRdBot, NRdBot, NEd_Ouv, _
            NEd_Ouv, MRdNVTop, MRdNVBot)
        AEq = MyBeam.Ouvertures.Item(iOuv).LargeurEquivalente
    End Sub

    ''' <summary>
    ''' Bending and axial resistances of the two steel chords at opening iOuv, using the equivalent
    ''' opening height. Chord depths come from HauteursMembruresAcierLWO, with hOuv receiving the
    ''' top depth and hEq the bottom. Class 1-2 chords get plastic values with the yield strength
    ''' reduced for the shear ratio CritVo. Class 3-4 chords get elastic values over a depth limited
    ''' by outstand class limits.
    ''' </summary>
    Public Sub ProprietesMembruresAcierPourVierendeel(ByRef MyBeam As Cls_Beam, ByVal iOuv As Integer, _
    ByVal FyAcier As Double, ByVal CritVo As Double, ByRef ClasseSTop As Integer, ByRef ClasseSBot As Integer, _
    ByRef zGTeeTop As Double, ByRef zGTeeBot As Double, ByRef MRdTop As Double, ByRef NRdTop As Double, ByRef MRdBot As Double, ByRef NRdBot As Double)

        Dim bOuvEff As Double
        Dim bOuvEq As Double
        Dim AireTee As Double
        Dim AireAcier As Double
        Dim dExC As Double
        Dim bTee As Double
        Dim ClasseMcoBot As Integer
        Dim ClasseMcoTop As Integer
        Dim ClasseTract As Integer
        Dim ClasseMseBot As Integer
        Dim ClasseMseTop As Integer
        Dim FpTWp1s As Double
        Dim FpTOut As Double
        Dim Epsilon_As As Double
        Dim e1 As Double
        Dim gammaM01 As Double
        Dim AreaR As Double
        Dim hEq As Double
        Dim hEffBot As Double
        Dim hEffBotN As Double
        Dim hOuv As Double
        Dim hEffTop As Double
        Dim hEffTopN As Double
        Dim InertieTee As Double
        Dim LimClasseSec() As Double = Nothing
        Dim lRaidiG As Boolean
        Dim myRaidiseur As struc_Raidisseur
        Dim MyAcier As New Cls_Acier(MyBeam.RingNuance)

        '---------------------------------------
        '       Composante acier de l'ouverture
        '---------------------------------------
        'Paramètres
        'Acier
        gammaM01 = MyBeam.Gamma.GammaM0
        Epsilon_As = Math.Sqrt(235 / FyAcier)
        'Sections
        bTee = MyBeam.SectionSup.Bf
        Dim Rc As Double
        Dim CoefReduc As Double
        Dim tf_T4out As Double = MyBeam.SectionSup.Tf
        Dim Tw As Double = MyBeam.SectionSup.Tw
        Rc = MyBeam.SectionSup.Rc

        Call Mod_ProprietesSectionsLWO.InitialiseLimiteClasseSectionsOutstand(LimClasseSec)
        'Raidissage

        lRaidiG = MyBeam.Ouvertures.Item(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided

        If lRaidiG Then
            myRaidiseur = MyBeam.Ouvertures.Item(iOuv).Raidisseur
            e1 = MyAcier.LimiteFy(Cls_Acier.Enu_NormeAcier.EN1993_1_1, MyBeam.Ouvertures.Item(iOuv).Raidisseur.tSl)
            ' dExC, half the opening height times the web thickness, has the same form as AWTRk in
            ' the global checks and goes to the stiffened-tee routines in that position.
            dExC = 0.5 * MyBeam.Ouvertures.Item(iOuv).Hauteur * MyBeam.SectionSup.Tw
        End If
        AreaR = MyBeam.Ouvertures.Item(iOuv).HauteurEquivalente
        bOuvEq = MyBeam.Ouvertures.Item(iOuv).LargeurEquivalente
        bOuvEff = MyBeam.Ouvertures.Item(iOuv).LargeurEffective

        'Classification et dimensions efficaces des parois élementaires comprimées

        Call HauteursMembruresAcierLWO(MyBeam, iOuv, True, hOuv, hEq)

        If lRaidiG Then
            Call Mod_ProprietesSectionsLWO.ClassificationTeRaidiNAxialLWO(MyBeam.SectionSup, hOuv, MyBeam.Ouvertures.Item(iOuv).Raidisseur, FyAcier, e1, ClasseMcoTop, ClasseMseTop, ClasseTract)
            ' The chord class is the worst of the compression, web and tension classes.
            ClasseSTop = Max(ClasseTract, Max(ClasseMcoTop, ClasseMseTop))
            Call Mod_ProprietesSectionsLWO.ClassificationTeRaidiNAxialLWO(MyBeam.SectionSup, hEq, MyBeam.Ouvertures.Item(iOuv).Raidisseur, FyAcier, e1, ClasseMcoBot, ClasseMseBot, ClasseTract)
            ClasseSBot = Max(ClasseTract, Max(ClasseMcoBot, ClasseMseBot))
            hEffTop = hOuv
            hEffTopN = hOuv
            hEffBot = hEq
            hEffBotN = hEq
        Else
            Call Mod_ProprietesSectionsLWO.ClassificationTeMBendingLWOVierendeel(MyBeam.SectionSup, hOuv, bOuvEff, lRaidiG, myRaidiseur, FyAcier, e1, ClasseMcoTop, ClasseMseTop, ClasseSTop)
            Call Mod_ProprietesSectionsLWO.ClassificationTeMBendingLWOVierendeel(MyBeam.SectionSup, hEq, bOuvEff, lRaidiG, myRaidiseur, FyAcier, e1, ClasseMcoBot, ClasseMseBot, ClasseSBot)
        End If

        ' Two effective-depth sets for unstiffened chords. hEffTop and hEffBot are for bending and
        ' use class limits divided by MajorationClassEtaFactorLWO (with 32 and 36). hEffTopN and
        ' hEffBotN are for axial force and use the plain limits. All are capped at the chord
        ' depth.
        If Not lRaidiG Then   ' Paroi SUP ET INF
            FpTWp1s = LimClasseSec(1) * Tw * Epsilon_As / Mod_ProprietesSectionsLWO.MajorationClassEtaFactorLWO(Tw, Epsilon_As, bOuvEff, 32)
            FpTOut = LimClasseSec(2) * Tw * Epsilon_As / Mod_ProprietesSectionsLWO.MajorationClassEtaFactorLWO(Tw, Epsilon_As, bOuvEff, 36)
            If ClasseSBot <= 2 Then
                hEffBot = Min(hEq, tf_T4out + Rc + FpTWp1s)
            Else
                hEffBot = Min(hEq, tf_T4out + Rc + FpTOut)
            End If
            If ClasseSTop <= 2 Then
                hEffTop = Min(hOuv, tf_T4out + Rc + FpTWp1s)
            Else
                hEffTop = Min(hOuv, tf_T4out + Rc + FpTOut)
            End If
        End If
        If Not lRaidiG Then
            FpTWp1s = LimClasseSec(1) * Tw * Epsilon_As
            FpTOut = LimClasseSec(2) * Tw * Epsilon_As
            If ClasseSBot <= 2 Then
                hEffBotN = Min(hEq, tf_T4out + Rc + FpTWp1s)
            Else
                hEffBotN = Min(hEq, tf_T4out + Rc + FpTOut)
            End If
            If ClasseSTop <= 2 Then
                hEffTopN = Min(hOuv, tf_T4out + Rc + FpTWp1s)
            Else
                hEffTopN = Min(hOuv, tf_T4out + Rc + FpTOut)
            End If
        End If

        ' The reduced yield coefficient from the global shear ratio applies to the plastic moments
        ' only.
        CoefReduc = Mod_ProprietesSectionsLWO.CoefLimiteElasticiteReduite(CritVo)
        Dim WelTee As Double
        Dim zGTee As Double
        If ClasseSTop <= 2 Then
            '----------------------------------------
            ' Résistance plastique de la membrure supérieure seulement
            ' On fait comme si la membrure était toute seule
            ' On travaille avec les caractéristique géométriques brutes et avec la limite d'élasticité réduite
            ' ON NEGLIGE LE DEVERSEMENT
            '................... '
            If lRaidiG Then
                Call Mod_ProprietesSectionsLWO.ProprietesPlastiquesSectionTeRaidi(hOuv, MyBeam.SectionSup, myRaidiseur, True, dExC, FyAcier, e1, CoefReduc, 0, 1, zGTee, MRdTop)
                Call Mod_ProprietesSectionsLWO.ResistanceAxialPlastiqueTeRaidiLWO(MyBeam.SectionSup, hOuv, MyBeam.SectionSup.Bf, lRaidiG, True, myRaidiseur, True, dExC, FyAcier, e1, CritVo, NRdTop, zGTee)
            Else
                Call Mod_ProprietesSectionsLWO.ProprietesPlastiquesSectionTe(hEffTop, bTee, tf_T4out, Tw, Rc, FyAcier, CoefReduc, 0, 1, zGTeeTop, MRdTop)
                Call Mod_ProprietesSectionsLWO.ResistanceAxialPlastiqueTeLWO(MyBeam.SectionSup, hEffTopN, bTee, FyAcier, CritVo, NRdTop, zGTee)
            End If
            ' zGTeeTop ends with the centroid from the axial call, although the bending call set
            ' it first.
            zGTeeTop = zGTee

        ElseIf ClasseSTop >= 3 Then
            '-----------------------------------------
            ' Résistance élastique de la membrure supérieure seulement
            ' On fait comme si la membrure était toute seule'
            ' On travaille avec les caractéristique géométriques brutes et avec la limite d'élasticité réduite'
            ' ON NEGLIGE LE DEVERSEMENT'
            '.......................... '
            If lRaidiG Then
                Call Mod_ProprietesSectionsLWO.ProprietesElastiqueTeRaidiLWO(MyBeam.SectionSup, hEffTop, bTee, lRaidiG, True, MyBeam.Ouvertures.Item(iOuv).Raidisseur, True, dExC, AireTee, AireAcier, InertieTee, zGTee)
            Else
                Call Mod_ProprietesSectionsLWO.ProprietesElastiqueTeLWO(MyBeam.SectionSup, hEffTop, bTee, AireTee, InertieTee, zGTee)
            End If

            zGTeeTop = zGTee
            ' Détermination de la fibre la plus défavorisée
            WelTee = InertieTee / Math.Max(zGTee, hEffTop - zGTee)

            ' Elastic modulus from the inertia over the distance to the farther fibre, with the
            ' full design yield strength.
            MRdTop = WelTee * FyAcier * 1000000.0 / gammaM01

            If lRaidiG Then
                Call Mod_ProprietesSectionsLWO.ProprietesElastiqueTeRaidiLWO(MyBeam.SectionSup, hEffTopN, bTee, lRaidiG, True, MyBeam.Ouvertures.Item(iOuv).Raidisseur, True, dExC, AireTee, AireAcier, InertieTee, zGTee)
            Else
                Call Mod_ProprietesSectionsLWO.ProprietesElastiqueTeLWO(MyBeam.SectionSup, hEffTopN, bTee, AireTee, InertieTee, zGTee)
                AireAcier = AireTee

            End If

            ' e1 is the stiffener yield strength when stiffened. Without a stiffener AireAcier
            ' equals AireTee, so the e1 term is zero.
            NRdTop = (AireAcier * FyAcier + (AireTee - AireAcier) * e1) * 1000000.0 / gammaM01

            zGTeeTop = zGTee


        End If

        If ClasseSBot <= 2 Then
            '----------------------------------------
            ' Résistance plastique de la membrure inférieure seulement
            ' On fait comme si la membrure était toute seule
            ' On travaille avec les caractéristique géométriques brutes et avec la limite d'élasticité réduite
            ' ON NEGLIGE LE DEVERSEMENT
            ' ----------------------- '
            If lRaidiG Then
                Call Mod_ProprietesSectionsLWO.ProprietesPlastiquesSectionTeRaidi(hEq, MyBeam.SectionSup, myRaidiseur, True, dExC, FyAcier, e1, CoefReduc, 0, 1, zGTee, MRdBot)
                Call Mod_ProprietesSectionsLWO.ResistanceAxialPlastiqueTeRaidiLWO(MyBeam.SectionSup, hEq, MyBeam.SectionSup.Bf, lRaidiG, True, myRaidiseur, True, dExC, FyAcier, e1, CritVo, NRdBot, zGTee)
            Else
                Call Mod_ProprietesSectionsLWO.ProprietesPlastiquesSectionTe(hEffBot, bTee, tf_T4out, Tw, Rc, FyAcier, CoefReduc, 0, 1, zGTeeBot, MRdBot)
                Call Mod_ProprietesSectionsLWO.ResistanceAxialPlastiqueTeLWO(MyBeam.SectionSup, hEffBotN, bTee, FyAcier, CritVo, NRdBot, zGTee)
            End If
            zGTeeBot = zGTee

        ElseIf ClasseSBot >= 3 Then
            '-----------------------------------------
            ' Résistance élastique de la membrure inférieure seulement
            ' On fait comme si la membrure était toute seule
            ' On travaille avec les caractéristique géométriques brutes et avec la limite d'élasticité réduite
            ' ON NEGLIGE LE DEVERSEMENT
            ' ---------------------- '
            If lRaidiG Then
                Call Mod_ProprietesSectionsLWO.ProprietesElastiqueTeRaidiLWO(MyBeam.SectionSup, hEffBot, bTee, lRaidiG, True, MyBeam.Ouvertures.Item(iOuv).Raidisseur, True, dExC, AireTee, AireAcier, InertieTee, zGTee)
            Else
                Call Mod_ProprietesSectionsLWO.ProprietesElastiqueTeLWO(MyBeam.SectionSup, hEffBot, bTee, AireTee, InertieTee, zGTee)
            End If
            WelTee = InertieTee / Math.Max(zGTee, hEffBot - zGTee)

            MRdBot = WelTee * FyAcier * 1000000.0 / gammaM01

            If lRaidiG Then
                Call Mod_ProprietesSectionsLWO.ProprietesElastiqueTeRaidiLWO(MyBeam.SectionSup, hEffBotN, bTee, lRaidiG, True, MyBeam.Ouvertures.Item(iOuv).Raidisseur, True, dExC, AireTee, AireAcier, InertieTee, zGTee)
            Else
                Call Mod_ProprietesSectionsLWO.ProprietesElastiqueTeLWO(MyBeam.SectionSup, hEffBotN, bTee, AireTee, InertieTee, zGTee)
                AireAcier = AireTee

            End If

            NRdBot = (AireAcier * FyAcier + (AireTee - AireAcier) * e1) * 1000000.0 / gammaM01
            zGTeeBot = zGTee


        End If

    End Sub

    ''' <summary>
    ''' Composite Vierendeel check per opening. Steel chord resistances are obtained as in the steel
    ''' check, plus a slab contribution kA * MvcRd from the connectors over the opening. Chord axial
    ''' forces come from a plastic analysis of the composite section at the opening, scaled by MEd /
    ''' MplRd. The shear resistance is (2 MNtop + 2 MNbot + kA MvcRd) / LargeurEquivalente.
    ''' </summary>
    Private Sub CritereELUMixtes_OuverturesVierendeel(ByRef MyBeam As Cls_Beam, ByVal LDalleSec() As Double, ByVal EDalleSec() As Double, _
        ByVal iComb As Integer, ByVal iVerif As Integer, ByVal Moments() As Double, ByVal EffortsT(,) As Double, ByVal ProfileAireV As Double, ByVal FyAcier As Double)
        Dim AEq As Double
        Dim ClasseSBot As Integer
        Dim ClasseSTop As Integer
        Dim CritVie As Double
        Dim CritVo As Double
        Dim EpPart As Double
        Dim Fck As Double = MyBeam.Dalle.Beton.ResistanceCompression
        Dim GammaC As Double
        Dim GammaM0 As Double = MyBeam.Gamma.GammaM0
        GammaC = MyBeam.Gamma.GammaC
        Dim hEq As Double
        Dim HmInf As Double
        Dim HmSup As Double
        Dim iOuv As Integer
        Dim iSec As Integer
        Dim kA As Double
        Dim MEd_Ouv As Double
        Dim MplRd As Double
        Dim MRdBot As Double
        Dim MNRdBot As Double
        Dim MNRdTop As Double
        Dim MRdTop As Double
        Dim MvcRd As Double
        Dim NcRd As Double
        Dim NEdBot As Double
        Dim NEdTop As Double
        Dim NplBot As Double
        Dim NplSlab As Double
        Dim NplTop As Double
        Dim NRdBot As Double
        Dim NRdTop As Double
        Dim VEdD As Double
        Dim VEdG As Double
        Dim VRd As Double
        Dim zPNA As Double
        Dim zGTeeBot As Double
        Dim zGTeeTop As Double
        Dim dEpPart As Double

        For iOuv = 0 To MyBeam.Ouvertures.Count - 1
            AEq = MyBeam.Ouvertures.Item(iOuv).LargeurEquivalente
            ' The composite global check for this combination must already have stored this ratio.
            CritVo = MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.TabRatio(iComb, iOuv)
            iSec = MyBeam.SecOuv(iOuv)
            ' Résistance de la dalle au droit de l'ouverture
            Call ResistanceDalleSectionOuv(MyBeam, iOuv, LDalleSec, NcRd, EpPart)
            dEpPart = EpPart - EDalleSec(iSec)
            ' Propriétés des membrures acier et béton
            Call ProprietesMembruresAcierPourVierendeel(MyBeam, iOuv, FyAcier, CritVo, ClasseSTop, ClasseSBot, zGTeeTop, zGTeeBot, MRdTop, NRdTop, MRdBot, NRdBot)
            ' EpPart, the participating slab depth at the opening, is passed as the slab depth for
            ' the concrete chord.
            Call ProprietesMembrureBetonPourVierendel(MyBeam, iOuv, zGTeeTop, EpPart, kA, MvcRd)
            MEd_Ouv = Math.Abs(Moments(MyBeam.SecOuv(iOuv)))
            VEdG = Math.Abs(EffortsT(MyBeam.SecOuv(iOuv) - 1, 0))
            VEdD = Math.Abs(EffortsT(MyBeam.SecOuv(iOuv) + 1, 1))
            Call HauteursMembruresAcierLWO(MyBeam, iOuv, True, HmSup, HmInf)
            hEq = MyBeam.Ouvertures.Item(iOuv).HauteurEquivalente
            ' Efforts normaux dans les membrures
            Call Mod_ProprietesSections.MomentPlastiqueSectionOuv(1, 0, HmSup + hEq / 2, HmInf + hEq / 2, hEq, MyBeam.SectionSup, FyAcier, FyAcier, EpPart, LDalleSec(iSec), MyBeam.Dalle.Epaisseur - EpPart, Fck, GammaM0, GammaC, zPNA, MplRd, NplTop, NplBot, NplSlab)
            ' The plastic analysis measures tee depths to mid-height of the equivalent opening and
            ' returns MplRd with the top, bottom and slab forces. Chord forces scale with the
            ' moment: at MEd = MplRd / 2 each chord carries half its plastic-state force.
            NEdTop = Math.Abs(NplTop * MEd_Ouv / MplRd)
            NEdBot = Math.Abs(NplBot * MEd_Ouv / MplRd)
            Call InteractionMembruresPourVierendeel(MyBeam, iOuv, ClasseSTop, ClasseSBot, MRdTop, NRdTop, MRdBot, NRdBot, NEdTop, NEdBot, MNRdTop, MNRdBot)
            ' Each steel chord counts twice, one end moment at each side of the opening, while the
            ' slab term counts once.
            VRd = (2 * MNRdTop + 2 * MNRdBot + kA * MvcRd) / AEq
            CritVie = Math.Max(Math.Abs(VEdG), Math.Abs(VEdD)) / VRd

            MyBeam.VerificationsLWO(iVerif).ELU_OuvVierendeel.TabRatio(iComb, iOuv) = CritVie

            If CritVie > MyBeam.VerificationsLWO(iVerif).ELU_OuvVierendeel.RatioMax Then
                MyBeam.VerificationsLWO(iVerif).ELU_OuvVierendeel.RatioMax = CritVie
                MyBeam.VerificationsLWO(iVerif).ELU_OuvVierendeel.Indice.iCombinaison = iComb
                MyBeam.VerificationsLWO(iVerif).ELU_OuvVierendeel.Indice.iReference = iOuv
            End If
        Next iOuv

    End Sub
    ''' <summary>
    ''' Slab contribution to the Vierendeel resistance. kA is 1 when the effective opening width is
    ''' at most five times eW2, the top tee depth for the equivalent height; beyond that it falls
    ''' linearly, faster without double-sided stiffening. MvcRd is the connector resistance across
    ''' the opening width times an arm of slab thickness plus top tee centroid minus a quarter of
    ''' EpSlab.
    ''' </summary>
    Public Sub ProprietesMembrureBetonPourVierendel(ByRef MyBeam As Cls_Beam, ByVal iOuv As Integer, ByVal zGTeeTop As Double, ByVal EpSlab As Double, ByRef kA As Double, ByRef MvcRd As Double)
        Dim bEquiv As Double
        Dim dxG As Double
        Dim GammaV2 As Double
        Dim GammaVRd5 As Double
        Dim hEq As Double = MyBeam.Ouvertures.Item(iOuv).HauteurEquivalente
        bEquiv = MyBeam.Ouvertures.Item(iOuv).LargeurEffective
        Dim eW2 As Double
        Dim ep0 As Double
        Dim Diameter2 As Double
        Dim lRaidiG As Boolean = (MyBeam.Ouvertures.Item(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided)
        ep0 = MyBeam.Dalle.Epaisseur
        Dim ResConnexion As Double
        Dim xO As Double = MyBeam.Ouvertures.Item(iOuv).xPos
        Diameter2 = MyBeam.Ouvertures.Item(iOuv).Largeur
        Dim hs As Double = EpSlab / 2
        ' GammaV2 takes Gamma.GammaV and GammaVRd5 takes Gamma.GammaV2; they fill the two
        ' partial-factor positions of ResistanceConnexionEntreXPos.
        GammaV2 = MyBeam.Gamma.GammaV
        GammaVRd5 = MyBeam.Gamma.GammaV2
        ' GammaVRd1 coeff. partiel de sécurité ELS, ELU : eq. (8.64) NF EN 1994-1-1'
        ' GammaVRd2 coeff. partiel de sécurité ELS : eq. (8.66) NF EN 1994-1-1'

        dxG = MyBeam.Ouvertures.Item(iOuv).yPos - MyBeam.HauteurOri / 2

        eW2 = (MyBeam.HauteurOri - hEq) / 2 - dxG
        ' LargeurEffective = 1.2 and eW2 = 0.2 without a stiffener give 1.2 > 1.0, hence kA = 1 -
        ' 1.2 / 5 = 0.76.
        If bEquiv <= 5 * eW2 Then
            kA = 1
        ElseIf lRaidiG Then
            kA = 1 - bEquiv / (35 * eW2)
        Else
            kA = 1 - bEquiv / (25 * eW2)
        End If

        ' Résistance de la connexion au droit de l'ouverture
        ResConnexion = ResistanceConnexionEntreXPos(xO - Diameter2 / 2, xO + Diameter2 / 2, GammaV2, GammaVRd5, MyBeam.PorteeH, MyBeam.Dalle)
        MvcRd = ResConnexion * (ep0 + zGTeeTop - 0.5 * hs)

    End Sub
    ''' <summary>
    ''' Connector resistance between two abscissae, as the absolute difference of
    ''' ResistanceConnexionMixte at xPos2 and xPos1 with the last flag True. The order of the two
    ''' abscissae does not matter.
    ''' </summary>
    Public Function ResistanceConnexionEntreXPos(ByVal xPos1 As Double,
                                                 ByVal xPos2 As Double,
                                                 ByVal GammaVRd1 As Double,
                                                 ByVal GammaVRd2 As Double,
                                                 ByVal Portee As Double,
                                                 ByVal MyDalle As cls_Dalle) As Double

        Dim RdJS As Double
        Dim RcJS As Double
        Dim Rck As Double


        RdJS = ResistanceConnexionMixte(xPos1, Portee, MyDalle, GammaVRd1, GammaVRd2, False, True)
        RcJS = ResistanceConnexionMixte(xPos2, Portee, MyDalle, GammaVRd1, GammaVRd2, False, True)

        Rck = System.Math.Abs(RcJS - RdJS)

        ResistanceConnexionEntreXPos = Rck
    End Function
    ''' <summary>
    ''' Reduces each chord's bending resistance for axial force as MRd * (1 - (NEd / NRd)^n),
    ''' clipped at zero, with n = 2 for an unstiffened class 1-2 chord and n = 1 otherwise. The top
    ''' chord tests NonRaidie and the bottom tests DoubleSided, so a SingleSided opening gets n = 1
    ''' on top and the class rule at the bottom. NEd / NRd = 0.5 keeps 75% with n = 2 and 50% with n
    ''' = 1.
    ''' </summary>
    Private Sub InteractionMembruresPourVierendeel(ByVal MyBeam As Cls_Beam, ByVal iOuv As Integer, ByVal ClasseSTop As Integer, ByVal ClasseSBot As Integer, ByVal MRdTop As Double, ByVal NRdTop As Double, ByVal MRdBot As Double, ByVal NRdBot As Double, ByVal NEdTop As Double, ByVal NEdBot As Double, ByRef MNRdTop As Double, ByRef MNRdBot As Double)
        Dim assInt As Double
        Dim lRaidiG As Boolean
        lRaidiG = MyBeam.Ouvertures.Item(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
        If MyBeam.Ouvertures.Item(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.NonRaidie Then
            If ClasseSTop <= 2 Then
                assInt = 2
            Else
                assInt = 1
            End If
        Else
            assInt = 1
        End If
        ' When NEdTop exceeds NRdTop the bracket goes negative and Max returns zero bending
        ' resistance.
        MNRdTop = MRdTop * Math.Max(0, 1 - (NEdTop / NRdTop) ^ assInt)

        If Not lRaidiG Then
            If ClasseSBot <= 2 Then
                assInt = 2
            Else
                assInt = 1
            End If
        Else
            assInt = 1
        End If
        MNRdBot = MRdBot * Math.Max(0, 1 - (NEdBot / NRdBot) ^ assInt)

    End Sub

    ''' <summary>
    ''' Depths of the tees above (HmSup) and below (HmInf) an opening, from its actual or equivalent
    ''' height and the offset of its centre from mid-height. HauteurOri = 0.6, height 0.3 and yPos =
    ''' 0.25 give yGOuv = -0.05, HmSup = 0.2 and HmInf = 0.1.
    ''' </summary>
    Private Sub HauteursMembruresAcierLWO(ByVal MyBeam As Cls_Beam, ByVal iOuv As Integer, ByVal lHEquivalent As Boolean, ByRef HmSup As Double, ByRef HmInf As Double)
        Dim HtotOuv As Double
        Dim yGOuv As Double
        If lHEquivalent Then
            HtotOuv = MyBeam.Ouvertures.Item(iOuv).HauteurEquivalente
        Else
            HtotOuv = MyBeam.Ouvertures.Item(iOuv).Hauteur
        End If
        yGOuv = MyBeam.Ouvertures.Item(iOuv).yPos - MyBeam.HauteurOri / 2
        HmSup = (MyBeam.HauteurOri - HtotOuv) / 2 - yGOuv
        HmInf = (MyBeam.HauteurOri - HtotOuv) / 2 + yGOuv
    End Sub
    ''' <summary>
    ''' Buckling of the web beside an isolated opening under its share of vertical shear. The shear
    ''' at the opening section is split between the two tees by their shear areas, and the larger
    ''' share is checked. The vertical-stiffener model applies when the longitudinal stiffener is
    ''' SingleSided and lRaidissageVertical is set; it checks the stiffener plus a web strip of 15
    ''' epsilon Tw^2 as a column with curve c. Otherwise a web strip of height HeffS buckles with
    ''' curve a.
    ''' </summary>
    Private Sub CritereELUOuverturesLWOFlambementMontantIsole(ByRef MyBeam As Cls_Beam, _
       ByVal iComb As Integer, ByVal iVerif As Integer, ByVal Moments() As Double, ByVal EffortsT(,) As Double, ByVal ProfileAireV As Double, ByVal FyAcier As Double)
        Dim AreaR11top As Double
        Dim AireCisaillementD As Double
        Dim AireCisaillementG As Double
        Dim HeffS As Double
        Dim EcRbu7 As Double
        Dim epsA As Double
        Dim yReg As Double
        Dim GammaM1 As Double = MyBeam.Gamma.GammaM1
        Dim HO5s As Double
        Dim HO3s As Double
        Dim HUOuv As Double
        Dim iOuv As Integer
        Dim InertieRaid As Double
        Dim CoefReduction As Double
        Dim Lamda7 As Double
        Dim Elancement As Double
        Dim lSLRaidissageVertical As Boolean
        Dim LRaidiss As struc_Raidisseur
        Dim NcrRaid As Double
        Dim MERM2 As Double
        Dim VEdAcier As Double
        Dim VbUvPlR7 As Double
        Dim tw As Double
        Dim VEd5s As Double
        Dim VEdD As Double
        Dim VEdG As Double
        Dim VEd3s As Double
        Dim yRsSL As Double

        For iOuv = 0 To MyBeam.Ouvertures.Count - 1
            '---------------------------------------
            ' Flambement du montant sollicité par le cisaillement vertical
            '******************************************

            lSLRaidissageVertical = (MyBeam.Ouvertures.Item(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.SingleSided) And MyBeam.Ouvertures.Item(iOuv).lRaidissageVertical

            HUOuv = MyBeam.Ouvertures.Item(iOuv).Hauteur
            yReg = MyBeam.Ouvertures.Item(iOuv).yPos - MyBeam.HauteurOri / 2
            HO3s = (MyBeam.HauteurOri - HUOuv) / 2 - yReg
            HO5s = (MyBeam.HauteurOri - HUOuv) / 2 + yReg

            AireCisaillementG = Mod_ProprietesSectionsLWO.AireCisaillementTe(MyBeam.SectionSup, HO3s)
            AireCisaillementD = Mod_ProprietesSectionsLWO.AireCisaillementTe(MyBeam.SectionSup, HO5s)
            ' Both shear columns of the opening's own section are read (offsets 0), unlike the
            ' Vierendeel check, which reads the neighbouring sections.
            VEdG = Math.Abs(EffortsT(MyBeam.SecOuv(iOuv) - 0, 0))
            VEdD = Math.Abs(EffortsT(MyBeam.SecOuv(iOuv) + 0, 1))
            VEd3s = Math.Max(VEdG, VEdD) * AireCisaillementG / (AireCisaillementG + AireCisaillementD)
            VEd5s = Math.Max(VEdG, VEdD) * AireCisaillementD / (AireCisaillementG + AireCisaillementD)
            VEdAcier = Math.Max(Math.Abs(VEd3s), Math.Abs(VEd5s))

            ' A longitudinal stiffener extends the effective height by aVs, capped at three
            ' quarters of the opening height. H = 0.3 with aVs = 0.1 gives min(0.25, 0.225) =
            ' 0.225.
            If MyBeam.Ouvertures.Item(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.SingleSided Or MyBeam.Ouvertures.Item(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided Then
                HeffS = Math.Min(0.5 * HUOuv + MyBeam.Ouvertures.Item(iOuv).Raidisseur.aVs, 0.75 * HUOuv)
            Else
                HeffS = 0.5 * HUOuv
            End If

            If Not lSLRaidissageVertical Then
                Lamda7 = PI * Sqrt(EYOUNG / FyAcier)

                Select Case MyBeam.Ouvertures.Item(iOuv).Shape
                    Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                        ' Rectangular openings use 3.5 times the height: H = 0.3, Tw = 0.01 and
                        ' FyAcier = 355 give 1.05 / 0.01 / 76.4, a slenderness of 1.37.
                        Elancement = 2.4 * HUOuv / MyBeam.SectionSup.Tw / Lamda7
                    Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                        Elancement = 3.5 * HUOuv / MyBeam.SectionSup.Tw / Lamda7
                End Select
                CoefReduction = CourbeReductionA(Elancement)
                VbUvPlR7 = CoefReduction * HeffS * MyBeam.SectionSup.Tw * FyAcier * 1000000.0 / GammaM1
                EcRbu7 = VEdAcier / VbUvPlR7
            Else
                ' Montant avec raidisseur vertical
                epsA = Math.Sqrt(235 / FyAcier)

                LRaidiss = MyBeam.Ouvertures.Item(iOuv).Raidisseur
                tw = MyBeam.SectionSup.Tw
                ' Stiffener column: stiffener area plus a web strip of 15 epsilon Tw^2. yRsSL is
                ' the centroid offset from the web axis, and InertieRaid the inertia about that
                ' centroid by the parallel-axis rule.
                AreaR11top = LRaidiss.bSl * LRaidiss.tSl + 15 * epsA * tw ^ 2
                yRsSL = LRaidiss.bSl * LRaidiss.tSl * (LRaidiss.bSl + tw) / (2 * AreaR11top)
                InertieRaid = (LRaidiss.bSl ^ 3 * LRaidiss.tSl + 15 * epsA * tw ^ 4) / 12 + LRaidiss.bSl * LRaidiss.tSl * ((LRaidiss.bSl + tw) / 2 - yRsSL) ^ 2 + 15 * epsA * tw ^ 2 * yRsSL ^ 2
                ' MERM2 is the squash load before the 1e6 scaling; its ratio to NcrRaid gives the
                ' column slenderness.
                MERM2 = AreaR11top * FyAcier
                NcrRaid = 2072616.924228765 * InertieRaid / HUOuv ^ 2
                Elancement = Math.Sqrt(MERM2 / NcrRaid)
                CoefReduction = CourbeReductionC(Elancement)

                ' Critère sur le montant
                VbUvPlR7 = CoefReduction * MERM2 * 1000000.0 / GammaM1
                EcRbu7 = VEdAcier / VbUvPlR7
            End If

            MyBeam.VerificationsLWO(iVerif).ELU_OuvFlambWeb.TabRatio(iComb, iOuv) = EcRbu7
            If EcRbu7 > MyBeam.VerificationsLWO(iVerif).ELU_OuvFlambWeb.RatioMax Then
                MyBeam.VerificationsLWO(iVerif).ELU_OuvFlambWeb.RatioMax = EcRbu7
                MyBeam.VerificationsLWO(iVerif).ELU_OuvFlambWeb.Indice.iCombinaison = iComb
                MyBeam.VerificationsLWO(iVerif).ELU_OuvFlambWeb.Indice.iReference = iOuv
            End If
        Next iOuv

    End Sub
    ''' <summary>
    ''' Steel-only checks of every calculation section that is not an opening: bending by section
    ''' class, plastic shear, bending-shear interaction above a shear ratio of 0.5, shear buckling
    ''' and its interaction with bending. A section next to an opening takes only the shear on its
    ''' side away from the opening.
    ''' </summary>
    Private Sub CritereELU_LWOSectionsBrutes(ByRef MyBeam As Cls_Beam, ByVal iComb As Integer, ByVal iVerif As Integer, ByVal Moments() As Double, ByVal EffortsT(,) As Double, ByVal ProfileAireV As Double, ByVal FyAcier As Double)
        Dim Classe1 As Integer
        Dim ClasseS As Integer
        Dim Classe21 As Integer
        Dim CritM As Double
        Dim CritMV As Double
        Dim CritereMVsb As Double
        Dim CritV As Double
        Dim CritereVb As Double
        Dim GammaM0 As Double
        Dim GammaM1 As Double
        Dim iSec As Integer
        Dim lOuvDroite As Boolean
        Dim lOuvGauche As Boolean
        Dim MEd As Double
        Dim MelRd As Double
        Dim MplRd As Double
        Dim MRd As Double
        Dim NEd As Double
        Dim Racine3 As Double = Math.Sqrt(3)
        NEd = 0
        '------------
        ' Verifications
        '------------
        ' Coefficients partiels considérés :
        GammaM0 = MyBeam.Gamma.GammaM0
        GammaM1 = MyBeam.Gamma.GammaM1
        Dim VEd As Double
        Dim VplRd As Double
        Dim Wel As Double
        ' Resistances are computed once, because all gross sections share the same profile and the
        ' axial force is taken as zero.
        Dim Wpls As Double = MyBeam.SectionSup.ModulePlastiqueYYProfile
        Wel = MyBeam.SectionSup.ModuleElastiqueYYProfile
        ' Résistances plastique et élastique à la flexion
        MplRd = Wpls * FyAcier * 1000000.0 / GammaM0
        MelRd = Wel * FyAcier * 1000000.0 / GammaM0
        ' Résistance au cisaillement
        VplRd = ProfileAireV * FyAcier * 1000000.0 / Racine3 / GammaM0

        For iSec = 0 To MyBeam.nSec - 1
            If MyBeam.tSec(iSec) <> Cls_Beam.Enu_TypeSection.Ouverture Then
                lOuvDroite = False
                lOuvGauche = False
                If iSec > 0 AndAlso MyBeam.tSec(iSec - 1) = Cls_Beam.Enu_TypeSection.Ouverture Then
                    lOuvGauche = True
                End If
                If iSec < MyBeam.nSec - 1 AndAlso MyBeam.tSec(iSec + 1) = Cls_Beam.Enu_TypeSection.Ouverture Then
                    lOuvDroite = True
                End If
                MEd = Math.Abs(Moments(iSec))
                ' A section with an opening on its right takes column 0, one with an opening on
                ' its left takes column 1, and any other section takes the larger of the two.
                If lOuvDroite Then
                    VEd = Math.Abs(EffortsT(iSec, 0))
                ElseIf lOuvGauche Then
                    VEd = Math.Abs(EffortsT(iSec, 1))
                Else
                    VEd = Math.Max(Math.Abs(EffortsT(iSec, 0)), Math.Abs(EffortsT(iSec, 1)))
                End If
                ' Classified with the section moment and zero axial force; the worse class result
                ' governs.
                Call ClasseSectionBruteProf(MEd, NEd, MyBeam.SectionSup, FyAcier, GammaM0, False, Classe1, Classe21)
                ClasseS = Max(Classe1, Classe21)
                Select Case ClasseS
                    Case 1, 2
                        MRd = MplRd
                    Case 3
                        MRd = MelRd
                    Case 4
                        MsgBox("CritereELU_LWOSectionsBrutes - Classe 4 à programmer")
                End Select
                ' Flexion
                CritM = MEd / MRd
                MyBeam.VerificationsLWO(iVerif).ELU_BrutM.TabRatio(iComb, iSec) = CritM
                If CritM > MyBeam.VerificationsLWO(iVerif).ELU_BrutM.RatioMax Then
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutM.RatioMax = CritM
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutM.Indice.iCombinaison = iComb
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutM.Indice.iReference = iSec
                End If
                ' Cisaillement
                CritV = VEd / VplRd
                MyBeam.VerificationsLWO(iVerif).ELU_BrutV.TabRatio(iComb, iSec) = CritV
                If CritV > MyBeam.VerificationsLWO(iVerif).ELU_BrutV.RatioMax Then
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutV.RatioMax = CritV
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutV.Indice.iCombinaison = iComb
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutV.Indice.iReference = iSec
                End If
                ' Interaction flexion - cisaillement
                If CritV > 0.5 Then
                    ' Up to half the plastic shear resistance the bending resistance is not
                    ' reduced, so CritMV equals CritM.
                    MRd = ResistanceInteractionMV(MyBeam.SectionSup, Wpls, CritV, FyAcier, GammaM0)
                    CritMV = MEd / MRd
                Else
                    CritMV = CritM
                End If
                MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.TabRatio(iComb, iSec) = CritMV
                If CritMV > MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.RatioMax Then
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.RatioMax = CritMV
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.Indice.iCombinaison = iComb
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.Indice.iReference = iSec
                End If
                ' Voilement par cisaillement
                Call CheckVoilementCisaillement(MyBeam.SectionSup, FyAcier, GammaM1, VEd, CritereVb)
                MyBeam.VerificationsLWO(iVerif).ELU_BrutVb.TabRatio(iComb, iSec) = CritereVb
                If CritereVb > MyBeam.VerificationsLWO(iVerif).ELU_BrutVb.RatioMax Then
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutVb.RatioMax = CritereVb
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutVb.Indice.iCombinaison = iComb
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutVb.Indice.iReference = iSec
                End If
                ' Interaction with shear buckling is evaluated only above a shear-buckling ratio
                ' of 0.5; otherwise it is stored as zero.
                If CritereVb > 0.5 Then
                    Call CheckInteractionMVoilementCisaillement(MyBeam.SectionSup, FyAcier, MEd, GammaM1, CritereVb, CritereMVsb)
                Else
                    CritereMVsb = 0
                End If
                MyBeam.VerificationsLWO(iVerif).ELU_BrutMVb.TabRatio(iComb, iSec) = CritereMVsb
                If CritereMVsb > MyBeam.VerificationsLWO(iVerif).ELU_BrutMVb.RatioMax Then
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutMVb.RatioMax = CritereMVsb
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutMVb.Indice.iCombinaison = iComb
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutMVb.Indice.iReference = iSec
                End If
            End If
        Next iSec
    End Sub
    ''' <summary>
    ''' Bending resistance reduced for shear. The plastic modulus is blended with a flange-based
    ''' term using the coefficient that CoefLimiteElasticiteReduite returns for CritV; Abf is the
    ''' flange area outside web and fillet. The result is multiplied by the design yield strength.
    ''' </summary>
    Public Function ResistanceInteractionMV(ByVal MySection As Cls_Section, ByVal WplProfile As Double, ByVal CritV As Double, ByVal FyAcier As Double, ByVal GammaM0 As Double) As Double
        Dim Abf As Double
        Dim etaF As Double
        Dim dbf2 As Double
        Dim CoefLimEla As Double
        Dim Wplfy As Double
        Dim dMvl As Double

        Abf = (MySection.Bf - MySection.Tw - MySection.Rc) * MySection.Tf
        etaF = (4 * MySection.Bf - 3 * (MySection.Tw + 2 * MySection.Rc)) / 1 / (8 * MySection.Bf)
        dbf2 = MySection.Ht - 2 * etaF * MySection.Tf
        CoefLimEla = Mod_ProprietesSectionsLWO.CoefLimiteElasticiteReduite(CritV)
        Wplfy = WplProfile * (1 - CoefLimEla) + CoefLimEla * Abf * dbf2
        dMvl = Wplfy * FyAcier * 1000000.0 / GammaM0
        ResistanceInteractionMV = dMvl
    End Function
    ''' <summary>
    ''' Interaction of bending and shear buckling, evaluated only when the shear-buckling ratio
    ''' exceeds 0.5 and the moment exceeds the flanges' plastic moment: MEd / Mbwrd + (1 - MfRd /
    ''' Mbwrd) * (2 CritereVb - 1)^2, and zero otherwise. CritereVb = 0.75 gives a shear term of (1
    ''' - MfRd / Mbwrd) * 0.25.
    ''' </summary>
    Private Sub CheckInteractionMVoilementCisaillement(ByVal MySection As Cls_Section, ByVal FyAcier As Double, ByVal MEd As Double, ByVal GammaM1 As Double, ByVal CritereVb As Double, ByRef CritereMVsb As Double)
        Dim Mfrd As Double
        Dim Mbwrd As Double

        Call MomentPlastiqueBruteMfRd(MySection, True, FyAcier, 1, Mfrd)

        If CritereVb > 0.5 And Math.Abs(MEd) > Mfrd Then
            Call MomentPlastiqueBruteWebMpRd(MySection, True, FyAcier, 1, Mbwrd)
            CritereMVsb = MEd / Mbwrd + (1 - Mfrd / Mbwrd) * (2 * CritereVb - 1) ^ 2
        Else
            CritereMVsb = 0
        End If
    End Sub
    ''' <summary>
    ''' Shear buckling of the gross web. The web height Ht - 2 Tf over Tw is compared with 72
    ''' epsilon / eta, with eta from the program options. Only above that limit is a resistance
    ''' computed, from the slenderness (hw / tw) / (86.4 epsilon) and CourbeReductionShear. With Ht
    ''' = 0.6, Tf = 0.02, Tw = 0.008, FyAcier = 355 and eta = 1.2, hw / tw = 70 exceeds 48.8, and
    ''' the slenderness is about 1.0.
    ''' </summary>
    Private Sub CheckVoilementCisaillement(ByVal MySection As Cls_Section, ByVal FyAcier As Double, ByVal GammaM1 As Double, ByVal VEd As Double, ByRef CritereVb As Double)
        Dim Eta As Double
        Dim RacTrois As Double
        Dim d As Double
        Dim b As Double
        Dim Tw As Double
        Dim tf As Double
        Dim Ep2 As Double
        Dim Kw As Double
        Dim VbRd As Double
        Dim Lambda7 As Double
        Dim AreaW7 As Double
        Dim Epsilon As Double
        Dim Azlim As Double
        Dim ChiW7 As Double

        Eta = OptionsLogiciel.EtaShearBuckling
        RacTrois = Math.Sqrt(3)
        With MySection
            d = .Ht
            b = .Bf
            tf = .Tf
            Tw = .Tw
            Ep2 = .Rc
        End With
        Epsilon = Math.Sqrt(235 / FyAcier)
        AreaW7 = d - 2 * tf
        Lambda7 = AreaW7 / Tw
        Azlim = 72 * Epsilon / Eta
        If Lambda7 > Azlim Then
            ' Il faut vérifier le cisaillement
            Kw = Lambda7 / (86.4 * Epsilon)
            ChiW7 = CourbeReductionShear(Kw, Eta, False)
            VbRd = ChiW7 * AreaW7 * Tw * FyAcier * 1000000.0 / RacTrois / GammaM1
            CritereVb = VEd / VbRd
        Else
            CritereVb = 0
        End If
    End Sub
    ''' <summary>
    ''' Degree of shear connection for one combination at its governing section: mid-span when the
    ''' moment is constant, otherwise the section of maximum moment. It is the connector resistance
    ''' at that abscissa, the smaller of two evaluations, divided by the smaller of the concrete
    ''' resistance over the effective width and the steel resistance from
    ''' CalculResistanceAcierOuvertureLWO.
    ''' </summary>
    Private Sub CheckDegreConnexionLWO(ByVal MyBeam As Cls_Beam, ByVal Moments() As Double, ByVal CoefGammaM As Double, ByVal CoefGammaC As Double, ByVal CoefGammaVRd1 As Double, ByVal CoefGammaVRd2 As Double, ByRef DegreConnexion As Double, ByRef iSecMax As Integer)
        Dim UltraSec1 As Double
        Dim ResbCQ As Double
        Dim iSec As Integer
        Dim Beff As Double
        Dim MomSec As Double = 0

        '-------------------------------------------
        ' Détermination de la section d'abscisse xPos sous sollicitation max
        '-------------------------------------------
        If EstMomentConstant(Moments, MyBeam.nSec) Then
            MomSec = Moments(0)
            iSec = IndiceSectionMiPortee(MyBeam.xSec, MyBeam.PorteeH, MyBeam.nSec)
        Else
            iSec = IndiceSectionMomentMax(MyBeam, Moments, False)
            MomSec = Moments(iSec)
        End If
        ' A governing moment below 0.01 returns early and leaves DegreConnexion and iSecMax as the
        ' caller passed them.
        If MomSec < 0.01 Then
            Exit Sub
        End If
        Dim ResSlRed As Double
        Dim RdJS As Double
        Dim RkJS As Double
        Dim xPos As Double = MyBeam.xSec(iSec)
        Beff = LargeurParticipanteMixte(xPos, MyBeam.PorteeH, MyBeam)

        ' Calcul de l'effort d'un groupe de goujons
        RkJS = ResistanceConnexionMixte(xPos, MyBeam.PorteeH, MyBeam.Dalle, CoefGammaVRd1, CoefGammaVRd2, False, True)
        RdJS = ResistanceConnexionMixte(xPos, MyBeam.PorteeH, MyBeam.Dalle, CoefGammaVRd1, CoefGammaVRd2, False, False)
        ResSlRed = Min(RkJS, RdJS)
        ' Calcul des résistances Nc et Nsa
        ResbCQ = CalculResistanceBeton(xPos, Beff, MyBeam.Dalle, CoefGammaC)
        ' Zero reduction factors give the full steel resistance.
        UltraSec1 = CalculResistanceAcierOuvertureLWO(MyBeam, CoefGammaM, 0, 0)

        ' Calcul du degré de connexion
        DegreConnexion = ResSlRed / Min(UltraSec1, ResbCQ)
        iSecMax = iSec

    End Sub

    ''' <summary>
    ''' Axial resistance of the steel beam as the sum of its top and bottom tees, each with its own
    ''' yield strength from LimitesFy and reduced by (1 - RauSup) or (1 - RauInf), divided by
    ''' CoefGammaM. The top tee depth is HauteurOri minus HMembInfOri and the bottom tee depth is
    ''' HMembInfOri.
    ''' </summary>
    Public Function CalculResistanceAcierOuvertureLWO(ByVal MyBeam As Cls_Beam, ByVal CoefGammaM As Double, ByVal RauSup As Double, ByVal RauInf As Double) As Double

        Dim eaINF As Double
        Dim eaSup As Double
        Dim FyAcierINf As Double
        Dim FyAcierSup As Double

        MyBeam.LimitesFy(FyAcierSup, FyAcierINf)
        Dim ht3 As Double
        Dim ht1 As Double = MyBeam.HauteurOri - MyBeam.HMembInfOri
        ht3 = MyBeam.HMembInfOri

        eaSup = MyBeam.SectionSup.AireSectionTe(ht1)
        eaINF = MyBeam.SectionInf.AireSectionTe(ht3)
        Dim NadINF As Double
        Dim Nad As Double = eaSup * (1 - RauSup) * FyAcierSup * 1000 * 1000
        NadINF = eaINF * (1 - RauInf) * FyAcierINf * 1000 * 1000

        ' Calcul de la résistance de l'acier à l'emplacement de l'ouverture
        CalculResistanceAcierOuvertureLWO = (Nad + NadINF) / CoefGammaM
    End Function

    ''' <summary>
    ''' Composite checks of the sections without openings. Bending uses the composite section with
    ''' the slab depth from EDalleSec when lDegreConnexion is set and the full resistant depth
    ''' otherwise. Shear, shear buckling and, above a shear ratio of 0.5, the bending-shear
    ''' interaction are checked on the steel profile alone; up to 0.5 the interaction ratio is the
    ''' composite bending ratio. The shear side next to openings is chosen as in the steel-only
    ''' version.
    ''' </summary>
    Private Sub CritereELUMixtes_LWOSectionsBrutes(ByRef MyBeam As Cls_Beam,
                                                   ByVal iComb As Integer,
                                                   ByVal LDalleSec() As Double,
                                                   ByVal EDalleSec() As Double,
                                                   ByVal lDegreConnexion As Boolean,
                                                   ByVal iVerif As Integer,
                                                   ByVal Moments() As Double,
                                                   ByVal EffortsT(,) As Double,
                                                   ByVal ProfileAireV As Double,
                                                   ByVal FyAcier As Double)
        Dim ClasseS As Integer
        Dim CritM As Double
        Dim CritMV As Double
        Dim CritMVb As Double
        Dim CritV As Double
        Dim CritVb As Double
        Dim EDalle As Double
        Dim EpRes As Double
        Dim Fck As Double
        Dim GammaC As Double
        Dim GammaM0 As Double
        Dim GammaM1 As Double
        Dim iSec As Integer
        Dim lOuvDroite As Boolean
        Dim lOuvGauche As Boolean
        Dim MEd As Double
        Dim NEd As Double
        Dim Racine3 As Double = Math.Sqrt(3)
        NEd = 0
        '------------
        ' Verifications
        '------------
        ' Coefficients partiels considérés :
        GammaM0 = MyBeam.Gamma.GammaM0
        GammaM1 = MyBeam.Gamma.GammaM1
        GammaC = MyBeam.Gamma.GammaC
        Dim VEd As Double
        Dim VplRd As Double = ProfileAireV * FyAcier * 1000000.0 / Racine3 / GammaM0
        EpRes = MyBeam.Dalle.EpaisseurResistante()
        Fck = MyBeam.Dalle.Beton.ResistanceCompression
        Dim xPos As Double
        Dim zDalle As Double

        For iSec = 0 To MyBeam.nSec - 1
            If MyBeam.tSec(iSec) <> Cls_Beam.Enu_TypeSection.Ouverture Then
                If lDegreConnexion Then
                    EDalle = EDalleSec(iSec)
                Else
                    EDalle = EpRes
                End If
                ' zDalle is the part of the slab thickness not counted in the depth EDalle.
                zDalle = MyBeam.Dalle.Epaisseur - EDalle
                xPos = MyBeam.xSec(iSec)
                lOuvDroite = False
                lOuvGauche = False
                If iSec > 0 AndAlso MyBeam.tSec(iSec - 1) = Cls_Beam.Enu_TypeSection.Ouverture Then
                    lOuvGauche = True
                End If
                If iSec < MyBeam.nSec - 1 AndAlso MyBeam.tSec(iSec + 1) = Cls_Beam.Enu_TypeSection.Ouverture Then
                    lOuvDroite = True
                End If
                MEd = Math.Abs(Moments(iSec))
                If lOuvDroite Then
                    VEd = Math.Abs(EffortsT(iSec, 0))
                ElseIf lOuvGauche Then
                    VEd = Math.Abs(EffortsT(iSec, 1))
                Else
                    VEd = Math.Max(Math.Abs(EffortsT(iSec, 0)), Math.Abs(EffortsT(iSec, 1)))
                End If
                ' Flexion de la section mixte
                Call CheckFlexionSectionBruteMixteLWO(MyBeam, MyBeam.SectionSup, FyAcier, False, False, 1, 1, LDalleSec(iSec), EDalle, zDalle, Fck, GammaM0, GammaC, MEd, 0, 0, CritM, ClasseS)
                ' CritM and the class came from a non-fire call with temperature factors 1 and
                ' zero axial forces.
                MyBeam.VerificationsLWO(iVerif).ELU_BrutM.TabRatio(iComb, iSec) = CritM
                If CritM > MyBeam.VerificationsLWO(iVerif).ELU_BrutM.RatioMax Then
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutM.RatioMax = CritM
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutM.Indice.iCombinaison = iComb
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutM.Indice.iReference = iSec
                End If
                ' Cisaillement
                CritV = VEd / VplRd
                MyBeam.VerificationsLWO(iVerif).ELU_BrutV.TabRatio(iComb, iSec) = CritV
                If CritV > MyBeam.VerificationsLWO(iVerif).ELU_BrutV.RatioMax Then
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutV.RatioMax = CritV
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutV.Indice.iCombinaison = iComb
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutV.Indice.iReference = iSec
                End If
                ' Interaction flexion - cisaillement, as in the steel-only check
                If CritV > 0.5 Then
                    CritMV = MEd / ResistanceInteractionMV(MyBeam.SectionSup, MyBeam.SectionSup.ModulePlastiqueYYProfile, CritV, FyAcier, GammaM0)
                Else
                    CritMV = CritM
                End If
                MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.TabRatio(iComb, iSec) = CritMV
                If CritMV > MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.RatioMax Then
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.RatioMax = CritMV
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.Indice.iCombinaison = iComb
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.Indice.iReference = iSec
                End If
                ' Voilement par cisaillement
                Call CheckVoilementCisaillement(MyBeam.SectionSup, FyAcier, GammaM1, VEd, CritVb)
                MyBeam.VerificationsLWO(iVerif).ELU_BrutVb.TabRatio(iComb, iSec) = CritVb
                If CritVb > MyBeam.VerificationsLWO(iVerif).ELU_BrutVb.RatioMax Then
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutVb.RatioMax = CritVb
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutVb.Indice.iCombinaison = iComb
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutVb.Indice.iReference = iSec
                End If
                If CritVb > 0.5 Then
                    MsgBox("CritereELUMixtes_LWOSectionsBrutes - A COMPLETER")
                Else
                    CritMVb = 0
                End If
                MyBeam.VerificationsLWO(iVerif).ELU_BrutMVb.TabRatio(iComb, iSec) = CritMVb
                If CritMVb > MyBeam.VerificationsLWO(iVerif).ELU_BrutMVb.RatioMax Then
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutMVb.RatioMax = CritMVb
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutMVb.Indice.iCombinaison = iComb
                    MyBeam.VerificationsLWO(iVerif).ELU_BrutMVb.Indice.iReference = iSec
                End If
            End If
        Next iSec
    End Sub

    ''' <summary>
    ''' Adapts the general composite bending check to a doubly symmetric profile by passing the same
    ''' half-height, flange, web, fillet and yield values for the top and bottom parts. The extra
    ''' lCas5 output is discarded.
    ''' </summary>
    Public Sub CheckFlexionSectionBruteMixteLWO(ByVal MyBeam As Cls_Beam,
                                             ByVal MySection As Cls_Section,
                                         ByVal FyProfile As Double,
                                         ByVal lIncendie As Boolean,
                                         ByVal lTemp As Boolean,
                                         ByVal kyTemp As Double,
                                         ByVal kyTempCl4 As Double,
                                         ByVal LDalle As Double,
                                         ByVal EDalle As Double,
                                         ByVal zDalle As Double,
                                         ByVal Fck As Double,
                                         ByVal CoefGammaM As Double,
                                         ByVal CoefGammaC As Double,
                                         ByVal MEd As Double,
                                         ByVal NEdG As Double,
                                         ByVal NEdD As Double,
                                         ByRef GammaMw As Double,
                                         ByRef ClasseS As Integer)
        Dim lCas5 As Boolean
        Mod_Verifications.CheckFlexionSectionBruteMixte(MyBeam,
                                        MySection.Ht / 2,
                                        MySection.Ht / 2,
                                        MySection.Bf, MySection.Bf,
                                        MySection.Tf, MySection.Tf,
                                        MySection.Tw, MySection.Tw,
                                        MySection.Rc, MySection.Rc,
                                        FyProfile, FyProfile,
                                        lIncendie, lTemp,
                                        kyTemp, kyTempCl4, LDalle,
                                        EDalle, zDalle, Fck,
                                        CoefGammaM, CoefGammaC,
                                        MEd, NEdG, NEdD,
                                        GammaMw, ClasseS, lCas5)
    End Sub

End Module
