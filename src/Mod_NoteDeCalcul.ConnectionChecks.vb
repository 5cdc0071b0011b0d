Partial Module Mod_NoteDeCalcul

    ''' <summary>
    ''' Joins "\T48", "=" and "\T51". The opening checks below write this same sequence inline
    ''' between a symbol and its value.
    ''' </summary>

#Region "ULS verifications"

#Region "Connection"

#Region "Degree of connection and shear connectors"
    'Degree of connection and shear connectors
    Private Sub EditionDetailDegreeConnexion(ByVal MyBeam As Cls_Beam, ByVal lIncendie As Boolean, ByVal lLWO As Boolean)
        ' Reports the governing degree of connection. It picks the ULS combination closest to the
        ' minimum degree and finds that combination's governing section. There it compares the
        ' connection resistance with the weaker of the steel and concrete resistances, then prints
        ' the minimum-degree page. Nothing is returned; all output goes to the report. lIncendie
        ' only switches the partial factors, and lLWO chooses the gross steel resistance instead
        ' of the resistance at an opening.
        Dim TexteSymbole As String

        Dim DDCRd As Double
        Dim DDCNc As Double
        Dim DDCGammaC As Double
        Dim DDCGammaM0 As Double

        Dim DDCRatio As Double

        'Shear connection resistance
        Dim vNcdEACier As Double
        Dim vNcdEABeton As Double

        Dim vNcd As Double
        Dim iCombi As Integer

        Dim DegreeConnectionMin As Double
        Dim DegreeRatio As Double
        Dim DegreeRatioMin As Double
        Dim i As Integer

        'Position of the section which governs the shear connection
        Dim NA As Double

        'Slab effective width
        Dim Leff As Double

        'Minimal degree of connection of the beam
        DegreeConnectionMin = MyBeam.VerificationsMixtes(0).DegreConnexionMini

        'Gamma C and M0 (ULS) or their fire values
        If lIncendie Then
            ' The fire values replace gamma C and gamma M0 together, so the concrete and steel
            ' resistances below stay on the same basis.
            DDCGammaC = MyBeam.Gamma.GammaCFeu
            DDCGammaM0 = MyBeam.Gamma.GammaMFeu
        Else
            DDCGammaC = MyBeam.Gamma.GammaC
            DDCGammaM0 = MyBeam.Gamma.GammaM0
        End If

        'Combination with the smallest ratio to the minimal degree of connection
        For i = 0 To MyBeam.NombreCombinaisonsELU - 1
            ' Only combinations flagged in lCombELURules take part. DegreeRatioMin starts at 0, so
            ' the first flagged combination seeds the minimum, and a later one replaces it only
            ' when strictly smaller. With ratios 1.20, 0.90 and 1.05, the second wins and the
            ' report prints combination 2. If no combination is flagged, iCombi stays 0.
            If MyBeam.lCombELURules(i) Then
                DegreeRatio = MyBeam.VerificationsMixtes(0).DegreConnexion(i) / DegreeConnectionMin
                If DegreeRatioMin = 0 Then
                    DegreeRatioMin = DegreeRatio
                    iCombi = i
                ElseIf DegreeRatioMin > DegreeRatio Then
                    DegreeRatioMin = DegreeRatio
                    iCombi = i
                End If
            End If
        Next i

        'Position of the governing section
        NA = MyBeam.xSec(MyBeam.VerificationsMixtes(0).iSecMaxConnexion(iCombi))

        ' Left or Right title
        If NA <= MyBeam.PorteeH / 2 Then
            ' A section in the first half of the span is reported against the left end, including
            ' exactly mid-span. With PorteeH = 12, a section at 6 is still the left end.
            TexteSymbole = BlocELU("DDCLEFTEND")
        Else
            TexteSymbole = BlocELU("DDCRIGHTEND")
        End If

        ' Détail
        AddTitre(3, BlocELU("DETDEGCONNEX"))
        ' Combination indices are zero-based inside the beam, so one is added for display.
        AddLigneNDC(DTAB01 & BlocELU("DDCCOMBI") & " " & CStr(iCombi + 1))
        ' Because + binds tighter than &, the section index is incremented before it is appended,
        ' which gives the 1-based section number.
        AddLigneNDC(DTAB01 & BlocELU("DDCSECMMAX") & " sd = " & MyBeam.VerificationsMixtes(0).iSecMaxConnexion(iCombi) + 1)
        AddLigneNDC("\T16x" & "\-sd\= = " & GetString(NA, Enu_TypeVariable.Longueur) & " : " & TexteSymbole)

        'slab effective width
        Leff = LargeurParticipanteMixte(NA, MyBeam.PorteeH, MyBeam)
        'Shear connection resistance
        vNcdEABeton = ResistanceConnexionMixte(NA, MyBeam.PorteeH, MyBeam.Dalle, MyBeam.GetGammaV(1), MyBeam.GetGammaV(2), False, True)
        vNcdEACier = ResistanceConnexionMixte(NA, MyBeam.PorteeH, MyBeam.Dalle, MyBeam.GetGammaV(1), MyBeam.GetGammaV(2), False, False)

        vNcd = Math.Min(vNcdEABeton, vNcdEACier)

        'Resistance of the concrete in compression
        DDCNc = CalculResistanceBeton(NA, Leff, MyBeam.Dalle, DDCGammaC)

        'Resistance of the steel section
        If lLWO Then
            ' Without lLWO, the steel resistance is the one at an opening, with both trailing
            ' arguments passed as 0.
            DDCRd = CalculResistanceBrute(MyBeam, DDCGammaM0)
        Else
            DDCRd = CalculResistanceAcierOuverture(MyBeam, DDCGammaM0, 0, 0)
        End If

        '6.6.1.2 Degree of connection
        DDCRatio = vNcd / Math.Min(DDCRd, DDCNc)

        AddLigneNDC("\T16L\-" & "Slab\= = " & GetString(Leff, Enu_TypeVariable.Longueur))
        AddLigneNDC("\T16R\-" & "Connex\= = " & GetString(vNcd, Enu_TypeVariable.KiloNewton))
        AddLigneNDC("\T16F\-" & BlocELU("DDCSTEEL") & "\= = " & GetString(DDCRd, Enu_TypeVariable.KiloNewton) & "\T46F\-" & BlocELU("DDCCONCRETE") & "\= = " & GetString(DDCNc, Enu_TypeVariable.KiloNewton))
        ' The degree compares the connection resistance with the weaker of steel and concrete. For
        ' vNcd = 800, DDCRd = 1200 and DDCNc = 1000, the ratio is 800 / 1000 = 0.800.
        AddLigneNDC(DTAB01 & BlocELU("DDCDEGREE") & " : " & "\Sh\s = " & Format(DDCRatio, FORMATGAMMA))

        'Minimal degree of connection
        EditionDetailleeDegreeConnexionMini(MyBeam)
    End Sub

    ''' <summary>
    ''' Prints the minimum degree of connection the beam needs. It works from the connector
    ''' geometry, the larger yield strength, the span and the ratio of bottom to top flange area.
    ''' The values are only written to the report; nothing is returned to the caller or compared
    ''' with the actual degree here.
    ''' </summary>
    Private Sub EditionDetailleeDegreeConnexionMini(ByVal MyBeam As Cls_Beam)
        Dim tpDeg As Double
        Dim tpDegco3 As Double
        Dim tpDegco1 As Double
        Dim fy As Double
        Dim Fy5 As Double
        Dim lStud As Boolean
        Dim Asf As Double

        Dim DegMin As Double
        Dim Li As Double

        ' Ratio of the connector's total height to its shank diameter. For welded studs, it
        ' decides below whether the span formulas apply at all.
        Asf = MyBeam.Dalle.Connecteur.Htot / MyBeam.Dalle.Connecteur.PhiTige
        lStud = (MyBeam.Dalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.GoujonSoude)
        AddTitre(3, BlocELU("DETDEGMIN"), 4)

        'steel yield strength
        MyBeam.LimitesFy(fy, Fy5)
        ' LimitesFy fills both strengths and the larger one is kept, so the order of its two
        ' outputs does not matter in this routine.
        fy = Math.Max(fy, Fy5)

        ' Ratio of bottom flange area to top flange area, each taken as width times thickness.
        ' Equal flanges give 1. The ratio selects, or interpolates between, the two minimum
        ' degrees below.
        Li = MyBeam.SectionInf.Bf * MyBeam.SectionInf.Tf / (MyBeam.SectionSup.Bf * MyBeam.SectionSup.Tf)

        'span
        DegMin = MyBeam.PorteeH

        ' Height and diameter are printed only for welded studs; other connector types go straight
        ' to the ratio line.
        If lStud Then
            AddLigneNDC(DTAB01 & BlocELU("DDSTUD") & "\T26" & BlocELU("DDSTUDHEIGHT") & "\T32h\-sc\= = " & GetStringInUnit(MyBeam.Dalle.Connecteur.Htot, Enu_TypeVariable.Millimetres, 3, 1, True) & "\T46" & BlocELU("DDSTUDDIAMETER") & "\T52d\-c\= = " & GetStringInUnit(MyBeam.Dalle.Connecteur.PhiTige, Enu_TypeVariable.Millimetres, 3, 1, True))
        End If

        ' The threshold sits just under 4, so ratios less than 0.0004 below 4 count as 4. A welded
        ' stud under it gets a minimum degree of 1, and the span formulas are not evaluated.
        ' Non-stud connectors always take the formula branch, whatever their ratio.
        If lStud And Asf < 3.9996 Then
            AddLigneNDC("\T26" & "h\-sc\= / d\-c\= = " & GetStringInUnit(Asf, Enu_TypeVariable.SansDimension, 3, 3, False) & " < 4 : " & BlocELU("DDNOPARTIALC"))
            tpDegco3 = 1
            AddLigneNDC(DTAB01 & BlocELU("DDCDEGREEMIN") & " \Sh\s\-min\= = " & GetStringInUnit(tpDegco3, Enu_TypeVariable.SansDimension, 3, 3, False))
        Else
            AddLigneNDC("\T26" & "h\-sc\= / d\-c\= = " & GetStringInUnit(Asf, Enu_TypeVariable.SansDimension, 3, 3, False))
            ' properties to define a minimum degree of connection
            ' top flange in compression L1
            If DegMin <= 25 Then
                ' With span 10 and fy 355, the result is 1 - 1 × (0.75 - 0.30) = 0.55, which is
                ' above the floor of 0.4. Spans above 25 give 1.0.
                tpDegco1 = Math.Max(0.4, 1 - 355 / fy * (0.75 - 0.03 * DegMin))
            Else
                tpDegco1 = 1.0
            End If

            ' bottom flange in compression  L3
            If DegMin <= 20 Then
                ' With the same span and fy, tpDeg = 0.3 - 0.15 = 0.15, so tpDegco3 = 1 - 0.15 =
                ' 0.85. Spans above 20 give 1.0.
                tpDeg = 0.3 - 0.015 * DegMin
                tpDegco3 = Math.Max(0.4, 1 - 355 / fy * tpDeg)
            Else
                tpDegco3 = 1.0
            End If

            ' Li within 0.001 of 1 counts as equal flanges. Li from about 3 upward takes the
            ' bottom-flange value. Between them the value is interpolated linearly: with Li = 2
            ' and the values above, 0.55 + (0.85 - 0.55) / 2 × 1 = 0.70.
            If Math.Abs(Li - 1) < 0.001F Then
                tpDeg = tpDegco1
            ElseIf Li - 3 > -0.001F Then
                tpDeg = tpDegco3
            Else
                tpDeg = tpDegco1 + (tpDegco3 - tpDegco1) / 2 * (Li - 1)
            End If
            ' Prints both limits, then the area ratio, then the interpolated minimum, in that
            ' order.
            AddLigneNDC(DTAB01 & BlocELU("DDMACCORDING") & " EN 1994-1-1 6.6.1.2 (2)")
            AddLigneNDC(DTAB01 & BlocELU("DDMDEGMIN1") & " = " & GetStringInUnit(tpDegco1, Enu_TypeVariable.SansDimension, 3, 3, False))
            AddLigneNDC(DTAB01 & BlocELU("DDMDEGMIN3") & " = " & GetStringInUnit(tpDegco3, Enu_TypeVariable.SansDimension, 3, 3, False))
            AddLigneNDC(DTAB01 & BlocELU("DDMRATIOAREA") & " = " & GetStringInUnit(Li, Enu_TypeVariable.SansDimension, 3, 3, False))
            AddLigneNDC(DTAB01 & BlocELU("DDMLINEARINTER") & " : " & BlocELU("DDCDEGREEMIN") & " \Sh\s\-min\= = " & GetStringInUnit(tpDeg, Enu_TypeVariable.SansDimension, 3, 3, False))
        End If
    End Sub
#End Region

#Region "Resistance"
    'Resistance of the shear connector
    Private Sub EditionDetailResistanceConnecteurs(ByVal MyBeam As Cls_Beam)
        ' Prints gamma V and, for each connector zone of the slab, the design resistance PRd with
        ' the partial values the slab computes alongside it. How much detail appears depends on
        ' the connector type and on whether the slab has decking.
        Dim gv1 As Double

        Dim Symb1 As String
        Dim gv2 As Double
        Dim i As Integer
        Dim PRd As Double
        Dim PRdEa As Double
        Dim PRdPRm As Double
        Dim aAxe As Double
        ' GS and Symb1 are set only once, outside the zone loop. A value set for one zone is
        ' therefore still appended for later zones unless it is overwritten.
        Dim GS As String = ""
        Dim Tempo As Double

        AddTitre(3, BlocELU("DETPRDSTUD"), 4)

        gv1 = MyBeam.GetGammaV(1)
        gv2 = MyBeam.GetGammaV(2)

        'Gammas v distincts ou non
        If MyBeam.Gamma.lDiffGammaV Then
            ' With distinct factors, both gamma V values are printed. Otherwise only gv1 is shown,
            ' although gv2 is still passed to the resistance calls.
            AddLigneNDC("\T16" & "\Sg\s\-V" & ",1" & "\= = " & Format(gv1, "0.00"))
            AddLigneNDC("\T16" & "\Sg\s\-V" & ",2" & "\= = " & Format(gv2, "0.00"))
        Else
            AddLigneNDC("\T16" & "\Sg\s\-V" & "\= = " & Format(gv1, "0.00"))
        End If


        'Resistance des connecteurs par zone
        '-------------------------------------------------
        For i = 0 To MyBeam.Dalle.nZones - 1
            ' Besides the returned PRd, this call is relied on to fill PRdEa, PRdPRm, Tempo and
            ' aAxe, which are printed below for the zone.
            PRd = MyBeam.Dalle.ResistanceConnecteur(gv1, gv2, i, PRdEa, PRdPRm, Tempo, aAxe)

            AddLigneNDC(DTAB01 & BlocELU("DPSZONE") & " " & CStr(i + 1) & "\T35P\-Rd\= = " & GetString(PRd, Enu_TypeVariable.KiloNewton))
            ' Connector types other than these two cases get only the zone PRd line.
            Select Case MyBeam.Dalle.Connecteur.Type
                Case Cls_Connecteur.enu_TypeGoujons.GoujonSoude
                    AddLigneNDC("\T20P\-Rd1\= = " & GetString(PRdEa, Enu_TypeVariable.KiloNewton) & "\T35P\-Rd2\= = " & GetString(PRdPRm, Enu_TypeVariable.KiloNewton))
                    ' The k factor is added only for slabs with decking. If the span direction
                    ' matches neither case, Symb1 keeps its earlier value or stays Nothing, which
                    ' & joins as an empty string.
                    If MyBeam.Dalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac Then
                        Select Case MyBeam.Dalle.Bac.SensPorteur
                            Case Cls_Bac.Enu_SensPorteur.Longitudinal
                                Symb1 = "\-L\="
                            Case Cls_Bac.Enu_SensPorteur.Perpendiculaire
                                Symb1 = "\-T\="
                        End Select

                        GS = "\T35k" & Symb1 & " = " & Format(Tempo, FORMATGAMMA)
                    End If

                    ' The alpha line is always printed for welded studs; GS appends the k factor
                    ' to it only when GS has been set.
                    AddLigneNDC("\T20\Sa\s = " & Format(aAxe, FORMATGAMMA) & GS)

                Case Cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI
                    ' For this connector type the zone resistance is printed a second time, and
                    ' the k factor goes on a line of its own.
                    AddLigneNDC("\T20P\-Rd\= = " & GetString(PRd, Enu_TypeVariable.KiloNewton))

                    If MyBeam.Dalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac Then
                        Select Case MyBeam.Dalle.Bac.SensPorteur
                            Case Cls_Bac.Enu_SensPorteur.Longitudinal
                                Symb1 = "\-L\="
                            Case Cls_Bac.Enu_SensPorteur.Perpendiculaire
                                Symb1 = "\-T\="
                        End Select

                        GS = "\T20k" & Symb1 & " = " & Format(Tempo, FORMATGAMMA)
                        AddLigneNDC(GS)
                    End If
            End Select
        Next i
    End Sub

#End Region

#End Region

#Region "Member check"

#Region "Moment resistance"

    ''' <summary>
    ''' Prints the axial check of the chords at opening iOuv for one combination and one cut angle.
    ''' It first reports the forces at the opening and the chord forces at its limits, then gamma M0
    ''' and both yield strengths. For each requested chord, it resolves the section at the angle,
    ''' takes the gross or effective area by class, applies the temperature factor and prints N /
    ''' Nc,Rd. lExpert prints both chords; otherwise lTopChord chooses one.
    ''' </summary>
    Private Sub EditionDetailOuvertureGammaN(ByVal MyBeam As Cls_Beam, ByVal lMixte As Boolean, ByVal CoefComb() As List(Of Double), _
                                             ByVal iCasDeb As Integer, ByVal iCasFin As Integer, ByVal iOuv As Integer, ByVal iComb As Integer, _
                                             ByVal lTopChord As Boolean, ByVal lExpert As Boolean, _
                                             ByVal SymbolU As String, ByVal Angle As Double, _
                                             ByVal lIncendie As Boolean, ByVal lTemp As Boolean, ByVal MyTemp As Double, ByVal kyTemp As Double, ByVal kyTempCl4 As Double)

        'Shear areas and areas of the tees
        Dim AvTop As Double
        Dim AvBottom As Double
        Dim ATeTop As Double
        Dim ATeBottom As Double
        Dim GammaM0 As Double
        Dim fy5 As Double
        Dim fy As Double

        'Properties and forces of the section at the angle
        Dim iClassSec As Integer
        Dim BTe As Double
        Dim ATe As Double
        Dim AvTe As Double
        Dim Iy As Double
        Dim MyMPhi As Double
        Dim MyNPhi As Double
        Dim MyVPhi As Double
        Dim Wy As Double

        Dim SectionWidth As Double
        Dim SectionTw As Double
        Dim cosAngle As Double
        Dim sinAngle As Double
        Dim sigx As Double
        Dim VerifGammaN As Double
        Dim flexComp As Double
        Dim ACTeTop As Double
        Dim ACTeBottom As Double

        'Internal forces at the opening
        Dim MyMoment As Double
        Dim MyShear As Double
        Dim MyNormal As Double
        Dim MyNTop As Double
        Dim MyNBot As Double

        'Forces in the chords
        Dim NSupPos As Double
        Dim NInfPos As Double
        Dim NSupNeg As Double
        Dim NInfNeg As Double
        Dim VSupPos As Double
        Dim VInfPos As Double
        Dim VSupNeg As Double
        Dim VInfNeg As Double
        Dim MyNChord As Double
        Dim MyVChord As Double
        Dim DistDistrib As Double

        'Calculation with a top or a bottom flange
        Dim kRedFire As Double
        Dim HCDroite As Double
        Dim YCDroite As Double

        AddTitre(3, BlocELU("DETOPENING") & " " & CStr(iOuv + 1) & " - " & BlocELU("DETGAMMAN"), 4)

        'steel yield strength of the top and bottom tees
        MyBeam.LimitesFy(fy5, fy)

        'shear areas and areas of the tees
        MyBeam.AiresCisaillees(iOuv, AvTop, AvBottom)
        ' These areas feed only the chord-force routine below; the check itself uses the area of
        ' the section at the angle.
        MyBeam.AiresTes(iOuv, ATeTop, ATeBottom)

        'straight section heights
        MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(iOuv).xPos, HCDroite, YCDroite)

        'temperature in case of fire
        If lIncendie Then
            ' Only this temperature line depends on lIncendie. The strength reduction below
            ' depends on lTemp alone.
            EditionTemperatureDetaillee(Mod_CalculIncendie.TempRef, "\Sq\s\-Ref\=")
        End If

        'Internal forces at the opening
        EditionDetailleeOuvertureSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iOuv, iComb, SymbolU, MyMoment, MyShear, MyNormal, MyNTop, MyNBot)

        'Forces in the chords at the opening limits
        EditionDetailleeEffortsMembrure(MyBeam, lMixte, iOuv, lIncendie, ATeTop, ATeBottom, AvTop, AvBottom, MyMoment, MyShear, MyNormal, MyNTop, MyNBot, _
                                        NSupPos, NInfPos, NSupNeg, NInfNeg, VSupPos, VInfPos, VSupNeg, VInfNeg)

        'Angle
        AddLigneNDC(DTAB01 & BlocELU("DETGNANGLE") & "\T40" & "\Sf\s" & "\T48" & "=" & "\T51" & Format(Angle, "0.0"))

        'Gamma M0
        EditionDetailleeGammaM0(MyBeam.Gamma, lIncendie Or lTemp, GammaM0)
        ' The first LimitesFy output is shown and used as the top-tee strength, and the second as
        ' the bottom-tee strength.
        AddLigneNDC(DTAB01 & BlocELU("DPBFY") & "\T40" & "f\-y,top\=" & "\T48" & "=" & "\T51" & GetStringInUnit(fy5, Enu_TypeVariable.Pression, 3, 0, True) & _
                    "\T65" & "f\-y,bot\=" & "\T73" & "=" & "\T76" & GetStringInUnit(fy, Enu_TypeVariable.Pression, 3, 0, True))

        ' bottom and top ring info 
        Call EditionDetailleeOuvertureInfoRing(MyBeam, iOuv, SectionWidth, SectionTw)

        ' The angle is converted from degrees. cosAngle also thickens the flange in the class 4
        ' effective-area call.
        cosAngle = Math.Cos(Angle * Math.PI / 180)
        sinAngle = Math.Sin(Angle * Math.PI / 180)

        ' The top block runs when the top chord is requested or in expert mode. The bottom block
        ' runs when it is not, or in expert mode. So expert mode prints both chords and otherwise
        ' exactly one is printed. Both blocks share their variables, so the bottom block
        ' overwrites the top block's results.
        If lTopChord Or lExpert Then

            ' A zero or positive angle takes the chord forces of the positive side, and a negative
            ' angle those of the negative side.
            If Angle >= 0 Then
                MyVChord = VSupPos
                MyNChord = NSupPos
            Else
                MyVChord = VSupNeg
                MyNChord = NSupNeg
            End If
            sigx = fy5
            ' The distance is the straight-section height less half the opening diameter. For
            ' example, HCDroite = 300 with a 400 diameter gives 100.
            DistDistrib = HCDroite - MyBeam.Ouvertures(iOuv).Diametre / 2

            ' display key of the section properties
            EditionDetailleeOuvertureInfoSectionPhi(MyBeam, MyBeam.SectionSup, True, iOuv, MyBeam.Ouvertures(iOuv).Diametre, SectionWidth, SectionTw, _
                                                    DistDistrib, fy5, Angle, cosAngle, sinAngle, MyNChord, MyVChord, lIncendie, iClassSec, BTe, ATe, _
                                                    AvTe, Iy, MyMPhi, MyNPhi, MyVPhi, Wy)


            'Reduction factor kyTemp & kyTempl4
            EditionDetailReductionFactorFyTemp(lTemp, MyTemp, kyTemp, kyTempCl4, iClassSec = 4, kRedFire)

            'Check for the cross sectional
            Select Case iClassSec
                ' The class comes from the section-at-angle routine. A class outside 1 to 4 leaves
                ' VerifGammaN at its previous value.
                Case 1, 2, 3
                    'Gross cross-section
                    VerifGammaN = ATe * sigx * 1000000 / GammaM0 * kRedFire
                    'Effective cross-sectional
                Case 4
                    ' The flange thickness is divided by the cosine of the angle. At 30° it
                    ' becomes Tf / 0.866, about 1.155 Tf.
                    SectionEfficaceTe(BTe, MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf / cosAngle, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc, SectionWidth, SectionTw, sigx, MyBeam.Ouvertures(iOuv).Diametre, ACTeTop)

                    VerifGammaN = ACTeTop * sigx * 1000000 / GammaM0 * kRedFire
            End Select
            'N / NcRd
            flexComp = Math.Abs(MyNPhi) / VerifGammaN

            ' display the member check result

            AddLigneNDC(DTAB01 & BlocELU("DETGNCLASSCHORD") & DTAB02 & BlocELU("DETGNCLASS") & " " & CStr(iClassSec))
            AddLigneNDC(DTAB01 & BlocELU("DETGNNRD") & "\T40" & "N\-c,Rd\" & "Sf\s" & "\=" & "\T48" & "=" & "\T51" & GetStringInUnit(VerifGammaN, Enu_TypeVariable.Force, 4, 3, True))

            ' The ratio uses the absolute axial force, so tension and compression are treated
            ' alike. N at the angle of -150 against Nc,Rd = 300 gives 0.500.
            AddLigneNDC(DTAB01 & BlocELU("DETGNCHECK") & "\T40" & "\SG\s\-N" & "\=" & "\T48" & "=" & "\T51" & Format(flexComp, FORMATGAMMA))
        End If

        ' Mirrors the top block using the bottom section, the bottom yield strength, YCDroite and
        ' ACTeBottom.
        If Not lTopChord Or lExpert Then
            If Angle >= 0 Then
                MyVChord = VInfPos
                MyNChord = NInfPos
            Else
                MyVChord = VInfNeg
                MyNChord = NInfNeg
            End If
            sigx = fy
            DistDistrib = YCDroite - MyBeam.Ouvertures(iOuv).Diametre / 2

            ' display key of the section properties

            EditionDetailleeOuvertureInfoSectionPhi(MyBeam, MyBeam.SectionInf, False, iOuv, MyBeam.Ouvertures(iOuv).Diametre, _
                                                    SectionWidth, SectionTw, DistDistrib, fy, Angle, cosAngle, sinAngle, MyNChord, MyVChord, lIncendie, _
                                                    iClassSec, BTe, ATe, AvTe, Iy, MyMPhi, MyNPhi, MyVPhi, Wy)

            'Reduction factor kyTemp & kyTempl4
            EditionDetailReductionFactorFyTemp(lTemp, MyTemp, kyTemp, kyTempCl4, iClassSec = 4, kRedFire)

            'Check for the cross sectional
            Select Case iClassSec
                Case 1, 2, 3
                    VerifGammaN = ATe * sigx * 1000000 / GammaM0 * kRedFire
                    'Effective cross-sectional
                Case 4
                    SectionEfficaceTe(BTe, MyBeam.SectionInf.Bf, MyBeam.SectionInf.Tf / cosAngle, MyBeam.SectionInf.Tw, MyBeam.SectionInf.Rc, SectionWidth, SectionTw, sigx, MyBeam.Ouvertures(iOuv).Diametre, ACTeBottom)

                    VerifGammaN = ACTeBottom * sigx * 1000000 / GammaM0 * kRedFire
            End Select

            ' As for the top chord, the absolute force over the bottom chord resistance gives the
            ' ratio.
            flexComp = Math.Abs(MyNPhi) / VerifGammaN

            ' display the member check result
            AddLigneNDC(DTAB01 & BlocELU("DETGNCLASSCHORD") & DTAB02 & BlocELU("DETGNCLASS") & " " & CStr(iClassSec))
            AddLigneNDC(DTAB01 & BlocELU("DETGNNRD") & "\T40" & "N\-c,Rd\" & "Sf\s" & "\=" & "\T48" & "=" & "\T51" & GetStringInUnit(VerifGammaN, Enu_TypeVariable.Force, 4, 3, True))
            AddLigneNDC(DTAB01 & BlocELU("DETGNCHECK") & "\T40" & "\SG\s\-N" & "\=" & "\T48" & "=" & "\T51" & Format(flexComp, FORMATGAMMA))
        End If
    End Sub

    ''' <summary>
    ''' Prints the shear check of the chords at opening iOuv in the same sequence as the axial
    ''' check. The resistance is the shear area AvTe times the yield strength, divided by root 3 and
    ''' gamma M0, then reduced for temperature. Expert mode shows both chords; otherwise only the
    ''' one chosen by lTopChord appears.
    ''' </summary>
    Private Sub EditionDetailOuvertureGammaV(ByVal MyBeam As Cls_Beam, ByVal lMixte As Boolean, ByVal CoefComb() As List(Of Double), _
                                           ByVal iCasDeb As Integer, ByVal iCasFin As Integer, ByVal iOuv As Integer, ByVal iComb As Integer, _
                                           ByVal SymbolU As String, ByVal Angle As Double, _
                                           ByVal lTopChord As Boolean, ByVal lExpert As Boolean, _
                                           ByVal lIncendie As Boolean, ByVal lTemp As Boolean, ByVal MyTemp As Double, _
                                           ByVal kyTemp As Double, ByVal kyTempCl4 As Double)

        'Shear areas and areas of the tees
        Dim AvTop As Double
        Dim AvBottom As Double
        Dim ATeTop As Double
        Dim ATeBottom As Double
        Dim GammaM0 As Double
        Dim fy5 As Double
        Dim fy As Double

        'Properties and forces of the section at the angle
        Dim iClassSec As Integer
        Dim BTe As Double
        Dim ATe As Double
        Dim AvTe As Double
        Dim Iy As Double
        Dim MyMPhi As Double
        Dim MyNPhi As Double
        Dim MyVPhi As Double
        Dim Wy As Double

        Dim SectionWidth As Double
        Dim SectionTw As Double

        Dim sigx As Double
        Dim flexComp As Double
        Dim VerifGammaV As Double

        'Internal forces at the opening
        Dim MyMoment As Double
        Dim MyShear As Double
        Dim MyNormal As Double
        Dim MyNTop As Double
        Dim MyNBot As Double
        Dim cosAngle As Double
        Dim sinAngle As Double

        'Forces in the chords
        Dim NSupPos As Double
        Dim NInfPos As Double
        Dim NSupNeg As Double
        Dim NInfNeg As Double
        Dim VSupPos As Double
        Dim VInfPos As Double
        Dim VSupNeg As Double
        Dim VInfNeg As Double
        Dim MyNChord As Double
        Dim MyVChord As Double
        Dim DistDistrib As Double

        Dim sqrt3 As Double

        'Calculation with a top or a bottom flange
        Dim kRedFire As Double

        Dim HCDroite As Double
        Dim YCDroite As Double

        AddTitre(3, BlocELU("DETOPENING") & " " & CStr(iOuv + 1) & " - " & BlocELU("DETGAMMAV"), 4)
        'steel yield strength of the top and bottom tees
        MyBeam.LimitesFy(fy5, fy)

        'shear areas and areas of the tees
        MyBeam.AiresCisaillees(iOuv, AvTop, AvBottom)
        MyBeam.AiresTes(iOuv, ATeTop, ATeBottom)

        'straight section heights
        MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(iOuv).xPos, HCDroite, YCDroite)

        'temperature in case of fire
        If lIncendie Then
            EditionTemperatureDetaillee(Mod_CalculIncendie.TempRef, "\Sq\s\-Ref\=")
        End If

        EditionDetailleeOuvertureSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iOuv, iComb, SymbolU, MyMoment, MyShear, MyNormal, MyNTop, MyNBot)

        ' display of the internal efforts and of the section at the opening limits
        EditionDetailleeEffortsMembrure(MyBeam, lMixte, iOuv, lIncendie, ATeTop, ATeBottom, AvTop, AvBottom, MyMoment, MyShear, MyNormal, MyNTop, MyNBot, _
                                        NSupPos, NInfPos, NSupNeg, NInfNeg, VSupPos, VInfPos, VSupNeg, VInfNeg)

        ' display the angle
        AddLigneNDC(DTAB01 & BlocELU("DETGNANGLE") & "\T40" & "\Sf\s" & "\T48" & "=" & "\T51" & Format(Angle, "0.0"))

        ' gammaM0
        EditionDetailleeGammaM0(MyBeam.Gamma, lIncendie Or lTemp, GammaM0)
        AddLigneNDC(DTAB01 & BlocELU("DPBFY") & "\T40" & "f\-y,top\=" & "\T48" & "=" & "\T51" & GetStringInUnit(fy5, Enu_TypeVariable.Pression, 3, 0, True) & _
                    "\T65" & "f\-y,bot\=" & "\T73" & "=" & "\T76" & GetStringInUnit(fy, Enu_TypeVariable.Pression, 3, 0, True))

        ' bottom and top ring info
        Call EditionDetailleeOuvertureInfoRing(MyBeam, iOuv, SectionWidth, SectionTw)

        ' These values are computed once and shared by both chord blocks.
        sqrt3 = Math.Sqrt(3)
        cosAngle = Math.Cos(Angle * Math.PI / 180)
        sinAngle = Math.Sin(Angle * Math.PI / 180)

        If lTopChord Or lExpert Then

            If Angle >= 0 Then
                MyVChord = VSupPos
                MyNChord = NSupPos
            Else
                MyVChord = VSupNeg
                MyNChord = NSupNeg
            End If
            sigx = fy5
            DistDistrib = HCDroite - MyBeam.Ouvertures(iOuv).Diametre / 2

            EditionDetailleeOuvertureInfoSectionPhi(MyBeam, MyBeam.SectionSup, True, iOuv, MyBeam.Ouvertures(iOuv).Diametre, SectionWidth, SectionTw, DistDistrib, _
                           fy5, Angle, cosAngle, sinAngle, MyNChord, MyVChord, lIncendie, iClassSec, BTe, ATe, AvTe, Iy, _
                           MyMPhi, MyNPhi, MyVPhi, Wy)

            'Reduction factor kyTemp & kyTempl4
            EditionDetailReductionFactorFyTemp(lTemp, MyTemp, kyTemp, kyTempCl4, False, kRedFire)
            ' The class 4 flag is always False here, so when lTemp is set the shear resistance
            ' uses kyTemp whatever the section class. With AvTe × sigx × 1000000 = 346410, gamma
            ' M0 = 1.0 and no temperature, the resistance is 346410 / 1.732 = 200000.
            VerifGammaV = AvTe * sigx * 1000000 / sqrt3 / GammaM0 * kRedFire
            ' The ratio is taken as an absolute value, so a force at the angle of 50000 against
            ' 200000 gives 0.250 whatever its sign.
            flexComp = Math.Abs(MyVPhi / VerifGammaV)

            AddLigneNDC(DTAB01 & BlocELU("DETGVVRD") & "\T40" & "V\-c,Rd\" & "Sf\s" & "\=" & "\T48" & "=" & "\T51" & GetStringInUnit(VerifGammaV, Enu_TypeVariable.Force, 4, 3, True))

            ' The shear ratio uses the same DETGNCHECK label text as the axial check.
            AddLigneNDC(DTAB01 & BlocELU("DETGNCHECK") & "\T40" & "\SG\s\-V" & "\=" & "\T48" & "=" & "\T51" & Format(flexComp, FORMATGAMMA))
        End If

        If Not lTopChord Or lExpert Then

            If Angle >= 0 Then
                MyVChord = VInfPos
                MyNChord = NInfPos
            Else
                MyVChord = VInfNeg
                MyNChord = NInfNeg
            End If
            sigx = fy
            DistDistrib = YCDroite - MyBeam.Ouvertures(iOuv).Diametre / 2

            EditionDetailleeOuvertureInfoSectionPhi(MyBeam, MyBeam.SectionInf, False, iOuv, MyBeam.Ouvertures(iOuv).Diametre, SectionWidth, SectionTw, DistDistrib, _
                            fy, Angle, cosAngle, sinAngle, MyNChord, MyVChord, lIncendie, iClassSec, BTe, ATe, AvTe, Iy, _
                            MyMPhi, MyNPhi, MyVPhi, Wy)

            'Reduction factor kyTemp & kyTempl4
            EditionDetailReductionFactorFyTemp(lTemp, MyTemp, kyTemp, kyTempCl4, False, kRedFire)

            ' Same formula as the top chord, applied to the bottom chord's shear area and yield
            ' strength.
            VerifGammaV = AvTe * sigx * 1000000 / sqrt3 / GammaM0 * kRedFire
            flexComp = Math.Abs(MyVPhi / VerifGammaV)

            AddLigneNDC(DTAB01 & BlocELU("DETGVVRD") & "\T40" & "V\-c,Rd\" & "Sf\s" & "\=" & "\T48" & "=" & "\T51" & GetStringInUnit(VerifGammaV, Enu_TypeVariable.Force, 4, 3, True))
            AddLigneNDC(DTAB01 & BlocELU("DETGNCHECK") & "\T40" & "\SG\s\-V" & "\=" & "\T48" & "=" & "\T51" & Format(flexComp, FORMATGAMMA))
        End If
    End Sub

    ''' <summary>
    ''' Chooses gamma M0 or the fire factor, prints it, and returns the choice to the caller through
    ''' GammaM0. Callers pass lIncendie Or lTemp, so a check with only a temperature set also uses
    ''' the fire factor.
    ''' </summary>
    Private Sub EditionDetailleeGammaM0(ByVal Gamma As strucCoefficientsPartiels, ByVal lIncendie As Boolean, _
                                        ByRef GammaM0 As Double)

        Dim lt As String
        'Gamma M0 ou gamma M,fi
        If lIncendie Then
            lt = ",fi"
            GammaM0 = Gamma.GammaMFeu
        Else
            GammaM0 = Gamma.GammaM0
            lt = "0"
        End If
        AddLigneNDC(DTAB01 & BlocELU("DETGNGAMMAM") & "\T40" & "\Sg\s\-M" & lt & _
                    "\=" & "\T48" & "=" & "\T51" & Format(GammaM0, "0.00"))
    End Sub
#End Region

    ''' <summary>
    ''' Prints a temperature line labelled from BlocFEU. The "0." format rounds to a whole number of
    ''' degrees, so 512.6 prints as 513.
    ''' </summary>
    Private Sub EditionTemperatureDetaillee(ByVal Temp As Double, ByVal Symb As String)
        AddLigneNDC(DTAB01 & BlocFEU("DETTEMP") & DTAB02 & Symb & DTABE1 & Format(Temp, "0.") & "°C")
    End Sub

    ''' <summary>
    ''' Sets the factor that scales the chord resistances. Without lTemp it is 1, which leaves the
    ''' resistances unchanged and prints nothing. With lTemp it is kyTempCl4 for class 4 or kyTemp
    ''' otherwise, printed next to MyTemp rounded to a whole degree.
    ''' </summary>
    Private Sub EditionDetailReductionFactorFyTemp(ByVal lTemp As Boolean, ByVal MyTemp As Double, ByVal kyTemp As Double, ByVal kyTempCl4 As Double, _
                                                   ByVal lClasse4 As Boolean, ByRef kRedFire As Double)
        If lTemp Then
            If lClasse4 Then
                kRedFire = kyTempCl4
                AddLigneNDC("\T16" & "Reduction factor (\Sq\s = " & GetStringInUnit(MyTemp, Enu_TypeVariable.SansDimension, 3, 0, False) & " °C)\T40" & "k\-p,0,2," & "\Sq\s\=\T48" & "=" & "\T51" & GetStringInUnit(kRedFire, Enu_TypeVariable.SansDimension, 3, 3, False))
            Else
                kRedFire = kyTemp
                AddLigneNDC("\T16" & "Reduction factor (\Sq\s = " & GetStringInUnit(MyTemp, Enu_TypeVariable.SansDimension, 3, 0, False) & " °C)\T40" & "k\-y," & "\Sq\s\=\T48" & "=" & "\T51" & GetStringInUnit(kRedFire, Enu_TypeVariable.SansDimension, 3, 3, False))
            End If
        Else
            kRedFire = 1
        End If
    End Sub

#End Region

#End Region

End Module
