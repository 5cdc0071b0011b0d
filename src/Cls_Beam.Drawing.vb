Partial Public Class Cls_Beam

    ''' <summary>
    ''' Définit les points formant le profil de la dalle accrochée aux membrures supérieures en fonction de la géométrie du bac et la discrétisation en plusieurs plis suivant la portée
    ''' </summary>
    Private Sub PrepareContourDalleBac(ByRef xPts() As Single, ByRef yPts() As Single, ByRef nbPts As Integer)
        Dim HPanne As Double, bAVG As Double, bC As Double, dC As Double, e As Double, hWG As Double, ImiWG As Double, HWG2 As Double
        Dim iPli As Integer, nPts As Integer, nPlis As Integer, dPositionFirstPliSurPoutre As Double
        Dim i As Integer
        Dim LstSup As Boolean
        ' The deck profile hangs from the top fibre at x = 0. The first four points close the full
        ' slab rectangle from y = HPanne to HPanne + Epaisseur over the span.
        HPanne = HauteurOri
        hWG = Dalle.Bac.e
        bAVG = Dalle.Bac.b1
        bC = Dalle.Bac.b2
        ImiWG = Dalle.Bac.h
        HWG2 = Dalle.Bac.Hauteur_Hpg
        ' Returns, through its ByRef arguments, the number of ribs over PorteeH and the offset of
        ' the first rib from the far end. Ribs are then placed leftward from PorteeH at a pitch of
        ' hWG.
        Dalle.Bac.PositionnementSurPoutre(PorteeH, nPlis, dPositionFirstPliSurPoutre)
        LstSup = Dalle.Bac.HasRaidisseurSup
        ' Each rib takes 8 outline points with an upper stiffener and 4 without. For example, 3
        ' ribs with a stiffener give 3 * 8 + 4 = 28 points.
        If LstSup Then
            nPts = 8
        Else
            nPts = 4
        End If
        nbPts = nPts * nPlis + 4
        ' ReDim discards whatever the caller passed in, so the arrays and nbPts always describe
        ' only this profile.
        ReDim xPts(0 To nbPts - 1)
        ReDim yPts(0 To nbPts - 1)
        xPts(0) = 0 : yPts(0) = HPanne
        xPts(1) = 0 : yPts(1) = HPanne + Dalle.Epaisseur
        xPts(2) = PorteeH : yPts(2) = HPanne + Dalle.Epaisseur
        xPts(3) = PorteeH : yPts(3) = HPanne
        ' e is the half-gap between pitch and bottom width b1, and dC is the same for b2. For
        ' example, hWG = 150, b1 = 50 and b2 = 100 give e = 50 and dC = 25.
        e = (hWG - bAVG) / 2
        dC = (hWG - bC) / 2
        ' From here on, bAVG and bC are reused as stiffener widths of 0.4 * dC and 0.5 * dC. In
        ' the example above they become 10 and 12.5, so the stiffener points sit at ±5 and ±6.25
        ' around the rib centre.
        bAVG = dC * 0.2 * 2
        bC = dC * 0.25 * 2
        For i = 1 To nPlis
            iPli = 4 + (i - 1) * nPts
            ' The rib centre is PorteeH - dPositionFirstPliSurPoutre - (i - 0.5) * hWG. The four
            ' base points are centre - e and centre + e at the slab underside, and centre ∓ dC at
            ' height ImiWG.
            xPts(iPli + 0) = PorteeH - dPositionFirstPliSurPoutre - CSng((i - 0.5) * hWG + e) : yPts(iPli + 0) = HPanne
            xPts(iPli + 1) = PorteeH - dPositionFirstPliSurPoutre - CSng((i - 0.5) * hWG + dC) : yPts(iPli + 1) = HPanne + ImiWG
            If LstSup Then
                xPts(iPli + 2) = PorteeH - dPositionFirstPliSurPoutre - CSng((i - 0.5) * hWG + bAVG / 2) : yPts(iPli + 2) = HPanne + ImiWG
                xPts(iPli + 3) = PorteeH - dPositionFirstPliSurPoutre - CSng((i - 0.5) * hWG + bC / 2) : yPts(iPli + 3) = HPanne + HWG2
                xPts(iPli + 4) = PorteeH - dPositionFirstPliSurPoutre - CSng((i - 0.5) * hWG - bC / 2) : yPts(iPli + 4) = HPanne + HWG2
                xPts(iPli + 5) = PorteeH - dPositionFirstPliSurPoutre - CSng((i - 0.5) * hWG - bAVG / 2) : yPts(iPli + 5) = HPanne + ImiWG
            End If
            ' Indexing from nPts keeps the last two rib points last whether or not the four
            ' stiffener points were inserted before them.
            xPts(iPli + nPts - 2) = PorteeH - dPositionFirstPliSurPoutre - CSng((i - 0.5) * hWG - dC) : yPts(iPli + nPts - 2) = HPanne + ImiWG
            xPts(iPli + nPts - 1) = PorteeH - dPositionFirstPliSurPoutre - CSng((i - 0.5) * hWG - e) : yPts(iPli + nPts - 1) = HPanne
        Next i
    End Sub
    ''' <summary>
    ''' Outline-only version of the curved beam, drawn in the given colour. The arc radii match
    ''' DrawPoutreCourbe, but a fixed 20 segments is used instead of NombreDivisionsArc.
    ''' </summary>
    Private Sub DrawTracePoutreCourbe(ByRef MyGr As Graphics, MyParAff As strAffichage, MyColor As Color)
        Dim y As Double, A As Double
        Dim STrPoutre, STracePoutre As Pen
        A = AnglePoutreCourbe
        STrPoutre = New Pen(Color.Black, 1)
        STracePoutre = New Pen(MyColor)
        STrPoutre.DashStyle = Drawing2D.DashStyle.Dash
        ' The outer arcs are the top fibre (RayCourbe + HauteurOri - HMembInfOri) and the bottom
        ' fibre (RayCourbe - HMembInfOri), each with a flange line one Tf inward. The dashed arcs
        ' lie a further Rc inward.
        AddArc(MyGr, STracePoutre, 0, 0, A, RayCourbe + HauteurOri - HMembInfOri - SectionSup.Tf, MyParAff, 20)
        AddArc(MyGr, STracePoutre, 0, 0, A, RayCourbe + HauteurOri - HMembInfOri, MyParAff, 20)
        AddArc(MyGr, STracePoutre, 0, 0, A, RayCourbe - HMembInfOri + SectionInf.Tf, MyParAff, 20)
        AddArc(MyGr, STracePoutre, 0, 0, A, RayCourbe - HMembInfOri, MyParAff, 20)
        AddArc(MyGr, STrPoutre, 0, 0, A, RayCourbe - HMembInfOri + SectionInf.Tf + SectionInf.Rc, MyParAff, 20)
        AddArc(MyGr, STrPoutre, 0, 0, A, RayCourbe + HauteurOri - HMembInfOri - SectionSup.Tf - SectionSup.Rc, MyParAff, 20)
        ' Angles are measured from the vertical axis, so a point is (r sin θ, r cos θ). For
        ' example, A = 0.2 and r = 10000 put the right end at (998.3, 9950.0).
        Dim x As Double = (RayCourbe + HauteurOri - HMembInfOri) * Math.Sin(-A / 2)
        y = (RayCourbe + HauteurOri - HMembInfOri) * Math.Cos(-A / 2)
        Dim x1 As Double, y1 As Double
        x1 = (RayCourbe - HMembInfOri) * Math.Sin(-A / 2)
        y1 = (RayCourbe - HMembInfOri) * Math.Cos(-A / 2)
        ' Closes each end with a radial segment from the top-fibre arc to the bottom-fibre arc at
        ' ±A/2.
        AddLigne(MyGr, STracePoutre, x, y, x1, y1, MyParAff)
        x = (RayCourbe + HauteurOri - HMembInfOri) * Math.Sin(A / 2)
        y = (RayCourbe + HauteurOri - HMembInfOri) * Math.Cos(A / 2)
        x1 = (RayCourbe - HMembInfOri) * Math.Sin(A / 2)
        y1 = (RayCourbe - HMembInfOri) * Math.Cos(A / 2)
        AddLigne(MyGr, STracePoutre, x, y, x1, y1, MyParAff)
        Dim n As Integer
        For n = 0 To Ouvertures.Count - 1
            ' Each opening centre lies on radius RayCourbe at angle xPos, which is in the same
            ' radian units as A.
            x = RayCourbe * Math.Sin(Ouvertures(n).xPos)
            y = RayCourbe * Math.Cos(Ouvertures(n).xPos)
            AddCercle(MyGr, STracePoutre, x, y, Ouvertures(n).Diametre, MyParAff)
        Next
        STrPoutre.Dispose(): STracePoutre.Dispose()
    End Sub
    ''' <summary>
    ''' Draws a beam whose chord boundary rises linearly from HMembInfOri at x = 0 to Pente *
    ''' PorteeH + HMembInfOri at the far end. The lower and upper chords are filled quadrilaterals
    ''' with end depths HMembInfOri/HMembInfExt and HauteurOri - HMembInfOri/HauteurExt -
    ''' HMembInfExt.
    ''' </summary>
    Private Sub DrawPoutreMonoPente(ByRef myGr As Graphics, myBrushSup As Brush, myBrushInf As Brush, ParAff As strAffichage, lNumOuv As Boolean, ByRef tabCells As List(Of Integer), lCotation As Boolean, lSupport As Boolean)
        ' ===============================
        ' Dessin d'une poutre mono-pente
        ' ===============================
        ' Dessin des membrures inférieure et supérieure
        ' ===============================
        Dim i As Integer
        Dim STrPoutre As New Pen(Color.Black, 1)
        STrPoutre.DashStyle = Drawing2D.DashStyle.Dash
        Dim x As Double, y As Double
        InitialisePente()
        x = PorteeH
        ' Corners run (0, boundary), (0, top), (x, top), (x, boundary). For example, Pente = 0.02,
        ' x = 10000, HMembInfOri = 300, HMembInfExt = 400 and HauteurExt = 900 put the far-end
        ' boundary at 500 and the top at 1000.
        AddQuadrilaterePlein(myGr, myBrushSup, 0, HMembInfOri, 0, HauteurOri, x, Pente * x + (HMembInfOri + HauteurExt - HMembInfExt), _
                                         x, Pente * x + HMembInfOri, ParAff, True)
        ' Upper flange line, parallel to the top edge and one Tf below it. The dashed line a
        ' further Rc down is drawn with the same end-to-end offsets.
        y = Pente * x + HMembInfOri + HauteurExt - HMembInfExt - SectionSup.Tf
        AddLigne(myGr, 0, HauteurOri - SectionSup.Tf, x, y, ParAff)
        y -= SectionSup.Rc
        AddLigne(myGr, STrPoutre, 0, HauteurOri - SectionSup.Tf - SectionSup.Rc, x, y, ParAff)
        AddQuadrilaterePlein(myGr, myBrushInf, 0, 0, 0, HMembInfOri, x, Pente * x + HMembInfOri, _
                                         x, Pente * x + HMembInfOri - HMembInfExt, ParAff, True)
        ' Lower flange line, one Tf above the bottom edge. The bottom edge runs from 0 at x = 0 to
        ' Pente * x + HMembInfOri - HMembInfExt, which is 100 in the example above.
        y = Pente * x + HMembInfOri - HMembInfExt + SectionInf.Tf
        AddLigne(myGr, 0, SectionInf.Tf, x, y, ParAff)
        y += SectionInf.Rc
        AddLigne(myGr, STrPoutre, 0, SectionInf.Tf + SectionInf.Rc, x, y, ParAff)
        ' =================================
        ' Dessin des ouvertures
        ' =================================
        Dim iOuv As Integer
        For iOuv = 0 To Ouvertures.Count - 1
            ' The False argument selects straight-beam placement. The highlight flag comes from
            ' membership in tabCells, and the label number is 1-based.
            Ouvertures(iOuv).DrawFilled(myGr, ParAff, False, tabCells.Contains(iOuv), lNumOuv, iOuv + 1, MyFontNormal)
        Next
        If lCotation Then
            Dim xPrec As Double = 0
            ' The dimension line sits below the lowest point of the bottom fibre by the smaller
            ' lower-chord depth. For example, a bottom fibre at 100 with depths 300 and 400 gives
            ' yCot1 = 0 - 300 = -300.
            Dim yCot1 As Double = Math.Min(0, YFibreInferieure(PorteeH)) - Math.Min(HMembInfOri, HMembInfExt)
            Dim yChaine As Double = yCot1 / 2
            ' Chains dimensions only through openings whose index is in tabCells. Each segment
            ' goes from the previous selected centre to this one, with its extension line starting
            ' at the previous opening's bottom edge (yPos - Diametre / 2).
            For i = 0 To Ouvertures.Count - 1
                If tabCells.Contains(i) Then
                    AddCotationH(myGr, ParAff, xPrec, Ouvertures(i).xPos, yChaine, Ouvertures(i).yPos - Ouvertures(i).Diametre / 2, yCot1)
                    xPrec = Ouvertures(i).xPos
                    yChaine = Ouvertures(i).yPos - Ouvertures(i).Diametre / 2
                End If
            Next
            ' Closes the chain at the far end. With no opening selected, this single dimension
            ' spans 0 to PorteeH.
            AddCotationH(myGr, ParAff, xPrec, PorteeH, yChaine, YFibreInferieure(PorteeH) + yCot1 / 2, yCot1)
        End If

        If lSupport Then
            DrawSupport(myGr, ParAff, 0, 0, x, Pente * x + HMembInfOri - HMembInfExt)
        End If

        STrPoutre.Dispose()
    End Sub
    ''' <summary>
    ''' Symmetric version: both halves rise from the ends to an apex at PorteeH / 2. Each chord is
    ''' drawn as two quadrilaterals that meet there, so the far end mirrors the origin end at
    ''' heights HMembInfOri and HauteurOri.
    ''' </summary>
    Private Sub DrawPoutreBiPente(ByRef myGr As Graphics, myBrushSup As Brush, myBrushInf As Brush, ParAff As strAffichage, lNumOuv As Boolean, ByRef tabCells As List(Of Integer), lCotation As Boolean, lSupport As Boolean)
        ' ===============================
        ' Dessin d'une poutre bi-pente
        ' ===============================
        ' Dessin des membrures inférieure et supérieure
        ' ===============================
        Dim i As Integer
        Dim STrPoutre As New Pen(Color.Black, 1)
        STrPoutre.DashStyle = Drawing2D.DashStyle.Dash
        Dim x As Double, y As Double
        InitialisePente()
        x = PorteeH
        AddQuadrilaterePlein(myGr, myBrushSup, 0, HMembInfOri, 0, HauteurOri, x / 2, Pente * x / 2 + (HMembInfOri + HauteurExt - HMembInfExt), _
                             x / 2, Pente * x / 2 + HMembInfOri, ParAff, True)
        AddQuadrilaterePlein(myGr, myBrushSup, x / 2, Pente * x / 2 + (HMembInfOri + HauteurExt - HMembInfExt), x / 2, Pente * x / 2 + HMembInfOri, _
                     x, HMembInfOri, x, HauteurOri, ParAff, True)
        ' The flange lines from both ends converge on the same apex point, so each pair forms a
        ' ridge.
        y = Pente * x / 2 + HMembInfOri + HauteurExt - HMembInfExt - SectionSup.Tf
        AddLigne(myGr, 0, HauteurOri - SectionSup.Tf, x / 2, y, ParAff)
        AddLigne(myGr, x, HauteurOri - SectionSup.Tf, x / 2, y, ParAff)
        y -= SectionSup.Rc
        AddLigne(myGr, STrPoutre, 0, HauteurOri - SectionSup.Tf - SectionSup.Rc, x / 2, y, ParAff)
        AddLigne(myGr, STrPoutre, x, HauteurOri - SectionSup.Tf - SectionSup.Rc, x / 2, y, ParAff)
        AddQuadrilaterePlein(myGr, myBrushInf, 0, 0, 0, HMembInfOri, x / 2, Pente * x / 2 + HMembInfOri, x / 2, Pente * x / 2 + HMembInfOri - HMembInfExt, ParAff, True)
        AddQuadrilaterePlein(myGr, myBrushInf, x / 2, Pente * x / 2 + HMembInfOri, x / 2, Pente * x / 2 + HMembInfOri - HMembInfExt, x, 0, x, HMembInfOri, ParAff, True)
        y = Pente * x / 2 + HMembInfOri - HMembInfExt + SectionInf.Tf
        AddLigne(myGr, 0, SectionInf.Tf, x / 2, y, ParAff)
        AddLigne(myGr, x, SectionInf.Tf, x / 2, y, ParAff)
        y += SectionInf.Rc
        AddLigne(myGr, STrPoutre, 0, SectionInf.Tf + SectionInf.Rc, x / 2, y, ParAff)
        AddLigne(myGr, STrPoutre, x, SectionInf.Tf + SectionInf.Rc, x / 2, y, ParAff)
        ' =================================
        ' Dessin des ouvertures
        ' =================================
        Dim iOuv As Integer
        For iOuv = 0 To Ouvertures.Count - 1
            Ouvertures(iOuv).DrawFilled(myGr, ParAff, False, tabCells.Contains(iOuv), lNumOuv, iOuv + 1, MyFontNormal)
        Next
        If lCotation Then
            Dim xPrec As Double = 0
            ' The dimension level is taken from the bottom fibre at mid-span, where this drawing
            ' places the apex.
            Dim yCot1 As Double = Math.Min(0, YFibreInferieure(PorteeH / 2)) - Math.Min(HMembInfOri, HMembInfExt)
            Dim yChaine As Double = yCot1 / 2
            For i = 0 To Ouvertures.Count - 1
                If tabCells.Contains(i) Then
                    AddCotationH(myGr, ParAff, xPrec, Ouvertures(i).xPos, yChaine, Ouvertures(i).yPos - Ouvertures(i).Diametre / 2, yCot1)
                    xPrec = Ouvertures(i).xPos
                    yChaine = Ouvertures(i).yPos - Ouvertures(i).Diametre / 2
                End If
            Next
            AddCotationH(myGr, ParAff, xPrec, PorteeH, yChaine, YFibreInferieure(PorteeH) + yCot1 / 2, yCot1)
        End If

        If lSupport Then
            ' Both supports sit at y = 0 because the two ends of this beam share the same bottom
            ' level.
            DrawSupport(myGr, ParAff, 0, 0, x, 0)
        End If
        STrPoutre.Dispose()
    End Sub

    ''' <summary>
    ''' Angles are in radians. The arc gets one segment per 5 degrees plus one, never fewer than 20.
    ''' For example, 120° gives 24 + 1 = 25, and 60° gives 13, which is raised to 20.
    ''' </summary>
    Public Function NombreDivisionsArc(ByVal AnglePoutre As Double) As Integer
        ' Renvoie le nombre de divisions pour dessiner un arc de cercle suivant l'angle de la poutre
        Dim AngleReference As Double
        AngleReference = 1 * Math.PI / 180
        NombreDivisionsArc = Math.Max(20, CInt(AnglePoutre / (5 * AngleReference)) + 1)
    End Function

    ''' <summary>
    ''' Draws the curved beam as filled annular sectors centred on the origin: upper chord from
    ''' RayCourbe outward, lower chord from RayCourbe inward. It then draws the openings, optional
    ''' hatched partial openings at both ends, and supports on the boundary arc.
    ''' </summary>
    Private Sub DrawPoutreCourbe(ByRef myGr As Graphics, myBrushSup As Brush, myBrushInf As Brush, ParAff As strAffichage, lNumOuv As Boolean, ByRef tabCells As List(Of Integer), lCotation As Boolean, lSupport As Boolean, lOuvExt As Boolean)
        ' ===============================
        ' Dessin d'une poutre à pannes à rive courbe
        ' ===============================
        Dim A As Double = Me.AnglePoutreCourbe
        Dim iOuv As Integer
        Dim SuppPoutre As New Pen(Color.Black, 1)
        Dim NbDiv As Integer '  Nombre de divisions d'un arc de cercle pour son affichage
        SuppPoutre.DashStyle = Drawing2D.DashStyle.Dash
        NbDiv = NombreDivisionsArc(A)
        ' Dessin des membrures
        AddArcPlein(myGr, myBrushSup, 0, 0, A, RayCourbe, RayCourbe + HauteurOri - HMembInfOri, ParAff, True, NbDiv)
        AddArcPlein(myGr, myBrushInf, 0, 0, A, RayCourbe - HMembInfOri, RayCourbe, ParAff, True, NbDiv)
        AddArc(myGr, 0, 0, A, RayCourbe - HMembInfOri + SectionInf.Tf, ParAff, NbDiv)
        AddArc(myGr, 0, 0, A, RayCourbe + HauteurOri - HMembInfOri - SectionSup.Tf, ParAff, NbDiv)
        AddArc(myGr, SuppPoutre, 0, 0, A, RayCourbe - HMembInfOri + SectionInf.Tf + SectionInf.Rc, ParAff, NbDiv)
        AddArc(myGr, SuppPoutre, 0, 0, A, RayCourbe + HauteurOri - HMembInfOri - SectionSup.Tf - SectionSup.Rc, ParAff, NbDiv)
        Dim yH1 As Double
        For iOuv = 0 To Ouvertures.Count - 1
            Ouvertures(iOuv).DrawFilled(myGr, ParAff, True, tabCells.Contains(iOuv), lNumOuv, iOuv + 1, MyFontNormal)
        Next
        Dim NbOuv As Integer
        Dim posDistOuvFirst As Double, posDistOuvLast As Double
        Dim DistOuv As Double
        Dim MyHatch As Drawing2D.HatchBrush
        Dim myBrushInside As SolidBrush
        If lOuvExt And Ouvertures.Count > 0 Then
            DistOuv = Espacement - Diametre
            MyHatch = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.Transparent)
            myBrushInside = New SolidBrush(ColorFilled.Couleur)
            NbOuv = Ouvertures.Count
            ' Converts the angle from the left end (-A/2) to the first opening into arc length and
            ' subtracts the radius, giving the clear web length before that opening.
            posDistOuvFirst = (Ouvertures(0).xPos + A / 2) * RayCourbe - Ouvertures(0).Diametre / 2
            ' A partial opening is drawn only when the end web is longer than one web post,
            ' Espacement - Diametre. It goes one spacing further out, with the spacing converted
            ' to an angle by dividing by RayCourbe. For example, R = 20000, A = 0.5, xPos = -0.2,
            ' D = 600 and Espacement = 900 give 700 > 300, so the partial opening is centred at
            ' -0.245 and cut at -0.25.
            If posDistOuvFirst > DistOuv Then
                yH1 = Ouvertures(0).xPos - Espacement / RayCourbe
                AddCercleTronqueCourbe(myGr, myBrushInside, MyHatch, yH1, RayCourbe, Diametre, -A / 2, True, ParAff)
            End If
            ' Mirror of the first-end test, measured from the last opening to +A/2. The last
            ' dictionary entry is assumed to be the opening nearest that end.
            posDistOuvLast = (A / 2 - Ouvertures(NbOuv - 1).xPos) * RayCourbe - Ouvertures(NbOuv - 1).Diametre / 2
            If posDistOuvLast > DistOuv Then
                yH1 = Ouvertures(NbOuv - 1).xPos + Espacement / RayCourbe
                AddCercleTronqueCourbe(myGr, myBrushInside, MyHatch, yH1, RayCourbe, Diametre, A / 2, False, ParAff)
            End If
            MyHatch.Dispose(): myBrushInside.Dispose()
        End If
        Dim x0 As Double, y0 As Double
        If lSupport Then
            ' Supports stand where the boundary arc meets the two end radii, at (∓R sin(A/2), R
            ' cos(A/2)).
            x0 = RayCourbe * CSng(Math.Sin(A / 2))
            y0 = RayCourbe * CSng(Math.Cos(A / 2))
            DrawSupport(myGr, ParAff, -x0, y0, x0, y0)
        End If
        SuppPoutre.Dispose()
    End Sub

    ''' <summary>
    ''' Draws a constant-depth beam whose chords depend on the cut type: a single section of height
    ''' SectionSup.Ht, or separate lower and upper rectangles split at HMembInfOri. Other cut types
    ''' draw only openings, dimensions and supports.
    ''' </summary>
    Private Sub DrawPoutreDroite(ByRef myGr As Graphics, myBrushSup As Brush, myBrushInf As Brush, ParAff As strAffichage, TypeDecoupe As Enu_TypeDecoupe, lNumOuv As Boolean, ByRef tabCells As List(Of Integer), lCotation As Boolean, lSupport As Boolean, lOuvExt As Boolean, lRaidissage As Boolean)
        Dim HautInf As Double, HautSup As Double, BrasLevier As Double
        Dim SuppPoutre As New Pen(Color.Black, 1)
        HautInf = HMembInfOri
        Dim HtfSup As Double = SectionSup.Tf
        Dim HtfInf As Double = SectionInf.Tf
        SuppPoutre.DashStyle = Drawing2D.DashStyle.Dash
        ' ===============================
        Dim xPosZero As Double = xEcran(ParAff, 0)
        Dim yHPosZero As Double = yEcran(ParAff, HauteurExt)
        Select Case TypeDecoupe
            Case Enu_TypeDecoupe.SmartBeam, Enu_TypeDecoupe.IsolatedWebOpening
                HautSup = SectionSup.Ht
                ' Only SectionSup is drawn for these cut types. Its flange lines sit at Tf and at
                ' Ht - Tf, with dashed lines a further Rc inward.
                AddRectanglePlein(myGr, myBrushSup, Pens.Black, 0, 0, PorteeH, HautSup, ParAff, True, True)
                AddLigne(myGr, 0, HtfSup, PorteeH, HtfSup, ParAff)
                AddLigne(myGr, 0, SectionSup.Ht - HtfSup, PorteeH, HautSup - HtfSup, ParAff)
                AddLigne(myGr, SuppPoutre, 0, SectionSup.Ht - HtfSup - SectionSup.Rc, PorteeH, SectionSup.Ht - HtfSup - SectionSup.Rc, ParAff)
                AddLigne(myGr, SuppPoutre, 0, HtfSup + SectionSup.Rc, PorteeH, HtfSup + SectionSup.Rc, ParAff)
            Case Enu_TypeDecoupe.PoutrelleACB
                HautSup = HauteurOri
                ' Lower rectangle from 0 to HMembInfOri, then upper rectangle from there to
                ' HauteurExt.
                AddRectanglePlein(myGr, myBrushInf, Pens.Black, 0, 0, PorteeH, HautInf, ParAff, True, True)
                AddRectanglePlein(myGr, myBrushSup, Pens.Black, 0, HautInf, PorteeH, HauteurExt, ParAff, True, True)
                AddLigne(myGr, 0, HtfInf, PorteeH, HtfInf, ParAff)
                AddLigne(myGr, 0, HauteurOri - HtfSup, PorteeH, HauteurExt - HtfSup, ParAff)
                AddLigne(myGr, SuppPoutre, 0, HauteurOri - HtfSup - SectionSup.Rc, PorteeH, HauteurExt - HtfSup - SectionSup.Rc, ParAff)
                AddLigne(myGr, SuppPoutre, 0, HtfInf + SectionInf.Rc, PorteeH, HtfInf + SectionInf.Rc, ParAff)
        End Select
        Dim iOuv As Integer, iPlot As Integer = 0
        For iOuv = 0 To Ouvertures.Count - 1
            Ouvertures(iOuv).DrawFilled(myGr, ParAff, False, tabCells.Contains(iOuv), lNumOuv, iPlot + 1, MyFontNormal)
            iPlot += 1
        Next
        ' Dessin des ouvertures hachurées aux extrémités si lOuvExt = True
        Dim NbOuv As Integer
        Dim posDistOuvFirst As Double, posDistOuvLast As Double
        Dim DistOuv As Double
        Dim MyHatch As Drawing2D.HatchBrush
        Dim myBrushInside As SolidBrush
        ' End partial openings are drawn for the PoutrelleACB cut only. Ouvertures(0) is read only
        ' inside this block, so an empty collection is never indexed.
        If lOuvExt And Ouvertures.Count > 0 And TypeDecoupe = Enu_TypeDecoupe.PoutrelleACB Then
            DistOuv = Espacement - Diametre
            MyHatch = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.Transparent)
            myBrushInside = New SolidBrush(ColorFilled.Couleur)
            NbOuv = Ouvertures.Count
            ' Clear web length from x = 0 to the first opening's edge. For example, xPos = 1000
            ' and D = 600 give 700. That exceeds the web post 900 - 600 = 300, so a partial
            ' opening centred at 100 and cut at x = 0 is drawn.
            posDistOuvFirst = Ouvertures(0).xPos - Ouvertures(0).Diametre / 2
            If posDistOuvFirst > DistOuv Then
                BrasLevier = Ouvertures(0).xPos - Espacement
                AddCercleTronque(myGr, myBrushInside, MyHatch, BrasLevier, HMembInfOri, Diametre, 0, True, ParAff)
            End If
            posDistOuvLast = PorteeH - Ouvertures(NbOuv - 1).xPos - Ouvertures(NbOuv - 1).Diametre / 2
            If posDistOuvLast > DistOuv Then
                BrasLevier = Ouvertures(NbOuv - 1).xPos + Espacement
                ' The far-end partial opening is centred one spacing past the last opening, at
                ' height HMembInfExt, and cut at x = PorteeH.
                AddCercleTronque(myGr, myBrushInside, MyHatch, BrasLevier, HMembInfExt, Diametre, PorteeH, False, ParAff)
            End If
            MyHatch.Dispose(): myBrushInside.Dispose()
        End If
        If lRaidissage Then
            Dim C As New Pen(Color.Black, 0.75)
            DrawFilledRaidissage(myGr, ParAff, C)
            C.Dispose()
        End If
        If lCotation Then
            Dim xPrec As Double = 0
            ' Extension lines start at HMembInfOri - Diametre / 2, the bottom edge of an opening
            ' centred on the chord boundary. The dimension line sits at -HMembInfOri, below the
            ' beam.
            Dim y2 As Double = HMembInfOri
            Dim y1 As Double = -y2
            Dim i As Integer
            For i = 0 To Ouvertures.Count - 1
                If tabCells.Contains(i) Then
                    AddCotationH(myGr, ParAff, xPrec, Ouvertures(i).xPos, y2 - Diametre / 2, y2 - Diametre / 2, y1)
                    xPrec = Ouvertures(i).xPos
                End If
            Next
            AddCotationH(myGr, ParAff, xPrec, PorteeH, y2 - Diametre / 2, y2 - Diametre / 2, y1)
        End If

        If lSupport Then
            DrawSupport(myGr, ParAff, 0, 0, PorteeH, 0)
        End If
        SuppPoutre.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the support symbols in ColorSupport, sized from the left end height Ht: a fixed pin (a
    ''' Ht / 5 high triangle under (xG, yG)) and a roller (same triangle over a line under (xD, yD)). A
    ''' cantilever only gets a hatched wall, Ht / 5 wide, left of its clamped end (xG, yG).
    ''' </summary>
    Public Sub DrawSupport(MyGr As Graphics, ParAff As strAffichage, xG As Double, yG As Double, xD As Double, yD As Double)
        Dim Ht As Double = If(Decoupe = Enu_TypeDecoupe.PoutrelleACB, HauteurOri, SectionSup.Ht)
        Dim d As Double = Ht / 5
        If Support = Enu_Supports.Console Then
            Dim MyHatch As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, Color.Black, ColorSupport.Couleur)
            AddRectanglePlein(MyGr, MyHatch, Pens.Black, xG - d, yG, xG, yG + Ht, ParAff, True, True)
            MyHatch.Dispose()
            Exit Sub
        End If
        Dim MyBrush As New SolidBrush(ColorSupport.Couleur)
        Dim xPts(2) As Single, yPts(2) As Single
        For Each P As PointF In {New PointF(CSng(xG), CSng(yG)), New PointF(CSng(xD), CSng(yD))}
            xPts(0) = P.X : yPts(0) = P.Y
            xPts(1) = CSng(P.X - 0.6 * d) : yPts(1) = CSng(P.Y - d)
            xPts(2) = CSng(P.X + 0.6 * d) : yPts(2) = CSng(P.Y - d)
            RemplirZone(MyGr, MyBrush, xPts, yPts, 3, ParAff, True)
        Next
        AddLigne(MyGr, xD - 0.8 * d, yD - 1.25 * d, xD + 0.8 * d, yD - 1.25 * d, ParAff)
        MyBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Draws one vertical line per stud row, from the top fibre up by the connector height. Rows
    ''' are laid out zone by zone from the zone data that MAJConnexionZones refreshes for the
    ''' current span.
    ''' </summary>
    Private Sub DrawConnexion(MyGr As Graphics, MyParAff As strAffichage)
        Dim i As Integer, j As Integer, Vy0 As Double, LargZone As Double
        Dim y2 As Double
        Dim SuppPoutre As New Pen(Color.DarkGray, 2)
        Vy0 = HauteurOri
        y2 = Dalle.Connecteur.Htot + Vy0
        Dim PosPremiereFile As Double       ' position x de la première file pleine de stud
        Dim EspaceFile As Double            ' espace entre les files de stud
        Dim NbFile As Integer                  ' Nombre de files de Studs sur la zone

        ' Called first so the zone count, lengths, start positions and spacings read below match
        ' PorteeH.
        Dalle.MAJConnexionZones(PorteeH)

        LargZone = 0
        For i = 0 To Dalle.nZones - 1
            ' LargZone is the cumulative end of zone i, and PosPremiereFile is compared against it
            ' as an absolute x.
            LargZone = LargZone + Dalle.ZonLongueur(i)
            PosPremiereFile = Dalle.ZonPosZeroStud(i)
            EspaceFile = Dalle.EspacementFiles(i)
            ' Counts rows from the first row to the zone end. For example, zones of 3000 and 4000
            ' with the second starting at 3100 and a spacing of 200 give floor(3900 / 200) + 1 =
            ' 20 rows, the last at 6900. A zero spacing makes the quotient infinite, and CInt
            ' throws OverflowException.
            NbFile = CInt(Math.Floor((LargZone - PosPremiereFile) / EspaceFile)) + 1
            For j = 1 To NbFile
                Dim xpos As Double = PosPremiereFile + (j - 1) * EspaceFile
                AddLigne(MyGr, SuppPoutre, xpos, Vy0, xpos, y2, MyParAff)
            Next j
        Next i
        SuppPoutre.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the slab above the top fibre in one of three forms: precast layer plus topping, steel
    ''' deck, or solid slab. All of them span 0 to PorteeH from HauteurOri up to HauteurOri +
    ''' Epaisseur.
    ''' </summary>
    Private Sub DrawDalle(ByRef MyGr As Graphics, ParAff As strAffichage, myBrushDalle As Brush, myBrushPreDalle As Brush)
        Dim Y As Double
        Dim yHB2 As Double
        Dim SuppPoutre As New Pen(Color.Black, 0.75)
        Y = HauteurOri
        SuppPoutre.DashStyle = Drawing2D.DashStyle.Dash
        If Dalle.lPreDalle Then
            ' Precast layer from the top fibre up by EpPreDalle, with the topping filling the rest
            ' of Epaisseur. The sides and top are then drawn as separate lines, and the layer
            ' interface is dashed.
            AddRectanglePlein(MyGr, myBrushPreDalle, Pens.Black, 0, Y, PorteeH, Y + Dalle.EpPreDalle, ParAff, True, False)
            AddRectanglePlein(MyGr, myBrushDalle, Pens.Black, 0, Y + Dalle.EpPreDalle, PorteeH, Y + Dalle.Epaisseur, ParAff, True, False)
            AddLigne(MyGr, 0, Y, 0, Y + Dalle.Epaisseur, ParAff): AddLigne(MyGr, PorteeH, Y, PorteeH, Y + Dalle.Epaisseur, ParAff) ' Côté
            AddLigne(MyGr, 0, Y + Dalle.Epaisseur, PorteeH, Y + Dalle.Epaisseur, ParAff) ' Dessus
            AddLigne(MyGr, SuppPoutre, 0, Y + Dalle.EpPreDalle, PorteeH, Y + Dalle.EpPreDalle, ParAff) ' Interface
        Else
            If Dalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac Then
                ' Dessin du bac
                Select Case Dalle.Bac.SensPorteur
                    ' With longitudinal spanning, the side view is a plain rectangle with a dashed
                    ' line at rib height Bac.h, plus a second one at Hauteur_Hpg when the deck has
                    ' an upper stiffener.
                    Case Cls_Bac.Enu_SensPorteur.Longitudinal
                        AddRectanglePlein(MyGr, myBrushDalle, Pens.Black, 0, Y, PorteeH, Y + Dalle.Epaisseur, ParAff, True, True)
                        AddLigne(MyGr, SuppPoutre, 0, Y + Dalle.Bac.h, PorteeH, Y + Dalle.Bac.h, ParAff)
                        If Dalle.Bac.HasRaidisseurSup Then
                            yHB2 = Dalle.Bac.Hauteur_Hpg
                            AddLigne(MyGr, SuppPoutre, 0, Y + yHB2, PorteeH, Y + yHB2, ParAff)
                        End If
                    Case Cls_Bac.Enu_SensPorteur.Perpendiculaire
                        ' With perpendicular spanning, the rib profile is visible, so the slab is
                        ' filled as the polygon from PrepareContourDalleBac.
                        DrawDalleBac(MyGr, ParAff, myBrushDalle)
                End Select
            Else
                AddRectanglePlein(MyGr, myBrushDalle, Pens.Black, 0, Y, PorteeH, Y + Dalle.Epaisseur, ParAff, True, True)
            End If
        End If
        SuppPoutre.Dispose()
    End Sub
    Private Sub DrawDalleBac(ByRef MyGr As Graphics, ParAff As strAffichage, myBrushDalle As Brush)
        Dim nPts As Integer, xPts() As Single = Nothing, yPts() As Single = Nothing
        ' nPts receives the point count sized inside PrepareContourDalleBac, so the fill uses
        ' exactly the points built there.
        PrepareContourDalleBac(xPts, yPts, nPts)
        RemplirZone(MyGr, myBrushDalle, xPts, yPts, nPts, ParAff, True)
    End Sub

    Public Sub FilledDraw(ByVal MyGr As Graphics, ByVal sHI As Single, ByVal sWI As Single, ByRef ParAff As strAffichage,
                                  iComp As Short, iIndComp As Integer,
                                  lDrop As Boolean, xSouris As Single, lForces As Boolean, lNumOuv As Boolean, lSupport As Boolean, lOuvExt As Boolean, lDrawConnexion As Boolean, lRaidissage As Boolean, lDrawDalle As Boolean)
        ' The display parameters are recomputed from the drawing area on every call and returned
        ' through the ByRef argument. Callers can then reuse the same scale for later conversions.
        ParAff = GetParametresAffichage(sHI, sWI)
        FilledDrawBasic(MyGr, sHI, sWI, ParAff, lForces, lNumOuv, lSupport, lOuvExt, lDrawConnexion, lRaidissage, lDrawDalle, 0)
    End Sub

    ''' <summary>
    ''' Gets the extents of everything to be drawn and fits that box into the target area. Note the
    ''' width-then-height argument order to ParametreLocAffichage, the reverse of this method's
    ''' parameters.
    ''' </summary>
    Public Function GetParametresAffichage(ByVal sHI As Single, ByVal sWI As Single) As strAffichage
        Dim HMin As Double, HMax As Double, WMax As Double, WMin As Double
        ValeursEnveloppes(WMin, WMax, HMin, HMax, False)
        ' The function's own return variable is passed as the first argument, so the result is
        ' what ParametreLocAffichage leaves in it.
        ParametreLocAffichage(GetParametresAffichage, WMin, HMin, WMax - WMin, HMax - HMin, sWI, sHI)
    End Function
End Class
