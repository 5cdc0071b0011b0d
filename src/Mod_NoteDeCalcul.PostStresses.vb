Imports LorlaZo.Mod_Declarations
Imports LorlaZo.Enu_StatutMenu
Imports LorlaZo.Cls_NoteDeCalcul

Partial Module Mod_NoteDeCalcul


    ''' <summary>
    ''' Builds one load-combination line such as "Symbol+Indice = c1 S1 + c2 S2". Only loads
    ''' with a non-zero coefficient that are flagged in lDefini are written. CoefComb and
    ''' lDefini must hold at least MyBeam.Chargements.Count entries. Example: Symbol "G", Indice
    ''' 2, coefficients {1.35, 0, -1.5}, symbols A, B, C gives "G2 = 1.35 A - 1.50 C" after the
    ''' prefix. If every term is skipped, the line ends at " = ".
    ''' </summary>
    Private Function ChaineCombinaison(MyBeam As Cls_Beam, lDefini() As Boolean, CoefComb As List(Of Double), lGras As Boolean, Symbol As String, Indice As Integer) As String
        Dim MyString As String

        Dim lFirst As Boolean
        Dim Signe As String
        Dim Valeur As String
        Dim I As Integer

        MyString = DTAB02 & Symbol & CStr(Indice) & " = "
        lFirst = True
        For I = 0 To MyBeam.Chargements.Count - 1
            ' The loop is bounded by the load count, not by CoefComb, so a shorter coefficient
            ' list throws.
            If (CoefComb(I) <> 0) And (lDefini(I)) Then
                If CoefComb(I) < 0 Then
                    ' The first written term gets no leading space or "+", which keeps "= -
                    ' 1.50 C" instead of "=  - ...".
                    If lFirst Then
                        Signe = "- "
                    Else
                        Signe = " - "
                    End If
                Else
                    If lFirst Then
                        Signe = ""
                    Else
                        Signe = " + "
                    End If
                End If
                ' The sign is already in Signe, so the magnitude is printed with two decimals.
                Valeur = Format(Math.Abs(CoefComb(I)), "0.00")
                MyString = MyString & Signe & Valeur & " " & MyBeam.Chargements(I).Symbole
                lFirst = False
            End If
        Next

        ' The \G ... \g pair is wrapped around the whole line, tab prefix included.
        If lGras Then
            MyString = "\G" & MyString & "\g"
        End If

        Return MyString
    End Function

    ''' <summary>
    ''' Scans every installed printer for the exact name "Microsoft Print to PDF" and shows
    ''' BtnExportPDF only when one is found. The loop does not stop at the first match, which
    ''' only costs extra iterations.
    ''' </summary>
    Public Sub VerificationExportPDF()
        Dim PrintersName As Printing.PrinterSettings.StringCollection
        Dim PDFAvailable As Boolean
        Dim I As Integer

        PrintersName = Drawing.Printing.PrinterSettings.InstalledPrinters
        PDFAvailable = False
        For I = 0 To PrintersName.Count - 1
            If PrintersName(I) = "Microsoft Print to PDF" Then
                PDFAvailable = True
            End If
        Next

        Frm_NoteCalcul.BtnExportPDF.Visible = PDFAvailable
    End Sub

    ''' <summary>
    ''' Starts a new page, prints the level-1 title, then four disclaimer paragraphs enclosed
    ''' between the "\I" and "\i" lines. All the texts come from Bloc.
    ''' </summary>
    Private Sub EditionDisclaimerNEW()
        SautePage()
        SauteLigne()

        AddTitre(1, Bloc("DISCLAIMER1"))
        SauteLigne()

        AddLigneNDC("\I")
        AddLigneNDC("\JUY\10\10\" & Bloc("DISCLAIMER2"))
        AddLigneNDC("\JUY\10\10\" & Bloc("DISCLAIMER3"))
        AddLigneNDC("\JUY\10\10\" & Bloc("DISCLAIMER4"))
        AddLigneNDC("\JUY\10\10\" & Bloc("DISCLAIMER5"))
        AddLigneNDC("\i")

    End Sub
    ''' <summary>
    ''' Computes the bending stresses at the top and bottom of the web post and returns them
    ''' through SigmaWSup and SigmaWInf. EditionDetailContraintesCritiquesMontant then uses
    ''' them, so this must run first. Each moment is Vhm·dW ∓ Mhm. The stress is |6M /
    ''' (LargW²·tW·(1 − 4(dW/Diametre)²))| divided by 1,000,000. Example: Vhm = 10, dW = 0.1,
    ''' Mhm = 0.5 gives MSup = 0.5 and MInf = 1.5. The bracket stays positive only while |dW|
    ''' &lt; Diametre/2.
    ''' </summary>
    Private Sub EditionDetailContraintesPrincipalesMontant(Vhm As Double, Mhm As Double, dW As Double, LargW As Double, Diametre As Double, tWSup As Double, tWInf As Double, ByRef SigmaWSup As Double, ByRef SigmaWInf As Double, TAB01 As String, TAB02 As String, TAB03 As String, TABE1 As String, TABE2 As String)
        Const KILO2kN As Double = 1000000
        Dim MSup As Double, MInf As Double

        MSup = Vhm * dW - Mhm
        MInf = Vhm * dW + Mhm
        SigmaWSup = Math.Abs(6 * MSup / (LargW ^ 2 * tWSup * (1 - 4 * (dW / Diametre) ^ 2)) / KILO2kN)
        SigmaWInf = Math.Abs(6 * MInf / (LargW ^ 2 * tWInf * (1 - 4 * (dW / Diametre) ^ 2)) / KILO2kN)
        AddLigneNDC(TAB01 & BlocELU("DPBMSCR") & TAB02 & "M\-cEd,top\=" & TABE1 & GetString(MSup, Enu_TypeVariable.Moment) & TAB03 & "M\-cEd,bot\=" & TABE2 & GetString(MInf, Enu_TypeVariable.Moment))
        AddLigneNDC(TAB01 & BlocELU("DPBSIGP") & TAB02 & "\Ss\s\-W,top\=" & TABE1 & GetString(SigmaWSup, Enu_TypeVariable.Pression) & TAB03 & "\Ss\s\-W,bot\=" & TABE2 & GetString(SigmaWInf, Enu_TypeVariable.Pression))
    End Sub
    ''' <summary>
    ''' Derives the critical stresses of the web post from shear and axial stability. It returns
    ''' them through SigmaCrSup and SigmaCrInf by scaling the stresses from
    ''' EditionDetailContraintesPrincipalesMontant.
    ''' </summary>
    Private Sub EditionDetailContraintesCritiquesMontant(hModule As Double, hMembInf As Double, Diametre As Double, wMontant As Double, Alpha As Double, ATeSup As Double, ATeInf As Double, AmWSup As Double, AmWInf As Double, NmSupG As Double, NmSupD As Double, NmInfG As Double, NmInfD As Double, tFSup As Double, tFInf As Double, tWSup As Double, tWInf As Double, EYoung As Double, Vhm As Double, SigmaWSup As Double, SigmaWInf As Double, ByRef SigmaCrSup As Double, ByRef SigmaCrInf As Double, TAB01 As String, TAB02 As String, TAB03 As String, TABE1 As String, TABE2 As String)
        Dim BetaSup As Double, BetaInf As Double, C1Sup As Double, C1Inf As Double, C12Sup As Double, C12Inf As Double, CZSup As Double, CZInf As Double
        Dim ZSup As Double, ZInf As Double, VMdlRdSup As Double, VMdlRdInf As Double, NcrSup As Double, NcrInf As Double
        Dim NEdSup As Double, NEdInf As Double

        ' Lever arms of each side: the chord height minus its flange thickness.
        ZSup = hModule - hMembInf - tFSup
        ZInf = hMembInf - tFInf
        ' Each side takes the share AmW/ATe of the chord normal force returned by
        ' EffortNormalModule for its left and right values.
        NEdSup = (AmWSup / ATeSup) * EffortNormalModule(NmSupG, NmSupD)
        NEdInf = (AmWInf / ATeInf) * EffortNormalModule(NmInfG, NmInfD)
        VMdlRdSup = EffortTranchantCritiqueMontant(Alpha, tWSup, ZSup, wMontant, Diametre, EYoung)
        VMdlRdInf = EffortTranchantCritiqueMontant(Alpha, tWInf, ZInf, wMontant, Diametre, EYoung)
        NcrSup = EffortNormalCritiqueMontant(Alpha, tWSup, ZSup, wMontant, Diametre, EYoung)
        NcrInf = EffortNormalCritiqueMontant(Alpha, tWInf, ZInf, wMontant, Diametre, EYoung)
        ' A negative NEd counts at half weight in the interaction sum, a non-negative one at
        ' full weight. The shear term always uses |Vhm|.
        If NEdSup >= 0 Then
            CZSup = (Math.Abs(Vhm) / VMdlRdSup) + (NEdSup / NcrSup)
        Else
            CZSup = (Math.Abs(Vhm) / VMdlRdSup) + (0.5 * NEdSup / NcrSup)
        End If
        If NEdInf >= 0 Then
            CZInf = (Math.Abs(Vhm) / VMdlRdInf) + (NEdInf / NcrInf)
        Else
            CZInf = (Math.Abs(Vhm) / VMdlRdInf) + (0.5 * NEdInf / NcrInf)
        End If
        ' When the interaction sum is not above OneEpsilon, the coefficient is set to 0 rather
        ' than 1/CZ, which avoids dividing by a near-zero or negative sum.
        If CZSup > OneEpsilon Then
            C1Sup = 1 / CZSup
        Else
            C1Sup = 0
        End If
        If CZInf > OneEpsilon Then
            C1Inf = 1 / CZInf
        Else
            C1Inf = 0
        End If
        ' C12Sup combines both sides as 2ab/(a+b). Example: C1Sup = 2 and C1Inf = 1 give 4/3.
        ' When neither sum passes OneEpsilon, C12Sup keeps its default 0, so both β and both
        ' critical stresses become 0.
        If (CZSup > OneEpsilon) And (CZInf > OneEpsilon) Then
            C12Sup = (2 * C1Sup * C1Inf) / (C1Sup + C1Inf)
        ElseIf CZSup > OneEpsilon Then
            C12Sup = C1Sup
        ElseIf CZInf > OneEpsilon Then
            C12Sup = C1Inf
        End If
        ' The combined C12Sup serves as the lower bound for both sides. With the example
        ' above, BetaSup = 2 and BetaInf = 4/3.
        BetaSup = Math.Max(C1Sup, C12Sup)
        BetaInf = Math.Max(C1Inf, C12Sup)
        SigmaCrSup = BetaSup * SigmaWSup
        SigmaCrInf = BetaInf * SigmaWInf

        SauteLigne()
        AddLigneNDC(TAB01 & BlocELU("DPBFORCESCR") & TAB02 & "V\-hCr,top\=" & TABE1 & GetString(VMdlRdSup, Enu_TypeVariable.Force) & TAB03 & "V\-hCr,bot\=" & TABE2 & GetString(VMdlRdInf, Enu_TypeVariable.Force))
        AddLigneNDC(TAB02 & "N\-mCr,top\=" & TABE1 & GetString(NcrSup, Enu_TypeVariable.Force) & TAB03 & "N\-mCr,bot\=" & TABE2 & GetString(NcrInf, Enu_TypeVariable.Force))
        AddLigneNDC(TAB01 & BlocELU("DPBCOEFCR") & TAB02 & "\Sb\s\-Cr,top\=" & TABE1 & Format(C1Sup, FORMATGAMMA) & TAB03 & "\Sb\s\-Cr,bot\=" & TABE2 & Format(C1Inf, FORMATGAMMA))
        AddLigneNDC(TAB02 & "\Sa\s\-Cr,top\=" & TABE1 & Format(BetaSup, FORMATGAMMA) & TAB03 & "\Sa\s\-Cr,bot\=" & TABE2 & Format(BetaInf, FORMATGAMMA))
        AddLigneNDC(TAB01 & BlocELU("DPBSIGMACR") & TAB02 & "\Ss\s\-Cr,top\=" & TABE1 & GetStringInUnit(SigmaCrSup, Enu_TypeVariable.Pression, 4, 3, True) & TAB03 & "\Ss\s\-Cr,bot\=" & TABE2 & GetStringInUnit(SigmaCrInf, Enu_TypeVariable.Pression, 4, 3, True))
    End Sub
    ''' <summary>
    ''' Prints the geometry, strengths and actions of one web post between two openings. It
    ''' splits the chord forces on the left and right sides, derives the post shear VFl and
    ''' moment MFl, and passes everything on to EditionDetailleStabiliteMontantCommun.
    ''' </summary>
    Private Sub EditionCheckStabiliteUnMontant(hModule As Double, hMembInf As Double, Entraxe As Double, Diametre As Double, dGSup As Double, dGInf As Double, ATeSup As Double, ATeInf As Double, Av0Sup As Double, Av0Inf As Double, tWSup As Double, tWInf As Double, bFSup As Double, bFInf As Double, tFSup As Double, tFInf As Double, MEdG As Double, VEdG As Double, MEdD As Double, VEdD As Double, MplRdSup As Double, MplRdInf As Double, EYoung As Double, FySup As Double, FyInf As Double, GammaM1 As Double, lIncendie As Boolean, Temp As Double)
        Dim Alpha As Double, dGTot As Double
        Dim ShearCoef As Double, Gam0 As Double
        Dim ZSup As Double, ZInf As Double
        Dim FSupI As Double, FInfI As Double, FSupII As Double, FInfII As Double, VFl As Double, MFl As Double
        Dim AFTeSup As Double, AFTeInf As Double
        Dim nEdSup As Double, nEdInf As Double
        Dim NmlDSup As Double, NmlDInf As Double

        Alpha = Entraxe / Diametre
        ' The literals carry the F suffix, so this bracket is evaluated in Single precision
        ' before the Double division.
        Gam0 = 1 / (9.48F - 4.84F * Alpha)
        ZSup = hMembInf - Diametre / 2
        ZInf = hModule - hMembInf - Diametre / 2
        ' The share of the shear given to the top labels. It lies between 0 and 1 for positive
        ' areas and equals 0.5 when Av0Sup = Av0Inf.
        ShearCoef = (Av0Sup ^ Gam0) / ((Av0Inf ^ Gam0) + (Av0Sup ^ Gam0))

        ' Tee area less the flange rectangle bF·tF, passed to the common stability routine.
        AFTeSup = ATeSup - bFSup * tFSup
        AFTeInf = ATeInf - bFInf * tFInf

        AddLigneNDC(DTAB01 & BlocELU("DPBDIAMETER") & "\T40a\-0\=\T48=\T51" & GetString(Diametre, Enu_TypeVariable.Dimension))
        AddLigneNDC(DTAB01 & BlocELU("DPBSPACING") & "\T40e\T48=\T51" & GetString(Entraxe, Enu_TypeVariable.Dimension) & "\T65\Sa\s = e / a\-0\=\T73=\T76" & Format(Alpha, "0.00"))
        AddLigneNDC(DTAB01 & BlocELU("DPBHEIGHT") & "\T40H\-t\=\T48=\T51" & GetString(hModule, Enu_TypeVariable.Dimension))
        AddLigneNDC(DTAB01 & BlocELU("DPBCHORDHEIGTHS") & "\T40h\-m,top\=\T48=\T51" & GetString(hModule - hMembInf, Enu_TypeVariable.Dimension) & "\T65h\-m,bot\=\T73=\T76" & GetString(hMembInf, Enu_TypeVariable.Dimension))
        ' The value printed as top tee height is ZInf (hModule − hMembInf − Diametre/2), and
        ' the bottom one is ZSup.
        AddLigneNDC(DTAB01 & BlocELU("DPBHEIGHTTEE") & "\T40h\-Te,top\=\T48=\T51" & GetString(ZInf, Enu_TypeVariable.Dimension) & "\T65h\-Te,bot\=\T73=\T76" & GetString(ZSup, Enu_TypeVariable.Dimension))
        AddLigneNDC(DTAB01 & BlocELU("DPBTEEG") & "\T40d\-G,top\=\T48=\T51" & GetString(dGSup, Enu_TypeVariable.Dimension) & "\T65d\-G,bot\=\T73=\T76" & GetString(dGInf, Enu_TypeVariable.Dimension))
        AddLigneNDC("\T16d\-G\= = d\-G,top\= + d\-G,bot\=\T40d\-G\=\T48=\T51" & GetString(dGSup + dGInf, Enu_TypeVariable.Dimension))
        AddLigneNDC(DTAB01 & BlocELU("DPBTEEA") & "\T40A\-0,top\=\T48=\T51" & GetString(ATeSup, Enu_TypeVariable.AireDimension) & "\T65A\-0,bot\=\T73=\T76" & GetString(ATeInf, Enu_TypeVariable.AireDimension))
        AddLigneNDC(DTAB01 & BlocELU("DPBSHEARAREA") & "\T40A\-v0,top\=\T48=\T51" & GetString(Av0Sup, Enu_TypeVariable.AireDimension) & "\T65A\-v0,bot\=\T73=\T76" & GetString(Av0Inf, Enu_TypeVariable.AireDimension))

        SauteLigne()

        AddLigneNDC(DTAB01 & BlocELU("DPBFY") & "\T40f\-y,top\=\T48=\T51" & GetString(FySup, Enu_TypeVariable.Pression) & "\T65f\-y,bot\=\T73=\T76" & GetString(FyInf, Enu_TypeVariable.Pression))

        SauteLigne()

        AddLigneNDC(DTAB01 & BlocELU("DPBSHEARF") & "\T40V\-Ed,l\=\T48=\T51" & GetString(VEdG, Enu_TypeVariable.Force) & "\T65V\-Ed,r\=\T73=\T76" & GetString(VEdD, Enu_TypeVariable.Force))
        AddLigneNDC(DTAB01 & BlocELU("DPBMOMENTS") & "\T40M\-Ed,l\=\T48=\T51" & GetString(MEdG, Enu_TypeVariable.Moment) & "\T65M\-Ed,r\=\T73=\T76" & GetString(MEdD, Enu_TypeVariable.Moment))
        AddLigneNDC(DTAB01 & BlocELU("DPBSHEARPARAM") & "\T40\Sh\s\T48=\T51" & Format(Gam0, FORMATGAMMA) & "\T65k\-Av\=\T73=\T76" & Format(ShearCoef, FORMATGAMMA))
        dGTot = dGSup + dGInf
        ' The chord axial forces form an equal and opposite pair, M / (dGSup + dGInf).
        ' Example: MEdG = 200 and dGTot = 0.4 give +500 and −500. A zero dGTot makes them
        ' infinite.
        nEdSup = MEdG / dGTot
        nEdInf = -nEdSup
        NmlDSup = MEdD / dGTot
        NmlDInf = -NmlDSup
        FSupI = (1 - ShearCoef) * VEdG
        FInfI = ShearCoef * VEdG
        FSupII = (1 - ShearCoef) * VEdD
        FInfII = ShearCoef * VEdD

        SauteLigne()

        AddLigneNDC(DTAB01 & BlocELU("DPBNCHORD") & "\T40N\-m,ltop\=\T48=\T51" & GetString(nEdSup, Enu_TypeVariable.Force) & "\T65N\-m,lbot\=\T73=\T76" & GetString(nEdInf, Enu_TypeVariable.Force))
        AddLigneNDC("\T40N\-m,rtop\=\T48=\T51" & GetString(NmlDSup, Enu_TypeVariable.Force) & "\T65N\-m,rbot\=\T73=\T76" & GetString(NmlDInf, Enu_TypeVariable.Force))
        AddLigneNDC(DTAB01 & BlocELU("DPBVCHORD") & "\T40V\-m,ltop\=\T48=\T51" & GetString(FInfI, Enu_TypeVariable.Force) & "\T65V\-m,lbot\=\T73=\T76" & GetString(FSupI, Enu_TypeVariable.Force))
        AddLigneNDC("\T40V\-m,rtop\=\T48=\T51" & GetString(FInfII, Enu_TypeVariable.Force) & "\T65V\-m,rbot\=\T73=\T76" & GetString(FSupII, Enu_TypeVariable.Force))

        ' The post shear is the jump in the top chord force from left to right. The moment
        ' subtracts VFl·dGInf from the mean bottom shear acting over the spacing. Example: VEd
        ' = 100 on both sides, ShearCoef = 0.5, Entraxe = 0.5, forces 500 then 600, dGInf =
        ' 0.2 give VFl = 100 and MFl = 25 − 20 = 5.
        VFl = NmlDSup - nEdSup
        MFl = (FSupII + FSupI) * Entraxe / 2 - VFl * dGInf

        AddLigneNDC(DTAB01 & BlocELU("DPBFPOST") & "\T40V\-hm\=\T48=\T51" & GetString(VFl, Enu_TypeVariable.Force) & "\T65M\-hm\=\T73=\T76" & GetString(MFl, Enu_TypeVariable.Moment))

        ' The argument order here must match the parameter list of
        ' EditionDetailleStabiliteMontantCommun exactly, since all the values are Double and a
        ' swap would not be caught.
        EditionDetailleStabiliteMontantCommun(hModule, hMembInf, Diametre, Entraxe, Alpha, FySup, FyInf, ATeSup, ATeInf, AFTeSup, AFTeInf, MFl, VFl, GammaM1, nEdSup, NmlDSup, nEdInf, NmlDInf, FInfI, FInfII, FSupI, FSupII, MplRdSup, MplRdInf, tWSup, tWInf, tFSup, tFInf, lIncendie, Temp)

    End Sub


End Module
