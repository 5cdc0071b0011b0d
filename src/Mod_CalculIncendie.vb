''' <summary>
''' Shared state for the fire calculation. The three 13-entry reduction tables hold factors at 0,
''' 100 … 1200 °C. The public heating parameters below feed the thermal step. GestionCalculIncendie
''' is the entry point and has to run first: it sets kRayonnement and resets the VerificationsFeu
''' results. The per-combination routines then lower those results, and TraitementFeu turns them
''' into critical temperatures and durations.
''' </summary>
Module Mod_CalculIncendie

    'Tableau des valeurs de Ky(T,)
    Dim KYTETA() As Double = New Double() {1, 1, 1, 1, 1, 0.78, 0.47, 0.23, 0.11, 0.06, 0.04, 0.02, 0}

    'Tableau des valeurs de Ke(T) (selon ENV1993.1.2)
    Dim KETETA() As Double = New Double() {1, 1, 0.9, 0.8, 0.7, 0.6, 0.31, 0.13, 0.09, 0.0675, 0.045, 0.0225, 0} '=> 12 interval de 100°

    'Tableau des valeurs de Kp(T) (pour le déversement en classe 4)
    Dim KPTETA() As Double = New Double() {1, 1, 0.89, 0.78, 0.65, 0.53, 0.3, 0.13, 0.07, 0.05, 0.03, 0.02, 0}

    'Valeur du coefficient de réduction du rayonnement
    Dim kRayonnement As Double

    'Convection entre poutre et fumées
    Public TEMPREFDEFAULT As Double = 20
    ''' <summary>
    ''' Starting steel temperature of the heating loop and lower bound of every bisection. It is
    ''' also the answer InverseReduction gives for a factor of 1 or more. It takes its value from
    ''' TEMPREFDEFAULT once, when the module is initialised, so a later change to TEMPREFDEFAULT
    ''' does not reach it.
    ''' </summary>
    Public TempRef As Double = TEMPREFDEFAULT

    'Courbe nominale
    Public Const TEMPMAXI As Double = 1200

    'Radiation
    Public CTEBOLTZMANN As Double = 0.000000056704

    ''' <summary>
    ''' Default time step of the heating loop. CourbeNormaliseeFeu divides elapsed time by 60 to get
    ''' minutes, so time in this module is counted in seconds.
    ''' </summary>
    Public Const INCREMENTTDEFAULT As Double = 1
    ''' <summary>
    ''' Step actually used. It both advances the clock in RechercheDureeEchauffement and scales
    ''' every temperature increment in IncrementTemperature, so changing it keeps the two
    ''' consistent. With 1 s the loop may take up to 36000 passes before its cap stops it.
    ''' </summary>
    Public IncrementT As Double = INCREMENTTDEFAULT

    Public Const CONVECTIONACIERDEFAULT As Double = 25
    ''' <summary>
    ''' Convective coefficient applied to the gas minus steel temperature difference in
    ''' FluxThermique, e.g. a 100 °C gap contributes 2500 to the flux with the default of 25.
    ''' </summary>
    Public ConvectionAcier As Double = CONVECTIONACIERDEFAULT

    Public Const FIREFACTEURFORMEDEFAULT As Double = 1
    ''' <summary>
    ''' FireFacteurForme, EmissiviteAcier and EmissiviteFeu are read only when GestionCalculIncendie
    ''' builds kRayonnement. Changing them afterwards does not alter the flux until that routine
    ''' runs again.
    ''' </summary>
    Public FireFacteurForme As Double = FIREFACTEURFORMEDEFAULT

    Public Const EMISSIVITEACIERDEFAUT As Double = 0.7
    ''' <summary>
    ''' With the defaults, kRayonnement is 1 × 0.7 × 1 × 5.6704e-8 ≈ 3.969e-8, the radiative
    ''' coefficient FluxThermique uses.
    ''' </summary>
    Public EmissiviteAcier As Double = EMISSIVITEACIERDEFAUT

    Public Const EMISSIVITEFEUDEFAUT As Double = 1
    ''' <summary>
    ''' Multiplies directly into kRayonnement, so lowering it reduces only the radiative part of the
    ''' flux, never the convective one.
    ''' </summary>
    Public EmissiviteFeu As Double = EMISSIVITEFEUDEFAUT

    Public Const KEFFETOMBREDEFAUT As Double = 1
    ''' <summary>
    ''' Multiplies every temperature increment directly. A value of 0.5 halves each heating step and
    ''' so lengthens every computed duration.
    ''' </summary>
    Public kEffetOmbre As Double = KEFFETOMBREDEFAUT

#Region "Gestions et tables de coefficients de réduction"


    ''' <summary>
    ''' Does nothing unless at least one fire combination is flagged. Otherwise it fixes the
    ''' radiative coefficient, resets all fire results, runs the beam-type calculation that lowers
    ''' them combination by combination, then converts each criterion into a critical temperature
    ''' and a heating time. The order matters: a reset placed after the type-specific calculation
    ''' would erase its results, and TraitementFeu reads what the earlier steps wrote.
    ''' </summary>
    Public Sub GestionCalculIncendie(ByRef MyBeam As Cls_Beam)

        'Vérifier l'existence de combinaison incendie
        If IlYaCombinaisonsIncendiesDefinies(MyBeam) Then

            'Initialiser le coefficient de rayonnement
            kRayonnement = FireFacteurForme * EmissiviteAcier * EmissiviteFeu * CTEBOLTZMANN


            'Initialisation de la structure de résultats pour l'incendie
            InitialiseVerificationsFeu(MyBeam)

            ' Only types 1 and 5 are calculated. Any other type goes straight to TraitementFeu
            ' with the reset values; criterion 0 is turned into 1200 °C by InverseReductionFy.
            Select Case MyBeam.Type

                ' Steel beams are the only path that also runs the lateral-torsional buckling
                ' search, which TraitementFeu later matches with its Type = 1 test.
                Case 1

                    'Calcul pour les poutres métaliques "classiques"
                    CalculIncendiePoutreAcier(MyBeam)

                ' lTable is False here, so the post stability check inside
                ' CalculIncendiePoutreMixte always runs on this path.
                Case 5

                    'Calcul pour les poutres mixtes "classiques"
                    CalculIncendiePoutreMixte(MyBeam, False)

            End Select

            'Traitements des résultats de l'incendie.
            '   Recherche des températures critiques et des durées d'échauffement
            TraitementFeu(MyBeam)

        End If

    End Sub

    ''' <summary>
    ''' True when any entry of lCombFeuRules is set. For an empty array GetUpperBound returns -1,
    ''' the loop never runs and the result stays False.
    ''' </summary>
    Public Function IlYaCombinaisonsIncendiesDefinies(ByVal MyBeam As Cls_Beam) As Boolean
        IlYaCombinaisonsIncendiesDefinies = False
        Dim iComb As Integer
        For iComb = 0 To MyBeam.lCombFeuRules.GetUpperBound(0)

            ' The whole array is scanned with no early exit, but a single True entry is enough to
            ' switch the result.
            If MyBeam.lCombFeuRules(iComb) Then
                IlYaCombinaisonsIncendiesDefinies = True
            End If
        Next

    End Function


#End Region


#Region "Calcul des critères Incendie"

    ''' <summary>
    ''' Calcul du comportement en condition d'incendie des poutres en acier "classiques".
    ''' </summary>
    ''' <param name="MyBeam"></param>
    ''' <remarks></remarks>
    Private Sub CalculIncendiePoutreAcier(ByRef MyBeam As Cls_Beam)

        'Indices et Compteurs
        Dim iComb, iSec As Integer

        Dim lSuppRaid() As Boolean
        ' A one-element array holding False is the stiffener flag handed to ChargementsDefinis and
        ' to CombineMNV for every combination.
        ReDim lSuppRaid(0) : lSuppRaid(0) = False 'Par convention les montants ne sont pas "raidi"

        'Calcul des moments et efforts tranchants "maximaux" à l'ELU
        Dim tabM() As Double
        Dim tabV(,) As Double
        Dim tabN(,) As Double

        ' Index of the first normal opening. The chord plastic moments, shear areas and tee areas
        ' read at this one opening stand for every post in StabiliteMontantsTemperatureCritique.
        iSec = MyBeam.IndicePremiereOuvertureNormale()
        'Calcul de la capacité des membrures
        Dim dMpSup0, dMpInf0 As Double
        ' Fills the cold plastic moments of the upper and lower tees at opening iSec; they stay
        ' fixed for all combinations.
        MyBeam.MomentPlastiqueTes(iSec, True, dMpSup0, dMpInf0)

        Dim dAvSup0, dAvInf0 As Double
        ' Shear areas of both tees at the same reference opening, later passed unchanged for every
        ' post.
        MyBeam.AiresCisaillees(iSec, dAvSup0, dAvInf0)

        Dim dATESup, dATEInf As Double
        ' Tee areas at the reference opening, used only by the post stability search.
        MyBeam.AiresTes(iSec, dATESup, dATEInf)


        ' Fills lSuppRaid, which is then handed to CombineMNV in each combination.
        MyBeam.ChargementsDefinis(lSuppRaid)

        'Initialiser les ouvertures (Création des plans de calcul)
        Dim infos_Tes() As strucSectionsOuvertures
        ' Builds one strucSectionsOuvertures per opening. infos_Tes is read at iSec for the shape
        ' factors and passed whole to the opening resistance check.
        Call InitialiseProprietesOuvertures(MyBeam, infos_Tes)

        'Calcul des caractéristiques nécessaires
        Dim tabATESup(), tabATEInf() As Double
        Dim tabAvInf(), tabAvSup() As Double

        ' Per-opening tee areas and shear areas, used in each combination to share axial force and
        ' shear between the upper and lower chords.
        ExtraireAireTes(MyBeam, infos_Tes, tabATESup, tabATEInf, tabAvSup, tabAvInf)

        'Limite d'élasticité et déversement.
        Dim FySup, FyInf As Double
        Dim TabFFormeSuperieur, TabFFormeInferieur As Double


        ' Yield strengths of the upper and lower sections, passed to every check of every
        ' combination.
        Call MyBeam.LimitesFy(FySup, FyInf)

        'Facteur de forme de la dimension du critère de stabilité du montant
        TabFFormeSuperieur = infos_Tes(iSec).FFormeSup(infos_Tes(iSec).iZeroSup)
        ' These two values, taken at iSec, go to DeversementTemperatureCritique as MassiveteTeSup
        ' and MassiveteTeInf. They therefore become the massivity used for the lateral buckling
        ' duration.
        TabFFormeInferieur = infos_Tes(iSec).FFormeInf(infos_Tes(iSec).iZeroInf)

        'Traitement des ouvertures
        Dim tabVraiNSup(,), tabVraiNInf(,) As Double
        Dim tabVraiMSup(,), tabVraiMInf(,) As Double


        Dim tabX_Barre(), tabY_Barre() As Double


        ' Sized to the number of openings. With no opening, ReDim to -1 gives empty arrays and the
        ' centroid loop does nothing.
        ReDim tabX_Barre(MyBeam.Ouvertures.Count - 1)
        ReDim tabY_Barre(MyBeam.Ouvertures.Count - 1)

        'Calculer les centres de gravité (Ym) l'acier
        '-------------------------------------------------------------
        For iOuv As Integer = 0 To MyBeam.Ouvertures.Count - 1
            ' Centroid of the tee at each opening, needed by the post shear check and by the post
            ' stability search.
            MyBeam.CentreGraviteTes(iOuv, tabX_Barre(iOuv), tabY_Barre(iOuv))
        Next

        'Vérification à l'ELU en flexion et déversement pour chaque combinaison
        For iComb = 0 To MyBeam.NombreCombinaisonsFEU - 1

            ' Combinations whose flag is off are skipped entirely and leave the fire results
            ' unchanged.
            If MyBeam.lCombFeuRules(iComb) Then

                'On recombine les efforts (pour gagner du temps...)
                CombineMNV(MyBeam.CoefCombFeu(iComb),
                           MyBeam.ELMoments,
                           MyBeam.ELTranchants,
                           MyBeam.ELNormaux,
                           MyBeam.nSec, 0, 2, lSuppRaid, tabM, tabV, tabN)

                'Répartit les aciers
                RepartitionAcier(MyBeam, tabM, tabN, tabATESup, tabATEInf, tabVraiNSup, tabVraiNInf)

                'Régler le problème lié à l'inversion éventuelle des indices
                RepartitionEffortTranchant(MyBeam,
                                           False, tabV, tabAvSup, tabAvInf, False,
                                           1.0, tabVraiMSup, tabVraiMInf)

                'Vérifier la résistance des ouvertures
                CriteresELUResistanceOuvertures(MyBeam, iComb, 0, tabVraiNSup, tabVraiNInf, tabVraiMSup, tabVraiMInf,
                                                infos_Tes, FySup, FyInf, True)
                ' Post shear uses the combined moments together with the tee centroids computed
                ' before the loop.
                CritereELUCisaillementMontant(MyBeam, 0, iComb, tabM, tabX_Barre, tabY_Barre, FySup, FyInf, True)
                ' The gross-section check receives the unsplit combined moments, shears and axial
                ' forces of this combination.
                CritereELUSectionsBrutes(MyBeam, iComb, 0, tabM, tabV, tabN, FySup, FyInf, True, False, 0, 0)

                ' Fed with the combined moments and shears and the reference capacities. It lowers
                ' StabiliteMontant.TCritique only when a post fails at a lower temperature than
                ' any post or combination seen so far.
                StabiliteMontantsTemperatureCritique(MyBeam, iComb, tabM, tabV, tabX_Barre, tabY_Barre,
                                                     dATESup, dATEInf, dAvSup0, dAvInf0, dMpSup0, dMpInf0,
                                                     FySup, FyInf)

                'Déversement vis à vis de la membrure supérieure
                '--------------------------------------------------------------------------------
                DeversementTemperatureCritique(MyBeam, iComb, tabVraiNSup, tabVraiNInf, tabM,
                                               TabFFormeSuperieur, TabFFormeInferieur)

            End If

        Next


    End Sub


    ''' <summary>
    ''' Vérifie les critères d'incendie pour une poutre mixte classique
    ''' </summary>
    ''' <param name="MyBeam">Poutre à vérifier..</param>
    ''' <remarks></remarks>
    Public Sub CalculIncendiePoutreMixte(ByRef MyBeam As Cls_Beam, ByVal lTable As Boolean)
        'Indices et compteurs
        Dim iComb As Integer

        'valeurs des gammaMFEU
        Dim GammaCFeu As Double = MyBeam.Gamma.GammaCFeu
        ' The fire partial factors are read once and reused for every combination.
        Dim GammaMFeu As Double = MyBeam.Gamma.GammaMFeu
        Dim GammaVFeu As Double = MyBeam.Gamma.GammaVFeu

        'Degré de connection minimum à mettre en oeuvre
        Dim lDk As Double

        '---------------------------------------------------------
        'CALCUL DES CHARGEMENTS INITIAUX
        '---------------------------------------------------------
        Dim tabMTES() As Double
        ' tabMTES and Mnr are filled by InitialiseDimensionsDalle. Both plastic moment passes and
        ' the gross-section check reuse them.
        Dim Mnr() As Double

        Dim lSuppRaid() As Boolean
        ' The loading flags land in lSuppRaid, which CombineMNV receives for every combination.
        MyBeam.ChargementsDefinis(lSuppRaid)

        'Calcul du comportement de la dalle
        Call InitialiseDimensionsDalle(MyBeam, GammaMFeu, GammaCFeu, GammaVFeu, GammaVFeu, tabMTES, Mnr)


        '----------------------------------------------------------------
        'Initialiser les ouvertures  de calcul (Création des plans de calcul)
        '---------------------------------------------------------------------
        Dim infos_Ouv() As strucSectionsOuvertures
        ' One calculation plane per opening, passed whole to the opening resistance check.
        Call InitialiseProprietesOuvertures(MyBeam, infos_Ouv)


        '----------------------------------------------------------------
        'VERIFIER LA DISTRIBUTION DES EFFORTS ENTRE TES ET TEI
        '----------------------------------------------------------------

        Dim tabATESup() As Double
        Dim tabATEInf() As Double
        Dim tabAvSup() As Double
        Dim tabAvInf() As Double
        ' Tee and shear areas per opening, used by both shear distributions in the loop.
        ExtraireAireTes(MyBeam, infos_Ouv, tabATESup, tabATEInf, tabAvSup, tabAvInf)

        '----------------------------------------------------------------
        'VERIFICATION DES EFFORTS TRANCHANTS
        '----------------------------------------------------------------
        'Degré de connection selon ENV1993 par exemple...
        lDk = DegreConnexionMinimal(MyBeam)


        'Rapport entre l'espacement et le diamètre des ouvertures.
        Dim e1 As Double

        'Limite d'élasticité des aciers
        Dim FySup, FyInf As Double

        Call MyBeam.LimitesFy(FySup, FyInf)
        ' Spacing over diameter, e.g. 600/400 gives 1.5. Only RepartitionTranchantMixteFlambPost
        ' uses it. Being a Double division, a zero Diametre yields Infinity rather than an
        ' exception.
        e1 = MyBeam.Espacement / MyBeam.Diametre

        'Valeurs de l'aire cisaillée et l'aire de la tole supérieure
        Dim Av0Sup, Av0Inf, ATeSup, ATeInf As Double
        Dim MplRdSup, MplRdInf As Double
        Dim iSecInd As Integer


        ' First normal opening, whose steel tee properties below stand for every post in the mixed
        ' stability search.
        iSecInd = MyBeam.IndicePremiereOuvertureNormale

        Call MyBeam.AiresCisaillees(iSecInd, Av0Sup, Av0Inf)
        Call MyBeam.AiresTes(iSecInd, ATeSup, ATeInf)
        ' MplRdInf from this reference opening is passed unchanged for every post, whereas the
        ' upper value comes per opening from tabMplRdTesup.
        Call MyBeam.MomentPlastiqueTes(iSecInd, True, MplRdSup, MplRdInf)

        'Moments plastiques des sections de la tes en métal seul
        Dim tabMplRdTesup() As Double
        ' Upper tee plastic moments per opening. The stability search takes the smaller of the two
        ' openings bordering each post.
        Call MomentsPlastiquesTeSupMixtes(MyBeam, GammaMFeu, GammaCFeu, tabMplRdTesup)


        'Caractéristiques du montant
        Dim tabX0() As Double, tabY0() As Double


        'Déterminer les caracteristiques par rapport au plan de cisaillement
        ReDim tabX0(MyBeam.Ouvertures.Count - 1)
        ' Sized to the opening count; with no opening the arrays are empty and the loop below is
        ' skipped.
        ReDim tabY0(MyBeam.Ouvertures.Count - 1)

        For iOuv As Integer = 0 To MyBeam.Ouvertures.Count - 1
            ' Tee centroids per opening, shared by both force distributions and by the stability
            ' search.
            MyBeam.CentreGraviteTes(iOuv, tabX0(iOuv), tabY0(iOuv))
        Next


        'Effort résistant de calcul de l'effort rasant repris par les connecteurs
        Dim tabVlRdSubMplRd() As Double
        ' Longitudinal shear resistance per opening, passed to both shear distributions.
        EffortTranchantResistantDalleBeton(MyBeam, GammaCFeu, tabVlRdSubMplRd)

        'Efforts combinés
        Dim tabM() As Double
        ' Filled by CombineMNV and overwritten for every combination.
        Dim tabV(,), tabN(,) As Double

        'Moments plastiques des ouvertures
        Dim tabMplRd(), tabMplRdSup(), tabMplRdInf(), tabNplRd() As Double

        'Répartition des efforts entre les membrures
        Dim tabNSup(,), tabNInf(,) As Double
        Dim tabNCalcul() As Double
        Dim tabVraiNSup(,), tabVraiNInf(,) As Double
        Dim tabVraiMSup(,), tabVraiMInf(,) As Double
        Dim tabNSupRec(,), tabNInfRec(,) As Double
        Dim tabNCalculRec() As Double
        ' The plain arrays come from the first plastic moment pass and the Rec arrays from the
        ' second. Both sets are overwritten in each combination.
        Dim tabVsd_Sup(,), tabVsd_Inf(,) As Double

        '----------------------------------------------------------------
        'Boucle sur les combinaisons incendie
        '----------------------------------------------------------------
        Dim lFBeton As Boolean


        ' Same loop as the steel beam: one pass per fire combination, using only the flagged ones.
        For iComb = 0 To MyBeam.NombreCombinaisonsFEU - 1

            If MyBeam.lCombFeuRules(iComb) Then


                'On recombine les efforts
                Call CombineMNV(MyBeam.CoefCombFeu(iComb),
                                 MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux,
                                 MyBeam.nSec, 0, 2, lSuppRaid, tabM, tabV, tabN)

                'Calcul des moments dans les sections calculées.
                Call MomentsPlastiquesOuverturesMixtes(MyBeam, tabMTES, Mnr, GammaMFeu, GammaCFeu, tabMplRd, tabMplRdSup, tabMplRdInf, tabNplRd, True)

                'Repartition des efforts normaux
                Call RepartitionMixte(MyBeam, tabM, tabMplRd, tabMplRdSup, tabMplRdInf, tabNplRd,
                                      tabX0, tabY0, tabNSup, tabNInf, tabNCalcul)

                'Repartit les aciers
                RepartitionEffortTranchantMixte(MyBeam, tabV, tabAvSup, tabAvInf, False, 1, tabVlRdSubMplRd, tabVraiNSup, tabVraiNInf, tabVraiMSup, tabVraiMInf)

                lFBeton = True

                ' The second plastic moment pass below overwrites tabMplRd and its companions. The
                ' first RepartitionMixte must therefore already have consumed them.
                If lFBeton Then

                    'Calcul de P_REC...
                    Call MomentsPlastiquesOuverturesMixtes(MyBeam, tabMTES, Mnr, GammaMFeu, GammaCFeu, tabMplRd, tabMplRdSup, tabMplRdInf, tabNplRd, False)

                    'Repartition des efforts normaux
                    Call RepartitionMixte(MyBeam, tabM, tabMplRd, tabMplRdSup, tabMplRdInf, tabNplRd,
                                          tabX0, tabY0, tabNSupRec, tabNInfRec, tabNCalculRec)

                    'Repartit les aciers à l'état limite ultime
                    RepartitionTranchantMixteFlambPost(MyBeam, tabV, tabAvSup, tabAvInf, True, e1, tabVlRdSubMplRd, tabVsd_Sup, tabVsd_Inf)

                    ' Receives the axial split from the first plastic moment pass, not the Rec
                    ' split.
                    CriteresELUResistanceOuvertures(MyBeam, iComb, 0, tabNSup, tabNInf, tabVraiNSup, tabVraiNInf, infos_Ouv, FySup, FyInf, True)

                    ' Post shear works from the lower chord forces of the first pass.
                    CritereELUCisaillementMontantMixte(MyBeam, iComb, tabNInf, FySup, FyInf, True)


                    ' Gross sections are checked with the slab data and the combined forces of
                    ' this combination.
                    CritereELUSectionsBrutesMixtes(MyBeam, iComb, tabMTES, Mnr,
                                                   True, tabM, tabV, tabN,
                                                   FySup, FyInf, True, False, 0, 0)

                    'Vérifier la stabilité des montants...
                    'Attention, dans le cas d'une table mixte, on ne retient, que les montants de la reste de la TeINF..
                    If Not lTable Then

                        'Vérification de la stabilité des montants simplement appuyés entre eux.
                        'Que l'on détermine en retenant les critères de forces de compression "vues" par le montant, ...
                        '..et en utilisant les critères de stabilité de l'EC3 1.1
                        '----------------------------------------------------------------------------------------------
                        StabiliteMontantsMixtesTemperatureCritique(MyBeam, iComb, tabNSupRec, tabNInfRec, tabVsd_Sup, tabVsd_Inf,
                                                                   tabX0, tabY0, ATeSup, ATeInf, Av0Sup, Av0Inf, tabMplRdTesup, MplRdInf,
                                                                   FySup, FyInf)

                    End If


                End If
            End If

        Next


    End Sub


    ''' <summary>
    ''' Détermine la nature de la solution au sens Feu pour lui associer uns massivité, un critère de température critique,
    ''' un student de la décroissance thermique et au final la durée de la tenue à l'incendie..
    ''' </summary>
    ''' <param name="MyBeam"></param>
    ''' <remarks></remarks>
    Private Sub TraitementFeu(ByVal MyBeam As Cls_Beam)

        ' Set again for each check. Only flexion, axial, MN, MNV and gross flexion can switch to
        ' the class 4 table; all other checks always invert KYTETA.
        Dim lClasse4 As Boolean


        'Feu NET en FLEXION
        '-----------------------------------------------------------------------------------
        lClasse4 = (MyBeam.VerificationsFeu.NetFlexion.Classe = 4)
        ' RechercheTemperatureCritique writes TCritique ByRef and the next line reads it, so each
        ' pair has to stay in this order. A criterion of 1 or more gives -1 and then a duration of
        ' 0.
        Call RechercheTemperatureCritique(MyBeam.VerificationsFeu.NetFlexion.Critere, lClasse4, MyBeam.VerificationsFeu.NetFlexion.TCritique)
        ' Each check is timed with its own Massivete, so two checks with the same critical
        ' temperature can still get different durations.
        Call RechercheDureeEchauffement(MyBeam.VerificationsFeu.NetFlexion.TCritique, MyBeam.VerificationsFeu.NetFlexion.Massivete, MyBeam.VerificationsFeu.NetFlexion.Duree)

        'Feu NET en NORMAL
        '-----------------------------------------------------------------------------------
        lClasse4 = (MyBeam.VerificationsFeu.NetNormal.Classe = 4)
        ' Example: a net axial criterion of 0.5 on a class 4 section reads KPTETA. Entries 0.53 at
        ' 500 °C and 0.3 at 600 °C bracket it, so TCritique falls between 500 and 600 °C.
        Call RechercheTemperatureCritique(MyBeam.VerificationsFeu.NetNormal.Critere, lClasse4, MyBeam.VerificationsFeu.NetNormal.TCritique)
        Call RechercheDureeEchauffement(MyBeam.VerificationsFeu.NetNormal.TCritique, MyBeam.VerificationsFeu.NetNormal.Massivete, MyBeam.VerificationsFeu.NetNormal.Duree)

        'Feu NET en TRANCHANT
        '-----------------------------------------------------------------------------------
        lClasse4 = False
        ' Net shear has no class 4 case and always inverts KYTETA.
        Call RechercheTemperatureCritique(MyBeam.VerificationsFeu.NetTranchant.Critere, lClasse4, MyBeam.VerificationsFeu.NetTranchant.TCritique)
        Call RechercheDureeEchauffement(MyBeam.VerificationsFeu.NetTranchant.TCritique, MyBeam.VerificationsFeu.NetTranchant.Massivete, MyBeam.VerificationsFeu.NetTranchant.Duree)

        'Feu NET en INTERACTION MN
        '-----------------------------------------------------------------------------------
        lClasse4 = (MyBeam.VerificationsFeu.NetInteractionMN.Classe = 4)
        ' Interaction MN follows its own class, like flexion.
        Call RechercheTemperatureCritique(MyBeam.VerificationsFeu.NetInteractionMN.Critere, lClasse4, MyBeam.VerificationsFeu.NetInteractionMN.TCritique)
        Call RechercheDureeEchauffement(MyBeam.VerificationsFeu.NetInteractionMN.TCritique, MyBeam.VerificationsFeu.NetInteractionMN.Massivete, MyBeam.VerificationsFeu.NetInteractionMN.Duree)

        'Feu NET en INTERACTION MV
        '-----------------------------------------------------------------------------------
        lClasse4 = False
        ' The MV interaction is always treated as ordinary steel.
        Call RechercheTemperatureCritique(MyBeam.VerificationsFeu.NetInteractionMV.Critere, lClasse4, MyBeam.VerificationsFeu.NetInteractionMV.TCritique)
        Call RechercheDureeEchauffement(MyBeam.VerificationsFeu.NetInteractionMV.TCritique, MyBeam.VerificationsFeu.NetInteractionMV.Massivete, MyBeam.VerificationsFeu.NetInteractionMV.Duree)

        'Feu NET en INTERACTION NV
        '-----------------------------------------------------------------------------------
        lClasse4 = False
        ' The NV interaction is always treated as ordinary steel.
        Call RechercheTemperatureCritique(MyBeam.VerificationsFeu.NetInteractionNV.Critere, lClasse4, MyBeam.VerificationsFeu.NetInteractionNV.TCritique)
        Call RechercheDureeEchauffement(MyBeam.VerificationsFeu.NetInteractionNV.TCritique, MyBeam.VerificationsFeu.NetInteractionNV.Massivete, MyBeam.VerificationsFeu.NetInteractionNV.Duree)

        'Feu NET en INTERACTION MNV
        '-----------------------------------------------------------------------------------
        lClasse4 = (MyBeam.VerificationsFeu.NetInteractionMNV.Classe = 4)
        ' The MNV interaction uses class 4 only when its recorded class is 4.
        Call RechercheTemperatureCritique(MyBeam.VerificationsFeu.NetInteractionMNV.Critere, lClasse4, MyBeam.VerificationsFeu.NetInteractionMNV.TCritique)
        Call RechercheDureeEchauffement(MyBeam.VerificationsFeu.NetInteractionMNV.TCritique, MyBeam.VerificationsFeu.NetInteractionMNV.Massivete, MyBeam.VerificationsFeu.NetInteractionMNV.Duree)


        'Feu NET en CISAILLEMENT MONTANT
        '-----------------------------------------------------------------------------------
        lClasse4 = False
        ' Post shear has no class 4 case.
        Call RechercheTemperatureCritique(MyBeam.VerificationsFeu.CisaillementMontant.Critere, lClasse4, MyBeam.VerificationsFeu.CisaillementMontant.TCritique)
        Call RechercheDureeEchauffement(MyBeam.VerificationsFeu.CisaillementMontant.TCritique, MyBeam.VerificationsFeu.CisaillementMontant.Massivete, MyBeam.VerificationsFeu.CisaillementMontant.Duree)


        'Attention! Il n'y a pas de temperature critique mais necessite de vérifcation...
        '-------------------------------------
        RechercheDureeEchauffement(MyBeam.VerificationsFeu.StabiliteMontant.TCritique, MyBeam.VerificationsFeu.StabiliteMontant.Massivete, MyBeam.VerificationsFeu.StabiliteMontant.Duree)


        'Feu BRUT en CISAILLEMENT
        '-----------------------------------------------------------------------------------
        lClasse4 = False
        ' Gross shear is always treated as ordinary steel.
        Call RechercheTemperatureCritique(MyBeam.VerificationsFeu.BrutCisaillement.Critere, lClasse4, MyBeam.VerificationsFeu.BrutCisaillement.TCritique)
        Call RechercheDureeEchauffement(MyBeam.VerificationsFeu.BrutCisaillement.TCritique, MyBeam.VerificationsFeu.BrutCisaillement.Massivete, MyBeam.VerificationsFeu.BrutCisaillement.Duree)

        'Feu BRUT en FLEXION
        '-----------------------------------------------------------------------------------
        lClasse4 = (MyBeam.VerificationsFeu.BrutFlexion.Classe = 4)
        ' Gross flexion switches to KPTETA when its class is 4, e.g. a criterion of 0.65 gives 400
        ' °C there instead of above 500 °C.
        Call RechercheTemperatureCritique(MyBeam.VerificationsFeu.BrutFlexion.Critere, lClasse4, MyBeam.VerificationsFeu.BrutFlexion.TCritique)
        Call RechercheDureeEchauffement(MyBeam.VerificationsFeu.BrutFlexion.TCritique, MyBeam.VerificationsFeu.BrutFlexion.Massivete, MyBeam.VerificationsFeu.BrutFlexion.Duree)

        'Feu BRUT en INTERACTION
        '-----------------------------------------------------------------------------------
        lClasse4 = False
        Call RechercheTemperatureCritique(MyBeam.VerificationsFeu.BrutInteraction.Critere, lClasse4, MyBeam.VerificationsFeu.BrutInteraction.TCritique)
        Call RechercheDureeEchauffement(MyBeam.VerificationsFeu.BrutInteraction.TCritique, MyBeam.VerificationsFeu.BrutInteraction.Massivete, MyBeam.VerificationsFeu.BrutInteraction.Duree)


        'Calcul de la duree de "semi-protection" du déversement
        If MyBeam.Type = 1 And Not MyBeam.MaintienLateral.lContinu Then
            ' Only steel beams without continuous lateral restraint get a buckling duration, which
            ' matches where DeversementTemperatureCritique writes Deversement.TCritique. That
            ' temperature comes from its bisection, so no inversion precedes this call.
            RechercheDureeEchauffement(MyBeam.VerificationsFeu.Deversement.TCritique, MyBeam.VerificationsFeu.Deversement.Massivete, MyBeam.VerificationsFeu.Deversement.Duree)
        End If


    End Sub


    ''' <summary>
    ''' Détermine le coefficient permettant de pondérer la valeur du module élastique en condition d'incendie.
    ''' </summary>
    ''' <param name="Temp">Température concernée.</param>
    ''' <returns>Ratio du module de young "Neutre"..</returns>
    ''' <remarks></remarks>
    Public Function ReductionYoung(ByVal Temp As Double) As Double

        ' Reads KETETA, e.g. 650 °C lies between 0.31 at 600 °C and 0.13 at 700 °C.
        ReductionYoung = ReductionTemperature(Temp, KETETA)

    End Function

    ''' <summary>
    ''' Détermine le coefficient permettant de pondérer la valeur de la limite d'élasticité en condition d'incendie.
    ''' </summary>
    ''' <param name="Temp">Température..</param>
    ''' <returns>Ratio à appliquer à la limite d'élasticité de l'acier traité.</returns>
    ''' <remarks></remarks>
    Public Function ReductionFy(ByVal Temp As Double) As Double
        ' Reads KYTETA, which stays at 1 up to 400 °C and reaches 0 at 1200 °C.
        ReductionFy = ReductionTemperature(Temp, KYTETA)
    End Function

    ''' <summary>
    ''' Détermine le coefficient de réduction de la limite d'élasticité (Classe 4).
    ''' </summary>
    ''' <param name="Temp">Température de l'acier.</param>
    ''' <returns>coefficient de réduction lié à la classe 4.</returns>
    ''' <remarks></remarks>
    Public Function ReductionFyClass4(ByVal Temp As Double) As Double
        ' Reads KPTETA, the table used for class 4 sections.
        ReductionFyClass4 = ReductionTemperature(Temp, KPTETA)
    End Function

    ''' <summary>
    ''' Traite les variations du comportement de l'acier en acier en CAS D'INCENDIE
    '''     ***************************************************************************
    '''     Toujours faire la vérification de l'Etat Limite standard avant l'état limite d'incendie
    '''     ***************************************************************************
    '''     ATTENTION, AU PREALABLE, IL EST NECESSAIRE DE FAIRE UN CALCUL STANDARD.
    ''' </summary>
    ''' <param name="Temp">Température maximale de l'échauffement</param>
    ''' <param name="kTab">Tableau de coefficient à utiliser.</param>
    ''' <returns>Coefficient de réduction avec pour arguments une température "T".</returns>
    ''' <remarks></remarks>
    Private Function ReductionTemperature(ByVal Temp As Double, kTab() As Double) As Double

        Dim iT As Double
        Dim iTInf As Integer
        Dim DeltaT As Double

        ' iT is the hundreds part of Temp and DeltaT the remainder, e.g. 550 gives 5 and 50. Both
        ' are computed before the range tests below.
        iT = Math.Floor(Temp / 100)
        DeltaT = Temp - (iT * 100)

        'Récupérer l'Interval de température pour lequel l'acier est "dans les normes"
        '==========================================================================
        If Temp < 0 Then
            ' Below 0 °C the first entry is returned unchanged.
            ReductionTemperature = kTab(0)
        ElseIf Temp > TEMPMAXI Then
            ' Above TEMPMAXI the last entry, index 12, is returned. Exactly 1200 gives iT 12 and
            ' DeltaT 0, so it also reads kTab(12) through the branch below.
            ReductionTemperature = kTab(12)
        Else

            iTInf = CInt(iT)
            ' A temperature less than 1 °C above a multiple of 100 reads that entry directly, e.g.
            ' 700.4 returns kTab(7) with no interpolation.
            If Math.Abs(DeltaT) < 1 Then       'iTInf = 1.9999999999999 par erreur de transformation...
                ReductionTemperature = kTab(iTInf)
            Else

                'On dispose de deux coefficients encadrant la température
                Dim y1, y2 As Double
                'Déterminer les coefficients de réduction "h" et "b" pour la solution.
                y1 = kTab(iTInf) : y2 = kTab(iTInf + 1)

                ' Otherwise the two neighbouring entries bracket Temp, e.g. 550 on KYTETA passes
                ' 0.78 and 0.47 with 500 and 600. Temperatures up to 1199 use entries 11 and 12,
                ' so no index past 12 is read.
                ReductionTemperature = InterpoleLineaire(y1, y2, iT * 100, (iT + 1) * 100, Temp)
            End If
        End If

    End Function

    ''' <summary>
    ''' Calcul la température correspondant à une reduction de la limite d'élasticité de l'acier.
    ''' </summary>
    ''' <param name="kRed">Coefficient représentatif de la réduction de la limite d'élasticité de l'acier.</param>
    ''' <returns>Température permettant d'avoir le coefficient kRed</returns>
    ''' <remarks></remarks>
    Public Function InverseReductionFy(ByVal kRed As Double) As Double
        ' Inverse of ReductionFy on KYTETA, used for ordinary steel.
        InverseReductionFy = InverseReduction(kRed, KYTETA)
    End Function

    ''' <summary>
    ''' Inverse la reduction pour la Classe 4.
    ''' </summary>
    ''' <param name="kRed">Reduction appliquée à l'acier pour la classe 4.</param>
    ''' <returns>Température correspondant..</returns>
    ''' <remarks></remarks>
    Public Function InverseReductionFyClass4(ByVal kRed As Double) As Double
        ' Inverse of ReductionFyClass4 on KPTETA, used for class 4 sections.
        InverseReductionFyClass4 = InverseReduction(kRed, KPTETA)
    End Function

    ''' <summary>
    ''' Reads a temperature back from a reduction factor. A factor of 1 or more gives TempRef, and a
    ''' factor below 0.0001 gives the top of the table (100 × upper index, 1200 here). Otherwise a
    ''' forward search finds the first entry not above kRed, and the temperature is read between
    ''' that entry and the one before it.
    ''' </summary>
    Private Function InverseReduction(ByVal kRed As Double, kTab() As Double) As Double

        Dim Tmini As Double = 0.0001, Tmaxi As Double
        Dim iIndex As Integer
        Dim kLU As Double

        '1-Dimension du tableau
        '2-Température maxi du tableau
        '3-Trouver l'index +1 correspondant.
        iIndex = kTab.GetUpperBound(0) : Tmaxi = 100 * iIndex


        'Réduction en dehors des limites...
        If kRed >= 1 Then
            ' Example: a factor of exactly 1 returns 20 with the default TempRef, even though the
            ' tables stay at 1 up to 400 °C.
            InverseReduction = TempRef
        ElseIf kRed < Tmini Then
            ' Factors this small are treated as full loss of strength, giving 1200 °C for the
            ' 13-entry tables.
            InverseReduction = Tmaxi
        Else

            'Recherche de l'index correspondant au coeff..
            Dim lArret As Boolean
            Dim IndexLU As Integer

            lArret = True : IndexLU = 0
            ' The search starts at index 1 and stops at the first entry at or below kRed. With
            ' kRed 0.5 on KYTETA it passes 1, 1, 1, 1 and 0.78 and stops at index 6 (0.47).
            While lArret

                'Recherche de la valeur de kRed <= kTab !
                IndexLU = IndexLU + 1 : kLU = kTab(IndexLU)
                ' Bounded by iIndex, so even a factor just above 0.0001 ends on index 12 at worst,
                ' and IndexLU - 1 below is never negative.
                lArret = IndexLU < iIndex And Not (kLU <= kRed)
            End While

            If Math.Abs(kLU - kRed) < Tmini Then
                ' A near-exact match returns the tabulated temperature, e.g. kRed 0.78 on KYTETA
                ' gives 500.
                InverseReduction = 100 * IndexLU
            Else
                ' Same helper as ReductionTemperature, with temperatures as the values and factors
                ' as the abscissae. For kRed 0.99 on KYTETA it reads between 400 °C (1) and 500 °C
                ' (0.78), so the leading plateau of ones is passed over.
                InverseReduction = InterpoleLineaire(CDbl(100 * (IndexLU - 1)), CDbl(100 * (IndexLU)), kTab(IndexLU - 1), kTab(IndexLU), kRed)
            End If
        End If

    End Function


    ''' <summary>
    ''' Recherche de la température critique 
    ''' </summary>
    ''' <param name="CritereG">Critère de dimentionnement initial.</param>
    ''' <param name="lClasse4">Indicateur de la classe 4 pour la gestion de l'acier</param>
    ''' <param name="TCritique">Température critique en condition de feu.</param>
    ''' <remarks></remarks>
    Private Sub RechercheTemperatureCritique(ByVal CritereG As Double, ByVal lClasse4 As Boolean, ByRef TCritique As Double)

        Dim X1 As Double

        ' A criterion of 1 or more means the check already fails cold. -1 marks this case, and
        ' RechercheDureeEchauffement turns it into a duration of 0.
        If CritereG >= 1 Then
            TCritique = -1
        Else

            '0.013 = minimum pour X1
            '------------------------
            If lClasse4 Then
                ' Class 4 sections read KPTETA, which drops from 200 °C on, so the same criterion
                ' gives a lower temperature than with KYTETA.
                TCritique = InverseReductionFyClass4(CritereG)

            Else

                X1 = Math.Max(CritereG, 0.013)
                'Acier normal
                '-------------
                TCritique = 39.19 * (Math.Log(1 / (0.9674 * X1 ^ 3.833) - 1)) + 482


                ' The value left in TCritique for ordinary steel is the KYTETA inversion. The
                ' reset criterion of 0 gives 1200 °C.
                TCritique = InverseReductionFy(CritereG)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Déterminer le temps nécessaire à faire une montée en température pour atteindre la température critique.
    ''' </summary>
    ''' <param name="TCritique">Température maxi estimée que peut supporter l'acier..</param>
    ''' <param name="Massivete">Massivité de la poutre analysée.</param>
    ''' <param name="Duree">Temps nécessaire à atteindre TCRIT.</param>
    ''' <remarks></remarks>
    Private Sub RechercheDureeEchauffement(ByVal TCritique As Double, ByVal Massivete As Double, ByRef Duree As Double)

        ' The -1 sentinel from RechercheTemperatureCritique gives a zero duration without heating.
        If TCritique = -1 Then
            Duree = 0
        Else

            Dim DeltaT As Double        'Etat initial
            Dim lAcier As Boolean       'Indicateur acier..
            Dim Temp As Double          'Température initial = Température de réference.
            Dim Temps As Double         'Temps écoulé depuis le début de l'incendie

            'etat Initial
            Temp = TempRef : lAcier = Temp < TCritique : Temps = 0

            'Recherche du temps nécessaire à atteindre TCritique de "l'acier"
            While lAcier
                ' Explicit time stepping: the clock advances first, then the increment is computed
                ' from the previous steel temperature and the gas temperature at the new time.
                Temps += IncrementT
                DeltaT = IncrementTemperature(Massivete, Temp, Temps)
                ' The steel temperature only accumulates increments. It is never compared with the
                ' gas temperature, so any overshoot past TCritique stays within the last step.
                Temp = Temp + DeltaT
                ' Stops once the steel reaches TCritique or after 36000 s. When the cap ends the
                ' loop, Duree keeps what the caller held, 0 after InitialiseVerifFeu. A TCritique
                ' at or below TempRef, such as the 20 °C given to a post failing cold, never
                ' enters the loop and yields 0.
                lAcier = Temp < TCritique And Temps < 36000
            End While

            'Résoudre un problème de décalage entre la température IMAXI et le résultat..
            If Temps < 36000 Then Duree = Temps
        End If

    End Sub


    ''' <summary>
    ''' Détermine l'incrément de température à l'instant "T" correspondant à la massivité et la température en cours.
    ''' </summary>
    ''' <param name="Massivete">Massivité de la poutre.</param>
    ''' <param name="Temperature">Température de la poutre à l'intant "T-1".</param>
    ''' <param name="Temps">Temps compté à partir du déclenchesment de l'incendie.</param>
    ''' <returns>Incrément de température à l'instant "Time"</returns>
    ''' <remarks></remarks>
    Public Function IncrementTemperature(ByVal Massivete As Double, ByVal Temperature As Double, ByVal Temps As Double) As Double

        ' Computes the steel temperature rise over one step from the massivity, the net heat flux
        ' and the temperature-dependent heat capacity.
        Dim Cp As Double, Flux As Double


        ' Heat capacity is taken at the temperature of the previous step, so it lags by one
        ' increment.
        Cp = ChaleurSpecifique(Temperature)
        Flux = FluxThermique(Temperature, Temps)


        ' ΔT = kEffetOmbre × Massivete × IncrementT × Flux / (RHOACIER × Cp). Doubling the
        ' massivity doubles every step, and the jump of Cp near 735 °C slows heating there.
        IncrementTemperature = kEffetOmbre * Massivete * IncrementT * Flux / (Mod_Declarations.RHOACIER * Cp)

    End Function

    ''' <summary>
    ''' Calcul de la chaleur spécifique en fonction de la température de l'acier.
    ''' </summary>
    ''' <param name="Temperature">Température de l'acier..</param>
    ''' <returns>Chaleur spécifique</returns>
    ''' <remarks></remarks>
    Public Function ChaleurSpecifique(ByVal Temperature As Double) As Double

        Dim Temp As Double

        Temp = Temperature

        ' Inputs are clamped to 20…TEMPMAXI, so colder or hotter steel reuses the boundary value.
        If Temp < 20 Then Temp = 20
        If Temp > TEMPMAXI Then Temp = TEMPMAXI

        If Temp < 600 Then
            ' At 20 °C this gives 425 + 15.46 − 0.676 + 0.018 ≈ 439.8.
            ChaleurSpecifique = 425 + 0.773 * (Temp) - 0.00169 * (Temp) ^ 2 + 0.00000222 * (Temp) ^ 3
        ElseIf Temp < 735 Then
            ' Rises steeply towards 738, e.g. 734.9 gives 666 + 13002/3.1 ≈ 4860. The branch stops
            ' at 735, before the denominator reaches zero.
            ChaleurSpecifique = 666 + 13002 / (738 - Temp)
        ElseIf Temp < 900 Then
            ' At 735 it gives 545 + 17820/4 = 5000, then falls to about 650 just below 900,
            ' meeting the constant branch.
            ChaleurSpecifique = 545 + 17820 / (Temp - 731)
        Else
            ' From 900 °C up to the clamp the heat capacity is constant.
            ChaleurSpecifique = 650
        End If


    End Function


    ''' <summary>
    ''' ENV 1993 1.2   3.2.2 Theorie thermique  .
    ''' </summary>
    ''' <param name="Temperature"></param>
    ''' <param name="Time"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FluxThermique(ByVal Temperature As Double, ByVal Time As Double) As Double


        Dim TC As Double
        Dim FluxConv, FluxRay As Double


        ' Gas temperature from the standard curve at the same elapsed time.
        TC = CourbeNormaliseeFeu(Time)

        ' Negative once the steel is hotter than the gas, which would make the increment negative.
        FluxConv = ConvectionAcier * (TC - Temperature)
        ' Radiation works with absolute temperatures (+273). Before GestionCalculIncendie has run,
        ' kRayonnement is still 0 and only convection counts.
        FluxRay = kRayonnement * ((TC + 273) ^ 4 - (Temperature + 273) ^ 4)


        ' Example: at 60 s with steel at 20 °C the gas is about 349 °C, giving about 8230 by
        ' convection and about 5660 by radiation with the default factors.
        FluxThermique = FluxConv + FluxRay

    End Function


    ''' <summary>
    ''' ARTICLE 3.2.1.
    ''' </summary>
    ''' <param name="Temps">Temps</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CourbeNormaliseeFeu(ByVal Temps As Double) As Double

        Dim TempsMinutes As Double

        ' Seconds to minutes.
        TempsMinutes = Temps / 60


        ' 20 + 345·log10(8t + 1) with t in minutes. t = 0 gives 20; 1 min gives about 349 °C, 30
        ' min about 842 °C and 60 min about 945 °C.
        CourbeNormaliseeFeu = 20 + 345 * Math.Log10(8 * TempsMinutes + 1)


    End Function
#End Region

    ''' <summary>
    ''' Resets every fire result before a calculation. Each entry starts at 1200 °C because the
    ''' stability and buckling routines only keep a temperature lower than the stored one.
    ''' </summary>
    Public Sub InitialiseVerificationsFeu(ByRef MyBeam As Cls_Beam)

        ' Each structure is passed ByRef, so the reset writes straight into
        ' MyBeam.VerificationsFeu.
        InitialiseVerifFeu(MyBeam.VerificationsFeu.NetFlexion)
        InitialiseVerifFeu(MyBeam.VerificationsFeu.NetInteractionMN)
        InitialiseVerifFeu(MyBeam.VerificationsFeu.NetInteractionMNV)
        InitialiseVerifFeu(MyBeam.VerificationsFeu.NetInteractionMV)
        InitialiseVerifFeu(MyBeam.VerificationsFeu.NetInteractionNV)
        InitialiseVerifFeu(MyBeam.VerificationsFeu.NetNormal)
        InitialiseVerifFeu(MyBeam.VerificationsFeu.NetTranchant)
        InitialiseVerifFeu(MyBeam.VerificationsFeu.CisaillementMontant)
        InitialiseVerifFeu(MyBeam.VerificationsFeu.StabiliteMontant)
        MyBeam.VerificationsFeu.StabiliteMontant.TCritique = Mod_CalculIncendie.TEMPMAXI
        InitialiseVerifFeu(MyBeam.VerificationsFeu.BrutCisaillement)
        InitialiseVerifFeu(MyBeam.VerificationsFeu.BrutFlexion)
        InitialiseVerifFeu(MyBeam.VerificationsFeu.BrutInteraction)
        InitialiseVerifFeu(MyBeam.VerificationsFeu.Deversement)

    End Sub

    ''' <summary>
    ''' Assigne les valeurs initiales aux paramètres de vérfications des critères feu, pour chaque vérification.
    ''' </summary>
    ''' <param name="MyStrucVerif"></param>
    ''' <remarks></remarks>
    Private Sub InitialiseVerifFeu(ByRef MyStrucVerif As struc_ParamCritereFeu)
        MyStrucVerif.Classe = 0
        ' A Critere left at 0 by the checks leads TraitementFeu to a critical temperature of 1200
        ' °C.
        MyStrucVerif.Critere = 0
        MyStrucVerif.Duree = 0
        ' -1 indices mean no governing combination or location has been recorded yet.
        MyStrucVerif.IndicesMax.iCombinaison = -1
        MyStrucVerif.IndicesMax.iReference = -1
        MyStrucVerif.Massivete = 0
        ' 1200 °C is the ceiling the minimum-tracking routines start from.
        MyStrucVerif.TCritique = Mod_CalculIncendie.TEMPMAXI
    End Sub


#Region "STABILITE DES MONTANTS EN CONDITION D'INCENDIE"


    ''' <summary>
    ''' Détermine la température maxi en incendie pour chque montant, à la stabilité en compression à l'ELS par rapport à l'axe de la membrure comprimée.
    ''' </summary>
    ''' <param name="MyBeam"></param>
    ''' <param name="iComb"></param>
    ''' <param name="NmSup"></param>
    ''' <param name="NmInf"></param>
    ''' <param name="VmSup"></param>
    ''' <param name="VmInf"></param>
    ''' <param name="dGSup"></param>
    ''' <param name="dGInf"></param>
    ''' <param name="ATeSup"></param>
    ''' <param name="ATeInf"></param>
    ''' <param name="Av0Sup"></param>
    ''' <param name="Av0Inf"></param>
    ''' <param name="MplRdSupOuv"></param>
    ''' <param name="MplRdInf"></param>
    ''' <param name="FySup"></param>
    ''' <param name="FyInf"></param>
    ''' <remarks></remarks>
    Private Sub StabiliteMontantsMixtesTemperatureCritique(ByVal MyBeam As Cls_Beam, ByVal iComb As Integer, _
                                                       ByVal NmSup(,) As Double, ByVal NmInf(,) As Double, _
                                                       ByVal VmSup(,) As Double, ByVal VmInf(,) As Double, _
                                                       ByVal dGSup() As Double, ByVal dGInf() As Double, _
                                                       ByVal ATeSup As Double, ByVal ATeInf As Double, _
                                                       ByVal Av0Sup As Double, ByVal Av0Inf As Double, _
                                                       ByVal MplRdSupOuv() As Double, ByVal MplRdInf As Double, _
                                                       ByVal FySup As Double, ByVal FyInf As Double)

        ''Hauteur totale des membrures supérieure et inférieure.
        Dim HMembSup, HMembInf, hModule As Double
        Dim Entraxe, Diam As Double
        Dim Massivite As Double
        Dim GammaFroid As Double


        HMembSup = MyBeam.HMembSupOri
        HMembInf = MyBeam.HMembInfOri
        ' Total height of both chords, the module height handed to the mixed post check.
        hModule = HMembInf + HMembSup

        Diam = MyBeam.Diametre
        Entraxe = MyBeam.Espacement

        Dim iSec As Integer


        ' Massivity from the thinner web, 2/min(tw), e.g. webs of 8 and 10 give 0.25. A zero
        ' thickness gives Infinity.
        Massivite = 2 / Math.Min(MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw)

        Dim TempCritique As Double

        ' Depends only on the webs, so every combination writes the same value.
        MyBeam.VerificationsFeu.StabiliteMontant.Massivete = Massivite
        'Attention cette vérification gère tte les ouvertures
        For iSec = 0 To MyBeam.Ouvertures.Count - 2


            ' Each post lies between openings iSec and iSec+1 and is referenced as iSec+1. Only
            ' true, unstiffened posts are checked; with fewer than two openings the loop never
            ' runs.
            If MyBeam.EstVraiMontant(iSec + 1) And MyBeam.EstMontantNonRaidi(iSec + 1) Then

                'Vérification pour les montants simplement appuyés sur la membrure supérieure
                '--------------------------------------------------------------------------------

                'Recherche de la contrainte locale maxi..

                Dim MplRd As Double

                ' The weaker of the two neighbouring upper-tee moments governs, e.g. 120 and 95
                ' give 95.
                MplRd = Math.Min(MplRdSupOuv(iSec), MplRdSupOuv(iSec + 1))


                ' Forces are taken on the post's own side of each opening: column 1 of opening
                ' iSec and column 0 of opening iSec+1.
                Call ChercheTemperatureCritiqueUnMontantMixte(hModule, HMembInf, Entraxe, Diam,
                                                    dGSup(iSec), dGInf(iSec),
                                                    ATeSup, ATeInf, Av0Sup, Av0Inf,
                                                    MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw,
                                                    MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf,
                                                    MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf,
                                                    MplRd, MplRdInf,
                                                    NmSup(iSec, 1), NmSup(iSec + 1, 0),
                                                    NmInf(iSec, 1), NmInf(iSec + 1, 0),
                                                    VmSup(iSec, 1), VmSup(iSec + 1, 0),
                                                    VmInf(iSec, 1), VmInf(iSec + 1, 0),
                                                    FySup, FyInf, MyBeam.Gamma.GammaMFeu, TempCritique, GammaFroid)

                ' Keeps the lowest critical temperature over all posts and combinations, together
                ' with where it occurred and its cold ratio as Critere.
                If TempCritique < MyBeam.VerificationsFeu.StabiliteMontant.TCritique Then
                    MyBeam.VerificationsFeu.StabiliteMontant.TCritique = TempCritique
                    MyBeam.VerificationsFeu.StabiliteMontant.IndicesMax.iCombinaison = iComb
                    MyBeam.VerificationsFeu.StabiliteMontant.IndicesMax.iReference = iSec + 1
                    MyBeam.VerificationsFeu.StabiliteMontant.Critere = GammaFroid
                End If

            End If

        Next

    End Sub


    ''' <summary>
    ''' Calcul le critère max en ELU, concernant la stabilité en compression des montants de pot de fleur pour une combinaison donnée
    ''' </summary>
    ''' <param name="MyBeam">Variable passées par ref sur la poutre concernée.</param>
    ''' <param name="iComb">Indice de la combinaison.</param>
    ''' <param name="Moments">Tableau des moments positifs de calcul par section brute.</param>
    ''' <param name="EffortsT">Tableau des tranchants par section</param>
    ''' <remarks>gère uniquement le critère générant des efforts de compression MAXIMUMS dans les montants, par section brute</remarks>
    Private Sub StabiliteMontantsTemperatureCritique(ByVal MyBeam As Cls_Beam, ByVal iComb As Integer, _
                                                       ByVal Moments() As Double, ByVal EffortsT(,) As Double, _
                                                        ByVal dGSup() As Double, ByVal dGInf() As Double, _
                                                       ByVal ATeSup As Double, ByVal ATeInf As Double, _
                                                       ByVal Av0Sup As Double, ByVal Av0Inf As Double, _
                                                       ByVal MplRdSup As Double, ByVal MplRdInf As Double, _
                                                       ByVal FySup As Double, ByVal FyInf As Double)

        ''Hauteur totale des membrures supérieure et inférieure.
        Dim HMembSup, HMembInf, hModule As Double
        Dim Entraxe, Diam As Double
        Dim Massivite As Double
        Dim GammaFroid As Double


        HMembSup = MyBeam.HMembSupOri
        HMembInf = MyBeam.HMembInfOri
        hModule = HMembInf + HMembSup

        Diam = MyBeam.Diametre
        Entraxe = MyBeam.Espacement

        Dim iSec As Integer


        ' Same massivity rule as the mixed case, 2 divided by the thinner web.
        Massivite = 2 / Math.Min(MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw)

        Dim MontantCorrESup, MontantCorrEInf As Double


        Dim TempCritique As Double

        MyBeam.VerificationsFeu.StabiliteMontant.Massivete = Massivite

        'Attention cette vérification gère tte les ouvertures
        For iSec = 0 To MyBeam.Ouvertures.Count - 2


            ' Same post selection as the mixed case: true, unstiffened posts between consecutive
            ' openings.
            If MyBeam.EstVraiMontant(iSec + 1) And MyBeam.EstMontantNonRaidi(iSec + 1) Then


                ' Moments at the gross sections of the two openings bordering the post, read
                ' through SecOuv.
                MontantCorrEInf = Moments(MyBeam.SecOuv(iSec))
                MontantCorrESup = Moments(MyBeam.SecOuv(iSec + 1))


                'Vérification pour les montants simplement appuyés sur la membrure supérieure
                '--------------------------------------------------------------------------------

                'Recherche de la contrainte locale maxi..

                Call ChercheTemperatureCritiqueUnMontant(HMembSup, HMembInf, Entraxe, Diam,
                                                    dGSup(iSec), dGInf(iSec), dGSup(iSec + 1), dGInf(iSec + 1),
                                                    ATeSup, ATeInf, Av0Sup, Av0Inf,
                                                    MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw,
                                                    MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf,
                                                    MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf,
                                                    MontantCorrEInf, -EffortsT(MyBeam.SecOuv(iSec), 1), MontantCorrESup, -EffortsT(MyBeam.SecOuv(iSec + 1), 0),
                                                    MplRdSup, MplRdInf,
                                                    FySup, FyInf, MyBeam.Gamma.GammaMFeu, TempCritique, GammaFroid)


                ' Lowest temperature wins across posts and combinations, starting from the 1200 °C
                ' reset value.
                If TempCritique < MyBeam.VerificationsFeu.StabiliteMontant.TCritique Then
                    MyBeam.VerificationsFeu.StabiliteMontant.TCritique = TempCritique
                    MyBeam.VerificationsFeu.StabiliteMontant.IndicesMax.iCombinaison = iComb
                    MyBeam.VerificationsFeu.StabiliteMontant.IndicesMax.iReference = iSec + 1
                    MyBeam.VerificationsFeu.StabiliteMontant.Critere = GammaFroid
                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Calcule la stabilité des montants mixtes en compressiom simple selon l'EC3 1.1.
    ''' </summary>
    ''' <param name="NmSupG">Effort simple supérieur gauche du montant</param>
    ''' <param name="NmSupD">Effort supérieur droit du montant</param>
    ''' <param name="NmInfG">Efort inférieur gauche.</param>
    ''' <param name="NmInfD">Effort inferieur droit.</param>
    ''' <param name="VmSupG">Cisaillement Vertical du montant G.</param>
    ''' <param name="VmSupD">Cisaillement Vertical du montant D.</param>
    ''' <param name="VmInfG">Cisaillement Vertical du montant G.</param>
    ''' <param name="VmInfD">Cisaillement Vertical du montant D.</param>
    ''' <param name="FySup">Limite d'élasticité de la section supérieure ..</param>
    ''' <param name="FyInf">Limite d'élasticité de la section inférieure</param>
    ''' <param name="GammaMFeu">Valeur du coefficient orthogonal de la limite d'élasticté gammaM..</param>
    ''' <remarks></remarks>
    Private Sub ChercheTemperatureCritiqueUnMontantMixte(ByVal hModule As Double, ByVal hMembInf As Double,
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
                                    ByVal FySup As Double, ByVal FyInf As Double, ByVal GammaMFeu As Double,
                                    ByRef TempCritique As Double, ByRef GammaFroid As Double)


        'Pour avoir de bonne condition de reduction selon l'EC3 :  0.9_>20!!
        Dim InverseGamma, Gamma, Gamma1, Gamma2 As Double

        Dim ReductionFypg As Double
        Dim ReductionYoungg As Double


        Dim TempMini, TempMaxi As Double


        'Se placer à la température de référence pour rechercher la température critique.
        '------------------------------------------------------------
        'Tempref uniquement pour redémarrer les calculs..
        TempMini = Mod_CalculIncendie.TempRef

        ' The search spans TempRef to TEMPMAXI, 20 to 1200 °C by default.
        TempMaxi = Mod_CalculIncendie.TEMPMAXI

        InverseGamma = 0 : Gamma = 0

        'Reduction des carac élmatiques de l'acier...
        ReductionFypg = Mod_CalculIncendie.ReductionFy(TempMini)
        ' At 20 °C both bracketing entries of each table are 1, so the first check runs on cold
        ' properties.
        ReductionYoungg = Mod_CalculIncendie.ReductionYoung(TempMini)

        'Effort tranchant Vert. maxi pour déterminer Mpdeg
        CheckStabiliteUnMontantMixte(hModule, hMembInf, Entraxe, Diametre, dGSup, dGInf, ATeSup, ATeInf, Av0Sup, Av0Inf, tWSup, tWInf, bFSup, bFInf, tFSup, tFInf, MplRdSup, MplRdInf, _
                                     NmSupG, NmSupD, NmInfG, NmInfD,
        VmSupG, VmSupD, VmInfG, VmInfD, EYOUNG, FySup, FyInf, True, ReductionFypg, ReductionYoungg, _
        GammaMFeu, Gamma1, Gamma2)

        'Moment résistant vis à vis de la vérification à Vz
        Gamma = Math.Max(Gamma1, Gamma2)

        'Gamma car comportement plastique..
        GammaFroid = Gamma

        Dim TempIntervale As Double

        ' A post already failing cold gets TempRef as its critical temperature, which
        ' RechercheDureeEchauffement turns into a zero duration.
        If Gamma >= 1 Then
            TempCritique = TempMini
        Else

            Dim DeltaTemp As Double
            Dim GammaRemonte As Double

            ' Bisection stops once the bracket is narrower than 1 °C. From 1180 °C that takes 11
            ' halvings, so 11 more stability checks.
            DeltaTemp = 1
            Dim lBoucleComb As Boolean

            lBoucleComb = True
            While lBoucleComb

                ' Midpoint of the current bracket, e.g. 610 °C on the first pass with default
                ' bounds.
                TempIntervale = (TempMaxi + TempMini) / 2


                'Reduction des carac élmatiques de l'acier (+ efforts internes)...
                ReductionFypg = Mod_CalculIncendie.ReductionFy(TempIntervale)
                ReductionYoungg = Mod_CalculIncendie.ReductionYoung(TempIntervale)

                'Effort tranchant Vert. maxi pour déterminer Mpdeg
                CheckStabiliteUnMontantMixte(hModule, hMembInf, Entraxe, Diametre, dGSup, dGInf, ATeSup, ATeInf, Av0Sup, Av0Inf, tWSup, tWInf, bFSup, bFInf, tFSup, tFInf, MplRdSup, MplRdInf,
                              NmSupG, NmSupD, NmInfG, NmInfD,
                VmSupG, VmSupD, VmInfG, VmInfD, EYOUNG, FySup, FyInf, True, ReductionFypg, ReductionYoungg,
                GammaMFeu, Gamma1, Gamma2)

                'Moment résistant vis à vis de la vérification à Vz
                GammaRemonte = Math.Max(Gamma1, Gamma2)

                ' Strictly above 1 counts as failure and pulls the upper bound down; exactly 1
                ' counts as holding. The search relies on the ratio rising as the tables, which
                ' never increase with temperature, reduce strength and stiffness.
                If GammaRemonte > 1 Then
                    TempMaxi = TempIntervale
                Else
                    TempMini = TempIntervale
                End If

                lBoucleComb = (TempMaxi - TempMini > DeltaTemp)

            End While

            ' The result is the last midpoint tried, not a bound. If the post holds up to 1200 °C,
            ' the midpoints climb through 610, 905, 1052.5 and onward to about 1199.4.
            TempCritique = TempIntervale
        End If

    End Sub

    ''' <summary>
    ''' Steel-beam counterpart of ChercheTemperatureCritiqueUnMontantMixte, with the same cold
    ''' check, early exit at TempRef and 1 °C bisection. CheckStabiliteUnMontant receives the total
    ''' chord height hMembSup + hMembInf, centroids on both sides of the post, and the bordering
    ''' moments and shears in place of chord forces. GammaFroid returns the cold ratio, which the
    ''' caller stores as Critere.
    ''' </summary>
    Private Sub ChercheTemperatureCritiqueUnMontant(ByVal hMembSup As Double, ByVal hMembInf As Double,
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
                                        ByVal FySup As Double, ByVal FyInf As Double, ByVal GammaMFeu As Double,
                                        ByRef TempCritique As Double, ByRef GammaFroid As Double)


        'Pour avoir de bonne condition de reduction selon l'EC3 :  0.9_>20!!
        Dim InverseGamma, Gamma, Gamma1, Gamma2 As Double

        Dim ReductionFypg As Double
        Dim ReductionYoungg As Double


        Dim TempMini, TempMaxi As Double


        'Se placer à la température de référence pour rechercher la température critique.
        '------------------------------------------------------------
        'Tempref uniquement pour redémarrer les calculs..
        TempMini = Mod_CalculIncendie.TempRef

        ' Upper bound of the search, 1200 °C unless TEMPMAXI changes.
        TempMaxi = Mod_CalculIncendie.TEMPMAXI

        InverseGamma = 0 : Gamma = 0

        'Reduction des carac élmatiques de l'acier...
        ReductionFypg = Mod_CalculIncendie.ReductionFy(TempMini)
        ReductionYoungg = Mod_CalculIncendie.ReductionYoung(TempMini)

        'Effort tranchant Vert. maxi pour déterminer Mpdeg
        CheckStabiliteUnMontant(hMembSup + hMembInf, hMembInf, Entraxe, Diametre, dGSupG, dGInfG, dGSupD, dGInfD, ATeSup, ATeInf, Av0Sup, Av0Inf, tWSup, tWInf, bFSup, bFInf, tFSup, tFInf, MEdG, VEdG, _
                        MEdD, VEdD, MplRdSup, MplRdInf,
        EYOUNG, FySup, FyInf, True, ReductionFypg, ReductionYoungg, _
        GammaMFeu, Gamma1, Gamma2)

        'Moment résistant vis à vis de la vérification à Vz
        Gamma = Math.Max(Gamma1, Gamma2)

        'Gamma car comportement plastique..
        GammaFroid = Gamma

        Dim TempIntervale As Double

        ' Failing cold returns TempRef at once and skips the bisection.
        If Gamma >= 1 Then
            TempCritique = TempMini
        Else

            Dim DeltaTemp As Double
            Dim GammaRemonte As Double

            DeltaTemp = 1
            Dim lBoucleComb As Boolean

            lBoucleComb = True
            While lBoucleComb

                ' Same halving as the mixed search: 20 and 1200 give 610 first.
                TempIntervale = (TempMaxi + TempMini) / 2


                'Reduction des carac élmatiques de l'acier (+ efforts internes)...
                ReductionFypg = Mod_CalculIncendie.ReductionFy(TempIntervale)
                ReductionYoungg = Mod_CalculIncendie.ReductionYoung(TempIntervale)

                'Effort tranchant Vert. maxi pour déterminer Mpdeg
                CheckStabiliteUnMontant(hMembSup + hMembInf, hMembInf, Entraxe, Diametre, dGSupG, dGInfG, dGSupD, dGInfD, ATeSup, ATeInf, Av0Sup, Av0Inf, tWSup, tWInf, bFSup, bFInf, tFSup, tFInf, MEdG, VEdG, _
                                MEdD, VEdD, MplRdSup, MplRdInf,
                EYOUNG, FySup, FyInf, True, ReductionFypg, ReductionYoungg,
                GammaMFeu, Gamma1, Gamma2)

                'Moment résistant vis à vis de la vérification à Vz
                GammaRemonte = Math.Max(Gamma1, Gamma2)

                ' A ratio above 1 means the post fails at this temperature, so the critical
                ' temperature is lower.
                If GammaRemonte > 1 Then
                    TempMaxi = TempIntervale
                Else
                    TempMini = TempIntervale
                End If

                lBoucleComb = (TempMaxi - TempMini > DeltaTemp)

            End While

            ' The last midpoint is returned, so the answer lies within 1 °C of the crossing.
            TempCritique = TempIntervale
        End If

    End Sub

#End Region


#Region "PARTIES CONCERNANT LE DEVERSEMENT EN TEMPERATURE CRITIQUE"
    ''' <summary>
    ''' Buckling reduction factor. The imperfection term is 0.65·√(235/Fy), Phi = 0.5(1 + α·λ + λ²),
    ''' and the result 1/(Phi + √(Phi² − λ²)) is capped at 1. λ = 1 and Fy = 235 give Phi = 1.325
    ''' and a factor of about 0.456; λ = 0 gives exactly 1. Fy has to be positive.
    ''' </summary>
    Public Function CourbeReductionFeu(ByVal LambdaBarre As Double, ByVal Fy As Double) As Double

        Dim Phi, Kfy As Double

        ' Fy = 355 gives 0.65 × 0.814 ≈ 0.529, so higher grades lower the imperfection term.
        Kfy = 0.65 * Math.Sqrt(235 / Fy)
        Phi = 0.5 * (1 + Kfy * LambdaBarre + LambdaBarre * LambdaBarre)

        CourbeReductionFeu = Math.Min(1, 1 / (Phi + Math.Sqrt(Phi ^ 2 - LambdaBarre ^ 2)))


    End Function

    ''' <summary>
    ''' Déversement vis à vis de la membrure supérieure
    ''' </summary>
    ''' <param name="MyBeam">Classe Poutre</param>
    ''' <param name="iComb">Indice combinaison en cours</param>
    ''' <param name="NmSup">Effort normaux dans les montants et aux sections des ouvertures</param>
    ''' <param name="NmInf">Effort normaux dans les montants et aux sections des ouvertures</param>
    ''' <remarks></remarks>
    Public Sub DeversementTemperatureCritique(ByVal MyBeam As Cls_Beam, ByVal iComb As Integer, _
                                   ByVal NmSup(,) As Double, ByVal NmInf(,) As Double, ByVal Moments() As Double, _
                                   ByVal MassiveteTeSup As Double, ByVal MassiveteTeInf As Double)


        Dim ISupSolicite, IInfSolicite As Integer
        Dim GammaFroid, GammaRemonte As Double
        Dim Gamma, GammaCritere As Double
        Dim TempIntervale, TempMaxi, TempCritique As Double
        Dim T1, T2 As Double

        Dim lMontantIPlus As Boolean

        ' With continuous lateral restraint nothing is written and Deversement keeps its reset
        ' values.
        If Not MyBeam.MaintienLateral.lContinu Then


            'Déversement vis à vis de la membrure supérieure
            '--------------------------------------------------------------------------------

            '----------------------------------------
            'on sait a priori que le déversement induit par compression aura eu lieu ap-dessus.
            '----------------------------------------
            TempCritique = TempRef

            'Initialisation du critère maxi....
            TempMaxi = TEMPMAXI

            'Reduction des carac élmatiques de l'acier...
            T1 = ReductionFy(TempCritique)
            ' At TempRef both tables give 1, so the first buckling check uses cold properties.
            T2 = ReductionYoung(TempCritique)


            'Calcul du déversement
            Call CheckELUDeversement(MyBeam, iComb, 0, NmSup, NmInf, Moments, MyBeam.Gamma.GammaMFeu, True, T1, T2, GammaFroid, GammaRemonte, ISupSolicite, IInfSolicite)

            'Ne garder que la plus défavorable à un état limite donné...
            '-----------------------------------------
            Gamma = Math.Max(GammaRemonte, GammaFroid)
            ' Records which ratio governs: GammaFroid at least GammaRemonte selects the upper
            ' chord index and MassiveteTeSup, otherwise the lower ones.
            lMontantIPlus = (GammaFroid >= GammaRemonte)

            ' The cold maximum is stored as Critere, whatever critical temperature the search
            ' finds.
            GammaCritere = Gamma

            ' Failing cold gives TempRef, 20 °C by default, and later a zero duration.
            If Gamma >= 1 Then
                TempIntervale = TempCritique
            Else

                Dim DeltaTemp As Double = 1
                Dim GammaBoucle As Double
                Dim LFontcarac1 As Boolean = True
                ' Same 1 °C bisection between TempRef and TEMPMAXI as the post search,
                ' re-evaluating the buckling check at each midpoint.
                While LFontcarac1

                    'Reduction des carac élmatiques de l'acier (+ efforts internes)...
                    TempIntervale = (TempMaxi + TempCritique) / 2
                    T1 = ReductionFy(TempIntervale)
                    T2 = ReductionYoung(TempIntervale)

                    'Calcul du déversement
                    Call CheckELUDeversement(MyBeam, iComb, 0, NmSup, NmInf, Moments, MyBeam.Gamma.GammaMFeu, True, T1, T2, GammaFroid, GammaRemonte, ISupSolicite, IInfSolicite)

                    'Ne garder que la plus défavorable à un état limite donné...
                    '-----------------------------------------
                    GammaBoucle = Math.Max(GammaFroid, GammaRemonte)
                    ' Updated at every temperature tried, so the chord chosen below follows the
                    ' last evaluation of the bisection, not the cold one.
                    lMontantIPlus = GammaFroid >= GammaRemonte

                    ' Above 1 the beam buckles at this temperature, so the upper bound comes down.
                    If GammaBoucle > 1 Then
                        TempMaxi = TempIntervale
                    Else
                        TempCritique = TempIntervale
                    End If

                    ' Ends within 1 °C; TempIntervale then holds the last midpoint.
                    LFontcarac1 = (TempMaxi - TempCritique) > DeltaTemp
                End While

            End If


            'REMPLIR LES CHAMPS DES CRITERES FEUS
            '----------------------------------------------------
            If TempIntervale < MyBeam.VerificationsFeu.Deversement.TCritique Then

                ' Only a lower temperature than the stored one replaces it, so across combinations
                ' the lowest wins, starting from 1200 °C.
                MyBeam.VerificationsFeu.Deversement.TCritique = TempIntervale


                'NE GERE PAS LES CAS DE CLASSE 4 ET DE SEMI COMPACITE MAJORITAIRE!!!
                MyBeam.VerificationsFeu.Deversement.Critere = GammaCritere
                MyBeam.VerificationsFeu.Deversement.IndicesMax.iCombinaison = iComb
                ' The governing chord decides both the location index and the massivity later used
                ' for the buckling duration.
                If lMontantIPlus Then
                    MyBeam.VerificationsFeu.Deversement.IndicesMax.iReference = ISupSolicite
                    MyBeam.VerificationsFeu.Deversement.Massivete = MassiveteTeSup
                Else
                    MyBeam.VerificationsFeu.Deversement.IndicesMax.iReference = IInfSolicite
                    MyBeam.VerificationsFeu.Deversement.Massivete = MassiveteTeInf
                End If

            End If


        End If

    End Sub

#End Region


#Region "Utilitaire pour le calcul de la massivité"
    ''' <summary>
    ''' Détermine le périmètre exposé au feu pour la poutre "classique" (avec 2 montants par triangle.
    ''' </summary>
    ''' <param name="MySSup">Section Supérieure</param>
    ''' <param name="MySInf">Section Inférieure</param>
    ''' <param name="HMembSup">Hauteur RELLE des deux membures</param>
    ''' <returns>Perimètre exposé au feu en mètre en prenant une largeur unitaire de 1m.</returns>
    ''' <remarks></remarks>
    Public Function PerimetreP(ByVal MySSup As Cls_Section, ByVal MySInf As Cls_Section, ByVal HMembSup As Double, ByVal HMembInf As Double, ByVal lSupSup As Boolean) As Double

        ' Upper chord: both flange tips (2·Tf), the underside of the flange between the fillets
        ' (Bf − 2·Rc − Tw), two quarter-circle fillets (π·Rc) and both web faces below them. Lower
        ' chord: flange tips, both flange faces less web and fillets (2·Bf − 2·Rc − Tw), the
        ' fillets and the web faces above them.
        PerimetreP = 2 * MySSup.Tf + (MySSup.Bf - 2 * MySSup.Rc - MySSup.Tw) + Math.PI * MySSup.Rc + 2 * (HMembSup - MySSup.Tf - MySSup.Rc) + _
                                                                  2 * (MySInf.Tf + MySInf.Bf - MySInf.Rc) - MySInf.Tw + Math.PI * MySInf.Rc + 2 * (HMembInf - MySInf.Tf - MySInf.Rc)

        ' lSupSup adds the top face of the upper flange, e.g. a 200 wide flange adds 200 to the
        ' perimeter.
        If lSupSup Then PerimetreP = PerimetreP + MySSup.Bf

    End Function

#End Region


End Module
