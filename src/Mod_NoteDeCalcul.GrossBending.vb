Imports System.Math
Partial Module Mod_NoteDeCalcul

    ''' <summary>
    ''' Writes the bending check for the steel section on its own. It first picks the governing
    ''' axial force and prints the internal forces. Classification then writes its own detail lines
    ''' and returns the class, which selects one of three methods: plastic moment for class 1 and 2,
    ''' elastic fibre stresses for class 3, effective properties for class 4. The composite routine
    ''' also calls this for hogging moments, passing its CoefGammaM as GammaM0.
    ''' </summary>
    Public Sub EditionCheckFlexionSectionBrute(ByVal hMembSup As Double, ByVal hMembInf As Double, _
                                               ByVal BfSup As Double, ByVal BfInf As Double, _
                                               ByVal TfSup As Double, ByVal TfInf As Double, _
                                               ByVal TwSup As Double, ByVal TwInf As Double, _
                                               ByVal RcSup As Double, ByVal RcInf As Double, _
                                               ByVal FySup As Double, ByVal FyInf As Double, _
                                               ByVal lTemp As Boolean, ByVal MyTemp As Double, _
                                               ByVal kyTemp As Double, ByVal kyTempCl4 As Double, _
                                               ByVal GammaM0 As Double, _
                                               ByVal MEd As Double, ByVal NEdG As Double, ByVal NEdD As Double)

        ' Kn multiplies the axial force in every stress formula below, so ConventionTraction
        ' decides which sign of h counts as tension.
        Dim Kn As Double = ConventionTraction()
        Dim kySig As Double, kySigCl4 As Double

        ' Outside fire conditions both reduction factors are 1, so they leave the resistances
        ' unchanged. kyTempCl4 only takes effect in the class 4 branch.
        If lTemp Then
            kySig = kyTemp : kySigCl4 = kyTempCl4
        Else
            kySig = 1 : kySigCl4 = 1
        End If

        Dim h As Double
        ' Keeps whichever axial force is larger in magnitude, with its sign. For example, NEdG =
        ' -50 and NEdD = 30 gives h = -50. On equal magnitudes NEdD is kept.
        If Abs(NEdG) > Abs(NEdD) Then
            h = NEdG
        Else
            h = NEdD
        End If

        ' Prints MEd and the chosen h on one line. This heading comes before the classification
        ' lines that EditionDetailClasseSectionBruteAcier writes next.
        AddLigneNDC( _
            DTAB01 & BlocELU("DBGSINTERNAL") & _
            "\T40M\-Ed\=\T48=\T51" & GetString(MEd, Enu_TypeVariable.Moment) & _
            "\T65N\-Ed\=\T73=\T76" & GetString(h, Enu_TypeVariable.Force))

        'classify cross section
        Dim IndiceClasse As Integer = EditionDetailClasseSectionBruteAcier(MEd, h, _
                                                   hMembSup, hMembInf, _
                                                   BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, _
                                                   FySup, FyInf, GammaM0, lTemp)

        ' Printed only after classification has finished, so the class number in this heading is
        ' the governing value returned by the call above.
        AddLigneNDC( _
            DTAB01 & BlocELU("DBGSCHECKM") & " (" & _
            BlocELU("DBGSCLASS") & Format(IndiceClasse, "0") & ")")

        'steel properties
        AddLigneNDC( _
            "\T20" & BlocELU("DBGSSTEEL") & _
            "\T40f\-y,top\=\T48=\T51" & GetString(FySup, Enu_TypeVariable.Pression) & _
            "\T65f\-y,bot\=\T73=\T76" & GetString(FyInf, Enu_TypeVariable.Pression))

        'Check
        Dim strFormat As String = FORMATGAMMA
        Dim Check As Double
        ' These outputs are filled by different helpers depending on the class branch. WelTop is
        ' reused, first for a distance and then for a modulus.
        Dim MplRd As Double, PlasticMoment As Double, Aeff As Double, Inertia As Double
        Dim WelTop As Double, WelBot As Double, SigmaTop As Double, SigmaBot As Double, Neff As Double
        ' A class outside 1 to 4 prints nothing more and leaves Check at 0.
        Select Case IndiceClasse
            Case 1, 2

                'calculate characteristics and plastic moment resistance
                Call MomentPlastiqueSectionBrute(MEd, h, _
                                            hMembSup, hMembInf, _
                                            BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, _
                                            FySup, FyInf, FySup, FyInf, _
                                            0, 0, 0, 0, _
                                            GammaM0, 1, _
                                            MplRd, PlasticMoment)

                ' The ratio is |MEd| over the plastic moment reduced by kySig. For example, MEd =
                ' 300 and PlasticMoment = 400 in the same unit, with kySig = 1, gives 0.750.
                ' PlasticMoment is used here, not MplRd. A zero denominator gives Infinity in
                ' Double arithmetic rather than an exception.
                Check = Abs(MEd) / (PlasticMoment * kySig)

                ' The reduction factor line and the temperature are printed only when lTemp is
                ' set, matching the factor used in the ratio.
                If lTemp Then
                    AddLigneNDC( _
                        "\T20" & "Reduction factor" & _
                        "\T40" & "k" & "\-y," & "\Sq" & "\s" & "\=" & _
                        "\T48=\T51" & GetStringInUnit(kySig, Enu_TypeVariable.SansDimension, 3, 3, False) & _
                        "\T65 " & "(" & "\Sq" & "\s = " & _
                        GetStringInUnit(MyTemp, Enu_TypeVariable.SansDimension, 3, 0, False) & _
                        " °C" & ")")
                End If
                AddLigneNDC("\T20" & BlocELU("DBGSGAMMA") & "\T40" & "\Sg" & "\s" & _
                    "\-M0" & "\=" & _
                    "\T48=\T51" & Format(GammaM0, "0.00"))
                ' Prints the PlasticMoment value that divides the ratio above.
                AddLigneNDC("\T20" & BlocELU("DBGSMPLASTIC") & "\T40" & "M" & "\-pl,Rd" & "\=" & _
                    "\T48=\T51" & GetString(PlasticMoment, Enu_TypeVariable.Moment))
                AddLigneNDC("\T20" & BlocELU("DBGSCHECK") & "\T40" & "\SG" & "\s" & _
                    "\-MW" & "\=" & _
                    "\T48=\T51" & Format(Check, strFormat))

            ' Class 3 takes the gross elastic section. The value the helper returns in WelTop is a
            ' neutral-axis distance, which is turned into two moduli below.
            Case 3

                'calculate characteristics and elastic stresses
                Call ProprietesElastiquesSectionAcier(hMembSup, hMembInf, BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, _
                                                 Aeff, Inertia, WelTop)
                ' The area printed here is the gross area returned in Aeff.
                AddLigneNDC( _
                        "\T20" & BlocELU("DBGSPROPERTIES") & _
                        "\T40" & "A" & "\T48=\T51" & GetString(Aeff, Enu_TypeVariable.AireDimension) & _
                        "\T65" & "I" & "\-y" & "\=" & _
                        "\T73=\T76" & _
                        GetString(Inertia, Enu_TypeVariable.InertieCM4))

                WelBot = Inertia / (hMembSup + hMembInf - WelTop)
                WelTop = Inertia / WelTop

                ' Each fibre stress is an axial term plus or minus a bending term. A positive MEd
                ' raises the top stress and lowers the bottom one. Dividing by 1,000,000 puts the
                ' stress on the same scale as FySup and FyInf. The classification routine likewise
                ' multiplies fy by 1,000,000 when it compares fy with force over area.
                SigmaTop = (-Kn * h / Aeff + MEd / WelBot) / 1000000
                SigmaBot = (-Kn * h / Aeff - MEd / WelTop) / 1000000

                If lTemp Then
                    AddLigneNDC( _
                        "\T20" & "Reduction factor" & _
                        "\T40" & "k" & "\-y," & "\Sq" & "\s" & "\=" & _
                        "\T48=\T51" & GetStringInUnit(kySig, Enu_TypeVariable.SansDimension, 3, 3, False) & _
                        "\T65 " & "(" & "\Sq" & "\s = " & _
                        GetStringInUnit(MyTemp, Enu_TypeVariable.SansDimension, 3, 0, False) & _
                        " °C" & ")")
                End If

                ' Labels follow the stress formulas: WelBot is shown as W y,top and WelTop as W
                ' y,bot.
                AddLigneNDC( _
                        "\T20" & BlocELU("DBGSMODULUS") & _
                        "\T40" & "W" & "\-y,top\=\T48=\T51" & _
                        GetString(WelBot, Enu_TypeVariable.ModuleInertieCM3) & _
                        "\T65" & "W" & "\-y,bot\=\T73=\T76" & _
                        GetString(WelTop, Enu_TypeVariable.ModuleInertieCM3))

                AddLigneNDC( _
                        "\T20" & BlocELU("DBGSSTRESSES") & _
                        "\T40" & "\Ss" & "\s" & "\-" & "top\=\T48=\T51" & _
                        GetString(SigmaTop, Enu_TypeVariable.Pression) & _
                        "\T65" & "\Ss" & "\s" & "\-" & "bot\=\T73=\T76" & _
                        GetString(SigmaBot, Enu_TypeVariable.Pression))

                'calculate idexes
                Dim IndiceSigmaTop As Double, IndiceSigmaBot As Double
                ' Each fibre's stress is divided by its own flange's design strength fy·ky/γM0,
                ' and the larger ratio governs. For example, SigmaTop = -180, FySup = 355, kySig =
                ' 1 and GammaM0 = 1 give 0.507.
                IndiceSigmaTop = Abs(SigmaTop) / (FySup * kySig / GammaM0)
                IndiceSigmaBot = Abs(SigmaBot) / (FyInf * kySig / GammaM0)
                Check = Max(IndiceSigmaTop, IndiceSigmaBot)

                AddLigneNDC("\T20" & BlocELU("DBGSGAMMA") & "\T40" & "\Sg" & "\s" & _
                        "\-M0" & "\=" & _
                        "\T48=\T51" & Format(GammaM0, "0.00"))
                AddLigneNDC("\T20" & BlocELU("DBGSCHECK") & "\T40" & "\SG" & "\s" & _
                        "\-MW" & "\=" & _
                        "\T48=\T51" & Format(Check, strFormat))

            ' Class 4 uses effective properties from ProprietesSectionBruteClasse4, which returns
            ' the two moduli directly plus the shift Neff. The fire factor printed and applied in
            ' this branch is kySigCl4.
            Case 4

                'calculate characteristics and effective properties
                Call ProprietesSectionBruteClasse4(MEd, h, _
                                            BfSup, BfInf, hMembSup, hMembInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, _
                                            FySup, FyInf, GammaM0, _
                                            Aeff, WelBot, WelTop, Neff)

                ' The class 4 factor is labelled k p,0.2,θ, unlike the k y,θ of the other classes.
                If lTemp Then
                    AddLigneNDC( _
                        "\T20" & "Reduction factor" & _
                        "\T40" & "k" & "\-p,0,2," & "\Sq" & "\s" & "\=" & _
                        "\T48=\T51" & GetStringInUnit(kySigCl4, Enu_TypeVariable.SansDimension, 3, 3, False) & _
                        "\T65 " & "(" & "\Sq" & "\s = " & _
                        GetStringInUnit(MyTemp, Enu_TypeVariable.SansDimension, 3, 0, False) & _
                        " °C" & ")")
                End If

                AddLigneNDC( _
                        "\T20" & BlocELU("DBGSMODULUS") & _
                        "\T40" & "W" & "\-eff,y,top\=\T48=\T51" & _
                        GetString(WelBot, Enu_TypeVariable.ModuleInertieCM3) & _
                        "\T65" & "W" & "\-eff,y,bot\=\T73=\T76" & _
                        GetString(WelTop, Enu_TypeVariable.ModuleInertieCM3))

                AddLigneNDC( _
                        "\T20" & BlocELU("DBGSAEFF") & _
                        "\T40" & "A\-eff\=\T48=\T51" & _
                        GetString(Aeff, Enu_TypeVariable.AireDimension))

                AddLigneNDC( _
                        "\T20" & BlocELU("DBGSEN") & _
                        "\T40" & "e\-N\=\T48=\T51" & _
                        GetString(Neff, Enu_TypeVariable.Dimension))

                ' The axial force times the shift Neff is added to MEd before bending is applied.
                ' For example, MEd = 100, h = 50 and Neff = 0.1 give an effective moment of 105.
                SigmaTop = (-Kn * h / Aeff + (MEd + h * Neff) / WelBot) / 1000000
                SigmaBot = (-Kn * h / Aeff - (MEd + h * Neff) / WelTop) / 1000000

                AddLigneNDC( _
                        "\T20" & BlocELU("DBGSSTRESSES") & _
                        "\T40" & "\Ss" & "\s" & "\-" & "top\=\T48=\T51" & _
                        GetString(SigmaTop, Enu_TypeVariable.Pression) & _
                        "\T65" & "\Ss" & "\s" & "\-" & "bot\=\T73=\T76" & _
                        GetString(SigmaBot, Enu_TypeVariable.Pression))

                'calculate indexes
                Dim IndiceSigmaTop As Double, IndiceSigmaBot As Double
                ' Same stress-ratio rule as class 3, but with the class 4 reduction factor.
                IndiceSigmaTop = Abs(SigmaTop) / (FySup * kySigCl4 / GammaM0)
                IndiceSigmaBot = Abs(SigmaBot) / (FyInf * kySigCl4 / GammaM0)

                Check = Max(IndiceSigmaTop, IndiceSigmaBot)

                AddLigneNDC("\T20" & BlocELU("DBGSGAMMA") & "\T40" & "\Sg" & "\s" & _
                        "\-M0" & "\=" & _
                        "\T48=\T51" & Format(GammaM0, "0.00"))
                AddLigneNDC("\T20" & BlocELU("DBGSCHECK") & "\T40" & "\SG" & "\s" & _
                        "\-MW" & "\=" & _
                        "\T48=\T51" & Format(Check, strFormat))

        End Select


    End Sub

    ''' <summary>
    ''' Calculates steel section's class
    ''' </summary>
    ''' <param name="MEd">Total moment in section</param>
    ''' <param name="NEd">Total axial force in section</param>
    ''' <param name="lIncendie">Is fire condition</param>
    ''' <returns>Grade of steel cross section</returns>
    Private Function EditionDetailClasseSectionBruteAcier(ByVal MEd As Double, ByVal NEd As Double, _
                                                     ByVal hMembSup As Double, ByVal hMembInf As Double, _
                                                     ByVal BfSup As Double, ByVal BfInf As Double, _
                                                     ByVal TfSup As Double, ByVal TfInf As Double, _
                                                     ByVal TwSup As Double, ByVal TwInf As Double, _
                                                     ByVal RcSup As Double, ByVal RcInf As Double, _
                                                     ByVal FySup As Double, ByVal FyInf As Double, ByVal GammaM0 As Double, _
                                                     ByVal lIncendie As Boolean) As Integer

        ' The flange class comes from whichever flange MEd compresses. For the web, ε is set, then
        ' the plastic compressed fraction α, and only a web found to be class 3 gets a further
        ' stress-ratio ψ test for class 4. Every path ends at CALCULCLASSE, which prints the web
        ' class, and the result is the larger of the flange and web classes. Detail lines are
        ' written as the steps run.
        Dim ClasseAme As Integer
        Dim Kn As Double = ConventionTraction()

        'classification of flanges
        Dim hrSect As Double
        ' hrSect is the full depth of the two tees, used in the ψ distances below.
        hrSect = hMembSup + hMembInf

        'check class sup flange
        Dim ClasseSemelleComp As Integer
        ' A positive MEd compresses the top flange. Zero or negative MEd classifies the bottom
        ' flange. Only the compressed flange's class enters the result.
        If MEd > 0 Then 'flange is under comp
            ClasseSemelleComp = ClasseSemelleComprimee(BfSup, TfSup, TwSup, RcSup, FySup, lIncendie)
            AddLigneNDC( _
                        DTAB01 & BlocELU("DBGSUPPERC") & ":" & _
                        "\T40" & BlocELU("DBGSCLASS") & " " & Format(ClasseSemelleComp, "0"))
        Else
            ClasseSemelleComp = ClasseSemelleComprimee(BfInf, TfInf, TwInf, RcInf, FyInf, lIncendie)
            AddLigneNDC( _
                        DTAB01 & BlocELU("DBGSLOWERC") & ":" & _
                        "\T40" & BlocELU("DBGSCLASS") & " " & Format(ClasseSemelleComp, "0"))
        End If

        'check class web
        AddLigneNDC( _
             DTAB01 & _
                    BlocELU("DBGSCLASSW"))

        'evaluate
        Dim FyAme As Double, EpsilonW As Double, LambdaP As Double
        ' The web takes the higher yield strength of the two tees. This gives the smaller ε and so
        ' the tighter slenderness limits.
        FyAme = Max(FySup, FyInf)
        LambdaP = ElancementAmeBrute(hrSect, TfSup, TwSup, RcSup, TfInf, TwInf, RcInf)

        ' ε = √(235/fy). For example, fy = 355 gives 0.814, and fire conditions scale it by 0.85
        ' to 0.692.
        EpsilonW = Sqrt(235 / FyAme)
        If lIncendie Then
            EpsilonW *= REDUCTIONEPSILONFIRE
        End If

        AddLigneNDC( _
            "\T20" & BlocELU("DBGSSTEEL") & _
            "\T40" & "f\-y,w" & "\=" & _
            "\T48=\T51" & GetString(FyAme, Enu_TypeVariable.Pression) & _
            "\T65" & "\Se" & "\s" & _
            "\-w" & "\=" & _
            "\T73=\T76" & Format(EpsilonW, FORMATGAMMA))

        AddLigneNDC( _
            "\T20" & BlocELU("DBGSSLENDERNESS") & ":" & _
            "\T40" & "c / t" & "\T48=\T51" & Format(LambdaP, "0.00"))

        Dim AlphaPartial As Double, AireComprimee As Double
        ' α is obtained from a plastic distribution of the steel section alone; the slab data
        ' passed to it is all zero. The fire flag is not passed to it.
        AlphaPartial = AlphaPlastiqueAmeSectionBrute(hMembSup, hMembInf, _
                                                BfSup, TfSup, TwSup, RcSup, FySup, _
                                                BfInf, TfInf, TwInf, RcInf, FyInf, _
                                                0, 0, 0, 0, _
                                                GammaM0, 1, _
                                                MEd, NEd, AireComprimee)

        AddLigneNDC( _
            "\T20" & BlocELU("DBGSALPHA") & _
            "\T40" & "\Sa" & "\s" & "\T48=\T51" & Format(AlphaPartial, "0.00"))

        ' α = 0 means no part of the web is in compression. The web is then class 1, and both the
        ' slenderness rule and the class 4 test are skipped.
        If AlphaPartial = 0 Then
            ClasseAme = 1
            GoTo CALCULCLASSE
        End If

        'Get class web
        ClasseAme = ClasseAmeComprimee(LambdaP, AlphaPartial, EpsilonW)

        'class is 1 or 2
        If ClasseAme <> 3 Then GoTo CALCULCLASSE

        'class is 3 :  Check for class 4
        Dim Aeff As Double, Inertia As Double, WelTop As Double
        Dim PsiCore As Double
        ' As in the check routine, WelTop receives a neutral-axis distance here, not a modulus.
        Call ProprietesElastiquesSectionAcier(hMembSup, hMembInf, BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, _
                                             Aeff, Inertia, WelTop)

        ' ψ mixes the uniform axial ratio Kn·N/(A·fy·1,000,000) with the ratio of the neutral-axis
        ' distances to the two ends of the web. The web ends are set back by flange thickness plus
        ' root radius. For example, with N = 0, z = 200, hrSect = 500, flanges of 15 and radii of
        ' 20, ψ = (200-35)/(200-465) = -0.62. For MEd < 0 the ratio is inverted and FyInf is used.
        ' A distance of zero in the denominator gives an infinite ψ.
        If MEd >= 0 Then
            PsiCore = -Kn * NEd / (Aeff * FySup * 1000000) + _
                      (1 + Kn * NEd / (Aeff * FySup * 1000000)) * _
                    (WelTop - TfInf - RcInf) / (WelTop - hrSect + TfSup + RcSup)
        Else
            PsiCore = -Kn * NEd / (Aeff * FyInf * 1000000) + _
                      (1 + Kn * NEd / (Aeff * FyInf * 1000000)) * _
                    (WelTop - hrSect + TfSup + RcSup) / (WelTop - TfInf - RcInf)
        End If

        ' ClasseAmeTroisOuQuatre decides between class 3 and 4 from c/t, ε and ψ.
        ClasseAme = ClasseAmeTroisOuQuatre(LambdaP, EpsilonW, PsiCore)

        AddLigneNDC( _
            "\T20" & BlocELU("DBGSPSI") & _
            "\T40" & "\Sy" & "\s" & "\T48=\T51" & Format(PsiCore, "0.00"))

' Reached by all three paths, so the web class line is printed exactly once, whichever path was
' taken.
CALCULCLASSE:
        AddLigneNDC( _
            "\T20" & BlocELU("DBGSCLASSW") & _
            DTAB02 & Format(ClasseAme, "0"))


        ' The section is as weak as its weaker part: a flange of class 2 and a web of class 4 give
        ' class 4.
        EditionDetailClasseSectionBruteAcier = Max(ClasseSemelleComp, ClasseAme)

    End Function


    ''' <summary>
    ''' Composite bending check. For a sagging moment (MEd &gt; 0) the slab takes part in the web
    ''' classification and in the plastic resistance. For zero or hogging moment it prints a notice
    ''' and delegates to the steel-only check. In that case the slab data and lIncendie play no
    ''' part, and CoefGammaM is used as γM0.
    ''' </summary>
    Private Sub EditionCheckFlexionSectionBruteMixte(ByVal MyBeam As Cls_Beam, _
                                                ByVal hMembSup As Double, ByVal hMembInf As Double, _
                                                ByVal BfSup As Double, ByVal BfInf As Double, _
                                                ByVal TfSup As Double, ByVal TfInf As Double, _
                                                ByVal TwSup As Double, ByVal TwInf As Double, _
                                                ByVal RcSup As Double, ByVal RcInf As Double, _
                                                ByVal LDalle As Double, ByVal EDalle As Double, ByVal zDalle As Double, _
                                                ByVal FySup As Double, ByVal FyInf As Double, _
                                                ByVal FcK As Double, ByVal lIncendie As Boolean, _
                                                ByVal lTemp As Boolean, ByVal MyTemp As Double, _
                                                ByVal kyTemp As Double, ByVal kyTempCl4 As Double, _
                                                ByVal CoefGammaM As Double, ByVal CoefGammaC As Double, _
                                                ByVal MEd As Double, ByVal NEdG As Double, ByVal NEdD As Double)

        Dim kySig As Double, kySigCl4 As Double

        ' Fire factors are set here but only read in the sagging branch. The hogging branch passes
        ' kyTemp and kyTempCl4 on unchanged.
        If lTemp Then
            kySig = kyTemp : kySigCl4 = kyTempCl4
        Else
            kySig = 1 : kySigCl4 = 1
        End If


        'sagging moment
        If MEd > 0 Then

            ' Same choice of governing axial force as in the steel-only check: the larger
            ' magnitude wins, and NEdD wins on a tie.
            Dim h As Double
            If Abs(NEdG) > Abs(NEdD) Then
                h = NEdG
            Else
                h = NEdD
            End If

            AddLigneNDC( _
                DTAB01 & BlocELU("DBGSINTERNAL") & _
                "\T40M\-Ed\=\T48=\T51" & GetString(MEd, Enu_TypeVariable.Moment) & _
                "\T65N\-Ed\=\T73=\T76" & GetString(h, Enu_TypeVariable.Force))

            'check if class sup can be used
            Dim ClasseSemelle As Integer = ClasseSemelleComprimee(BfSup, TfSup, TwSup, RcSup, FySup, False)
            Dim lMixTension As Boolean
            ' The top flange is classified without fire reduction; False is passed for the flag.
            ' It is then passed with lMixTension to TraitementClasseSemelle, which writes its own
            ' treatment of that class.
            TraitementClasseSemelle(MyBeam, ClasseSemelle, TfSup, FySup, lMixTension)

            'calcul classe âme compressée
            Dim n As Double = MyBeam.Dalle.Beton.CoefficientEquivalence(False)
            Dim ClasseNBrute As Integer
            Dim AlphaPartial As Double
            ' The web is classified with an axial force of 0, so only MEd and the slab decide its
            ' class and α.
            Call ClasseAmeMixte(MEd, 0, _
                                hMembSup, hMembInf, BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, _
                                FySup, FyInf, _
                                EDalle, LDalle, zDalle, _
                                FcK, n, CoefGammaM, CoefGammaC, lTemp, _
                                ClasseNBrute, AlphaPartial)

            ' As for steel sections, the governing class is the larger of the flange and web
            ' classes.
            Dim iClasse As Integer = Max(ClasseSemelle, ClasseNBrute)
            AddLigneNDC( _
                DTAB01 & BlocELU("DBGSCHECKM") & " (" & _
                BlocELU("DBGSCLASS") & Format(iClasse, "0") & ")")

            AddLigneNDC( _
                "\T20" & BlocELU("DBGSSTEEL") & _
                "\T40f\-y,top\=\T48=\T51" & GetString(FySup, Enu_TypeVariable.Pression) & _
                "\T65f\-y,bot\=\T73=\T76" & GetString(FyInf, Enu_TypeVariable.Pression))

            AddLigneNDC( _
                "\T20" & BlocELU("DGBCONCRETE") & _
                "\T40f\-c,k\=\T48=\T51" & GetString(FcK, Enu_TypeVariable.Pression))

            ' Kn is only needed by the class 3 and class 4 stress formulas below.
            Dim Kn As Double = ConventionTraction()

            'calcul moment plastique
            'calcul contrainte limite
            Dim Check As Double
            Select Case iClasse
                Case 1, 2

                    Dim MplRd As Double, PlasticMoment As Double
                    ' Unlike the steel-only call, this one passes the slab geometry, FcK and both
                    ' partial factors, so the plastic moment includes the slab.
                    Call MomentPlastiqueSectionBrute(MEd, h, _
                                                hMembSup, hMembInf, _
                                                BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, _
                                                FySup, FyInf, FySup, FyInf, _
                                                EDalle, LDalle, zDalle, FcK, CoefGammaM, CoefGammaC, _
                                                MplRd, PlasticMoment)

                    ' β, obtained from MyBeam and MplRd, further reduces the plastic resistance.
                    ' For example, MEd = 500, PlasticMoment = 600 and β = 0.9 give 500/540 =
                    ' 0.926.
                    Dim Beta As Double = CoefficientBetaPlastique(MyBeam, MplRd)
                    Check = Abs(MEd) / (Beta * PlasticMoment * kySig)

                    If lTemp Then
                        AddLigneNDC( _
                            "\T20" & "Reduction factor" & _
                            "\T40" & "k" & "\-y," & "\Sq" & "\s" & "\=" & _
                            "\T48=\T51" & GetStringInUnit(kySig, Enu_TypeVariable.SansDimension, 3, 3, False) & _
                            "\T65 " & "(" & "\Sq" & "\s = " & _
                            GetStringInUnit(MyTemp, Enu_TypeVariable.SansDimension, 3, 0, False) & _
                            " °C" & ")")
                    End If

                    AddLigneNDC( _
                        "\T20" & BlocELU("DGBMRD") & _
                        "\T40" & "M" & "\-pl,Rd" & "\=" & _
                        "\T48=\T51" & GetString(PlasticMoment, Enu_TypeVariable.Moment))

                    AddLigneNDC( _
                        "\T20" & BlocELU("DGBBETA") & _
                        "\T40" & "\Sb" & "\s" & _
                        "\T48=\T51" & GetStringInUnit(Beta, Enu_TypeVariable.SansDimension, 3, 2, False))

                    AddLigneNDC( _
                        "\T20" & BlocELU("DGBCRITERIA") & _
                        "\T40" & "\SG" & "\s" & _
                        "\-Mw" & "\=" & _
                        "\T48=\T51" & GetStringInUnit(Check, Enu_TypeVariable.SansDimension, 3, 3, False))

                Case 3
                    'check si relevant du calcul élastique
                    If ClasseNBrute = 3 And ClasseSemelle < 3 Then

                        Dim MplRd As Double, PlasticMoment As Double
                        Call MomentPlastiqueSectionBruteMixteAmeClasse3(MEd, _
                                                             hMembSup, hMembInf, _
                                                             BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, _
                                                             FySup, FyInf, FySup, FyInf, EDalle, LDalle, zDalle, FcK, _
                                                             CoefGammaM, CoefGammaC, lIncendie Or lTemp, MplRd, PlasticMoment)

                        Dim Beta As Double = CoefficientBetaPlastique(MyBeam, MplRd)


                        Check = Abs(MEd) / (Beta * PlasticMoment * kySig)

                        If lTemp Then
                            AddLigneNDC( _
                                "\T20" & "Reduction factor" & _
                                "\T40" & "k" & "\-y," & "\Sq" & "\s" & "\=" & _
                                "\T48=\T51" & GetStringInUnit(kySig, Enu_TypeVariable.SansDimension, 3, 3, False) & _
                                "\T65 " & "(" & "\Sq" & "\s = " & _
                                GetStringInUnit(MyTemp, Enu_TypeVariable.SansDimension, 3, 0, False) & _
                                " °C" & ")")
                        End If

                        AddLigneNDC( _
                            "\T20" & BlocELU("DGBMRD") & _
                            "\T40" & "M" & "\-pl,Rd" & "\=" & _
                            "\T48=\T51" & GetString(PlasticMoment, Enu_TypeVariable.Moment))

                        AddLigneNDC( _
                            "\T20" & BlocELU("DGBBETA") & _
                            "\T40" & "\Sb" & "\s" & _
                            "\T48=\T51" & GetStringInUnit(Beta, Enu_TypeVariable.SansDimension, 3, 2, False))

                        AddLigneNDC( _
                            "\T20" & BlocELU("DGBCRITERIA") & _
                            "\T40" & "\SG" & "\s" & _
                            "\-Mw" & "\=" & _
                            "\T48=\T51" & GetStringInUnit(Check, Enu_TypeVariable.SansDimension, 3, 3, False))

                        ' Leaving here stops the elastic stress check below from also writing
                        ' lines for this section.
                        Exit Sub

                    End If

                    'calculate characteristics and elastic stresses
                    Dim Aeff As Double, Inertia As Double, WelTop As Double
                    ' From here the slab is ignored, and the elastic check matches the steel-only
                    ' routine except that CoefGammaM takes the place of γM0.
                    Call ProprietesElastiquesSectionAcier(hMembSup, hMembInf, BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, _
                                                     Aeff, Inertia, WelTop)

                    Dim WelBot As Double, SigmaTop As Double, SigmaBot As Double
                    WelBot = Inertia / (hMembSup + hMembInf - WelTop)
                    WelTop = Inertia / WelTop

                    SigmaTop = (-Kn * h / Aeff + MEd / WelBot) / 1000000
                    SigmaBot = (-Kn * h / Aeff - MEd / WelTop) / 1000000

                    'calculate idexes
                    Dim IndiceSigmaTop As Double, IndiceSigmaBot As Double
                    ' Each fibre is compared with its own flange strength reduced by kySig and
                    ' CoefGammaM, and the larger ratio is the criterion.
                    IndiceSigmaTop = Abs(SigmaTop) / (FySup * kySig / CoefGammaM)
                    IndiceSigmaBot = Abs(SigmaBot) / (FyInf * kySig / CoefGammaM)
                    Check = Max(IndiceSigmaTop, IndiceSigmaBot)

                    If lTemp Then
                        AddLigneNDC( _
                            "\T20" & "Reduction factor" & _
                            "\T40" & "k" & "\-y," & "\Sq" & "\s" & "\=" & _
                            "\T48=\T51" & GetStringInUnit(kySig, Enu_TypeVariable.SansDimension, 3, 3, False) & _
                            "\T65 " & "(" & "\Sq" & "\s = " & _
                            GetStringInUnit(MyTemp, Enu_TypeVariable.SansDimension, 3, 0, False) & _
                            " °C" & ")")
                    End If

                    AddLigneNDC( _
                        "\T20" & BlocELU("DBGSTRESSES") & _
                        "\T40" & "\Ss" & "\s" & "\-" & "y,top\=\T48=\T51" & _
                        GetString(SigmaTop, Enu_TypeVariable.Pression) & _
                        "\T65" & "\Ss" & "\s" & "\-" & "y,bot\=\T73=\T76" & _
                        GetString(SigmaBot, Enu_TypeVariable.Pression))

                    AddLigneNDC( _
                        "\T20" & BlocELU("DGBCRITERIA") & _
                        "\T40" & "\SG" & "\s" & _
                        "\-Mw" & "\=" & _
                        "\T48=\T51" & GetStringInUnit(Check, Enu_TypeVariable.SansDimension, 3, 3, False))


                ' Class 4 uses the steel section's effective properties only. Its stresses include
                ' the extra moment h·Neff, as in the steel-only check.
                Case 4
                    'calculate characteristics and effective stresses
                    Dim Aeff As Double, WelTop As Double, WelBot As Double, Neff As Double

                    Call ProprietesSectionBruteClasse4(MEd, h, _
                                                BfSup, BfInf, hMembSup, hMembInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, _
                                                FySup, FyInf, _
                                                CoefGammaM, Aeff, WelBot, WelTop, Neff)

                    Dim SigmaSup As Double, SigmaInf As Double
                    SigmaSup = (-Kn * h / Aeff + (MEd + h * Neff) / WelBot) / 1000000
                    SigmaInf = (-Kn * h / Aeff - (MEd + h * Neff) / WelTop) / 1000000

                    'calculate idexes
                    Dim IndiceSigmaTop As Double, IndiceSigmaBot As Double
                    ' The class 4 reduction factor applies here, in line with the steel-only
                    ' routine.
                    IndiceSigmaTop = Abs(SigmaSup) / (FySup * kySigCl4 / CoefGammaM)
                    IndiceSigmaBot = Abs(SigmaInf) / (FyInf * kySigCl4 / CoefGammaM)

                    Check = Max(IndiceSigmaTop, IndiceSigmaBot)

                    If lTemp Then
                        AddLigneNDC( _
                        "\T20" & "Reduction factor" & _
                        "\T40" & "k" & "\-p,0,2," & "\Sq" & "\s" & "\=" & _
                        "\T48=\T51" & GetStringInUnit(kySigCl4, Enu_TypeVariable.SansDimension, 3, 3, False) & _
                        "\T65 " & "(" & "\Sq" & "\s = " & _
                        GetStringInUnit(MyTemp, Enu_TypeVariable.SansDimension, 3, 0, False) & _
                        " °C" & ")")
                    End If

                    AddLigneNDC( _
                            "\T20" & BlocELU("DBGSTRESSES") & _
                            "\T40" & "\Ss" & "\s" & "\-" & "y,top\=\T48=\T51" & _
                            GetString(SigmaSup, Enu_TypeVariable.Pression) & _
                            "\T65" & "\Ss" & "\s" & "\-" & "y,bot\=\T73=\T76" & _
                            GetString(SigmaInf, Enu_TypeVariable.Pression))

                    AddLigneNDC( _
                       "\T20" & BlocELU("DGBCRITERIA") & _
                       "\T40" & "\SG" & "\s" & _
                       "\-Mw" & "\=" & _
                       "\T48=\T51" & GetStringInUnit(Check, Enu_TypeVariable.SansDimension, 3, 3, False))

            End Select

        Else

            ' A notice line precedes the steel-only check, whose output starts with its own
            ' internal-forces heading.
            AddLigneNDC(DTAB01 & BlocELU("DMMSNEG"))
            Call EditionCheckFlexionSectionBrute(hMembSup, hMembInf, BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, _
            FySup, FyInf, _
            lTemp, MyTemp, kyTemp, kyTempCl4, CoefGammaM, MEd, NEdG, NEdD)

        End If


    End Sub

    ''' <summary>
    ''' Maps a web post number to the section index where it is checked and to its label. Posts run
    ''' from 0 to Ouvertures.Count, so n openings give n + 1 posts, and the two ends of the beam
    ''' count as posts. The ByRef outputs are always both set.
    ''' </summary>
    Private Sub IndiceSectionMontant(ByVal MyBeam As Cls_Beam, ByVal IndiceMontant As Integer, ByRef IndiceSection As Integer, ByRef strCle As String)

        ' Post 0 is tested first, so with no openings the left end wins even though Count is then
        ' also 0.
        If IndiceMontant = 0 Then               'section is a native end of the beam
            IndiceSection = 0
            strCle = BlocELU("DSBLEFTEND")
        ElseIf IndiceMontant = MyBeam.Ouvertures.Count Then     'section is other end of the beam
            ' The right end is the last section, index nSec - 1.
            IndiceSection = MyBeam.nSec - 1
            strCle = BlocELU("DSBRIGHTEND")
        Else                                                    'there is an opening at cross section
            ' An inner post is checked at the section just after the opening that precedes it. For
            ' example, post 2 gives SecOuv(1) + 1. The label carries the post number.
            IndiceSection = MyBeam.SecOuv(IndiceMontant - 1) + 1
            strCle = BlocELU("DSBPOSTSECT") & _
                        " " & Format(IndiceMontant, "0")
        End If


    End Sub


End Module
