Partial Public Class Cls_Beam
    Private Const NDIVSINGULIER As Integer = 10
    Private Const TOLERANCE As Double = 0.00001

    Public Type As Short = Enu_TypeBeam.HauteurConstante
    Public Support As Enu_Supports = Enu_Supports.BiAppuyee
    Public SemelleBase As Short = 0
    Public Decoupe As Enu_TypeDecoupe = Enu_TypeDecoupe.PoutrelleACB
    Public Utilisateur As String
    Public Projet As String
    Public Commentaire As String
    Public BeamID As String
    Public Societe As String
    Public Title As String
    Public PorteeH As Double = 10.0
    Public Pente As Double = 0.0
    Public HauteurOri As Double
    Public HauteurExt As Double
    Public HMembInfOri As Double
    Public HMembInfExt As Double
    Public HMembSupOri As Double
    Public HMembSupExt As Double
    Public ConfigurationHV As Enu_ConfigurationHVariable = Enu_ConfigurationHVariable.AxeNeutreHorinzontal
    Public lEdgeBeam As Boolean = False
    ''' <summary>
    ''' Available slab width on each side of the beam. Index 0 is the left side and index 1 the
    ''' right, as LargeurParticipanteDispo reads them. The constructor sets both to 2.
    ''' </summary>
    Public sLDispo(1) As Double
    Public SectionSup As Cls_Section
    Public SectionInf As Cls_Section
    Public lSymetric As Boolean = False
    ' A new beam takes its sections and steel from the database the options choose; a file read
    ' sets it from its Base line.
    Public lNewBase As Boolean = OptionsDataBase.lNewBase
    Public Dalle As cls_Dalle
    Public Chargements As New List(Of Cls_Chargement)
    Dim pEntraxe As Double
    Dim pLargeurMontant As Double
    Public HivossParam As struc_HivossParam
    Public Gamma As strucCoefficientsPartiels

    ''' <summary>
    ''' A VB array declaration gives the upper bound, so each rule array holds one more entry than
    ''' its constant. That makes six ELU, six ELS, five fire and two of each construction kind,
    ''' which matches the NombreCombinaisons properties further down.
    ''' </summary>
    Public Const nbCombELU As Integer = 5
    Private Const nbCombELS As Integer = 5
    Public Const nbCombFeu As Integer = 4
    Public Const nbCombELUConstruction As Integer = 1
    Private Const nbCombELSConstruction As Integer = 1

    Public lCombELURules(nbCombELU) As Boolean
    Public lCombELSRules(nbCombELS) As Boolean
    Public lCombFeuRules(nbCombFeu) As Boolean
    Public lCombELCURules(nbCombELUConstruction) As Boolean
    Public lCombELCSRules(nbCombELSConstruction) As Boolean
    ''' <summary>
    ''' The constructor gives each coefficient list one entry per load case, so entry i weights
    ''' Chargements(i). Load cases added after construction get no entry in these lists.
    ''' </summary>
    Public CoefCombELU(nbCombELU) As List(Of Double)
    Public CoefCombELS(nbCombELS) As List(Of Double)
    Public CoefCombFeu(nbCombFeu) As List(Of Double)
    Public CoefCombELCU(nbCombELUConstruction) As List(Of Double)
    Public CoefCombELCS(nbCombELSConstruction) As List(Of Double)
    Public lLoadsByTables As Boolean
    Public TabMVinterne As List(Of cls_TablesMV)
    Public RayCourbe As Double
    Public RayMini As Double
    Public MaintienLateral As Cls_MaintienLateral
    Public lDefinie As Boolean = False
    Public Diametre As Double
    Public Espacement As Double
    ''' <summary>
    ''' Openings are looked up by position. The methods below read keys 0 to
    ''' NombreOuverturesReference - 1, so the keys are expected to run consecutively from 0.
    ''' </summary>
    Public Ouvertures As New Dictionary(Of Integer, Cls_Ouverture)
    Public DefEndMontant As Enu_MontantExtremites = Enu_MontantExtremites.MontantsEgaux
    Public wEndMontant As Double
    Public DonneesSauvees As Boolean = True
    Public NouvellePoutre As Boolean = True
    Public FileName As String = ""
    Public RingWidth As Double = 0.125
    Public RingEp As Double = 0.015
    Public RingNuance As String = Cls_Acier.ListeNuance(0)
    Public nSec As Integer = -1
    Public xSec() As Double
    Public tSec() As Enu_TypeSection
    Public SecOuv() As Integer
    Public ELMoments As New List(Of Double())
    Public ELTranchants As New List(Of Double(,))
    Public ELNormaux As New List(Of Double(,))
    Public lMNVInternes As Boolean = False
    Public Verifications() As struc_Verifications
    Public VerificationsMixtes() As struc_VerificationsMixtes
    Public VerificationsFeu As struc_VerificationsFeu
    Public VerificationsLWO() As struc_VerificationsLWO
    Public TauLongi As struc_TauLongi
    '------------------------------------------------Definition de la poutre---------------------------------

    Sub New(Title As String)

        '----------------Nouvelle Poutre-[Poutre]
        Me.Title = Title
        ' Both flange sections start as the same IPE 330 profile, so SectionInf and SectionSup
        ' begin symmetric until one of them is replaced.
        SectionInf = New Cls_Section("IPE", "IPE 330", 0.33F, 0.16F, 0.0115F, 0.0075F, 0.018F, 0, 0)
        SectionSup = New Cls_Section("IPE", "IPE 330", 0.33F, 0.16F, 0.0115F, 0.0075F, 0.018F, 0, 0)
        Me.Utilisateur = InfoACB.User
        Me.Projet = ""
        Me.Commentaire = ""
        Me.BeamID = Title
        Me.Societe = InfoACB.Societe
        Dalle = New cls_Dalle

        '----Declaration de l'objet MaintienLateral
        MaintienLateral = New Cls_MaintienLateral


        '---Parametres implicites concernant la choix de la cambrure pour poutre circulaire
        Diametre = 0.36
        Espacement = 0.48

        '---Parametres implicites de longueur disponible pour assurer le maintien latéral
        sLDispo(0) = 2 : sLDispo(1) = 2
        '---Definition des Chargements
        Chargements.Add(New Cls_Chargement("G", BlocCourant("PERMANENTL"), Color.Teal))
        Chargements.Add(New Cls_Chargement("Q1", BlocCourant("LIVELOAD") & " 1", Color.Tomato))
        Chargements.Add(New Cls_Chargement("Q2", BlocCourant("LIVELOAD") & " 2", Color.Pink))
        Chargements.Add(New Cls_Chargement("QC", BlocCourant("CONSTRUCTIONL"), Color.MediumSeaGreen))
        Chargements.Add(New Cls_Chargement("g", BlocCourant("SELFWEIGHT"), Color.MediumTurquoise))

        ' Only G (index 0) and g (index 4) get a distributed load here, built from PorteeH, which
        ' is still its field default of 10. These indexes depend on the order in which the five
        ' load cases were added above: G, Q1, Q2, QC, g.
        Chargements(0).DistributedLoads.Add(New Cls_ForceRepartie(0, 0, 0, PorteeH))
        Chargements(4).DistributedLoads.Add(New Cls_ForceRepartie(0, 0, 0, PorteeH))

        ' Every load case starts with the generated title rather than a user title.
        For index = 0 To Chargements.Count - 1
            Chargements(index).lTitreUser = False

        Next

        ' This runs only once the sections, slab and all five load cases exist.
        MAJ_PoidsPropre()

        '---Affectation des Facteurs de sécurité partiels
        Gamma.GammaGSup = GammaFactors.GammaGSup
        ' Each partial factor is copied as a Double value from GammaFactors, so later edits to
        ' this beam's Gamma do not reach GammaFactors.
        Gamma.GammaGInf = GammaFactors.GammaGInf
        Gamma.GammaQ = GammaFactors.GammaQ
        Gamma.GammaC = GammaFactors.GammaC
        Gamma.GammaV = GammaFactors.GammaV
        Gamma.GammaV2 = GammaFactors.GammaV2
        Gamma.GammaM0 = GammaFactors.GammaM0
        Gamma.GammaM1 = GammaFactors.GammaM1
        Gamma.GammaM2 = GammaFactors.GammaM2
        Gamma.GammaMFeu = GammaFactors.GammaMFeu
        Gamma.GammaCFeu = GammaFactors.GammaCFeu
        Gamma.GammaVFeu = GammaFactors.GammaVFeu
        Gamma.GammaS = GammaFactors.GammaS
        Gamma.GammaP = GammaFactors.GammaP


        ' This flag is what GetGammaV checks when it chooses between GammaV and GammaV2 for Rd =
        ' 2.
        Gamma.lDiffGammaV = GammaFactors.lDiffGammaV

        '---Initialisation des coeffeicients partiels de combinaisons
        Chargements(1).Psi0 = Psi0Defaut
        ' Only the variable loads Q1 and Q2 get default psi factors. G, QC and g keep whatever
        ' Cls_Chargement assigns them.
        Chargements(1).Psi1 = Psi1Defaut
        Chargements(1).Psi2 = Psi2Defaut
        Chargements(2).Psi0 = Psi0Defaut
        Chargements(2).Psi1 = Psi1Defaut
        Chargements(2).Psi2 = Psi2Defaut

        '---Tableau définissant les combinaisons ELU 
        'Presence de cette combinaison
        lCombELURules(0) = True : lCombELURules(1) = True
        ' By default only the first two ELU combinations are active.
        lCombELURules(2) = False : lCombELURules(3) = False : lCombELURules(4) = False
        lCombELURules(5) = False

        '---Tableau définissant les combinaisons ELS
        'Presence de cette combinaison
        lCombELSRules(0) = True : lCombELSRules(1) = True
        ' By default the first four ELS combinations are active and the last two are not.
        lCombELSRules(2) = True : lCombELSRules(3) = True : lCombELSRules(4) = False
        lCombELSRules(5) = False


        '---Tableau définissant les combinaisons exceptionnelles
        lCombELCURules(0) = False : lCombELCURules(1) = False
        ' Both construction combination kinds and all five fire combinations start disabled.
        lCombELCSRules(0) = False : lCombELCSRules(1) = False
        'Presence de cette combinaison
        lCombFeuRules(0) = False : lCombFeuRules(1) = False
        lCombFeuRules(2) = False : lCombFeuRules(3) = False : lCombFeuRules(4) = False

        '---Initialisation des coefficients de Combinaison
        For cpt = 0 To 5            'Combinaisons ELU
            ' The loop bounds 5, 5, 4, 1 and 1 equal the array upper bounds above, so every
            ' combination slot gets a list of zeros, one per load case.
            CoefCombELU(cpt) = New List(Of Double)
            For i = 1 To Chargements.Count
                CoefCombELU(cpt).Add(0.0)
            Next
        Next
        For cpt = 0 To 5            'Combinaisons ELS
            CoefCombELS(cpt) = New List(Of Double)
            For i = 1 To Chargements.Count
                CoefCombELS(cpt).Add(0.0)
            Next
        Next
        For cpt = 0 To 4            'Combinaisons Feu
            CoefCombFeu(cpt) = New List(Of Double)
            For i = 1 To Chargements.Count
                CoefCombFeu(cpt).Add(0.0)
            Next

        Next
        For cpt = 0 To 1            'Combinaisons exceptionnelles
            CoefCombELCU(cpt) = New List(Of Double)
            For i = 1 To Chargements.Count
                CoefCombELCU(cpt).Add(0.0)
            Next
        Next
        For cpt = 0 To 1            'Combinaisons exceptionnelles
            CoefCombELCS(cpt) = New List(Of Double)
            For i = 1 To Chargements.Count
                CoefCombELCS(cpt).Add(0.0)
            Next
        Next

        ' The internal moment and shear tables start empty, and loads are taken from the load
        ' cases rather than from tables.
        Me.lLoadsByTables = False
        TabMVinterne = New List(Of cls_TablesMV)
        TabMVinterne.Clear()

        '---Initialisation des variables hivoss
        Me.InitialiseHivossParam()
    End Sub

    ''' <summary>
    ''' Sets the default vibration parameters once, at construction time.
    ''' </summary>
    Private Sub InitialiseHivossParam()

        HivossParam.lApplyMethod = True

        HivossParam.lCeiling = False

        HivossParam.lSwimScreed = False

        ' This creates a four-element array (indexes 0 to 3). Only index 1 is set, to 1; the
        ' others stay 0.
        HivossParam.Amortissement = New Decimal(3) {}
        HivossParam.Amortissement(1) = 1

        HivossParam.FurnitureType = 0

        HivossParam.IndCombiQ = 1

        HivossParam.IndChargeQ = 0

        HivossParam.IndUsage = 4
        HivossParam.lFreqDalle = False

    End Sub


    ''' <summary>
    ''' Resizes every per-surface array to NbSurf and resets it. With NbSurf = 0 the arrays become
    ''' empty and the loop does not run. This must be called before per-surface results are written,
    ''' because the arrays are sized only here.
    ''' </summary>
    Public Sub InitialiseResultTauLongi(NbSurf As Integer)

        ReDim Me.TauLongi.CritereBeton(NbSurf - 1)
        ReDim Me.TauLongi.TetaBeton(NbSurf - 1)
        ReDim Me.TauLongi.IndiceMaxBeton(NbSurf - 1)
        ReDim Me.TauLongi.lFlexMaxBeton(NbSurf - 1)
        ReDim Me.TauLongi.RebarSurf(NbSurf - 1)
        ReDim Me.TauLongi.HfBeton(NbSurf - 1)
        ReDim Me.TauLongi.DeltaFxBeton(NbSurf - 1)

        For i = 0 To NbSurf - 1
            Me.TauLongi.CritereBeton(i) = 0.0
            ' A value of -1 marks that no combination or reference has been recorded for this
            ' surface yet.
            Me.TauLongi.IndiceMaxBeton(i).iCombinaison = -1
            Me.TauLongi.IndiceMaxBeton(i).iReference = -1
            Me.TauLongi.TetaBeton(i) = 0.0
            Me.TauLongi.HfBeton(i) = 0.0
            Me.TauLongi.DeltaFxBeton(i) = 0.0
            ' The array element is passed ByRef, so InitialiseRebar resets the structure stored in
            ' the array itself.
            InitialiseRebar(Me.TauLongi.RebarSurf(i))

        Next

        ' The global values and the top and bottom rebar records are reset after the per-surface
        ' ones.
        Me.TauLongi.lFlexionPure = True
        Me.TauLongi.AsfSurSfMin = 0.0

        InitialiseRebar(Me.TauLongi.RebarBot)
        InitialiseRebar(Me.TauLongi.RebarTop)


    End Sub

    ''' <summary>
    ''' Puts a rebar record into its "nothing found yet" state. Indexes are set to -1 and the ratios
    ''' start below any real value.
    ''' </summary>
    Private Sub InitialiseRebar(ByRef MyRebar As struc_RebarMax)

        ' AsfSurSfBrut starts at a very large negative value, so any computed ratio compares
        ' greater than it.
        MyRebar.AsfSurSfBrut = -100000000000
        MyRebar.AsfSurSf = -1.0
        MyRebar.DeltaF = 0.0
        MyRebar.HfSurfPot = 0.0
        MyRebar.iCombi = -1
        MyRebar.iSection = -1
        MyRebar.lFlexMax = True
        MyRebar.TetaF = 0.0
        MyRebar.vEd = 0.0

    End Sub
    ''' <summary>
    ''' Returns 2 when HasSurfaceBBDoubleFace holds and 1 otherwise.
    ''' </summary>
    Public ReadOnly Property NombreFacesSurfaceBB As Integer
        Get
            Dim NombreDeFaces = 1

            If Me.HasSurfaceBBDoubleFace Then NombreDeFaces = 2

            Return NombreDeFaces
        End Get
    End Property
    ''' <summary>
    ''' Two faces apply only to a beam that is not an edge beam and carries a solid slab without a
    ''' predalle. Even then, an opening in the slab that limits only one side (lTremieUnSeulCote)
    ''' brings it back to one face.
    ''' </summary>
    Public ReadOnly Property HasSurfaceBBDoubleFace As Boolean
        Get
            Dim withBB As Boolean = False
            If Not Me.lEdgeBeam And
            (Me.Dalle.dType = cls_Dalle.Enu_TypeDalle.DallePleine) And (Me.Dalle.lPreDalle = False) Then
                withBB = True

                If Me.lTremieUnSeulCote Then withBB = False
            End If

            Return withBB
        End Get
    End Property
    ''' <summary>
    ''' True only when the slab has an opening and exactly one side's available width is within that
    ''' side's sLMax, each compared with a 0.001 tolerance.
    ''' </summary>
    Public ReadOnly Property lTremieUnSeulCote As Boolean
        Get
            Dim lSeulCote As Boolean = False

            If (Me.Dalle.lTremie) Then

                ' For example, with sLDispo = (2, 2) and sLMax = (1.5, 3), the first test fails
                ' because 2 > 1.501. The second passes because 2 <= 3.001 and 2 > 1.499, so the
                ' result is True.
                If (Me.sLDispo(0) <= Me.Dalle.sLMax(0) + 0.001 And Me.sLDispo(1) > Me.Dalle.sLMax(1) - 0.001) _
                Or (Me.sLDispo(1) <= Me.Dalle.sLMax(1) + 0.001 And Me.sLDispo(0) > Me.Dalle.sLMax(0) - 0.001) Then
                    lSeulCote = True
                End If
            End If
            Return lSeulCote

        End Get
    End Property
    ''' <summary>
    ''' Spacing over diameter, using the first opening, or the last reference opening when lOrigine
    ''' is False. It returns 0 when there are no openings.
    ''' </summary>
    Public Function AlphaOuverture(ByVal lOrigine As Boolean) As Double
        'Calcul de l'espacement entre les ouvertures
        '-------------------------------------------
        If Ouvertures.Count > 0 Then
            Dim iRef As Integer
            If lOrigine Then
                iRef = 0
            Else
                ' For HauteurVariableBiPente beams only half the openings count as reference, so the far end
                ' is at key (Count + 1) \ 2 - 1.
                iRef = NombreOuverturesReference - 1
            End If
            AlphaOuverture = Espacement / Ouvertures(iRef).Diametre
        Else
            AlphaOuverture = 0
        End If
    End Function
    ''' <summary>
    ''' Beam height at the chosen opening's xPos divided by that opening's diameter. For example, a
    ''' height of 0.6 at an opening of diameter 0.4 gives 1.5. It returns 0 when there are no
    ''' openings.
    ''' </summary>
    Public Function RatioHsurA0(ByVal lOrigine As Boolean) As Double
        'Calcul de H/a0
        '-------------------------------------------
        If Ouvertures.Count > 0 Then
            Dim iRef As Integer
            If lOrigine Then
                iRef = 0
            Else
                iRef = NombreOuverturesReference - 1
            End If
            RatioHsurA0 = HauteurPoutre(Ouvertures(iRef).xPos) / Ouvertures(iRef).Diametre
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Walks from the origin end (or from the far reference end) past filled openings and returns
    ''' the diameter of the first unfilled one. For example, if openings 0 and 1 are filled and 2 is
    ''' not, it returns opening 2's diameter. If every reference opening is filled, it returns 0.
    ''' </summary>
    Public Function DiametreOuverture(lOri As Boolean) As Double
        Dim lContinue As Boolean = True
        Dim lTrouvee As Boolean = False
        Dim iRef, iStep, iStop As Integer
        If Ouvertures.Count > 0 Then
            If lOri Then
                iRef = 0 : iStep = 1 : iStop = NombreOuverturesReference - 1
            Else
                iRef = NombreOuverturesReference - 1 : iStep = -1 : iStop = 0
            End If
            Do While lContinue
                If Ouvertures(iRef).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                    iRef += iStep
                    ' Multiplying by iStep makes one test work in both directions: the walk
                    ' continues while iRef has not passed iStop.
                    lContinue = (iStep * (iRef - iStop) <= 0)
                Else
                    lContinue = False
                    lTrouvee = True
                End If
            Loop
        End If
        If lTrouvee Then Return Ouvertures(iRef).Diametre Else Return 0.0
    End Function
    ''' <summary>
    ''' Finds the first pair of neighbouring openings, counted from the chosen end, that are not
    ''' both filled, and returns the width of the web post between them. It returns 0 when there are
    ''' no openings.
    ''' </summary>
    Public Function LargeurMontant(lOri As Boolean) As Double
        Dim lContinue As Boolean = True
        Dim lTrouvee As Boolean = False
        Dim iRef, iStep, iStop As Integer
        If Ouvertures.Count > 0 Then
            If lOri Then
                iRef = 0 : iStep = 1 : iStop = NombreOuverturesReference - 1
            Else
                iRef = NombreOuverturesReference - 1 : iStep = -1 : iStop = 0
            End If
            Do While lContinue
                ' The walk skips a position only when both the current opening and the next one
                ' are filled.
                If Ouvertures(iRef).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE AndAlso
                    Ouvertures.ContainsKey(iRef + iStep) AndAlso
                    Ouvertures(iRef + iStep).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                    iRef += iStep
                    ' The loop stops before iRef + iStep would go past iStop, so the neighbour
                    ' index stays within the reference range.
                    lContinue = (iStep * (iRef + iStep - iStop) <= 0)
                Else
                    lContinue = False
                    lTrouvee = (Type = Enu_TypeBeam.PoutreCourbe OrElse Ouvertures.ContainsKey(iRef + iStep))
                End If
            Loop
        End If
        If lTrouvee Then
            If Type = Enu_TypeBeam.PoutreCourbe Then
                ' A PoutreCourbe beam uses the beam-wide spacing and diameter instead of individual
                ' openings. With the constructor defaults this gives 0.48 - 0.36 = 0.12.
                Return Espacement - Diametre
            Else
                ' Centre-to-centre distance minus the two half diameters. For openings at xPos 1.0
                ' and 1.5 with diameters 0.4 each, this is 0.5 - 0.4 = 0.1. iStep keeps the
                ' distance positive when walking from the far end.
                Return iStep * (Ouvertures(iRef + iStep).xPos - Ouvertures(iRef).xPos) _
                - (Ouvertures(iRef).Diametre + Ouvertures(iRef + iStep).Diametre) / 2.0
            End If
        Else
            Return 0.0
        End If

    End Function
    ''' <summary>
    ''' HauteurVariableBiPente beams count half their openings as reference. Every other type counts all of
    ''' them.
    ''' </summary>
    Public ReadOnly Property NombreOuverturesReference As Integer
        Get
            If Type = Enu_TypeBeam.HauteurVariableBiPente Then
                ' The middle opening is counted when the count is odd: 5 openings give 3 and 7
                ' give 4.
                Return (Ouvertures.Count + 1) \ 2
            Else
                Return Ouvertures.Count
            End If
        End Get
    End Property
    ''' <summary>
    ''' Takes the total height at the chosen end and subtracts Tf and Rc of both the lower and upper
    ''' sections.
    ''' </summary>
    Public Function HauteurAme(lOri As Boolean) As Double
        If lOri Then HauteurAme = HauteurOri Else HauteurAme = HauteurExt
        HauteurAme -= SectionInf.Tf + SectionInf.Rc + (SectionSup.Tf + SectionSup.Rc)
    End Function
    ''' <summary>
    ''' Openings whose Remplissage is CELLULEFERMEE are not counted.
    ''' </summary>
    Public ReadOnly Property NombreOuverturesNonRebouchees As Integer
        Get
            Return Ouvertures.Count - NombreOuverturesRebouchees
        End Get
    End Property
    Private ReadOnly Property NombreOuverturesRebouchees As Integer
        Get
            Dim Cpt As Integer = 0
            For i = 0 To Ouvertures.Count - 1
                If Ouvertures(i).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                    Cpt += 1
                End If
            Next
            Return Cpt
        End Get
    End Property
    ''' <summary>
    ''' An edge beam uses its whole left width and half its right width. Any other beam uses half
    ''' the width on the chosen side. For example, sLDispo = (2, 2) on an inner beam gives 1.
    ''' </summary>
    Public Function LargeurParticipanteDispo(lGauche As Boolean) As Double

        Dim iLargeur As Integer
        If lGauche Then iLargeur = 0 Else iLargeur = 1

        If lEdgeBeam Then
            If lGauche Then
                LargeurParticipanteDispo = sLDispo(0)
            Else
                LargeurParticipanteDispo = sLDispo(1) / 2.0
            End If
        Else
            LargeurParticipanteDispo = sLDispo(iLargeur) / 2.0
        End If

        If Dalle.lTremie Then
            ' When the slab has an opening, the result is capped at that side's sLMax. For
            ' example, 1 with sLMax = 0.8 becomes 0.8.
            LargeurParticipanteDispo = Math.Min(LargeurParticipanteDispo, Dalle.sLMax(iLargeur))
        End If

    End Function
    ''' <summary>
    ''' This follows the same halving rule as LargeurParticipanteDispo but without the slab-opening
    ''' cap. With the default (2, 2), an edge beam gets 2 + 1 = 3 and an inner beam gets 2.
    ''' </summary>
    Public ReadOnly Property LargeurSurfacicLoad As Double
        Get
            If lEdgeBeam Then
                LargeurSurfacicLoad = sLDispo(0) + sLDispo(1) / 2.0
            Else
                LargeurSurfacicLoad = sLDispo(0) / 2.0 + sLDispo(1) / 2.0
            End If

        End Get
    End Property
    ''' <summary>
    ''' Slope of the neutral axis taken from the change in HMembInf along the span. Types that are
    ''' not listed, such as PoutreCourbe, return 0.
    ''' </summary>
    Public ReadOnly Property AlphaAxeNeutre As Double
        Get
            Select Case Type
                Case Enu_TypeBeam.HauteurConstante, Enu_TypeBeam.PoutreMixte
                    AlphaAxeNeutre = 0
                Case Enu_TypeBeam.HauteurVariableBiPente
                    ' The difference is taken over half the span. For example, HMembInfOri 0.2,
                    ' HMembInfExt 0.3 and PorteeH 10 give 2 × 0.1 / 10 = 0.02.
                    AlphaAxeNeutre = 2 * (HMembInfExt - HMembInfOri) / PorteeH
                Case Enu_TypeBeam.HauteurVariableMonoPente
                    Select Case ConfigurationHV
                        Case Enu_ConfigurationHVariable.AxeNeutreHorinzontal
                            AlphaAxeNeutre = 0
                        Case Enu_ConfigurationHVariable.SemelleInfHorizontale
                            AlphaAxeNeutre = (HMembInfExt - HMembInfOri) / PorteeH
                        Case Enu_ConfigurationHVariable.SemelleSupHorizontale
                            AlphaAxeNeutre = -(HMembInfExt - HMembInfOri) / PorteeH

                    End Select
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Slope of the upper flange, taken from the change between HauteurOri and HauteurExt over the
    ''' span.
    ''' </summary>
    Public ReadOnly Property AlphaSemelleSup As Double
        Get
            Select Case Type
                Case Enu_TypeBeam.HauteurConstante, Enu_TypeBeam.PoutreMixte
                    AlphaSemelleSup = 0
                Case Enu_TypeBeam.HauteurVariableBiPente
                    AlphaSemelleSup = 2 * (HauteurExt - HauteurOri) / PorteeH
                Case Enu_TypeBeam.HauteurVariableMonoPente
                    Select Case ConfigurationHV
                        Case Enu_ConfigurationHVariable.AxeNeutreHorinzontal
                            ' With a horizontal neutral axis, the height change is split equally
                            ' between the two flanges. AlphaSemelleInf takes the opposite half.
                            AlphaSemelleSup = (HauteurExt - HauteurOri) / PorteeH / 2.0
                        Case Enu_ConfigurationHVariable.SemelleInfHorizontale
                            AlphaSemelleSup = (HauteurExt - HauteurOri) / PorteeH
                        Case Enu_ConfigurationHVariable.SemelleSupHorizontale
                            AlphaSemelleSup = 0
                    End Select
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Slope of the lower flange. It is nonzero only for HauteurVariableMonoPente beams that are not held
    ''' horizontal at the bottom.
    ''' </summary>
    Public ReadOnly Property AlphaSemelleInf As Double
        Get
            Select Case Type
                Case Enu_TypeBeam.HauteurConstante, Enu_TypeBeam.PoutreMixte
                    AlphaSemelleInf = 0
                Case Enu_TypeBeam.HauteurVariableBiPente
                    AlphaSemelleInf = 0
                Case Enu_TypeBeam.HauteurVariableMonoPente
                    Select Case ConfigurationHV
                        Case Enu_ConfigurationHVariable.AxeNeutreHorinzontal
                            AlphaSemelleInf = -(HauteurExt - HauteurOri) / PorteeH / 2.0
                        Case Enu_ConfigurationHVariable.SemelleInfHorizontale
                            AlphaSemelleInf = 0
                        Case Enu_ConfigurationHVariable.SemelleSupHorizontale
                            AlphaSemelleInf = -(HauteurExt - HauteurOri) / PorteeH
                    End Select
            End Select
        End Get
    End Property
    ''' <summary>
    ''' A composite beam gets one more load case than a steel-only beam.
    ''' </summary>
    Public ReadOnly Property NombreCasCharge As Integer
        Get
            If Me.EstPoutreMixte Then
                NombreCasCharge = 4
            Else
                NombreCasCharge = 3
            End If
        End Get
    End Property

    ''' <summary>
    ''' Span divided by the cosine of the upper-flange slope, which Math.Cos reads as radians. For
    ''' example, a slope of 0.04 over 10 gives about 10.008.
    ''' </summary>
    Public ReadOnly Property LongueurSemelleSup As Double
        Get
            Dim Alpha = AlphaSemelleSup
            Dim Cos = Math.Cos(Alpha)

            Return PorteeH / Cos
        End Get

    End Property
    ''' <summary>
    ''' HauteurVariableMonoPente exits without assigning a value. HauteurVariableMonoPente, HauteurVariableBiPente and any other type not listed
    ''' therefore return 0.
    ''' </summary>
    Public ReadOnly Property Longueur As Double
        Get
            Select Case Type
                Case Enu_TypeBeam.HauteurConstante, Enu_TypeBeam.PoutreMixte
                    Longueur = PorteeH
                Case Enu_TypeBeam.PoutreCourbe
                    Longueur = RayCourbe * AnglePoutreCourbe
                Case Enu_TypeBeam.HauteurVariableMonoPente
                    Exit Property
            End Select

        End Get
    End Property
    ''' <summary>
    ''' Angle subtended by the span as a chord of radius RayCourbe. Math.Asin returns NaN when
    ''' PorteeH exceeds 2 × RayCourbe, so the radius must be at least half the span. For example, a
    ''' span of 10 with a radius of 10 gives 2 × asin(0.5) ≈ 1.047, and Longueur becomes ≈ 10.47.
    ''' </summary>
    Public ReadOnly Property AnglePoutreCourbe As Double
        Get
            If Type = Enu_TypeBeam.PoutreCourbe Then
                AnglePoutreCourbe = 2 * Math.Asin(PorteeH / (2 * RayCourbe))
            Else
                AnglePoutreCourbe = 0.0
            End If
        End Get
    End Property
    ''' <summary>
    ''' These counts are fixed and match the sizes of the rule and coefficient arrays, whatever the
    ''' beam's configuration.
    ''' </summary>
    Public ReadOnly Property NombreCombinaisonsELSConstruction As Integer
        Get
            '---Nombre de combinaison ELS
            NombreCombinaisonsELSConstruction = 2
            Return NombreCombinaisonsELSConstruction

        End Get
    End Property
    Public ReadOnly Property NombreCombinaisonsELUConstruction As Integer
        Get
            '---Nombre de combinaison ELU
            NombreCombinaisonsELUConstruction = 2
            Return NombreCombinaisonsELUConstruction
        End Get
    End Property
    Public ReadOnly Property NombreCombinaisonsFEU As Integer
        Get
            '---Nombre de combinaison Feu
            NombreCombinaisonsFEU = 5
            Return NombreCombinaisonsFEU

        End Get
    End Property
    Public ReadOnly Property NombreCombinaisonsELU As Integer
        Get
            '---Nombre de combinaison ELU
            NombreCombinaisonsELU = 6
            Return NombreCombinaisonsELU
        End Get
    End Property
    Public ReadOnly Property NombreCombinaisonsELS As Integer
        Get
            '---Nombre de combinaison ELS
            NombreCombinaisonsELS = 6
            Return NombreCombinaisonsELS
        End Get
    End Property
    ''' <summary>
    ''' A composite beam built without propping treats five load cases. A propped composite beam and
    ''' a steel-only beam treat three.
    ''' </summary>
    Private ReadOnly Property NombreLoadCaseATraiter As Integer
        Get
            If Me.EstPoutreMixte Then
                If Dalle.lEtaiement Then
                    NombreLoadCaseATraiter = 3
                Else
                    NombreLoadCaseATraiter = 5
                End If
            Else
                NombreLoadCaseATraiter = 3
            End If
        End Get
    End Property

    ''' <summary>
    ''' Rd = 1 always gives GammaV. Rd = 2 gives GammaV2 when lDiffGammaV or lTableACB is set, and
    ''' GammaV otherwise. Any other Rd returns 0.
    ''' </summary>
    Public Function GetGammaV(ByVal Rd As Integer) As Double

        Select Case Rd

            Case 1

                GetGammaV = Gamma.GammaV

            Case 2

                If Gamma.lDiffGammaV = True Or lTableACB Then

                    GetGammaV = Gamma.GammaV2

                Else

                    GetGammaV = Gamma.GammaV

                End If

        End Select

    End Function
End Class
