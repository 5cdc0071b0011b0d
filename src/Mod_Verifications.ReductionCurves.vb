Option Strict On
Option Explicit On

Imports LorlaZo.Mod_CalculAutomatique
Imports LorlaZo.Mod_ConstantesGlobales
Imports LorlaZo.Mod_InputDataStructures
Imports LorlaZo.Mod_OutputDataStructures
Imports LorlaZo.Mod_ProprietesSections

Partial Module Mod_Verifications


    Private Sub GlissementMixteELU(ByVal Mybeam As Cls_Beam, ByVal NRdDalle() As Double, ByVal LDalleSec(,) As Double, ByVal iSection As Integer, ByVal lSurfbb As Boolean, ByRef FGlissement As Double) 'CHECKED OK


        Dim DistConnecteurs As Double = mybeam.Dalle.EcartementMiniConnecteurs
        ' Each entry is the connector spacing times (rows − 1) for the slab zone at that section,
        ' so a single row gives 0. For example, a spacing of 100 with 3 rows gives 200.
        Dim d(0 To mybeam.nSec - 1) As Double
        For [iS] = 0 To mybeam.nSec - 1
            Dim Xsec = mybeam.xSec([iS])
            Dim iZ = mybeam.Dalle.IndiceZoneFromPosition(Xsec)
            d([iS]) = DistConnecteurs * (mybeam.Dalle.ZonNbRows(iZ) - 1)
        Next
       
        Dim F2 As Double, F1 As Double
        ' When column 0 of LDalleSec does not exceed d by more than the 0.0001 tolerance, both
        ' side forces are set to zero and the division below is never reached.
        If LDalleSec(iSection, 0) <= (d(iSection) + 0.0001) Then
            F2 = 0
            F1 = 0
        Else
            ' The slab force is scaled by each side dimension less half the connector width, over
            ' column 0. For example, NRd 1000, L0 2000, L1 1200 and d 200 give 1000 × 1100 / 2000
            ' = 550.
            F2 = Math.Abs(NRdDalle(iSection) * (LDalleSec(iSection, 1) - (d(iSection) / 2)) / LDalleSec(iSection, 0))
            F1 = Math.Abs(NRdDalle(iSection) * (LDalleSec(iSection, 2) - (d(iSection) / 2)) / LDalleSec(iSection, 0))
        End If
        ' With lSurfbb set, the whole slab force is used and the two side shares are ignored.
        If lSurfbb Then
            FGlissement = Math.Abs(NRdDalle(iSection))
        Else
            FGlissement = Math.Max(F1, F2)
        End If

    End Sub

    ''' <summary>
    ''' DeltaFx gets nOuv + 1 rows. Column 0 holds the larger side force and column 1 the full slab
    ''' force. Row iO uses NRdDalle(iO) at section SecOuv(iO), so at least one opening is needed
    ''' because iSO(0) is read.
    ''' </summary>
    Private Sub GlissementMixteELU(ByRef MyBeam As Cls_Beam, ByVal NRdDalle As Double(), ByRef DeltaFx As Double(,))
        Dim DistConnecteurs As Double
        Dim d As Double()
        Dim nOuv As Integer = MyBeam.Ouvertures.Count
        Dim F2 As Double, F1 As Double
        Dim iZ As Integer
        Dim iO As Integer
        Dim iSO As Integer()
        Dim LDalleSec As Double(,) = Nothing

        ReDim DeltaFx(0 To nOuv, 0 To 1)
        ReDim d(0 To nOuv - 1)
        ReDim iSO(0 To nOuv - 1)
        ' LDalleSec starts as Nothing and is indexed by section number below, so this call must
        ' come before every read of it.
        InitialiseDimensionsDalleGD(MyBeam, LDalleSec)

        DistConnecteurs = MyBeam.Dalle.EcartementMiniConnecteurs

        For iO = 0 To nOuv - 1

            Dim XSO = MyBeam.Ouvertures(iO).xPos
            iZ = MyBeam.Dalle.IndiceZoneFromPosition(XSO)
            d(iO) = DistConnecteurs * (MyBeam.Dalle.ZonNbRows(iZ) - 1)
            iSO(iO) = MyBeam.SecOuv(iO)

        Next

        ' à gauche:

        F2 = Math.Abs(NRdDalle(0) * (LDalleSec(iSO(0), 1) - (d(0) / 2)) / LDalleSec(iSO(0), 0))
        F1 = Math.Abs(NRdDalle(0) * (LDalleSec(iSO(0), 2) - (d(0) / 2)) / LDalleSec(iSO(0), 0))
        DeltaFx(0, 0) = Math.Max(F1, F2)
        DeltaFx(0, 1) = Math.Abs(NRdDalle(0))

        ' à droite:
        For iO = 1 To nOuv - 1

            F2 = Math.Abs(NRdDalle(iO) * (LDalleSec(iSO(iO), 1) - (d(iO) / 2)) / LDalleSec(iSO(iO), 0))
            F1 = Math.Abs(NRdDalle(iO) * (LDalleSec(iSO(iO), 2) - (d(iO) / 2)) / LDalleSec(iSO(iO), 0))
            DeltaFx(iO, 0) = Math.Max(F1, F2)
            DeltaFx(iO, 1) = Math.Abs(NRdDalle(iO))

        Next

        ' The end row nOuv is built from the last opening's section and force, so its values match
        ' those of row nOuv − 1.
        F2 = Math.Abs(NRdDalle(nOuv - 1) * (LDalleSec(iSO(nOuv - 1), 1) - (d(nOuv - 1) / 2)) / LDalleSec(iSO(nOuv - 1), 0))
        F1 = Math.Abs(NRdDalle(nOuv - 1) * (LDalleSec(iSO(nOuv - 1), 2) - (d(nOuv - 1) / 2)) / LDalleSec(iSO(nOuv - 1), 0))
        DeltaFx(nOuv, 0) = Math.Max(F1, F2)
        DeltaFx(nOuv, 1) = Math.Abs(NRdDalle(nOuv - 1))

    End Sub

    ''' <summary>
    ''' This uses curve a, with imperfection factor 0.21.
    ''' </summary>
    Public Function CourbeReductionA(ByVal LambdaBarre As Double) As Double
        CourbeReductionA = CourbeReductionInstabilitesEN1993(LambdaBarre, 0.21)
    End Function

    ''' <summary>
    ''' This uses curve c, with imperfection factor 0.49.
    ''' </summary>
    Public Function CourbeReductionC(ByVal LambdaBarre As Double) As Double
        CourbeReductionC = CourbeReductionInstabilitesEN1993(LambdaBarre, 0.49)
    End Function

    ''' <summary>
    ''' Phi = 0.5(1 + α(λ − 0.2) + λ²) and χ = 1/(Phi + √(Phi² − λ²)), capped at 1. For example, λ =
    ''' 1 and α = 0.21 give Phi = 1.084 and χ ≈ 0.666.
    ''' </summary>
    Public Function CourbeReductionInstabilitesEN1993(ByVal LambdaBarre As Double, ByVal Alpha As Double) As Double

        Dim PhiL As Double, Chi As Double

        PhiL = 0.5 * (1 + Alpha * (LambdaBarre - 0.2) + LambdaBarre * LambdaBarre)
        Chi = Math.Min(1, (1 / (PhiL + Math.Sqrt(Math.Pow(PhiL, 2) - Math.Pow(LambdaBarre, 2)))))

        CourbeReductionInstabilitesEN1993 = Chi

    End Function

    ''' <summary>
    ''' There are three ranges of slenderness. Up to 0.83/Eta the result is Eta; up to 1.08 it is
    ''' 0.83/λ. Above that, a rigid end post gives 1.37/(0.7 + λ), otherwise 0.83/λ. For example,
    ''' Eta 1.2 and λ 1.5 give 0.623 when rigid and 0.553 when not.
    ''' </summary>
    Public Function CourbeReductionShear(ByVal LambdaBW As Double, ByVal Eta As Double, ByVal lIsMontantRigide As Boolean) As Double
        If LambdaBW <= 0.83 / Eta Then
            CourbeReductionShear = Eta
            Exit Function
        End If

        If LambdaBW <= 1.08 Then
            CourbeReductionShear = 0.83 / LambdaBW
            Exit Function
        End If

        If lIsMontantRigide Then
            CourbeReductionShear = 1.37 / (0.7 + LambdaBW)
        Else
            CourbeReductionShear = 0.83 / LambdaBW
        End If

    End Function

    ''' <summary>
    ''' The limit is 0.5 + √(0.085 − 0.055ψ); below it the factor stays 1. For example, ψ = 1 gives
    ''' a limit of about 0.673, and λ = 1 then gives (1 − 0.22)/1 = 0.78.
    ''' </summary>
    Public Function CourbeReductionVoilementParoiInterne(ByVal LambdaB As Double, ByVal Psi As Double) As Double
        Dim ChiB As Double = 1
        If LambdaB > (0.5 + Math.Sqrt((0.085 - (0.055 * Psi)))) Then ChiB = Math.Min(1, (LambdaB - (0.055 * (3 + Psi))) / Math.Pow(LambdaB, 2))
        Return ChiB
    End Function

    Structure strucCritereVierendeel
        Dim Critere As Double
        Dim Classe As Integer
        Dim Angle As Double
        Dim Massivete As Double
        Dim lTopChord As Boolean
    End Structure

    ''' <summary>
    ''' As a value type, its scalar fields start at zero and its arrays are Nothing, so each array
    ''' must be sized before it is indexed.
    ''' </summary>
    Structure strucSectionsOuvertures
        Dim PhiMinSup As Double
        Dim PhiMaxSup As Double
        Dim PhiMinInf As Double
        Dim PhiMaxInf As Double
        Dim hMembSup As Double
        Dim hMembInf As Double
        Dim dGSup As Double
        Dim dGInf As Double
        Dim iZeroSup As Integer
        Dim iZeroInf As Integer
        Dim nPhiSup As Integer
        Dim nPhiInf As Integer
        Dim hPhiSup As Double()
        Dim hPhiInf As Double()
        Dim InertieYSup As Double()
        Dim InertieYInf As Double()
        Dim APhiSup As Double()
        Dim AphiInf As Double()
        Dim AvPhiSup As Double()
        Dim AvPhiInf As Double()
        Dim dGPhiSup As Double()
        Dim dGPhiInf As Double()
        Dim FFormeSup As Double()
        Dim FFormeInf As Double()
    End Structure

End Module
