Partial Public Class Cls_Beam
    ' Hauteur membrure inférieure originale  en About (extrémité de gauche)
    ' Hauteur membrure inférieure originale  en About (extrémité de droite)

    ' section de la membrure supérieure
    ' section de la membrure inférieure

    ''' <summary>
    ''' Note de calcul : informations sur la poutre
    ''' Note : dessin ; critère 0
    ''' </summary>
    Private Sub DrawNdC_MonoPente(ByVal MyGr As Graphics, ByRef ParAff As strAffichage, ByVal MyPen As Pen, ByVal MyPenDot As Pen, ByVal MyPenSep As Pen, ByVal MyPenCotation As Pen, ByVal MyFont As Font, iOuvD As Integer, iOuvF As Integer, xO As Double, xE As Double, ByVal dRef As Double, ByVal lNumOuv As Boolean, ByVal lSupport As Boolean)
        Dim z As Double ' axe vertical pour le placement des différents éléments
        Dim h1, h0 As Double
        Dim ep As Double ' enrobage puis épaisseurs de la membrure inférieure
        Dim ei As Double ' épaisseurs de la membrure supérieure

        Dim rc As Double
        Dim rs As Double
        Dim sngHTxt As Single
        ' Sine of 45° (about 0.7071). It places the diameter arrows on the circle's 45° diagonal.
        Dim SinPi4 As Double = Math.Sqrt(2) / 2
        Dim xF As Double
        Dim d As Double
        Dim YOu As Double  ' position en y pour le placement de l'ouverture
        Dim i As Integer, iOuvertureDebut As Integer, iOuvertureFin As Integer ' compteur de boucle pour les ouvertures
        Dim dxD As Double, dxF As Double ' abscisse du bord de l'ouverture pour le début de poutre ou la fin de poutre
        Dim x1 As Double ' abscisse de départ des flèches de cotation
        Dim Y1 As Double
        Dim Y2 As Double, Y3 As Double, Y5 As Double
        Dim y01 As Double, y02 As Double
        Dim x0 As Double
        Dim ecart As Double
        Dim bDiamEgaux As Boolean

        ' z is the lower of 0 (the left end's bottom) and the bottom fibre at PorteeH. Every
        ' dimension row sits at a multiple of -dRef plus z, so the rows stay below the sloping
        ' bottom at both ends.
        z = Math.Min(0, YFibreInferieure(PorteeH))
        ' épaisseur de la membrure inférieure
        ep = SectionInf.Tf
        ' enrobage minimum de la membrure inférieure
        rc = SectionInf.Rc
        ' épaisseur de la membrure supérieure
        ei = SectionSup.Tf
        ' enrobage minimum de la membrure supérieure
        rs = SectionSup.Rc
        ' d and xF hold the full heights at the left and right ends, and h1 and h0 hold the
        ' bottom-chord heights there; despite its letter, xF is a height. x0, the larger end
        ' height, sizes the separator lines.
        h1 = HMembInfOri
        h0 = HMembInfExt
        d = HauteurOri
        xF = HauteurExt
        x0 = Math.Max(d, xF)

        ' Every call passes the height across the beam first and the negated span abscissa second,
        ' so the beam runs along the second axis and labels use vertical text. The left end and
        ' its height dimensions are drawn only when the range starts at the first opening;
        ' otherwise a separator marks the cut at xO.
        If iOuvD = 1 Then
            Mod_OutilsGraph.AddLigne(MyGr, MyPen, 0, 0, d, 0, ParAff)
            Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, 0, dRef / 2, 0, dRef * 2.5, ParAff)
            Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, d, dRef / 2, d, dRef * 2.5, ParAff)
            Mod_OutilsGraph.AddFleche(MyGr, MyPenCotation, 0, 2 * dRef, d, 2 * dRef, ParAff, True, True)
            ' Full left height on the outer row (2·dRef), split below into bottom-chord height and
            ' remainder. Example: d = 700, h1 = 250 gives "700", then "250" centred at 125 and
            ' "450" centred at 475.
            Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, GetStringNoUnit(d, Enu_TypeVariable.Dimension), MyFont, d / 2, 2 * dRef, ParAff, HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Bottom)

            Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, h1, dRef / 2, h1, dRef * 1.5, ParAff)
            Mod_OutilsGraph.AddFleche(MyGr, MyPenCotation, 0, dRef, h1, dRef, ParAff, True, True)
            Mod_OutilsGraph.AddFleche(MyGr, MyPenCotation, d, dRef, h1, dRef, ParAff, True, True)
            Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, GetStringNoUnit(h1, Enu_TypeVariable.Dimension), MyFont, h1 / 2, dRef, ParAff, HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Bottom)
            Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, GetStringNoUnit(d - h1, Enu_TypeVariable.Dimension), MyFont, d - (d - h1) / 2, dRef, ParAff, HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Bottom)
        Else
            ' Runs from below the lowest dimension row (-8·dRef) to 1.2 times the taller end
            ' height, crossing the whole drawing.
            Mod_OutilsGraph.AddLigne(MyGr, MyPenSep, -8.5 * dRef, -xO, x0 * 6 / 5, -xO, ParAff)
        End If

        ' placement de l'axe vertical du poutre
        '' positions des membrures ''
        ' position en y de la fibre inférieure extrême du premier axe montant
        y01 = YFibreInferieure(xO)
        ' position en y de la fibre inférieure extrême du dernier axe montant
        y02 = YFibreInferieure(xE)

        ' Top-fibre heights at the range's two ends; the top-flange lines are drawn from them.
        Y3 = YFibreSup(xO, False)
        Y5 = YFibreSup(xE, False)

        ' Mirror of the left end, shifted by y02 so the right end stands on the sloped bottom
        ' fibre. It is drawn only when the range ends at the last opening.
        If iOuvF = Ouvertures.Count Then
            Mod_OutilsGraph.AddLigne(MyGr, MyPen, y02, -PorteeH, y02 + xF, -PorteeH, ParAff)
            Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, y02, -xE - dRef / 2, y02, -xE - dRef * 2.5, ParAff)
            Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, y02 + xF, -xE - dRef / 2, y02 + xF, -xE - dRef * 2.5, ParAff)
            Mod_OutilsGraph.AddFleche(MyGr, MyPenCotation, y02, -xE - 2 * dRef, y02 + xF, -xE - 2 * dRef, ParAff, True, True)
            Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, GetStringNoUnit(xF, Enu_TypeVariable.Dimension), MyFont, y02 + xF / 2, -xE - 2 * dRef, ParAff, HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Bottom)

            Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, y02 + h0, -xE - dRef / 2, y02 + h0, -xE - 1.5 * dRef, ParAff)
            Mod_OutilsGraph.AddFleche(MyGr, MyPenCotation, y02, -xE - dRef, y02 + h0, -xE - dRef, ParAff, True, True)
            Mod_OutilsGraph.AddFleche(MyGr, MyPenCotation, y02 + xF, -xE - dRef, y02 + h0, -xE - dRef, ParAff, True, True)
            Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, GetStringNoUnit(h0, Enu_TypeVariable.Dimension), MyFont, y02 + h0 / 2, -xE - dRef, ParAff, HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Bottom)
            Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, GetStringNoUnit(xF - h0, Enu_TypeVariable.Dimension), MyFont, y02 + xF - (xF - h0) / 2, -xE - dRef, ParAff, HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Bottom)
        Else
            ' The separator at xE is split into two pieces, leaving a gap between -7.5·dRef and
            ' -5.5·dRef.
            Mod_OutilsGraph.AddLigne(MyGr, MyPenSep, -5.5 * dRef, -xE, x0 * 6 / 5, -xE, ParAff)
            Mod_OutilsGraph.AddLigne(MyGr, MyPenSep, -8.5 * dRef, -xE, -7.5 * dRef, -xE, ParAff)
        End If
        ' Fin de la poutre

        Mod_OutilsGraph.AddLigne(MyGr, MyPen, y01 + ep, -xO, y02 + ep, -xE, ParAff)
        ' Bottom-fibre line from xO to xE. Together with the previous line, offset by ep, it
        ' outlines the bottom flange.
        Mod_OutilsGraph.AddLigne(MyGr, MyPen, y01, -xO, y02, -xE, ParAff)

        ' Top flange: the top fibre, and the same line lowered by the top flange thickness ei.
        Mod_OutilsGraph.AddLigne(MyGr, MyPen, Y3 - ei, -xO, Y5 - ei, -xE, ParAff)
        Mod_OutilsGraph.AddLigne(MyGr, MyPen, Y3, -xO, Y5, -xE, ParAff)

        ' ligne de section des membrures
        Mod_OutilsGraph.AddLigne(MyGr, MyPenDot, y01 + ep + rc, -xO, y02 + ep + rc, -xE, ParAff)
        ' Dotted section lines of both chords, set rc above the bottom flange's inner face and rs
        ' below the top flange's inner face.
        Mod_OutilsGraph.AddLigne(MyGr, MyPenDot, Y3 - ei - rs, -xO, Y5 - ei - rs, -xE, ParAff)

        ' tracé des diamètres des ouvertures
        ' note : version 1.5 lignes ci-dessous en fonction de l'orientation des ouvertures
        For i = iOuvD - 1 To iOuvF - 1
            ' The loop turns the 1-based range into 0-based keys. Only open cells get a circle,
            ' centred on YOuverture(xPos) with the opening's own diameter. Stiffened and closed
            ' cells draw nothing.
            Select Case Ouvertures(i).Remplissage
                Case Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE            ' Pas de tracé du diamètre
                Case Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
                Case Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
                    YOu = YOuverture(Ouvertures(i).xPos)
                    Mod_OutilsGraph.AddCercle(MyGr, MyPen, YOu, -Ouvertures(i).xPos, Ouvertures(i).Diametre, ParAff)
                Case Else
            End Select
        Next
        ' ecart is half the text height of "X", times sin 45°, divided by ParAff.CRed, so the
        ' diameter arrows stop short of the centred label. Example: height 14, CRed 2 gives 7 ×
        ' 0.7071 / 2 ≈ 2.47.
        sngHTxt = MyGr.MeasureString("X", MyFont).Height
        ' note : 2.4.2.2 voir note 3 ** 09/12/2017

        ecart = sngHTxt / 2 * SinPi4 / ParAff.CRed

        ' Only keys 0 and 1 are compared; with a single opening the diameters count as equal.
        ' When they match, the diameter arrows are drawn only on the range's first opening;
        ' otherwise they are drawn on every opening in the range.
        bDiamEgaux = Ouvertures.Count < 2 OrElse (Ouvertures(0).Diametre = Ouvertures(1).Diametre)
        If bDiamEgaux Then
            iOuvertureFin = iOuvD
        Else
            iOuvertureFin = iOuvF
        End If

        'Flèches
        For iOuvertureDebut = iOuvD To iOuvertureFin
            YOu = YOuverture(Ouvertures(iOuvertureDebut - 1).xPos)

            ' dxD is the radius times sin 45°, so (YOu ± dxD, ∓dxD - xPos) lies on the circle. Two
            ' arrows run from opposite points inward to ecart from the centre. Example: D = 400
            ' gives dxD ≈ 141.4.
            dxD = Ouvertures(iOuvertureDebut - 1).Diametre / 2 * SinPi4
            Mod_OutilsGraph.AddFleche(MyGr, MyPenCotation, YOu - dxD, dxD - Ouvertures(iOuvertureDebut - 1).xPos, YOu - ecart, ecart - Ouvertures(iOuvertureDebut - 1).xPos, ParAff, True, False)

            dxF = -dxD
            Mod_OutilsGraph.AddFleche(MyGr, MyPenCotation, YOu + dxD, dxF - Ouvertures(iOuvertureDebut - 1).xPos, YOu + ecart, -ecart - Ouvertures(iOuvertureDebut - 1).xPos, ParAff, True, False)
            ' Texte du diamètre
            Mod_OutilsGraph.AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(Ouvertures(iOuvertureDebut - 1).Diametre, Enu_TypeVariable.Dimension), MyFont, YOu, -Ouvertures(iOuvertureDebut - 1).xPos, ParAff, HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Middle)
        Next

        '' Section ''
        If Decoupe = Enu_TypeDecoupe.PoutrelleACB Then
            ' Cutting line along the opening-centre curve YOuverture. It runs from xO to the first
            ' opening's left edge (xPos - D/2), then between each right edge and the next left
            ' edge, then from the last right edge to xE.
            Y1 = YOuverture(xO)
            Y2 = YOuverture(Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2)
            Mod_OutilsGraph.AddLigne(MyGr, MyPen, Y1, -xO, Y2, -Ouvertures(iOuvD - 1).xPos + Ouvertures(iOuvD - 1).Diametre / 2, ParAff)
            ' Pour les cellules
            For i = iOuvD To iOuvF - 1
                Y1 = YOuverture(Ouvertures(i - 1).xPos + Ouvertures(i - 1).Diametre / 2)
                Y2 = YOuverture(Ouvertures(i).xPos - Ouvertures(i).Diametre / 2)
                Mod_OutilsGraph.AddLigne(MyGr, MyPen, Y1, -Ouvertures(i - 1).xPos - Ouvertures(i - 1).Diametre / 2, Y2, -Ouvertures(i).xPos + Ouvertures(i).Diametre / 2, ParAff)
            Next
            Y1 = YOuverture(xE)
            Y2 = YOuverture(Ouvertures(iOuvF - 1).xPos + Ouvertures(iOuvF - 1).Diametre / 2)
            Mod_OutilsGraph.AddLigne(MyGr, MyPen, Y1, -xE, Y2, -Ouvertures(iOuvF - 1).xPos - Ouvertures(iOuvF - 1).Diametre / 2, ParAff)
        End If
        '' Numéros des cellules
        If lNumOuv Then
            For i = iOuvD - 1 To iOuvF - 1
                ' The number 1-based i + 1 is placed 0.4·D below the centre, inside the circle.
                YOu = YOuverture(Ouvertures(i).xPos)                                    '' position du texte du numéro
                Mod_OutilsGraph.AddTexteVertical(MyGr, Brushes.Black, CStr(i + 1), MyFont, YOu - 0.4F * Ouvertures(i).Diametre, -Ouvertures(i).xPos, ParAff, HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Bottom)
            Next
        End If

        '' cotation des cellules ''
        y1 = -3 * dRef + z
        ' Row at -3·dRef: a chain of opening-centre abscissas. It starts at the support (0), with
        ' an extension line, or at PositionAxeMontant(iOuvD - 1) for a later range. Each arrow
        ' runs from the previous point to the next centre, labelled "x = xPos".
        If iOuvD = 1 Then
            Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, -dRef / 2, 0, z - 8.5 * dRef, 0, ParAff)
            x1 = 0
        Else
            x1 = -PositionAxeMontant(iOuvD - 1)
        End If
        For i = iOuvD To iOuvF
            Mod_OutilsGraph.AddFleche(MyGr, MyPenCotation, y1, x1, y1, -Ouvertures(i - 1).xPos, ParAff, False, True)
            Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, y1 + dRef / 2, -Ouvertures(i - 1).xPos, y1 - dRef / 4, -Ouvertures(i - 1).xPos, ParAff)

            Mod_OutilsGraph.AddTexteVertical(MyGr, Brushes.Black, "x = " & GetStringNoUnit(Ouvertures(i - 1).xPos, Enu_TypeVariable.Dimension), MyFont, y1 - dRef / 2, -Ouvertures(i - 1).xPos, ParAff, HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Top)
            x1 = -Ouvertures(i - 1).xPos
        Next
        ' Last range: an extension line at PorteeH. Otherwise the chain continues as a plain line
        ' to the cut at xE.
        If iOuvF = Ouvertures.Count Then
            Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, z - dRef / 2, -PorteeH, z - 8.5 * dRef, -PorteeH, ParAff)
        Else
            Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, y1, x1, y1, -xE, ParAff)
        End If

        ' Row at -5·dRef: the same kind of chain for PositionAxeMontant values. The last range
        ' stops at iOuvF - 1, and other ranges also include iOuvF. iOuvertureFin is reused from
        ' the diameter-arrow loop.
        y1 = -5 * dRef + z
        If iOuvD = 1 Then
            x1 = 0
        Else
            x1 = -PositionAxeMontant(iOuvD - 1)
        End If
        If iOuvF = Ouvertures.Count Then
            iOuvertureFin = iOuvF - 1
        Else
            iOuvertureFin = iOuvF
        End If

        For i = iOuvD To iOuvertureFin
            ' VB is case-insensitive, so y1/Y1 and y2/Y2 are the same variables. Here y2 holds a
            ' span abscissa, not a height.
            y2 = PositionAxeMontant(i)
            Mod_OutilsGraph.AddFleche(MyGr, MyPenCotation, y1, x1, y1, -y2, ParAff, False, True)
            Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, y1 + dRef / 2, -y2, y1 - dRef / 4, -y2, ParAff)

            Mod_OutilsGraph.AddTexteVertical(MyGr, Brushes.Black, "x = " & GetStringNoUnit(y2, Enu_TypeVariable.Dimension), MyFont, y1 - dRef / 2, -y2, ParAff, HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Top)
            x1 = -y2
        Next

        ' cotation du diamètre de la première cellule
        y1 = -1 * dRef + z
        ' Row at -1·dRef. For the first range it dimensions the clear distance from the support to
        ' the first opening's left edge. Example: xPos = 500, D = 400 gives "300" centred at 150.
        ' Other ranges only tick that edge.
        If iOuvD = 1 Then
            Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, y1 + dRef / 2, -Ouvertures(0).xPos + Ouvertures(0).Diametre / 2, y1 - dRef / 2, -Ouvertures(0).xPos + Ouvertures(0).Diametre / 2, ParAff)
            Mod_OutilsGraph.AddFleche(MyGr, MyPenCotation, y1, 0, y1, -Ouvertures(0).xPos + Ouvertures(0).Diametre / 2, ParAff, True, True)

            Mod_OutilsGraph.AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(Ouvertures(0).xPos - Ouvertures(0).Diametre / 2, Enu_TypeVariable.Dimension), MyFont, y1, -(Ouvertures(0).xPos - Ouvertures(0).Diametre / 2) / 2, ParAff, HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Bottom)
        Else
            Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, y1 + dRef / 2, -Ouvertures(iOuvD - 1).xPos + Ouvertures(iOuvD - 1).Diametre / 2, y1 - dRef / 2, -Ouvertures(iOuvD - 1).xPos + Ouvertures(iOuvD - 1).Diametre / 2, ParAff)
        End If
        ' Last range: end gap from the last opening's right edge to PorteeH. Example: PorteeH =
        ' 10000, xPos = 9500, D = 400 gives the edge at 9700 and "300" centred at 9850.
        If iOuvF = Ouvertures.Count Then
            Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, y1 + dRef / 2, -Ouvertures(Ouvertures.Count - 1).xPos - Ouvertures(Ouvertures.Count - 1).Diametre / 2, y1 - dRef / 2, -Ouvertures(Ouvertures.Count - 1).xPos - Ouvertures(Ouvertures.Count - 1).Diametre / 2, ParAff)
            Mod_OutilsGraph.AddFleche(MyGr, MyPenCotation, y1, -PorteeH, y1, -Ouvertures(Ouvertures.Count - 1).xPos - Ouvertures(Ouvertures.Count - 1).Diametre / 2, ParAff, True, True)
            Mod_OutilsGraph.AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(PorteeH - Ouvertures(Ouvertures.Count - 1).xPos - Ouvertures(Ouvertures.Count - 1).Diametre / 2, Enu_TypeVariable.Dimension), MyFont, y1, -PorteeH + (PorteeH - Ouvertures(Ouvertures.Count - 1).xPos - Ouvertures(Ouvertures.Count - 1).Diametre / 2) / 2, ParAff, HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Bottom)
        End If
        ' Diameter of the range's first opening between its two edges, labelled at its centre.
        Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, y1 + dRef / 2, -Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2, y1 - dRef / 2, -Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2, ParAff)
        Mod_OutilsGraph.AddFleche(MyGr, MyPenCotation, y1, -Ouvertures(iOuvD - 1).xPos + Ouvertures(iOuvD - 1).Diametre / 2, y1, -Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2, ParAff, True, True)
        Mod_OutilsGraph.AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(Ouvertures(iOuvD - 1).Diametre, Enu_TypeVariable.Dimension), MyFont, y1, -Ouvertures(iOuvD - 1).xPos, ParAff, HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Bottom)

        ' Needs at least two openings in the range; key iOuvD is the second one shown. ecart now
        ' holds the clear web width between their edges. Example: centres 500 and 950, both D =
        ' 400, give 50, centred at 725.
        If iOuvF > iOuvD Then
            Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, y1 + dRef / 2, -Ouvertures(iOuvD).xPos + Ouvertures(iOuvD).Diametre / 2, y1 - dRef / 2, -Ouvertures(iOuvD).xPos + Ouvertures(iOuvD).Diametre / 2, ParAff)
            Mod_OutilsGraph.AddFleche(MyGr, MyPenCotation, y1, -Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2, y1, -Ouvertures(iOuvD).xPos + Ouvertures(iOuvD).Diametre / 2, ParAff, True, True)

            ecart = Ouvertures(iOuvD).xPos - Ouvertures(iOuvD).Diametre / 2 - Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2
            Mod_OutilsGraph.AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(ecart, Enu_TypeVariable.Dimension), MyFont, y1, (-Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2) - ecart / 2, ParAff, HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Bottom)

            ' Row at -2·dRef: centre-to-centre spacing of the same two openings (450 in the
            ' example above).
            y1 = -2 * dRef + z
            Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, y1 + dRef / 2, -Ouvertures(iOuvD - 1).xPos, y1 - dRef / 2, -Ouvertures(iOuvD - 1).xPos, ParAff)
            Mod_OutilsGraph.AddLigne(MyGr, MyPenCotation, y1 + dRef / 2, -Ouvertures(iOuvD).xPos, y1 - dRef / 2, -Ouvertures(iOuvD).xPos, ParAff)

            Mod_OutilsGraph.AddFleche(MyGr, MyPenCotation, y1, -Ouvertures(iOuvD - 1).xPos, y1, -Ouvertures(iOuvD).xPos, ParAff, True, True)
            Mod_OutilsGraph.AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(Ouvertures(iOuvD).xPos - Ouvertures(iOuvD - 1).xPos, Enu_TypeVariable.Dimension), MyFont, y1, -(Ouvertures(iOuvD).xPos + Ouvertures(iOuvD - 1).xPos) / 2, ParAff, HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Bottom)
        End If

        y1 = -8 * dRef + z
        ' Overall row at -8·dRef. Arrowheads appear only at ends that are real beam ends, yet the
        ' label always shows the full PorteeH, centred between xO and xE.
        Mod_OutilsGraph.AddFleche(MyGr, MyPenCotation, y1, -xO, y1, -xE, ParAff, iOuvD = 1, iOuvF = Ouvertures.Count)
        Mod_OutilsGraph.AddTexteVertical(MyGr, Brushes.Black, BlocNDC("SPAN") & " = " & GetString(PorteeH, Enu_TypeVariable.Longueur), MyFont, y1, -(xO + xE) / 2, ParAff, HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Bottom)

    End Sub

End Class
