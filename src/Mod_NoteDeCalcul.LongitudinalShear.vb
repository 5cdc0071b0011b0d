Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Module Mod_NoteDeCalcul

    ''' <summary>
    ''' Writes the whole detailed section in a fixed order: page break, concrete strut check,
    ''' tie/strut image, then one block per potential shear surface, and in expert mode a page
    ''' holding the flux image.
    ''' </summary>
    Private Sub EditionDetailleeTauLongi(ByVal MyBeam As Cls_Beam)
        Dim bBM As Boolean = True

        SautePage()

        Dim BB As Integer = 0
        ' Only a solid slab without a precast plate has two surfaces, a-a and b-b. Every other
        ' slab uses surface index 0 alone.
        Dim lDallePleine As Boolean = MyBeam.Dalle.dType = cls_Dalle.Enu_TypeDalle.DallePleine And Not MyBeam.Dalle.lPreDalle
        If lDallePleine Then
            ' The strut check reports the surface with the larger concrete criterion. On a tie,
            ' a-a (index 0) is kept.
            If MyBeam.TauLongi.CritereBeton(1) > MyBeam.TauLongi.CritereBeton(0) Then
                BB = 1
            End If
        End If

        AddTitre(3, BlocREB("DETAILEDCCONC"))
        ' Combinations are stored from 0 but printed from 1, so index 2 appears as U3.
        AddLigneNDC(DTAB01 & BlocELU("COMBINATION") & " U" & Format(MyBeam.TauLongi.IndiceMaxBeton(BB).iCombinaison + 1, "0"))

        Dim rSectionGD As Boolean
        Dim txtRsection As String
        If MyBeam.TauLongi.lFlexMaxBeton(BB) Then
            txtRsection = "(" & BlocREB("RSECBMAX") & ")"
            rSectionGD = True
        Else
            txtRsection = "(" & BlocREB("RSECCLOAD") & ")"
            rSectionGD = False
        End If

        Dim Hf As Double
        Dim tSurfacesPotentielleRuineCisaillement() As Double
        ' Hf gets its value only through this call, and the shear stress below divides by it.
        EditionDetailleeSegmentCritique(MyBeam, tSurfacesPotentielleRuineCisaillement, bBM, MyBeam.TauLongi.IndiceMaxBeton(BB).iReference, rSectionGD, Hf)

        Dim TxTSurf As String
        Dim NbFaces As Integer
        Select Case BB
            Case 0
                TxTSurf = "a-a"
                NbFaces = 1
            Case 1
                TxTSurf = "b-b"
                ' Surface b-b may cross the slab through several faces. Its stress is shared
                ' between them and its printed length is multiplied by their count.
                NbFaces = MyBeam.NombreFacesSurfaceBB
        End Select
        AddLigneNDC(DTAB01 & BlocREB("SURFPOT") & "\T50" & TxTSurf)
        AddLigneNDC(DTAB01 & BlocREB("SURFPOTL") & "\T50h\-f\=\T56=\T58" & GetStringInUnit(NbFaces * MyBeam.TauLongi.HfBeton(BB), Enu_TypeVariable.Millimetres, 4, 3, True))

        Dim DeltaF As Double = MyBeam.TauLongi.DeltaFxBeton(BB)
        AddLigneNDC(DTAB01 & BlocREB("DELTAF") & "\T50\SD\sF\-d\=\T56=\T58" & GetStringInUnit(DeltaF, Enu_TypeVariable.Force, 4, 3, True))

        ' vEd = ΔF / (Hf·hf) / 1 000 000 / faces. Example: ΔF = 200000, Hf = 1, hf = 0.1 and two
        ' faces give 200000 / 0.1 / 1e6 / 2 = 1. A zero Hf or hf gives an infinite Double rather
        ' than an exception.
        Dim vEdLong As Double = DeltaF / (Hf * MyBeam.TauLongi.HfBeton(BB)) / 1000000 / NbFaces
        AddLigneNDC(DTAB01 & BlocREB("LONGISS") & "\T50v\-Ed\=\T56=\T58" & GetStringInUnit(vEdLong, Enu_TypeVariable.Pression, 4, 3, True))

        AddLigneNDC(DTAB01 & BlocREB("CONCCOMPRD") & "\T50f\-ck\=\T56=\T58" & GetStringInUnit(MyBeam.Dalle.Beton.ResistanceCompression, Enu_TypeVariable.Pression, 4, 3, True))
        AddLigneNDC("\T50\Sg\s\-c\=\T56=\T58" & GetStringInUnit(MyBeam.Gamma.GammaC, Enu_TypeVariable.SansDimension, 3, 2, False))
        ' The design strength fcd is fck divided by γc. This is the value passed to the resistance
        ' function below.
        AddLigneNDC("\T50f\-cd\=\T56=\T58" & GetStringInUnit((MyBeam.Dalle.Beton.ResistanceCompression / MyBeam.Gamma.GammaC), Enu_TypeVariable.Pression, 4, 3, True))

        Dim TetaF As Double = MyBeam.TauLongi.TetaBeton(BB)
        AddLigneNDC(DTAB01 & BlocREB("TETAF") & "\T50\Sq\s\-f\=\T56=\T58" & GetStringInUnit(TetaF, Enu_TypeVariable.SansDimension, 4, 3, False) & "°")

        Dim sNu As Double = MyBeam.Dalle.Beton.ShearReductionFactorNu
        AddLigneNDC(DTAB01 & BlocREB("NUFCK") & "\T50\Sn\s\T56=\T58" & GetStringInUnit(sNu, Enu_TypeVariable.SansDimension, 3, 2, False) & "\T70" & BlocREB("NUFCKACCREF"))

        ' The angle is stored in degrees and converted to radians here. Because fcd is passed, the
        ' printed formula ν fck sin θ cos θ / γc and the computed value agree.
        Dim vRDLongi As Double = ResistanceBetonCisaillementLongi(MyBeam.Dalle.Beton.ResistanceCompression / MyBeam.Gamma.GammaC, sNu, TetaF * Math.PI / 180)
        AddLigneNDC(DTAB01 & BlocREB("LONGISR") & "\T50v\-Rd\=\T56=\T58\Sn\s f\-ck\= sin \Sq\s\-f\= cos \Sq\s\-f\= / \Sg\s\-c\=")
        AddLigneNDC("\T50v\-Rd\=\T56=\T58" & GetStringInUnit(vRDLongi, Enu_TypeVariable.Pression, 4, 3, True))
        ' The criterion is vEd / vRd, printed with no unit.
        AddLigneNDC(DTAB01 & BlocREB("CONCRETECRITD") & "\T50\SG\-t\sc\=\T56=\T58v\-Ed\= / v\-Rd\= = " & GetStringInUnit(vEdLong / vRDLongi, Enu_TypeVariable.SansDimension, 4, 3, False))

        SauteLigne()
        SauteLigne()
        ' Image directive for the tie/strut sketch, 50 units high and drawn without a frame.
        AddLigneNDC("\IMG IMAGE -1 50 0 NOCADRE TIESTRUT ")

        AddTitre(3, BlocREB("DETAILEDCREBAR"))

        Dim iFirstSf As Integer = 0
        Dim iLastSf As Integer = MyBeam.Dalle.NombreSurfacePotentielleRuineCisaillement - 1
        ' One block per potential shear surface. In a solid slab, index 0 is a-a and every later
        ' index is b-b. Other slabs label each surface a-a and put the combination line before the
        ' surface line.
        For i As Integer = iFirstSf To iLastSf

            If lDallePleine Then

                If i = 0 Then
                    TxTSurf = "a-a"
                Else
                    TxTSurf = "b-b"
                    ' A blank line separates the b-b block from the one before it.
                    SauteLigne()
                End If
                AddLigneNDC("\T16\G\U" & BlocREB("SURFPOT") & "\T50" & TxTSurf & "\g\u")
                AddLigneNDC(DTAB01 & BlocELU("COMBINATION") & " U" & Format(MyBeam.TauLongi.RebarSurf(i).iCombi + 1, "0"))
            Else
                AddLigneNDC(DTAB01 & BlocELU("COMBINATION") & " U" & Format(MyBeam.TauLongi.RebarSurf(i).iCombi + 1, "0"))
                TxTSurf = "a-a"
                AddLigneNDC(DTAB01 & BlocREB("SURFPOT") & "\T50" & TxTSurf)
            End If

            If MyBeam.TauLongi.RebarSurf(i).lFlexMax Then
                txtRsection = "(" & BlocREB("RSECBMAX") & ")"
                rSectionGD = True
            Else
                txtRsection = "(" & BlocREB("RSECCLOAD") & ")"
                rSectionGD = False
            End If
            ' Redraws the critical segment for the section that governs this surface, using that
            ' surface's own flexure flag.
            EditionDetailleeSegmentCritique(MyBeam, tSurfacesPotentielleRuineCisaillement, bBM, MyBeam.TauLongi.RebarSurf(i).iSection, rSectionGD, Hf)

            DeltaF = MyBeam.TauLongi.RebarSurf(i).DeltaF
            AddLigneNDC(DTAB01 & BlocREB("DELTAF") & "\T50\SD\sF\-d\=\T56=\T58" & GetStringInUnit(DeltaF, Enu_TypeVariable.Force, 4, 3, True))
            vEdLong = MyBeam.TauLongi.RebarSurf(i).vEd
            AddLigneNDC(DTAB01 & BlocREB("LONGISS") & "\T50v\-Ed\=\T56=\T58" & GetStringInUnit(vEdLong, Enu_TypeVariable.Pression, 4, 3, True))
            TetaF = MyBeam.TauLongi.RebarSurf(i).TetaF
            Dim TetaFRd As Double = TetaF * Math.PI / 180
            AddLigneNDC(DTAB01 & BlocREB("TETAF") & "\T50\Sq\s\-f\=\T56=\T58" & GetStringInUnit(TetaF, Enu_TypeVariable.SansDimension, 4, 3, False) & "°")
            Dim HfSurfPot As Double = MyBeam.TauLongi.RebarSurf(i).HfSurfPot
            ' Tie force per metre = vEd · cot θf · hf · 1 000 000. Example: vEd = 1, θf = 45° and
            ' hf = 0.1 give 1 · 1 · 0.1 · 1e6 = 100000. θf = 0 makes sin zero, so the result is
            ' infinite.
            Dim DeltaTie As Double = vEdLong * Math.Cos(TetaFRd) / Math.Sin(TetaFRd) * HfSurfPot * 1000000
            AddLigneNDC(DTAB01 & BlocREB("FTIE") & "\T50F\-Tie,Ed\=\T56=\T58" & GetStringInUnit(DeltaTie, Enu_TypeVariable.Force, 4, 3, True) & "/m")

            Dim lShearRein As Boolean = True
            ' The profiled sheet counts as transverse reinforcement only when its span is
            ' perpendicular, it is continuous over the support and the slab is not a plain solid
            ' slab.
            If MyBeam.Dalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Perpendiculaire And MyBeam.Dalle.Bac.lBacContinuSurApp And Not lDallePleine Then

                Dim Ap As Double = MyBeam.Dalle.Bac.SurfDeveloppee
                ' Sheet resistance per metre = developed area · fyp · 1 000 000 / γp.
                Dim VRD As Double = Ap * MyBeam.Dalle.Bac.fy * 1000000 / MyBeam.Gamma.GammaP

                AddLigneNDC(DTAB01 & BlocREB("PROFCONTRIB"))
                AddLigneNDC(DTAB01 & BlocREB("PROFCONTRIBREF"))
                AddLigneNDC(DTAB01 & BlocREB("PROFSHEETSTEEL") & "\T50f\-yp\=\T56=\T58" & GetStringInUnit(MyBeam.Dalle.Bac.fy, Enu_TypeVariable.Pression, 4, 3, True))
                AddLigneNDC("\T50\Sg\s\-p\=\T56=\T58" & GetStringInUnit(MyBeam.Gamma.GammaP, Enu_TypeVariable.SansDimension, 3, 2, False))
                AddLigneNDC(DTAB01 & BlocREB("PROFSHEETAREA") & "\T50A\-pe\=\T56=\T58" & GetStringInUnit(Ap, Enu_TypeVariable.AireCM2, 4, 3, True) & "/m")
                AddLigneNDC(DTAB01 & BlocREB("PROFSHEETVRD") & "\T50F\-p,Rd\=\T56=\T58" & GetStringInUnit(VRD, Enu_TypeVariable.Force, 4, 3, True) & "/m")

                ' The sheet must strictly exceed the tie force to remove the bar requirement. On
                ' equality the remaining force of zero is printed and bars are still reported.
                If VRD > DeltaTie Then

                    lShearRein = False
                    AddLigneNDC(DTAB01 & BlocREB("PROFSHEETALL"))
                    AddLigneNDC(DTAB01 & BlocREB("PROFSHEETMIN"))

                Else

                    ' DeltaF is reused here for the force left over after the sheet contribution.
                    ' It is only printed.
                    DeltaF = DeltaTie - VRD
                    AddLigneNDC(DTAB01 & BlocREB("PROFSHEETFREM") & "\T50F\-Tie,Ed\=\T56=\T58" & GetStringInUnit(DeltaF, Enu_TypeVariable.Force, 4, 3, True) & "/m")

                End If

            End If

            If lShearRein Then
                AddLigneNDC(DTAB01 & BlocREB("REBARSTEEL") & "\T50f\-ys\=\T56=\T58" & GetStringInUnit(MyBeam.Dalle.RebarFy, Enu_TypeVariable.Pression, 4, 3, True))
                AddLigneNDC("\T50\Sg\s\-s\=\T56=\T58" & GetStringInUnit(MyBeam.Gamma.GammaS, Enu_TypeVariable.SansDimension, 3, 2, False))

                Dim nFacteur As Single = 1
                ' Only surface b-b of a solid slab with a double-face surface doubles the required
                ' area. This matches the "2 A_b/s_b" line below.
                If lDallePleine And i = 1 And MyBeam.HasSurfaceBBDoubleFace Then nFacteur = 2
                ' The stored value AsfSurSf is printed in cm²/m.
                AddLigneNDC(DTAB01 & BlocREB("REQREB") & "\T50A\-s\=/s\-f\=\T56=\T58" & GetStringInUnit(nFacteur * MyBeam.TauLongi.RebarSurf(i).AsfSurSf, Enu_TypeVariable.AireCM2, 4, 2, False) & " cm\+2\=/m")

                If lDallePleine Then

                    ' Shows which bar layers supply the required area. Surface a-a uses top plus
                    ' bottom bars, and b-b uses bottom bars, counted twice when it has two faces.
                    Select Case i
                        Case 0
                            AddLigneNDC(DTAB01 & BlocREB("FORSHEARSECT") & " " & TxTSurf & "\T50A\-s\=/s\-f\=\T56=\T58 A\-t\=/s\-t\= + A\-b\=/s\-b\=")

                        Case 1
                            If MyBeam.HasSurfaceBBDoubleFace Then
                                AddLigneNDC(DTAB01 & BlocREB("FORSHEARSECT") & " " & TxTSurf & "\T50A\-s\=/s\-f\=\T56=\T582 A\-b\=/s\-b\=")
                            Else
                                AddLigneNDC(DTAB01 & BlocREB("FORSHEARSECT") & " " & TxTSurf & "\T50A\-s\=/s\-f\=\T56=\T58 A\-b\=/s\-b\=")
                            End If

                    End Select

                End If

            End If

        Next

        ' Expert mode adds a page with the flux image directive.
        If InfoACB.lExpert Then
            SautePage()
            MyNote.AddLigneInRapport("\IMG FLUX 5 85 85 NoCadre ")
        End If

    End Sub

    ''' <summary>
    ''' Draws the resisting force along the span. The span runs down the drawing as mH − x, and
    ''' force runs across scaled by rFW. Grid lines, the sections of interest, extra minimum
    ''' sections and opening marks are laid over the curve. The caller keeps ownership of MyGr; only
    ''' the pens and brushes made here are disposed.
    ''' </summary>
    Public Sub ImageFluxShear(ByVal MyBeam As Cls_Beam, ByVal MyGr As Graphics, ByVal xLeft As Single, ByVal yTop As Single, ByVal Width As Single, ByVal Height As Single, ByVal kECH As Single)

        Dim tCIZb() As Double = Nothing
        Dim NRD As Double
        Dim dimT As Double
        Dim tNRD() As Double = Nothing

        Dim MySections As List(Of Integer) = New List(Of Integer)
        Dim tSW(,) As Double = Nothing
        Dim tsReinLgtLi() As Double = Nothing
        Dim rFW As Double = 1
        Dim mH As Double = MyBeam.PorteeH
        Dim Mypn As New Pen(Color.DarkRed, 2)
        Dim MypnNL As New Pen(Color.DarkBlue, 2)
        Dim MypnNLE As New Pen(Color.DarkGray, 2)
        Dim vbrush_NL As New SolidBrush(Color.DarkBlue)
        Dim vbrush_NLE As New SolidBrush(Color.DarkGray)
        Dim vbrushNoir As New SolidBrush(Color.Black)
        Try

        Dim IdxNmin(1) As Integer

        InitialiseDimensionsDalleGD(MyBeam, tSW)
        InitialiseDimensionsDalle(MyBeam, MyBeam.Gamma.GammaM0, MyBeam.Gamma.GammaC, MyBeam.Gamma.GammaV, MyBeam.Gamma.GammaV2, tsReinLgtLi, tCIZb)
        ' tNRD receives the resisting force per section. The temporary arrays used to prepare it
        ' are released right after.
        PrepareNRdDalle(MyBeam, tSW, tCIZb, MyBeam.Gamma.GammaM0, MyBeam.Gamma.GammaC, tNRD)
        tsReinLgtLi = Nothing
        tCIZb = Nothing
        NRD = ValeurMaxTableauDouble(tNRD)

        MypnNL.DashStyle = Drawing2D.DashStyle.Dash
        MypnNLE.DashStyle = Drawing2D.DashStyle.Dash

        InitialiseNDCSectionsTauLongi(MyBeam, MySections)
        ' MySections.Item(0) throws if no combination produced a section of interest. IdxNmin
        ' receives two section indices that are drawn in grey further down.
        AnalyseDiagrammeNRD(tNRD, MyBeam.nSec, MySections.Item(0), IdxNmin(0), IdxNmin(1))
        Dim dx As Double
        Dim nU, nUMin As Integer
        ' With a minimum of 0, nUMin comes back 0, so the force grid starts at zero.
        DefinirUnitePrincipale(NRD, 0, dimT, nU, nUMin, False)
        ' rFW makes nU·dimT draw as wide as PorteeH·Width/Height, so both axes fill the frame.
        ' When NRD ≤ 0, rFW stays 1.
        If NRD > 0 Then rFW = 1 / (nU * dimT / Width * Height / MyBeam.PorteeH)

        Dim XP1 As Double = 0
        Dim XP2 As Double = MyBeam.PorteeH
        Dim YP1 As Double = 0
        Dim YP2 As Double = rFW * NRD
        Dim dl, MargeSupX As Double
        Dim MyF As strAffichage
        ParametresAffichage(MyF, YP1, XP1, (YP2 - YP1) / kECH, (XP2 - XP1) / kECH, Width, Height, xLeft, yTop)
        ' The first ParametresAffichage call exists only to get CRed, which turns the font height
        ' into drawing units (dl). The second call widens the frame by 3·dl on the negative force
        ' side to make room for the opening axis and the title.
        dl = MyGr.MeasureString("X", MyFontNormal).Height / MyF.CRed
        MargeSupX = -3 * dl
        ParametresAffichage(MyF, MargeSupX, XP1, (YP2 - MargeSupX) / kECH, (XP2 - XP1) / kECH, Width, Height, xLeft, yTop)

        ' Joins consecutive sections into a polyline. Fewer than two sections draw no curve.
        For I As Integer = 0 To (MyBeam.nSec - 2)
            AddLigne(MyGr, Mypn, rFW * tNRD(I), mH - MyBeam.xSec(I), rFW * (tNRD(I + 1)), mH - MyBeam.xSec(I + 1), MyF)
        Next

        Dim s1 As Double
        Dim dy As Double = mH / 4
        Dim xMax As Double = rFW * dimT * nU
        ' Five horizontal lines at the quarters of the span, each labelled with its distance from
        ' the top.
        For ind As Integer = 1 To 5
            s1 = (ind - 1) * dy
            AddLigne(MyGr, 0, s1, xMax, s1, MyF)  'Grille horizontale
            AddTexteVertical(MyGr, Brushes.Black, GetStringInUnit(s1, Enu_TypeVariable.DimensionNDC, 4, 1, False), MyFontNormal, 0, mH - s1, MyF, HorizontalAlignment.Center, VerticalAlignement.Top)
        Next

        AddLigne(MyGr, 0, 0, 0, mH, MyF)


        Dim nUX As Integer
        ' Vertical force grid lines, one per step dimT. dx keeps the last value for the axis
        ' title, and stays 0 when nU is 0.
        For nUX = (nUMin + 1) To nU
            dx = nUX * dimT * rFW
            AddLigne(MyGr, dx, 0, dx, mH, MyF)
            AddTexteVertical(MyGr, Brushes.Black, GetStringInUnit(nUX * dimT, Enu_TypeVariable.Force, 4, 0, False), MyFontNormal, dx, mH, MyF, HorizontalAlignment.Left, VerticalAlignement.Top)
        Next
        AddTexteVertical(MyGr, vbrushNoir, "NSlab (" & tabUnitForces(indUnitForces) & ")", MyFontNormal, dx, mH, MyF, HorizontalAlignment.Left, VerticalAlignement.Bottom)

        Dim S As Integer
        ' Each section of interest gets a dashed blue line from the axis to the curve, labelled
        ' with its force and its position.
        For I As Integer = 0 To MySections.Count - 1
            s1 = MyBeam.xSec(MySections.Item(I))
            AddLigne(MyGr, MypnNL, 0, mH - s1, tNRD(MySections.Item(I)) * rFW, mH - s1, MyF)
            AddTexteVertical(MyGr, vbrush_NL, GetStringInUnit(tNRD(MySections.Item(I)), Enu_TypeVariable.Force, 4, 0, False), MyFontNormal, tNRD(MySections.Item(I)) * rFW, mH - s1, MyF, HorizontalAlignment.Left, VerticalAlignement.Bottom)
            AddTexte(MyGr, vbrush_NL, GetStringInUnit(s1, Enu_TypeVariable.Dimension, 4, 1, False), MyFontNormal, 0, mH - s1, MyF, HorizontalAlignment.Left, VerticalAlignement.Bottom)

        Next

        For S = 0 To 1
            ' A minimum section is drawn in grey only when it is not the first section of
            ' interest, so that section is not labelled twice.
            If MySections(0) <> IdxNmin(S) Then
                s1 = MyBeam.xSec(IdxNmin(S))
                AddLigne(MyGr, MypnNLE, 0, mH - s1, tNRD(IdxNmin(S)) * rFW, mH - s1, MyF)
                AddTexteVertical(MyGr, vbrush_NLE, GetStringInUnit(tNRD(IdxNmin(S)), Enu_TypeVariable.Force, 4, 0, False), MyFontNormal, tNRD(IdxNmin(S)) * rFW, mH - s1, MyF, HorizontalAlignment.Left, VerticalAlignement.Bottom)
                AddTexte(MyGr, vbrush_NLE, GetStringInUnit(s1, Enu_TypeVariable.Dimension, 4, 1, False), MyFontNormal, 0, mH - s1, MyF, HorizontalAlignment.Left, VerticalAlignement.Bottom)
            End If
        Next

        ' The opening axis sits at −2·dl. Each opening gets a tick at its position and a 1-based
        ' number.
        MargeSupX = -2 * dl
        AddLigne(MyGr, MargeSupX, 0, MargeSupX, mH, MyF)
        AddTexteVertical(MyGr, vbrushNoir, BlocREB("OPENINGS"), MyFontNormal, MargeSupX, mH, MyF, HorizontalAlignment.Center, VerticalAlignement.Bottom)
        For I As Integer = 0 To MyBeam.Ouvertures.Count - 1
            AddTexteVertical(MyGr, vbrushNoir, CStr(I + 1), MyFontNormal, MargeSupX - 0.3 * dl, mH - MyBeam.Ouvertures.Item(I).xPos, MyF, HorizontalAlignment.Center, VerticalAlignement.Top)
            AddLigne(MyGr, MargeSupX - 0.3 * dl, mH - MyBeam.Ouvertures.Item(I).xPos, MargeSupX + 0.3 * dl, mH - MyBeam.Ouvertures.Item(I).xPos, MyF)
        Next

        ' The curve title sits at −4·dl, halfway down the span.
        MargeSupX = -4 * dl
        AddTexteVertical(MyGr, vbrushNoir, BlocREB("CURVETITLE"), MyFontNormal, MargeSupX, mH / 2, MyF, HorizontalAlignment.Center, VerticalAlignement.Top)

        Finally
        Mypn.Dispose()
        vbrush_NL.Dispose()
        vbrush_NLE.Dispose()
        MypnNL.Dispose()
        MypnNLE.Dispose()
        vbrushNoir.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Picks a grid step and a count of steps that cover the range. Example: ValMax = 1234, ValMin
    ''' = 0 gives Dl = 1234, iPow = 3, conv = 1, iConv = 5 and step = 5·10²/2 = 250. Then nUMax =
    ''' floor(4.936 − 0.5) + 1 = 5, and 5·250 = 1250 ≥ 0.99·1234, so five steps are kept.
    ''' </summary>
    Private Sub DefinirUnitePrincipale(ByVal ValMax As Double, ByVal ValMin As Double, ByRef sUMain As Double, ByRef nUMax As Integer, ByRef nUMin As Integer, ByVal lDecal As Boolean)

        Dim Dl As Double = ValMax - ValMin
        Dim iPow As Integer
        Dim conv As Integer
        Dim iConv As Integer
        Dim decalMax As Double
        If lDecal Then decalMax = 0.15F Else decalMax = 0

        If Dl <> 0 Then
            iPow = Math.Floor(Math.Log(Dl) / Math.Log(10))
            conv = Math.Floor(Dl / (10 ^ iPow))
            ' conv is rounded up to the next multiple of 5 (1 becomes 5, 7 becomes 10). Halving
            ' one power of ten lower then gives steps of 2.5 or 5 times a power of ten.
            iConv = (CInt(Math.Floor(conv / 5)) + 1) * 5
            sUMain = (iConv * 10 ^ (iPow - 1)) / 2
        Else
            sUMain = 1
        End If
        If ValMax = 0 Then
            nUMax = 0
        Else
            nUMax = CInt(Math.Floor(ValMax / sUMain - 1 / 2)) + 1
            If nUMax = 0 Then nUMax = 1
            ' Adds a step when the count falls short of 99 % of the maximum.
            If nUMax * sUMain < 99 / 100 * ValMax Then nUMax = nUMax + 1
            ValMax = (nUMax + decalMax) * sUMain
        End If

        If ValMin = 0 Then
            nUMin = 0
        Else
            ' Negative minimum, traced: ValMin = −600 with step 250 gives −floor(2.4 − 0.5) − 1 =
            ' −2, and −500 > −594 gives −3, which covers −750.
            nUMin = -CInt(Math.Floor(Math.Abs(ValMin) / sUMain - 1 / 2)) - 1
            If nUMin = 0 Then nUMin = -1
            If nUMin * sUMain > ValMin * 0.99 Then nUMin = nUMin - 1
            ValMin = (nUMin - decalMax) * sUMain
        End If

    End Sub

    ''' <summary>
    ''' Collects the sections of interest for the diagram. The list is cleared first, so repeated
    ''' calls do not add up. Only ULS combinations whose flag is set and whose combined moment is
    ''' not constant along the span add sections.
    ''' </summary>
    Private Sub InitialiseNDCSectionsTauLongi(ByVal MyBeam As Cls_Beam, ByRef MySections As List(Of Integer))
        Dim cSii(,) As Double = Nothing
        Dim tCMii() As Double = Nothing
        Dim tDefMy() As Boolean = Nothing
        Dim cTii(,) As Double = Nothing

        MyBeam.ChargementsDefinis(tDefMy)
        MySections.Clear()

        'TauLongi
        For J As Integer = 0 To MyBeam.NombreCombinaisonsELU - 1
            If MyBeam.lCombELURules(J) Then
                ' Only the combined moments tCMii are used. The combined shear and normal-force
                ' arrays are discarded right away.
                CombineMNV(MyBeam.CoefCombELU(J), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, 0, 2, tDefMy, tCMii, cSii, cTii)
                cSii = Nothing
                cTii = Nothing
                If Not EstMomentConstant(tCMii, MyBeam.nSec) Then
                    RechercheSectionInteretTauLongi(MyBeam, J, tCMii, tDefMy, False, MySections)
                End If
            End If
        Next

    End Sub

End Module
