Imports System.Math
Imports System.Drawing.Drawing2D


Partial Public Class Cls_Beam

    'Propriétés propres à Cls_Beam qui n'ont pas leur équivalent dans Cls_Project (à conserver)


    'Méthodes d'Affichage propres à Cls_Beam
    '***************************************
    Private Sub DrawNdC_Courbe(ByVal MyGr As Graphics, ByVal MyParAff As strAffichage, ByVal MyPen As Pen, ByVal MyPenDot As Pen, ByVal MyPenSep As Pen,
                          ByVal MyPenCotation As Pen, ByVal MyFont As Font, ByVal iOuvD As Integer, ByVal iOuvF As Integer, ByVal AlphaO As Double,
                          ByVal AlphaE As Double, ByVal dRef As Double, ByVal lNumOuv As Boolean, ByVal lSupport As Boolean)
        ' Draws the part of the curved beam from opening iOuvD to iOuvF (1-based), bounded by the
        ' angles AlphaO and AlphaE. Every point is built as x = r·cos(angle), y = -(r·sin(angle))
        ' around an origin at the arc centre. Angles are therefore negated when passed to
        ' AddArcDessinVertical. Each Extrem variable pair holds the sin and cos components of one
        ' point.
        Dim cos_beta, sin_beta, sin_gamma, cos_gamma, h, cos_o, sin_f As Double
        Dim PosInc As Double

        Dim ExtremL, ExtremH As Double
        Dim PosExtrem, PosExtremSup As Double
        Dim SmallArchL As Double
        Dim HautL As Double
        Dim HauteurTexte As Single
        Dim ExtremDessSupDroit, ExtremDessInfDroit, ExtremDessInf, ExtremDessSup As Double
        Dim AngExtremInc As Double
        Dim AngTexte As Double
        Dim iFin As Integer
        Dim AngOuvFin As Double
        Dim TailleOuverture As Integer
        Dim iOuv As Integer
        Dim RcPBase, RcPSup As Double
        Dim ContS As String
        Dim TexteS As String = "s = "
        Dim TronqueDeb As Boolean
        Dim TronqueFin As Boolean
        Dim AngCtCentDeb, AngCtCentFin As Double
        Dim Support As Boolean
        Dim Xcal(), Ycal() As Single
        Dim XOrtho(), YOrtho() As Single
        Dim NbPtArc As Integer
        Dim DistRive As Double
        Dim SmallAngleL As Double
        Dim CtCentIep As Double
        Dim cos_O1, sin_f2 As Double
        Dim cos_beta2, sin_beta2 As Double
        Dim RcTrou As Double
        Dim lTracerCont As Boolean
        ' The beam spans -AlphaPou/2 to +AlphaPou/2, so the distance from the left end is
        ' RayCourbe·(angle + AlphaPou/2). AngExtremInc holds the same value.
        Dim AlphaPou As Double = AnglePoutreCourbe
        ' cos 45°. Shifting a centre by (D/2)·cos45 in both x and y lands exactly on a circle of
        ' diameter D, which places the diameter arrows.
        Dim angle_p1r As Double = Sqrt(2) / 2
        Dim cos_alpha_pou2 As Double = Cos(AlphaPou / 2)
        Dim sin_alpha_pou2 As Double = Sin(AlphaPou / 2)
        Dim Bath As Double
        Dim RcCdeCot As Double
        Dim SmallAngleH As Double
        Dim CosPosOUV As Double
        Dim idx As Integer
        Dim NbrArc As Integer


        ' The dotted contour of a partial opening cut by a beam end is only drawn when this flag
        ' is set.
        lTracerCont = lDessOuvPleineExt
        ' For a SmartBeam cut the end contours are skipped, so TronqueDeb and TronqueFin stay
        ' False.
        Support = (Decoupe = Enu_TypeDecoupe.SmartBeam)

        ' Zero here prevents the end contour checks from reading Ouvertures(0).
        TailleOuverture = Ouvertures.Count

        '*********************************************Angle d'ouverture equivalent pour CAD***************************************
        AngExtremInc = AnglePoutreCourbe


        '*********************************************Décalage ACB **************************************************************
        PosInc = Espacement - Diametre

        ' Only the ACB cut takes the inner flange thickness from the lower section. Otherwise both
        ' flanges use the upper section, so the two flange lines are symmetric.
        If Decoupe = Enu_TypeDecoupe.PoutrelleACB Then
            RcPBase = SectionInf.Tf
            RcCdeCot = SectionInf.Rc
        Else
            RcPBase = SectionSup.Tf
            RcCdeCot = SectionSup.Rc
        End If
        ' RcPSup and RcTrou always come from the upper section.
        RcPSup = SectionSup.Tf
        RcTrou = SectionSup.Rc

        '*******************************************Premiere ouverture a cheval***************************************************
        cos_beta = Cos(AlphaO)
        ' Cosine and sine of the start angle, reused for the separator line and the start of the
        ' centre line.
        sin_beta = Sin(AlphaO)

        '*******************************************Derniere ouverture a cheval***************************************************
        cos_gamma = Cos(AlphaE)
        ' Same for the end angle AlphaE.
        sin_gamma = Sin(AlphaE)


        '***********************************************Dessin premiere ouverture*************************************************

        '************Dessin des bords************

        AddArcDessinVertical(MyGr, MyPen, 0, 0, -AlphaO, -AlphaE, RayCourbe + HMembSupOri, MyParAff, 20)
        ' Six concentric arcs between AlphaO and AlphaE are drawn in order: outer edge, inner
        ' edge, then the inner faces of both flanges (offset by Tf). Last come two dotted lines
        ' offset further by Rc. All use the same last argument of 20.
        AddArcDessinVertical(MyGr, MyPen, 0, 0, -AlphaO, -AlphaE, RayCourbe - HMembInfOri, MyParAff, 20)
        AddArcDessinVertical(MyGr, MyPen, 0, 0, -AlphaO, -AlphaE, RayCourbe + HMembSupOri - RcPSup, MyParAff, 20)
        AddArcDessinVertical(MyGr, MyPen, 0, 0, -AlphaO, -AlphaE, RayCourbe - HMembInfOri + RcPBase, MyParAff, 20)
        AddArcDessinVertical(MyGr, MyPenDot, 0, 0, -AlphaO, -AlphaE, RayCourbe + HMembSupOri - RcPSup - RcTrou, MyParAff, 20)
        AddArcDessinVertical(MyGr, MyPenDot, 0, 0, -AlphaO, -AlphaE, RayCourbe - HMembInfOri + RcPBase + RcTrou, MyParAff, 20)

        ' Only a view that starts at opening 1 shows the real left end of the beam with its height
        ' dimensions. A view starting later gets a separator line instead.
        If iOuvD = 1 Then


            '************Dessin des limites de la coupe dans le cas de la plus grande des ouvertures de rive************

            ExtremH = -(RayCourbe - HMembInfOri) * sin_alpha_pou2
            ' The left end lies at angle -AlphaPou/2, so its sin components are negative. ExtremH
            ' and ExtremL are the inner and outer points; the Dess values are their cos
            ' components.
            ExtremL = -(RayCourbe + HMembSupOri) * sin_alpha_pou2
            ExtremDessInfDroit = (RayCourbe - HMembInfOri) * cos_alpha_pou2
            ExtremDessSupDroit = (RayCourbe + HMembSupOri) * cos_alpha_pou2

            ' The end cut is the radial segment from the inner edge to the outer edge.
            AddLigne(MyGr, MyPen, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

            ' The end points are kept so the dimension lines below can be offset from them.
            PosExtrem = ExtremH
            ExtremDessInf = ExtremDessInfDroit
            PosExtremSup = ExtremL
            ExtremDessSup = ExtremDessSupDroit


            '*************************Cotes verticales de la partie gauche********************************
            '*Cas de la premiere Ouverture: cote verticale a gauche de la premiere cellule
            '********************************************************************************************
            If lTracerCont And TailleOuverture > 0 And Not Support Then

                ' Arc length from the left end to the near edge of the first opening. Example:
                ' RayCourbe 10000, AlphaPou 0.2, xPos -0.05, diameter 400 gives 0.05·10000 - 200 =
                ' 300.
                DistRive = (Ouvertures.Item(0).xPos + AngExtremInc / 2) * RayCourbe - Ouvertures.Item(0).Diametre / 2

                ' With Espacement 600 and Diametre 400, PosInc is 200. A 300 gap is wider than a
                ' web post, so a partial opening one spacing further left is drawn as cut by the
                ' end.
                If DistRive > PosInc Then

                    ' Despite its name this is an angle: the centre of the virtual opening one
                    ' Espacement before the first opening.
                    CosPosOUV = Ouvertures.Item(0).xPos - Espacement / RayCourbe

                    ' Returns NbPtArc and the point arrays for a circle of the nominal diameter
                    ' clipped at the left end angle. The flag is True here and False at the right
                    ' end.
                    GetCercleTronqueCourbe(CosPosOUV, RayCourbe, Diametre, -AngExtremInc / 2, True, NbPtArc, XOrtho, YOrtho)
                    ' ReDim takes an upper bound, so each array holds NbPtArc + 1 points, matching
                    ' the loop and the count passed to ContourZone.
                    ReDim Xcal(NbPtArc)
                    ReDim Ycal(NbPtArc)


                    ' Each returned point (x, y) is mapped to (y, -x) to bring it into the
                    ' orientation used by the rest of the drawing.
                    For idx = 0 To NbPtArc
                        Xcal(idx) = YOrtho(idx)
                        Ycal(idx) = -XOrtho(idx)

                    Next
                    ContourZone(MyGr, MyPenDot, Xcal, Ycal, NbPtArc + 1, MyParAff)

                    TronqueDeb = True
                    ' The virtual centre sits Espacement/RayCourbe before xPos. Adding half a
                    ' diameter gives its right edge at xPos - (Espacement - Diametre/2)/RayCourbe,
                    ' where the centre line later starts.
                    AngCtCentDeb = Ouvertures.Item(0).xPos - (Espacement - Diametre / 2) / RayCourbe
                Else

                    ' In every other path TronqueDeb keeps its default of False.
                    TronqueDeb = False
                End If

            End If

            ' Two extension lines start 0.5·dRef beyond the inner and outer end points along the
            ' tangent at the end, and run 2·dRef further out. Subtracting dRef·cos and dRef·sin
            ' from the sin and cos components moves away from the beam.
            ExtremH = PosExtrem - 0.5 * dRef * cos_alpha_pou2
            ExtremDessInfDroit = ExtremDessInf - 0.5 * dRef * sin_alpha_pou2
            ExtremL = ExtremH - 2 * dRef * cos_alpha_pou2
            ExtremDessSupDroit = ExtremDessInfDroit - 2 * dRef * sin_alpha_pou2

            AddLigne(MyGr, MyPenCotation, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)
            ExtremH = PosExtremSup - 0.5 * dRef * cos_alpha_pou2
            ExtremDessInfDroit = ExtremDessSup - 0.5 * dRef * sin_alpha_pou2
            ExtremL = ExtremH - 2 * dRef * cos_alpha_pou2
            ExtremDessSupDroit = ExtremDessInfDroit - 2 * dRef * sin_alpha_pou2
            AddLigne(MyGr, MyPenCotation, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

            ' The first arrow runs radially outward by HMembInfOri from a point dRef outside the
            ' inner edge. It ends on the reference radius, since (RayCourbe - HMembInfOri) +
            ' HMembInfOri = RayCourbe.
            ExtremH = PosExtrem - dRef * cos_alpha_pou2
            ExtremDessInfDroit = ExtremDessInf - dRef * sin_alpha_pou2
            ExtremL = ExtremH - HMembInfOri * sin_alpha_pou2
            ExtremDessSupDroit = ExtremDessInfDroit + HMembInfOri * cos_alpha_pou2
            AddFleche(MyGr, MyPenCotation, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff, True, True)

            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(HMembInfOri, Enu_TypeVariable.Dimension),
                         MyFont, (ExtremDessInfDroit + ExtremDessSupDroit) / 2, -(ExtremH + ExtremL) / 2, MyParAff,
                         HorizontalAlignment.Center, VerticalAlignement.Bottom)

            ' The second arrow continues from where the first ended, radially by HMembSupOri, up
            ' to the outer edge.
            ExtremH = ExtremL - HMembSupOri * sin_alpha_pou2
            ExtremDessInfDroit = ExtremDessSupDroit + HMembSupOri * cos_alpha_pou2
            AddFleche(MyGr, MyPenCotation, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff, True, True)
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(HMembSupOri, Enu_TypeVariable.Dimension),
                    MyFont, (ExtremDessInfDroit + ExtremDessSupDroit) / 2, -(ExtremH + ExtremL) / 2, MyParAff,
                    HorizontalAlignment.Center, VerticalAlignement.Bottom)

            ' A short tick of ±0.5·dRef across the shared point marks where the two tee heights
            ' meet.
            ExtremH = ExtremL - 0.5 * dRef * cos_alpha_pou2
            ExtremDessInfDroit = ExtremDessSupDroit - 0.5 * dRef * sin_alpha_pou2
            ExtremL = ExtremL + 0.5 * dRef * cos_alpha_pou2
            ExtremDessSupDroit = ExtremDessSupDroit + 0.5 * dRef * sin_alpha_pou2

            AddLigne(MyGr, MyPenCotation, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

            ' The overall height arrow sits 2·dRef out, the farthest of the three, so its text
            ' does not overlap the tee heights.
            ExtremH = PosExtrem - 2 * dRef * cos_alpha_pou2
            ExtremDessInfDroit = ExtremDessInf - 2 * dRef * sin_alpha_pou2

            ExtremL = ExtremH - HauteurOri * sin_alpha_pou2
            ExtremDessSupDroit = ExtremDessInfDroit + HauteurOri * cos_alpha_pou2
            AddFleche(MyGr, MyPenCotation, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff, True, True)


            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(HauteurOri, Enu_TypeVariable.Dimension),
                     MyFont, (ExtremDessInfDroit + ExtremDessSupDroit) / 2, -(ExtremH + ExtremL) / 2, MyParAff,
                     HorizontalAlignment.Center, VerticalAlignement.Bottom)


        Else

            ' For a partial view, a separator line at AlphaO runs from 8.5·dRef inside the inner
            ' edge to 1.4·HMembSupOri outside the reference radius. It crosses the beam and the
            ' dimension chains below it.
            ExtremH = (RayCourbe - HMembInfOri - 8.5 * dRef) * sin_beta
            ExtremDessInfDroit = (RayCourbe - HMembInfOri - 8.5 * dRef) * cos_beta
            ExtremL = (RayCourbe + 1.4 * HMembSupOri) * sin_beta
            ExtremDessSupDroit = (RayCourbe + 1.4 * HMembSupOri) * cos_beta
            AddLigne(MyGr, MyPenSep, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)
            TronqueDeb = False
        End If

        '**************************************Coupe de la derniere ouverture**************************************************

        '************Dessin des bords************

        If iOuvF = Ouvertures.Count Then

            '************Dessin des limites de la partie droite dans le cas de la plus grande d'ouverture de rive************

            ExtremH = (RayCourbe - HMembInfOri) * sin_alpha_pou2
            ' Mirror of the left end at angle +AlphaPou/2, where the sin components are positive.
            ExtremL = (RayCourbe + HMembSupOri) * sin_alpha_pou2
            ExtremDessInfDroit = (RayCourbe - HMembInfOri) * cos_alpha_pou2
            ExtremDessSupDroit = (RayCourbe + HMembSupOri) * cos_alpha_pou2

            AddLigne(MyGr, MyPen, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

            PosExtrem = ExtremH
            ExtremDessInf = ExtremDessInfDroit
            PosExtremSup = ExtremL
            ExtremDessSup = ExtremDessSupDroit


            '*************************Cotes verticales de la partie droite********************************
            '*Cas de la derniere Ouverture: cote verticale a droite de la derniere cellule
            '*********************************************************************************************
            If lTracerCont And TailleOuverture > 0 And Not Support Then

                ' Arc length from the right end back to the far edge of the last opening, compared
                ' with the web post width as on the left.
                DistRive = (AngExtremInc / 2 - Ouvertures.Item(TailleOuverture - 1).xPos) * RayCourbe - Ouvertures.Item(TailleOuverture - 1).Diametre / 2

                If DistRive > PosInc Then

                    ' Centre of the virtual opening one spacing past the last opening.
                    CosPosOUV = Ouvertures.Item(TailleOuverture - 1).xPos + Espacement / RayCourbe

                    ' Clipped at the right end angle; the False flag selects the mirrored case.
                    GetCercleTronqueCourbe(CosPosOUV, RayCourbe, Diametre, AngExtremInc / 2, False, NbPtArc, XOrtho, YOrtho)

                    ReDim Xcal(NbPtArc)
                    ReDim Ycal(NbPtArc)

                    For idx = 0 To NbPtArc
                        Xcal(idx) = YOrtho(idx)
                        Ycal(idx) = -XOrtho(idx)

                    Next
                    ContourZone(MyGr, MyPenDot, Xcal, Ycal, NbPtArc + 1, MyParAff)
                    TronqueFin = True
                    ' Left edge of the virtual opening: xPos + (Espacement -
                    ' Diametre/2)/RayCourbe. The centre line ends there.
                    AngCtCentFin = Ouvertures.Item(TailleOuverture - 1).xPos + (Espacement - Diametre / 2) / RayCourbe
                Else
                    ' Left False also when the contour check is skipped, through the local
                    ' default.
                    TronqueFin = False

                End If

            End If

            ' Same construction as on the left, with the tangent offset sign flipped in the sin
            ' component so the lines point past the right end.
            ExtremH = PosExtrem + 0.5 * dRef * cos_alpha_pou2
            ExtremDessInfDroit = ExtremDessInf - 0.5 * dRef * sin_alpha_pou2
            ExtremL = ExtremH + 2 * dRef * cos_alpha_pou2
            ExtremDessSupDroit = ExtremDessInfDroit - 2 * dRef * sin_alpha_pou2

            AddLigne(MyGr, MyPenCotation, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)
            ExtremH = PosExtremSup + 0.5 * dRef * cos_alpha_pou2
            ExtremDessInfDroit = ExtremDessSup - 0.5 * dRef * sin_alpha_pou2
            ExtremL = ExtremH + 2 * dRef * cos_alpha_pou2
            ExtremDessSupDroit = ExtremDessInfDroit - 2 * dRef * sin_alpha_pou2
            AddLigne(MyGr, MyPenCotation, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)
            ExtremH = PosExtrem + dRef * cos_alpha_pou2
            ExtremDessInfDroit = ExtremDessInf - dRef * sin_alpha_pou2
            ' The radial direction at +AlphaPou/2 adds HMembInfOri·sin to the sin component, where
            ' the left side subtracts it.
            ExtremL = ExtremH + HMembInfOri * sin_alpha_pou2
            ExtremDessSupDroit = ExtremDessInfDroit + HMembInfOri * cos_alpha_pou2

            AddFleche(MyGr, MyPenCotation, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff, True, True)

            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(HMembInfOri, Enu_TypeVariable.Dimension),
                     MyFont, (ExtremDessInfDroit + ExtremDessSupDroit) / 2, -(ExtremH + ExtremL) / 2, MyParAff,
                     HorizontalAlignment.Center, VerticalAlignement.Bottom)

            ExtremH = ExtremL + HMembSupOri * sin_alpha_pou2
            ExtremDessInfDroit = ExtremDessSupDroit + HMembSupOri * cos_alpha_pou2
            AddFleche(MyGr, MyPenCotation, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff, True, True)
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(HMembSupOri, Enu_TypeVariable.Dimension),
                    MyFont, (ExtremDessInfDroit + ExtremDessSupDroit) / 2, -(ExtremH + ExtremL) / 2, MyParAff,
                    HorizontalAlignment.Center, VerticalAlignement.Bottom)

            ExtremH = ExtremL + 0.5 * dRef * cos_alpha_pou2
            ExtremDessInfDroit = ExtremDessSupDroit - 0.5 * dRef * sin_alpha_pou2
            ExtremL = ExtremL - 0.5 * dRef * cos_alpha_pou2
            ExtremDessSupDroit = ExtremDessSupDroit + 0.5 * dRef * sin_alpha_pou2
            AddLigne(MyGr, MyPenCotation, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)
            ExtremH = PosExtrem + 2 * dRef * cos_alpha_pou2
            ExtremDessInfDroit = ExtremDessInf - 2 * dRef * sin_alpha_pou2

            ExtremL = ExtremH + HauteurOri * sin_alpha_pou2
            ExtremDessSupDroit = ExtremDessInfDroit + HauteurOri * cos_alpha_pou2
            AddFleche(MyGr, MyPenCotation, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff, True, True)

            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(HauteurOri, Enu_TypeVariable.Dimension),
                     MyFont, (ExtremDessInfDroit + ExtremDessSupDroit) / 2, -(ExtremH + ExtremL) / 2, MyParAff,
                     HorizontalAlignment.Center, VerticalAlignement.Bottom)
        Else

            ' Separator line at AlphaE, with the same extent as the one at AlphaO.
            ExtremH = (RayCourbe - HMembInfOri - 8.5 * dRef) * sin_gamma
            ExtremDessInfDroit = (RayCourbe - HMembInfOri - 8.5 * dRef) * cos_gamma
            ExtremL = (RayCourbe + 1.4 * HMembSupOri) * sin_gamma
            ExtremDessSupDroit = (RayCourbe + 1.4 * HMembSupOri) * cos_gamma

            AddLigne(MyGr, MyPenSep, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

            TronqueFin = False
        End If

        ' Every visible opening is drawn as a circle on the reference radius at its angle, with
        ' its own diameter. A Remplissage value not listed draws nothing.
        For iOuv = iOuvD - 1 To iOuvF - 1

            ExtremH = RayCourbe * Sin(Ouvertures(iOuv).xPos)
            ExtremDessInfDroit = RayCourbe * Cos(Ouvertures(iOuv).xPos)

            Select Case Ouvertures.Item(iOuv).Remplissage
                Case Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
                    AddCercle(MyGr, MyPenDot, ExtremDessInfDroit, -ExtremH, Ouvertures.Item(iOuv).Diametre, MyParAff)
                Case Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
                    AddCercle(MyGr, MyPen, ExtremDessInfDroit, -ExtremH, Ouvertures.Item(iOuv).Diametre, MyParAff)
                Case Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
                    AddCercle(MyGr, MyPen, ExtremDessInfDroit, -ExtremH, Ouvertures.Item(iOuv).Diametre, MyParAff)
                    ' The inner circle of a stiffened opening shows the ring thickness on each
                    ' side.
                    AddCercle(MyGr, MyPen, ExtremDessInfDroit, -ExtremH, Ouvertures.Item(iOuv).Diametre - 2 * RingEp, MyParAff)
            End Select

        Next

        ' Example: Diametre 400 gives Bath ≈ 141.4, the x and y offset of the 45° point on the
        ' circle.
        Bath = Diametre / 2 * angle_p1r
        HauteurTexte = MyGr.MeasureString("X", MyFont).Height
        ' Half the text height in pixels, turned into drawing units by CRed and taken at 45°. The
        ' diameter arrows start that far from the centre and leave room for the label.
        SmallArchL = HauteurTexte / 2 * angle_p1r / MyParAff.CRed      ' en mm

        ' The diameter arrows are only drawn on the first visible opening, and both components are
        ' shifted by equal amounts.
        PosExtrem = RayCourbe * Sin(Ouvertures.Item(iOuvD - 1).xPos)
        ExtremDessInfDroit = RayCourbe * Cos(Ouvertures.Item(iOuvD - 1).xPos)
        ExtremH = PosExtrem - SmallArchL
        ExtremDessSupDroit = ExtremDessInfDroit - SmallArchL
        ExtremL = PosExtrem - Bath
        HautL = ExtremDessInfDroit - Bath

        ' The arrowhead flags draw only the head at the circle end.
        AddFleche(MyGr, MyPenCotation, ExtremDessSupDroit, -ExtremH, HautL, -ExtremL, MyParAff, False, True)

        ExtremH = PosExtrem + SmallArchL
        ExtremDessSupDroit = ExtremDessInfDroit + SmallArchL
        ExtremL = PosExtrem + Bath
        HautL = ExtremDessInfDroit + Bath

        AddFleche(MyGr, MyPenCotation, ExtremDessSupDroit, -ExtremH, HautL, -ExtremL, MyParAff, False, True)
        ' Prints the nominal Diametre at the opening centre.
        AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(Diametre, Enu_TypeVariable.Dimension),
                     MyFont, ExtremDessInfDroit, -PosExtrem, MyParAff,
                     HorizontalAlignment.Center, VerticalAlignement.Middle)
        ' Angle subtended by one diameter, so an opening's edges lie at xPos ± SmallAngleL/2.
        ' Example: 400 / 10000 = 0.04 rad, edges at xPos ± 0.02.
        SmallAngleL = Diametre / RayCourbe
        ' Angle of one spacing, used to place points half a spacing after each opening.
        SmallAngleH = Espacement / RayCourbe


        '****************************************DRAW LA POUTRELLE CENTRALE*************************************************************
        '******************************************************************************************************************************

        If Decoupe = Enu_TypeDecoupe.PoutrelleACB Then

            'dessin de la vraie premiere onzonde
            If TronqueDeb Then

                ' For an ACB cut the reference radius is drawn as a solid line wherever it crosses
                ' web rather than an opening. The first piece starts at the truncated opening's
                ' edge, or at AlphaO if there is none.
                ExtremH = RayCourbe * Sin(AngCtCentDeb)
                ExtremDessInfDroit = RayCourbe * Cos(AngCtCentDeb)
            Else
                ExtremH = RayCourbe * sin_beta
                ExtremDessInfDroit = RayCourbe * cos_beta

            End If

            ' It ends at the left edge of the first visible opening.
            ExtremL = RayCourbe * Sin(Ouvertures.Item(iOuvD - 1).xPos - SmallAngleL / 2)
            ExtremDessSupDroit = RayCourbe * Cos(Ouvertures.Item(iOuvD - 1).xPos - SmallAngleL / 2)

            AddLigne(MyGr, MyPen, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

            ' When the truncated opening starts more than one diameter angle after AlphaO, the web
            ' between AlphaO and that opening's left edge gets its own segment. That edge is at
            ' AngCtCentDeb - SmallAngleL.
            If TronqueDeb And Abs(AngCtCentDeb - AlphaO) > SmallAngleL Then

                ExtremH = RayCourbe * sin_beta
                ExtremDessInfDroit = RayCourbe * cos_beta
                ExtremL = RayCourbe * Sin(AngCtCentDeb - SmallAngleL)
                ExtremDessSupDroit = RayCourbe * Cos(AngCtCentDeb - SmallAngleL)
                AddLigne(MyGr, MyPen, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

            End If

            ' Keys iOuv - 1 and iOuv are consecutive openings. Each segment runs from the right
            ' edge of one to the left edge of the next, which traces every web post in view.
            For iOuv = iOuvD To iOuvF - 1

                ExtremH = RayCourbe * Sin(Ouvertures.Item(iOuv - 1).xPos + SmallAngleL / 2)
                ExtremDessInfDroit = RayCourbe * Cos(Ouvertures.Item(iOuv - 1).xPos + SmallAngleL / 2)
                ExtremL = RayCourbe * Sin(Ouvertures.Item(iOuv).xPos - SmallAngleL / 2)
                ExtremDessSupDroit = RayCourbe * Cos(Ouvertures.Item(iOuv).xPos - SmallAngleL / 2)
                AddLigne(MyGr, MyPen, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)
            Next


            'dessin de la vraie derniere ouverture

            If TronqueFin Then

                ' Mirror of the start: from the truncated opening's left edge, or from AlphaE,
                ' back to the right edge of the last visible opening.
                ExtremH = RayCourbe * Sin(AngCtCentFin)
                ExtremDessInfDroit = RayCourbe * Cos(AngCtCentFin)
            Else

                ExtremH = RayCourbe * sin_gamma
                ExtremDessInfDroit = RayCourbe * cos_gamma

            End If

            ExtremL = RayCourbe * Sin(Ouvertures.Item(iOuvF - 1).xPos + SmallAngleL / 2)
            ExtremDessSupDroit = RayCourbe * Cos(Ouvertures.Item(iOuvF - 1).xPos + SmallAngleL / 2)
            AddLigne(MyGr, MyPen, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

            ' The truncated opening's right edge is AngCtCentFin + SmallAngleL.
            If TronqueFin And Abs(AngCtCentFin - AlphaE) > SmallAngleL Then
                ExtremH = RayCourbe * sin_gamma
                ExtremDessInfDroit = RayCourbe * cos_gamma
                ExtremL = RayCourbe * Sin(AngCtCentFin + SmallAngleL)
                ExtremDessSupDroit = RayCourbe * Cos(AngCtCentFin + SmallAngleL)
                AddLigne(MyGr, MyPen, ExtremDessInfDroit, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

            End If

        End If

        '-------------------------------------------------
        '*****************NUMERO DES ONZONDES**************
        '-------------------------------------------------

        If lNumOuv Then

            For iOuv = iOuvD - 1 To iOuvF - 1
                ' The number is placed inside the circle, 0.4 of its diameter toward the arc
                ' centre. It is printed 1-based as key + 1.
                ExtremL = (RayCourbe - 0.4F * Ouvertures.Item(iOuv).Diametre) * Sin(Ouvertures.Item(iOuv).xPos)
                ExtremDessSupDroit = (RayCourbe - 0.4F * Ouvertures.Item(iOuv).Diametre) * Cos(Ouvertures.Item(iOuv).xPos)
                AddTexteVertical(MyGr, Brushes.Black, CStr(iOuv + 1), MyFont, ExtremDessSupDroit, -ExtremL, MyParAff,
                             HorizontalAlignment.Center, VerticalAlignement.Bottom)

            Next

        End If


        '***************************************************************            ARcs de HAUT ****************************************
        '****************************************************************************************************************************

        h = RayCourbe - HMembInfOri - 3 * dRef

        '***************************************VALEURS des 1er et 2 ND arcs ************************************************************

        If iOuvD = 1 Then

            ' This first chain lies 3·dRef inside the inner edge. When the left end is in view, an
            ' extension line from 0.5·dRef to 8.5·dRef inside the inner edge marks the origin of
            ' the distances.
            ExtremH = -(RayCourbe - HMembInfOri - 0.5 * dRef) * sin_alpha_pou2
            HautL = (RayCourbe - HMembInfOri - 0.5 * dRef) * cos_alpha_pou2
            ExtremL = -(RayCourbe - HMembInfOri - 8.5 * dRef) * sin_alpha_pou2
            ExtremDessSupDroit = (RayCourbe - HMembInfOri - 8.5 * dRef) * cos_alpha_pou2
            AddLigne(MyGr, MyPenCotation, HautL, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

            ' The chain starts at the left end angle.
            CtCentIep = -AlphaPou / 2

        Else

            ' In a partial view the chain starts half a spacing before the first visible opening.
            CtCentIep = Ouvertures.Item(iOuvD - 1).xPos - Espacement / RayCourbe / 2
        End If


        '******************************************Arcs de haut pour les ondes gauches de la poutrelle centrale****************************************************************

        NbrArc = 5

        ' For each visible opening an arc is drawn from the previous mark to its centre, plus a
        ' tick from h + dRef/2 to h - dRef/4. The label "s = " gives the arc length from the left
        ' end: RayCourbe 10000, AlphaPou 0.2, xPos -0.05 gives s = 500.
        For iOuv = iOuvD To iOuvF

            AddArcDessinVertical(MyGr, MyPenCotation, 0, 0, -CtCentIep, -Ouvertures.Item(iOuv - 1).xPos, h, MyParAff, NbrArc)

            cos_o = Cos(Ouvertures.Item(iOuv - 1).xPos)
            sin_f = Sin(Ouvertures.Item(iOuv - 1).xPos)

            ExtremH = (h + dRef / 2) * sin_f
            HautL = (h + dRef / 2) * cos_o

            ExtremL = (h - dRef / 4) * sin_f
            ExtremDessSupDroit = (h - dRef / 4) * cos_o

            AddLigne(MyGr, MyPenCotation, HautL, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

            ExtremL = (h - dRef / 2) * sin_f
            ExtremDessSupDroit = (h - dRef / 2) * cos_o
            ContS = GetStringNoUnit(RayCourbe * (Ouvertures.Item(iOuv - 1).xPos + AlphaPou / 2), Enu_TypeVariable.Dimension)

            AddTexteVertical(MyGr, Brushes.Black, TexteS & ContS, MyFont, ExtremDessSupDroit, -ExtremL, MyParAff,
                                      HorizontalAlignment.Center, VerticalAlignement.Top)
            ' The next arc starts at this centre, so the arcs form a continuous chain.
            CtCentIep = Ouvertures.Item(iOuv - 1).xPos
        Next

        '*****************************************************valeur du dernier arc   *************************************************

        If iOuvF = Ouvertures.Count Then
            ' When the last opening is in view, the chain closes with an extension line at the
            ' right end instead of an arc.
            ExtremH = (RayCourbe - HMembInfOri - 0.5 * dRef) * sin_alpha_pou2
            HautL = (RayCourbe - HMembInfOri - 0.5 * dRef) * cos_alpha_pou2
            ExtremL = (RayCourbe - HMembInfOri - 8.5 * dRef) * sin_alpha_pou2
            ExtremDessSupDroit = (RayCourbe - HMembInfOri - 8.5 * dRef) * cos_alpha_pou2
            AddLigne(MyGr, MyPenCotation, HautL, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

        Else

            ' Otherwise the last arc runs from the last centre to AlphaE.
            AddArcDessinVertical(MyGr, MyPenCotation, 0, 0, -CtCentIep, -AlphaE, h, MyParAff, NbrArc)
        End If

        '***********************************************Arcs de HAUT pour les ondes droites de la poutrelle centrale*********************************
        h = RayCourbe - HMembInfOri - 5 * dRef

        '***************************************VALEURS des 1er et 2 ND arcs **********************************************************************

        If iOuvD = 1 Then
            ' The second chain, 5·dRef inside the inner edge, marks points half a spacing after
            ' each opening, which falls in the middle of the following web post.
            CtCentIep = -AlphaPou / 2
        Else
            CtCentIep = Ouvertures.Item(iOuvD - 1).xPos - Espacement / RayCourbe / 2
        End If

        If iOuvF = Ouvertures.Count Then
            ' The post after the final opening is left out when that opening is the last of the
            ' beam.
            iFin = iOuvF - 1
        Else
            iFin = iOuvF
        End If


        For iOuv = iOuvD To iFin

            ' Example: xPos 0.1, Espacement 600 and RayCourbe 10000 give AngOuvFin = 0.1 + 0.03 =
            ' 0.13.
            AngOuvFin = Ouvertures.Item(iOuv - 1).xPos + SmallAngleH / 2

            AddArcDessinVertical(MyGr, MyPenCotation, 0, 0, -CtCentIep, -AngOuvFin, h, MyParAff, NbrArc)

            cos_o = Cos(AngOuvFin)
            sin_f = Sin(AngOuvFin)

            ExtremH = (h + dRef / 2) * sin_f
            HautL = (h + dRef / 2) * cos_o

            ExtremL = (h - dRef / 4) * sin_f
            ExtremDessSupDroit = (h - dRef / 4) * cos_o

            AddLigne(MyGr, MyPenCotation, HautL, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

            ExtremL = (h - dRef / 2) * sin_f
            ExtremDessSupDroit = (h - dRef / 2) * cos_o

            ' Arc length from the left end to the mid-post point, with the same "s = " prefix as
            ' the first chain.
            ContS = GetStringNoUnit(RayCourbe * (AngOuvFin + AlphaPou / 2), Enu_TypeVariable.Dimension)


            AddTexteVertical(MyGr, Brushes.Black, TexteS & ContS, MyFont, ExtremDessSupDroit, -ExtremL, MyParAff,
                                      HorizontalAlignment.Center, VerticalAlignement.Top)
            ' Again each arc starts where the previous one ended.
            CtCentIep = AngOuvFin
        Next

        '*****************************************************valeur du dernier arc   *************************************************

        h = RayCourbe - HMembInfOri - dRef

        '--------------------------------
        'cas particulier premiere ouveture
        cos_O1 = Cos(Ouvertures.Item(iOuvD - 1).xPos - SmallAngleL / 2)
        ' The third chain, dRef inside the inner edge, begins with a tick at the left edge of the
        ' first visible opening. Its sin and cos are kept for the end distance below.
        sin_f2 = Sin(Ouvertures.Item(iOuvD - 1).xPos - SmallAngleL / 2)

        ExtremH = (h + dRef / 2) * sin_f2
        HautL = (h + dRef / 2) * cos_O1
        ExtremL = (h - dRef / 2) * sin_f2
        ExtremDessSupDroit = (h - dRef / 2) * cos_O1
        AddLigne(MyGr, MyPenCotation, HautL, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)


        ' When the left end is in view, an arrow runs from the end to that opening edge. Its label
        ' is the arc gap RayCourbe·(AlphaPou/2 + xPos) - Diametre/2, for example 500 - 200 = 300.
        If iOuvD = 1 Then

            ExtremH = -h * sin_alpha_pou2
            HautL = h * cos_alpha_pou2
            ExtremL = h * sin_f2
            ExtremDessSupDroit = h * cos_O1
            AddFleche(MyGr, MyPenCotation, HautL, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff, True, True)

            ContS = GetStringNoUnit(RayCourbe * (AlphaPou / 2 + Ouvertures.Item(iOuvD - 1).xPos - SmallAngleL / 2), Enu_TypeVariable.Dimension)
            ' The label is set at the mid-angle between the end and the opening edge.
            AngTexte = (Ouvertures.Item(iOuvD - 1).xPos - SmallAngleL / 2 - AlphaPou / 2) / 2
            ExtremL = h * Sin(AngTexte)
            ExtremDessSupDroit = h * Cos(AngTexte)

            AddTexteVertical(MyGr, Brushes.Black, ContS, MyFont, ExtremDessSupDroit, -ExtremL, MyParAff,
                               HorizontalAlignment.Center, VerticalAlignement.Bottom)
        End If

        ' The same end distance is drawn on the right when the last opening is in view, with the
        ' signs mirrored.
        If iOuvF = Ouvertures.Count Then

            ' cas particulier derniere ouveture
            cos_O1 = Cos(Ouvertures.Item(iOuvF - 1).xPos + SmallAngleL / 2)
            sin_f2 = Sin(Ouvertures.Item(iOuvF - 1).xPos + SmallAngleL / 2)

            ExtremH = (h + dRef / 2) * sin_f2
            HautL = (h + dRef / 2) * cos_O1
            ExtremL = (h - dRef / 2) * sin_f2
            ExtremDessSupDroit = (h - dRef / 2) * cos_O1
            AddLigne(MyGr, MyPenCotation, HautL, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

            ExtremH = h * sin_alpha_pou2
            HautL = h * cos_alpha_pou2
            ExtremL = h * sin_f2
            ExtremDessSupDroit = h * cos_O1
            AddFleche(MyGr, MyPenCotation, HautL, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff, True, True)
            ' RayCourbe·(AlphaPou/2 - xPos) - Diametre/2: the arc from the last opening's right
            ' edge to the beam end.
            ContS = GetStringNoUnit(RayCourbe * (AlphaPou / 2 - Ouvertures.Item(iOuvF - 1).xPos - SmallAngleL / 2), Enu_TypeVariable.Dimension)
            AngTexte = (Ouvertures.Item(iOuvF - 1).xPos + SmallAngleL / 2 + AlphaPou / 2) / 2
            ExtremL = h * Sin(AngTexte)
            ExtremDessSupDroit = h * Cos(AngTexte)

            AddTexteVertical(MyGr, Brushes.Black, ContS, MyFont, ExtremDessSupDroit, -ExtremL, MyParAff,
                                     HorizontalAlignment.Center, VerticalAlignement.Bottom)
        End If

        'cas particulier premiere ouveture
        cos_O1 = Cos(Ouvertures.Item(iOuvD - 1).xPos + SmallAngleL / 2)
        ' Ticks and an arrow across the first visible opening, from edge to edge. The arrow spans
        ' the nominal diameter angle, but the label is that opening's own Diametre.
        sin_f2 = Sin(Ouvertures.Item(iOuvD - 1).xPos + SmallAngleL / 2)

        ExtremH = (h + dRef / 2) * sin_f2
        HautL = (h + dRef / 2) * cos_O1
        ExtremL = (h - dRef / 2) * sin_f2
        ExtremDessSupDroit = (h - dRef / 2) * cos_O1
        AddLigne(MyGr, MyPenCotation, HautL, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

        ExtremH = h * Sin(Ouvertures.Item(iOuvD - 1).xPos - SmallAngleL / 2)
        HautL = h * Cos(Ouvertures.Item(iOuvD - 1).xPos - SmallAngleL / 2)
        ExtremL = h * sin_f2
        ExtremDessSupDroit = h * cos_O1
        AddFleche(MyGr, MyPenCotation, HautL, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff, True, True)
        AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(Ouvertures.Item(iOuvD - 1).Diametre, Enu_TypeVariable.Dimension),
                           MyFont, 0.5 * (HautL + ExtremDessSupDroit), -0.5 * (ExtremH + ExtremL), MyParAff,
                           HorizontalAlignment.Center, VerticalAlignement.Bottom)

        ' The web post and spacing dimensions need a second visible opening after the first.
        If iOuvF > iOuvD Then
            ' cas particulier premiere ouveture
            cos_O1 = Cos(Ouvertures.Item(iOuvD).xPos - SmallAngleL / 2)
            sin_f2 = Sin(Ouvertures.Item(iOuvD).xPos - SmallAngleL / 2)

            ExtremH = (h + dRef / 2) * sin_f2
            HautL = (h + dRef / 2) * cos_O1
            ExtremL = (h - dRef / 2) * sin_f2
            ExtremDessSupDroit = (h - dRef / 2) * cos_O1
            AddLigne(MyGr, MyPenCotation, HautL, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

            ' The arrow runs from the right edge of the first opening to the left edge of the
            ' second, which is one web post.
            ExtremH = h * Sin(Ouvertures.Item(iOuvD - 1).xPos + SmallAngleL / 2)
            HautL = h * Cos(Ouvertures.Item(iOuvD - 1).xPos + SmallAngleL / 2)
            ExtremL = h * sin_f2
            ExtremDessSupDroit = h * cos_O1
            AddFleche(MyGr, MyPenCotation, HautL, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff, True, True)


            ' Bath is reused here for the post width Espacement - Diametre, for example 600 - 400
            ' = 200.
            Bath = Espacement - Diametre
            AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(Bath, Enu_TypeVariable.Dimension),
                     MyFont, 0.5 * (HautL + ExtremDessSupDroit), -0.5 * (ExtremH + ExtremL), MyParAff,
                     HorizontalAlignment.Center, VerticalAlignement.Bottom)

            ' The spacing dimension sits 2·dRef inside the inner edge, between the post chain and
            ' the mid-post chain.
            h = RayCourbe - HMembInfOri - 2 * dRef

            'cas particulier 1ere et deuxiemne ouveture
            cos_O1 = Cos(Ouvertures.Item(iOuvD - 1).xPos)
            sin_f2 = Sin(Ouvertures.Item(iOuvD - 1).xPos)
            cos_beta2 = Cos(Ouvertures.Item(iOuvD).xPos)
            sin_beta2 = Sin(Ouvertures.Item(iOuvD).xPos)

            ExtremH = (h + dRef / 2) * sin_f2
            HautL = (h + dRef / 2) * cos_O1
            ExtremL = (h - dRef / 2) * sin_f2
            ExtremDessSupDroit = (h - dRef / 2) * cos_O1
            AddLigne(MyGr, MyPenCotation, HautL, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

            ExtremH = (h + dRef / 2) * sin_beta2
            HautL = (h + dRef / 2) * cos_beta2
            ExtremL = (h - dRef / 2) * sin_beta2
            ExtremDessSupDroit = (h - dRef / 2) * cos_beta2
            AddLigne(MyGr, MyPenCotation, HautL, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff)

            ExtremH = h * sin_f2
            HautL = h * cos_O1
            ExtremL = h * sin_beta2
            ExtremDessSupDroit = h * cos_beta2
            ' The arrow joins the centres of the first two visible openings and is labelled with
            ' the nominal Espacement, not the measured angle difference.
            AddFleche(MyGr, MyPenCotation, HautL, -ExtremH, ExtremDessSupDroit, -ExtremL, MyParAff, True, True)

            AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(Espacement, Enu_TypeVariable.Dimension),
                                       MyFont, 0.5 * (HautL + ExtremDessSupDroit), -0.5 * (ExtremH + ExtremL), MyParAff,
                                       HorizontalAlignment.Center, VerticalAlignement.Bottom)


        End If

    End Sub

End Class
