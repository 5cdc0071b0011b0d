Imports System.Drawing.Drawing2D

Partial Public Class Cls_Beam





    ''' <summary>
    ''' Draws one calculation-report view of a double-sloped beam, covering openings iOuvD to iOuvF
    ''' (one-based, inclusive) between abscissas xO and xE. In every AddLigne, AddFleche and
    ''' AddTexte call here, the first coordinate of a point is the height and the second is the
    ''' negated abscissa, so the span runs along the second axis. dRef is the spacing unit for the
    ''' dimension rows, which all sit at negative heights below the beam. The body reads keys 0 and
    ''' 1 of Ouvertures unconditionally, so the beam needs at least two openings.
    ''' </summary>
    Private Sub DrawNdC_BiPente(ByVal MyGr As Graphics,
                                ByRef ParAff As strAffichage,
                                ByVal MyPen As Pen,
                                ByVal MyPenDot As Pen,
                                ByVal MyPenSep As Pen,
                                ByVal MyPenCotation As Pen,
                                ByVal MyFont As Font,
                                ByVal iOuvD As Integer,
                                ByVal iOuvF As Integer,
                                ByVal xO As Double,
                                ByVal xE As Double,
                                ByVal dRef As Double,
                                ByVal lNumOuv As Boolean,
                                ByVal lSupport As Boolean)


        Dim R As Double
        Dim cdg As Double
        Dim x, y As Double
        Dim hminfO, hminfe As Double
        Dim xMontant As Double


        Dim u As Double

        Dim hi As Single
        Dim hExt, hOri As Double
        Dim iFinOuv As Integer
        Dim b As Boolean
        Dim lOuvDDebut As Boolean
        Dim idebMon As Integer
        Dim ihori, Tfs, Tfi, Rci, Rcs As Double

        Dim CoefSQrtDeuxSur2 As Double = Math.Sqrt(2) / 2
        Dim yOffsetSemelle As Double

        ' Shifts every horizontal dimension row down when the bottom fibre at the far support lies
        ' below zero. For example, a bottom fibre of -50 at PorteeH puts the position row at -3 *
        ' dRef - 50, while a fibre at or above zero leaves the offset at 0.
        yOffsetSemelle = Math.Min(0, YFibreInferieure(PorteeH))

        Tfi = SectionInf.Tf
        Rci = SectionInf.Rc
        Tfs = SectionSup.Tf
        Rcs = SectionSup.Rc
        hminfe = HMembInfExt
        hminfO = HMembInfOri
        hOri = HauteurOri
        hExt = HauteurExt

        ' The taller of the two heights sets the top of the separator lines, which are drawn up to
        ' 6/5 of it so they clear the beam anywhere in the slice.
        ihori = Math.Max(hOri, hExt)

        ' A slice starting at the first opening begins at the left support. There the end section
        ' is drawn at abscissa 0, with its full height dimensioned on row 2 * dRef and its split
        ' into lower part hminfO and remainder on row dRef. Any other slice only gets a separator
        ' line at xO.
        If iOuvD = 1 Then

            AddLigne(MyGr, MyPen, 0, 0, hOri, 0, ParAff)

            ' The extension lines run from 0.5 to 2.5 dRef so both dimension rows, at dRef and 2 *
            ' dRef, cross them.
            AddLigne(MyGr, MyPenCotation, 0, 0.5 * dRef, 0, 2.5 * dRef, ParAff)
            AddLigne(MyGr, MyPenCotation, hOri, 0.5 * dRef, hOri, 2.5 * dRef, ParAff)

            AddFleche(MyGr, MyPenCotation, 0, 2 * dRef, hOri, 2 * dRef, ParAff, True, True)
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(hOri, Enu_TypeVariable.Dimension), MyFont, hOri / 2, 2 * dRef, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)


            AddLigne(MyGr, MyPenCotation, hminfO, 0.5 * dRef, hminfO, 1.5 * dRef, ParAff)
            AddFleche(MyGr, MyPenCotation, 0, dRef, hminfO, dRef, ParAff, True, True)
            AddFleche(MyGr, MyPenCotation, hOri, dRef, hminfO, dRef, ParAff, True, True)
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(hminfO, Enu_TypeVariable.Dimension), MyFont, hminfO / 2, dRef, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
            ' The label sits midway between hminfO and hOri, at hOri - (hOri - hminfO) / 2. With
            ' hOri 600 and hminfO 250 it prints 350 at height 425.
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(hOri - hminfO, Enu_TypeVariable.Dimension), MyFont, hOri - (hOri - hminfO) / 2, dRef, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
        Else
            AddLigne(MyGr, MyPenSep, -8.5 * dRef, -xO, ihori * 6 / 5, -xO, ParAff)
        End If

        Dim yO, yE, xInfO, yO45, yInfE As Double

        ' Bottom and top fibre heights at both ends of the slice. The flange lines below join
        ' these end values with straight segments, and the top one is broken at mid-span when the
        ' apex falls inside the slice.
        yO = YFibreInferieure(xO)
        yE = YFibreInferieure(xE)

        yO45 = YFibreSup(xO, False)
        yInfE = YFibreSup(xE, False)

        ' A slice ending at the last opening reaches the right support, so the end section is
        ' drawn at PorteeH. Its dimensions are placed at xE and raised by the bottom-fibre height
        ' yE.
        If iOuvF = Ouvertures.Count Then
            AddLigne(MyGr, MyPen, yE, -PorteeH, yE + hOri, -PorteeH, ParAff)
            AddLigne(MyGr, MyPenCotation, yE, -xE - 0.5 * dRef, yE, -xE - 2.5 * dRef, ParAff)
            AddLigne(MyGr, MyPenCotation, yE + hOri, -xE - 0.5 * dRef, yE + hOri, -xE - 2.5 * dRef, ParAff)
            AddFleche(MyGr, MyPenCotation, yE, -xE - 2 * dRef, yE + hOri, -xE - 2 * dRef, ParAff, True, True)
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(hOri, Enu_TypeVariable.Dimension), MyFont, yE + hOri / 2, -xE - 2 * dRef, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)


            AddLigne(MyGr, MyPenCotation, yE + hminfO, -xE - 0.5 * dRef, yE + hminfO, -xE - 1.5 * dRef, ParAff)
            AddFleche(MyGr, MyPenCotation, yE, -xE - dRef, yE + hminfO, -xE - dRef, ParAff, True, True)
            AddFleche(MyGr, MyPenCotation, yE + hOri, -xE - dRef, yE + hminfO, -xE - dRef, ParAff, True, True)
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(hminfO, Enu_TypeVariable.Dimension), MyFont, yE + hminfO / 2, -xE - dRef, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(hOri - hminfO, Enu_TypeVariable.Dimension), MyFont, yE + hOri - (hOri - hminfO) / 2, -xE - dRef, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
        Else
            ' When the slice stops before the support, the separator is split into two parts. A
            ' long part runs from -5.5 dRef up above the beam, and a short stub from -8.5 to -7.5
            ' dRef crosses the span row, leaving the rows in between open.
            AddLigne(MyGr, MyPenSep, -5.5 * dRef, -xE, ihori * 6 / 5, -xE, ParAff)
            AddLigne(MyGr, MyPenSep, -8.5 * dRef, -xE, -7.5 * dRef, -xE, ParAff)

        End If

        ' Bottom flange: the outer face and the inner face Tfi above it. Each is a single straight
        ' segment because the bottom fibre is evaluated only at xO and xE.
        AddLigne(MyGr, MyPen, yO + Tfi, -xO, yE + Tfi, -xE, ParAff)
        AddLigne(MyGr, MyPen, yO, -xO, yE, -xE, ParAff)
        ' The apex of the double slope is taken at mid-span. It is used only when it lies strictly
        ' inside the slice, so a slice ending exactly at PorteeH / 2 draws the top flange as one
        ' segment.
        xMontant = PorteeH / 2
        lOuvDDebut = xMontant > xO And xMontant < xE

        If lOuvDDebut Then
            ' With the apex inside the slice, the top flange is two segments meeting at height
            ' hExt at mid-span, each with its inner face Tfs lower.
            AddLigne(MyGr, MyPen, yO45 - Tfs, -xO, hExt - Tfs, -xMontant, ParAff)
            AddLigne(MyGr, MyPen, yO45, -xO, hExt, -xMontant, ParAff)
            AddLigne(MyGr, MyPen, hExt - Tfs, -xMontant, yInfE - Tfs, -xE, ParAff)
            AddLigne(MyGr, MyPen, hExt, -xMontant, yInfE, -xE, ParAff)
        Else
            AddLigne(MyGr, MyPen, yO45 - Tfs, -xO, yInfE - Tfs, -xE, ParAff)
            AddLigne(MyGr, MyPen, yO45, -xO, yInfE, -xE, ParAff)


        End If

        '' ligne haute de rive
        If lOuvDDebut Then
            ' Vertical section line at the apex, from height 0 up to hExt.
            AddLigne(MyGr, MyPen, 0, -xMontant, hExt, -xMontant, ParAff)

        End If


        ' doublure de peau

        AddLigne(MyGr, MyPenDot, yO + Tfi + Rci, -xO, yE + Tfi + Rci, -xE, ParAff)
        ' Dotted lines mark the end of the root radius, Rc inside each flange's inner face. They
        ' follow the same break at the apex as the flange lines.
        If lOuvDDebut Then
            AddLigne(MyGr, MyPenDot, yO45 - Tfs - Rcs, -xO, hExt - Tfs - Rcs, -xMontant, ParAff)
            AddLigne(MyGr, MyPenDot, hExt - Tfs - Rcs, -xMontant, yInfE - Tfs - Rcs, -xE, ParAff)

        Else
            AddLigne(MyGr, MyPenDot, yO45 - Tfs - Rcs, -xO, yInfE - Tfs - Rcs, -xE, ParAff)
        End If
        ' The mid-span height is dimensioned when the apex is in this slice or the slice ends at
        ' the middle opening. Because / yields a Double, the second test can only hold for an even
        ' count, for example 8 openings with iOuvF = 4.
        If lOuvDDebut Or iOuvF = Ouvertures.Count / 2 Then

            ' Two outward arrows bracket the height at mid-span: one runs from 0 down by dRef, the
            ' other from hExt up by dRef. The value is printed just above, at 1.1 dRef.
            AddFleche(MyGr, MyPenCotation, 0, -xMontant, -dRef, -xMontant, ParAff, True, False)
            AddFleche(MyGr, MyPenCotation, hExt, -xMontant, hExt + dRef, -xMontant, ParAff, True, False)
            AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(hExt, Enu_TypeVariable.Dimension), MyFont, hExt + 1.1F * dRef, -xMontant, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)
        End If

        ' Holds the clear width of the web post between the first two openings of the slice.
        Dim NewWith As Double

        ' The loop bounds convert one-based opening numbers to zero-based dictionary keys.
        ' Stiffened cells get a gray ring, closed cells a full gray disk and open cells only an
        ' outline; any other fill value draws nothing.
        For i As Integer = iOuvD - 1 To iOuvF - 1

            Select Case Ouvertures(i).Remplissage
                Case Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
                    y = YOuverture(Ouvertures(i).xPos)
                    AddCerclePlein(MyGr, Brushes.LightGray, y, -Ouvertures(i).xPos, Ouvertures(i).Diametre, ParAff, True)
                    AddCerclePlein(MyGr, Brushes.White, y, -Ouvertures(i).xPos, Ouvertures(i).Diametre - 2 * RingEp, ParAff, True)
                Case Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
                    y = YOuverture(Ouvertures(i).xPos)
                    AddCerclePlein(MyGr, Brushes.LightGray, y, -Ouvertures(i).xPos, Ouvertures(i).Diametre, ParAff, True)
                Case Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
                    y = YOuverture(Ouvertures(i).xPos)
                    AddCercle(MyGr, MyPen, y, -Ouvertures(i).xPos, Ouvertures(i).Diametre, ParAff)
            End Select


        Next

        ' cdg is half the text height, projected on the 45° diagonal and divided by ParAff.CRed.
        ' The diameter arrows stop this far from the centre so the centred label stays clear. A
        ' 14-pixel text gives 7 * 0.7071 ≈ 4.95 before that division.
        hi = MyGr.MeasureString("X", MyFont).Height
        cdg = hi / 2 * CoefSQrtDeuxSur2 / ParAff.CRed


        ' When openings 0 and 1 have the same diameter, only the slice's first opening is
        ' dimensioned. Otherwise every opening from iOuvD to iOuvF gets its own diameter.
        b = Ouvertures.Count < 2 OrElse (Ouvertures(0).Diametre = Ouvertures(1).Diametre)
        idebMon = iOuvD
        If b Then
            iFinOuv = iOuvD
        Else
            iFinOuv = iOuvF
        End If
        For iOuv As Integer = idebMon To iFinOuv


            y = YOuverture(Ouvertures(iOuv - 1).xPos)

            ' R is the radius times √2/2, the offset along each axis of the point on the circle at
            ' 45°. For a 400 diameter R ≈ 141.4, and the two arrows run inward along that diagonal
            ' from opposite sides of the circle.
            R = (Ouvertures(iOuv - 1).Diametre / 2) * CoefSQrtDeuxSur2
            AddFleche(MyGr, MyPenCotation, y - R, R - Ouvertures(iOuv - 1).xPos, y - cdg, cdg - Ouvertures(iOuv - 1).xPos, ParAff, True, False)
            AddFleche(MyGr, MyPenCotation, y + R, -R - Ouvertures(iOuv - 1).xPos, y + cdg, -cdg - Ouvertures(iOuv - 1).xPos, ParAff, True, False)
            AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(Ouvertures(iOuv - 1).Diametre, Enu_TypeVariable.Dimension), MyFont, y, -Ouvertures(iOuv - 1).xPos, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)

        Next

        ' For this cut type the web edge is drawn as straight lines at the opening-centre height.
        ' They run from xO to the left edge of the first opening, from the right edge of each
        ' opening to the left edge of the next, and from the right edge of the last opening to xE.
        If Decoupe = Enu_TypeDecoupe.PoutrelleACB Then

            ' retrait du congé 

            AddLigne(MyGr, MyPen, YOuverture(xO), -xO, YOuverture(Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2), -Ouvertures(iOuvD - 1).xPos + Ouvertures(iOuvD - 1).Diametre / 2, ParAff)
            For i As Integer = iOuvD To iOuvF - 1
                AddLigne(MyGr, MyPen, YOuverture(Ouvertures(i - 1).xPos + Ouvertures(i - 1).Diametre / 2), -Ouvertures(i - 1).xPos - Ouvertures(i - 1).Diametre / 2, YOuverture(Ouvertures(i).xPos - Ouvertures(i).Diametre / 2), -Ouvertures(i).xPos + Ouvertures(i).Diametre / 2, ParAff)
            Next
            AddLigne(MyGr, MyPen, YOuverture(xE), -xE, YOuverture(Ouvertures(iOuvF - 1).xPos + Ouvertures(iOuvF - 1).Diametre / 2), -Ouvertures(iOuvF - 1).xPos - Ouvertures(iOuvF - 1).Diametre / 2, ParAff)

        End If


        ' Openings are labelled with their one-based number, placed 0.4 of the diameter below the
        ' centre height so the label falls inside the circle.
        If lNumOuv Then
            For i As Integer = iOuvD - 1 To iOuvF - 1
                y = YOuverture(Ouvertures(i).xPos)
                AddTexteVertical(MyGr, Brushes.Black, i + 1, MyFont, y - 0.4F * Ouvertures(i).Diametre, -Ouvertures(i).xPos, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
            Next
        End If


        ' **************************************************************************
        ' *
        ' *                         Cotes horizontales
        ' *
        ' **************************************************************************

        '1- Position des montants
        '********************************************
        x = -3 * dRef + yOffsetSemelle

        ' First dimension row, for opening-centre positions. The chain starts at abscissa 0 with
        ' an extension line at the left support, or else at the axis of the web post before the
        ' slice.
        If iOuvD = 1 Then

            AddLigne(MyGr, MyPenCotation, -0.5 * dRef, 0, yOffsetSemelle - 8.5 * dRef, 0, ParAff)
            xInfO = 0
        Else
            xInfO = -PositionAxeMontant(iOuvD - 1)
        End If


        ' Each arrow runs from the previous reference to the next opening centre, and the
        ' reference then moves to that centre. The label gives the absolute abscissa xPos, not the
        ' increment.
        For iOuv As Integer = iOuvD To iOuvF


            AddFleche(MyGr, MyPenCotation, x, xInfO, x, -Ouvertures(iOuv - 1).xPos, ParAff, False, True)
            AddLigne(MyGr, MyPenCotation, x + dRef / 2, -Ouvertures(iOuv - 1).xPos, x - dRef / 4, -Ouvertures(iOuv - 1).xPos, ParAff)
            AddTexteVertical(MyGr, Brushes.Black, "x = " & GetStringNoUnit(Ouvertures(iOuv - 1).xPos, Enu_TypeVariable.Dimension), MyFont, x - 0.5 * dRef, -Ouvertures(iOuv - 1).xPos, ParAff, HorizontalAlignment.Center, VerticalAlignement.Top)
            xInfO = -Ouvertures(iOuv - 1).xPos
        Next
        ' At the right support an extension line closes the row at PorteeH. Otherwise a plain line
        ' carries the row from the last centre to xE without an arrowhead.
        If iOuvF = Ouvertures.Count Then
            AddLigne(MyGr, MyPenCotation, yOffsetSemelle - 0.5 * dRef, -PorteeH, yOffsetSemelle - 8.5 * dRef, -PorteeH, ParAff)

        Else
            AddLigne(MyGr, MyPenCotation, x, xInfO, x, -xE, ParAff)
        End If

        '2- position des tangences BS/ Ht 
        '********************************************
        x = -5 * dRef + yOffsetSemelle
        If iOuvD = 1 Then
            xInfO = 0
        Else
            xInfO = -PositionAxeMontant(iOuvD - 1)

        End If
        ' Web-post axis row. When the slice ends at the last opening, the last post number is
        ' iOuvF - 1, so PositionAxeMontant is asked only for posts up to Count - 1. Otherwise the
        ' post after the slice's last opening is included.
        If iOuvF = Ouvertures.Count Then
            iFinOuv = iOuvF - 1

        Else
            iFinOuv = iOuvF
        End If
        For iMontant As Integer = iOuvD To iFinOuv

            u = PositionAxeMontant(iMontant)
            AddFleche(MyGr, MyPenCotation, x, xInfO, x, -u, ParAff, False, True)
            AddLigne(MyGr, MyPenCotation, x + dRef / 2, -u, x - dRef / 4, -u, ParAff)
            AddTexteVertical(MyGr, Brushes.Black, "x = " & GetStringNoUnit(u, Enu_TypeVariable.Dimension), MyFont, x - 0.5 * dRef, -u, ParAff, HorizontalAlignment.Center, VerticalAlignement.Top)
            xInfO = -u
        Next
        '2- dimensionnement des Montants
        '********************************************
        x = -dRef + yOffsetSemelle

        ' Row at -dRef. At the left support, the end post from 0 to the left edge of the first
        ' opening is dimensioned: xPos 500 and diameter 400 give 300, centred at 150. Other slices
        ' get only a tick at that edge.
        If iOuvD = 1 Then

            AddLigne(MyGr, MyPenCotation, x + dRef / 2, -Ouvertures(0).xPos + Ouvertures(0).Diametre / 2, x - dRef / 2, -Ouvertures(0).xPos + Ouvertures(0).Diametre / 2, ParAff)
            AddFleche(MyGr, MyPenCotation, x, 0, x, -Ouvertures(0).xPos + Ouvertures(0).Diametre / 2, ParAff, True, True)
            AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(Ouvertures(0).xPos - Ouvertures(0).Diametre / 2, Enu_TypeVariable.Dimension), MyFont, x, -(Ouvertures(0).xPos - Ouvertures(0).Diametre / 2) / 2, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
        Else

            AddLigne(MyGr, MyPenCotation, x + dRef / 2, -Ouvertures(iOuvD - 1).xPos + Ouvertures(iOuvD - 1).Diametre / 2, x - dRef / 2, -Ouvertures(iOuvD - 1).xPos + Ouvertures(iOuvD - 1).Diametre / 2, ParAff)
        End If

        ' At the right support the end-post length is PorteeH - xPos - Diametre / 2 of the last
        ' opening. With a span of 12000, xPos 11500 and diameter 400, it prints 300 centred at
        ' 11850.
        If iOuvF = Ouvertures.Count Then
            AddLigne(MyGr, MyPenCotation, x + dRef / 2, -Ouvertures(Ouvertures.Count - 1).xPos - Ouvertures(Ouvertures.Count - 1).Diametre / 2, x - dRef / 2, -Ouvertures(Ouvertures.Count - 1).xPos - Ouvertures(Ouvertures.Count - 1).Diametre / 2, ParAff)
            AddFleche(MyGr, MyPenCotation, x, -PorteeH, x, -Ouvertures(Ouvertures.Count - 1).xPos - Ouvertures(Ouvertures.Count - 1).Diametre / 2, ParAff, True, True)
            AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(PorteeH - Ouvertures(Ouvertures.Count - 1).xPos - Ouvertures(Ouvertures.Count - 1).Diametre / 2, Enu_TypeVariable.Dimension), MyFont, x, -PorteeH + (PorteeH - Ouvertures(Ouvertures.Count - 1).xPos - Ouvertures(Ouvertures.Count - 1).Diametre / 2) / 2, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

        End If
        ' The first opening of the slice is dimensioned edge to edge, with its diameter as the
        ' value.
        AddLigne(MyGr, MyPenCotation, x + dRef / 2, -Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2, x - dRef / 2, -Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2, ParAff)
        AddFleche(MyGr, MyPenCotation, x, -Ouvertures(iOuvD - 1).xPos + Ouvertures(iOuvD - 1).Diametre / 2, x, -Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2, ParAff, True, True)
        AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(Ouvertures(iOuvD - 1).Diametre, Enu_TypeVariable.Dimension), MyFont, x, -Ouvertures(iOuvD - 1).xPos, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

        'DistanceEntreOuverture
        If iOuvF > iOuvD Then
            AddLigne(MyGr, MyPenCotation, x + dRef / 2, -Ouvertures(iOuvD).xPos + Ouvertures(iOuvD).Diametre / 2, x - dRef / 2, -Ouvertures(iOuvD).xPos + Ouvertures(iOuvD).Diametre / 2, ParAff)
            AddFleche(MyGr, MyPenCotation, x, -Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2, x, -Ouvertures(iOuvD).xPos + Ouvertures(iOuvD).Diametre / 2, ParAff, True, True)
            NewWith = (Ouvertures(iOuvD).xPos - Ouvertures(iOuvD).Diametre / 2) - (Ouvertures(iOuvD - 1).xPos + Ouvertures(iOuvD - 1).Diametre / 2)
            AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(NewWith, Enu_TypeVariable.Dimension), MyFont, x, (-Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 1).Diametre / 2) - NewWith / 2, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

            '3- Position membure inférieur
            '********************************************
            x = -2 * dRef + yOffsetSemelle
            ' Row at -2 * dRef gives the centre spacing of the first two openings, 600 in the same
            ' example, labelled midway between the centres.
            AddLigne(MyGr, MyPenCotation, x + dRef / 2, -Ouvertures(iOuvD - 1).xPos, x - dRef / 2, -Ouvertures(iOuvD - 1).xPos, ParAff)
            AddLigne(MyGr, MyPenCotation, x + dRef / 2, -Ouvertures(iOuvD).xPos, x - dRef / 2, -Ouvertures(iOuvD).xPos, ParAff)
            AddFleche(MyGr, MyPenCotation, x, -Ouvertures(iOuvD - 1).xPos, x, -Ouvertures(iOuvD).xPos, ParAff, True, True)
            AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(Ouvertures(iOuvD).xPos - Ouvertures(iOuvD - 1).xPos, Enu_TypeVariable.Dimension), MyFont, x, -(Ouvertures(iOuvD).xPos + Ouvertures(iOuvD - 1).xPos) / 2, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)


        End If

        '********************************************
        x = -8 * dRef + yOffsetSemelle

        ' Arrowheads are drawn only at ends that are supports, so an inner slice shows open ends.
        ' The label always gives the full span PorteeH with its unit.
        AddFleche(MyGr, MyPenCotation, x, -xO, x, -xE, ParAff, iOuvD = 1, iOuvF = Ouvertures.Count)
        AddTexteVertical(MyGr, Brushes.Black, BlocNDC("SPAN") & " = " & GetString(PorteeH, Enu_TypeVariable.Longueur), MyFont, x, -(xO + xE) / 2, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

    End Sub

    ''' <summary>
    ''' Draws the flanges of a constant-height beam between xo and xe. Outer faces are at 0 and
    ''' hPoutre, inner faces at Tfi and SectionSup.Tf inside them, and dotted root-radius lines a
    ''' further Rci and SectionSup.Rc in. The bottom flange uses the passed values, while the top
    ''' flange reads SectionSup.
    ''' </summary>
    Private Sub BrawNdCVSemellesEtConges(ByVal MyGr As Graphics,
                                              ByVal MyParAff As strAffichage,
                                              ByVal MyPen As Pen,
                                              ByVal MyPenDot As Pen,
                                              ByVal xo As Double,
                                              ByVal xe As Double,
                                              ByVal hPoutre As Double,
                                              ByVal Tfi As Double,
                                              ByVal Rci As Double)

        AddLigne(MyGr, MyPen, Tfi, -xo, Tfi, -xe, MyParAff)
        AddLigne(MyGr, MyPen, 0, -xo, 0, -xe, MyParAff)
        AddLigne(MyGr, MyPen, hPoutre - SectionSup.Tf, -xo, hPoutre - SectionSup.Tf, -xe, MyParAff)
        AddLigne(MyGr, MyPen, hPoutre, -xo, hPoutre, -xe, MyParAff)
        AddLigne(MyGr, MyPenDot, Tfi + Rci, -xo, Tfi + Rci, -xe, MyParAff)
        AddLigne(MyGr, MyPenDot, hPoutre - SectionSup.Tf - SectionSup.Rc, -xo, hPoutre - SectionSup.Tf - SectionSup.Rc, -xe, MyParAff)

    End Sub
    ''' <summary>
    ''' Fills the whole beam for display. It takes the envelope, sets the local display parameters
    ''' to fit it into sWI by sHI, then hands two gradient brushes to the routine for the current
    ''' Type. tabCells and lNumOuv are passed on unchanged.
    ''' </summary>
    Public Sub FilledDrawForCells(ByVal MyGr As Graphics,
                                ByVal sHI As Single,
                                ByVal sWI As Single,
                                ByRef ParAff As strAffichage,
                                ByRef tabCells As List(Of Integer),
                                ByVal lNumOuv As Boolean)

        Dim BrushBeamSup, BrushbeamInf As Drawing2D.LinearGradientBrush

        Dim x1, x2, y1, y2 As Double
        Dim lSymetric As Boolean = False
        ' The third and fourth outputs land in y2 and y1. The area set up below starts at (x1, y2)
        ' and has height y1 - y2.
        ValeursEnveloppes(x1, x2, y2, y1, True)

        ' Both gradients run diagonally from the origin to (sWI, sWI), from dark gray to the
        ' configured top or bottom flange colour.
        BrushBeamSup = New Drawing2D.LinearGradientBrush(New PointF(0, 0), New PointF(sWI, sWI), Color.DarkGray, ColorBeamSup.Couleur)
        BrushbeamInf = New Drawing2D.LinearGradientBrush(New PointF(0, 0), New PointF(sWI, sWI), Color.DarkGray, ColorBeamInf.Couleur)


        ParametreLocAffichage(ParAff, x1, y2, x2 - x1, y1 - y2, sWI, sHI)

        ' Type 4 has no drawing here, but the brushes are still created and disposed. lSymetric
        ' stays False for every straight-beam call.
        Select Case Type
            Case 1
                DrawPoutreDroite(MyGr, BrushBeamSup, BrushbeamInf, ParAff, Decoupe, lNumOuv, tabCells, True, True, False, lSymetric)
            Case 2
                DrawPoutreMonoPente(MyGr, BrushBeamSup, BrushbeamInf, ParAff, lNumOuv, tabCells, True, True)
            Case 3
                DrawPoutreBiPente(MyGr, BrushBeamSup, BrushbeamInf, ParAff, lNumOuv, tabCells, True, True)
            Case 4
            Case 5
                DrawPoutreDroite(MyGr, BrushBeamSup, BrushbeamInf, ParAff, Decoupe, lNumOuv, tabCells, True, True, False, lSymetric)
            Case 6
                DrawPoutreDroite(MyGr, BrushBeamSup, BrushbeamInf, ParAff, Decoupe, lNumOuv, tabCells, True, True, False, lSymetric)
        End Select

        ' The brushes are disposed only after the dispatch returns, so the drawing routines must
        ' not keep them.
        BrushBeamSup.Dispose()
        BrushbeamInf.Dispose()

    End Sub

    ''' <summary>
    ''' Fills the web post between openings with keys iMontant and iMontant + 1 as a closed 24-point
    ''' outline. It uses 12 points on the right side of a circle around the first opening and 12 on
    ''' the left side of a circle around the next, both enlarged by 1/0.9. A line is then drawn
    ''' across the post at yCentre.
    ''' </summary>
    Public Sub TouchedDrawFilledMontant(ByRef MyGr As Graphics,
                                        ParAff As strAffichage,
                                        yCentre As Single,
                                        iMontant As Integer)

        ''' Genere le profil d'un montant
        ''' YCentre : position verticale du centre des ouvertures ajacentes au Point
        ''' iMontant : numéro du montant
        ''' le montant est formé par un rectangle de bord arrondie
        ''' ============================================================================


        Dim dTheta1, dTheta2, alpha, xPt, r As Double
        ' Despite their names, these hold the two opening diameters, not radii.
        Dim RayonEnvOuvG, RayonEnvOuvD, xMontant, xOuvG As Double
        Dim firstAngleG, firstAngleD As Double
        Dim i As Integer
        Dim MyBrush As Drawing2D.LinearGradientBrush
        Dim NbElements As Integer
        Dim NewYPts(), NewXPts() As Single

        Dim CoefDec As Double = 0.9
        xMontant = Ouvertures(iMontant).xPos
        xOuvG = Ouvertures(iMontant + 1).xPos
        NbElements = 24

        ReDim NewXPts(NbElements - 1)
        ReDim NewYPts(NbElements - 1)

        RayonEnvOuvD = Ouvertures(iMontant).Diametre
        RayonEnvOuvG = Ouvertures(iMontant + 1).Diametre

        ' r is the half-height of the filled strip, 0.9 of the smaller radius. dTheta1 and dTheta2
        ' are the enlarged arc radii, and Asin(r / dTheta) puts each arc's ends at yCentre ± r. r
        ' / dTheta is at most 0.81 for positive diameters, so Asin always gets a valid argument.
        ' With both diameters 400: r = 180, dTheta = 222.2, angle ≈ 0.944 rad.
        r = CoefDec * Math.Min(RayonEnvOuvD, RayonEnvOuvG) / 2
        dTheta1 = 0.5 * RayonEnvOuvD / CoefDec
        dTheta2 = 0.5 * RayonEnvOuvG / CoefDec
        firstAngleD = Math.Asin(r / dTheta1)
        firstAngleG = Math.Asin(r / dTheta2)
        ' xPt is the angular step. Eleven steps spread 12 points from -firstAngleD to
        ' +firstAngleD, going from yCentre - r to yCentre + r on the side facing the next opening.
        xPt = 2 * firstAngleD / 11

        For i = 1 To 12
            alpha = -firstAngleD + (i - 1) * xPt
            NewXPts((i - 1)) = xMontant + dTheta1 * CSng(Math.Cos(alpha))
            NewYPts(i - 1) = yCentre + dTheta1 * CSng(Math.Sin(alpha))

        Next

        xPt = 2 * firstAngleG / 11

        ' The second arc spans π - firstAngleG to π + firstAngleG, going from yCentre + r down to
        ' yCentre - r on the side facing the first opening. Together with the first arc, the
        ' points form a closed outline that does not cross itself.
        For i = 1 To 12
            alpha = Math.PI - firstAngleG + (i - 1) * xPt
            NewXPts(11 + i) = xOuvG + dTheta2 * CSng(Math.Cos(alpha))
            NewYPts(11 + i) = (yCentre) + dTheta2 * CSng(Math.Sin(alpha))
        Next

        ' The gradient runs from the first point, at the first opening's top height, to the last
        ' point, at the next opening's bottom height. Both are converted with xEcran and yEcran,
        ' and the colour goes from red to the selected-cell colour.
        MyBrush = New Drawing2D.LinearGradientBrush(New PointF(xEcran(ParAff, NewXPts(0)), yEcran(ParAff, yCentre + Ouvertures(iMontant).Diametre / 2)), New PointF(xEcran(ParAff, NewXPts(NbElements - 1)), yEcran(ParAff, yCentre - Ouvertures(iMontant + 1).Diametre / 2)), Color.Red, ColorSelectedCell.Couleur)
        RemplirZone(MyGr, MyBrush, NewXPts, NewYPts, NbElements, ParAff, True)
        ' Here the abscissa comes first and the height second. The line joins the outer extremes
        ' of the two arcs.
        AddLigne(MyGr, xMontant + dTheta1, yCentre, xOuvG - dTheta2, yCentre, ParAff)
        MyBrush.Dispose()

    End Sub

    ''' <summary>
    ''' Rebuilds the list of characteristic abscissas: nbPoints is reset to 0 and one routine fills
    ''' the array. Type 4 takes precedence over the IsolatedWebOpening cut, and every other beam
    ''' uses the cellular routine. lExtremite is passed through unchanged.
    ''' </summary>
    Public Sub PointsSinguliers(ByRef xPoints() As Double, ByRef nbPoints As Integer, Optional ByVal lExtremite As Boolean = True)

        Dim lpoutreCrbe As Boolean
        Dim lpoutreIsolee As Boolean

        nbPoints = 0
        lpoutreCrbe = (Type = 4)
        lpoutreIsolee = (Decoupe = Enu_TypeDecoupe.IsolatedWebOpening)


        If lpoutreCrbe Then
            PointsSingulierPoutreCourbe(xPoints, nbPoints, lExtremite)
        ElseIf lpoutreIsolee Then
            PointsSingulierPoutreLWO(xPoints, nbPoints, lExtremite)
        Else
            PointsSingulierPoutreCellulaire(xPoints, nbPoints, lExtremite)

        End If



    End Sub

End Class
