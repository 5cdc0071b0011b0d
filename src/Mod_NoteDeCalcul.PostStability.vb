Imports System.Math
Partial Module Mod_NoteDeCalcul

#Region "IMPRESSION DES NOTES DE CALCUL"


#Region "Cisaillement Montant Mixte"

    ''' <summary>
    ''' Prints the inputs for one web post of a composite beam, then splits the design shear between
    ''' slab and steel and between top and bottom tees. It derives the horizontal shear and moment
    ''' in the post and hands everything to EditionDetailleStabiliteMontantCommun. Suffix G/D means
    ''' left/right of the post (printed l/r), Sup/Inf means top/bottom.
    ''' </summary>
    Private Sub EditionCheckStabiliteUnMontantMixte(ByVal hauteurModule As Double, ByVal hMembruInferieur As Double, ByVal Espacement As Double, ByVal Diametre As Double, ByVal dGSup As Double,
    ByVal dGInf As Double, ByVal ateSup As Double, ByVal ateInf As Double, ByVal Av0Sup As Double, ByVal Av0Inf As Double, ByVal AvDalle As Double, ByVal tWSup As Double,
    ByVal tWInf As Double, ByVal bfSup As Double, ByVal bfInf As Double, ByVal tfSup As Double, ByVal tfInf As Double, ByVal mEDG As Double, ByVal vEDG As Double,
    ByVal mEDD As Double, ByVal vEDD As Double, ByVal vRdDalleG As Double, ByVal vRdDalleD As Double, ByVal MplRdSup As Double, ByVal MplRdInf As Double, ByVal NmSupG As Double,
    ByVal NmSupD As Double, ByVal NmInfG As Double, ByVal NmInfD As Double, ByVal EYoung As Double, ByVal fySup As Double, ByVal fyInf As Double, ByVal GammaM1 As Double,
    ByVal lIncendie As Boolean, ByVal Temp As Double)

        Dim dSup As Double
        Dim dInf As Double
        Dim Alpha As Double
        Dim facteurReduction As Double

        ' Tee depth is the chord height minus half the opening; e.g. module 600, bottom chord 300,
        ' diameter 400 give 100 for both tees.
        Dim hMMInf As Double = hMembruInferieur - Diametre / 2
        Dim hMMSup As Double = hauteurModule - hMembruInferieur - Diametre / 2
        ' Spacing-to-diameter ratio; e.g. 600 / 400 = 1.5, the value that drives eta, beta and Xi
        ' below.
        Alpha = Espacement / Diametre
        ' Exponent eta applied to the shear areas; with Alpha = 1.5 it is 1 / (9.48 - 7.26) = 1 /
        ' 2.22 ≈ 0.450.
        facteurReduction = 1 / (9.48F - 4.84F * Alpha)
        ' Share of the steel shear taken by the top tee, found from the shear areas raised to eta;
        ' equal areas give 0.5, and Av0Sup = 2000, Av0Inf = 1000 with eta 0.45 give 1 / (1 +
        ' 0.5^0.45) ≈ 0.577.
        Dim beta As Double = Av0Sup ^ facteurReduction / (Av0Inf ^ facteurReduction + Av0Sup ^ facteurReduction)
        ' Tee area minus its flange rectangle, leaving the web part of each tee; these are passed
        ' on as AmWSup and AmWInf.
        dSup = ateSup - bfSup * tfSup
        dInf = ateInf - bfInf * tfInf
        ' Each line follows the same pattern: label, symbol with a subscript segment, "=", then
        ' the value formatted in the current display unit by GetString.
        AddLigneNDC(DTAB01 & BlocELU("DPBDIAMETER") & "\T40" & "a" & "\-0" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetString(Diametre, Enu_TypeVariable.Dimension))
        AddLigneNDC(DTAB01 & BlocELU("DPBSPACING") & "\T40" & "e" & "\T48" & "=" & "\T51" & GetString(Espacement, Enu_TypeVariable.Dimension) & "\T65" & "\Sa\s = e / a" & "\-0" & "\" & "=" &
            "\T73" & "=" & "\" & "T76" & Format(Alpha, "0.00"))
        AddLigneNDC(DTAB01 & BlocELU("DPBHEIGHT") & "\T40" & "H" & "\-t" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetString(hauteurModule, Enu_TypeVariable.Dimension))
        AddLigneNDC(DTAB01 & BlocELU("DPBCHORDHEIGTHS") & "\T40" & "h" & "\-m,top" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetString(hauteurModule - hMembruInferieur, Enu_TypeVariable.Dimension) & "\T65" & "h" & "\-m,bot" & "\" & "=" &
            "\T73" & "=" & "\" & "T76" & GetString(hMembruInferieur, Enu_TypeVariable.Dimension))
        AddLigneNDC(DTAB01 & BlocELU("DPBHEIGHTTEE") & "\T40" & "h" & "\-Te,top" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetString(hMMSup, Enu_TypeVariable.Dimension) & "\T65" & "h" & "\-Te,bot" & "\" & "=" & "\T73" & "=" & "\" & "T76" &
            GetString(hMMInf, Enu_TypeVariable.Dimension))
        AddLigneNDC(DTAB01 & BlocELU("DPBTEEG") & "\T40" & "d" & "\-G,top" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetString(dGSup, Enu_TypeVariable.Dimension) & "\T65" & "d" & "\-G,bot" & "\" & "=" & "\T73" & "=" & "\" & "T76" &
            GetString(dGInf, Enu_TypeVariable.Dimension))
        ' Total lever arm d_G is the sum of the two tee centroid distances, printed alone on this
        ' line.
        AddLigneNDC("\T16" & "d" & "\" & "-G" & "\" & "=" & " = d" & "\" & "-G,top" & "\" & "= + d" & "\" & "-G,bot" & "\" & "=" & "\T40" & "d" & "\" & "-G" &
            "\" & "=" & "\T48" & "=" & "\" & "T51" & GetString(dGSup + dGInf, Enu_TypeVariable.Dimension))
        AddLigneNDC(DTAB01 & BlocELU("DPBTEEA") & "\T40" & "A" & "\-0,top" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetString(ateSup, Enu_TypeVariable.AireDimension) & "\T65" & "A" & "\-0,bot" & "\" & "=" & "\T73" & "=" & "\" & "T76" &
            GetString(ateInf, Enu_TypeVariable.AireDimension))
        AddLigneNDC(DTAB01 & BlocELU("DPBSHEARAREA") & "\T40" & "A" & "\-v0,top" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetString(Av0Sup, Enu_TypeVariable.AireDimension) & "\T65" & "A" & "\-v0,bot" & "\" & "=" & "\T73" & "=" & "\" & "T76" &
            GetString(Av0Inf, Enu_TypeVariable.AireDimension))
        SauteLigne()
        AddLigneNDC(DTAB01 & BlocELU("DPBFY") & "\T40" & "f" & "\-y,top" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetString(fySup, Enu_TypeVariable.Pression) & "\T65" & "f" & "\-y,bot" & "\" & "=" & "\T73" & "=" & "\" & "T76" &
                    GetString(fyInf, Enu_TypeVariable.Pression))
        SauteLigne()
        AddLigneNDC(DTAB01 & BlocELU("DPBSHEARF") & "\T40" & "V" & "\-Ed,l" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetString(vEDG, Enu_TypeVariable.Force) & "\T65" & "V" & "\-Ed,r" & "\" & "=" & "\T73" & "=" & "\" & "T76" &
            GetString(vEDD, Enu_TypeVariable.Force))
        AddLigneNDC(DTAB01 & BlocELU("DPBMOMENTS") & "\T40" & "M" & "\-Ed,l" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetString(mEDG, Enu_TypeVariable.Moment) & "\T65" & "M" & "\-Ed,r" & "\" & "=" & "\T73" & "=" & "\" & "T76" &
            GetString(mEDD, Enu_TypeVariable.Moment))
        ' The printed k_Av here is beta (the top-tee share), not the slab ratio kAV computed
        ' further down.
        AddLigneNDC(DTAB01 & BlocELU("DPBSHEARPARAM") & "\T40" & "\Sh\s" & "\T48" & "=" & "\T51" & Format(facteurReduction, FORMATGAMMA) & "\T65" & "k" & "\-Av" & "\" & "=" & "\T73" & "=" & "\" & "T76" & Format(beta, FORMATGAMMA))
        AddLigneNDC(DTAB01 & BlocELU("DETOUVVRD") & "\T40" & "V" & "\-Rd,slab,l" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetStringInUnit(vRdDalleG, Enu_TypeVariable.Force, 4, 3, True) & "\T65" & "V" & "\-Rd,slab,r" & "\" & "=" & "\T73" & "=" & "\" & "T76" &
                    GetStringInUnit(vRdDalleD, Enu_TypeVariable.Force, 4, 3, True))
        ' Extra italic warning line appears only when the slab shear option is set in the software
        ' options.
        If OptionsLogiciel.lTranchantDalleEN Then
            AddLigneNDC("\T40" & "\I" & BlocELU("VRDWARNINGEN") & "\i")
        End If
        AddLigneNDC(DTAB01 & BlocELU("DETNMCHORD") & "\T40" & "N" & "\-m,Sup,l" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetStringInUnit(NmSupG, Enu_TypeVariable.Force, 4, 3, True) & "\T65" & "N" & "\-m,Inf,l" & "\" & "=" & "\T73" & "=" & "\" &
                    "T76" & GetStringInUnit(NmInfG, Enu_TypeVariable.Force, 4, 3, True))
        AddLigneNDC("\T40" & "N" & "\-m,Sup,r" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetStringInUnit(NmSupD, Enu_TypeVariable.Force, 4, 3, True) & "\T65" & "N" & "\-m,Inf,r" & "\" & "=" & "\T73" & "=" & "\" & "T76" & GetStringInUnit(NmInfD, Enu_TypeVariable.Force, 4, 3, True))
        AddLigneNDC("\T40" & "\I" & BlocELU("DETGBNODEGREE") & "\i")

        Dim Mnc As Double
        Dim deltaNm As Double
        Dim NmcItco As Double
        Dim NmcItsi As Double
        Dim NmcItcd As Double
        Dim NmcItsd As Double
        Dim kAV As Double
        Dim vEdVaG As Double
        Dim vEdVaD As Double
        ' Slab share of the total shear area; AvDalle arrives already divided by the caller's
        ' equivalence coefficient, so all three areas are in steel terms.
        kAV = AvDalle / (AvDalle + Av0Inf + Av0Sup)
        ' Removes the slab share from the total shear, capped by the slab resistance and keeping
        ' the sign: vEDG = -100, kAV = 0.4, vRdDalleG = 30 gives Min(40, 30) = 30 and -100 + 30 =
        ' -70. A zero shear stays zero because Sign(0) is 0.
        vEdVaG = vEDG - Sign(vEDG) * Min(kAV * Abs(vEDG), vRdDalleG)
        vEdVaD = vEDD - Sign(vEDD) * Min(kAV * Abs(vEDD), vRdDalleD)

        ' Steel shear is split by beta: the top tee (Itsi/Itsd) takes beta, the bottom tee
        ' (Itco/Itcd) takes 1 - beta, on each side of the post.
        NmcItco = (1 - beta) * vEdVaG
        NmcItsi = beta * vEdVaG
        NmcItcd = (1 - beta) * vEdVaD
        NmcItsd = beta * vEdVaD

        AddLigneNDC(DTAB01 & BlocELU("DETVMCHORD") & "\T40" & "V" & "\-m,Sup,l" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetStringInUnit(NmcItsi, Enu_TypeVariable.Force, 4, 3, True) & "\T65" & "V" & "\-m,Inf,l" & "\" & "=" & "\T73" & "=" & "\" &
                    "T76" & GetStringInUnit(NmcItco, Enu_TypeVariable.Force, 4, 3, True))
        AddLigneNDC("\T40" & "V" & "\-m,Sup,r" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetStringInUnit(NmcItsd, Enu_TypeVariable.Force, 4, 3, True) & "\T65" & "V" & "\-m,Inf,r" & "\" & "=" & "\T73" & "=" & "\" & "T76" &
                    GetStringInUnit(NmcItcd, Enu_TypeVariable.Force, 4, 3, True))
        ' Horizontal shear in the post is the change in bottom-chord axial force from left to
        ' right of the post.
        deltaNm = NmInfD - NmInfG
        ' Moment in the post from the horizontal shear acting on half the difference of tee
        ' centroid distances; e.g. deltaNm = 50, dGInf = 40, dGSup = 30 give 50 × 10 / 2 = 250.
        ' Equal centroids give zero moment.
        Mnc = deltaNm * (dGInf - dGSup) / 2
        AddLigneNDC(DTAB01 & BlocELU("DPBFPOST") & "\T40" & "V" & "\-hm" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetString(deltaNm, Enu_TypeVariable.Force) & "\T65" & "M" & "\-hm" & "\" & "=" & "\T73" & "=" & "\" & "T76" & GetString(Mnc, Enu_TypeVariable.Moment))
        ' Argument order maps the split shears to VmSupG, VmSupD, VmInfG, VmInfD as top-left,
        ' top-right, bottom-left, bottom-right, and passes Mnc and deltaNm as Mhm and Vhm.
        EditionDetailleStabiliteMontantCommun(hauteurModule, hMembruInferieur, Diametre, Espacement, Alpha, fySup, fyInf, ateSup, ateInf, dSup, dInf, Mnc, deltaNm, GammaM1,
        NmSupG, NmSupD, NmInfG, NmInfD, NmcItsi, NmcItsd, NmcItco, NmcItcd, MplRdSup, MplRdInf, tWSup, tWInf, tfSup, tfInf, lIncendie, Temp)
    End Sub

#End Region

    ''' <summary>
    ''' Shared tail of the steel and composite prints: critical section, stresses, optional fire
    ''' factors, slenderness, reduction factors, design stress, reserve factor and the final ratio
    ''' for top and bottom tees.
    ''' </summary>
    Private Sub EditionDetailleStabiliteMontantCommun(ByVal hModule As Double, ByVal hMembInf As Double, ByVal Diametre As Double, ByVal Entraxe As Double, ByVal Alpha As Double,
    ByVal FySup As Double, ByVal FyInf As Double, ByVal ATeSup As Double, ByVal ATeInf As Double, ByVal AmWSup As Double, ByVal AmWInf As Double, ByVal Mhm As Double,
    ByVal Vhm As Double, ByVal GammaM1 As Double, ByVal NmSupG As Double, ByVal NmSupD As Double, ByVal NmInfG As Double, ByVal NmInfD As Double, ByVal VmSupG As Double,
    ByVal VmSupD As Double, ByVal VmInfG As Double, ByVal VmInfD As Double, ByVal MplRdSup As Double, ByVal MplRdInf As Double, ByVal tWSup As Double, ByVal tWInf As Double,
    ByVal tFSup As Double, ByVal tFInf As Double, ByVal lIncendie As Boolean, ByVal Temp As Double)

        Dim facteurElancement As Double
        Dim coefFy As Double
        Dim dW As Double
        Dim LW As Double
        Dim sigmaEdSup As Double
        Dim sigmaEdInf As Double
        Dim sigmaVSup As Double
        Dim sigmaVInf As Double
        Dim sigmaCrSup As Double
        Dim sigmaCrInf As Double
        Dim suffixe As String
        ' Narrowest width of steel between two openings; e.g. 600 - 400 = 200.
        Dim largeurMontant As Double = Entraxe - Diametre

        ' dW and LW are printed straight after this call, so they come back from it for this
        ' diameter and Alpha.
        Mod_Verifications.SectionCritiqueMontant(Diametre, Alpha, dW, LW)
        AddLigneNDC(DTAB01 & BlocELU("DPBSECTIONCR") & "\T40" & "d" & "\-W" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetString(dW, Enu_TypeVariable.Dimension) & "\T65" & "L" & "\-W" & "\" & "=" & "\T73" & "=" & "\" & "T76" &
            GetString(LW, Enu_TypeVariable.Dimension))
        ' Besides printing, this fills sigmaEdSup and sigmaEdInf from Vhm and Mhm; they are the
        ' numerators of the ratios at the end.
        EditionDetailContraintesPrincipalesMontant(Vhm, Mhm, dW, LW, Diametre, tWSup, tWInf, sigmaEdSup, sigmaEdInf, DTAB01, DTAB02, DTAB03, DTABE1, DTABE2)
        ' Same stress calculation with the moment set to 0, giving the shear-only stresses that
        ' feed the critical-stress routine on the next line.
        Mod_Verifications.ContraintesPrincipalesMontant(Vhm, 0, dW, LW, Diametre, tWSup, tWInf, sigmaVSup, sigmaVInf)
        EditionDetailContraintesCritiquesMontant(hModule, hMembInf, Diametre, largeurMontant, Alpha, ATeSup, ATeInf, AmWSup, AmWInf, NmSupG, NmSupD, NmInfG, NmInfD, tFSup, tFInf,
            tWSup, tWInf, EYOUNG, Vhm, sigmaVSup, sigmaVInf, sigmaCrSup, sigmaCrInf, DTAB01, DTAB02, DTAB03, DTABE1, DTABE2)

        ' Defaults leave normal design unchanged: no suffix and both multipliers at 1.
        suffixe = ""
        facteurElancement = 1
        coefFy = 1
        If lIncendie Then
            Dim kyTheta As Double = Mod_CalculIncendie.ReductionFy(Temp)
            Dim kETheta As Double = Mod_CalculIncendie.ReductionYoung(Temp)
            ' In fire the slenderness is scaled by sqrt(k_y / k_E); e.g. 0.78 and 0.60 give
            ' sqrt(1.3) ≈ 1.140.
            facteurElancement = Sqrt(kyTheta / kETheta)
            ' The same k_y later scales both the design stress and psi.
            coefFy = kyTheta
            SauteLigne()
            AddLigneNDC(DTAB01 & BlocFEU("REDUCTIONF") & "\T40" & "k" & "\-y,\Sq\s" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetStringInUnit(kyTheta, Enu_TypeVariable.SansDimension, 4, 3, False) & "\T65" & "k" & "\-E,\Sq\s" & "\" & "=" & "\T73" & "=" & "\" & "T76" &
                GetStringInUnit(kETheta, Enu_TypeVariable.SansDimension, 4, 3, False))
            ' Appended to the printed lambda, chi, sigma, psi and kappa symbols so fire values
            ' read as ",fi".
            suffixe = ",fi"
        End If

        ' Xi grows as Alpha approaches 1: Alpha = 1.5 gives 1.5 + 0.00002 / 0.0625 = 1.50032.
        ' Alpha exactly 1 makes the denominator zero, so Xi becomes infinite in Double arithmetic.
        Dim Xi As Double = 1.5 + 0.00002 / (1 - Alpha) ^ 4
        ' Slenderness from Xi·fy over the critical stress; e.g. Xi 1.5, fy 355, sigmaCr 400 give
        ' sqrt(1.331) ≈ 1.154, times the fire multiplier.
        Dim lambdaSup As Double = Sqrt(Xi * FySup / sigmaCrSup) * facteurElancement
        Dim lambdaInf As Double = Sqrt(Xi * FyInf / sigmaCrInf) * facteurElancement
        SauteLigne()
        AddLigneNDC(DTAB01 & BlocELU("DPBSLENDER") & "\T40" & "\Sl\s" & "\-top" & suffixe & "\" & "=" & "\T48" & "=" & "\" & "T51" & Format(lambdaSup, FORMATGAMMA) & "\T65" & "\Sl\s" & "\-bot" & suffixe & "\" & "=" & "\T73" & "=" & "\" & "T76" &
            Format(lambdaInf, FORMATGAMMA))
        AddLigneNDC(DTAB01 & BlocELU("DPBWITH") & "\T40" & "\Sx\s" & "\T48" & "=" & "\T51" & Format(Xi, FORMATGAMMA))

        Dim chiSup As Double
        Dim chiInf As Double
        ' Fire uses the fire reduction curve, which also takes fy; normal design uses curve A with
        ' slenderness alone.
        If lIncendie Then
            chiSup = Mod_CalculIncendie.CourbeReductionFeu(lambdaSup, FySup)
            chiInf = Mod_CalculIncendie.CourbeReductionFeu(lambdaInf, FyInf)
        Else
            chiSup = Mod_Verifications.CourbeReductionA(lambdaSup)
            chiInf = Mod_Verifications.CourbeReductionA(lambdaInf)
        End If
        AddLigneNDC(DTAB01 & BlocELU("DPBREDUCTION") & "\T40" & "\Sc\s" & "\-top" & suffixe & "\" & "=" & "\T48" & "=" & "\" & "T51" & Format(chiSup, FORMATGAMMA) & "\T65" & "\Sc\s" & "\-bot" & suffixe & "\" & "=" & "\T73" & "=" & "\" & "T76" &
            Format(chiInf, FORMATGAMMA))

        ' Design stress is chi·Xi·fy / gammaM1, reduced by k_y in fire; e.g. chi 0.6, Xi 1.5, fy
        ' 355, gammaM1 1.0 give 319.5.
        Dim sigmaRdSup As Double = coefFy * chiSup * Xi * FySup / GammaM1
        Dim sigmaRdInf As Double = coefFy * chiInf * Xi * FyInf / GammaM1
        AddLigneNDC(DTAB01 & BlocELU("DPBSRD") & "\T40" & "\Ss\s" & "\-WRd,top" & suffixe & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetString(sigmaRdSup, Enu_TypeVariable.Pression) & "\T65" & "\Ss\s" & "\-WRd,bot" & suffixe & "\" & "=" & "\T73" & "=" & "\" & "T76" &
            GetString(sigmaRdInf, Enu_TypeVariable.Pression))

        ' psi compares the tee plastic moment with the larger end shear times the spacing; e.g.
        ' 20e6 / (600 × 50000) ≈ 0.667. Zero shear at both ends divides by zero.
        Dim psiSup As Double = coefFy * MplRdSup / (Entraxe * Max(Abs(VmSupG), Abs(VmSupD)))
        Dim psiInf As Double = coefFy * MplRdInf / (Entraxe * Max(Abs(VmInfG), Abs(VmInfD)))
        ' Reserve factor kappa is read from psi for each tee separately.
        Dim kappaSup As Double = Mod_Verifications.KappaReserveFlambementMontant(psiSup)
        Dim kappaInf As Double = Mod_Verifications.KappaReserveFlambementMontant(psiInf)
        AddLigneNDC(DTAB01 & BlocELU("DPBMPLRDTE") & "\T40" & "M" & "\-plRd,Te,top" & "\" & "=" & "\T48" & "=" & "\" & "T51" & GetString(MplRdSup, Enu_TypeVariable.Moment) & "\T65" & "M" & "\-plRd,Te,bot" & "\" & "=" & "\T73" & "=" & "\" & "T76" &
            GetString(MplRdInf, Enu_TypeVariable.Moment))
        AddLigneNDC(DTAB01 & BlocELU("DPBPSI") & "\T40" & "\Sy\s" & "\-top" & suffixe & "\" & "=" & "\T48" & "=" & "\" & "T51" & Format(psiSup, FORMATGAMMA) & "\T65" & "\Sy\s" & "\-bot" & suffixe & "\" & "=" & "\T73" & "=" & "\" & "T76" &
            Format(psiInf, FORMATGAMMA))
        AddLigneNDC(DTAB01 & BlocELU("DPBRESERVE") & "\T40" & "\Sk\s" & "\-top" & suffixe & "\" & "=" & "\T48" & "=" & "\" & "T51" & Format(kappaSup, FORMATGAMMA) & "\T65" & "\Sk\s" & "\-bot" & suffixe & "\" & "=" & "\T73" & "=" & "\" & "T76" &
            Format(kappaInf, FORMATGAMMA))

        ' Utilisation is the acting stress over kappa times the design stress, one ratio per tee.
        Dim tauxSup As Double = sigmaEdSup / (kappaSup * sigmaRdSup)
        Dim tauxInf As Double = sigmaEdInf / (kappaInf * sigmaRdInf)
        AddLigneNDC(DTAB01 & BlocELU("DPBCHECK") & "\T40" & "\SG\s" & "\-b,top" & "\" & "=" & "\T48" & "=" & "\" & "T51" & Format(tauxSup, FORMATGAMMA) & "\T65" & "\SG\s" & "\-b,bot" & "\" & "=" & "\T73" & "=" & "\" & "T76" &
            Format(tauxInf, FORMATGAMMA))
    End Sub

    ''' <summary>
    ''' Steel (non-composite) entry point: prints the title and combination, combines the load
    ''' cases, then reads the tee data either from the real geometry or from an equivalent symmetric
    ''' module before calling EditionCheckStabiliteUnMontant.
    ''' </summary>
    Public Sub EditionDetailStabiliteMontant(ByVal MyBeam As Cls_Beam, ByVal iVerif As Integer, ByVal CoefComb As List(Of Double)(), ByVal iCasDeb As Integer, ByVal iCasFin As Integer,
    ByVal iPost As Integer, ByVal iComb As Integer, ByVal SymbolU As String, ByVal lIncendie As Boolean, ByVal Temp As Double)

        Dim gammaM0 As Double
        Dim gammaM1 As Double
        ' Fire replaces both partial factors with the single fire factor; only gammaM1 is passed
        ' on.
        If lIncendie Then
            gammaM0 = MyBeam.Gamma.GammaMFeu
            gammaM1 = MyBeam.Gamma.GammaMFeu
        Else
            gammaM0 = MyBeam.Gamma.GammaM0
            gammaM1 = MyBeam.Gamma.GammaM1
        End If
        ' Post number is printed as given; iPost is 1-based, so the openings on either side are
        ' iPost - 1 and iPost.
        AddTitre(3, BlocELU("DETPOSTBUCK") & " " & Format(iPost, "0"), 4)
        If lIncendie Then
            EditionTemperatureDetaillee(Temp, "\Sq\s")
        End If

        Dim normaux(,) As Double = Nothing
        Dim tranchants(,) As Double = Nothing
        Dim fyInf As Double
        Dim fySup As Double
        Dim lGeometrieReelle As Boolean
        Dim lCharges() As Boolean = Nothing
        Dim moments() As Double = Nothing

        AddLigneNDC(DTAB01 & BlocELU("COMBINATION") & " " & SymbolU & Format(iComb + 1, "0"))
        ' And binds tighter than Or, so this is true for Type 1 whatever iVerif is, or for Type 5
        ' only when iVerif is 1.
        lGeometrieReelle = MyBeam.Type = 1 Or MyBeam.Type = 5 And iVerif = 1
        MyBeam.ChargementsDefinis(lCharges)
        MyBeam.LimitesFy(fySup, fyInf)
        ' Fills moments, tranchants and normaux for combination iComb over load cases iCasDeb to
        ' iCasFin, restricted to the cases flagged in lCharges.
        Mod_Calculs.CombineMNV(CoefComb(iComb), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, iCasDeb, iCasFin, lCharges, moments, tranchants, normaux)
        If lGeometrieReelle Then
            Dim ATeInf As Double
            Dim ATeSup As Double
            Dim AvInf As Double
            Dim AvSup As Double
            Dim dGInf As Double
            Dim dGSup As Double
            Dim MplInf As Double
            Dim MplSup As Double
            Dim hauteur As Double = MyBeam.HauteurOri
            Dim hMembInf As Double = MyBeam.HMembInfOri
            ' Tee properties are read at index iPost - 1, the opening on the left of the post.
            MyBeam.AiresCisaillees(iPost - 1, AvSup, AvInf)
            MyBeam.CentreGraviteTes(iPost - 1, dGSup, dGInf)
            MyBeam.AiresTes(iPost - 1, ATeSup, ATeInf)
            MyBeam.MomentPlastiqueTes(iPost - 1, lIncendie, MplSup, MplInf)
            ' SecOuv maps an opening to its section index; iPost must be at least 1 and SecOuv
            ' must hold index iPost.
            Dim MEdG As Double = moments(MyBeam.SecOuv(iPost - 1))
            Dim MEdD As Double = moments(MyBeam.SecOuv(iPost))
            ' Shear is read from column 1 at the left opening and column 0 at the right one, and
            ' its sign is flipped; the composite routine reads the same columns without the flip.
            Dim VEdG As Double = -tranchants(MyBeam.SecOuv(iPost - 1), 1)
            Dim VEdD As Double = -tranchants(MyBeam.SecOuv(iPost), 0)
            EditionCheckStabiliteUnMontant(MyBeam.HauteurOri, MyBeam.HMembInfOri, MyBeam.Espacement, MyBeam.Diametre, dGSup, dGInf, ATeSup, ATeInf, AvSup, AvInf,
                MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf,
                MEdG, VEdG, MEdD, VEdD, MplSup, MplInf, EYOUNG, fySup, fyInf, gammaM1, lIncendie, Temp)
        Else
            ' Equivalent module path: both tees come from the top section at depth hauteurEq/2 -
            ' diametreEq/2 (e.g. 300 - 200 = 100), so top and bottom values are equal.
            Dim diametreEq As Double
            Dim hauteurEq As Double
            Dim espacementEq As Double
            Dim caracTe As Double
            Dim aireTe As Double
            Dim zGTe As Double
            Dim param1 As Double = 0
            Dim param2 As Double = 0
            Mod_Verifications.ParametresEquivalentModule(MyBeam, iPost, diametreEq, hauteurEq, espacementEq)
            MyBeam.SectionSup.CaracteristiquesTe(hauteurEq / 2 - diametreEq / 2, param1, param2, caracTe, aireTe, zGTe)
            ' Centroid distance measured from mid-height of the equivalent module.
            Dim dGSupEq As Double = hauteurEq / 2 - zGTe
            Dim dGInfEq As Double = dGSupEq
            Dim ATeSupEq As Double = aireTe
            Dim ATeInfEq As Double = aireTe
            Dim AvSupEq As Double = MyBeam.SectionSup.AireCisailleeTe(hauteurEq / 2 - diametreEq / 2)
            Dim AvInfEq As Double = AvSupEq
            Dim fyAile As Double
            Dim fyAme As Double
            ' Flange and web yield strengths are looked up by their thicknesses, from the newer
            ' steel base or from the older one with the NormeAcier standard.
            If MyBeam.lNewBase Then
                fyAile = MyBeam.SectionSup.AcierNew.LimiteFy(MyBeam.SectionSup.Tf)
                fyAme = MyBeam.SectionSup.AcierNew.LimiteFy(MyBeam.SectionSup.Tw)
            Else
                fyAile = MyBeam.SectionSup.Acier.LimiteFy(NormeAcier, MyBeam.SectionSup.Tf)
                fyAme = MyBeam.SectionSup.Acier.LimiteFy(NormeAcier, MyBeam.SectionSup.Tw)
            End If
            ' The smaller of the two strengths is passed as a third input to the tee plastic
            ' moment.
            Dim fyMin As Double = Min(fyAile, fyAme)
            Dim MplSupEq As Double = MyBeam.SectionSup.MomentPlastiqueTe(hauteurEq / 2 - diametreEq / 2, param1, param2, fyAile, fyAme, fyMin)
            Dim MplInfEq As Double = MplSupEq
            Dim MEdGEq As Double = moments(MyBeam.SecOuv(iPost - 1))
            Dim MEdDEq As Double = moments(MyBeam.SecOuv(iPost))
            Dim VEdGEq As Double = -tranchants(MyBeam.SecOuv(iPost - 1), 1)
            Dim VEdDEq As Double = -tranchants(MyBeam.SecOuv(iPost), 0)
            ' Bottom chord height is passed as half the module height, matching the symmetric tees
            ' built above.
            EditionCheckStabiliteUnMontant(hauteurEq, hauteurEq / 2, espacementEq, diametreEq, dGSupEq, dGInfEq, ATeSupEq, ATeInfEq, AvSupEq, AvInfEq,
                MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf,
                MEdGEq, VEdGEq, MEdDEq, VEdDEq, MplSupEq, MplInfEq, EYOUNG, fySup, fyInf, gammaM1, lIncendie, Temp)
        End If
    End Sub

    ''' <summary>
    ''' Composite entry point: builds slab dimensions and composite plastic moments at the openings,
    ''' distributes moments into chord axial forces, picks the forces and slab resistances beside
    ''' post iPost, then calls EditionCheckStabiliteUnMontantMixte.
    ''' </summary>
    Public Sub EditionDetailStabiliteMontantMixte(ByVal MyBeam As Cls_Beam, ByVal CoefComb As List(Of Double)(), ByVal iCasDeb As Integer, ByVal iCasFin As Integer,
    ByVal iPost As Integer, ByVal iComb As Integer, ByVal SymbolU As String, ByVal lIncendie As Boolean, ByVal Temp As Double)

        Dim ATeInf As Double
        Dim ATeSup As Double
        Dim Av0Inf As Double
        Dim Av0Sup As Double
        Dim gammaM0 As Double
        Dim gammaM1 As Double
        Dim gammaC As Double
        Dim gammaV1 As Double
        Dim gammaV2 As Double
        ' Fire swaps in the fire factors for steel, concrete and the two shear factors; normal
        ' design asks the beam for gammaV(1) and gammaV(2).
        If lIncendie Then
            gammaM0 = MyBeam.Gamma.GammaMFeu
            gammaM1 = MyBeam.Gamma.GammaMFeu
            gammaC = MyBeam.Gamma.GammaCFeu
            gammaV1 = MyBeam.Gamma.GammaVFeu
            gammaV2 = MyBeam.Gamma.GammaVFeu
        Else
            gammaM0 = MyBeam.Gamma.GammaM0
            gammaM1 = MyBeam.Gamma.GammaM1
            gammaC = MyBeam.Gamma.GammaC
            gammaV1 = MyBeam.GetGammaV(1)
            gammaV2 = MyBeam.GetGammaV(2)
        End If
        AddTitre(3, BlocELU("DETPOSTBUCK") & " " & Format(iPost, "0"), 4)
        If lIncendie Then
            EditionTemperatureDetaillee(Temp, "\Sq\s")
        End If

        Dim dGInf As Double
        Dim dGInfOuv() As Double
        Dim dGSup As Double
        Dim dGSupOuv() As Double
        Dim epaisseurDalle As Double
        Dim hauteurDalle() As Double = Nothing
        Dim normaux(,) As Double = Nothing
        Dim tranchants(,) As Double = Nothing
        Dim fyInf As Double
        Dim fySup As Double
        Dim largeurDalle As Double
        Dim largeurDalleOuv() As Double = Nothing
        Dim lCharges() As Boolean = Nothing
        Dim MEdD As Double
        Dim MEdG As Double
        Dim moments() As Double = Nothing
        Dim MplOuvertures() As Double = Nothing
        Dim MplInf As Double
        Dim MplSup As Double
        Dim MplTeSupMixte() As Double = Nothing
        Dim repartition() As Double = Nothing
        Dim effortsInf(,) As Double = Nothing
        Dim NmInfD As Double
        Dim NmInfG As Double
        Dim effortsSup(,) As Double = Nothing
        Dim NmSupD As Double
        Dim NmSupG As Double
        Dim paramOuv1() As Double = Nothing
        Dim paramOuv2() As Double = Nothing
        Dim paramOuv3() As Double = Nothing
        Dim VEdD As Double
        Dim VEdG As Double
        Dim VRdDalleD As Double
        Dim VRdDalleG As Double
        Dim iOuv As Integer

        AddLigneNDC(DTAB01 & BlocELU("COMBINATION") & " " & SymbolU & Format(iComb + 1, "0"))
        MyBeam.ChargementsDefinis(lCharges)
        MyBeam.LimitesFy(fySup, fyInf)
        Mod_Calculs.CombineMNV(CoefComb(iComb), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, iCasDeb, iCasFin, lCharges, moments, tranchants, normaux)
        ' Fills largeurDalleOuv and hauteurDalle, which the next call needs for the composite
        ' plastic moments per opening.
        Mod_ProprietesSections.InitialiseDimensionsDalle(MyBeam, gammaM0, gammaC, gammaV1, gammaV2, largeurDalleOuv, hauteurDalle)
        Mod_Verifications.MomentsPlastiquesOuverturesMixtes(MyBeam, largeurDalleOuv, hauteurDalle, gammaM0, gammaC, MplOuvertures, paramOuv1, paramOuv2, paramOuv3, False)
        ' Arrays sized to one entry per opening and filled with tee centroid distances before
        ' RepartitionMixte reads them.
        dGSupOuv = New Double(MyBeam.Ouvertures.Count - 1) {}
        dGInfOuv = New Double(MyBeam.Ouvertures.Count - 1) {}
        For iOuv = 0 To MyBeam.Ouvertures.Count - 1
            MyBeam.CentreGraviteTes(iOuv, dGSupOuv(iOuv), dGInfOuv(iOuv))
        Next
        ' Fills effortsSup and effortsInf with chord axial forces, two columns per opening, read
        ' below at iPost - 1 column 1 and iPost column 0.
        Mod_Verifications.RepartitionMixte(MyBeam, moments, MplOuvertures, paramOuv1, paramOuv2, paramOuv3, dGSupOuv, dGInfOuv, effortsSup, effortsInf, repartition)
        ' Tee areas, centroids and steel plastic moments come from opening 0 whatever iPost is.
        MyBeam.AiresCisaillees(0, Av0Sup, Av0Inf)
        MyBeam.CentreGraviteTes(0, dGSup, dGInf)
        MyBeam.AiresTes(0, ATeSup, ATeInf)
        MyBeam.MomentPlastiqueTes(0, lIncendie, MplSup, MplInf)
        Mod_ProprietesSections.MomentsPlastiquesTeSupMixtes(MyBeam, gammaM0, gammaC, MplTeSupMixte)
        ' The top-tee moment is replaced by the smaller composite value of the two openings beside
        ' the post; the bottom one keeps the steel value from above.
        MplSup = Min(MplTeSupMixte(iPost - 1), MplTeSupMixte(iPost))
        MEdG = moments(MyBeam.SecOuv(iPost - 1))
        MEdD = moments(MyBeam.SecOuv(iPost))
        VEdG = tranchants(MyBeam.SecOuv(iPost - 1), 1)
        VEdD = tranchants(MyBeam.SecOuv(iPost), 0)
        NmSupG = effortsSup(iPost - 1, 1)
        NmSupD = effortsSup(iPost, 0)
        NmInfG = effortsInf(iPost - 1, 1)
        NmInfD = effortsInf(iPost, 0)
        ' Slab shear resistance is taken separately at the left and right openings and later caps
        ' the slab share on each side.
        VRdDalleG = Mod_Verifications.VRdDalleOuvertures(MyBeam, iPost - 1, gammaC)
        VRdDalleD = Mod_Verifications.VRdDalleOuvertures(MyBeam, iPost, gammaC)
        epaisseurDalle = MyBeam.Dalle.EpaisseurResistante()
        largeurDalle = MyBeam.Dalle.LargeurParticipanteTranchant(MyBeam.LargeurParticipanteDispo(True), MyBeam.LargeurParticipanteDispo(False))
        ' Equivalence coefficient doubled before dividing the slab area.
        Dim coefEquivalence As Double = 2 * MyBeam.Dalle.Beton.CoefficientEquivalence(True)
        ' Slab shear area in steel terms: thickness × participating width / coefficient; e.g. 100
        ' × 1500 / 14 ≈ 10714.
        Dim AvDalle As Double = epaisseurDalle * largeurDalle / coefEquivalence
        EditionCheckStabiliteUnMontantMixte(MyBeam.HauteurOri, MyBeam.HMembInfOri, MyBeam.Espacement, MyBeam.Diametre, dGSup, dGInf, ATeSup, ATeInf, Av0Sup, Av0Inf, AvDalle,
            MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf,
            MEdG, VEdG, MEdD, VEdD, VRdDalleG, VRdDalleD, MplSup, MplInf, NmSupG, NmSupD, NmInfG, NmInfD, EYOUNG, fySup, fyInf, gammaM1, lIncendie, Temp)
    End Sub

#End Region

End Module
