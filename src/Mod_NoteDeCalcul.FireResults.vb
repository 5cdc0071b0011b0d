Partial Module Mod_NoteDeCalcul

#Region "Déclarations"

#End Region

#Region "Temporaire test incendie rapport"
    ''' <summary>
    ''' Prints reference tables of the fire functions: forward reduction factors against
    ''' temperature, then two inverse tables, then specific heat and the standard fire curve through
    ''' the two helpers called at the end.
    ''' </summary>
    Private Sub TempEditeTestIncendie()
        Dim iCol0 As Integer = 12, Zepsd As [Single](), LTotCol As [Single], i As Integer, t As Double, phiy As Double, fyRed As Double, fyRedClass4 As Double, j As Integer
        ' Four equal columns of 11; the header row passes their sum as the total width.
        ReDim Zepsd(3)
        Zepsd(0) = 11
        Zepsd(1) = 11
        Zepsd(2) = 11
        Zepsd(3) = 11
        LTotCol = 0
        For i = 0 To Zepsd.GetUpperBound(0)
            LTotCol = LTotCol + Zepsd(i)
        Next i
        SautePage()
        AddTitre(1, "Test Incendie")
        AddTitre(2, "Variables")
        SauteLigne()
        AddLigneNDC("\TABLEAU 15")

        'Entête Tableau
        InitialiseLigne(4, HLIGNEENTETE, LTotCol, True, True, True)
        ' Header cells pass 5 for the first column and 4 for the others, while body rows pass
        ' 1+iCol0 and iCol0, the same first-column-plus-one pattern.
        AddCellule(Zepsd(0), 5, PositionTexteInCell.Centre, "\Sq\s (°C)")
        AddCellule(Zepsd(1), 4, PositionTexteInCell.Centre, "k\-y,\Sq\s\=")
        AddCellule(Zepsd(2), 4, PositionTexteInCell.Centre, "k\-E,\Sq\s\=")
        AddCellule(Zepsd(3), 4, PositionTexteInCell.Centre, "k\-p,0,2,\Sq\s\=")

        ' 27 rows: j = 0..26 gives t = 0, 50, …, 1300 °C, each row holding the yield, modulus and
        ' class 4 reduction factors at that temperature.
        For j = 0 To 26

            t = 0 + j * 50
            phiy = ReductionYoung(t)
            fyRed = ReductionFy(t)
            fyRedClass4 = ReductionFyClass4(t)
            InitialiseLigne(4, HLIGNE)
            AddCellule(Zepsd(0), 1 + iCol0, PositionTexteInCell.Centre, Format(t, "0.0"))
            AddCellule(Zepsd(1), iCol0, PositionTexteInCell.Centre, Format(fyRed, FORMATGAMMA))
            AddCellule(Zepsd(2), iCol0, PositionTexteInCell.Centre, Format(phiy, "0.0000"))
            AddCellule(Zepsd(3), iCol0, PositionTexteInCell.Centre, Format(fyRedClass4, FORMATGAMMA))

        Next

        FinTableau()

        SautePage()
        AddLigneNDC("\TABLEAU 15")

        'Entête Tableau
        InitialiseLigne(3, HLIGNEENTETE, Zepsd(0) + Zepsd(1) + Zepsd(2), True, True, True)
        AddCellule(Zepsd(0), 5, PositionTexteInCell.Centre, "k")
        AddCellule(Zepsd(1), 4, PositionTexteInCell.Centre, "\Sq\s (°C)")
        AddCellule(Zepsd(1), 4, PositionTexteInCell.Centre, "k\-y,\Sq\s\=")
        ' 22 rows: j*1/20 gives the factor 0, 0.05, …, 1.05; each is turned into a temperature by
        ' the inverse function, then fed back to ReductionFy, so the third column shows whether
        ' the round trip returns the requested factor.
        For j = 0 To 21
            phiy = j * 1 / 20
            t = InverseReductionFy(phiy)
            fyRed = ReductionFy(t)

            InitialiseLigne(3, HLIGNE)
            AddCellule(Zepsd(0), 1 + iCol0, PositionTexteInCell.Centre, Format(phiy, FORMATGAMMA))
            AddCellule(Zepsd(1), iCol0, PositionTexteInCell.Centre, Format(t, "0.0"))
            AddCellule(Zepsd(2), iCol0, PositionTexteInCell.Centre, Format(fyRed, FORMATGAMMA))

        Next j
        FinTableau()
        SautePage()
        AddLigneNDC("\TABLEAU 15")

        'Entête Tableau
        InitialiseLigne(3, HLIGNEENTETE, Zepsd(0) + Zepsd(1) + Zepsd(2), True, True, True)
        AddCellule(Zepsd(0), 5, PositionTexteInCell.Centre, "k")
        AddCellule(Zepsd(1), 4, PositionTexteInCell.Centre, "\Sq\s (°C)")
        AddCellule(Zepsd(1), 4, PositionTexteInCell.Centre, "k\-p,0,2,\Sq\s\=")
        ' Same round trip as the previous table but for the class 4 factor, using
        ' InverseReductionFyClass4 and ReductionFyClass4 as the pair.
        For j = 0 To 21
            phiy = j * 1 / 20
            t = InverseReductionFyClass4(phiy)
            fyRedClass4 = ReductionFyClass4(t)

            InitialiseLigne(3, HLIGNE)
            AddCellule(Zepsd(0), 1 + iCol0, PositionTexteInCell.Centre, Format(phiy, FORMATGAMMA))
            AddCellule(Zepsd(1), iCol0, PositionTexteInCell.Centre, Format(t, "0.0"))
            AddCellule(Zepsd(2), iCol0, PositionTexteInCell.Centre, Format(fyRedClass4, FORMATGAMMA))

        Next j
        FinTableau()

        TempEditeChaleurSpec()
        TempEditeTemperatureGaz()

    End Sub
    ''' <summary>
    ''' Tabulates ChaleurSpecifique from 20 °C to 1200 °C in 20 °C steps, giving 60 rows, splitting
    ''' the table across pages when the line count grows too large.
    ''' </summary>
    Private Sub TempEditeChaleurSpec()
        Dim iCol0 As Integer = 12, Zepsd As [Single](), LTotCol As [Single], t As Double, cSpec As Double, OK As Boolean

        ReDim Zepsd(1)
        Zepsd(0) = 11
        Zepsd(1) = 11
        LTotCol = 0
        For i = 0 To Zepsd.GetUpperBound(0)
            LTotCol = LTotCol + Zepsd(i)
        Next i

        SautePage()
        AddTitre(2, "Chaleur spécifique")
        TempEnteteTableauChaleurSpec(Zepsd)
        OK = True
        t = 0
        ' The step is added before the first row, so 0 °C is never printed and the first row is 20
        ' °C.
        Do While OK
            t = t + 20
            cSpec = ChaleurSpecifique(t)
            ' The check runs before the row is written, so a new page always starts with a fresh
            ' header followed by the pending row.
            If nbLignes > 56 Then
                FinTableau()
                SautePage()
                TempEnteteTableauChaleurSpec(Zepsd)
            End If
            InitialiseLigne(2, HLIGNE)
            AddCellule(Zepsd(0), 1 + iCol0, PositionTexteInCell.Centre, Format(t, "0.0"))
            AddCellule(Zepsd(1), iCol0, PositionTexteInCell.Centre, Format(cSpec, "0.0"))
            ' The test follows the row, so the row at 1200 °C is still printed before the loop
            ' stops.
            OK = (t < 1200)
        Loop
        FinTableau()
    End Sub
    ''' <summary>
    ''' Header for the specific-heat table; it is called again after every page break so each page
    ''' starts with column titles.
    ''' </summary>
    Private Sub TempEnteteTableauChaleurSpec(LCol() As [Single])
        AddLigneNDC("\TABLEAU 15")
        'Entête Tableau
        InitialiseLigne(2, HLIGNEENTETE, LCol(0) + LCol(1), True, True, True)
        AddCellule(LCol(0), 5, PositionTexteInCell.Centre, "\Sq\s (°C)")
        AddCellule(LCol(1), 4, PositionTexteInCell.Centre, "c\-a\= (J/kgK)")
    End Sub
    ''' <summary>
    ''' Tabulates CourbeNormaliseeFeu with time in seconds from 60 to 3600 in 60 s steps, printing
    ''' it as whole minutes 1 to 60, and breaks pages the same way as the specific-heat table.
    ''' </summary>
    Private Sub TempEditeTemperatureGaz()
        Dim iCol0 As Integer = 12, Zepsd As [Single](), LTotCol As [Single], t As Double, Tg As Double, OK As Boolean

        ReDim Zepsd(1)
        Zepsd(0) = 11
        Zepsd(1) = 11
        LTotCol = 0
        For i = 0 To Zepsd.GetUpperBound(0)
            LTotCol = LTotCol + Zepsd(i)
        Next i

        SautePage()
        AddTitre(2, "Courbe normalisée incendie")
        TempEnteteTableauTemperatureGaz(Zepsd)
        OK = True
        t = 0
        Do While OK
            t = t + 60
            Tg = CourbeNormaliseeFeu(t)
            If nbLignes > 56 Then
                FinTableau()
                SautePage()
                TempEnteteTableauTemperatureGaz(Zepsd)
            End If
            InitialiseLigne(2, HLIGNE)
            ' t is in seconds and is shown in minutes, e.g. t = 1800 prints as 30.
            AddCellule(Zepsd(0), 1 + iCol0, PositionTexteInCell.Centre, Format(t / 60, "0."))
            AddCellule(Zepsd(1), iCol0, PositionTexteInCell.Centre, Format(Tg, "0.0"))
            OK = (t < 3600)
        Loop
        FinTableau()
    End Sub
    Private Sub TempEnteteTableauTemperatureGaz(LCol() As [Single])
        AddLigneNDC("\TABLEAU 15")
        'Entête Tableau
        InitialiseLigne(2, HLIGNEENTETE, LCol(0) + LCol(1), True, True, True)
        AddCellule(LCol(0), 5, PositionTexteInCell.Centre, "t (mn)")
        AddCellule(LCol(1), 4, PositionTexteInCell.Centre, "\Sq\s\-G\= (°C)")
    End Sub
#End Region

#Region "Calcul au feu"
    ''' <summary>
    ''' Writes the fire-design result tables for a beam (net section, web posts, gross section, and
    ''' lateral-torsional buckling where relevant), then the detailed fire calculation when the
    ''' report detail level asks for it.
    ''' </summary>
    Private Sub AAB_EditeResultatsIncendie(MyBeam As Cls_Beam)
        Dim iCol0 As Integer = 12, LCol() As [Single], nCol As Integer, lExpert As Boolean

        ' Seven column widths are always prepared; only the first nCol are used, and the post,
        ' gross and buckling tables use one column fewer than the net-section table.
        ReDim LCol(6)
        LCol(0) = 8
        LCol(1) = 8
        LCol(2) = 6
        LCol(3) = 6
        LCol(4) = 8
        LCol(5) = 8
        LCol(6) = 8

        ' Expert mode adds a column, so nCol is 7 instead of 6.
        lExpert = InfoACB.lExpert
        If lExpert Then
            nCol = 7
        Else
            nCol = 6
        End If
        ' Nothing is written unless fire combinations exist, internal forces are available and a
        ' fire calculation is possible for this beam.
        If Not IlYaCombinaisonsIncendiesDefinies(MyBeam) Or Not MyBeam.lMNVInternes Or Not MyBeam.CalculAuFeuPossible Then Exit Sub
        ' In expert mode with an imposed reduction, the whole fire section is skipped.
        If InfoACB.lExpert And OptionsLogiciel.lImposeReduction Then Exit Sub

        SautePage()
        AddTitre(1, BlocFEU("TITLE").ToUpper())

        ' For a composite beam with this connector type, only the title and a notice line are
        ' printed, and the check tables are omitted.
        If MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreMixte And MyBeam.Dalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI Then
            SauteLigne()
            AddLigneNDC("\TW1" & BlocFEU("NOHILTIINFIRE"))
            Exit Sub
        End If

        ' The fire calculation parameters are printed before any check table, under the same
        ' title.
        Call EditeParametresCalculIncendie()

        AddTitre(2, BlocFEU("CRITERIA"))
        AddTitre(3, BlocFEU("SNET"))
        Call EnteteTableauResultatsIncendie(LCol, True, lExpert)
        ' Net-section rows pass an angle and True for the fourth flag; the other tables pass 0 and
        ' False and use nCol - 1 columns, matching the header built with False.
        LigneTableauResultatIncendie("\SG\s\-M\=", MyBeam.VerificationsFeu.NetFlexion, MyBeam.VerificationsFeu.AngleELUFlexionNet, nCol, LCol, True, True, lExpert)
        LigneTableauResultatIncendie("\SG\s\-N\=", MyBeam.VerificationsFeu.NetNormal, MyBeam.VerificationsFeu.AngleELUNormalNet, nCol, LCol, True, True, lExpert)
        LigneTableauResultatIncendie("\SG\s\-V\=", MyBeam.VerificationsFeu.NetTranchant, MyBeam.VerificationsFeu.AngleELUTranchantNet, nCol, LCol, True, True, lExpert)
        LigneTableauResultatIncendie("\SG\s\-MN\=", MyBeam.VerificationsFeu.NetInteractionMN, MyBeam.VerificationsFeu.AngleELUInteractionMN, nCol, LCol, True, True, lExpert)
        LigneTableauResultatIncendie("\SG\s\-MV\=", MyBeam.VerificationsFeu.NetInteractionMV, MyBeam.VerificationsFeu.AngleELUInteractionMV, nCol, LCol, True, True, lExpert)
        LigneTableauResultatIncendie("\SG\s\-NV\=", MyBeam.VerificationsFeu.NetInteractionNV, MyBeam.VerificationsFeu.AngleELUInteractionNV, nCol, LCol, True, True, lExpert)
        LigneTableauResultatIncendie("\SG\s\-MNV\=", MyBeam.VerificationsFeu.NetInteractionMNV, MyBeam.VerificationsFeu.AngleELUInteractionMNV, nCol, LCol, True, True, lExpert)
        FinTableau()

        AddTitre(3, BlocFEU("SPOSTS"))
        Call EnteteTableauResultatsIncendie(LCol, False, lExpert)
        LigneTableauResultatIncendie("\SG\s\-Vh\=", MyBeam.VerificationsFeu.CisaillementMontant, 0, nCol - 1, LCol, False, True, lExpert)
        LigneTableauResultatIncendie("\SG\s\-b\=", MyBeam.VerificationsFeu.StabiliteMontant, 0, nCol - 1, LCol, False, True, lExpert)
        FinTableau()

        AddTitre(3, BlocFEU("SGROSS"))
        Call EnteteTableauResultatsIncendie(LCol, False, lExpert)
        LigneTableauResultatIncendie("\SG\s\-Mg\=", MyBeam.VerificationsFeu.BrutFlexion, 0, nCol - 1, LCol, False, True, lExpert)
        LigneTableauResultatIncendie("\SG\s\-Vg\=", MyBeam.VerificationsFeu.BrutCisaillement, 0, nCol - 1, LCol, False, True, lExpert)
        FinTableau()

        ' Lateral-torsional buckling is listed only for a steel beam without continuous lateral
        ' restraint, and its title comes from the ULS text block.
        If MyBeam.Type = Cls_Beam.Enu_TypeBeam.HauteurConstante And Not MyBeam.MaintienLateral.lContinu Then
            AddTitre(3, BlocELU("SGLOBAL"))
            Call EnteteTableauResultatsIncendie(LCol, False, lExpert)
            LigneTableauResultatIncendie("\SG\s\-LT\=", MyBeam.VerificationsFeu.Deversement, 0, nCol - 1, LCol, False, True, lExpert)
            FinTableau()
        End If

        ' Printed after all tables whatever checks were listed.
        AddLigneNDC("\TW3" & BlocFEU("WARNINGSHEARB"))

        ' The detailed fire calculation is appended only at the detailed report level.
        If InfoACB.DetailNDC = Enum_NiveauDetailNDC.Detaillee Then EditDetailleeCalculIncendie(MyBeam)


    End Sub
#End Region

#Region "Edition Note de Calcul Détailée: Section avec ouverture Phi"


    ''' <summary>
    ''' Builds the inclined tee at angle φ through the opening for one chord, returns its class,
    ''' geometry and projected forces through ByRef arguments, and prints height, areas and forces.
    ''' </summary>
    Private Sub EditionDetailleeOuvertureInfoSectionPhi(MyBeam As Cls_Beam, MySection As Cls_Section, lMSup As Boolean, iOuv As Integer, Diametre As Double, BRing As Double, TRing As Double, hTe0 As Double, FyMemb As Double, Angle As Double,
                           CosPhi As Double, SinPhi As Double, NmEd As Double, VmEd As Double, lIncendie As Boolean,
                           ByRef Classe0 As Integer, ByRef hPhi As Double, ByRef APhi As Double, ByRef AvPhi As Double, ByRef InertieYPhi As Double, ByRef zGPhi As Double, ByRef NPhiEd As [Double], ByRef VPhiEd As [Double], ByRef MPhiEd As [Double])
        'Section avec ouverture Phi
        Dim Bf As Double = MySection.Bf, Tf As Double = MySection.Tf, Tw As Double = MySection.Tw, Rc As Double = MySection.Rc, Ze As Double, InertieZ As Double, zeta As Double
        ' The class is found from the straight tee of height hTe0 under the chord axial force
        ' NmEd.
        Classe0 = ClasseTeMembrure(NmEd, hTe0, Bf, Tf, Tw, Rc, BRing, TRing, Diametre, FyMemb, lIncendie)
        ' This first call fills zGPhi for the straight tee; zeta saves the lever arm from it
        ' before the second call overwrites the same ByRef outputs.
        Call ProprietesSectionTePhi(hTe0, Bf, Tf, Tw, Rc, BRing, TRing, APhi, AvPhi, zGPhi, InertieYPhi, InertieZ)
        zeta = Diametre / 2 - TRing + zGPhi

        Select Case MyBeam.Type
            Case Cls_Beam.Enu_TypeBeam.HauteurConstante, Cls_Beam.Enu_TypeBeam.PoutreCourbe, Cls_Beam.Enu_TypeBeam.PoutreMixte
                ' Constant-height beams: the tee is measured along the inclined radius, e.g. hTe0
                ' = 100, D = 400, φ = 30° gives (100 + 200)/0.866 − 200 ≈ 146.4.
                hPhi = (hTe0 + Diametre / 2) / CosPhi - Diametre / 2
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente, Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente
                ' Variable-height beam types take the inclined tee height from the tapered
                ' geometry at this opening.
                hPhi = HauteurTeInclineePoutreHVariable(MyBeam, iOuv, Angle)
        End Select
        ' The inclined cut crosses the flange obliquely, so the flange thickness is entered as Tf
        ' / cos φ; the returned APhi, AvPhi and zGPhi now describe the inclined tee.
        Call ProprietesSectionTePhi(hPhi, Bf, Tf / CosPhi, Tw, Rc, BRing, TRing, APhi, AvPhi, zGPhi, InertieYPhi, InertieZ)
        Ze = MyBeam.Ouvertures(iOuv).Diametre / 2 - TRing + zGPhi
        ' Chord forces are projected on the inclined section: at φ = 0, NPhiEd = NmEd and VPhiEd =
        ' VmEd; the shear also takes the part of N weighted by AvPhi / APhi.
        NPhiEd = NmEd * CosPhi - VmEd * SinPhi
        VPhiEd = NmEd * SinPhi * AvPhi / APhi + VmEd * CosPhi
        ' The moment comes from the offset between the straight tee centroid (zeta) and the
        ' inclined tee centroid (Ze) rotated by φ, plus the shear acting over Ze·sin φ.
        MPhiEd = NmEd * (zeta - Ze * CosPhi) + VmEd * Ze * SinPhi

        Call SauteLigne()
        ' lMSup selects whether the heading is the top-chord or the bottom-chord title; the
        ' computation above is the same for both.
        If lMSup Then
            Call AddLigneNDC("\T16\G" & BlocELU("DETGNTOPCHORD") & "\g")
        Else
            Call AddLigneNDC("\T16\G" & BlocELU("DETGNBOTCHORD") & "\g")
        End If

        Call AddLigneNDC(DTAB01 & BlocELU("DETGHHPHI") & "\T40h\-\Sf\s\=\T48=\T51" &
            GetStringInUnit(hPhi, Enu_TypeVariable.Dimension, 3, 3, True))
        Call AddLigneNDC("\T40A\-\Sf\s\=\T48=\T51" &
            GetStringInUnit(APhi, Enu_TypeVariable.AireDimension, 4, 3, False) & " " & tabUnitLongueur(indUnitDimensions) &
            "\+2\=\T65A\-v\Sf\s\=\T73=\T76" &
            GetStringInUnit(AvPhi, Enu_TypeVariable.AireDimension, 4, 3, False) & " " & tabUnitLongueur(indUnitDimensions) & "\+2\=")

        Call AddLigneNDC(DTAB01 & BlocELU("DETGNPROJECTED") & "\T40N\-\Sf\s\=\T48=\T51" &
            GetStringInUnit(NPhiEd, Enu_TypeVariable.Force, 4, 3, True) &
            "\T65V\-\Sf\s\=\T73=\T76" &
            GetStringInUnit(VPhiEd, Enu_TypeVariable.Force, 4, 3, True))

        Call AddLigneNDC("\T40M\-\Sf\s\=\T48=\T51" &
            GetStringInUnit(MPhiEd, Enu_TypeVariable.Moment, 4, 3, True))


    End Sub

    ''' <summary>
    ''' Returns the inclined tee height for tapered beams at an opening, from the straight half
    ''' height at the opening position, the check angle and the taper angle seen by that opening.
    ''' </summary>
    Private Function HauteurTeInclineePoutreHVariable(MyBeam As Cls_Beam, iOuv As Integer, Angle As Double) As Double
        Dim DemiHsom As Double, CosA As Double, AngleOuv As Double, xTe As Double, hTe0 As Double, hajoute As Double
        Dim alpha As Double, CoS As Double

        ' Angle arrives in degrees and is converted to radians for the cosine.
        CosA = System.Math.Cos(Angle * Math.PI / 180)
        ' HauteurSectionDroite fills hTe0 and xTe through ByRef arguments; their sum is the half
        ' height used below.
        MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(iOuv).xPos, hTe0, xTe)
        DemiHsom = hTe0 + xTe
        Select Case MyBeam.Type
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente
                ' The taper angle depends on which line of the beam is kept horizontal.
                Select Case MyBeam.ConfigurationHV
                    Case Cls_Beam.Enu_ConfigurationHVariable.AxeNeutreHorinzontal
                        AngleOuv = MyBeam.AlphaAxeNeutre
                    Case Cls_Beam.Enu_ConfigurationHVariable.SemelleInfHorizontale
                        AngleOuv = MyBeam.AlphaSemelleSup - MyBeam.AlphaAxeNeutre
                    Case Cls_Beam.Enu_ConfigurationHVariable.SemelleSupHorizontale
                        AngleOuv = -(MyBeam.AlphaSemelleInf - MyBeam.AlphaAxeNeutre)
                End Select
                ' CoS decides how openings in the second half see the taper: a single slope keeps the
                ' same sign (1), while a double slope mirrors it (−1). For any other beam type
                ' both stay 0, so alpha is 0.
                CoS = 1
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                AngleOuv = MyBeam.AlphaSemelleSup - MyBeam.AlphaAxeNeutre

                CoS = -1
        End Select
        ' The comparison uses floating division: with 9 openings the limit is 4.5, so indices 5 to
        ' 8 take the second-half branch.
        If iOuv >= MyBeam.Ouvertures.Count / 2 Then
            alpha = CoS * AngleOuv
        Else
            alpha = AngleOuv
        End If
        ' With alpha = 0 the cosine ratio is 1 and the result reduces to DemiHsom / (2·cos Angle)
        ' − D/2, the constant-height form.
        hajoute = DemiHsom / (4 * CosA) * (1 + System.Math.Cos(Angle * Math.PI / 180 - alpha) / System.Math.Cos(Angle * Math.PI / 180 + alpha)) - MyBeam.Ouvertures(iOuv).Diametre / 2
        Return hajoute
    End Function

    ''' <summary>
    ''' Sets the ring stiffener width and thickness for an opening and prints them; openings not
    ''' filled as stiffened cells get zero for both, so later section properties ignore the ring.
    ''' </summary>
    Private Sub EditionDetailleeOuvertureInfoRing(MyBeam As Cls_Beam, iOuv As Integer, ByRef BRing As Double, ByRef TRing As Double)
        'Infos Ring

        If MyBeam.Ouvertures(iOuv).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE Then
            BRing = MyBeam.RingWidth
            TRing = MyBeam.RingEp
            Call AddLigneNDC(DTAB01 & BlocELU("DETGNRING") & "\T40b\-Ring\=\T48=\T51" &
                GetStringInUnit(BRing, Enu_TypeVariable.Dimension, 4, 3, True) &
                "\T65t\-Ring\=\T73=\T76" &
                GetStringInUnit(TRing, Enu_TypeVariable.Dimension, 4, 3, True))
        Else
            BRing = 0
            TRing = 0
        End If
    End Sub
    ''' <summary>
    ''' Short form that prints N and reads the shear at the opening section itself.
    ''' </summary>
    Private Sub EditionDetailleeOuvertureSollicitations(MyBeam As Cls_Beam,
                                                        CoefComb() As List(Of Double),
                                                        iCasDeb As Integer, iCasFin As Integer,
                                                        iOuv As Integer, iComb As Integer, SymbolU As String,
                                                        ByRef MEd As Double, ByRef VEdG As Double, ByRef VEdD As Double, ByRef NEdG As Double, ByRef NEdD As Double)
        Call EditionDetailleeOuvertureSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iOuv, iComb, SymbolU, MEd, VEdG, VEdD, NEdG, NEdD, True, True)
    End Sub

    ''' <summary>
    ''' Combines the load cases iCasDeb..iCasFin with the coefficients of combination iComb, returns
    ''' M, V and N at the opening, and prints them.
    ''' </summary>
    Private Sub EditionDetailleeOuvertureSollicitations(MyBeam As Cls_Beam,
                                                        CoefComb() As List(Of Double),
                                                        iCasDeb As Integer, iCasFin As Integer,
                                                        iOuv As Integer, iComb As Integer, SymbolU As String,
                                                        ByRef MEd As Double, ByRef VEdG As Double, ByRef VEdD As Double, ByRef NEdG As Double, ByRef NEdD As Double, lEditeNEd As Boolean, lVauCentre As Boolean)

        Dim tabMEd() As Double, tabVEd(,) As Double, tabNEd(,) As Double, chargementsDefinis01() As Boolean

        'First Compute Sollicitations
        Call MyBeam.ChargementsDefinis(chargementsDefinis01)
        ' The combined arrays are indexed by beam section; SecOuv maps the opening to its section,
        ' and the second index of the V and N arrays selects the left (0) or right (1) value.
        Call CombineMNV(CoefComb(iComb), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, iCasDeb, iCasFin, chargementsDefinis01, tabMEd, tabVEd, tabNEd)

        MEd = tabMEd(MyBeam.SecOuv(iOuv))
        ' When lVauCentre is False, the left shear is read from the section before the opening and
        ' the right shear from the one after, so both neighbouring sections must exist.
        If lVauCentre Then
            VEdG = tabVEd(MyBeam.SecOuv(iOuv), 0)
            VEdD = tabVEd(MyBeam.SecOuv(iOuv), 1)
        Else
            VEdG = tabVEd(MyBeam.SecOuv(iOuv) - 1, 0)
            VEdD = tabVEd(MyBeam.SecOuv(iOuv) + 1, 1)
        End If

        NEdG = tabNEd(MyBeam.SecOuv(iOuv), 0)
        NEdD = tabNEd(MyBeam.SecOuv(iOuv), 1)

        ' Combinations are numbered from 1 in the report, so iComb = 0 prints as SymbolU followed
        ' by 1.
        Call AddLigneNDC(DTAB01 & BlocELU("DETGNCOMBI") & " " & SymbolU & iComb + 1)
        Call AddLigneNDC(DTAB01 & BlocELU("DETGNMOMENT") & "\T40M\-Ed\=\T48=\T51" &
                         GetStringInUnit(MEd, Enu_TypeVariable.Moment, 4, 3, True))


        Call AddLigneNDC(DTAB01 & BlocELU("DETGNSHEAR") &
                         "\T40V\-Ed,l\=\T48=\T51" & GetStringInUnit(VEdG, Enu_TypeVariable.Force, 4, 3, True) &
                         "\T65V\-Ed,r\=\T73=\T76" & GetStringInUnit(VEdD, Enu_TypeVariable.Force, 4, 3, True))

        If lEditeNEd Then
            Call AddLigneNDC(DTAB01 & BlocELU("DETGNNORMAL") & "\T40N\-Ed,l\=\T48=\T51" & GetStringInUnit(NEdG, Enu_TypeVariable.Force, 4, 3, True) &
                             "\T65N\-Ed,r\=\T73=\T76" & GetStringInUnit(NEdD, Enu_TypeVariable.Force, 4, 3, True))
        End If

    End Sub
    ''' <summary>
    ''' Splits the global forces at an opening between the top and bottom chords, returning axial
    ''' and shear forces on each side, and prints them.
    ''' </summary>
    Private Sub EditionDetailleeEffortsMembrure(MyBeam As Cls_Beam, lMixte As Boolean, iOuv As Integer, lIncendie As Boolean, ASup As Double, AInf As Double, AvSup As Double, AvInf As Double, MEd As Double, VEdG As Double, VEdD As Double,
                               NEdG As Double, NEdD As Double, ByRef NmSupG As Double, ByRef NmInfG As Double,
                               ByRef NmSupD As Double, ByRef NmInfD As Double, ByRef VmSupG As Double, ByRef VmInfG As Double, ByRef VmSupD As Double, ByRef VmInfD As Double)

        Dim GammaC As Double, RapportAvCD As Double, MplAseTendu() As Double, MplAseComp() As Double,
            VSupD As Double, VInfD As Double, MSupCD As Double, MInfCD As Double, VRdCD As Double,
            VSupG As Double, VInfG As Double,
            EDVTabRd() As Double, MpAComp() As Double, OInf As Double, OSup As Double, RapportAv As Double, RapportA As Double
        ' The composite path runs only when both the flag is set and the beam is composite;
        ' otherwise the steel-only split below is used.
        If lMixte And MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Then
            ' The fire safety factor for concrete replaces the normal one when lIncendie is True.
            If lIncendie Then
                GammaC = MyBeam.Gamma.GammaCFeu
            Else
                GammaC = MyBeam.Gamma.GammaC
            End If

            Call MomentsPlastiquesOuverturesMixtes(MyBeam, lIncendie, EDVTabRd, MplAseTendu, MplAseComp, MpAComp, True)
            ' Chord forces scale linearly with MEd / EDVTabRd, using the plastic values computed
            ' for this opening. The left and right sides are then set equal, so in this branch
            ' NEdG and NEdD do not enter.
            NmSupG = MplAseTendu(iOuv) * MEd / EDVTabRd(iOuv)
            NmInfG = MplAseComp(iOuv) * MEd / EDVTabRd(iOuv)
            MSupCD = MpAComp(iOuv) * MEd / EDVTabRd(iOuv)
            NmSupD = NmSupG
            NmInfD = NmInfG
            MInfCD = MSupCD

            ' The slab takes shear up to VRdCD and the steel takes the excess, e.g. VEdG = −150
            ' with VRdCD = 100 gives VSupG = −100 and VInfG = −50, since Sign keeps the direction.
            VRdCD = VRdDalleOuvertures(MyBeam, iOuv, GammaC)
            If System.Math.Abs(VEdG) <= VRdCD Then
                VSupG = VEdG
                VInfG = 0
            Else
                VSupG = System.Math.Sign(VEdG) * VRdCD
                VInfG = VEdG - VSupG
            End If
            If System.Math.Abs(VEdD) <= VRdCD Then
                VSupD = VEdD
                VInfD = 0
            Else
                VSupD = System.Math.Sign(VEdD) * VRdCD
                VInfD = VEdD - VSupD
            End If

            ' Only the steel share is divided between the chords by shear area; with AvSup = 20
            ' and AvInf = 30 the ratio is 0.4, so −50 becomes −20 top and −30 bottom.
            RapportAvCD = AvSup / (AvSup + AvInf)
            ' 4.37
            VmSupG = RapportAvCD * VInfG
            VmSupD = RapportAvCD * VInfD
            VmInfG = (1 - RapportAvCD) * VInfG
            VmInfD = (1 - RapportAvCD) * VInfD

            Call AddLigneNDC(DTAB01 & BlocELU("DETOUVVRD") &
                             "\T40V\-Rd,slab\=\T48=\T51" & GetStringInUnit(VRdCD, Enu_TypeVariable.Force, 4, 3, True))
            ' The warning follows the slab resistance line only when the option is set.
            If OptionsLogiciel.lTranchantDalleEN Then Call AddLigneNDC("\T40\I" & BlocELU("VRDWARNINGEN") & "\i")
            Call AddLigneNDC(DTAB01 & BlocELU("DETOUVSHEARR") &
                             "\T40V\-Ed,Slab,l\=\T48=\T51" & GetStringInUnit(VSupG, Enu_TypeVariable.Force, 4, 3, True) &
                    "\T65V\-Ed,Steel,l\=\T73=\T76" & GetStringInUnit(VInfG, Enu_TypeVariable.Force, 4, 3, True))
            Call AddLigneNDC("\T40V\-Ed,Slab,r\=\T48=\T51" & GetStringInUnit(VSupD, Enu_TypeVariable.Force, 4, 3, True) &
                    "\T65V\-Ed,Steel,r\=\T73=\T76" & GetStringInUnit(VInfD, Enu_TypeVariable.Force, 4, 3, True))

        Else
            ' CentreGraviteTes fills the centroid distances of the two tees; their sum is the
            ' lever arm of the chord couple.
            Call MyBeam.CentreGraviteTes(iOuv, OSup, OInf)
            RapportAv = AvSup / (AvSup + AvInf)
            RapportA = ASup / (ASup + AInf)

            ' 4.36
            NmSupG = MEd / (OSup + OInf) + RapportA * NEdG
            ' Axial: ±MEd/(OSup+OInf) plus a share of NEd by area, e.g. M = 200, lever arm 0.5,
            ' NEd = 100 and equal areas give 450 for the top chord and −350 for the bottom.
            NmInfG = -MEd / (OSup + OInf) + (1 - RapportA) * NEdG


            NmSupD = MEd / (OSup + OInf) + RapportA * NEdD
            NmInfD = -MEd / (OSup + OInf) + (1 - RapportA) * NEdD

            ' 4.37
            VmSupG = RapportAv * VEdG
            VmSupD = RapportAv * VEdD
            VmInfG = (1 - RapportAv) * VEdG
            VmInfD = (1 - RapportAv) * VEdD

        End If
        ' Printing comes after both branches, so the same four chord lines appear for composite
        ' and steel-only beams.
        Call AddLigneNDC(DTAB01 & BlocELU("DETGNNM") &
                        "\T40N\-m,sup,l\=\T48=\T51" & GetStringInUnit(NmSupG, Enu_TypeVariable.Force, 4, 3, True) &
                         "\T65N\-m,sup,r\=\T73=\T76" & GetStringInUnit(NmSupD, Enu_TypeVariable.Force, 4, 3, True))
        Call AddLigneNDC("\T40N\-m,inf,l\=\T48=\T51" & GetStringInUnit(NmInfG, Enu_TypeVariable.Force, 4, 3, True) &
                         "\T65N\-m,inf,r\=\T73=\T76" & GetStringInUnit(NmInfD, Enu_TypeVariable.Force, 4, 3, True))

        Call AddLigneNDC(DTAB01 & BlocELU("DETGNVM") &
                        "\T40V\-m,sup,l\=\T48=\T51" & GetStringInUnit(VmSupG, Enu_TypeVariable.Force, 4, 3, True) &
                         "\T65V\-m,sup,r\=\T73=\T76" & GetStringInUnit(VmSupD, Enu_TypeVariable.Force, 4, 3, True))
        Call AddLigneNDC("\T40V\-m,inf,l\=\T48=\T51" & GetStringInUnit(VmInfG, Enu_TypeVariable.Force, 4, 3, True) &
                         "\T65V\-m,inf,r\=\T73=\T76" & GetStringInUnit(VmInfD, Enu_TypeVariable.Force, 4, 3, True))

    End Sub

#End Region

End Module
