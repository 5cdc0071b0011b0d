Imports System.Math

Imports LorlaZo.Mod_OutilsGraph
Imports LorlaZo.Mod_Declarations

Partial Public Class Frm_Charges
    Inherits System.Windows.Forms.Form

#Region "Variables globales du formulaire "

    ''' <summary>
    ''' Selects which end of the load matching iLineic is highlighted: 0 for the first end, 1 for
    ''' the second.
    ''' </summary>

    'AFFICHAGE


#End Region

#Region "Fonctions et subs"
    ''' <summary>
    ''' Draws an internal force diagram around the curved beam's arc: each value moves the point
    ''' radially from radius RCourbure by dFact·value, consecutive sections are joined by chords,
    ''' and radial lines mark jumps and the two closing ends.
    ''' </summary>
    Private Sub AffichageDiagrammeInternePoutreCourbe(ByVal MyGr As Graphics, ByRef tabValeur(,) As Double, ByVal dCarac As Double, ByVal DiagCouleur As Color, ByVal sHI As Single, ByVal hCarac As Double, ByVal Symbole As String)

        Dim dCosO As Double
        Dim dCosB As Double
        Dim dSinO As Double
        Dim dSinB As Double
        Dim dM1 As Double
        Dim dM2 As Double

        Dim hMIO As Double = Mod_Declarations.tabPoutres(Mod_Declarations.iPoutreEnCours).HMembInfOri
        Dim hMIE As Double = Mod_Declarations.tabPoutres(Mod_Declarations.iPoutreEnCours).HMembInfExt
        Dim i As Integer
        Dim dFact As Double
        Dim AffCar As String

        Dim Pointill As Pen = New Pen(DiagCouleur, 2)

        Dim lMaxi As Double
        Dim lMini As Double
        Dim lAbsMaxi As Double

        ' Reads the first nSections rows of tabValeur and returns the largest value, the smallest
        ' value and the largest absolute value through its ByRef arguments.
        ValeursMaxiEfforts(tabValeur, nSections, lMaxi, lMini, lAbsMaxi)

        ' Both values are negated for display, so the legend uses the sign opposite to the stored
        ' results.
        AffCar = Symbole & "max = " & GetStringInUnit(-lAbsMaxi, Enu_TypeVariable.Force, 4, 3, True) & " | " & Symbole & "min = " & GetStringInUnit(-lMini, Enu_TypeVariable.Force, 4, 3, True)

        Dim MyBrush As SolidBrush = New SolidBrush(DiagCouleur)
        ' The legend sits hCarac + 10 pixels above sHI, at the current xLegende, so successive
        ' diagrams line up side by side.
        MyGr.DrawString(AffCar, MyFont, MyBrush, xLegende, CSng(sHI - hCarac - 10.0#))
        xLegende += MyGr.MeasureString(AffCar, MyFont).Width + 10

        MyBrush.Dispose()

        ' Scales the largest positive value to dCarac model units; example: dCarac = 30 and lMaxi
        ' = 150 give dFact = -0.2, so 150 is drawn 30 units toward the centre. Without any
        ' positive value, raw values are used with the sign reversed.
        If lMaxi > 0 Then
            dFact = -dCarac / lMaxi
        Else
            dFact = -1
        End If

        ' The first chord starts from the left end of the arc, -AnglePoutreCourbe/2; later chords
        ' start from the previous section angle, which is carried in dCosO and dSinO so each angle
        ' is evaluated once.
        dCosO = Cos(-AnglePoutreCourbe / 2)
        dSinO = Sin(-AnglePoutreCourbe / 2)

        dM1 = RCourbure + dFact * tabValeur(0, 1)
        For i = 1 To nSections - 1

            dCosB = Cos(xSection(i))
            dSinB = Sin(xSection(i))
            dM1 = RCourbure + dFact * tabValeur(i - 1, 1)
            dM2 = RCourbure + dFact * tabValeur(i, 0)

            AddLigne(MyGr, Pointill, dM1 * dSinO, dM1 * dCosO, dM2 * dSinB, dM2 * dCosB, MyParAff)
            dCosO = dCosB
            dSinO = dSinB
        Next
        ' Only interior sections are checked; a section whose two columns differ gets a radial
        ' segment that draws the step in the diagram.
        For i = 1 To nSections - 2
            If tabValeur(i, 0) <> tabValeur(i, 1) Then
                dCosB = Cos(xSection(i))
                dSinB = Sin(xSection(i))
                dM1 = RCourbure + dFact * tabValeur(i, 0)
                dM2 = RCourbure + dFact * tabValeur(i, 1)
                AddLigne(MyGr, Pointill, dM2 * dSinB, dM2 * dCosB, dM1 * dSinB, dM1 * dCosB, MyParAff)
            End If
        Next
        ' Closes the diagram at the first section with a radial line from the arc, unless the
        ' value is under 0.0001·lMaxi; example: lMaxi = 200 skips values below 0.02 in magnitude.
        If Abs(tabValeur(0, 1)) > 0.0001 * lMaxi Then
            dCosB = Cos(xSection(0))
            dSinB = Sin(xSection(0))
            dM1 = RCourbure
            dM2 = RCourbure + dFact * tabValeur(0, 1)
            AddLigne(MyGr, Pointill, dM2 * dSinB, dM2 * dCosB, dM1 * dSinB, dM1 * dCosB, MyParAff)
        End If

        ' Same closing line at the last section, using the value arriving there (column 0).
        If Abs(tabValeur(nSections - 1, 0)) > 0.0001 * lMaxi Then
            dCosB = Cos(xSection(nSections - 1))
            dSinB = Sin(xSection(nSections - 1))
            dM1 = RCourbure
            dM2 = RCourbure + dFact * tabValeur(nSections - 1, 0)
            AddLigne(MyGr, Pointill, dM2 * dSinB, dM2 * dCosB, dM1 * dSinB, dM1 * dCosB, MyParAff)
        End If

        Pointill.Dispose()

    End Sub
    ''' <summary>
    ''' Draws an internal force diagram along a straight beam: the baseline follows the lower flange
    ''' from (0, hMIO) with slope dPente, and each value is offset perpendicular to the axis by
    ''' dFact·value along (-Signe·sin Alpha, cos Alpha).
    ''' </summary>
    Private Sub AffichageDiagrammeInternePoutreDroite(ByVal MyGr As Graphics, ByRef tabValeur(,) As Double, _
                                                              ByVal dCarac As Double, _
                                                              ByVal DiagCouleur As Color, _
                                                              ByVal sHI As Single, _
                                                              ByVal hCarac As Double, ByVal Symbole As String)
        Dim hMIO As Double = Mod_Declarations.tabPoutres(iPoutreEnCours).HMembInfOri
        Dim hMIE As Double = Mod_Declarations.tabPoutres(iPoutreEnCours).HMembInfExt
        Dim i, j As Integer
        Dim dFact As Double
        Dim AffCar As String

        Dim Pointill As Pen = New Pen(DiagCouleur, 2)

        Dim lMaxi As Double
        Dim lMini As Double
        Dim lAbsMaxi As Double

        ValeursMaxiEfforts(tabValeur, nSections, lMaxi, lMini, lAbsMaxi)

        AffCar = Symbole & "max = " & GetStringInUnit(-lAbsMaxi, Enu_TypeVariable.Force, 4, 3, True) & " | " & Symbole & "min = " & GetStringInUnit(-lMini, Enu_TypeVariable.Force, 4, 3, True)

        Dim MyBrush As SolidBrush = New SolidBrush(DiagCouleur)
        MyGr.DrawString(AffCar, MyFont, MyBrush, xLegende, CSng(sHI - hCarac - 10.0#))
        xLegende += MyGr.MeasureString(AffCar, MyFont).Width + 10

        MyBrush.Dispose()

        ' Same scaling as the curved diagram: the largest positive value gets length dCarac, or
        ' raw values are used if there is none.
        If lMaxi > 0 Then
            dFact = -dCarac / lMaxi
        Else
            dFact = -1
        End If

        Dim lFirstTroncon As Boolean = True
        Dim iTroncon As Integer = 1

        Dim dCosb As Double = Cos(Alpha)
        Dim dSinb As Double = Sin(Alpha)
        Dim iDebut As Integer = 0
        Dim iFin As Integer

        ' A type 3 beam is split at nMiddle so each half is drawn against its own slope; other
        ' types are drawn in one pass over all sections.
        If Mod_Declarations.tabPoutres(Mod_Declarations.iPoutreEnCours).Type = 3 Then
            iFin = nMiddle
        Else
            iFin = nSections - 1
        End If

        ' Baseline height is yCarac + dPente·(x - xCarac); example: yCarac = 0.5, dPente = 0.1 and
        ' x = 2 give 0.7.
        Dim dPente As Double = Tan(Alpha)
        Dim xCarac As Double = 0.0#
        Dim yCarac As Double = hMIO
        Dim Signe As Double = 1.0#

        ' First pass: the left half or the whole beam; second pass (when nTroncons allows it): the
        ' right half from midspan.
        While lFirstTroncon
            ' Each step joins the value leaving section i-1 (column 1) to the value arriving at
            ' section i (column 0), both offset from the baseline.
            For i = iDebut + 1 To iFin
                Dim xDebO As Double = xSection(i - 1) - Signe * dFact * tabValeur(i - 1, 1) * dSinb
                Dim yDebO As Double = yCarac + dPente * (xSection(i - 1) - xCarac) + dFact * tabValeur(i - 1, 1) * dCosb
                Dim xFinO As Double = xSection(i) - Signe * dFact * tabValeur(i, 0) * dSinb
                Dim yFinO As Double = yCarac + dPente * (xSection(i) - xCarac) + dFact * tabValeur(i, 0) * dCosb

                Call AddLigne(MyGr, Pointill, xDebO, yDebO, xFinO, yFinO, MyParAff)
            Next

            ' Vertical closing line at the start of the pass, from the baseline to the first
            ' value, skipped when that value is exactly zero.
            If tabValeur(iDebut, 1) <> 0.0# Then
                Call AddLigne(MyGr, Pointill, xCarac, yCarac, xCarac - (Signe * dFact * tabValeur(iDebut, 1)) * dSinb, yCarac + (dFact * tabValeur(iDebut, 1)) * dCosb, MyParAff)
            End If
            ' Interior sections with different arriving and leaving values get a segment across
            ' the jump, drawn at the same abscissa.
            For i = iDebut + 1 To iFin - 1
                If tabValeur(i, 1) <> tabValeur(i, 0) Then
                    Dim xDebO As Double = xSection(i) - Signe * dFact * tabValeur(i, 1) * dSinb
                    Dim yDebO As Double = yCarac + dPente * (xSection(i) - xCarac) + dFact * tabValeur(i, 1) * dCosb
                    Dim xFinO As Double = xSection(i) - Signe * dFact * tabValeur(i, 0) * dSinb
                    Dim yFinO As Double = yCarac + dPente * (xSection(i) - xCarac) + dFact * tabValeur(i, 0) * dCosb

                    Call AddLigne(MyGr, Pointill, xDebO, yDebO, xFinO, yFinO, MyParAff)
                End If
            Next
            ' Closing line at the end of the pass, from the baseline to the last arriving value,
            ' skipped when zero.
            If tabValeur(iFin, 0) <> 0.0# Then
                Call AddLigne(MyGr, Pointill, xSection(iFin), yCarac + dPente * (xSection(iFin) - xCarac), xSection(iFin) - Signe * dFact * tabValeur(iFin, 0) * dSinb, yCarac + dPente * (xSection(iFin) - xCarac) + dFact * tabValeur(iFin, 0) * dCosb, MyParAff)
            End If

            ' Prepares the second half: continue only while iTroncon < nTroncons (nTroncons = 2
            ' gives exactly two passes), start at nMiddle, reverse the slope, mirror the
            ' perpendicular offset and re-anchor the baseline at (Portee/2, hMIE).
            lFirstTroncon = (iTroncon < nTroncons)
            iTroncon += 1
            iDebut = nMiddle
            iFin = nSections - 1
            dPente = -dPente
            Signe = -1.0#
            xCarac = Portee / 2
            yCarac = hMIE


        End While

        Pointill.Dispose()
    End Sub
    ''' <summary>
    ''' Records an arrow's anchor, direction (nX, nY), length and the line through it as a·x + b·y +
    ''' c = 0; example: nX = 3 and nY = 4 give Norme = 5, a = 1, b = -0.75. The larger component is
    ''' the divisor, and if both are zero the division gives NaN.
    ''' </summary>
    Private Sub AddAffFleche(ByVal Indice As Integer, ByVal iGauche As Integer, ByVal TypeFleche As Enu_TypeFleche, ByVal xPos As Double, ByVal yPos As Double, ByVal nX As Single, ByVal nY As Single)
        Dim StrucFl As strucAffFleche

        StrucFl.x0 = CSng(xPos)
        StrucFl.y0 = CSng(yPos)

        StrucFl.nx = nX
        StrucFl.ny = nY
        StrucFl.Norme = CSng(Sqrt(nX ^ 2 + nY ^ 2))

        If Abs(nX) < Abs(nY) Then
            StrucFl.a = 1.0#
            StrucFl.b = -nX / nY
        Else
            StrucFl.b = 1.0#
            StrucFl.a = -nY / nX
        End If
        ' c makes the line pass through the anchor (xPos, yPos).
        StrucFl.c = CSng(-(StrucFl.a * xPos + StrucFl.b * yPos))
        ' Indice picks the slot of the table matching the arrow type; iGauche is used only for
        ' distributed loads.
        Select Case TypeFleche
            Case Enu_TypeFleche.ChargePonctuelle
                tabAffFleche(Indice) = StrucFl
            Case Enu_TypeFleche.ChargeLineique
                tabAffLineic(Indice, iGauche) = StrucFl
            Case Enu_TypeFleche.EffortNormal
                tabAffNormal(Indice) = StrucFl
        End Select
    End Sub
    ''' <summary>
    ''' Draws a uniform load on a curved beam: one large arrow at each end of the arc, an arc
    ''' joining the arrow tails, and ten small arrows between them, either radial (Normale) or
    ''' vertical (any other orientation).
    ''' </summary>
    Private Sub AddDistributedFlechePoutreCourbe(ByVal MyGr As Graphics, ByVal MyPen As Pen, ByVal dCarac As Single, ByVal hFleche As Single, ByVal qQ As Double, ByVal Orientation As Cls_ForceRepartie.Enu_Orientation, ByVal hMembSup As Double, ByVal Couleur As Color)
        Dim dAngleO As Double
        Dim dAngleM As Double
        Dim dAngle As Double
        Dim i, NBTroncon As Integer
        Dim dFact As Double = 1.0#

        If qQ <> 0.0# Then
            dFact = hFleche / qQ
        End If

        Dim dYM As Double
        Dim dRayon As Double
        Dim dXO As Double
        Dim dYO As Double
        Dim dXM As Double
        Dim dRayonP As Double

        ' Offsets of the two arc ends at radius RCourbure + hMembSup: dRayon is horizontal and
        ' dRayonP is vertical from the centre.
        dRayon = (RCourbure + hMembSup) * Sin(AnglePoutreCourbe / 2)
        dRayonP = (RCourbure + hMembSup) * Cos(AnglePoutreCourbe / 2)

        Dim dAngleRad As Double

        Select Case Orientation
            Case Cls_ForceRepartie.Enu_Orientation.Normale
                dAngleRad = AnglePoutreCourbe / 2
            Case Else
                dAngleRad = 0.0#
        End Select

        ' The end arrows are tilted by ± half the beam angle for radial loads and stay vertical
        ' otherwise; the sign of qQ sets their direction.
        AddFlecheForce(MyGr, dRayon, dRayonP, dCarac, hFleche, dAngleRad, Couleur, Not lSelectF, False, qQ > 0)
        AddFlecheForce(MyGr, -dRayon, dRayonP, dCarac, hFleche, -dAngleRad, Couleur, Not lSelectF, False, qQ > 0)

        Select Case Orientation
            Case Cls_ForceRepartie.Enu_Orientation.Normale
                dAngleO = AnglePoutreCourbe
            Case Else
                'Angle du petit = Angle du grand + Il y a securite si le petit est < au grand
                dAngleO = 2 * Asin(tabPoutres(iPoutreEnCours).PorteeH / (2 * (RCourbure + hMembSup + hFleche)))
        End Select
        ' For radial loads the tail arc spans the full beam angle. Otherwise the angle is chosen
        ' so that the chord of the larger arc equals PorteeH, and Asin returns NaN if that ratio
        ' exceeds 1.
        AddArc(MyGr, MyPen, 0.0#, 0.0#, dAngleO, RCourbure + hMembSup + hFleche, MyParAff, 10)

        NBTroncon = 10
        ' Ten arrows at steps of AnglePoutreCourbe / 11 from the left end, so none falls on an end
        ' arrow; example: an angle of 1.1 rad puts them at -0.45 to 0.45 in steps of 0.1.
        dAngleM = AnglePoutreCourbe / (1 + NBTroncon)
        dAngle = -AnglePoutreCourbe / 2
        For i = 0 To NBTroncon - 1
            dAngle = dAngle + dAngleM
            dXM = Sin(dAngle) * (RCourbure + hMembSup)
            dYM = Cos(dAngle) * (RCourbure + hMembSup)
            Select Case Orientation
                Case Cls_ForceRepartie.Enu_Orientation.Normale
                    dXO = Sin(dAngle) * (RCourbure + hMembSup + hFleche)
                    dYO = Cos(dAngle) * (RCourbure + hMembSup + hFleche)
                Case Else
                    dXO = dXM
                    dYO = dYM + hFleche

            End Select
            AddFleche(MyGr, MyPen, dXM, dYM, dXO, dYO, MyParAff, True, False)
        Next

    End Sub
    ''' <summary>
    ''' Draws a linearly varying distributed load between (xQ1, yQ1) and (xQ2, yQ2): a line over the
    ''' arrow tails, intermediate arrows, and two end arrows whose geometry may be recorded in
    ''' tabAffLineic.
    ''' </summary>
    Private Sub AddDistributedFleche(ByVal MyGr As Graphics, _
                                    ByVal MyPen As Pen, _
                                    ByVal dCarac As Double, _
                                    ByVal hFleche As Double, _
                                    ByVal xQ1 As Double, ByVal yQ1 As Double, _
                                    ByVal xQ2 As Double, ByVal yQ2 As Double, _
                                    ByVal qQ1 As Double, ByVal qQ2 As Double, _
                                    ByVal Alpha As Double, ByVal Portee As Double, _
                                    ByVal YSupMiPortee As Double, ByVal BeamType As Double, _
                                    ByVal Indice As Integer, ByVal Couleur As Color)

        Dim q1, q2, l2, hf As Double
        Dim lPremierSuperieurMiPortee, lDernierInferieurMiportee As Boolean

        ' Scales the larger intensity to hFleche; example: qQ1 = 2, qQ2 = 5 and hFleche = 10 give
        ' l2 = 2, q1 = 4, q2 = 10. If both are zero, l2 stays 1 and both lengths are zero.
        Dim qMaxi As Double = Max(Abs(qQ1), Abs(qQ2))
        l2 = 1.0#
        If qMaxi <> 0.0# Then
            l2 = hFleche / qMaxi
        End If
        q1 = l2 * Abs(qQ1)
        q2 = l2 * Abs(qQ2)

        ' Minimum end-arrow length, a quarter of hFleche, so the end arrows stay visible when an
        ' end intensity is small or zero.
        hf = hFleche / 4

        Dim CosA As Double = Cos(Alpha)
        Dim SinA As Double = Sin(Alpha)
        Dim xd, yd, xf, yf As Double

        Dim dirg As Double = 1.0#
        Dim dird As Double = 1.0#

        ' Puts the points in increasing x order, swapping positions, scaled lengths and intensities
        ' through an Object temporary.
        If xQ2 < xQ1 Then
            Dim t As Object
            t = xQ2 : xQ2 = xQ1 : xQ1 = t
            t = yQ2 : yQ2 = yQ1 : yQ1 = t
            t = q2 : q2 = q1 : q1 = t
            t = qQ2 : qQ2 = qQ1 : qQ1 = t
        End If

        ' Type 3 beams change slope at midspan, so a load crossing Portee/2 is drawn in two pieces
        ' that meet at the intensity interpolated there.
        If BeamType = 3 Then
            Dim qMilieu As Single = 1.0#
            If xQ2 - xQ1 > 0 Then
                ' Linear interpolation at midspan; example: xQ1 = 0, xQ2 = 10, qQ1 = 2, qQ2 = 6
                ' and Portee = 10 give 2 + 0.4·5 = 4. A zero-length load keeps 1.
                qMilieu = CSng(qQ1 + (qQ2 - qQ1) / (xQ2 - xQ1) * (Portee / 2 - xQ1))
            End If

            Dim qMilieuAbs As Single = 1.0#
            If xQ1 < Portee / 2 Then
                xd = xQ1 - q1 * SinA
                yd = yQ1 + q1 * CosA
                If xQ2 < Portee / 2 Then
                    xf = xQ2 - q2 * SinA
                    yf = yQ2 + q2 * CosA
                    AddLigne(MyGr, MyPen, xd, yd, xf, yf, MyParAff)
                Else
                    xf = Portee / 2 - l2 * Abs(qMilieu) * SinA
                    yf = YSupMiPortee + l2 * Abs(qMilieu) * CosA
                    AddLigne(MyGr, MyPen, xd, yd, xf, yf, MyParAff)
                    AddFleche(MyGr, MyPen, Portee / 2, YSupMiPortee, xf, yf, MyParAff, True, False)
                End If
            Else
                ' A load lying entirely on the right half mirrors its first end arrow through
                ' dirg.
                dirg = -1.0#
            End If
            ' On the right half the tail offset uses +SinA and dird mirrors the second end arrow,
            ' matching the reversed slope.
            If xQ2 > Portee / 2 Then
                dird = -1.0#
                xf = xQ2 + q2 * SinA
                yf = yQ2 + q2 * CosA
                If xQ1 > Portee / 2 Then
                    xd = xQ1 + q1 * SinA
                    yd = yQ1 + q1 * CosA
                    AddLigne(MyGr, MyPen, xd, yd, xf, yf, MyParAff)
                Else
                    xd = Portee / 2 + l2 * Abs(qMilieu) * SinA
                    yd = YSupMiPortee + l2 * Abs(qMilieu) * CosA
                    AddLigne(MyGr, MyPen, xd, yd, xf, yf, MyParAff)
                End If
            End If

        Else
            xd = xQ1 - q1 * SinA
            xf = xQ2 - q2 * SinA
            yd = yQ1 + q1 * CosA
            yf = yQ2 + q2 * CosA
            AddLigne(MyGr, MyPen, xd, yd, xf, yf, MyParAff)
            ' Intermediate arrows only for loads longer than 1% of the span; their count is
            ' CInt(10·length / Portee), at least 1. Example: length 4 and span 10 give 4 arrows
            ' spaced length / 5 apart, with lengths interpolated between q1 and q2.
            If Abs(xQ1 - xQ2) > Portee / 100 Then
                Dim NbFleche As Integer = CInt(10 * Abs(xQ1 - xQ2) / Portee)
                NbFleche = Max(NbFleche, 1)
                Dim dXM As Double = (xQ2 - xQ1) / (NbFleche + 1)
                Dim dYM As Double = (yQ2 - yQ1) / (NbFleche + 1)
                Dim dlFl As Double = (q2 - q1) / (NbFleche + 1)
                Dim i As Integer
                Dim XO, YO, XP, YP As Double
                For i = 1 To NbFleche
                    XO = xQ1 + i * dXM
                    YO = yQ1 + i * dYM
                    XP = XO - (q1 + i * dlFl) * SinA
                    YP = YO + (q1 + i * dlFl) * CosA
                    AddFleche(MyGr, MyPen, XO, YO, XP, YP, MyParAff, True, False)
                Next
            End If
        End If

        ' An end is shown as selected only when this load is the one in iLineic and iLineicG names
        ' that end.
        lPremierSuperieurMiPortee = (iLineic = Indice) And (iLineicG = 0)
        lDernierInferieurMiportee = (iLineic = Indice) And (iLineicG = 1)

        AddFlecheForce(MyGr, xQ1, yQ1, dCarac, Max(hf, q1), dirg * Alpha, Couleur, Not lSelectF, lPremierSuperieurMiPortee, qQ1 >= 0)

        AddFlecheForce(MyGr, xQ2, yQ2, dCarac, Max(hf, q2), dird * Alpha, Couleur, Not lSelectF, lDernierInferieurMiportee, qQ2 >= 0)

        ' Records the end-arrow vectors, at least hf long, for later use of tabAffLineic; skipped
        ' while lSelectF is set.
        If lMAJSphere And Not lSelectF Then
            AddAffFleche(Indice, 0, Enu_TypeFleche.ChargeLineique, xQ1, yQ1, CSng(-Max(hf, q1) * SinA * dirg), CSng(Max(hf, q1) * CosA))
            AddAffFleche(Indice, 1, Enu_TypeFleche.ChargeLineique, xQ2, yQ2, CSng(-Max(hf, q2) * SinA * dird), CSng(Max(hf, q2) * CosA))
        End If

    End Sub
    ''' <summary>
    ''' Draws one force arrow of length hFleche and head size dCarac at (xForce, yForce), tilted by
    ''' Alpha, filled with a gradient across its width.
    ''' </summary>
    Private Sub AddFlecheForce(ByVal MyGr As Graphics, _
                  ByVal xForce As Double, ByVal yForce As Double, _
                  ByVal dCarac As Double, ByVal hFleche As Double, _
                  ByVal Alpha As Double, _
                  ByVal Couleur As Color, _
                  ByVal lRemplissage As Boolean, _
                  ByVal lSelected As Boolean, ByVal lPositif As Boolean)

        Dim dAngle As Double

        Dim dAngleRad As Double = 0.0#
        Dim dXO As Double
        Dim dYO As Double = 0.0#

        ' A negative force is turned half a turn, and its origin is moved hFleche along (sin
        ' Alpha, cos Alpha).
        If Not lPositif Then
            dAngleRad = PI
            dYO = hFleche * Cos(Alpha)
            dXO = hFleche * Sin(Alpha)
        End If
        dAngle = Alpha + dAngleRad
        Dim CosI As Double = Cos(dAngle)
        Dim SinI As Double = Sin(dAngle)


        Dim MyBrush As System.Drawing.Drawing2D.LinearGradientBrush
        Dim p1 As PointF
        Dim p2 As PointF

        ' A selected arrow shades from red to the selected-cell colour; otherwise from ColorDeg to
        ' the load colour, with the same two endpoints.
        If lSelected Then
            p1 = New PointF(xEcran(MyParAff, xForce + dXO + dCarac * CosI), yEcran(MyParAff, CDbl(yForce + dYO + dCarac * SinI)))
            p2 = New PointF(xEcran(MyParAff, xForce + dXO - dCarac * CosI + hFleche * SinI), yEcran(MyParAff, yForce + dYO + hFleche * CosI + dCarac * SinI))
            MyBrush = New System.Drawing.Drawing2D.LinearGradientBrush(p1, p2, Color.Red, ColorSelectedCell.Couleur)
        Else
            p2 = New PointF(xEcran(MyParAff, xForce + dXO - dCarac * CosI + hFleche * SinI), yEcran(MyParAff, yForce + dYO + hFleche * CosI + dCarac * SinI))
            p1 = New PointF(xEcran(MyParAff, xForce + dXO + dCarac * CosI), yEcran(MyParAff, yForce + dYO + dCarac * SinI))
            MyBrush = New System.Drawing.Drawing2D.LinearGradientBrush(p2, p1, ColorDeg, Couleur)
        End If

        AddFlecheGeneral(MyGr, MyBrush, CSng(xForce + dXO), CSng(yForce + dYO), CSng(hFleche), CSng(dCarac), CSng(dCarac), CSng(2 * dCarac), CSng(Alpha + dAngleRad), MyParAff, True, lRemplissage, False)
        MyBrush.Dispose()

    End Sub
    ''' <summary>
    ''' Draws a curved arrow for a moment at (xPos, yPos): a quarter-turn arc dCarac·3/4 to the left
    ''' or right of the point, turned by Angle (subtracted on the right so the two sides mirror).
    ''' </summary>
    Private Sub AddFlecheMomentGeneral(ByVal MyGr As Graphics, ByVal xPos As Double, ByVal yPos As Double, _
                                    ByVal Angle As Double, _
                                    ByVal lGauche As Boolean, ByVal lPositif As Boolean, ByVal dCarac As Double, _
                                    ByVal Couleur As Color)
        Dim aV1 As Double
        Dim aV2 As Double
        Dim MyBrush As System.Drawing.Drawing2D.LinearGradientBrush
        Dim x As Double
        Dim y As Double
        Dim p2 As PointF
        Dim p1 As PointF

        y = yPos
        If lGauche Then
            x = xPos - dCarac * 3 / 4
            ' The sign swaps the start and end angles of the arc, which reverses the arrow's
            ' direction; the gradient runs vertically across the arc.
            If lPositif Then
                aV1 = (PI * (2 + 1) / 4) + Angle
                aV2 = (PI * (4 + 1) / 4) + Angle
                p1 = New PointF(xEcran(MyParAff, x), yEcran(MyParAff, CDbl(y + dCarac / 2)))
                p2 = New PointF(xEcran(MyParAff, x), yEcran(MyParAff, CDbl(y - dCarac / 2 - dCarac / 3)))
                MyBrush = New System.Drawing.Drawing2D.LinearGradientBrush(p1, p2, ColorDeg, Couleur)
            Else
                aV1 = (PI * (4 + 1) / 4) + Angle
                aV2 = (PI * (2 + 1) / 4) + Angle
                p2 = New PointF(xEcran(MyParAff, x), yEcran(MyParAff, CDbl(y - dCarac / 2)))
                p1 = New PointF(xEcran(MyParAff, x), yEcran(MyParAff, CDbl(y + dCarac / 2 + dCarac / 3)))
                MyBrush = New System.Drawing.Drawing2D.LinearGradientBrush(p2, p1, ColorDeg, Couleur)
            End If
        Else
            x = xPos + dCarac * 3 / 4
            If lPositif Then
                aV1 = -PI / 4 - Angle
                aV2 = PI / 4 - Angle
                p2 = New PointF(xEcran(MyParAff, x), yEcran(MyParAff, CDbl(y + dCarac / 2 + dCarac / 3)))
                p1 = New PointF(xEcran(MyParAff, x), yEcran(MyParAff, CDbl(y - dCarac / 2)))
                MyBrush = New System.Drawing.Drawing2D.LinearGradientBrush(p2, p1, Couleur, ColorDeg)
            Else
                aV1 = PI / 4 - Angle
                aV2 = -PI / 4 - Angle
                p2 = New PointF(xEcran(MyParAff, x), yEcran(MyParAff, CDbl(y - dCarac / 2 - dCarac / 3)))
                p1 = New PointF(xEcran(MyParAff, x), yEcran(MyParAff, CDbl(y + dCarac / 2)))
                MyBrush = New System.Drawing.Drawing2D.LinearGradientBrush(p2, p1, Couleur, ColorDeg)
            End If
        End If
        AddFlecheCourbe(MyGr, MyBrush, x, y, aV2, aV1, dCarac / 2, dCarac / 4, dCarac / 3, dCarac / 2, MyParAff, True, True)
        MyBrush.Dispose()

    End Sub
    ''' <summary>
    ''' Same curved moment arrow as AddFlecheMoment General, but placed at the beam ends x = 0 or x
    ''' = Portee at height yRef and not rotated.
    ''' </summary>
    Private Sub AddFlecheMoment(ByVal MyGr As Graphics, ByVal Portee As Double, ByVal yRef As Double, _
                          ByVal lGauche As Boolean, ByVal lPositif As Boolean, ByVal dCarac As Double, _
                          ByVal Couleur As Color)
        Dim aV1 As Double
        Dim aV2 As Double
        Dim MyBrush As System.Drawing.Drawing2D.LinearGradientBrush
        Dim x As Double
        Dim p2 As PointF
        Dim p1 As PointF

        If lGauche Then
            x = -dCarac * 3 / 4
            If lPositif Then
                aV1 = PI * (2 + 1) / 4
                aV2 = PI * (4 + 1) / 4
                p1 = New PointF(xEcran(MyParAff, x), yEcran(MyParAff, CDbl(yRef + dCarac / 2)))
                p2 = New PointF(xEcran(MyParAff, x), yEcran(MyParAff, CDbl(yRef - dCarac / 2 - dCarac / 3)))
                MyBrush = New System.Drawing.Drawing2D.LinearGradientBrush(p1, p2, ColorDeg, Couleur)
            Else
                aV1 = PI * (4 + 1) / 4
                aV2 = PI * (2 + 1) / 4
                p2 = New PointF(xEcran(MyParAff, x), yEcran(MyParAff, CDbl(yRef - dCarac / 2)))
                p1 = New PointF(xEcran(MyParAff, x), yEcran(MyParAff, CDbl(yRef + dCarac / 2 + dCarac / 3)))
                MyBrush = New System.Drawing.Drawing2D.LinearGradientBrush(p2, p1, ColorDeg, Couleur)
            End If
        Else
            x = Portee + dCarac * 3 / 4
            If lPositif Then
                aV1 = -PI / 4
                aV2 = PI / 4
                p2 = New PointF(xEcran(MyParAff, x), yEcran(MyParAff, CDbl(yRef + dCarac / 2 + dCarac / 3)))
                p1 = New PointF(xEcran(MyParAff, x), yEcran(MyParAff, CDbl(yRef - dCarac / 2)))
                MyBrush = New System.Drawing.Drawing2D.LinearGradientBrush(p2, p1, Couleur, ColorDeg)
            Else
                aV1 = PI / 4
                aV2 = -PI / 4
                p2 = New PointF(xEcran(MyParAff, x), yEcran(MyParAff, CDbl(yRef - dCarac / 2 - dCarac / 3)))
                p1 = New PointF(xEcran(MyParAff, x), yEcran(MyParAff, CDbl(yRef + dCarac / 2)))
                MyBrush = New System.Drawing.Drawing2D.LinearGradientBrush(p2, p1, Couleur, ColorDeg)
            End If
        End If
        AddFlecheCourbe(MyGr, MyBrush, x, yRef, aV2, aV1, dCarac / 2, dCarac / 4, dCarac / 3, dCarac / 2, MyParAff, True, True)
        MyBrush.Dispose()

    End Sub

    ''' <summary>
    ''' Marks a point along the beam with three ticks of length dLarge: up from the lower edge, down
    ''' from the upper edge, and centred on yNeutre.
    ''' </summary>
    Private Sub AddPointSingulier(ByRef MyGr As Graphics, ByRef MyPenEp As Pen, ByVal xPoint As Single, ByVal yInf As Single, ByVal ySup As Single, ByVal yNeutre As Single, ByVal dLarge As Single)

        AddLigne(MyGr, MyPenEp, xPoint, yInf, xPoint, yInf + dLarge, MyParAff)
        AddLigne(MyGr, MyPenEp, xPoint, ySup, xPoint, ySup - dLarge, MyParAff)
        AddLigne(MyGr, MyPenEp, xPoint, yNeutre - (dLarge / 2), xPoint, yNeutre + (dLarge / 2), MyParAff)

    End Sub
    ''' <summary>
    ''' Rebuilds MyParAff so the current beam's envelope fits a sWi by sHi area, and returns the
    ''' smaller end height in DimCarac as the reference size for symbols.
    ''' </summary>
    Private Sub MAJ_ParametresAffichage(ByVal sWi As Single, ByVal sHi As Single, ByRef DimCarac As Single)
        Dim xMin As Single
        Dim yMin As Single
        Dim xMax As Single
        Dim yMax As Single

        With tabPoutres(iPoutreEnCours)
            .ValeursEnveloppes(xMin, xMax, yMin, yMax, False)
            ' The margin is the smaller of the two end heights and is added above and on both
            ' sides, leaving room for the height dimensions on the left.
            DimCarac = CSng(Min(.HauteurOri, .HauteurExt))
            'Espace supplementaire pour faire apparaitre les dimensions de hauteur
            '(cote sur la gauche)
            yMax += DimCarac
            xMin -= DimCarac
            xMax += DimCarac
            'Valeurs enveloppes a l'ecran
            MyParAff = GetParametresAffichage(xMin, yMin, xMax - xMin, yMax - yMin, sWi, sHi)
        End With
        ' Converts EpSymb + 5 pixels into model units with the new scale, so it must follow
        ' GetParametresAffichage.
        SphereAttract = CSng((EpSymb + 5) / MyParAff.CRed)
    End Sub

    ''' <summary>
    ''' Asks the selected load case for the support reactions of the current beam and writes them,
    ''' with their sum, to the three text boxes; example: 12.5 and 7.5 show a total of 20.
    ''' </summary>
    Public Sub MAJ_Reactions()
        MyCharges(iCas).GetReactions(tabPoutres(iPoutreEnCours).Type, _
            tabPoutres(iPoutreEnCours).Support, _
            tabPoutres(iPoutreEnCours).PorteeH, _
            tabPoutres(iPoutreEnCours).RayCourbe, _
            tabPoutres(iPoutreEnCours).AlphaAxeNeutre, _
            tabPoutres(iPoutreEnCours).AlphaSemelleSup, _
            SLResultV, ReactionsZ)

        ' ReactionsZ must hold at least two values after GetReactions, or these reads fail.
        txt_RAz.Text = GetStringInUnit(ReactionsZ(0), Enu_TypeVariable.Force, 4, 3, False)
        txt_RBz.Text = GetStringInUnit(ReactionsZ(1), Enu_TypeVariable.Force, 4, 3, False)
        txt_Rz.Text = GetStringInUnit(ReactionsZ(0) + ReactionsZ(1), Enu_TypeVariable.Force, 4, 3, False)

    End Sub
    ''' <summary>
    ''' Recomputes the section positions and the moment, shear and normal force arrays for the
    ''' selected load case; the diagram routines read xSection, nSections and these arrays, so this
    ''' has to run before they draw.
    ''' </summary>
    Public Sub MAJ_MVNInternes()
        If lDiagramme Then
            MyCharges(iCas).GetMVNInternes(xSection, nSections, Mod_Declarations.tabPoutres(Mod_Declarations.iPoutreEnCours).Type, Mod_Declarations.tabPoutres(Mod_Declarations.iPoutreEnCours).RayCourbe, Mod_Declarations.tabPoutres(Mod_Declarations.iPoutreEnCours).LongueurSemelleSup, Mod_Declarations.tabPoutres(Mod_Declarations.iPoutreEnCours).LargeurSurfacicLoad, Alpha, Beta, Gamma, Portee, Mod_Declarations.tabPoutres(Mod_Declarations.iPoutreEnCours).LargeurSurfacicLoad, hSupO, hInfO, hSupE, hInfE, tabPoutres(iPoutreEnCours).Support, Moments, EffortsV, EffortsN)
        End If
    End Sub

#End Region

End Class
