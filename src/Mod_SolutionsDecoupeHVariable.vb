''' <summary>
''' Enumerates and checks cutting layouts of round web openings for beams whose height varies
''' linearly, over one slope or two symmetric halves. The Solutions routines sweep grids of
''' diameter, spacing or ratio and pass each candidate to CasEstPossibleDiaConstant or
''' CasEstPossibleDiaVariable, which count openings with NombreOuverturesPoutreHV, apply
''' geometric and slenderness limits and search a cut offset; accepted layouts get a ratio from
''' PerteMatiereHVariable and are appended by AjouterSolution. The Enveloppe routines bracket
''' the feasible range of one parameter through DecoupePossibleHV, which runs a sweep in
''' stop-at-first mode, or GeneralHVEstPossible for fully fixed layouts.
''' ParametresDecoupePoutreHVariable rebuilds the same geometry for an existing beam.
''' </summary>
Module Mod_SolutionsDecoupeHVariable

    ''' <summary>
    ''' Derives the cutting geometry of an already laid-out beam from MyBeam and returns it
    ''' through the ByRef arguments: slope angles, reduced heights, end gaps, spacing along the
    ''' incline, interpolated diameters, post widths, material heights and the per-cut values in
    ''' bW and rW. It treats Item(0) and Item(nRef - 1) of MyBeam.Ouvertures as the first and
    ''' last openings of the reference half, and it reuses the offset search of
    ''' CasEstPossibleDiaVariableInterne without ever rejecting the beam.
    ''' </summary>
    Sub ParametresDecoupePoutreHVariable(ByVal MyBeam As Cls_Beam, ByRef BetaI As Double, ByRef BetaN As Double, ByRef HO As Double, ByRef HE As Double, ByRef hOS As Double, ByRef hES As Double, ByRef LRef As Double, ByRef nRef As Integer, ByRef Dia01 As Double, ByRef Dia0N As Double, ByRef lDiaConstant As Boolean, ByRef sUN As Double, ByRef sW0 As Double, ByRef sWN As Double, ByRef Entraxe As Double, ByRef LInitial As Double, ByRef dW As Double, ByRef xDecal As Double, ByRef DiaMax As Double, ByRef DiaMin As Double, ByRef A0() As Double, ByRef wPost() As Double, ByRef hTe() As Double, ByRef bW(,) As Double, ByRef rW(,) As Double, ByRef bWMin As Double, ByRef hTeWMin As Double)

        Dim bW0i As Double, bW0R As Double, bWNR As Double, Cos2BetaI As Double, Cos2BetaN As Double, ZOriineR As Double
        Dim i As Integer, j As Integer, lHToriSupHTExt As Boolean
        Dim ZOriine As Double, bW0iSansDecal As Double, ZExt As Double, ZOriineSansDecal As Double
        Dim xPosW As Double, RW_ref As Double, bW_ref As Double, xPos As Double, SinBetaN As Double
        Dim bWNRSansDecal As Double, bWNi As Double, bWNRi As Double
        Dim lPasOK As Boolean, lSortie As Boolean, InCr As Double

        Dim lMonoPente As Boolean

        ' Type 2 is handled as a single slope over the full span; every other type is treated
        ' as two symmetric halves, each analysed on half the span and half the openings.
        lMonoPente = (MyBeam.Type = 2)

        'Dimensions initiales
        ''''''''''''''''''''''
        If lMonoPente Then
            LRef = MyBeam.PorteeH
            nRef = MyBeam.Ouvertures.Count
        Else
            LRef = MyBeam.PorteeH / 2
            ' CInt rounds half to even, so 7 openings give 7 / 2 = 3.5, rounded to 4, while 5
            ' openings give 2.5, rounded to 2.
            nRef = CInt(MyBeam.Ouvertures.Count / 2)
        End If

        ' HO and HE are always the larger and smaller end heights, whichever end they belong
        ' to, so the slope angle below is never negative.
        HO = System.Math.Max(MyBeam.HauteurOri, MyBeam.HauteurExt)
        HE = System.Math.Min(MyBeam.HauteurOri, MyBeam.HauteurExt)
        ' True when the origin end is the lower one; it only decides which stored opening
        ' supplies Dia01 and which supplies Dia0N.
        lHToriSupHTExt = (MyBeam.HauteurOri < MyBeam.HauteurExt)

        ' Slope of one half: HO = 1.2, HE = 0.8 and LRef = 10 give a ratio of 0.04, so BetaI ≈
        ' 0.04 rad and BetaN ≈ 0.02 rad.
        BetaI = System.Math.Atan((HO - HE) / LRef)
        BetaN = BetaI / 2

        Cos2BetaN = System.Math.Cos(BetaN)
        Cos2BetaI = System.Math.Cos(BetaI)

        ' Both ends use the factor cos/(1 + cos); with cos(BetaI) = 0.8 it is 0.8 / 1.8 ≈
        ' 0.444, so HO = 1.8 gives hOS = 0.8.
        hOS = HO * Cos2BetaI / (1 + Cos2BetaI)
        hES = HE * Cos2BetaI / (1 + Cos2BetaI)

        ' When the origin is lower, the roles of the first and last stored openings are
        ' swapped, so Dia01 and Dia0N follow HO and HE rather than the stored order.
        If lHToriSupHTExt Then
            Dia0N = MyBeam.Ouvertures.Item(0).Diametre
            Dia01 = MyBeam.Ouvertures.Item(nRef - 1).Diametre
        Else
            Dia01 = MyBeam.Ouvertures.Item(0).Diametre
            Dia0N = MyBeam.Ouvertures.Item(nRef - 1).Diametre
        End If
        ' Exact floating-point equality, so two diameters differing only by rounding count as
        ' variable.
        lDiaConstant = (Dia01 = Dia0N)

        ' Spacing and positions read from MyBeam are divided by cos(BetaN) to measure them
        ' along the incline; a spacing of 1.000 with BetaN = 0.02 becomes about 1.0002.
        Entraxe = MyBeam.Espacement / Cos2BetaN
        sUN = MyBeam.Ouvertures.Item(0).xPos / Cos2BetaN
        ' Clear gap from the origin to the edge of the first opening.
        sW0 = sUN - Dia01 / 2

        ' The matching clear gap at the far end of the reference half, measured back from LRef
        ' to the last opening's xPos.
        sWN = (LRef - MyBeam.Ouvertures.Item(nRef - 1).xPos) / Cos2BetaN - Dia0N / 2

        ' Inclined length of the half plus an end correction from hES, the first gap, half a
        ' spacing and the last gap; it is only returned to the caller.
        LInitial = (LRef * Cos2BetaN + hES * System.Math.Sin(BetaI)) / System.Math.Cos(BetaI) + (sUN + Entraxe / 2 - sWN - Dia0N / 2) / Cos2BetaN
        ' Same form as HT2 in CasEstPossibleDiaVariableInterne: twice hOS minus the upper
        ' section height, divided by cos(BetaN), minus tan(BetaN) times 2·sUN + (nRef −
        ' 0.5)·Entraxe. Every cut radius below uses it as vertical leg.
        dW = (2 * hOS - MyBeam.SectionSup.Ht) / Cos2BetaN - (2 * sUN + (nRef - 0.5) * Entraxe) * System.Math.Tan(BetaN)

        ' Per-opening arrays are built for one or more openings; a single opening takes
        ' Dia01, because the interpolation divides by nRef − 1.
        If nRef >= 1 Then

            SinBetaN = System.Math.Abs(System.Math.Sin(BetaN))

            ReDim A0(nRef - 1)
            ReDim wPost(nRef - 2)
            ReDim hTe(nRef - 1)

            For i = 1 To nRef
                ' Linear interpolation from Dia01 at the first opening to Dia0N at the last:
                ' nRef = 3, Dia01 = 0.4 and Dia0N = 0.6 give 0.4, 0.5 and 0.6.
                A0(i - 1) = If(nRef > 1, ((i - 1) * Dia0N + (nRef - i) * Dia01) / (nRef - 1), Dia01)

                ' Opening centre along the incline, counted from the origin.
                xPos = sUN + (i - 1) * Entraxe
                ' Material left beside opening i: hOS falls by SinBetaN per unit of incline
                ' and the radius is removed; CSng stores the result at single precision.
                hTe(i - 1) = CSng(hOS - xPos * SinBetaN - A0(i - 1) / 2)
            Next

            For i = 1 To nRef - 1
                ' Clear post between neighbours: Entraxe = 0.65 with diameters 0.4 and 0.5
                ' leaves 0.65 − 0.45 = 0.20.
                wPost(i - 1) = Entraxe - (A0(i - 1) + A0(i)) / 2
            Next

        End If

        ' Smallest material height over all openings of the half.
        hTeWMin = hTe(0)
        For i = 1 To nRef - 1
            hTeWMin = System.Math.Min(hTeWMin, hTe(i))
        Next

        ' Index 0 and 1 hold the two sides of each cut; row nRef − 1 is kept for the two end
        ' cuts.
        ReDim bW(nRef - 1, 1)
        ReDim rW(nRef - 1, 1)

        ' Half of the post beside the last opening.
        bW_ref = Entraxe / 2 - A0(nRef - 1) / 2

        ' End gap left beyond that half post; only a positive remainder allows the offset
        ' search below.
        RW_ref = sWN - bW_ref
        ' Radius from the cut point with horizontal leg RW_ref and vertical leg dW: A0(0) =
        ' 0.5, RW_ref = 0.1 and dW = 0.05 give ZExt ≈ 0.112 and a remaining width of about
        ' 0.138.
        ZExt = System.Math.Sqrt(System.Math.Pow(RW_ref, 2) + System.Math.Pow(dW, 2))

        bWNR = A0(0) / 2 - ZExt
        rW(nRef - 1, 1) = ZExt
        bW(nRef - 1, 1) = bWNR

        ' No offset by default; it stays 0 unless the search below succeeds.
        xDecal = 0
        If RW_ref > 0 Then

            ' Same value as ZExt, since both use the unshifted legs RW_ref and dW.
            ZOriine = System.Math.Sqrt(System.Math.Pow(RW_ref, 2) + System.Math.Pow(dW, 2))

            bW0i = A0(0) / 2 - ZOriine

            ' An offset is only sought when the remaining width at the origin cut is below
            ' DecoupeB.
            If bW0i < DecoupeB Then

                lPasOK = False
                lSortie = True
                ' The offset grows by one hundredth of the spacing, so the search ends after
                ' about 50 steps once xDecal reaches half a spacing.
                InCr = Entraxe / 100

                Do While lSortie And Not lPasOK

                    xDecal = xDecal + InCr

                    ' Shifting by xDecal moves the cut point xDecal/cos(BetaN) along the
                    ' incline and takes xDecal·sin(BetaN) off the vertical leg.
                    ZOriineSansDecal = xDecal / Cos2BetaN
                    ZOriineR = dW - xDecal * System.Math.Sin(BetaN)

                    bW0iSansDecal = System.Math.Sqrt(System.Math.Pow(ZOriineR, 2) + System.Math.Pow(RW_ref - ZOriineSansDecal, 2))
                    ' Width left at the origin cut after the shift, with the horizontal leg
                    ' shortened by the shift.
                    bW0R = A0(0) / 2 - bW0iSansDecal

                    ' Scans every opening, pairing the post beside opening i with the diameter
                    ' of its mirror j = nRef − i + 1, and keeps the smallest remaining width
                    ' in bWNRSansDecal.
                    For i = 1 To nRef
                        j = nRef - i + 1
                        bWNi = System.Math.Sqrt(System.Math.Pow(ZOriineR, 2) + System.Math.Pow(Entraxe / 2 - A0(i - 1) / 2 + ZOriineSansDecal, 2))
                        bWNRi = A0(j - 1) / 2 - bWNi

                        If i = 1 Then
                            bWNRSansDecal = bWNRi
                        Else
                            bWNRSansDecal = System.Math.Min(bWNRSansDecal, bWNRi)
                        End If

                    Next
                    ' Success needs both the origin cut and the worst opening cut at or above
                    ' DecoupeB.
                    lPasOK = (bW0R >= DecoupeB And bWNRSansDecal >= DecoupeB)
                    ' Gives up once xDecal reaches half a spacing, or as soon as the worst
                    ' opening cut is no longer above DecoupeB.
                    lSortie = (Not lPasOK And xDecal < Entraxe / 2 And bWNRSansDecal > DecoupeB)

                Loop

                ' A failed search just leaves the beam without offset; nothing is rejected
                ' here, unlike in CasEstPossibleDiaVariableInterne.
                If Not lPasOK Then xDecal = 0

            End If

        End If

        If nRef > 1 Then

            ' Final legs with the settled xDecal, which is 0 when no offset was needed or
            ' found.
            ZOriineR = dW - xDecal * System.Math.Sin(BetaN)
            ZOriineSansDecal = xDecal / Cos2BetaN

            For i = 1 To nRef - 1

                j = nRef - i + 1
                ' Side 0 of cut i adds the shift to the half post before A0(i − 1), while side
                ' 1 subtracts it from the half post before A0(i), so an offset lengthens one
                ' radius and shortens the other.
                xPosW = Entraxe / 2 - A0(i - 1) / 2
                rW(i - 1, 0) = CSng(System.Math.Sqrt(System.Math.Pow(xPosW + ZOriineSansDecal, 2) + System.Math.Pow(ZOriineR, 2)))

                ' The remaining width is taken from the mirrored opening A0(j − 1), not from
                ' A0(i − 1).
                bW(i - 1, 0) = A0(j - 1) / 2 - rW(i - 1, 0)

                xPosW = Entraxe / 2 - A0(i) / 2
                rW(i - 1, 1) = CSng(System.Math.Sqrt(System.Math.Pow(xPosW - ZOriineSansDecal, 2) + System.Math.Pow(ZOriineR, 2)))

                bW(i - 1, 1) = A0(j - 1) / 2 - rW(i - 1, 1)

            Next

            ' End cuts recomputed with the shift: the far end adds it and the origin at 172
            ' subtracts it, overwriting the provisional row nRef − 1 written earlier.
            ZExt = System.Math.Sqrt(System.Math.Pow(bW_ref + ZOriineSansDecal, 2) + System.Math.Pow(ZOriineR, 2))

            bWNR = A0(0) / 2 - ZExt
            rW(nRef - 1, 0) = ZExt
            bW(nRef - 1, 0) = bWNR

            ZOriine = System.Math.Sqrt(System.Math.Pow(ZOriineR, 2) + System.Math.Pow(RW_ref - ZOriineSansDecal, 2))
            bW0i = A0(0) / 2 - ZOriine
            rW(nRef - 1, 1) = ZOriine
            bW(nRef - 1, 1) = bW0i

            ' Smallest remaining width over both end cuts and every intermediate cut.
            bWMin = System.Math.Min(bW0i, bWNR)
            For i = 1 To nRef - 1
                bWMin = System.Math.Min(bWMin, bW(i - 1, 0))
                bWMin = System.Math.Min(bWMin, bW(i - 1, 1))
            Next

        End If

    End Sub

    ''' <summary>
    ''' Lists constant-diameter layouts with nothing imposed: an outer loop walks the diameter,
    ''' held in WMontant, down from A0Maxi to A0Mini on a 0.025·kFinesse grid, an inner loop
    ''' walks the post width, held in A02, across the range the ratio limits allow, and each
    ''' pair CasEstPossibleDiaConstant accepts is appended with its material ratio. With
    ''' lTestDecoupe the first accepted pair ends both loops.
    ''' </summary>
    Sub SolutionsHVDiametreCte(ByVal Portee As Double, ByVal lMonoPente As Boolean, ByVal HO As Double, ByVal HE As Double, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByVal MySection As Cls_Section, ByVal kFinesse As Double, ByVal lTestDecoupe As Boolean, ByRef Solutions As List(Of struc_SolutionDecoupe))

        Dim PorteeReduite As Double, BetaI As Double, BetaN As Double, Cos2BetaN As Double, Cos2BetaI As Double
        Dim nRef As Integer, HAutre As Double, InCr As Double, A0Mini As Double, A0Maxi As Double, A0 As Double
        Dim InCr2 As Double, lBonneSolution As Boolean, j As Integer, k As Integer, WMontant As Double
        Dim HT2 As Double, A0Maxi2 As Double, A02Base As Double, A02 As Double, Longueur As Double
        Dim xDecal As Double, nbOuv As Integer, PerteMatiere As Double

        'Mise à zéro de Solutions
        ''''''''''''''''''''''''''

        Solutions.Clear()

        'Mise en place des valeurs de base
        ''''''''''''''''''''''''''''''''''''

        If lMonoPente Then
            ' nRef counts identical halves; it only multiplies the stored opening count.
            nRef = 1
            PorteeReduite = Portee
        Else
            nRef = 2
            PorteeReduite = Portee / 2
        End If

        ' Abs makes the angle independent of which end is higher; BetaN, half of it, is what
        ' the checks receive.
        BetaI = System.Math.Atan(System.Math.Abs(HO - HE) / PorteeReduite)
        BetaN = BetaI / 2
        Cos2BetaN = System.Math.Cos(BetaN)
        Cos2BetaI = System.Math.Cos(BetaI)

        HAutre = System.Math.Max(HO, HE) * Cos2BetaI / (1 + Cos2BetaI)

        ' Grid steps scale with kFinesse: kFinesse = 1 gives 0.025 for diameters and 0.005 for
        ' posts.
        InCr = 0.025 * kFinesse                                                 'Increment sur a0
        ' Smallest diameter: DIAMETREMINI, or more if a post of WMONTANTMINI at ratio
        ' ALPHAMAXI requires it, since post = diameter·(ALPHAMAXI − 1).
        A0Mini = System.Math.Max(DIAMETREMINI, WMONTANTMINI / (ALPHAMAXI - 1))
        ' Largest diameter allowed by the lower end height, the margin DecoupeK and the slope;
        ' with BetaN = 0 it reduces to min(HE, HO) − 2·DecoupeK.
        A0Maxi = (2 * ((System.Math.Min(HE, HO) / 2) - DecoupeK)) / (1 + System.Math.Sin(BetaN) * (1 - 2 * ALPHAMAXI))

        ' Next grid point above A0Maxi, keeping the downward walk on multiples of InCr: A0Maxi
        ' = 0.61 and InCr = 0.025 give 25·0.025 = 0.625, and the walk visits 0.61 (clamped),
        ' 0.60, 0.575 and so on.
        A0 = (System.Math.Floor(A0Maxi / InCr) + 1) * InCr

        'Determination de la valeur de a0
        ''''''''''''''''''''''''''''''''''
        InCr2 = 0.005 * kFinesse
        ' Cleared after the first hit when lTestDecoupe is True, which ends both loops.
        lBonneSolution = True

        j = 0
        WMontant = A0Maxi
        ' WMontant starts at A0Maxi so the loop runs only when A0Maxi > A0Mini; once the clamp
        ' reaches A0Mini that pass is the last.
        Do While WMontant > A0Mini And lBonneSolution

            WMontant = System.Math.Min(System.Math.Max(A0 - j * InCr, A0Mini), A0Maxi)
            ' Post range for this diameter: from max(WMONTANTMINI, d·(ALPHAMINI − 1)) up to
            ' d·(ALPHAMAXI − 1), so that (d + post)/d stays within the ratio limits.
            HT2 = System.Math.Max(WMONTANTMINI, WMontant * (ALPHAMINI - 1))
            A0Maxi2 = WMontant * (ALPHAMAXI - 1)
            ' Grid base at or below HT2; clamping to HT2 on the first pass and to A0Maxi2 on
            ' the last makes both limits tested exactly.
            A02Base = System.Math.Floor(HT2 / InCr2) * InCr2
            k = 0

            A02 = HT2
            ' A02 starts at HT2, so the inner loop runs only when HT2 < A0Maxi2, and the pass
            ' that reaches A0Maxi2 is the last.
            Do While A02 < A0Maxi2 And lBonneSolution

                A02 = System.Math.Min(System.Math.Max(A02Base + k * InCr2, HT2), A0Maxi2)
                ' Spacing of the layout: diameter plus post.
                Longueur = WMontant + A02

                ' WMontant goes in as Diametre and A02 as wMontant; wMontantBord 0 with
                ' MontantsEgaux centres the openings with equal end gaps. xDecal and nbOuv
                ' come back ByRef for the ratio and the stored solution.
                If CasEstPossibleDiaConstant(WMontant, A02, PorteeReduite, BetaN, HO, HE, MySection.Ht, MySection.Tw, MySection.Tf, MySection.Rc, 0, Enu_MontantExtremites.MontantsEgaux, DecoupeK, EpsilonW, xDecal, nbOuv) Then

                    ' WMontant serves as both end diameters and Longueur as spacing.
                    PerteMatiere = PerteMatiereHVariable(PorteeReduite, MySection, HO, HE, Longueur, WMontant, WMontant, nbOuv, xDecal)
                    ' nRef·nbOuv stores the count for the whole beam, while PorteeReduite is
                    ' the half span used for every check.
                    AjouterSolution(Solutions, True, Cos2BetaN, WMontant, WMontant, A02, Longueur, PorteeReduite, xDecal, 0, 0, nRef * nbOuv, PerteMatiere)

                    lBonneSolution = (Not lTestDecoupe)
                End If
                k = k + 1
            Loop
            j = j + 1
        Loop

    End Sub

    ''' <summary>
    ''' Lists constant-diameter layouts for an imposed Diametre by sweeping the ratio from
    ''' ALPHAMINI to ALPHAMAXI in steps of 0.01·kFinesse; each ratio fixes spacing and post, and
    ''' accepted ones are appended with their material ratio.
    ''' </summary>
    Sub SolutionsHVDiametreCteDiametreImpose(ByVal Portee As Double, ByVal lMonoPente As Boolean, ByVal HO As Double, ByVal HE As Double, ByVal Diametre As Double, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByVal MySection As Cls_Section, ByVal kFinesse As Double, ByVal lTestDecoupe As Boolean, ByRef Solutions As List(Of struc_SolutionDecoupe))

        Dim BetaI As Double, BetaN As Double, PorteeReduite As Double, nRef As Integer
        Dim Cos2BetaN As Double
        Dim Longueur As Double, nbOuv As Integer
        Dim PerteMatiere As Double
        Dim xDecal As Double, WMontant As Double
        Dim InCr As Double, lBonneSolutionAlpha As Boolean
        Dim AlphaReduit As Double

        'Mise à zéro de Solutions
        ''''''''''''''''''''''''''

        Solutions.Clear()

        'Mise en place des valeurs de base
        ''''''''''''''''''''''''''''''''''''

        If lMonoPente Then
            PorteeReduite = Portee
            nRef = 1
        Else
            PorteeReduite = Portee / 2
            nRef = 2
        End If

        BetaI = System.Math.Atan(System.Math.Abs(HO - HE) / PorteeReduite)
        BetaN = BetaI / 2
        Cos2BetaN = System.Math.Cos(BetaN)

        AlphaReduit = ALPHAMINI

        'Determination de la valeur de a0
        ''''''''''''''''''''''''''''''''''

        InCr = 0.01 * kFinesse
        lBonneSolutionAlpha = True

        ' Ends past ALPHAMAXI, or at the first accepted ratio when lTestDecoupe is True.
        Do While AlphaReduit <= ALPHAMAXI And lBonneSolutionAlpha

            ' Diametre = 0.4 and AlphaReduit = 1.3 give Longueur = 0.52 and a post of 0.12.
            Longueur = Diametre * AlphaReduit
            WMontant = Longueur - Diametre
            ' Here Diametre is passed first and WMontant really holds the post width.
            If CasEstPossibleDiaConstant(Diametre, WMontant, PorteeReduite, BetaN, HO, HE, MySection.Ht, MySection.Tw, MySection.Tf, MySection.Rc, 0, Enu_MontantExtremites.MontantsEgaux, DecoupeK, EpsilonW, xDecal, nbOuv) Then

                PerteMatiere = PerteMatiereHVariable(PorteeReduite, MySection, HO, HE, Longueur, Diametre, Diametre, nbOuv, xDecal)
                AjouterSolution(Solutions, True, Cos2BetaN, Diametre, Diametre, WMontant, Longueur, PorteeReduite, xDecal, 0, 0, nRef * nbOuv, PerteMatiere)

                lBonneSolutionAlpha = (Not lTestDecoupe)
            End If

            AlphaReduit = AlphaReduit + InCr

        Loop

    End Sub


    ''' <summary>
    ''' Lists constant-diameter layouts for an imposed spacing: the diameter runs over the range
    ''' that keeps Entraxe/diameter within the ratio limits and leaves a post of at least
    ''' WMONTANTMINI, on a grid of 0.05·kFinesse.
    ''' </summary>
    Sub SolutionsHVDiametreCteEntraxeImpose(ByVal Portee As Double, ByVal lMonoPente As Boolean, ByVal HO As Double, ByVal HE As Double, ByVal Entraxe As Double, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByVal MySection As Cls_Section, ByVal kFinesse As Double, ByVal lTestDecoupe As Boolean, ByRef Solutions As List(Of struc_SolutionDecoupe))

        Dim BetaI As Double, BetaN As Double, PorteeReduite As Double, nRef As Integer
        Dim Cos2BetaN As Double, Cos2BetaI As Double, HOT As Double, nbOuv As Integer
        Dim PerteMatiere As Double
        Dim xDecal As Double, WMontant As Double
        Dim InCr As Double, i As Integer
        Dim DiaMini As Double, DiaMaxi As Double, DiaConstant As Double, DeltaDiaMini As Double
        Dim lBonneSolutionAlpha As Boolean

        'Mise à zéro de Solutions
        ''''''''''''''''''''''''''
        Solutions.Clear()

        'Mise en place des valeurs de base
        ''''''''''''''''''''''''''''''''''''

        If lMonoPente Then
            nRef = 1
        Else
            nRef = 2
        End If

        ' Half span for two slopes, full span for one.
        PorteeReduite = Portee / nRef

        BetaI = System.Math.Atan((HO - HE) / PorteeReduite)
        BetaI = System.Math.Atan(System.Math.Abs(HO - HE) / PorteeReduite)
        Cos2BetaI = System.Math.Cos(BetaI)
        HOT = System.Math.Max(HO, HE) * Cos2BetaI / (1 + Cos2BetaI)

        BetaN = BetaI / 2
        Cos2BetaN = System.Math.Cos(BetaN)

        InCr = 0.05 * kFinesse

        ' Entraxe / ALPHAMAXI is the diameter at the largest ratio; any smaller diameter would
        ' exceed it.
        DiaMini = System.Math.Max(DIAMETREMINI, Entraxe / ALPHAMAXI)
        ' Upper bound meets both a post of at least WMONTANTMINI and a ratio of at least
        ' ALPHAMINI.
        DiaMaxi = System.Math.Min(Entraxe - WMONTANTMINI, Entraxe / ALPHAMINI)
        ' Grid base at or below DiaMini so tested values are multiples of InCr.
        DeltaDiaMini = System.Math.Floor(DiaMini / InCr) * InCr

        lBonneSolutionAlpha = True

        DiaConstant = DiaMini
        i = 0

        'DiaConstant Incrementation
        '''''''''''''''''''''''''''
        Do While DiaConstant < DiaMaxi And lBonneSolutionAlpha

            ' The first pass is clamped up to DiaMini and the last down to DiaMaxi, after
            ' which the loop condition fails.
            DiaConstant = System.Math.Min(System.Math.Max(DeltaDiaMini + i * InCr, DiaMini), DiaMaxi)

            ' The post is what the spacing leaves after the diameter.
            WMontant = Entraxe - DiaConstant
            If CasEstPossibleDiaConstant(DiaConstant, WMontant, PorteeReduite, BetaN, HO, HE, MySection.Ht, MySection.Tw, MySection.Tf, MySection.Rc, 0, Enu_MontantExtremites.MontantsEgaux, DecoupeK, EpsilonW, xDecal, nbOuv) Then

                PerteMatiere = PerteMatiereHVariable(PorteeReduite, MySection, HO, HE, Entraxe, DiaConstant, DiaConstant, nbOuv, xDecal)
                AjouterSolution(Solutions, True, Cos2BetaN, DiaConstant, DiaConstant, WMontant, Entraxe, PorteeReduite, xDecal, 0, 0, nRef * nbOuv, PerteMatiere)

                lBonneSolutionAlpha = (Not lTestDecoupe)
            End If
            i = i + 1

        Loop

    End Sub

    ''' <summary>
    ''' Lists constant-diameter layouts for an imposed ratio Alpha by sweeping the diameter
    ''' upward on a 0.05·kFinesse grid; spacing and post follow from Alpha.
    ''' </summary>
    Sub SolutionsHVDiametreCteAlphaImpose(ByVal Portee As Double, ByVal lMonoPente As Boolean, ByVal HO As Double, ByVal HE As Double, ByVal Alpha As Double, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByVal MySection As Cls_Section, ByVal kFinesse As Double, ByVal lTestDecoupe As Boolean, ByRef Solutions As List(Of struc_SolutionDecoupe))

        Dim BetaI As Double, BetaN As Double, PorteeReduite As Double, nRef As Integer
        Dim Cos2BetaN As Double
        Dim nbOuv As Integer
        Dim PerteMatiere As Double
        Dim xDecal As Double, WMontant As Double, Diametre As Double, Longueur As Double
        Dim InCr As Double, i As Integer
        Dim DiametreMin0 As Double, DiametreMax0 As Double, DiametreMin As Double
        Dim lBonneSolutionH As Boolean

        'Mise à zéro de Solutions
        ''''''''''''''''''''''''''
        Solutions.Clear()

        'Mise en place des valeurs de base
        ''''''''''''''''''''''''''''''''''''

        If lMonoPente Then
            nRef = 1
        Else
            nRef = 2
        End If

        PorteeReduite = Portee / nRef

        BetaI = System.Math.Atan(System.Math.Abs(HO - HE) / PorteeReduite)
        BetaN = BetaI / 2
        Cos2BetaN = System.Math.Cos(BetaN)

        InCr = 0.05 * kFinesse

        ' Same bounds as in SolutionsHVDiametreCte with Alpha in place of ALPHAMAXI; an Alpha
        ' of 1 or less makes the post bound infinite or negative.
        DiametreMin0 = System.Math.Max(DIAMETREMINI, WMONTANTMINI / (Alpha - 1))
        DiametreMax0 = (2 * ((System.Math.Min(HE, HO) / 2) - DecoupeK)) / (1 + System.Math.Sin(BetaN) * (1 - 2 * Alpha))
        DiametreMin = System.Math.Floor(DiametreMin0 / InCr) * InCr

        Diametre = DiametreMin0

        'Diametre Incrementation
        '''''''''''''''''''''''
        i = 0
        lBonneSolutionH = True
        Do While Diametre < DiametreMax0 And lBonneSolutionH

            ' Grid value clamped into [DiametreMin0, DiametreMax0]; once DiametreMax0 is
            ' reached the loop stops.
            Diametre = System.Math.Min(System.Math.Max(DiametreMin + i * InCr, DiametreMin0), DiametreMax0)

            ' Alpha = 1.25 and Diametre = 0.4 give Longueur = 0.5 and a post of 0.1.
            Longueur = Diametre * Alpha
            WMontant = Longueur - Diametre

            If CasEstPossibleDiaConstant(Diametre, WMontant, PorteeReduite, BetaN, HO, HE, MySection.Ht, MySection.Tw, MySection.Tf, MySection.Rc, 0, Enu_MontantExtremites.MontantsEgaux, DecoupeK, EpsilonW, xDecal, nbOuv) Then

                PerteMatiere = PerteMatiereHVariable(PorteeReduite, MySection, HO, HE, Longueur, Diametre, Diametre, nbOuv, xDecal)
                AjouterSolution(Solutions, True, Cos2BetaN, Diametre, Diametre, WMontant, Longueur, PorteeReduite, xDecal, 0, 0, nRef * nbOuv, PerteMatiere)

                lBonneSolutionH = (Not lTestDecoupe)

            End If

            i = i + 1

        Loop

    End Sub


    ''' <summary>
    ''' Lists layouts whose openings shrink along the slope. For each diameter at the taller end
    ''' (grid 0.025·kFinesse) and each ratio (grid 0.01·kFinesse) it derives the opening count
    ''' and the reduced diameter at the other end, skips reduced diameters not above
    ''' DIAMETREMINI, and checks the pair with CasEstPossibleDiaVariable.
    ''' </summary>
    Sub SolutionsHVTeCte(ByVal Portee As Double, ByVal lMonoPente As Boolean, ByVal HO As Double, ByVal HE As Double, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByVal MySection As Cls_Section, ByVal kFinesse As Double, ByVal lTestDecoupe As Boolean, ByRef Solutions As List(Of struc_SolutionDecoupe))

        Dim BetaI As Double, BetaN As Double, PorteeReduite As Double, nRef As Integer, Diametre As Double
        Dim Cos2BetaN As Double, Cos2BetaI As Double
        Dim WMontant As Double, Longueur As Double, DiametreMin As Double, DiametreMaxi As Double
        Dim PerteMatiere As Double, lBonneSolution As Boolean
        Dim xDecal As Double, DeltaDiaMini As Double, w_ExtA0R As Double
        Dim InCr As Double, lDiaOPlusGrandQueDiaE As Boolean
        Dim SinBetaN As Double, HAutre As Double, InCr2 As Double
        Dim nbOuv2 As Integer, i As Integer, Alpha As Double, AlphaOri As Double, AlphaExt As Double

        ' True when HE exceeds HO; the far end then receives the full Diametre and the origin
        ' the reduced one.
        lDiaOPlusGrandQueDiaE = (HE > HO)

        'Mise à zéro de Solutions
        ''''''''''''''''''''''''''

        Solutions.Clear()

        'Mise en place des valeurs de base
        ''''''''''''''''''''''''''''''''''''

        If lMonoPente Then
            nRef = 1
        Else
            nRef = 2
        End If
        PorteeReduite = Portee / nRef

        BetaI = System.Math.Atan(System.Math.Abs(HO - HE) / PorteeReduite)
        Cos2BetaI = System.Math.Cos(BetaI)

        HAutre = System.Math.Max(HO, HE) * Cos2BetaI / (1 + Cos2BetaI)

        BetaN = BetaI / 2
        Cos2BetaN = System.Math.Cos(BetaN)
        SinBetaN = System.Math.Sin(BetaN)

        InCr = 0.025 * kFinesse
        InCr2 = 0.01 * kFinesse

        DiametreMin = System.Math.Max(DIAMETREMINI, WMONTANTMINI / (ALPHAMAXI - 1))
        ' Upper bound from the taller end height, reduced by the slope term
        ' sin(BetaN)·(ALPHAMINI + 1)/(ALPHAMAXI − 1).
        DiametreMaxi = (2 * ((System.Math.Max(HE, HO) / 2) - DecoupeK)) / (1 + System.Math.Sin(BetaN) * (ALPHAMINI + 1) / (ALPHAMAXI - 1))
        DeltaDiaMini = System.Math.Floor(DiametreMin / InCr) * InCr

        'Diametre Incrementation

        Diametre = DiametreMin
        i = 0
        lBonneSolution = True
        Do While Diametre < DiametreMaxi And lBonneSolution

            Diametre = System.Math.Min(System.Math.Max(DeltaDiaMini + i * InCr, DiametreMin), DiametreMaxi)

            Alpha = ALPHAMINI
            ' The ratio loop restarts from ALPHAMINI for every diameter.
            Do While Alpha <= ALPHAMAXI And lBonneSolution

                ' Spacing along the incline for this diameter and ratio.
                Longueur = Diametre * Alpha

                ' Openings that fit once the diameter and two minimal end posts are removed,
                ' each spacing counted at (1 − sin BetaN). Inclined length 10, Diametre 0.5,
                ' end term 0.3, Longueur 0.65, sin BetaN 0.02: 9.2 / 0.637 ≈ 14.44, giving 14
                ' + 1 = 15.
                nbOuv2 = CInt(System.Math.Floor(((PorteeReduite / Cos2BetaN) - Diametre - 2 * WMONTANTMINI / Cos2BetaN) / (Longueur * (1 - SinBetaN))) + 1)
                ' WMontant here holds the diameter at the other end, shrinking by
                ' 2·Longueur·sin(BetaN) per spacing: 15 openings, Longueur 0.65 and sin 0.02
                ' give 0.5 − 2·14·0.65·0.02 = 0.136.
                WMontant = Diametre - 2 * (nbOuv2 - 1) * Longueur * SinBetaN
                w_ExtA0R = WMontant

                If lDiaOPlusGrandQueDiaE Then
                    AlphaOri = WMontant
                    AlphaExt = Diametre
                Else
                    AlphaOri = Diametre
                    AlphaExt = WMontant
                End If

                ' Layouts whose reduced diameter is not above DIAMETREMINI are skipped without
                ' calling the check.
                If w_ExtA0R > DIAMETREMINI Then
                    ' The check recounts nbOuv2 with its own rule and returns it ByRef, so the
                    ' stored count and the material ratio use the checked value.
                    If CasEstPossibleDiaVariable(AlphaOri, AlphaExt, Longueur, PorteeReduite, BetaN, HO, HE, MySection.Ht, MySection.Tw, MySection.Tf, MySection.Rc, 0, Enu_MontantExtremites.MontantsEgaux, DecoupeK, EpsilonW, xDecal, nbOuv2) Then

                        PerteMatiere = PerteMatiereHVariable(PorteeReduite, MySection, HO, HE, Longueur, Diametre, WMontant, nbOuv2, xDecal)
                        ' Variable layouts store the two end diameters, a post of 0 and no
                        ' ratio.
                        AjouterSolution(Solutions, False, Cos2BetaN, AlphaOri, AlphaExt, 0, Longueur, PorteeReduite, xDecal, 0, 0, nRef * nbOuv2, PerteMatiere)

                        lBonneSolution = (Not lTestDecoupe)

                    End If
                End If
                Alpha = Alpha + InCr2
            Loop
            i = i + 1
        Loop

    End Sub


    ''' <summary>
    ''' Same as SolutionsHVTeCte with the spacing imposed: only the taller-end diameter is
    ''' swept, and the count and reduced diameter follow from Entraxe.
    ''' </summary>
    Sub SolutionsHVTeCteEntraxeImpose(ByVal Portee As Double, ByVal lMonoPente As Boolean, ByVal HO As Double, ByVal HE As Double, ByVal Entraxe As Double, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByVal MySection As Cls_Section, ByVal kFinesse As Double, ByVal lTestDecoupe As Boolean, ByRef Solutions As List(Of struc_SolutionDecoupe))

        Dim BetaI As Double, BetaN As Double, PorteeReduite As Double, nRef As Integer, Diametre As Double
        Dim Cos2BetaN As Double, Cos2BetaI As Double
        Dim WMontant As Double, DiametreMin As Double, DiametreMaxi As Double
        Dim PerteMatiere As Double, lBonneSolution As Boolean
        Dim xDecal As Double, DeltaDiaMini As Double
        Dim InCr As Double, lDiaOPlusGrandQueDiaE As Boolean
        Dim SinBetaN As Double, HAutre As Double
        Dim nbOuv2 As Integer, i As Integer, AlphaOri As Double, AlphaExt As Double

        lDiaOPlusGrandQueDiaE = (HE > HO)

        'Mise à zéro de Solutions
        ''''''''''''''''''''''''''

        Solutions.Clear()

        'Mise en place des valeurs de base
        ''''''''''''''''''''''''''''''''''''

        If lMonoPente Then
            nRef = 1
        Else
            nRef = 2
        End If
        PorteeReduite = Portee / nRef

        BetaI = System.Math.Atan(System.Math.Abs(HO - HE) / PorteeReduite)
        Cos2BetaI = System.Math.Cos(BetaI)

        HAutre = (System.Math.Max(HO, HE) * Cos2BetaI) / (1 + Cos2BetaI)

        BetaN = BetaI / 2
        Cos2BetaN = System.Math.Cos(BetaN)


        SinBetaN = System.Math.Sin(BetaN)

        InCr = 0.025 * kFinesse

        DiametreMin = System.Math.Max(DIAMETREMINI, WMONTANTMINI / (ALPHAMAXI - 1))
        DiametreMaxi = (2 * ((System.Math.Max(HE, HO) / 2) - DecoupeK)) / (1 + System.Math.Sin(BetaN) * (ALPHAMINI + 1) / (ALPHAMAXI - 1))
        DeltaDiaMini = System.Math.Floor(DiametreMin / InCr) * InCr

        Diametre = DiametreMin

        i = 0
        lBonneSolution = True
        Do While Diametre < DiametreMaxi And lBonneSolution

            Diametre = System.Math.Min(Math.Max(DeltaDiaMini + i * InCr, DiametreMin), DiametreMaxi)

            ' Opening count on the inclined half with the imposed spacing, by the same rule as
            ' in SolutionsHVTeCte.
            nbOuv2 = CInt(Math.Floor((PorteeReduite / Cos2BetaN - Diametre - 2 * WMONTANTMINI / Cos2BetaN) / (Entraxe * (1 - SinBetaN))) + 1)
            ' Diameter at the other end, shrinking by 2·Entraxe·sin(BetaN) per spacing.
            WMontant = Diametre - (2 * (nbOuv2 - 1) * Entraxe * Math.Sin(BetaN))

            If WMontant > DIAMETREMINI Then
                If lDiaOPlusGrandQueDiaE Then
                    AlphaOri = WMontant
                    AlphaExt = Diametre
                Else
                    AlphaOri = Diametre
                    AlphaExt = WMontant
                End If
                If CasEstPossibleDiaVariable(AlphaOri, AlphaExt, Entraxe, PorteeReduite, BetaN, HO, HE, MySection.Ht, MySection.Tw, MySection.Tf, MySection.Rc, 0, Enu_MontantExtremites.MontantsEgaux, DecoupeK, EpsilonW, xDecal, nbOuv2) Then

                    PerteMatiere = PerteMatiereHVariable(PorteeReduite, MySection, HO, HE, Entraxe, Diametre, WMontant, nbOuv2, xDecal)
                    ' Entraxe is both the spacing checked and the one stored.
                    AjouterSolution(Solutions, False, Cos2BetaN, AlphaOri, AlphaExt, 0, Entraxe, PorteeReduite, xDecal, 0, 0, nRef * nbOuv2, PerteMatiere)

                    lBonneSolution = (Not lTestDecoupe)
                End If
            End If
            i = i + 1
        Loop

    End Sub

    ''' <summary>
    ''' Orders the ends before the detailed check: when HE is higher than HO, heights and
    ''' diameters are swapped together, so CasEstPossibleDiaVariableInterne always receives the
    ''' greater height first along with its diameter. xDecal and nbOuv pass straight through.
    ''' </summary>
    Function CasEstPossibleDiaVariable(ByVal Dia01 As Double, ByVal Dia0N As Double, ByVal Entraxe As Double, ByVal LRef As Double, ByVal BetaN As Double, ByVal HO As Double, ByVal HE As Double, ByVal Ht As Double, ByVal Tw As Double, ByVal Tf As Double, ByVal Rc As Double, ByVal wMontantBord As Double, ByVal iK As Enu_MontantExtremites, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByRef xDecal As Double, ByRef nbOuv As Integer) As Boolean

        Dim HOMin As Double, DiaFinOuv As Double, DiaOriOuv As Double, HEMin As Double

        If HO >= HE Then
            HOMin = HO
            DiaOriOuv = Dia01
            HEMin = HE
            DiaFinOuv = Dia0N
        Else
            HOMin = HE
            DiaOriOuv = Dia0N
            HEMin = HO
            DiaFinOuv = Dia01
        End If

        CasEstPossibleDiaVariable = CasEstPossibleDiaVariableInterne(DiaOriOuv, DiaFinOuv, Entraxe, LRef, BetaN, HOMin, HEMin, Ht, Tw, Tf, Rc, wMontantBord, iK, DecoupeK, EpsilonW, xDecal, nbOuv)

    End Function

    ''' <summary>
    ''' Full feasibility test for openings with linearly varying diameter on one inclined half,
    ''' greater height first. Every applicable limit is evaluated and any failure clears the
    ''' result; stages that need arrays run only while it is still True. On success xDecal holds
    ''' the offset found or 0; nbOuv is set even on failure.
    ''' </summary>
    Private Function CasEstPossibleDiaVariableInterne(ByVal Dia01 As Double, ByVal Dia0N As Double, ByVal Entraxe As Double, ByVal LRef As Double, ByVal BetaN As Double, ByVal HO As Double, ByVal HE As Double, ByVal Ht As Double, ByVal Tw As Double, ByVal Tf As Double, ByVal Rc As Double, ByVal wMontantBord As Double, ByVal iK As Enu_MontantExtremites, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByRef xDecal As Double, ByRef nbOuv As Integer) As Boolean

        'ATTENTION : cette function consideres que la dia a l'origine est inferieur 
        'a la dia a l'extremite

        Dim A0() As Double, wPost() As Double, hTe() As Double
        Dim bW(,) As Double, RW(,) As Double
        Dim Cos2BetaN As Double, SinBetaN As Double, HOT As Double, HT2 As Double, xPosW As Double, xPos As Double
        Dim sWN As Double, bW_ref As Double, RW_ref As Double, ZExt As Double, bWNR As Double
        Dim ZOriine As Double, bW0i As Double, ZOriineSansDecal As Double, ZOriineR As Double
        Dim bW0iSansDecal As Double, bW0R As Double, bWNi As Double, bWNRi As Double, bWNRSansDecal As Double
        Dim InCr As Double, hAmeSup As Double
        Dim lPasOK As Boolean, lSortie As Boolean
        Dim i As Integer, j As Integer, k As Integer

        ' Starts True and each failed check only sets False, so the early checks do not
        ' short-circuit one another.
        CasEstPossibleDiaVariableInterne = True

        Cos2BetaN = System.Math.Cos(BetaN)
        ' Abs keeps the drop per unit length non-negative for the material heights below.
        SinBetaN = System.Math.Abs(System.Math.Sin(BetaN))

        If LimitesACB.lCritere_90_Tw Then
            ' The larger end diameter governs this ratio; every interpolated diameter is
            ' checked again at 690.
            If System.Math.Max(Dia01, Dia0N) / Tw > LimitesACB.ValCrit90TW Then CasEstPossibleDiaVariableInterne = False
        End If

        If LimitesACB.lCritere_Ht_Sur_A0 Then
            ' Each end height is divided by its own diameter; the worst ratio is tested
            ' against each bound.
            If System.Math.Min(HO / Dia01, HE / Dia0N) < LimitesACB.ValCrit7HtsurA0MINI Then CasEstPossibleDiaVariableInterne = False
            If System.Math.Max(HO / Dia01, HE / Dia0N) > LimitesACB.ValCrit7HtsurA0MAXI Then CasEstPossibleDiaVariableInterne = False
        End If

        If LimitesACB.lCritere_ElancementAme Then
            ' Web height of the taller end after removing twice Tf + Rc, compared with
            ' ElancementAme·EpsilonW.
            hAmeSup = System.Math.Max(HO, HE) - 2 * (Tf + Rc)
            If hAmeSup / Tw > LimitesACB.ElancementAme * EpsilonW Then CasEstPossibleDiaVariableInterne = False
        End If
        ' Count on the inclined length LRef/cos(BetaN).
        nbOuv = NombreOuverturesPoutreHV(LRef / Cos2BetaN, Entraxe, Dia01, Dia0N, wMontantBord, iK)

        If nbOuv < LimitesACB.NombreOuverturesMini Then CasEstPossibleDiaVariableInterne = False

        ' Centre of the first opening along the incline: post fixed at the far end, post fixed
        ' at the origin, or leftover length split equally between both ends.
        Select Case iK
            Case Enu_MontantExtremites.MontantExtremiteImpose : xPosW = LRef / Cos2BetaN - wMontantBord - (nbOuv - 1) * Entraxe - Dia0N / 2
            Case Enu_MontantExtremites.MontantOrigineImpose : xPosW = wMontantBord + Dia01 / 2
            ' Inclined length 10, nbOuv = 10, Entraxe = 1 and diameters 0.5: (10 − 9 − 0.5)/2
            ' + 0.25 = 0.5, leaving a clear gap of 0.25 at each end.
            Case Enu_MontantExtremites.MontantsEgaux : xPosW = (LRef / Cos2BetaN - (nbOuv - 1) * Entraxe - (Dia01 + Dia0N) / 2) / 2 + Dia01 / 2
        End Select

        'calcul de la hauteur de matiere
        '''''''''''''''''''''''''''''''
        HOT = System.Math.Max(HO, HE) * System.Math.Cos(2 * BetaN) / (1 + System.Math.Cos(2 * BetaN))

        ' Vertical leg for every cut radius below; a negative value leaves nothing to cut and
        ' rejects the layout.
        HT2 = (2 * HOT - Ht) / Cos2BetaN - (2 * xPosW + (nbOuv - 0.5) * Entraxe) * System.Math.Tan(System.Math.Abs(BetaN))

        If HT2 < 0 Then
            CasEstPossibleDiaVariableInterne = False
        Else
            ReDim A0(nbOuv - 1)

            For i = 1 To nbOuv

                ' Same linear interpolation as in ParametresDecoupePoutreHVariable; it divides
                ' by nbOuv − 1.
                A0(i - 1) = ((i - 1) * Dia0N + (nbOuv - i) * Dia01) / (nbOuv - 1)
                ' Each opening is checked against the common spacing, so a wide diameter
                ' spread can push either end outside the ratio limits.
                If Entraxe / A0(i - 1) > ALPHAMAXI Or Entraxe / A0(i - 1) < ALPHAMINI Then CasEstPossibleDiaVariableInterne = False
            Next

            ' Per-opening slenderness is checked only when everything so far passed.
            If CasEstPossibleDiaVariableInterne And LimitesACB.lCritere_90_Tw Then
                For i = 1 To nbOuv
                    If A0(i - 1) / Tw > LimitesACB.ValCrit90TW Then CasEstPossibleDiaVariableInterne = False
                Next
            End If

        End If

        If CasEstPossibleDiaVariableInterne Then

            ReDim wPost(nbOuv - 2)

            ReDim hTe(nbOuv - 1)

            For i = 1 To nbOuv
                xPos = xPosW + (i - 1) * Entraxe
                ' Material beside opening i, falling by SinBetaN per unit of incline from HOT.
                hTe(i - 1) = HOT - xPos * SinBetaN - A0(i - 1) / 2
            Next

            For i = 1 To nbOuv - 1
                wPost(i - 1) = Entraxe - (A0(i - 1) + A0(i)) / 2
            Next

            ' Every post must reach WMONTANTMINI, and every material height DecoupeK in the
            ' next loop.
            For i = 1 To nbOuv - 1
                If wPost(i - 1) < WMONTANTMINI Then CasEstPossibleDiaVariableInterne = False
            Next
            For i = 1 To nbOuv
                If hTe(i - 1) < DecoupeK Then CasEstPossibleDiaVariableInterne = False
            Next

        End If

        'calcul de la position des decalages consecutifs
        '''''''''''''''''''''''''''''''''''''''''''''''
        If CasEstPossibleDiaVariableInterne Then

            ReDim bW(nbOuv - 1, 1)
            ReDim RW(nbOuv - 1, 1)

            'calcul de la distance entre la derniere ouverture et l'extremite
            sWN = LRef / Cos2BetaN - (xPosW + (nbOuv - 1) * Entraxe) - Dia0N / 2
            bW_ref = Entraxe / 2 - A0(nbOuv - 1) / 2

            ' Gap left beyond half the last post; only a positive remainder allows an offset.
            RW_ref = sWN - bW_ref
            ZExt = System.Math.Sqrt(RW_ref ^ 2 + HT2 ^ 2)
            ' Same end radius as in ParametresDecoupePoutreHVariable, built on HT2.
            bWNR = A0(0) / 2 - ZExt
            RW(nbOuv - 1, 1) = ZExt
            bW(nbOuv - 1, 1) = bWNR

            xDecal = 0
            If RW_ref > 0 Then

                ZOriine = System.Math.Sqrt(RW_ref ^ 2 + HT2 ^ 2)
                bW0i = A0(0) / 2 - ZOriine

                ' Same step and stopping rule as the search in
                ' ParametresDecoupePoutreHVariable, but here a failed search rejects the
                ' layout.
                If bW0i < DecoupeB Then

                    lPasOK = False
                    lSortie = True
                    InCr = Entraxe / 100

                    Do While lSortie And Not lPasOK

                        xDecal = xDecal + InCr

                        'calcule position du diametre apres decoupe
                        ZOriineSansDecal = xDecal / Cos2BetaN
                        ZOriineR = HT2 - xDecal * System.Math.Sin(BetaN)

                        bW0iSansDecal = System.Math.Sqrt(ZOriineR ^ 2 + (RW_ref - ZOriineSansDecal) ^ 2)
                        bW0R = A0(0) / 2 - bW0iSansDecal

                        'calcul du decoupage de la derniere ouverture
                        For k = 1 To nbOuv

                            j = nbOuv - k + 1
                            ' For each opening k, the shifted half post beside it is paired
                            ' with the mirrored diameter A0(j − 1).
                            bWNi = System.Math.Sqrt(ZOriineR ^ 2 + (Entraxe / 2 - A0(k - 1) / 2 + ZOriineSansDecal) ^ 2)
                            bWNRi = A0(j - 1) / 2 - bWNi

                            If k = 1 Then
                                bWNRSansDecal = bWNRi
                            Else
                                bWNRSansDecal = System.Math.Min(bWNRSansDecal, bWNRi)
                            End If

                        Next
                        lPasOK = (bW0R >= DecoupeB And bWNRSansDecal >= DecoupeB)
                        lSortie = (Not lPasOK And xDecal < Entraxe / 2 And bWNRSansDecal > DecoupeB)

                    Loop

                    ' xDecal is reset before returning False, so callers never receive a
                    ' partial offset.
                    If Not lPasOK Then
                        xDecal = 0
                        CasEstPossibleDiaVariableInterne = False
                    End If

                End If
            End If

            'calcul de la position et dimension des sabres consecutifs
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            If CasEstPossibleDiaVariableInterne And xDecal = 0 Then

                ' Intermediate cuts are only checked without offset; when an offset was found
                ' they are not recomputed.
                For i = 1 To nbOuv - 1

                    'calcul de la position du sabre
                    j = nbOuv - i + 1
                    xPos = Entraxe / 2 - A0(i - 1) / 2
                    ' Radius from the cut point to each side of post i; the remainder against
                    ' the mirrored diameter must reach DecoupeB on both sides.
                    RW(i - 1, 0) = System.Math.Sqrt(xPos ^ 2 + HT2 ^ 2)
                    bW(i - 1, 0) = A0(j - 1) / 2 - RW(i - 1, 0)
                    If bW(i - 1, 0) < DecoupeB Then CasEstPossibleDiaVariableInterne = False

                    xPos = Entraxe / 2 - A0(i) / 2
                    RW(i - 1, 1) = System.Math.Sqrt(xPos ^ 2 + HT2 ^ 2)
                    bW(i - 1, 1) = A0(j - 1) / 2 - RW(i - 1, 1)
                    If bW(i - 1, 1) < DecoupeB Then CasEstPossibleDiaVariableInterne = False

                Next

            End If

        End If
    End Function

    ''' <summary>
    ''' Feasibility test for openings of one Diametre with post wMontant on one inclined half:
    ''' ratio and post limits, slenderness, opening count, first position, vertical leg HT2,
    ''' remaining width and material at the end cuts, and an offset search when the end cut is
    ''' too narrow. Returns xDecal and nbOuv like CasEstPossibleDiaVariable, nbOuv even on
    ''' failure.
    ''' </summary>
    Function CasEstPossibleDiaConstant(ByVal Diametre As Double, ByVal wMontant As Double, ByVal LRef As Double, ByVal BetaN As Double, ByVal HO As Double, ByVal HE As Double, ByVal Ht As Double, ByVal Tw As Double, ByVal Tf As Double, ByVal Rc As Double, ByVal wMontantBord As Double, ByVal iK As Enu_MontantExtremites, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByRef xDecal As Double, ByRef nbOuv As Integer) As Boolean

        Dim HT2 As Double, Cos2Beta0 As Double, Alpha As Double
        Dim Cos2BetaN As Double, Longueur As Double, HTO As Double, HOT As Double
        Dim hAmeSup As Double, xPosW As Double
        Dim bW0Q As Double, RW0 As Double, bW0 As Double, HTEN1 As Double
        Dim sW0 As Double, sWN As Double, bWRef As Double, RWN As Double, bWN As Double
        Dim RW_ref As Double, ZExt As Double, bWNR As Double, dK As Double
        Dim ZOriineSansDecal As Double, ZOriineR As Double, RW0R As Double, bW0R As Double
        Dim RWNR As Double, bWNRSansDecal As Double
        Dim lPasOK As Boolean, lSortie As Boolean, InCr As Double

        ' Starts True and each failed criterion clears it; it is tested again only before the
        ' offset search.
        CasEstPossibleDiaConstant = True
        HTO = System.Math.Max(HO, HE)

        Cos2BetaN = System.Math.Cos(BetaN)
        ' Cosine of twice BetaN; callers pass half the slope as BetaN, so this is the cosine
        ' of the full slope.
        Cos2Beta0 = System.Math.Cos(2 * BetaN)
        Longueur = Diametre + wMontant

        ' Reduced height of the taller end, H·cos/(1 + cos).
        HOT = System.Math.Max(HO, HE) * Cos2Beta0 / (1 + Cos2Beta0)

        If wMontant < WMONTANTMINI Then CasEstPossibleDiaConstant = False
        ' Ratio (Diametre + post)/Diametre: 0.4 with a post of 0.12 gives 1.3.
        Alpha = Longueur / Diametre
        If (Alpha > ALPHAMAXI Or Alpha < ALPHAMINI) Then CasEstPossibleDiaConstant = False

        If LimitesACB.lCritere_90_Tw Then
            If (Diametre / Tw) > LimitesACB.ValCrit90TW Then CasEstPossibleDiaConstant = False
        End If

        If LimitesACB.lCritere_ElancementAme Then
            hAmeSup = HTO - 2 * (Tf + Rc)
            If hAmeSup / Tw > LimitesACB.ElancementAme * EpsilonW Then CasEstPossibleDiaConstant = False
        End If
        If LimitesACB.lCritere_Ht_Sur_A0 Then
            If System.Math.Min(HO, HE) / Diametre < LimitesACB.ValCrit7HtsurA0MINI Then CasEstPossibleDiaConstant = False

            If System.Math.Max(HO, HE) / Diametre > LimitesACB.ValCrit7HtsurA0MAXI Then CasEstPossibleDiaConstant = False

        End If

        ' Both end diameters are Diametre and the spacing is Longueur.
        nbOuv = NombreOuverturesPoutreHV(LRef / Cos2BetaN, Longueur, Diametre, Diametre, wMontantBord, iK)
        If nbOuv < LimitesACB.NombreOuverturesMini Then CasEstPossibleDiaConstant = False

        'calcul de la position de la premiere ouverture
        Select Case iK
            Case Enu_MontantExtremites.MontantExtremiteImpose : xPosW = LRef / Cos2BetaN - wMontantBord - (nbOuv - 1) * Longueur - Diametre / 2
            Case Enu_MontantExtremites.MontantOrigineImpose : xPosW = wMontantBord + Diametre / 2
            ' Equal end gaps, the same formula as in CasEstPossibleDiaVariableInterne with
            ' equal diameters.
            Case Enu_MontantExtremites.MontantsEgaux : xPosW = (LRef / Cos2BetaN - (nbOuv - 1) * Longueur - Diametre) / 2 + Diametre / 2
        End Select

        ' Vertical leg for the cut radii, the same formula as HT2 in the variable case with
        ' Longueur as spacing.
        HT2 = (2 * HOT - Ht) / Cos2BetaN - (2 * xPosW + (nbOuv - 0.5) * Longueur) * System.Math.Tan(System.Math.Abs(BetaN))

        If HT2 < 0 Then
            CasEstPossibleDiaConstant = False
        Else

            'calcul de la position et dimension des decoupes a l'extremite
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            bW0Q = (Longueur - Diametre) / 2
            ' Remaining width at a cut beside a post, from half post bW0Q and HT2: Diametre
            ' 0.4, post 0.12 and HT2 0.05 give RW0 ≈ 0.078 and bW0 ≈ 0.122.
            RW0 = Math.Sqrt(bW0Q ^ 2 + HT2 ^ 2)
            bW0 = Diametre / 2 - RW0

            ' Material beside the last opening, the farthest down the descending profile.
            HTEN1 = HOT - (xPosW + (nbOuv - 1) * Longueur) * System.Math.Sin(System.Math.Abs(BetaN)) - Diametre / 2

            If bW0 < DecoupeB Then CasEstPossibleDiaConstant = False
            If HTEN1 < DecoupeK Then CasEstPossibleDiaConstant = False

            ' Clear gaps at the origin and at the far end of the inclined half.
            sW0 = xPosW - Diametre / 2
            sWN = LRef / Cos2BetaN - sW0 - (nbOuv - 1) * Longueur - Diametre

            bWRef = (Longueur - Diametre) / 2
            RWN = Math.Sqrt(HT2 ^ 2 + bWRef ^ 2)
            bWN = Diametre / 2 - RWN

            ' End remainder beyond half a post, used as the horizontal leg of the end cut
            ' radius.
            RW_ref = sWN - bWRef
            ZExt = Math.Sqrt(HT2 ^ 2 + RW_ref ^ 2)
            bWNR = Diametre / 2 - ZExt

            dK = Math.Sqrt(Diametre ^ 2 / 4 - HT2 ^ 2) - RW_ref

            'calcul de la position des decoupes : decalage nul
            '''''''''''''''''''''''''''''''''''''''''''''''''''

            xDecal = 0
            ' An offset is sought only if everything has passed, the end cut is narrower than
            ' DecoupeB and the end remainder is positive.
            If CasEstPossibleDiaConstant And bWNR < DecoupeB And RW_ref > 0 Then

                lPasOK = False
                lSortie = True
                ' Step of one hundredth of the spacing; the search stops at half a spacing,
                ' about 50 steps.
                InCr = Longueur / 100

                Do While lSortie And Not lPasOK

                    xDecal = xDecal + InCr

                    ZOriineSansDecal = xDecal / Cos2BetaN
                    ' The shift moves the cut xDecal/cos(BetaN) along and takes
                    ' xDecal·sin(BetaN) off the vertical leg.
                    ZOriineR = HT2 - xDecal * System.Math.Sin(BetaN)

                    RW0R = Math.Sqrt(ZOriineR ^ 2 + (RW_ref - ZOriineSansDecal) ^ 2)
                    bW0R = Diametre / 2 - RW0R

                    'calcul sur le cote bas du decoupe de la derniere ouverture
                    RWNR = Math.Sqrt(ZOriineR ^ 2 + (bW0Q + ZOriineSansDecal) ^ 2)
                    ' Width at the cut beside the last opening, whose horizontal leg grows
                    ' with the shift.
                    bWNRSansDecal = Diametre / 2 - RWNR

                    ' Both shifted widths must reach DecoupeB.
                    lPasOK = (bW0R >= DecoupeB And bWNRSansDecal >= DecoupeB)

                    ' Stops at half a spacing or once the opening-side width is no longer
                    ' above DecoupeB.
                    lSortie = (Not lPasOK And xDecal < Longueur / 2 And bWNRSansDecal > DecoupeB)

                Loop

                If Not lPasOK Then CasEstPossibleDiaConstant = False

            End If

        End If
    End Function

    ''' <summary>
    ''' Ratio for one half between the web area left after cutting and the uncut web area over
    ''' the cut length. The cut length comes from the inclined span, the end gaps and xDecal;
    ''' the removed area is the sum of the opening disks with diameters interpolated from DiaOri
    ''' to DiaExt.
    ''' </summary>
    Private Function PerteMatiereHVariable(ByVal LongueurRef As Double, ByVal MySection As Cls_Section, ByVal HO As Double, ByVal HE As Double, ByVal Entraxe As Double, ByVal DiaOri As Double, ByVal DiaExt As Double, ByVal nbOuv As Integer, ByVal xDecal As Double) As Double

        Dim Ht As Double, MatOuv As Double, HTO As Double, Tf As Double
        Dim Rc As Double, Beta0 As Double, Beta01 As Double
        Dim Cos2Beta0 As Double, Cos2Beta01 As Double, Sin2Beta0 As Double
        Dim DiaGauche As Double, DiaDroite As Double, Surface As Double
        Dim i As Integer, Lo As Double, Longueur As Double, MatAme As Double, DiaI As Double

        Ht = MySection.Ht
        Tf = MySection.Tf
        Rc = MySection.Rc
        ' Signed angle: when HE > HO, Beta0 and its sine are negative while the cosines are
        ' unchanged.
        Beta0 = System.Math.Atan((HO - HE) / LongueurRef)
        Beta01 = Beta0 / 2

        Cos2Beta0 = System.Math.Cos(Beta0)
        Sin2Beta0 = System.Math.Sin(Beta0)
        Cos2Beta01 = System.Math.Cos(Beta01)

        ' Reduced height of the HE end, H·cos/(1 + cos).
        HTO = (HE * Cos2Beta0) / (1 + Cos2Beta0)

        ' Centre of the first opening with equal end gaps, the same formula as in
        ' CasEstPossibleDiaVariableInterne.
        Lo = (LongueurRef / Cos2Beta01 - (nbOuv - 1) * Entraxe - DiaOri / 2 - DiaExt / 2) / 2 + DiaOri / 2
        ' Both end gaps equal the gap before the first opening.
        DiaGauche = Lo - DiaOri / 2
        DiaDroite = DiaGauche

        ' Cut length: xDecal, plus the span corrected by HTO·sin(Beta0) and divided by
        ' cos(Beta0), plus (2·Lo − 2·DiaDroite + Entraxe − DiaExt)/(2·cos(Beta01)); since Lo −
        ' DiaDroite = DiaOri/2, that last term is (DiaOri + Entraxe − DiaExt)/(2·cos(Beta01)).
        Longueur = xDecal + (LongueurRef + HTO * Sin2Beta0) / Cos2Beta0 + (2 * Lo - 2 * DiaDroite + Entraxe - DiaExt) / (2 * Cos2Beta01)
        ' Uncut web height of the section times the cut length.
        MatAme = Longueur * (Ht - 2 * Tf - 2 * Rc)

        Surface = 0
        For i = 1 To nbOuv
            ' Same interpolation as in the feasibility checks; it divides by nbOuv − 1.
            DiaI = ((i - 1) * DiaExt + (nbOuv - i) * DiaOri) / (nbOuv - 1)
            Surface = Surface + DiaI ^ 2
        Next
        ' Sum of squared diameters times π/4: 0.4, 0.5 and 0.6 give 0.77·π/4 ≈ 0.605.
        Surface = (Surface * System.Math.PI) / 4

        ' Web area of the finished half at mean height, minus the openings.
        MatOuv = LongueurRef * ((HO + HE) / 2 - 2 * Tf - 2 * Rc) - Surface
        PerteMatiereHVariable = MatOuv / MatAme

    End Function

    ''' <summary>
    ''' Finds the range of constant diameters for which DecoupePossibleHV finds any layout.
    ''' DiaMaxi starts just above max(HO, HE) − 2·DecoupeK and walks down, DiaMini starts at
    ''' DIAMETREMINI and walks up toward it; each walk steps by 0.01 and refines once to 0.001
    ''' from the last failed value. lPossible is True if any value tried passes.
    ''' </summary>
    Sub EnveloppeDiaConstantHV(ByVal lMonoPente As Boolean, ByVal Portee As Double, ByVal MySection As Cls_Section, ByVal HO As Double, ByVal HE As Double, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByVal kFinesse As Double, ByRef DiaMini As Double, ByRef DiaMaxi As Double, ByRef lPossible As Boolean)

        Dim Increment2 As Double, lBoucle As Boolean, lNonAtteinte As Boolean, lNonPossible As Boolean

        ' Rounded to 0.001 and nudged up by 0.001 so the first test sits just above the bound.
        DiaMaxi = ArrondiUnite(System.Math.Max(HO, HE) - 2 * DecoupeK, 0.001) + 0.001
        DiaMini = ArrondiUnite(DIAMETREMINI, 0.001)
        lPossible = False

        'DiaMaxi 
        '''''''''''''''''''''''

        Increment2 = 0.01
        lBoucle = True         'Tant que l'On ne trouve pas de solution
        lNonAtteinte = True   'Tant que l'on ne peut pas revenir en arriere
        lNonPossible = True   'Tant que l'on ne peut pas avancer sur les valeurs elevees

        Do While lBoucle
            ' Diameter imposed, so DecoupePossibleHV runs SolutionsHVDiametreCteDiametreImpose
            ' in stop-at-first mode.
            If DecoupePossibleHV(True, lMonoPente, Portee, MySection, HO, HE, True, DiaMaxi, False, 0, False, 0, DecoupeK, EpsilonW, kFinesse) Then
                lBoucle = False
                lPossible = True
            Else
                ' Coarse step down; clearing lNonAtteinte records that at least one value
                ' failed, which is what allows the refinement below.
                DiaMaxi = DiaMaxi - Increment2
                lBoucle = (DiaMaxi > DiaMini)
                lNonAtteinte = False
            End If

            ' Runs once per walk: when the coarse walk stops after at least one failure, it
            ' returns to the last failed value and continues in 0.001 steps. With 0.50, 0.49
            ' and 0.48 failing and 0.47 passing, it retests 0.48, then 0.479, 0.478 and so on
            ' until one passes.
            If lNonPossible And Not lBoucle And Not lNonAtteinte Then
                lBoucle = True
                lNonPossible = False
                DiaMaxi = DiaMaxi + Increment2
                ' Stays 0.001 for the rest of this walk; lNonPossible, now False, prevents a
                ' second refinement.
                Increment2 = 0.001
                If DecoupePossibleHV(True, lMonoPente, Portee, MySection, HO, HE, True, DiaMaxi, False, 0, False, 0, DecoupeK, EpsilonW, kFinesse) Then
                    lBoucle = False
                    lPossible = True
                Else
                    DiaMaxi = DiaMaxi - Increment2
                    lBoucle = (DiaMaxi > DiaMini)
                    lNonAtteinte = False
                End If
            End If
        Loop


        'DiaMini
        ''''''''

        lBoucle = True         'Tant que l'On ne trouve pas de solution
        lNonAtteinte = True   'Tant que l'on ne peut pas revenir en arriere
        lNonPossible = True   'Tant que l'on ne peut pas avancer sur les valeurs elevees
        Increment2 = 0.01

        ' The upward walk is bounded by the DiaMaxi just found, so with no feasible diameter
        ' both bounds meet.
        Do While lBoucle
            If DecoupePossibleHV(True, lMonoPente, Portee, MySection, HO, HE, True, DiaMini, False, 0, False, 0, DecoupeK, EpsilonW, kFinesse) Then
                lBoucle = False
                lPossible = True
            Else
                DiaMini = DiaMini + Increment2
                lBoucle = (DiaMaxi > DiaMini)
                lNonAtteinte = False
            End If

            If lNonPossible And Not lBoucle And Not lNonAtteinte Then
                lBoucle = True
                lNonPossible = False
                ' Steps back to the last failed value before refining upward.
                DiaMini = DiaMini - Increment2
                Increment2 = 0.001
                If DecoupePossibleHV(True, lMonoPente, Portee, MySection, HO, HE, True, DiaMini, False, 0, False, 0, DecoupeK, EpsilonW, kFinesse) Then
                    lBoucle = False
                    lPossible = True
                Else
                    DiaMini = DiaMini + Increment2
                    lBoucle = (DiaMaxi > DiaMini)
                    lNonAtteinte = False
                End If
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Same two-sided walk as EnveloppeDiaConstantHV for an imposed spacing, with constant or
    ''' variable diameters according to lDiaConstant; the starts are the largest diameter times
    ''' ALPHAMAXI and DIAMETREMINI times ALPHAMINI.
    ''' </summary>
    Sub EnveloppeEntraxeHV(ByVal lDiaConstant As Boolean, ByVal lMonoPente As Boolean, ByVal Portee As Double, ByVal MySection As Cls_Section, ByVal HO As Double, ByVal HE As Double, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByVal kFinesse As Double, ByRef eMini As Double, ByRef eMaxi As Double, ByRef lPossible As Boolean)

        Dim Increment2 As Double, lBoucle As Boolean, lNonAtteinte As Boolean, lNonPossible As Boolean

        eMaxi = ArrondiUnite((System.Math.Max(HO, HE) - 2 * DecoupeK) * ALPHAMAXI, 0.001) + 0.001
        eMini = ArrondiUnite(DIAMETREMINI * ALPHAMINI, 0.001)
        lPossible = False

        'Emaxi 
        '''''''''''''''''''''''

        Increment2 = 0.01
        lBoucle = True         'Tant que l'On ne trouve pas de solution
        lNonAtteinte = True   'Tant que l'on ne peut pas revenir en arriere
        lNonPossible = True   'Tant que l'on ne peut pas avancer sur les valeurs elevees

        Do While lBoucle
            ' Spacing imposed, so DecoupePossibleHV dispatches to
            ' SolutionsHVDiametreCteEntraxeImpose or SolutionsHVTeCteEntraxeImpose.
            If DecoupePossibleHV(lDiaConstant, lMonoPente, Portee, MySection, HO, HE, False, 0, True, eMaxi, False, 0, DecoupeK, EpsilonW, kFinesse) Then
                lBoucle = False
                lPossible = True
            Else
                eMaxi = eMaxi - Increment2
                lBoucle = (eMaxi > eMini)
                lNonAtteinte = False
            End If

            If lNonPossible And Not lBoucle And Not lNonAtteinte Then
                lBoucle = True
                lNonPossible = False
                eMaxi = eMaxi + Increment2
                Increment2 = 0.001
                If DecoupePossibleHV(lDiaConstant, lMonoPente, Portee, MySection, HO, HE, False, 0, True, eMaxi, False, 0, DecoupeK, EpsilonW, kFinesse) Then
                    lBoucle = False
                    lPossible = True
                Else
                    eMaxi = eMaxi - Increment2
                    lBoucle = (eMaxi > eMini)
                    lNonAtteinte = False
                End If
            End If
        Loop


        'Emini
        ''''''''

        lBoucle = True          'Tant que l'On ne trouve pas de solution
        lNonAtteinte = True     'Tant que l'on ne peut pas revenir en arriere
        lNonPossible = True     'Tant que l'on ne peut pas avancer sur les valeurs elevees
        Increment2 = 0.01
        Do While lBoucle
            ' The upward walk uses the eMaxi just found as its ceiling.
            If DecoupePossibleHV(lDiaConstant, lMonoPente, Portee, MySection, HO, HE, False, 0, True, eMini, False, 0, DecoupeK, EpsilonW, kFinesse) Then
                lBoucle = False
                lPossible = True
            Else
                eMini = eMini + Increment2
                lBoucle = (eMaxi > eMini)
                lNonAtteinte = False
            End If

            If lNonPossible And Not lBoucle And Not lNonAtteinte Then
                lBoucle = True
                lNonPossible = False
                eMini = eMini - Increment2
                Increment2 = 0.001
                If DecoupePossibleHV(lDiaConstant, lMonoPente, Portee, MySection, HO, HE, False, 0, True, eMini, False, 0, DecoupeK, EpsilonW, kFinesse) Then
                    lBoucle = False
                    lPossible = True
                Else
                    eMini = eMini + Increment2
                    lBoucle = (eMaxi > eMini)
                    lNonAtteinte = False
                End If
            End If
        Loop

    End Sub
    ''' <summary>
    ''' Brackets the feasible ratio between ALPHAMINI and ALPHAMAXI with plain 0.01 steps and no
    ''' refinement.
    ''' </summary>
    Sub EnveloppeAlphaHV(ByVal lDiaConstant As Boolean, ByVal lMonoPente As Boolean, ByVal Portee As Double, ByVal MySection As Cls_Section, ByVal HO As Double, ByVal HE As Double, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByVal kFinesse As Double, ByRef AMini As Double, ByRef AMaxi As Double, ByRef lPossible As Boolean)

        Dim Increment2 As Double, lBoucle As Boolean

        AMaxi = ALPHAMAXI
        AMini = ALPHAMINI
        lPossible = False

        'Amaxi 
        '''''''''''''''''''''''

        Increment2 = 0.01
        lBoucle = True
        Do While lBoucle
            ' Ratio imposed; with lDiaConstant False, DecoupePossibleHV ignores the ratio and
            ' runs SolutionsHVTeCte.
            If DecoupePossibleHV(lDiaConstant, lMonoPente, Portee, MySection, HO, HE, False, 0, False, 0, True, AMaxi, DecoupeK, EpsilonW, kFinesse) Then
                lBoucle = False : lPossible = True
            Else
                AMaxi = AMaxi - Increment2
                ' AMaxi walks down by 0.01 until a ratio passes or it reaches AMini.
                lBoucle = (AMaxi > AMini)
            End If
        Loop

        'Amini
        ''''''''
        lBoucle = True
        Do While lBoucle
            If DecoupePossibleHV(lDiaConstant, lMonoPente, Portee, MySection, HO, HE, False, 0, False, 0, True, AMini, DecoupeK, EpsilonW, kFinesse) Then
                lBoucle = False
                lPossible = True
            Else
                AMini = AMini + Increment2
                ' AMini walks up toward the AMaxi just found.
                lBoucle = (AMaxi > AMini)
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Finds the range of the second end height, the first fixed at HAutre, for which
    ''' DecoupePossibleHV finds a layout under the given impositions. The walks start from 2·Ht
    ''' − 2·DecoupeK downward and from 2·DecoupeK upward, with the coarse-then-fine pattern of
    ''' EnveloppeDiaConstantHV.
    ''' </summary>
    Sub EnveloppeHauteurHV(ByVal lDiaConstant As Boolean, ByVal lMonoPente As Boolean, ByVal Portee As Double, ByVal MySection As Cls_Section, _
                            ByVal HAutre As Double, ByVal lDiaImpose As Boolean, ByVal Diametre As Double, _
                            ByVal lEntraxeImpose As Boolean, ByVal Entraxe As Double, _
                            ByVal lAlphaImpose As Boolean, ByVal Alpha As Double, ByVal DecoupeK As Double, _
                            ByVal EpsilonW As Double, ByVal kFinesse As Double, ByRef HMini As Double, ByRef HMaxi As Double, ByRef lPossible As Boolean)

        Dim Increment2 As Double, lBoucle As Boolean, lNonAtteinte As Boolean, lNonPossible As Boolean
        Dim HMaxiCalc As Double, HMiniCalc As Double

        HMaxiCalc = ArrondiUnite(2 * MySection.Ht - 2 * DecoupeK, 0.001) + 0.001
        HMiniCalc = ArrondiUnite(2 * DecoupeK, 0.001)
        lPossible = False

        'Hmaxi
        '''''''''''''''''''''''

        Increment2 = 0.01
        lBoucle = True          'Tant que l'On ne trouve pas de solution
        lNonAtteinte = True     'Tant que l'on ne peut pas revenir en arriere
        lNonPossible = True     'Tant que l'on ne peut pas avancer sur les valeurs elevees

        Do While lBoucle
            ' HAutre is passed as HO and the candidate height as HE.
            If DecoupePossibleHV(lDiaConstant, lMonoPente, Portee, MySection, HAutre, HMaxiCalc, lDiaImpose, Diametre, lEntraxeImpose, Entraxe, lAlphaImpose, Alpha, DecoupeK, EpsilonW, kFinesse) Then
                lBoucle = False
                lPossible = True
            Else
                HMaxiCalc = HMaxiCalc - Increment2
                lBoucle = (HMaxiCalc > HMiniCalc)
                lNonAtteinte = False
            End If

            If lNonPossible And Not lBoucle And Not lNonAtteinte Then
                lBoucle = True
                lNonPossible = False
                HMaxiCalc = HMaxiCalc + Increment2
                Increment2 = 0.001
                If DecoupePossibleHV(lDiaConstant, lMonoPente, Portee, MySection, HAutre, HMaxiCalc, lDiaImpose, Diametre, lEntraxeImpose, Entraxe, lAlphaImpose, Alpha, DecoupeK, EpsilonW, kFinesse) Then
                    lBoucle = False
                    lPossible = True
                Else
                    HMaxiCalc = HMaxiCalc - Increment2
                    lBoucle = (HMaxiCalc > HMiniCalc)
                    lNonAtteinte = False
                End If
            End If
        Loop

        'Hmini
        ''''''''

        lBoucle = True          'Tant que l'On ne trouve pas de solution
        lNonAtteinte = True     'Tant que l'on ne peut pas revenir en arriere
        lNonPossible = True     'Tant que l'on ne peut pas avancer sur les valeurs elevees
        Increment2 = 0.01
        Do While lBoucle
            If DecoupePossibleHV(lDiaConstant, lMonoPente, Portee, MySection, HAutre, HMiniCalc, lDiaImpose, Diametre, lEntraxeImpose, Entraxe, lAlphaImpose, Alpha, DecoupeK, EpsilonW, kFinesse) Then
                lBoucle = False
                lPossible = True
            Else
                HMiniCalc = HMiniCalc + Increment2
                lBoucle = (HMaxiCalc > HMiniCalc)
                lNonAtteinte = False
            End If

            If lNonPossible And Not lBoucle And Not lNonAtteinte Then
                lBoucle = True
                lNonPossible = False
                HMiniCalc = HMiniCalc - Increment2
                Increment2 = 0.001
                If DecoupePossibleHV(lDiaConstant, lMonoPente, Portee, MySection, HAutre, HMiniCalc, lDiaImpose, Diametre, lEntraxeImpose, Entraxe, lAlphaImpose, Alpha, DecoupeK, EpsilonW, kFinesse) Then
                    lBoucle = False
                    lPossible = True
                Else
                    HMiniCalc = HMiniCalc - Increment2
                    lBoucle = (HMaxiCalc > HMiniCalc)
                    lNonAtteinte = False
                End If
            End If
        Loop

        ' Copied out only at the end, so HMini and HMaxi are written even when lPossible stays
        ' False.
        HMini = HMiniCalc
        HMaxi = HMaxiCalc

    End Sub

    ''' <summary>
    ''' Runs one solution search in stop-at-first mode and reports whether it produced anything.
    ''' For constant diameters the impositions are tried in the order diameter, spacing, ratio;
    ''' for variable diameters only the spacing is honoured.
    ''' </summary>
    Function DecoupePossibleHV(ByVal lDiaConstant As Boolean, ByVal lMonoPente As Boolean, ByVal Portee As Double, ByVal MySection As Cls_Section, ByVal HO As Double, ByVal HE As Double, ByVal lDiaImpose As Boolean, ByVal Diametre As Double, ByVal lEntraxeImpose As Boolean, ByVal Entraxe As Double, ByVal lAlphaImpose As Boolean, ByVal Alpha As Double, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByVal kFinesse As Double) As Boolean

        ' Local list; only the count of solutions matters, the solutions themselves are
        ' discarded.
        Dim Solutions As New List(Of struc_SolutionDecoupe)

        Solutions.Clear()
        If lDiaConstant Then
            If lDiaImpose Then
                SolutionsHVDiametreCteDiametreImpose(Portee, lMonoPente, HO, HE, Diametre, DecoupeK, EpsilonW, MySection, kFinesse, True, Solutions)
            ElseIf lEntraxeImpose Then
                SolutionsHVDiametreCteEntraxeImpose(Portee, lMonoPente, HO, HE, Entraxe, DecoupeK, EpsilonW, MySection, kFinesse, True, Solutions)
            ElseIf lAlphaImpose Then
                SolutionsHVDiametreCteAlphaImpose(Portee, lMonoPente, HO, HE, Alpha, DecoupeK, EpsilonW, MySection, kFinesse, True, Solutions)
            Else
                SolutionsHVDiametreCte(Portee, lMonoPente, HO, HE, DecoupeK, EpsilonW, MySection, kFinesse, True, Solutions)
            End If
        Else
            If lEntraxeImpose Then
                SolutionsHVTeCteEntraxeImpose(Portee, lMonoPente, HO, HE, Entraxe, DecoupeK, EpsilonW, MySection, kFinesse, True, Solutions)
            Else
                SolutionsHVTeCte(Portee, lMonoPente, HO, HE, DecoupeK, EpsilonW, MySection, kFinesse, True, Solutions)
            End If
        End If
        ' True as soon as one layout passed.
        DecoupePossibleHV = (Solutions.Count > 0)

    End Function


    ''' <summary>
    ''' Finds the range of the imposed end post width for a fully specified layout through
    ''' GeneralHVEstPossible. The upper start is 2·WMONTANTMINI plus a diameter, the lower one
    ''' WMONTANTMINI; both walks use the coarse-then-fine pattern of EnveloppeDiaConstantHV.
    ''' </summary>
    Sub EnveloppeWMontantExtHVGeneral(ByVal lDiaConstant As Boolean, ByVal lMonoPente As Boolean, ByVal Portee As Double, ByVal MySection As Cls_Section, ByVal HOri As Double, ByVal HExt As Double, ByVal DiaOri As Double, ByVal DiaExt As Double, ByVal Entraxe As Double, ByVal iWExt As Enu_MontantExtremites, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByRef sWExtMini As Double, ByRef sWExtMaxi As Double, ByRef lPossible As Boolean)

        Dim Increment2 As Double, lBoucle As Boolean, lNonAtteinte As Boolean, lNonPossible As Boolean

        If iWExt = Enu_MontantExtremites.MontantExtremiteImpose Then

            ' When the far end post is imposed the start uses DiaOri, otherwise DiaExt.
            sWExtMaxi = ArrondiUnite(2 * WMONTANTMINI + DiaOri, 0.001) + 0.001
        Else
            sWExtMaxi = ArrondiUnite(2 * WMONTANTMINI + DiaExt, 0.001) + 0.001
        End If

        sWExtMini = ArrondiUnite(WMONTANTMINI, 0.001)
        lPossible = False

        'SWExtMaxi
        '''''''''''''''''''''''

        Increment2 = 0.01
        lBoucle = True
        lNonAtteinte = True
        lNonPossible = True

        Do While lBoucle
            ' sWExtMaxi is the end post width under test; diameters and spacing stay fixed.
            If GeneralHVEstPossible(lDiaConstant, lMonoPente, Portee, MySection, HOri, HExt, DiaOri, DiaExt, Entraxe, sWExtMaxi, iWExt, DecoupeK, EpsilonW) Then
                lBoucle = False
                lPossible = True
            Else
                sWExtMaxi = sWExtMaxi - Increment2
                lBoucle = (sWExtMaxi > sWExtMini)
                lNonAtteinte = False
            End If

            If lNonPossible And Not lBoucle And Not lNonAtteinte Then
                lBoucle = True
                lNonPossible = False
                sWExtMaxi = sWExtMaxi + Increment2
                Increment2 = 0.001
                If GeneralHVEstPossible(lDiaConstant, lMonoPente, Portee, MySection, HOri, HExt, DiaOri, DiaExt, Entraxe, sWExtMaxi, iWExt, DecoupeK, EpsilonW) Then
                    lBoucle = False
                    lPossible = True
                Else
                    sWExtMaxi = sWExtMaxi - Increment2
                    lBoucle = (sWExtMaxi > sWExtMini)
                    lNonAtteinte = False
                End If
            End If
        Loop

        'sWExtMini
        ''''''''

        lBoucle = True
        lNonAtteinte = True
        lNonPossible = True
        Increment2 = 0.01

        Do While lBoucle
            If GeneralHVEstPossible(lDiaConstant, lMonoPente, Portee, MySection, HOri, HExt, DiaOri, DiaExt, Entraxe, sWExtMini, iWExt, DecoupeK, EpsilonW) Then
                lBoucle = False
                lPossible = True
            Else
                sWExtMini = sWExtMini + Increment2
                lBoucle = (sWExtMaxi > sWExtMini)
                lNonAtteinte = False
            End If

            If lNonPossible And Not lBoucle And Not lNonAtteinte Then
                lBoucle = True
                lNonPossible = False
                sWExtMini = sWExtMini - Increment2
                Increment2 = 0.001
                If GeneralHVEstPossible(lDiaConstant, lMonoPente, Portee, MySection, HOri, HExt, DiaOri, DiaExt, Entraxe, sWExtMini, iWExt, DecoupeK, EpsilonW) Then
                    lBoucle = False
                    lPossible = True
                Else
                    sWExtMini = sWExtMini + Increment2
                    lBoucle = (sWExtMaxi > sWExtMini)
                    lNonAtteinte = False
                End If
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Finds the range of one end diameter of a variable layout while the other end keeps
    ''' DiaAutre; lOri selects which end varies. The walks use 0.001 steps throughout, because
    ''' lNonPossible starts False and the refinement never runs.
    ''' </summary>
    Sub EnveloppeDiaVariableHVGeneral(ByVal lMonoPente As Boolean, ByVal Portee As Double, ByVal MySection As Cls_Section, ByVal HOri As Double, ByVal HExt As Double, ByVal DiaAutre As Double, ByVal lOri As Boolean, ByVal Entraxe As Double, ByVal wMontantExt As Double, ByVal iWExt As Enu_MontantExtremites, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByRef DiaMini As Double, ByRef DiaMaxi As Double, ByRef lPossible As Boolean)

        Dim Increment2 As Double, lBoucle As Boolean, lNonAtteinte As Boolean, lNonPossible As Boolean
        Dim AngleMoyen As Double, AlphaOri As Double, AlphaExt As Double, nRef As Double

        'DiaMaxi

        If lMonoPente Then
            nRef = 1
        Else
            nRef = 2
        End If
        ' Slope angle of one half, or of the whole span for a single slope; it only widens the
        ' upper start bound.
        AngleMoyen = System.Math.Atan(Math.Abs(HOri - HExt) / (Portee / nRef))

        If lOri Then
            If HExt > HOri Then
                ' When the opposite end is higher, the start adds 1.5·Entraxe·tan(AngleMoyen)
                ' to this end's height minus 2·DecoupeK.
                DiaMaxi = ArrondiUnite(HOri - (2 * DecoupeK) + (1.5 * Entraxe * Math.Tan(AngleMoyen)), 0.001) + 0.001
            Else
                DiaMaxi = ArrondiUnite(HOri - (2 * DecoupeK), 0.001) + 0.001
            End If
            ' The fixed diameter goes to the opposite end; the varying one is set before every
            ' test.
            AlphaExt = DiaAutre
        Else
            If HOri > HExt Then
                DiaMaxi = ArrondiUnite(HExt - (2 * DecoupeK) + (1.5 * Entraxe * Math.Tan(AngleMoyen)), 0.001) + 0.001
            Else
                DiaMaxi = ArrondiUnite(HExt - (2 * DecoupeK), 0.001) + 0.001
            End If
            AlphaOri = DiaAutre
        End If
        DiaMini = ArrondiUnite(DIAMETREMINI, 0.001)
        lPossible = False

        'Diamaxi
        '''''''''''''''''''''''

        Increment2 = 0.001
        lBoucle = True         'Tant que l'On ne trouve pas de solution
        lNonAtteinte = True    'Tant que l'on ne peut pas revenir en arriere
        lNonPossible = False   'Tant que l'on ne peut pas avancer sur les valeurs petites

        Do While lBoucle
            ' The candidate replaces the varying end on each pass.
            If lOri Then
                AlphaOri = DiaMaxi
            Else
                AlphaExt = DiaMaxi
            End If
            ' lDiaConstant False, so the variable-diameter check always applies.
            If GeneralHVEstPossible(False, lMonoPente, Portee, MySection, HOri, HExt, AlphaOri, AlphaExt, Entraxe, wMontantExt, iWExt, DecoupeK, EpsilonW) Then
                lBoucle = False
                lPossible = True
            Else
                DiaMaxi = DiaMaxi - Increment2
                lBoucle = (DiaMaxi > DiaMini)
                lNonAtteinte = False
            End If

            If lNonPossible And Not lBoucle And Not lNonAtteinte Then
                lBoucle = True
                lNonPossible = False
                DiaMaxi = DiaMaxi + Increment2
                Increment2 = 0.001
                If lOri Then
                    AlphaOri = DiaMaxi
                Else
                    AlphaExt = DiaMaxi
                End If
                If GeneralHVEstPossible(False, lMonoPente, Portee, MySection, HOri, HExt, AlphaOri, AlphaExt, Entraxe, wMontantExt, iWExt, DecoupeK, EpsilonW) Then
                    lBoucle = False
                    lPossible = True
                Else
                    DiaMaxi = DiaMaxi - Increment2
                    lBoucle = (DiaMaxi > DiaMini)
                    lNonAtteinte = False
                End If
            End If
        Loop

        'DiaMini
        ''''''''

        lBoucle = True         'Tant que l'On ne trouve pas de solution
        lNonAtteinte = True    'Tant que l'on ne peut pas revenir en arriere
        lNonPossible = False   'Tant que l'on ne peut pas avancer sur les valeurs elevees

        Increment2 = 0.001

        Do While lBoucle
            ' Upward walk for the same end, bounded by the DiaMaxi just found.
            If lOri Then
                AlphaOri = DiaMini
            Else
                AlphaExt = DiaMini
            End If
            If GeneralHVEstPossible(False, lMonoPente, Portee, MySection, HOri, HExt, AlphaOri, AlphaExt, Entraxe, wMontantExt, iWExt, DecoupeK, EpsilonW) Then
                lBoucle = False
                lPossible = True
            Else
                DiaMini = DiaMini + Increment2
                lBoucle = (DiaMaxi > DiaMini)
                lNonAtteinte = False
            End If

            If lNonPossible And Not lBoucle And Not lNonAtteinte Then
                lBoucle = True
                lNonPossible = False
                DiaMini = DiaMini - Increment2
                Increment2 = 0.001
                If lOri Then
                    AlphaOri = DiaMini
                Else
                    AlphaExt = DiaMini
                End If
                If GeneralHVEstPossible(False, lMonoPente, Portee, MySection, HOri, HExt, AlphaOri, AlphaExt, Entraxe, wMontantExt, iWExt, DecoupeK, EpsilonW) Then
                    lBoucle = False
                    lPossible = True
                Else
                    DiaMini = DiaMini + Increment2
                    lBoucle = (DiaMaxi > DiaMini)
                    lNonAtteinte = False
                End If
            End If
        Loop

    End Sub


    ''' <summary>
    ''' Finds the range of a constant diameter for a fixed spacing, end post and post rule
    ''' through GeneralHVEstPossible; both walks use 0.001 steps only, since the refinement
    ''' never runs with lNonPossible False.
    ''' </summary>
    Sub EnveloppeDiaConstantHVGeneral(ByVal lMonoPente As Boolean, ByVal Portee As Double, ByVal MySection As Cls_Section, ByVal HOri As Double, ByVal HExt As Double, ByVal Entraxe As Double, ByVal wMontantExt As Double, ByVal iWExt As Enu_MontantExtremites, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByRef DiaMini As Double, ByRef DiaMaxi As Double, ByRef lPossible As Boolean)

        Dim Increment2 As Double, lBoucle As Boolean, lNonAtteinte As Boolean, lNonPossible As Boolean

        DiaMaxi = ArrondiUnite(System.Math.Max(HOri, HExt) - 2 * DecoupeK, 0.001) + 0.001
        DiaMini = ArrondiUnite(DIAMETREMINI, 0.001)
        lPossible = False

        'DiaMaxi
        '''''''''''''''''''''''

        Increment2 = 0.001

        lBoucle = True         'Tant que l'On ne trouve pas de solution
        lNonAtteinte = True    'Tant que l'on ne peut pas revenir en arriere
        lNonPossible = False   'Tant que l'on ne peut pas avancer sur les valeurs elevees

        Do While lBoucle
            ' The same candidate is given as DiaOri and DiaExt.
            If GeneralHVEstPossible(True, lMonoPente, Portee, MySection, HOri, HExt, DiaMaxi, DiaMaxi, Entraxe, wMontantExt, iWExt, DecoupeK, EpsilonW) Then
                lBoucle = False
                lPossible = True
            Else
                DiaMaxi = DiaMaxi - Increment2
                lBoucle = (DiaMaxi > DiaMini)
                lNonAtteinte = False
            End If

            If lNonPossible And Not lBoucle And Not lNonAtteinte Then
                lBoucle = True
                lNonPossible = False
                DiaMaxi = DiaMaxi + Increment2
                Increment2 = 0.001
                If GeneralHVEstPossible(True, lMonoPente, Portee, MySection, HOri, HExt, DiaMaxi, DiaMaxi, Entraxe, wMontantExt, iWExt, DecoupeK, EpsilonW) Then
                    lBoucle = False
                    lPossible = True
                Else
                    DiaMaxi = DiaMaxi - Increment2
                    lBoucle = (DiaMaxi > DiaMini)
                    lNonAtteinte = False
                End If
            End If
        Loop

        'DiaMini
        ''''''''

        lBoucle = True         'Tant que l'On ne trouve pas de solution
        lNonAtteinte = True    'Tant que l'on ne peut pas revenir en arriere
        lNonPossible = False   'Tant que l'on ne peut pas avancer sur les valeurs elevees
        Increment2 = 0.001

        Do While lBoucle
            If GeneralHVEstPossible(True, lMonoPente, Portee, MySection, HOri, HExt, DiaMini, DiaMini, Entraxe, wMontantExt, iWExt, DecoupeK, EpsilonW) Then
                lBoucle = False
                lPossible = True
            Else
                DiaMini = DiaMini + Increment2
                lBoucle = (DiaMaxi > DiaMini)
                lNonAtteinte = False
            End If

            If lNonPossible And Not lBoucle And Not lNonAtteinte Then
                lBoucle = True
                lNonPossible = False
                DiaMini = DiaMini - Increment2
                Increment2 = 0.001
                If GeneralHVEstPossible(True, lMonoPente, Portee, MySection, HOri, HExt, DiaMini, DiaMini, Entraxe, wMontantExt, iWExt, DecoupeK, EpsilonW) Then
                    lBoucle = False
                    lPossible = True
                Else
                    DiaMini = DiaMini + Increment2
                    lBoucle = (DiaMaxi > DiaMini)
                    lNonAtteinte = False
                End If
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Finds the range of spacing for fixed diameters, end post and post rule through
    ''' GeneralHVEstPossible, starting from the largest diameter times ALPHAMAXI and from
    ''' DIAMETREMINI times ALPHAMINI, in 0.001 steps.
    ''' </summary>
    Sub EnveloppeEntraxeHVGeneral(ByVal lDiaConstant As Boolean, ByVal lMonoPente As Boolean, ByVal Portee As Double, ByVal MySection As Cls_Section, ByVal HOri As Double, ByVal HExt As Double, ByVal DiaOri As Double, ByVal DiaExt As Double, ByVal wMontantExt As Double, ByVal iWExt As Enu_MontantExtremites, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByRef eMini As Double, ByRef eMaxi As Double, ByRef lPossible As Boolean)

        Dim Increment2 As Double, lBoucle As Boolean, lNonAtteinte As Boolean, lNonPossible As Boolean

        eMaxi = ArrondiUnite((System.Math.Max(HOri, HExt) - 2 * DecoupeK) * ALPHAMAXI, 0.001) + 0.001
        eMini = ArrondiUnite(DIAMETREMINI * ALPHAMINI, 0.001)
        lPossible = False

        'Emaxi
        '''''''''''''''''''''''

        Increment2 = 0.001
        lBoucle = True         'Tant que l'On ne trouve pas de solution
        lNonAtteinte = True    'Tant que l'on ne peut pas revenir en arriere
        lNonPossible = False   'Tant que l'on ne peut pas avancer sur les valeurs elevees

        Do While lBoucle
            ' eMaxi is the spacing under test; DiaOri and DiaExt stay fixed.
            If GeneralHVEstPossible(lDiaConstant, lMonoPente, Portee, MySection, HOri, HExt, DiaOri, DiaExt, eMaxi, wMontantExt, iWExt, DecoupeK, EpsilonW) Then
                lBoucle = False
                lPossible = True
            Else
                eMaxi = eMaxi - Increment2
                lBoucle = (eMaxi > eMini)
                lNonAtteinte = False
            End If

            If lNonPossible And Not lBoucle And Not lNonAtteinte Then
                lBoucle = True
                lNonPossible = False
                eMaxi = eMaxi + Increment2
                Increment2 = 0.001
                If GeneralHVEstPossible(lDiaConstant, lMonoPente, Portee, MySection, HOri, HExt, DiaOri, DiaExt, eMaxi, wMontantExt, iWExt, DecoupeK, EpsilonW) Then
                    lBoucle = False
                    lPossible = True
                Else
                    eMaxi = eMaxi - Increment2
                    lBoucle = (eMaxi > eMini)
                    lNonAtteinte = False
                End If
            End If
        Loop

        'Emini
        ''''''''

        lBoucle = True          'Tant que l'On ne trouve pas de solution
        lNonAtteinte = True     'Tant que l'on ne peut pas revenir en arriere
        lNonPossible = False     'Tant que l'on ne peut pas avancer sur les valeurs elevees
        Increment2 = 0.001

        Do While lBoucle
            If GeneralHVEstPossible(lDiaConstant, lMonoPente, Portee, MySection, HOri, HExt, DiaOri, DiaExt, eMini, wMontantExt, iWExt, DecoupeK, EpsilonW) Then
                lBoucle = False
                lPossible = True
            Else
                eMini = eMini + Increment2
                lBoucle = (eMaxi > eMini)
                lNonAtteinte = False
            End If

            If lNonPossible And Not lBoucle And Not lNonAtteinte Then
                lBoucle = True
                lNonPossible = False
                eMini = eMini - Increment2
                Increment2 = 0.001
                If GeneralHVEstPossible(lDiaConstant, lMonoPente, Portee, MySection, HOri, HExt, DiaOri, DiaExt, eMini, wMontantExt, iWExt, DecoupeK, EpsilonW) Then
                    lBoucle = False
                    lPossible = True
                Else
                    eMini = eMini + Increment2
                    lBoucle = (eMaxi > eMini)
                    lNonAtteinte = False
                End If
            End If
        Loop

    End Sub


    ''' <summary>
    ''' Finds the range of one end height, the other fixed at HAutre, for a fully fixed layout
    ''' through GeneralHVEstPossible; lHOri selects whether the origin or the far end varies.
    ''' Start bounds and the coarse-then-fine walk match EnveloppeHauteurHV.
    ''' </summary>
    Sub EnveloppeHauteurHVGeneral(ByVal lDiaConstant As Boolean, ByVal lMonoPente As Boolean, ByVal Portee As Double, ByVal MySection As Cls_Section, ByVal HAutre As Double, ByVal lHOri As Boolean, ByVal DiaOri As Double, ByVal DiaExt As Double, ByVal Entraxe As Double, ByVal wMontantExt As Double, ByVal iWExt As Enu_MontantExtremites, ByVal DecoupeK As Double, ByVal EpsilonW As Double, ByRef HMini As Double, ByRef HMaxi As Double, ByRef lPossible As Boolean)

        Dim Increment2 As Double, lBoucle As Boolean, lNonAtteinte As Boolean, lNonPossible As Boolean
        Dim HOri As Double, HExt As Double
        Dim HMaxiCalc As Double, HMiniCalc As Double

        HMaxiCalc = ArrondiUnite(2 * MySection.Ht - 2 * DecoupeK, 0.001) + 0.001
        HMiniCalc = ArrondiUnite(2 * DecoupeK, 0.001)
        lPossible = False

        'Hmaxi
        '''''''''''''''''''''''

        Increment2 = 0.01
        lBoucle = True          'Tant que l'On ne trouve pas de solution
        lNonAtteinte = True     'Tant que l'on ne peut pas revenir en arriere
        lNonPossible = True     'Tant que l'on ne peut pas avancer sur les valeurs elevees

        Do While lBoucle
            ' The candidate height goes to the selected end; the other keeps HAutre.
            If lHOri Then
                HOri = HMaxiCalc
                HExt = HAutre
            Else
                HExt = HMaxiCalc
                HOri = HAutre
            End If
            If GeneralHVEstPossible(lDiaConstant, lMonoPente, Portee, MySection, HOri, HExt, DiaOri, DiaExt, Entraxe, wMontantExt, iWExt, DecoupeK, EpsilonW) Then
                lBoucle = False
                lPossible = True
            Else
                HMaxiCalc = HMaxiCalc - Increment2
                lBoucle = (HMaxiCalc > HMiniCalc)
                lNonAtteinte = False
            End If
            If lNonPossible And Not lBoucle And Not lNonAtteinte Then
                lBoucle = True
                lNonPossible = False
                HMaxiCalc = HMaxiCalc + Increment2
                Increment2 = 0.001
                If lHOri Then
                    HOri = HMaxiCalc
                    HExt = HAutre
                Else
                    HExt = HMaxiCalc
                    HOri = HAutre
                End If
                If GeneralHVEstPossible(lDiaConstant, lMonoPente, Portee, MySection, HOri, HExt, DiaOri, DiaExt, Entraxe, wMontantExt, iWExt, DecoupeK, EpsilonW) Then
                    lBoucle = False
                    lPossible = True
                Else
                    HMaxiCalc = HMaxiCalc - Increment2
                    lBoucle = (HMaxiCalc > HMiniCalc)
                    lNonAtteinte = False
                End If
            End If
        Loop

        'Hmini
        ''''''''

        lBoucle = True          'Tant que l'On ne trouve pas de solution
        lNonAtteinte = True     'Tant que l'on ne peut pas revenir en arriere
        lNonPossible = True     'Tant que l'on ne peut pas avancer sur les valeurs elevees

        Increment2 = 0.01

        Do While lBoucle
            If lHOri Then
                HOri = HMiniCalc
                HExt = HAutre
            Else
                HExt = HMiniCalc
                HOri = HAutre
            End If
            If GeneralHVEstPossible(lDiaConstant, lMonoPente, Portee, MySection, HOri, HExt, DiaOri, DiaExt, Entraxe, wMontantExt, iWExt, DecoupeK, EpsilonW) Then
                lBoucle = False
                lPossible = True
            Else
                HMiniCalc = HMiniCalc + Increment2
                lBoucle = (HMaxiCalc > HMiniCalc)
                lNonAtteinte = False
            End If
            If lNonPossible And Not lBoucle And Not lNonAtteinte Then
                lBoucle = True
                lNonPossible = False
                HMiniCalc = HMiniCalc - Increment2
                Increment2 = 0.001
                If lHOri Then
                    HOri = HMiniCalc
                    HExt = HAutre
                Else
                    HExt = HMiniCalc
                    HOri = HAutre
                End If
                If GeneralHVEstPossible(lDiaConstant, lMonoPente, Portee, MySection, HOri, HExt, DiaOri, DiaExt, Entraxe, wMontantExt, iWExt, DecoupeK, EpsilonW) Then
                    lBoucle = False
                    lPossible = True
                Else
                    HMiniCalc = HMiniCalc - Increment2
                    lBoucle = (HMaxiCalc > HMiniCalc)
                    lNonAtteinte = False
                End If
            End If
        Loop

        ' Written unconditionally, even when no height passed.
        HMini = HMiniCalc
        HMaxi = HMaxiCalc
    End Sub

    ''' <summary>
    ''' Checks one fully specified layout on one half: constant diameters go to
    ''' CasEstPossibleDiaConstant with the post derived from the spacing, variable ones to
    ''' CasEstPossibleDiaVariable. wMontantExt and iWExt pass through unchanged, and the offset
    ''' and count results are discarded.
    ''' </summary>
    Function GeneralHVEstPossible(ByVal lDiaConstant As Boolean, ByVal lMonoPente As Boolean, ByVal Portee As Double, ByVal MySection As Cls_Section, ByVal HOri As Double, ByVal HExt As Double, ByVal DiaOri As Double, ByVal DiaExt As Double, ByVal Entraxe As Double, ByVal wMontantExt As Double, ByVal iWExt As Enu_MontantExtremites, ByVal DecoupeK As Double, ByVal EpsilonW As Double) As Boolean

        Dim Beta0 As Double, Beta1 As Double, PorteeReduite As Double, nbOuv As Integer
        Dim xDecal As Double, wMontant As Double

        If lMonoPente Then
            PorteeReduite = Portee
        Else
            PorteeReduite = Portee / 2
        End If
        ' Absolute slope; Beta1, half of it, is the angle the checks expect.
        Beta0 = System.Math.Atan(Math.Abs(HOri - HExt) / PorteeReduite)
        Beta1 = Beta0 / 2

        If lDiaConstant Then
            ' Only DiaOri is used for constant diameters: Entraxe 0.65 with DiaOri 0.5 gives a
            ' post of 0.15.
            wMontant = Entraxe - DiaOri
            GeneralHVEstPossible = CasEstPossibleDiaConstant(DiaOri, wMontant, PorteeReduite, Beta1, HOri, HExt, MySection.Ht, MySection.Tw, MySection.Tf, MySection.Rc, wMontantExt, iWExt, DecoupeK, EpsilonW, xDecal, nbOuv)
        Else
            GeneralHVEstPossible = CasEstPossibleDiaVariable(DiaOri, DiaExt, Entraxe, PorteeReduite, Beta1, HOri, HExt, MySection.Ht, MySection.Tw, MySection.Tf, MySection.Rc, wMontantExt, iWExt, DecoupeK, EpsilonW, xDecal, nbOuv)
        End If
    End Function

    ''' <summary>
    ''' Packs one accepted layout into a new struc_SolutionDecoupe and appends it to Solutions;
    ''' the list is never cleared here.
    ''' </summary>
    Private Sub AjouterSolution(ByRef Solutions As List(Of struc_SolutionDecoupe), ByVal lDiaConstant As Boolean, ByVal CosBetaN As Double, ByVal DiaOri As Double, ByVal DiaExt As Double, ByVal wMontant As Double, ByVal Entraxe As Double, ByVal LongueurRef As Double, ByVal xDecal As Double, ByVal HMembInf As Double, ByVal HMembSup As Double, ByVal nbOuv As Integer, ByVal TauxPerte As Double)

        Dim NouvelleSolution As New struc_SolutionDecoupe

        NouvelleSolution.DiaOri = DiaOri
        NouvelleSolution.DiaExt = DiaExt
        NouvelleSolution.Espacement = Entraxe
        ' The ratio, spacing over diameter, is only stored for constant diameters; variable
        ' layouts keep the default.
        If lDiaConstant Then NouvelleSolution.Alpha = NouvelleSolution.Espacement / DiaOri
        NouvelleSolution.Longueur = LongueurRef
        NouvelleSolution.HMembInf = HMembInf
        NouvelleSolution.HMembSup = HMembSup
        ' Callers pass the whole-beam count, nRef times the count of one half.
        NouvelleSolution.nbOuv = nbOuv
        NouvelleSolution.wMontant = wMontant
        NouvelleSolution.CosBetaN = CosBetaN
        NouvelleSolution.xDecal = xDecal
        NouvelleSolution.TauxPerte = TauxPerte
        Solutions.Add(NouvelleSolution)

    End Sub

    ''' <summary>
    ''' Counts openings on an inclined length: the half diameters of the first and last openings
    ''' and the two end posts are removed, the rest is divided by the spacing, and one is added.
    ''' iWExt decides which end post is sMontExt and which is WMONTANTMINI.
    ''' </summary>
    Function NombreOuverturesPoutreHV(ByVal LInclinee As Double, ByVal Entraxe As Double, ByVal DiaOri As Double, ByVal DiaExt As Double, ByVal sMontExt As Double, ByVal iWExt As Enu_MontantExtremites) As Integer

        Dim sMontOri As Double
        Dim sMontFin As Double

        Select Case iWExt
            ' Far end imposed puts sMontExt at the end and WMONTANTMINI at the origin; the
            ' next case swaps them, and equal posts use WMONTANTMINI at both ends, ignoring
            ' sMontExt.
            Case Enu_MontantExtremites.MontantExtremiteImpose : sMontOri = WMONTANTMINI : sMontFin = sMontExt
            Case Enu_MontantExtremites.MontantOrigineImpose : sMontOri = sMontExt : sMontFin = WMONTANTMINI
            Case Enu_MontantExtremites.MontantsEgaux : sMontOri = WMONTANTMINI : sMontFin = WMONTANTMINI
        End Select

        ' LInclinee 10, Entraxe 1, both diameters 0.5, posts 0.1 each: (10 − 0.5 − 0.2)/1 =
        ' 9.3, floored to 9, plus 1 gives 10 openings. A negative remainder gives zero or
        ' fewer.
        NombreOuverturesPoutreHV = CInt(Math.Floor((LInclinee - (DiaOri + DiaExt) / 2 - sMontFin - sMontOri) / Entraxe)) + 1

    End Function

End Module
