Option Strict Off
Option Explicit On

Imports System.Math

Partial Public Class Cls_Beam


    ''' <summary>
    ''' Both brushes span the whole drawing area, from (0, yTop) to (sWI, yTop + sHI). The beam is
    ''' drawn first, then the slab and its connection, then the load symbols. Both brushes are
    ''' disposed at the end, so the callees must not keep them.
    ''' </summary>
    Public Overloads Sub FilledDrawBasic(ByVal MyGr As Graphics, ByVal sHI As Single, ByVal sWI As Single, ByRef MyParAff As strAffichage, Optional ByVal lForces As Boolean = False, Optional ByVal lNumOuv As Boolean = True, Optional ByVal lSupport As Boolean = True, Optional ByVal lOuvExt As Boolean = False, Optional ByVal lDrawConnexion As Boolean = False, Optional ByVal lRaidissage As Boolean = False, Optional ByVal lDrawDalle As Boolean = True, Optional ByVal yTop As Single = 0)
        Dim myBrushTop As Drawing2D.LinearGradientBrush
        Dim myRemplissage2 As List(Of Integer)
        Dim myBrushBot As Drawing2D.LinearGradientBrush

        myRemplissage2 = New List(Of Integer)
        ' The two brushes share the same diagonal gradient from dark gray and differ only in their
        ' end colour.
        myBrushTop = New Drawing2D.LinearGradientBrush(New PointF(0, yTop), New PointF(sWI, yTop + sHI), System.Drawing.Color.DarkGray, ColorBeamSup.Couleur)
        myBrushBot = New Drawing2D.LinearGradientBrush(New PointF(0, yTop), New PointF(sWI, yTop + sHI), System.Drawing.Color.DarkGray, ColorBeamInf.Couleur)
        'on draw dans l'ordre pour ne pas effacer des elements
        '1) le beam
        Select Case Type
            Case 1, 8
                DrawPoutreDroite(MyGr, myBrushTop, myBrushBot, MyParAff, Decoupe, lNumOuv, myRemplissage2, False, lSupport, lOuvExt, lRaidissage)
            Case 2
                DrawPoutreMonoPente(MyGr, myBrushTop, myBrushBot, MyParAff, lNumOuv, myRemplissage2, False, lSupport)
            Case 3
                DrawPoutreBiPente(MyGr, myBrushTop, myBrushBot, MyParAff, lNumOuv, myRemplissage2, False, lSupport)
            Case 4 'courbe 
                ' Only the curved routine gets True in this position. It does not receive Decoupe
                ' or lRaidissage.
                DrawPoutreCourbe(MyGr, myBrushTop, myBrushBot, MyParAff, lNumOuv, myRemplissage2, True, lSupport, lOuvExt)
            ' The slab brushes are created and disposed inside this branch even when lDrawDalle is
            ' False. The connection is drawn only when the slab itself is drawn.
            Case 5, 9 'droite et dalle 
                Dim brushtopDalle, brushbotDalle As Drawing2D.LinearGradientBrush
                brushtopDalle = New Drawing2D.LinearGradientBrush(New PointF(0, yTop), New PointF(sWI, yTop + sHI), Color.DarkGray, ColorDalle.Couleur)
                brushbotDalle = New Drawing2D.LinearGradientBrush(New PointF(0, yTop), New PointF(sWI, yTop + sHI), Color.DarkGray, ColorPreDalle.Couleur)

                DrawPoutreDroite(MyGr, myBrushTop, myBrushBot, MyParAff, Decoupe, lNumOuv, myRemplissage2, False, lSupport, lOuvExt, lRaidissage)
                If lDrawDalle Then
                    DrawDalle(MyGr, MyParAff, brushtopDalle, brushbotDalle)
                    If lDrawConnexion Then
                        DrawConnexion(MyGr, MyParAff)
                    End If

                End If
                brushtopDalle.Dispose()
                brushbotDalle.Dispose()
            Case 6
                DrawPoutreDroite(MyGr, myBrushTop, myBrushBot, MyParAff, Decoupe, lNumOuv, myRemplissage2, False, lSupport, lOuvExt, lRaidissage)
            Case Else 'inconnu    
        End Select

        'on dessine les forces 

        If lForces Then
            ' Loads are drawn last so their symbols stay on top of the beam and slab.
            DrawLoadCases(MyGr, MyParAff)
        End If

        myBrushTop.Dispose()
        myBrushBot.Dispose()

    End Sub


    ''' <summary>
    ''' Makes two passes over all load cases: first every point load, then every distributed load.
    ''' Each pass has its own scale coefficient derived from HauteurExt, and each symbol takes its
    ''' load case's colour. The base offset yStart is a fifth of HauteurExt, and distributed loads
    ''' use two thirds of it. For example, HauteurExt 600 gives yStart 120 for point loads and 80
    ''' for distributed loads.
    ''' </summary>
    Private Sub DrawLoadCases(ByRef MyGr As Graphics, ByVal ParAff As strAffichage)

        Dim iLoad As Integer
        Dim iComp As Integer
        Dim coef As Double
        Dim xDebut, yStart As Double
        Dim xFin As Double

        yStart = HauteurExt / 5
        'ForcesLocales
        coef = CoefficientAffichage(HauteurExt)
        For iLoad = 0 To Chargements.Count - 1
            'charges ponctuelles
            For iComp = 0 To Chargements(iLoad).PonctualLoads.Count - 1
                ' HauteurOri is passed as the reference height for positioning the symbol relative
                ' to the beam.
                Chargements(iLoad).PonctualLoads(iComp).Draw(MyGr, ParAff, HauteurOri, Chargements(iLoad).CouleurSymb, coef, yStart, False)
            Next iComp
        Next iLoad
        'charges repartie partielle
        coef = CoefficientAffichageForcesReparties(HauteurExt)
        For iLoad = 0 To Chargements.Count - 1

            For iComp = 0 To Chargements(iLoad).DistributedLoads.Count - 1
                ' A distributed load may cover only part of the span, so its own start and end
                ' positions are passed explicitly to its Draw call.
                xDebut = Chargements(iLoad).DistributedLoads(iComp).xPos1
                xFin = Chargements(iLoad).DistributedLoads(iComp).xPos2
                Chargements(iLoad).DistributedLoads(iComp).Draw(MyGr, ParAff, xDebut, xFin, HauteurOri, Chargements(iLoad).CouleurSymb, coef, yStart * 2 / 3, False)
            Next iComp
        Next iLoad

    End Sub

    Private Sub DrawLoads(ByVal MyGr As Graphics, ByVal parAff As strAffichage, ByVal iComp As Short, ByVal iIndComp As Integer, ByVal lDrop As Boolean, ByVal xSouris As Single)
        'Affichage des forces
        Dim PesanteurLocale As Single = 0
        Dim coef, hTotale As Double
        Dim myBrush As SolidBrush
        Dim yS As Double
        Dim y0 As Double
        Dim yDM As Double

        hTotale = HauteurExt
        coef = 1
        ' Guards the division: with PesanteurLocale left at 0, coef stays 1.
        If PesanteurLocale > 0 Then
            coef = hTotale / PesanteurLocale
        End If
        myBrush = New SolidBrush(Color.Orange)

        'Position de la pesanteur locale
        yS = hTotale / 5
        y0 = hTotale / 5
        yDM = y0 * 2

    End Sub

    ''' <summary>
    ''' For every opening with longitudinal stiffening, draws a horizontal plate above and below the
    ''' opening, optional vertical plates on both sides, and a one-letter label. Geometry is
    ''' computed in model units. Only the gradient end points are converted with xEcran/yEcran, so
    ''' each plate's gradient runs corner to corner on screen.
    ''' </summary>
    Public Sub DrawFilledRaidissage(ByVal MyGr As Graphics, MyLocalParaff As strAffichage, MyPen As Pen)
        Dim MyBrush As Brush
        Dim CouleurG As Color = Color.Gray
        Dim CouleurD As Color = Color.DarkSlateBlue
        Dim rs, tS, xOc, yOc, Hop2, lop2, bsF, GridSize As Double
        Dim icompo As Integer
        Dim MyBrush2 As SolidBrush
        Dim TextRaid As String
        TextRaid = ""


        ' Clear web height between the flanges, e.g. Ht 500 and Tf 20 give 460. The vertical
        ' plates take this height, centred on the opening centre yOc.
        GridSize = SectionSup.Ht - SectionSup.Tf * 2
        For icompo = 0 To Ouvertures.Count - 1
            If Ouvertures(icompo).RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie Then 'cas des ouvertures raidies
                tS = Ouvertures(icompo).Raidisseur.tSl
                ' rs is the 45-degree projection of the plate thickness, e.g. tS 10 gives rs ≈
                ' 7.07.
                rs = tS * Sqrt(2) / 2
                xOc = Ouvertures(icompo).xPos
                yOc = Ouvertures(icompo).yPos
                ' lop2 widens the opening by rs on each side; the vertical plates are placed just
                ' outside it.
                lop2 = Ouvertures(icompo).Largeur + rs * 2
                ' Length of the horizontal plates, e.g. width 400 and aVs 50 give 500, centred on
                ' xOc.
                bsF = Ouvertures(icompo).Largeur + Ouvertures(icompo).Raidisseur.aVs * 2
                ' Outer distance between the horizontal plates. For example, height 300 and tS 10
                ' give 300 + 2·17.07 = 334.14, so the outer faces sit at yOc ± 167.07.
                Hop2 = Ouvertures(icompo).Hauteur + (tS + rs) * 2
                If Ouvertures(icompo).lRaidissageVertical Then
                    ' Left vertical plate: from the left edge of lop2 outward by tS, over the full
                    ' GridSize height.
                    Dim bg1 As Double = xOc - lop2 / 2
                    Dim hg1 As Double = yOc + GridSize / 2
                    Dim bd1 As Double = xOc - lop2 / 2 - tS
                    Dim hd1 As Double = yOc - GridSize / 2

                    'l'epaisseur rs du standard est perpendiculaire à la paroi et fait un angle de 45 degrés 
                    MyBrush = New Drawing2D.LinearGradientBrush(New PointF(xEcran(MyLocalParaff, bg1), yEcran(MyLocalParaff, hg1)), New PointF(xEcran(MyLocalParaff, bd1), yEcran(MyLocalParaff, hd1)), CouleurG, CouleurD)
                    Mod_OutilsGraph.AddRectanglePlein(MyGr, MyBrush, MyPen, bg1, hg1, bd1, hd1, MyLocalParaff, True, True)
                    MyBrush.Dispose()

                    ' Right vertical plate, the mirror of the left one: from the right edge of
                    ' lop2 outward by tS.
                    bg1 = xOc + lop2 / 2
                    hg1 = yOc + GridSize / 2
                    bd1 = xOc + lop2 / 2 + tS
                    hd1 = yOc - GridSize / 2
                    'l'epaisseur rs du standard est perpendiculaire à la paroi et fait un angle de 45 degrés 
                    MyBrush = New Drawing2D.LinearGradientBrush(New PointF(xEcran(MyLocalParaff, bg1), yEcran(MyLocalParaff, hg1)), New PointF(xEcran(MyLocalParaff, bd1), yEcran(MyLocalParaff, hd1)), CouleurG, CouleurD)
                    Mod_OutilsGraph.AddRectanglePlein(MyGr, MyBrush, MyPen, bg1, hg1, bd1, hd1, MyLocalParaff, True, True)
                    MyBrush.Dispose()

                End If

                Dim bg As Double = xOc - bsF / 2
                Dim hg As Double = yOc + Hop2 / 2
                Dim bd As Double = xOc + bsF / 2
                ' Top plate: from the outer face hg down by tS.
                Dim hd As Double = yOc + Hop2 / 2 - tS

                'l'epaisseur rs du standard est perpendiculaire à la paroi et fait un angle de 45 degrés 
                MyBrush = New Drawing2D.LinearGradientBrush(New PointF(xEcran(MyLocalParaff, bg), yEcran(MyLocalParaff, hg)), New PointF(xEcran(MyLocalParaff, bd), yEcran(MyLocalParaff, hd)), CouleurG, CouleurD)
                Mod_OutilsGraph.AddRectanglePlein(MyGr, MyBrush, MyPen, bg, hg, bd, hd, MyLocalParaff, True, True)
                MyBrush.Dispose()

                bg = xOc - bsF / 2
                hg = yOc - Hop2 / 2
                bd = xOc + bsF / 2
                ' Bottom plate: from the outer face hg up by tS.
                hd = yOc - Hop2 / 2 + tS

                'l'epaisseur rs du standard est perpendiculaire à la paroi et fait un angle de 45 degrés 
                MyBrush = New Drawing2D.LinearGradientBrush(New PointF(xEcran(MyLocalParaff, bg), yEcran(MyLocalParaff, hg)), New PointF(xEcran(MyLocalParaff, bd), yEcran(MyLocalParaff, hd)), CouleurG, CouleurD)
                Mod_OutilsGraph.AddRectanglePlein(MyGr, MyBrush, MyPen, bg, hg, bd, hd, MyLocalParaff, True, True)
                MyBrush.Dispose()

                ' Only DoubleSided and SingleSided set the letter. Any other stiffened type keeps
                ' the letter set for a previous opening, or the initial empty string for the
                ' first.
                Select Case Ouvertures(icompo).RaidissageLongi
                    Case Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
                        TextRaid = "D"
                    Case Cls_Ouverture.Enu_RaidissageLongi.SingleSided
                        TextRaid = "S"
                End Select

                ' The label is anchored at the top-right corner of the top plate and left-aligned,
                ' so it sits outside the plate, vertically centred on that corner.
                bg = xOc + bsF / 2
                hg = yOc + Hop2 / 2
                MyBrush2 = New SolidBrush(Color.Black)
                Mod_OutilsGraph.AddTexte(MyGr, MyBrush2, TextRaid, MyFontCotation, bg, hg, MyLocalParaff, HorizontalAlignment.Left, Mod_OutilsGraph.VerticalAlignement.Middle)
                MyBrush2.Dispose()
            End If
        Next icompo


    End Sub

    ''' <summary>
    ''' Dimensioned drawing of the beam portion between xBeamD and xBeamF, measured along the span,
    ''' using SectionSup.Ht as the drawn height. The outline, openings and all dimension lines are
    ''' delegated to DrawNdC_Droite4LWO. Slab dimensions are added for type 9, and calculation
    ''' sections when enabled. The pens and font are created here, shared by the callees and
    ''' disposed at the end.
    ''' </summary>
    Public Sub DrawNdCV4LW0(ByVal MyGr As Graphics, ByRef MyParAff As strAffichage, ByVal xBeamD As Double, ByVal xBeamF As Double, ByVal lNumOuv As Boolean, ByVal lSupport As Boolean, ByVal xDecal As Double, ByVal lSections As Boolean)
        Dim MyPen, MyPenDot, MyPenSep, MyPenCotation As Pen
        Dim MyFont As Font
        Dim lCourbe As Boolean
        Dim dCoteUnitaire, hPoutre As Double


        MyPen = New Pen(Color.Black, 1) 'pointilles
        MyPenDot = New Pen(Color.Black, 0.75)
        MyPenSep = New Pen(Color.Black, 0.75)
        MyPenCotation = New Pen(Color.Black, 0.75)

        MyFont = New Font("Arial", TaillePoliceLegendeNDC)
        lCourbe = (Type = 4)

        MyPenSep.DashStyle = Drawing2D.DashStyle.DashDot
        MyPenDot.DashStyle = Drawing2D.DashStyle.Custom
        MyPenDot.DashPattern = New Single() {4, 6}

        hPoutre = SectionSup.Ht
        ' Spacing unit for all dimension lines: the larger of a tenth of the beam height and 1.1
        ' text heights converted to model units with CRed. For example, Ht 400 gives 40, and a 14
        ' px text with CRed 0.5 gives 30.8, so 40 is used.
        dCoteUnitaire = System.Math.Max((hPoutre) / 10, MyGr.MeasureString("X", MyFont).Height * 1.1F / MyParAff.CRed)

        'un dessin pour la premiere partie HA sans ouv et HD avec ouv 

        DrawNdC_Droite4LWO(MyGr, MyParAff, MyPen, MyPenDot, MyPenSep, MyPenCotation, MyFont, xBeamD, xBeamF, hPoutre, If(Type = 9, Dalle.Epaisseur, 0), dCoteUnitaire, lNumOuv, lSupport)
        Dim lOuvD As Boolean
        Dim lOuvF As Boolean
        'tester si an support
        If Type = 9 Then
            ' The segment touches a support when its start is within tolerance of 0 or its end
            ' within tolerance of the span. These flags tell DrawNdC_Dalle which ends are
            ' supports.
            lOuvD = xBeamD <= TOLERANCE
            lOuvF = xBeamF >= PorteeH - TOLERANCE
            DrawNdC_Dalle(MyGr, MyParAff, MyPen, MyPenCotation, MyPenDot, MyFont, hPoutre, dCoteUnitaire, lOuvD, lOuvF, xBeamD, xBeamF)
        End If
        ' Calculation sections are drawn only when both the beam flag and the caller's flag are
        ' set.
        If lMNVInternes And lSections Then
            DrawNdC_SectionsCalcul(MyGr, MyParAff, MyPen, MyPenCotation, MyPenDot, MyFont, hPoutre, dCoteUnitaire, xBeamD, xBeamF)
        End If


        MyPen.Dispose()
        MyPenDot.Dispose()
        MyPenSep.Dispose()
        MyPenCotation.Dispose()
        MyFont.Dispose()

    End Sub

    ''' <summary>
    ''' The drawing is rotated. The first coordinate of every call is the height across the beam,
    ''' and the second is minus the position along the span, so openings are placed at (yPos,
    ''' -xPos). Steps: end heights or cut lines, flanges and fillets, opening outlines, per-opening
    ''' dimensions, opening numbers, a chain of opening positions at -3·dRef, and the span at
    ''' -8·dRef. EDalle only lengthens the cut lines.
    ''' </summary>
    Private Sub DrawNdC_Droite4LWO(ByVal MyGr As Graphics, ByRef MyParAff As strAffichage, ByVal MyPen As Pen, ByVal MyPenDot As Pen, ByVal MyPenSep As Pen, ByVal MyPenCotation As Pen, ByVal MyFont As Font, ByVal xO As Double, ByVal xE As Double, ByVal hPoutre As Double, ByVal EDalle As Double, ByVal dRef As Double, ByVal lNumOuv As Boolean, ByVal lSupport As Boolean)
        '40 hauteur portée dalle  
        Dim xP, xPs, xPrec, Largeur, Hauteur As Double
        Dim OutNumber As Integer
        Dim textHeight As Single
        Dim lBoulon, secR As Double
        Dim lOuverture() As Boolean
        Dim nbOuv As Integer = Ouvertures.Count
        Dim sec2 As Double = System.Math.Sqrt(2) / 2

        ' At the left support, draws the end line over the full height plus a height dimension
        ' 2·dRef beyond it, with extension lines from 0.5 to 2.5·dRef. At an interior cut, draws
        ' instead a dash-dot line from -8.5·dRef to 6/5 of the height plus the slab thickness.
        If xO <= TOLERANCE Then
            'cotation hauteur de poutre
            AddLigne(MyGr, MyPen, 0, 0, hPoutre, 0, MyParAff)
            AddLigne(MyGr, MyPenCotation, 0, 0.5 * dRef, 0, 2.5 * dRef, MyParAff)
            AddLigne(MyGr, MyPenCotation, hPoutre, 0.5 * dRef, hPoutre, 2.5 * dRef, MyParAff)
            AddFleche(MyGr, MyPenCotation, 0, 2 * dRef, hPoutre, 2 * dRef, MyParAff, True, True)
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(hPoutre, Mod_Declarations.Enu_TypeVariable.Dimension), MyFont, hPoutre / 2, 2 * dRef, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
        Else
            AddLigne(MyGr, MyPenSep, -dRef * 8.5, -xO, hPoutre * 6 / 5 + EDalle, -xO, MyParAff)
        End If
        If xE > PorteeH - TOLERANCE Then
            AddLigne(MyGr, MyPen, 0, -PorteeH, hPoutre, -PorteeH, MyParAff)
            AddLigne(MyGr, MyPenCotation, 0, -xE - 0.5 * dRef, 0, -xE - 2.5 * dRef, MyParAff)
            AddLigne(MyGr, MyPenCotation, hPoutre, -xE - 0.5 * dRef, hPoutre, -xE - 2.5 * dRef, MyParAff)
            AddFleche(MyGr, MyPenCotation, 0, -xE - 2 * dRef, hPoutre, -xE - 2 * dRef, MyParAff, True, True)
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(hPoutre, Mod_Declarations.Enu_TypeVariable.Dimension), MyFont, hPoutre / 2, -xE - 2 * dRef, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
        Else
            ' At an interior right cut, the dash-dot line is split into two pieces. This leaves it
            ' undrawn between -7.5·dRef and -5.5·dRef.
            AddLigne(MyGr, MyPenSep, -dRef * 5.5, -xE, hPoutre * 6 / 5 + EDalle, -xE, MyParAff)
            AddLigne(MyGr, MyPenSep, -dRef * 8.5, -xE, -dRef * 7.5, -xE, MyParAff)
        End If


        BrawNdCVSemellesEtConges(MyGr, MyParAff, MyPen, MyPenDot, xO, xE, hPoutre, SectionSup.Tf, SectionSup.Rc)

        ' Marks which openings lie strictly between xO and xE; an opening exactly on a limit is
        ' excluded. Every later pass acts only on marked openings.
        If nbOuv > 0 Then
            ReDim lOuverture(nbOuv - 1)
        End If

        For OutNumber = 0 To nbOuv - 1

            xP = Ouvertures(OutNumber).xPos
            If xP > xO And xP < xE Then
                xPs = Ouvertures(OutNumber).yPos
                Select Case Ouvertures(OutNumber).Shape
                    Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                        AddCercle(MyGr, MyPen, xPs, -xP, Ouvertures(OutNumber).Diametre, MyParAff)
                    Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE 'Rectangle
                        Largeur = Ouvertures(OutNumber).Largeur / 2
                        Hauteur = Ouvertures(OutNumber).Hauteur / 2

                        Dim bg, bd, hg, hd As Double
                        ' Rectangle corners in span coordinates, then passed rotated. The white
                        ' fill cuts the opening out of the drawn web, with corners rounded by
                        ' RayonDessin.
                        bg = xP - Largeur
                        bd = xP + Largeur
                        hg = xPs - Hauteur
                        hd = xPs + Hauteur
                        AddRectanglePleinRayon(MyGr, Brushes.White, MyPen, hg, -bg, hd, -bd, Ouvertures(OutNumber).RayonDessin, MyParAff, False, True)

                End Select
                lOuverture(OutNumber) = True
            Else
                lOuverture(OutNumber) = False
            End If
        Next OutNumber

        secR = Diametre / 2 * sec2

        textHeight = MyGr.MeasureString("X", MyFont).Height
        ' Half a text height times √2/2, converted to model units. The diameter arrows run along a
        ' 45° diagonal from the circle edge (secR from the centre) to this distance, leaving the
        ' centre free for the diameter text. For example, diameter 300 gives secR ≈ 106.1.
        lBoulon = textHeight / 2 * sec2 / MyParAff.CRed

        For OutNumber = 0 To nbOuv - 1
            If lOuverture(OutNumber) Then
                xP = Ouvertures(OutNumber).xPos
                xPs = Ouvertures(OutNumber).yPos
                ' Offset of the opening centre from half of HauteurOri, printed as "e = "; e.g.
                ' yPos 250 with HauteurOri 400 gives 50.
                Dim depShear As Double = xPs - HauteurOri / 2
                Largeur = Ouvertures(OutNumber).Largeur / 2
                Select Case Ouvertures(OutNumber).Shape
                    Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                        secR = Ouvertures(OutNumber).Diametre / 2 * sec2
                        AddFleche(MyGr, MyPenCotation, xPs - secR, secR - xP, xPs - lBoulon, lBoulon - xP, MyParAff, True, False)
                        AddFleche(MyGr, MyPenCotation, xPs + secR, -secR - xP, xPs + lBoulon, -lBoulon - xP, MyParAff, True, False)
                        AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit((Ouvertures(OutNumber).Diametre), Mod_Declarations.Enu_TypeVariable.Dimension), MyFont, xPs, -xP, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)
                        AddTexte(MyGr, Brushes.Black, "e = " & GetStringNoUnit(depShear, Mod_Declarations.Enu_TypeVariable.Dimension), MyFont, xPs, -xP + Largeur, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

                    Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                        Hauteur = Ouvertures(OutNumber).Hauteur / 2
                        ' The height arrow is drawn across the opening a quarter-width from its
                        ' centre. The width arrow is drawn a quarter-height from its centre, so
                        ' the two labels do not overlap.
                        AddFleche(MyGr, MyPenCotation, xPs - Hauteur, -xP + Largeur / 2, xPs + Hauteur, -xP + Largeur / 2, MyParAff, True, True)
                        AddTexte(MyGr, Brushes.Black, GetStringNoUnit(Ouvertures(OutNumber).Hauteur, Mod_Declarations.Enu_TypeVariable.Dimension), MyFont, xPs, -xP + Largeur / 2, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
                        AddFleche(MyGr, MyPenCotation, xPs + Hauteur / 2, -xP + Largeur, xPs + Hauteur / 2, -xP - Largeur, MyParAff, True, True)
                        AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(Ouvertures(OutNumber).Largeur, Mod_Declarations.Enu_TypeVariable.Dimension), MyFont, xPs + Hauteur / 2, -xP, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
                        AddTexte(MyGr, Brushes.Black, "e = " & GetStringNoUnit(depShear, Mod_Declarations.Enu_TypeVariable.Dimension), MyFont, xPs, -xP + Largeur, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
                End Select

            End If

        Next OutNumber

        If lNumOuv Then
            For OutNumber = 0 To nbOuv - 1
                If lOuverture(OutNumber) Then
                    xP = Ouvertures(OutNumber).xPos
                    xPs = Ouvertures(OutNumber).yPos
                    ' Numbers are 1-based and placed 0.4 of the opening height from its centre,
                    ' towards the zero side of the height axis.
                    AddTexteVertical(MyGr, Brushes.Black, CStr(OutNumber + 1), MyFont, xPs - 0.4F * Ouvertures(OutNumber).Hauteur, -xP, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
                End If
            Next OutNumber
        End If


        ' Traitement des cotes centrees
        xPs = -3 * dRef
        ' The chain starts at the segment start. Each arrow runs from the previous opening to the
        ' next, with a tick and an absolute "x = " label measured from the span origin. For
        ' example, xO 0 and openings at 800 and 1500 give arrows 0→800 and 800→1500, labelled 800
        ' and 1500.
        xPrec = -xO
        For OutNumber = 0 To nbOuv - 1
            If lOuverture(OutNumber) Then


                xP = Ouvertures(OutNumber).xPos
                AddFleche(MyGr, MyPenCotation, xPs, xPrec, xPs, -xP, MyParAff, False, True)
                AddLigne(MyGr, MyPenCotation, xPs + dRef / 2, -xP, xPs - dRef / 4, -xP, MyParAff)
                AddTexteVertical(MyGr, Brushes.Black, "x = " & GetStringNoUnit(xP, Mod_Declarations.Enu_TypeVariable.Dimension), MyFont, xPs - 0.5 * dRef, -xP, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Top)
                xPrec = -xP

            End If
        Next OutNumber
        ' These flags put arrowheads on the span line only at real supports. At the left support
        ' an extension line is also drawn from -0.5 to -8.5·dRef.
        Dim lFDS, lfinal As Boolean 'flag debut de cote support
        If xO <= TOLERANCE Then
            AddLigne(MyGr, MyPenCotation, -dRef / 2, 0, -dRef * 8.5, 0, MyParAff)
            lFDS = True 'flag debut de cote support
        Else
            lFDS = False
        End If

        If xE >= PorteeH - TOLERANCE Then
            AddLigne(MyGr, MyPenCotation, -dRef / 2, -PorteeH, -dRef * 8.5, -PorteeH, MyParAff)
            lfinal = True
        Else
            ' At an interior right cut, the chain continues from the last opening to xE without an
            ' arrowhead.
            AddLigne(MyGr, MyPenCotation, xPs, xPrec, xPs, -xE, MyParAff)
            lfinal = False

        End If
        ' Affichage de la cote line de SPAN

        xPs = -8 * dRef



        ' The arrow covers only xO to xE, but the text always shows the full PorteeH, with its
        ' unit.
        AddFleche(MyGr, MyPenCotation, xPs, -xO, xPs, -xE, MyParAff, lFDS, lfinal)

        AddTexteVertical(MyGr, Brushes.Black, BlocNDC("SPAN") & " = " & GetString(PorteeH, Mod_Declarations.Enu_TypeVariable.Longueur), MyFont, xPs, -(xO + xE) / 2, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

    End Sub

    ''' <summary>
    ''' Draws the portion of the beam holding openings iOuvD to iOuvF. These indices are 1-based
    ''' while the dictionary keys are 0-based. Each limit is the midpoint to the neighbouring
    ''' opening, or the beam end when the first or last opening is included. Types 6, 8 and 9 fall
    ''' into Case Else and draw no outline here.
    ''' </summary>
    Public Sub DrawNdCV(ByVal MyGr As Graphics, ByRef MyParAff As strAffichage, ByVal iOuvD As Integer, ByVal iOuvF As Integer, ByVal lNumOuv As Boolean, ByVal lSupport As Boolean, ByVal xDecal As Double, ByVal lSections As Boolean)
        Dim MyPen, MyPenDot, MyPenSep, MyPenCotation As Pen
        Dim MyFont As Font
        Dim lCourbe As Boolean
        Dim dCoteUnitaire, hPoutre As Double

        Dim xOc, xEc As Double 'position du debut et de la fin du beam

        MyPen = New Pen(Color.Black, 1) 'pointilles
        MyPenDot = New Pen(Color.Black, 0.75)
        MyPenSep = New Pen(Color.Black, 0.75)
        MyPenCotation = New Pen(Color.Black, 0.75)

        MyFont = New Font("Arial", TaillePoliceLegendeNDC)
        lCourbe = (Type = 4)

        MyPenSep.DashStyle = Drawing2D.DashStyle.DashDot
        MyPenDot.DashStyle = Drawing2D.DashStyle.Custom

        MyPenDot.DashPattern = New Single() {4, 6}


        If Decoupe = Enu_TypeDecoupe.PoutrelleACB Then
            ' For this cut type the drawn height is the smaller of HauteurOri and HauteurExt, e.g.
            ' 400 and 600 give 400.
            hPoutre = System.Math.Min(HauteurOri, HauteurExt)
        Else
            hPoutre = SectionSup.Ht
        End If
        dCoteUnitaire = System.Math.Max((hPoutre) / 10, MyGr.MeasureString("X", MyFont).Height * 1.1F / MyParAff.CRed)

        'defini xOc et xEc
        If lCourbe Then
            ' For curved beams the positions are treated as angles, and the beam ends are at
            ' ±theta/2.
            Dim theta As Double = AnglePoutreCourbe
            If iOuvD = 1 Then
                xOc = -theta / 2
            Else
                xOc = Ouvertures(iOuvD - 1).xPos - (Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 2).xPos) / 2
            End If
            If iOuvF = Ouvertures.Count Then
                xEc = +theta / 2
            Else
                xEc = Ouvertures(iOuvF - 1).xPos + (Ouvertures(iOuvF).xPos - Ouvertures(iOuvF - 1).xPos) / 2
            End If
        Else
            If iOuvD = 1 Then
                xOc = 0
            Else
                ' Midpoint to the previous opening; this needs iOuvD ≥ 2. For example, openings at
                ' 1000, 2000, 3000 and 4000 with iOuvD 2 give xOc = 2000 - 500 = 1500.
                xOc = Ouvertures(iOuvD - 1).xPos - (Ouvertures(iOuvD - 1).xPos - Ouvertures(iOuvD - 2).xPos) / 2
            End If
            If iOuvF = Ouvertures.Count Then
                xEc = PorteeH
            Else
                ' Midpoint to the next opening; this needs iOuvF < Count. With the same openings
                ' and iOuvF 3, xEc = 3000 + 500 = 3500.
                xEc = Ouvertures(iOuvF - 1).xPos + (Ouvertures(iOuvF).xPos - Ouvertures(iOuvF - 1).xPos) / 2
            End If
        End If

        ' Le contour

        Select Case Type

            Case 1
                DrawNdC_Droite(MyGr, MyParAff, MyPen, MyPenDot, MyPenSep, MyPenCotation, MyFont, iOuvD, iOuvF, xOc, xEc, hPoutre, 0, dCoteUnitaire, lNumOuv, lSupport)

            Case 2 ' MONO penteautre 
                DrawNdC_MonoPente(MyGr, MyParAff, MyPen, MyPenDot, MyPenSep, MyPenCotation, MyFont, iOuvD, iOuvF, xOc, xEc, dCoteUnitaire, lNumOuv, lSupport)

            Case 3 ' BI penteautre  

                DrawNdC_BiPente(MyGr, MyParAff, MyPen, MyPenDot, MyPenSep, MyPenCotation, MyFont, iOuvD, iOuvF, xOc, xEc, dCoteUnitaire, lNumOuv, lSupport)


            Case 4 'courbe

                DrawNdC_Courbe(MyGr, MyParAff, MyPen, MyPenDot, MyPenSep, MyPenCotation, MyFont, iOuvD, iOuvF, xOc, xEc, dCoteUnitaire, lNumOuv, lSupport)


            Case 5 'droite et dalle 
                ' The slab thickness is read from tabPoutres(iPoutreEnCours), not from this
                ' instance's Dalle field. The boolean arguments of DrawNdC_Dalle mark whether the
                ' segment reaches each support.
                DrawNdC_Droite(MyGr, MyParAff, MyPen, MyPenDot, MyPenSep, MyPenCotation, MyFont, iOuvD, iOuvF, xOc, xEc, hPoutre, tabPoutres(iPoutreEnCours).Dalle.Epaisseur, dCoteUnitaire, lNumOuv, lSupport)


                DrawNdC_Dalle(MyGr, MyParAff, MyPen, MyPenCotation, MyPenDot, MyFont, hPoutre, dCoteUnitaire, iOuvD = 1, iOuvF = Ouvertures.Count, xOc, xEc)

            Case Else 'inconnu    
        End Select

        If lMNVInternes And lSections Then
            If lCourbe Then
                ' Curved beams use their own section routine, which also needs the opening
                ' indices.
                DrawNDC_SectionsCalculPoutreCourbe(MyGr, MyParAff, MyPen, MyPenCotation, MyPenDot, MyFont, dCoteUnitaire, iOuvD, iOuvF, xOc, xEc)
            Else
                DrawNdC_SectionsCalcul(MyGr, MyParAff, MyPen, MyPenCotation, MyPenDot, MyFont, hPoutre, dCoteUnitaire, xOc, xEc)
            End If
        End If


        MyPen.Dispose()
        MyPenDot.Dispose()
        MyPenSep.Dispose()
        MyPenCotation.Dispose()
        MyFont.Dispose()
    End Sub



End Class
