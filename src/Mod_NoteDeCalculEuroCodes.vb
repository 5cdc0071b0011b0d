Imports LorlaZo.Mod_Declarations
Imports LorlaZo.Mod_Outils


Partial Module Mod_NoteDeCalcul

#Region "Edition Details Gamma VOuv LWO"

    ''' <summary>
    ''' Prints the shear check of one web opening in order: title, opening geometry, design forces,
    ''' chord heights, net shear area, resistance and the utilisation ratio. CoefComb, iCasDeb,
    ''' iCasFin, iComb and symbolU are only passed on to the forces edition. lExpert is not read
    ''' here.
    ''' </summary>
    Private Sub EditionDetailOuvertureGammaVOuvLWO(ByVal MyBeam As Cls_Beam, ByVal lMixte As Boolean,
                                               ByVal CoefComb() As List(Of Double),
                                               ByVal iCasDeb As Integer, ByVal iCasFin As Integer, ByVal iOuv As Integer, ByVal iComb As Integer,
                                               ByVal symbolU As String, ByVal lExpert As Boolean)

        Dim lRaidiLongi As Boolean = False
        Dim SsOuv As Integer = 3
        Dim Mom_Max As Double
        Dim Eff_Max As Double
        Dim Eff_Min As Double
        Dim Mom_Min As Double
        Dim Eff_Noeud As Double
        Dim Aeff As Double

        ' iOuv is zero-based and the printed number is iOuv + 1, so iOuv = 0 appears as opening 1.
        AddTitre(SsOuv, BlocELU("DETOPENLWO") & " " & CStr(iOuv + 1) & " - " & BlocELU("DETGAMMAVLWO"),
                 4)

        'Verifications
        '--------------
        Dim GammaM0 As Double = MyBeam.Gamma.GammaM0
        Dim fy As Double = MyBeam.SectionSup.LimiteFy(MyBeam.lNewBase)

        ' Geometry is printed without the stiffener description and without the equivalent
        ' dimensions.
        EditeDetailOuvertureLWO(MyBeam, iOuv, False, False)

        ' Only Eff_Max and Eff_Min are read after this call, in the ratio below. Mom_Max, Mom_Min
        ' and Eff_Noeud are not used again in this method.
        EditionDetailleeOuvertureSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iOuv, iComb,
                                symbolU, Mom_Max, Eff_Max, Eff_Min, Mom_Min, Eff_Noeud)

        Dim zo, zu As Double
        ' yPos is treated as the height of the opening centre above the bottom of the beam. zo is
        ' the depth of web above the opening and zu the depth below it. Example: HauteurOri 0.6,
        ' yPos 0.3 and Hauteur 0.2 give zo = 0.2 and zu = 0.2.
        zo = MyBeam.HauteurOri - MyBeam.Ouvertures(iOuv).yPos - MyBeam.Ouvertures(iOuv).Hauteur / 2
        zu = MyBeam.Ouvertures(iOuv).yPos - MyBeam.Ouvertures(iOuv).Hauteur / 2
        AddLigneNDC(DTAB01 & BlocELU("LWOHCHORD") & "\T40h\-m,top\=\T48=\T51" & GetStringInUnit(zo, Enu_TypeVariable.DimensionNDC, 4, 3) & "\T65h\-m,bot\=\T73=\T76" & GetStringInUnit(zu, Enu_TypeVariable.DimensionNDC, 4, 3))

        'calcul de l'aire nette de cisaillement
        '--------------------------------------
        Dim AvSup, AvI As Double

        AvSup = MyBeam.SectionSup.AireCisaillementProfile
        ' The web strip lost to the opening is the web thickness times the opening height.
        ' Example: AireCisaillementProfile 0.004, Tw 0.01 and Hauteur 0.2 give AvI = 0.002 and
        ' Aeff = 0.002.
        AvI = MyBeam.SectionSup.Tw * MyBeam.Ouvertures(iOuv).Hauteur
        Aeff = AvSup - AvI

        AddLigneNDC(DTAB01 & BlocELU("LWOAIREVOUV") & "\T40A\-v,o\=\T48=\T51" & GetStringInUnit(Aeff, Enu_TypeVariable.AireCM2, 4, 3))

        Dim VplRd, VplcRd As Double
        If (lMixte) Then
            'cas des semelles mixtes pont
            '-----------------------------
            Dim fck As Double
            Dim epais_effmax, kfactor As Double
            Dim cfactor, VplcRdReel As Double
            Dim bf As Double

            fck = MyBeam.Dalle.Beton.ResistanceCompression
            epais_effmax = MyBeam.Dalle.EpaisseurResistante
            ' Plastic shear resistance of the net steel area, Aeff·fy/(γM0·√3), with fy scaled by
            ' 1,000,000. The non-composite branch uses the same expression, so both branches
            ' return values on the same scale.
            VplRd = Aeff * fy * 1000000.0 / GammaM0 / Math.Sqrt(3)
            ' k = 1 + min(1, √(0.2/d)), so k always lies between 1 and 2. With d = 0.2, k = 2;
            ' with d = 0.8, k = 1.5. If d is 0, the Double division gives Infinity, Min returns 1
            ' and k is 2.
            kfactor = 1.0 + Math.Min(1, Math.Sqrt(0.2 / epais_effmax))
            ' Example: k = 2 and fck = 25 give c = 0.035 × 2.828 × 5 ≈ 0.495.
            cfactor = 0.035 * kfactor ^ 1.5 * fck ^ 0.5
            ' The concrete width taken in shear is the flange width plus twice the slab thickness.
            bf = MyBeam.SectionSup.Bf + 2 * MyBeam.Dalle.Epaisseur
            VplcRdReel = cfactor * 10 ^ 6 * bf * epais_effmax
            ' The steel and concrete parts are simply added. Only this total feeds the ratio; the
            ' two parts are printed separately above.
            VplcRd = VplRd + VplcRdReel

            AddLigneNDC(DTAB01 & BlocELU("LWOVRDOS") & "\T40V\-o,pl,Rd\=\T48=\T51" & GetStringInUnit(VplRd, Enu_TypeVariable.Force, 4, 3) & "\T65V\-c,Rd\=\T73=\T76" & GetStringInUnit(VplcRdReel, Enu_TypeVariable.Force, 4, 3))
            AddLigneNDC(DTAB01 & BlocELU("LWOVRDO") & "\T40V\-o,Rd\=\T48=\T51" & GetStringInUnit(VplcRd, Enu_TypeVariable.Force, 4, 3))
        Else
            ' Without a slab, the resistance is the steel term alone.
            VplcRd = Aeff * fy * 1000000.0 / GammaM0 / Math.Sqrt(3)
            AddLigneNDC(DTAB01 & BlocELU("LWOVRDO") & "\T40V\-o,Rd\=\T48=\T51" & GetStringInUnit(VplcRd, Enu_TypeVariable.Force, 4, 3))
        End If

        'calcul du ratio
        '---------------
        Dim RatioCritere As Double

        ' The sign of the force is ignored and the larger magnitude governs. Example: Eff_Max 120
        ' and Eff_Min −150 give 150 / VplcRd.
        RatioCritere = Math.Max(Math.Abs(Eff_Max), Math.Abs(Eff_Min)) / VplcRd
        Dim DiagContrainte As String
        Dim SymboleRatio As String
        Dim Localisation As String
        ' Only DiagContrainte and SymboleRatio go into the report line below. Localisation is not
        ' printed.
        MiseEnFormeSyntheseELU(RatioCritere, "", DiagContrainte, SymboleRatio, Localisation)
        AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 & DiagContrainte & "\SG\s\-V,o\=\T48=\T51" & GetStringInUnit(RatioCritere, Enu_TypeVariable.SansDimension, 4, 3) & SymboleRatio)


    End Sub

#End Region

#Region "Edition Details Gamma MVOuv LWO"

    ''' <summary>
    ''' Follows the same steps as the shear variant above, except that the geometry includes the
    ''' stiffener type and the slab never contributes: lMixte is not read here.
    ''' </summary>
    Private Sub EditionDetailOuvertureGammaMVOuvLWO(ByVal MyBeam As Cls_Beam, ByVal lMixte As Boolean,
                                               ByVal CoefComb() As List(Of Double),
                                               ByVal iCasDeb As Integer, ByVal iCasFin As Integer, ByVal iOuv As Integer, ByVal iComb As Integer,
                                               ByVal symbolU As String, ByVal lExpert As Boolean)

        Dim lRaidiLongi As Boolean = False
        Dim SsOuv As Integer = 3
        Dim Mom_Max As Double
        Dim Eff_Max As Double
        Dim Eff_Min As Double
        Dim Mom_Min As Double
        Dim Eff_Noeud As Double
        Dim Aeff As Double

        AddTitre(SsOuv, BlocELU("DETOPENLWO") & " " & CStr(iOuv + 1) & " - " & BlocELU("DETGAMMAVLWO"),
                 4)

        'Verifications
        '--------------
        Dim GammaM0 As Double = MyBeam.Gamma.GammaM0
        Dim fy As Double = MyBeam.SectionSup.LimiteFy(MyBeam.lNewBase)

        EditeDetailOuvertureLWO(MyBeam, iOuv, True, False)

        EditionDetailleeOuvertureSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iOuv, iComb,
                                symbolU, Mom_Max, Eff_Max, Eff_Min, Mom_Min, Eff_Noeud)

        Dim zo, zu As Double
        zo = MyBeam.HauteurOri - MyBeam.Ouvertures(iOuv).yPos - MyBeam.Ouvertures(iOuv).Hauteur / 2
        zu = MyBeam.Ouvertures(iOuv).yPos - MyBeam.Ouvertures(iOuv).Hauteur / 2
        AddLigneNDC(DTAB01 & BlocELU("LWOHCHORD") & "\T40h\-m,top\=\T48=\T51" & GetStringInUnit(zo, Enu_TypeVariable.DimensionNDC, 4, 3) & "\T65h\-m,bot\=\T73=\T76" & GetStringInUnit(zu, Enu_TypeVariable.DimensionNDC, 4, 3))

        'calcul de l'aire nette de cisaillement
        '--------------------------------------
        Dim AvSup, AvI As Double

        AvSup = MyBeam.SectionSup.AireCisaillementProfile
        AvI = MyBeam.SectionSup.Tw * MyBeam.Ouvertures(iOuv).Hauteur
        Aeff = AvSup - AvI

        AddLigneNDC(DTAB01 & BlocELU("LWOAIREVOUV") & "\T40A\-v,o\=\T48=\T51" & GetStringInUnit(Aeff, Enu_TypeVariable.AireCM2, 4, 3))

        Dim MplRd As Double
        ' Uses the same formula as the steel-only resistance in the shear variant, so for the same
        ' opening and forces the ratio equals that variant's non-composite ratio.
        MplRd = Aeff * fy * 1000000.0 / GammaM0 / Math.Sqrt(3)
        AddLigneNDC(DTAB01 & BlocELU("LWOVRDO") & "\T40V\-Rd,o\=\T48=\T51" & GetStringInUnit(MplRd, Enu_TypeVariable.Moment, 4, 3))


        'calcul du ratio
        '---------------
        Dim RatioCritere As Double

        RatioCritere = Math.Max(Math.Abs(Eff_Max), Math.Abs(Eff_Min)) / MplRd
        Dim DiagContrainte As String
        Dim SymboleRatio As String
        Dim Localisation As String
        MiseEnFormeSyntheseELU(RatioCritere, "", DiagContrainte, SymboleRatio, Localisation)
        AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 & DiagContrainte & "\SG\s\-V,o\=\T48=\T51" & GetStringInUnit(RatioCritere, Enu_TypeVariable.SansDimension, 4, 3) & SymboleRatio)


    End Sub

#End Region

#Region "Edition Details Ouverture LWO"

    ''' <summary>
    ''' Prints an opening's shape and dimensions. Circular openings show only the diameter (taken
    ''' from Largeur) and the eccentricity. Rectangular openings also show the height and, on
    ''' request, the stiffening type. Any other shape prints nothing from the Select, but the
    ''' equivalent dimensions can still be printed.
    ''' </summary>
    Private Sub EditeDetailOuvertureLWO(ByVal MyBeam As Cls_Beam, ByVal iOuv As Integer, ByVal lEditeRaid As Boolean, ByVal lEditeEq As Boolean)

        Dim Ouv As Cls_Ouverture
        Ouv = MyBeam.Ouvertures(iOuv)
        Dim listeItems() As String

        With Ouv

            Select Case .Shape

                Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                    AddLigneNDC(DTAB01 & BlocELU("TYPOPENLWO") & DTAB02 & BlocELU("LWOCIRCULAR"))
                    AddLigneNDC(DTAB01 & BlocELU("LWOOPENDIA") & "\T40a\-0\=\T48=\T51" & GetStringInUnit(.Largeur, Enu_TypeVariable.DimensionNDC, 4, 3))
                    ' The eccentricity is HMembInfOri minus the centre height yPos. Example:
                    ' HMembInfOri 0.3 and yPos 0.25 give d_z = 0.05.
                    AddLigneNDC(DTAB01 & BlocELU("LWOOPENEXC") & "\T40d\-z\=\T48=\T51" & GetStringInUnit(MyBeam.HMembInfOri - .yPos, Enu_TypeVariable.DimensionNDC, 4, 3))

                Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                    AddLigneNDC(DTAB01 & BlocELU("TYPOPENLWO") & DTAB02 & BlocELU("LWORECTANGULAR"))
                    listeItems = {DTAB01, BlocELU("LWOOPENDIM"), "\T40a\T48=\T51", GetStringInUnit(.Largeur, Enu_TypeVariable.DimensionNDC, 4, 3), "\T65h\T73=\T76", GetStringInUnit(.Hauteur, Enu_TypeVariable.DimensionNDC, 4, 3)}
                    AddLigneNDC(String.Concat(listeItems))

                    AddLigneNDC(DTAB01 & BlocELU("LWOOPENEXC") & "\T40d\-z\=\T48=\T51" & GetStringInUnit(MyBeam.HMembInfOri - .yPos, Enu_TypeVariable.DimensionNDC, 4, 3))
                    ' lEditeRaid only takes effect for rectangular openings. A circular opening
                    ' never prints a stiffening line.
                    If lEditeRaid Then
                        Select Case .RaidissageLongi
                            Case Cls_Ouverture.Enu_RaidissageLongi.NonRaidie
                                AddLigneNDC(DTAB01 & BlocELU("LWOOPENNOSTIFF"))
                            Case Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
                                AddLigneNDC(DTAB01 & BlocELU("LWOOPENDSIDED"))
                            Case Cls_Ouverture.Enu_RaidissageLongi.SingleSided
                                AddLigneNDC(DTAB01 & BlocELU("LWOOPENSSIDED"))
                        End Select
                    End If

            End Select
        End With

        ' Printed outside the shape selection, so the equivalent dimensions appear for any shape
        ' whenever lEditeEq is True.
        If lEditeEq = True Then
            listeItems = {DTAB01, BlocELU("LWOOPENDIMEQ"), "\T40a\-eq\=\T48=\T51", GetStringInUnit(Ouv.LargeurEquivalente, Enu_TypeVariable.DimensionNDC, 4, 3), "\T65h\-eq\=\T73=\T76", GetStringInUnit(Ouv.HauteurEquivalente, Enu_TypeVariable.DimensionNDC, 4, 3)}
            AddLigneNDC(String.Concat(listeItems))
        End If

        Ouv = Nothing
    End Sub

#End Region

#Region "Edition Raidissage en tant que Flambement latéral de la section non raidie"

    ''' <summary>
    ''' Decides whether a longitudinal stiffener can be counted, and returns the answer through the
    ''' ByRef lRaidiLongi. All three conditions must hold: the stiffener is double-sided, its
    ''' outstand class is at most 2, and its area aVs reaches the limit. Report lines are written
    ''' only when the opening is stiffened.
    ''' </summary>
    Private Sub EditeDetailLWOIsOuvertureRaidieGlobal(ByVal RaidissageLongi As Cls_Ouverture.Enu_RaidissageLongi,
                                              ByVal Raidisseur As struc_Raidisseur,
                                              ByVal FyR As Double, ByVal AEff As Double,
                                              ByRef lRaidiLongi As Boolean)


        ' The limit is 20% of AEff, lowered by 0.1% so that an area sitting exactly at 20% still
        ' passes despite rounding. Example: AEff = 0.002 gives 0.0003996.
        Dim AEffMin As Double = 0.2 * AEff * 0.999

        Dim cI As Double
        Dim c_ef As Integer

        'classification du raidisseur
        '----------------------------
        Dim epsilon As Double
        ' Width-to-thickness ratio of the stiffener outstand, classified with ε = √(235/fy).
        ' Example: bSl 0.1 and tSl 0.01 give c/t = 10, and FyR 355 gives ε ≈ 0.814.
        cI = Raidisseur.bSl / Raidisseur.tSl
        epsilon = Math.Sqrt(235 / FyR)
        c_ef = ClasseParoiConsoleLWO(epsilon, cI)

        ' verification de l'aire
        '-------------------------
        lRaidiLongi = (RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided And c_ef <= 2 And Raidisseur.aVs >= AEffMin)


        ' For an unstiffened opening nothing is printed, yet lRaidiLongi has already been set to
        ' False above.
        If Not (RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.NonRaidie) Then

            ' The class is printed with no decimals because it is an integer class number.
            AddLigneNDC(DTAB01 & BlocELU("LWOGBENDSTIFF") & "\T40f\-y,Sl\=\T48=\T51" & GetStringInUnit(FyR, Enu_TypeVariable.Pression, 4, 3) & DTAB03 & BlocELU("LWOGBENDSTCL") & DTABE2 & GetStringInUnit(c_ef, Enu_TypeVariable.SansDimension, 0, 0, False))
            AddLigneNDC("\T20" & BlocELU("LWOGBENDSTDIM") & "\T40b\-Sl\=\T48=\T51" & GetStringInUnit(Raidisseur.bSl, Enu_TypeVariable.DimensionNDC, 4, 3) & "\T65t\-Sl\=\T73=\T76" & GetStringInUnit(Raidisseur.tSl, Enu_TypeVariable.DimensionNDC, 4, 3))
            AddLigneNDC("\T20" & BlocELU("LWOGBENDSTAVS") & "\T40a\-vSl\=\T48=\T51" & GetStringInUnit(Raidisseur.aVs, Enu_TypeVariable.DimensionNDC, 4, 3) & "\T65a\-vSl,lim\=\T73=\T76" & GetStringInUnit(AEffMin, Enu_TypeVariable.DimensionNDC, 4, 3))
            ' OK and not-OK are the only two outcomes. Each matches the value already returned to
            ' the caller in lRaidiLongi.
            If lRaidiLongi Then
                AddLigneNDC("\T20" & BlocELU("LWOGBENDSTOK"))
            Else
                AddLigneNDC("\T20" & BlocELU("LWOGBENDSTNOK"))
            End If
        End If

    End Sub

#End Region

End Module
