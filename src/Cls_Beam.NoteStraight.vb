Imports System.Math
Imports LorlaZo.Mod_Outils
Imports LorlaZo.Mod_NoteDeCalcul
Imports LorlaZo.Mod_Declarations
Imports LorlaZo.Mod_OutilsGraph

Partial Public Class Cls_Beam

    ''' <summary>
    ''' Draws one segment of the rotated side view, from xO to xE along the span, holding openings
    ''' iOuvD to iOuvF, which are 1-based so Ouvertures(iOuvD - 1) is the first. The first drawing
    ''' coordinate runs across the depth from 0 to hPoutre and the second is minus the span
    ''' position, so the beam runs downward on the page. Dimension rows sit at multiples of dRef on
    ''' the negative depth side. The segment must hold at least one opening, since Ouvertures(iOuvD
    ''' - 1) is read unconditionally.
    ''' </summary>
    Private Sub DrawNdC_Droite(ByVal MyGr As System.Drawing.Graphics, ByRef MyParAff As strAffichage, ByVal MyPen As Pen, _
                               ByVal MyPenDot As Pen, ByVal MyPenSep As Pen, ByVal MyPenCotation As Pen, _
                               ByVal MyFont As System.Drawing.Font, ByVal iOuvD As Integer, ByVal iOuvF As Integer, _
                               ByVal xO As Double, ByVal xE As Double, ByVal hPoutre As Double, ByVal EDalle As Double, _
                               ByVal dRef As Double, ByVal lNumOuv As Boolean, ByVal lSupport As Boolean)
        '*******************************************************
        'Objet: Dessiner la vue droite
        'Sortie: Dessin
        '*******************************************************
        Dim SQR2DIV2 As Double = Sqrt(2) / 2.0R

        Dim yD As Double
        Dim LgTextVertical As Single
        Dim lDessExt As Boolean
        Dim lDecVariable As Boolean
        Dim Distance1 As Double
        Dim Distance2 As Double
        Dim Nbetriers As Integer
        Dim i As Integer
        Dim ii As Integer

        ' Dotted partial openings beyond the end openings are drawn only when this flag is set and
        ' the cut is not SmartBeam.
        lDessExt = lDessOuvPleineExt
        lDecVariable = (Decoupe = Enu_TypeDecoupe.SmartBeam)
        ' Nbetriers starts as the total opening count, so iOuvF = Nbetriers marks the last
        ' segment; it is reused further down as a loop bound.
        Nbetriers = Ouvertures.Count
        Dim xDr As Double
        Dim xFir As Double
        Dim MyEh As Double
        Dim MyEp As Double
        Dim xE1 As Double
        Dim xE2 As Double

        ' yD is the depth of the cut line and of the opening centres; with hPoutre 600 in a
        ' classic cut, yD is 300.
        If Decoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB Then
            'Explicatif HMembInfinitial -> section inf ; HMembSup -> Section sup
            yD = HMembInfOri
            ' Tf and Rc come from the lower section for PoutrelleACB and from the upper one
            ' otherwise, and are passed to BrawNdCVSemellesEtConges.
            MyEh = SectionInf.Tf
            MyEp = SectionInf.Rc

        Else
            'DecoupeClasique
            yD = hPoutre / 2.0R
            MyEh = SectionSup.Tf
            MyEp = SectionSup.Rc

        End If

        ' First segment: close the beam with its start line at span position 0 and dimension the
        ' depth there; later segments get a separator line at xO instead.
        If iOuvD = 1 Then
            AddLigne(MyGr, MyPen, 0, 0, hPoutre, 0, MyParAff)
            If lDessExt And Nbetriers > 0 And Not lDecVariable Then
                ' Distance1 is the solid web between the beam start and the first opening's edge,
                ' and Distance2 is the post width between two openings. Example: xPos 500, D 400
                ' and Espacement 600 give 300 against 200, so a partial opening fits.
                Distance1 = Ouvertures(0).xPos - Ouvertures(0).Diametre / 2.0R
                Distance2 = Espacement - Diametre
                If Distance1 > Distance2 Then
                    ' The phantom opening sits one spacing before the first; with the numbers
                    ' above its centre is at -100, and GetCercleTronque clips it at span position
                    ' 0.
                    xE1 = Ouvertures(0).xPos - Espacement
                    Dim iNbPt As Integer
                    Dim yCircle() As Single
                    Dim xCircle() As Single
                    Mod_OutilsGraph.GetCercleTronque(xE1, HMembInfOri, Diametre, 0, True, iNbPt, xCircle, yCircle)
                    Dim xRes(iNbPt) As Single
                    Dim yRes(iNbPt) As Single
                    ' Swap and negate the circle points to map span and height onto the rotated
                    ' drawing axes.
                    For i = 0 To iNbPt
                        xRes(i) = yCircle(i)
                        yRes(i) = -xCircle(i)
                    Next
                    Mod_OutilsGraph.ContourZone(MyGr, MyPenDot, xRes, yRes, iNbPt + 1, MyParAff)
                    ' xDr is the inner edge of the phantom, xE1 + Diametre / 2, which is 100 in
                    ' the example; the cut line from it to the first opening is the post between
                    ' them. When no phantom fits, xDr falls back to xO; when lDessExt is off or
                    ' the cut is SmartBeam, it keeps its default of 0.
                    xDr = Ouvertures(0).xPos - Diametre / 2.0R - (Espacement - Diametre)
                Else
                    xDr = xO
                End If
            End If

            'ligne de côte  " h = "
            AddLigne(MyGr, MyPenCotation, 0, 0.5R * dRef, 0, 2.5R * dRef, MyParAff)
            ' Depth dimension at 2 * dRef outside the start; the extension lines run from 0.5 to
            ' 2.5 dRef so that the arrow crosses them.
            AddLigne(MyGr, MyPenCotation, hPoutre, 0.5R * dRef, hPoutre, 2.5R * dRef, MyParAff)
            AddFleche(MyGr, MyPenCotation, 0, 2 * dRef, hPoutre, 2 * dRef, MyParAff, True, True)
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(hPoutre, Enu_TypeVariable.DIMENSION), MyFont, _
                hPoutre / 2.0R, 2 * dRef, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

            'ligne de côte  " a = "
            AddLigne(MyGr, MyPenCotation, yD, 0.5R * dRef, yD, 1.5R * dRef, MyParAff)
            ' Cut depth dimension at dRef, split at yD into two values; hPoutre 600 and yD 250
            ' show 250 and 350.
            AddFleche(MyGr, MyPenCotation, 0, dRef, yD, dRef, MyParAff, True, True)
            AddFleche(MyGr, MyPenCotation, hPoutre, dRef, yD, dRef, MyParAff, True, True)
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(yD, Enu_TypeVariable.DIMENSION), MyFont, _
                yD / 2, dRef, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

            'ligne de côte  "a" inverse, dans le cas ou la section sup est differente de l inf
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(hPoutre - yD, Enu_TypeVariable.DIMENSION), MyFont, _
                hPoutre - (hPoutre - yD) / 2, dRef, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
        Else
            ' Intermediate segment: the cut line starts at the segment limit.
            xDr = xO
            AddLigne(MyGr, MyPenSep, -8.5R * dRef, -xO, hPoutre * 6 / 5.0R + EDalle, -xO, MyParAff)
        End If

        'Si on dessine le dernier élément
        If iOuvF = Nbetriers Then
            'Ligne principles
            AddLigne(MyGr, MyPen, 0, -PorteeH, hPoutre, -PorteeH, MyParAff)
            xFir = xE
            ' Same test as at the start, mirrored. Distance1 is the web between the last opening's
            ' edge and PorteeH, and the phantom centre is one spacing after the last opening,
            ' clipped at PorteeH.
            If lDessExt And Nbetriers > 0 And Not lDecVariable Then
                Distance1 = PorteeH - Ouvertures(Nbetriers - 1).xPos - Ouvertures(Nbetriers - 1).Diametre / 2.0R
                Distance2 = Espacement - Diametre
                If Distance1 > Distance2 Then
                    xE2 = Ouvertures(Nbetriers - 1).xPos + Espacement
                    Dim iNbPt As Integer, yCircle() As Single, xCircle() As Single
                    Call Mod_OutilsGraph.GetCercleTronque(xE2, HMembInfOri, Diametre, PorteeH, False, iNbPt, xCircle, yCircle)
                    Dim xRes(iNbPt) As Single, yRes(iNbPt) As Single
                    For i = 0 To iNbPt
                        xRes(i) = yCircle(i)
                        yRes(i) = -xCircle(i)
                    Next
                    Call Mod_OutilsGraph.ContourZone(MyGr, MyPenDot, xRes, yRes, iNbPt + 1, MyParAff)
                    ' xFir is the phantom's inner edge, xE2 - Diametre / 2, where the end post's
                    ' cut line stops.
                    xFir = Ouvertures(Nbetriers - 1).xPos + Diametre / 2.0R + (Espacement - Diametre)
                Else
                    xFir = xE
                End If
            End If


            ' Depth and cut dimensions are repeated outside the far end, offset downward from -xE.
            AddLigne(MyGr, MyPenCotation, 0, -xE - 0.5R * dRef, 0, -xE - 2.5R * dRef, MyParAff)
            AddLigne(MyGr, MyPenCotation, hPoutre, -xE - 0.5R * dRef, hPoutre, -xE - 2.5R * dRef, MyParAff)
            AddFleche(MyGr, MyPenCotation, 0, -xE - 2 * dRef, hPoutre, -xE - 2 * dRef, MyParAff, True, True)
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(hPoutre, Enu_TypeVariable.DIMENSION), MyFont, _
                hPoutre / 2, -xE - 2 * dRef, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

            AddLigne(MyGr, MyPenCotation, yD, -xE - 0.5R * dRef, yD, -xE - 1.5R * dRef, MyParAff)
            AddFleche(MyGr, MyPenCotation, 0, -xE - dRef, yD, -xE - dRef, MyParAff, True, True)
            AddFleche(MyGr, MyPenCotation, hPoutre, -xE - dRef, yD, -xE - dRef, MyParAff, True, True)
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(yD, Enu_TypeVariable.DIMENSION), MyFont, _
                yD / 2.0R, -xE - dRef, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(hPoutre - yD, Enu_TypeVariable.DIMENSION), MyFont, _
                hPoutre - (hPoutre - yD) / 2, -xE - dRef, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

        Else
            ' Not the last segment: a separator at xE, drawn in two pieces that leave a gap
            ' between -7.5 and -5.5 dRef.
            xFir = xE
            AddLigne(MyGr, MyPenSep, -5.5R * dRef, -xE, hPoutre * 6 / 5.0R + EDalle, -xE, MyParAff)
            AddLigne(MyGr, MyPenSep, -8.5R * dRef, -xE, -7.5 * dRef, -xE, MyParAff)
        End If

        ' Flanges and fillets are drawn for this segment only, before the openings.
        BrawNdCVSemellesEtConges(MyGr, MyParAff, MyPen, MyPenDot, xO, xE, hPoutre, MyEh, MyEp)

        'Dessin de la section en travée
        For i = iOuvD - 1 To iOuvF - 1
            'On dessine tout de suite l'ouverture
            Select Case Ouvertures(i).Remplissage
                ' Closed cells are dotted, open cells solid, and stiffened cells add an inner
                ' circle; Diametre 400 with RingEp 10 gives an inner one of 380. Any other value
                ' draws nothing.
                Case Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
                    AddCercle(MyGr, MyPenDot, yD, -Ouvertures(i).xPos, Ouvertures(i).Diametre, MyParAff)
                Case Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
                    'Ligne extérieur
                    AddCercle(MyGr, MyPen, yD, -Ouvertures(i).xPos, Ouvertures(i).Diametre, MyParAff)
                Case Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
                    'Ligne extérieur
                    AddCercle(MyGr, MyPen, yD, -Ouvertures(i).xPos, Ouvertures(i).Diametre, MyParAff)
                    'Ligne intérieur
                    AddCercle(MyGr, MyPen, yD, -Ouvertures(i).xPos, Ouvertures(i).Diametre - 2 * RingEp, MyParAff)
            End Select
        Next

        ' The diameter label sits rotated at the opening centre. Its arrows run inward from the
        ' circle at 45° (Distance1, 141.4 for D 400) to half the text height at 45° (Distance2,
        ' divided by CRed to give drawing units), so they stop short of the text.
        Distance1 = Diametre / 2.0R * SQR2DIV2
        LgTextVertical = MyGr.MeasureString("X", MyFont).Height
        Distance2 = LgTextVertical / 2.0F * SQR2DIV2 / MyParAff.CRed

        'Distance pour la cote de l'ouverture 1
        AddFleche(MyGr, MyPenCotation, yD - Distance1, Distance1 - Ouvertures(iOuvD - 1).xPos, yD - Distance2, _
                    Distance2 - Ouvertures(iOuvD - 1).xPos, MyParAff, True, False)
        AddFleche(MyGr, MyPenCotation, yD + Distance1, -Distance1 - Ouvertures(iOuvD - 1).xPos, yD + Distance2, _
                    -Distance2 - Ouvertures(iOuvD - 1).xPos, MyParAff, True, False)
        AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(Diametre, Enu_TypeVariable.DIMENSION), MyFont, _
                yD, -Ouvertures(iOuvD - 1).xPos, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)

        ' Only PoutrelleACB draws the cut line: from the start post, between consecutive openings,
        ' and out to the end post. The pieces past the phantoms are drawn only when more than one
        ' diameter of web remains.
        If Decoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB Then
            AddLigne(MyGr, MyPen, yD, -xDr, yD, -Ouvertures(iOuvD - 1).xPos + Ouvertures(iOuvD - 1).Diametre / 2.0R, MyParAff)
            ' -xDr + Diametre is the phantom's outer edge, so this piece reaches from it to the
            ' segment start.
            If Abs(xDr - xO) > Diametre Then
                AddLigne(MyGr, MyPen, yD, -xDr + Diametre, yD, -xO, MyParAff)
            End If

            ' Each pass joins the far edge of opening ii - 1 to the near edge of opening ii.
            For ii = iOuvD To iOuvF - 1
                AddLigne(MyGr, MyPen, yD, -Ouvertures(ii - 1).xPos - Ouvertures(ii - 1).Diametre / 2.0R, yD, -Ouvertures(ii).xPos + Ouvertures(ii).Diametre / 2.0R, MyParAff)
            Next

            AddLigne(MyGr, MyPen, yD, -xFir, yD, -Ouvertures(iOuvF - 1).xPos - Ouvertures(iOuvF - 1).Diametre / 2.0R, MyParAff)
            If Abs(xE - xFir) > Diametre Then
                AddLigne(MyGr, MyPen, yD, -xFir - Diametre, yD, -xE, MyParAff)
            End If
        End If

        ' Numbers are 1-based and set 0.4 diameters below the centre depth, inside the opening.
        If lNumOuv Then
            For i = iOuvD - 1 To iOuvF - 1
                AddTexteVertical(MyGr, Brushes.Black, CStr(i + 1), MyFont, _
            yD - 0.4F * Ouvertures(i).Diametre, -Ouvertures(i).xPos, MyParAff, _
            HorizontalAlignment.Center, VerticalAlignement.Bottom)
            Next
        End If

        'Cote distance entre ouvertures D et C
        Dim xCote As Double
        Dim xCoteS As Double
        Dim xCoteW As Double

        ' The row at -3 dRef chains centre positions: each arrow starts where the previous one
        ' ended (xCoteS), and the text gives the absolute xPos.
        xCote = -3 * dRef

        If iOuvD = 1 Then
            AddLigne(MyGr, MyPenCotation, -0.5R * dRef, 0, -8.5R * dRef, 0, MyParAff)
            xCoteS = 0
        Else
            ' In later segments the chain starts at the position PositionAxeMontant gives for the
            ' opening before this segment.
            xCoteS = -PositionAxeMontant(iOuvD - 1)
        End If

        For i = iOuvD To iOuvF
            AddFleche(MyGr, MyPenCotation, xCote, xCoteS, _
                        xCote, -Ouvertures(i - 1).xPos, MyParAff, _
                        False, True)

            AddLigne(MyGr, MyPenCotation, xCote + dRef / 2.0R, -Ouvertures(i - 1).xPos, _
                    xCote - dRef / 4.0R, -Ouvertures(i - 1).xPos, MyParAff)

            AddTexteVertical(MyGr, Brushes.Black, "x = " & GetStringNoUnit(Ouvertures(i - 1).xPos, Enu_TypeVariable.DIMENSION), MyFont, _
                xCote - 0.5R * dRef, -Ouvertures(i - 1).xPos, MyParAff, _
                HorizontalAlignment.Center, VerticalAlignement.Top)

            xCoteS = -Ouvertures(i - 1).xPos
        Next

        ' The last segment ends with an extension line at PorteeH; otherwise the chain is carried
        ' on to xE without an arrow.
        If iOuvF = Ouvertures.Count Then
            AddLigne(MyGr, MyPenCotation, -0.5R * dRef, -PorteeH, -8.5R * dRef, -PorteeH, MyParAff)
        Else
            AddLigne(MyGr, MyPenCotation, xCote, xCoteS, xCote, -xE, MyParAff)
        End If

        'Cote distance entre ouvertures D et A
        xCote = -5 * dRef

        ' The row at -5 dRef chains PositionAxeMontant values from the same starting point.
        If iOuvD = 1 Then
            xCoteS = 0
        Else
            xCoteS = -PositionAxeMontant(iOuvD - 1)
        End If
        ' Nbetriers now bounds this loop: iOuvF - 1 in the last segment, so no value is taken
        ' after the final opening, and iOuvF otherwise.
        If iOuvF = Ouvertures.Count Then
            Nbetriers = iOuvF - 1
        Else
            Nbetriers = iOuvF
        End If

        For i = iOuvD To Nbetriers
            xCoteW = PositionAxeMontant(i)
            AddFleche(MyGr, MyPenCotation, xCote, xCoteS, _
                        xCote, -xCoteW, MyParAff, _
                        False, True)

            AddLigne(MyGr, MyPenCotation, xCote + dRef / 2.0R, -xCoteW, _
                    xCote - dRef / 4.0R, -xCoteW, MyParAff)

            AddTexteVertical(MyGr, Brushes.Black, "x = " & GetStringNoUnit(xCoteW, Enu_TypeVariable.DIMENSION), _
                MyFont, xCote - 0.5R * dRef, -xCoteW, MyParAff, _
                HorizontalAlignment.Center, VerticalAlignement.Top)

            xCoteS = -xCoteW
        Next

        'Coordonee horizontal de toutes les lignes verticales de cote à droite (par rapport à la colonne de cote)
        xCote = -dRef

        'Première distance extrême gauche
        If iOuvD = 1 Then
            ' The row at -dRef, first segment only: the end distance from 0 to the first opening's
            ' near edge, labelled mid-way. Later segments get only the extension line at that
            ' edge.
            AddLigne(MyGr, MyPenCotation, xCote + dRef / 2.0R, -Ouvertures(0).xPos + Ouvertures(0).Diametre / 2.0R, _
                        xCote - dRef / 2.0R, -Ouvertures(0).xPos + Ouvertures(0).Diametre / 2.0R, MyParAff)
            AddFleche(MyGr, MyPenCotation, xCote, 0, xCote, -Ouvertures(0).xPos + Ouvertures(0).Diametre / 2.0R, _
                        MyParAff, True, True)
            AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(Ouvertures(0).xPos - Ouvertures(0).Diametre / 2.0R, Enu_TypeVariable.DIMENSION), _
                MyFont, xCote, -(Ouvertures(0).xPos - Ouvertures(0).Diametre / 2.0R) / 2.0R, _
                 MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
        Else
            AddLigne(MyGr, MyPenCotation, xCote + dRef / 2.0R, -Ouvertures(iOuvD - 1).xPos + Ouvertures(iOuvD - 1).Diametre / 2.0R, _
                         xCote - dRef / 2.0R, -Ouvertures(iOuvD - 1).xPos + Ouvertures(iOuvD - 1).Diametre / 2.0R, MyParAff)
        End If

        'Dernière distance extrême droit
        If iOuvF = Ouvertures.Count Then
            ' Last segment: the distance from the last opening's far edge to PorteeH; PorteeH
            ' 6000, xPos 5500 and D 400 give 300.
            AddLigne(MyGr, MyPenCotation, xCote + dRef / 2.0R, -Ouvertures(Ouvertures.Count - 1).xPos - Ouvertures(Ouvertures.Count - 1).Diametre / 2.0R, _
                         xCote - dRef / 2.0R, -Ouvertures(Ouvertures.Count - 1).xPos - Ouvertures(Ouvertures.Count - 1).Diametre / 2.0R, MyParAff)
            AddFleche(MyGr, MyPenCotation, xCote, -PorteeH, xCote, -Ouvertures(Ouvertures.Count - 1).xPos - Ouvertures(Ouvertures.Count - 1).Diametre / 2.0R, _
                        MyParAff, True, True)
            AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(PorteeH - Ouvertures(Ouvertures.Count - 1).xPos - Ouvertures(Ouvertures.Count - 1).Diametre / 2.0R, Enu_TypeVariable.DIMENSION), _
                     MyFont, xCote, -PorteeH + (PorteeH - Ouvertures(Ouvertures.Count - 1).xPos - Ouvertures(Ouvertures.Count - 1).Diametre / 2.0R) / 2.0R, _
                     MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
        End If

        'Cote pour le diamétre de l'ouverture
        AddLigne(MyGr, MyPenCotation, xCote + dRef / 2.0R, -Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2.0R, _
                            xCote - dRef / 2.0R, -Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2.0R, MyParAff)

        ' Diameter of the segment's first opening, measured between its two edges.
        AddFleche(MyGr, MyPenCotation, xCote, -Ouvertures(iOuvD - 1).xPos + Ouvertures(iOuvD - 1).Diametre / 2.0R, _
                    xCote, -Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2.0R, MyParAff, True, True)
        AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(Ouvertures(iOuvD - 1).Diametre, Enu_TypeVariable.DIMENSION), _
            MyFont, xCote, -Ouvertures(iOuvD - 1).xPos, MyParAff, _
             HorizontalAlignment.Center, VerticalAlignement.Bottom)

        ' With two or more openings, the edge gap and centre spacing of the first two are
        ' dimensioned; xPos 500 and 1100 with D 400 give a gap of 200 at -dRef and a spacing of
        ' 600 at -2 dRef.
        If iOuvF > iOuvD Then
            AddLigne(MyGr, MyPenCotation, xCote + dRef / 2.0R, -Ouvertures(iOuvD).xPos + Ouvertures(iOuvD).Diametre / 2.0R, _
                               xCote - dRef / 2.0R, -Ouvertures(iOuvD).xPos + Ouvertures(iOuvD).Diametre / 2.0R, MyParAff)
            AddFleche(MyGr, MyPenCotation, xCote, -Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2.0R, _
                        xCote, -Ouvertures(iOuvD).xPos + Ouvertures(iOuvD).Diametre / 2.0R, MyParAff, True, True)

            Dim posX As Double = Ouvertures(iOuvD).xPos - Ouvertures(iOuvD).Diametre / 2.0R - Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2.0R

            AddTexteVertical(MyGr, Brushes.Black, _
            GetStringNoUnit(posX, Enu_TypeVariable.DIMENSION), _
            MyFont, xCote, -Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2.0R - posX / 2.0R, MyParAff, _
            HorizontalAlignment.Center, VerticalAlignement.Bottom)

            xCote = -2 * dRef

            AddLigne(MyGr, MyPenCotation, xCote + dRef / 2.0R, -Ouvertures(iOuvD - 1).xPos, _
                           xCote - dRef / 2.0R, -Ouvertures(iOuvD - 1).xPos, MyParAff)

            AddLigne(MyGr, MyPenCotation, xCote + dRef / 2.0R, -Ouvertures(iOuvD).xPos, _
                       xCote - dRef / 2.0R, -Ouvertures(iOuvD).xPos, MyParAff)

            AddFleche(MyGr, MyPenCotation, xCote, -Ouvertures(iOuvD - 1).xPos, xCote, -Ouvertures(iOuvD).xPos, MyParAff, True, True)

            AddTexteVertical(MyGr, Brushes.Black, _
             GetStringNoUnit(Ouvertures(iOuvD).xPos - Ouvertures(iOuvD - 1).xPos, Enu_TypeVariable.DIMENSION), _
               MyFont, xCote, -(Ouvertures(iOuvD).xPos + Ouvertures(iOuvD - 1).xPos) / 2.0R, _
                MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

        End If

        'Cote longueur hors tout
        xCote = -8 * dRef

        ' Overall arrow at -8 dRef from xO to xE, with heads only at true beam ends; the label
        ' always shows the full PorteeH with its unit, centred on the segment.
        AddFleche(MyGr, MyPenCotation, xCote, -xO, _
                    xCote, -xE, MyParAff, _
                    iOuvD = 1, iOuvF = Ouvertures.Count)

        AddTexteVertical(MyGr, Brushes.Black, BlocNDC("SPAN") & " = " & GetString(PorteeH, Enu_TypeVariable.LONGUEUR), _
            MyFont, xCote, -(xO + xE) / 2, _
            MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
    End Sub

End Class
