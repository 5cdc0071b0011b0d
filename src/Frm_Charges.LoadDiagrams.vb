Partial Public Class Frm_Charges

    Inherits System.Windows.Forms.Form

#Region "Déclarations"


    'Diagrammes

    'Affichage des charges
    'Chargement

#End Region


#Region "Window form designer generated code"

#End Region

#Region "Affichage des charges"

    ''' <summary>
    ''' Draws the beam, then point loads, distributed loads, end normal forces, end moments,
    ''' singular sections, dimension lines for the current selection and, when lDiagramme is set,
    ''' the diagrams; the order matters because later drawings sit on top of earlier ones.
    ''' </summary>
    Private Sub DrawCharges(ByRef MyGr As Graphics,
                            ByRef Img As PictureBox,
                            ByRef ChargeLocal As Cls_Chargement,
                            ByRef MyBeam As Cls_Beam,
                            ByRef tab_Affiche() As Boolean)

        'Affichage des charges

        Dim sWI, sHI As Single  'Dimensions de l'image
        Dim coefAttr As Single
        Dim dX1, dY1, dY2, dYY, dCarac As Double
        Dim hCarac As Single
        Dim dInclinaison() As Double
        Dim iIndex As Integer
        Dim coefX As Single
        Dim lSens As Boolean    'True = flèche montante, False = Flèche descendante
        Dim MyPen As Pen
        Dim MyBrush As SolidBrush
        Dim MySoftPen As Pen
        Dim dRcourbe As Double
        Dim sPasX, sPasY As Single
        Dim sAngleSup, sAngleInf As Double
        Dim dXPR, dYPR As Double
        Dim AngleR As Double
        Dim sLbiais As Single, sHbiais As Single
        Dim sRepartition As Single
        Dim sYN1, sYN2 As Single        'Ordonnées des flèches de force normale (gauche, droite)
        Dim sXF, sYF As Single          'Position et hauteur de la force ponctuelle cotée
        Dim sXL1, sXL2 As Single        'Abscisses de la force linéique cotée
        Dim sYL1, sYL2 As Single        'Ordonnées de la force linéique cotée


        'Initialisations
        sWI = Img.ClientRectangle.Width
        ' Image size in pixels; MAJ_ParametresAffichage turns it into the drawing scale MyParAff
        ' and the symbol size coefAttr.
        sHI = Img.ClientRectangle.Height
        hCarac = 0
        'coefAttr est tel que la sensibilité = 10 pixels écran ==> MAJ_ParametresAffichage(sWI, sHI, ..) avec sWI, sHI en pixels
        coefX = 0

        'Initialisation crayon
        MyPen = New Pen(Color.Black)
        MyBrush = New SolidBrush(Color.Black)


        'Définition des vecteurs d'inlinaison 
        InclinaisonForcesP(ChargeLocal, dInclinaison)


        'Mises à jour de l'affichage
        MAJ_ParametresAffichage(sWI, sHI, coefAttr)
        ' Symbol size never falls below one twentieth of the image height in drawing units: with
        ' sHI = 400 px and CRed = 2 it is at least 400 / 20 / 2 = 10.
        coefAttr = Math.Max(coefAttr, (sHI / 20) / MyParAff.CRed)


        'MAJ des symboles
        If lDiagramme Then
            ' With diagrams shown, the beam is drawn as an outline so the diagram lines stay
            ' readable; otherwise it is drawn filled.
            MyBeam.TraceDrawBasic(MyGr, MyParAff, True)
        Else
            MyBeam.FilledDrawBasic(MyGr, sHI, sWI, MyParAff, False, True, True, False, False, False, True, 0)
        End If

        If lCourbe Then
            ' Positions on a curved beam are angles, so the 10-pixel radius is turned into an
            ' angle: CRed = 2 and RCourbure = 5000 give 10 / 2 / 5000 = 0.001 rad.
            dAttraction = 10 / MyParAff.CRed / RCourbure
        Else
            dAttraction = 10 / MyParAff.CRed
        End If

        EpSymb = 6 / MyParAff.CRed

        ' The family being edited gets the taller arrow heads: point loads use coefAttr for height
        ' when lSelectF is True, and distributed loads use it for width otherwise, the other
        ' family getting four fifths.
        If lSelectF Then
            sHbiais = coefAttr
            sLbiais = coefAttr * 4 / 5
        Else
            sLbiais = coefAttr
            sHbiais = coefAttr * 4 / 5
        End If


        'Affichage des charges
        coefX = MyCharges(iCas).CoefficientAffichage(MyBeam.HauteurExt)

        'dCarac : dimension caractéristique de la poutre
        dCarac = MyBeam.HauteurExt
        sAngleSup = dCarac / 5
        sAngleInf = dCarac / 5
        sPasY = sAngleInf * 2
        ' Radius of the upper fibre of a curved beam; point-load arrows are placed on this circle.
        dRcourbe = RCourbure + HMembSup

        For i As Integer = 0 To ChargeLocal.PonctualLoads.Count - 1

            'Force ponctuelle
            If iForceM = i Then
                'Tracé différé
            Else
                ' On a curved beam xPos is an angle, so the arrow point is the upper-fibre circle
                ' point at that angle; on a straight beam it is the upper fibre height at abscissa
                ' xPos.
                If lCourbe Then
                    dY1 = dRcourbe * Math.Sin(ChargeLocal.PonctualLoads(i).xPos)
                    dX1 = dRcourbe * Math.Cos(ChargeLocal.PonctualLoads(i).xPos)
                Else
                    dY1 = ChargeLocal.PonctualLoads(i).xPos
                    dX1 = MyBeam.YFibreSup(ChargeLocal.PonctualLoads(i).xPos, True)
                End If

                ' A positive force is drawn as a rising arrow, zero or negative as a falling one.
                lSens = ChargeLocal.PonctualLoads(i).Force > 0

                'Affichage flèche 
                AddFlecheForce(MyGr, dY1, dX1, coefAttr / 5, sHbiais, dInclinaison(i), ChargeLocal.CouleurSymb, lSelectF, False, lSens)

            End If

        Next i


        'TRAITEMENT DE LA FORCE PONCTUELLE MODIFIEE
        If iForceM <> -1 Then
            ' The edited load is drawn after all others with its highlight flag set, at xNew while
            ' it is being dragged and at its stored position otherwise.
            If lCourbe Then
                If lDropComp Then dYY = xNew Else dYY = ChargeLocal.PonctualLoads(iForceM).xPos
                dX1 = dRcourbe * Math.Cos(dYY)
                dY1 = dRcourbe * Math.Sin(dYY)
            Else
                If lDropComp Then
                    dY1 = xNew
                Else
                    dY1 = ChargeLocal.PonctualLoads(iForceM).xPos
                End If
                dX1 = MyBeam.YFibreSup(dY1, True)
            End If
            ' dInclinaison(iForceM) already takes xNew into account, because InclinaisonForcesP
            ' reads the same drag state.
            AddFlecheForce(MyGr, dY1, dX1, coefAttr / 5, sHbiais, dInclinaison(iForceM), ChargeLocal.CouleurSymb, lSelectF, True, (ChargeLocal.PonctualLoads(iForceM).Force > 0))

        End If

        If lMAJSphere And lSelectF Then
            ' One hit-test entry per point load, located on the loaded fibre, with a direction
            ' vector of length coefAttr along the load inclination (sin, cos).
            ReDim tabAffFleche(ChargeLocal.PonctualLoads.Count - 1)
            If lCourbe Then
                For i As Integer = 0 To ChargeLocal.PonctualLoads.Count - 1
                    dY1 = dRcourbe * Math.Sin(ChargeLocal.PonctualLoads(i).xPos)
                    dX1 = dRcourbe * Math.Cos(ChargeLocal.PonctualLoads(i).xPos)
                    AddAffFleche(i, -1, Enu_TypeFleche.ChargePonctuelle, dY1, dX1, coefAttr * Math.Sin(dInclinaison(i)), coefAttr * Math.Cos(dInclinaison(i)))
                Next
            Else
                For i As Integer = 0 To ChargeLocal.PonctualLoads.Count - 1
                    AddAffFleche(i, -1, Enu_TypeFleche.ChargePonctuelle, ChargeLocal.PonctualLoads(i).xPos, MyBeam.YFibreSup(ChargeLocal.PonctualLoads(i).xPos, True), coefAttr * Math.Sin(dInclinaison(i)), coefAttr * Math.Cos(dInclinaison(i)))
                Next
            End If
        End If

        ' Distributed-load arrows use a thin black pen while point loads are being edited and a
        ' thicker pen in the load colour otherwise.
        If lSelectF Then
            MySoftPen = New Pen(Color.Black, 1)
        Else
            MySoftPen = New Pen(ChargeLocal.CouleurSymb, 2)
        End If

        If lMAJSphere And Not lSelectF And Not lCourbe Then
            ' In Visual Basic ReDim takes upper bounds, so this gives Count + 1 rows and two
            ' columns.
            ReDim tabAffLineic(ChargeLocal.DistributedLoads.Count, 1)
        End If

        'Force Linéiques
        'Dessin des flèches
        iIndex = 0
        ' For load case 0 the first distributed load is not drawn.
        If iCas = 0 Then    'Charges Permanentes
            iIndex = 1
        End If


        If lCourbe Then
            For i As Integer = iIndex To ChargeLocal.DistributedLoads.Count - 1
                Call AddDistributedFlechePoutreCourbe(MyGr,
                                                      MySoftPen, 'crayon
                                                      coefAttr / 7.5, 'lSymb
                                                      sLbiais, 'lBiais
                                                      ChargeLocal.DistributedLoads(i).ForceQ1, 'Attraction Force Linéique
                                                      ChargeLocal.DistributedLoads(i).Type, 'Type = Beam axis, Upperflange, Lowerflange
                                                      MyBeam.HMembSupOri, 'Distance meneau OO'
                                                      ChargeLocal.CouleurSymb)
            Next i
        Else
            For i As Integer = iIndex To ChargeLocal.DistributedLoads.Count - 1
                dY1 = ChargeLocal.DistributedLoads(i).xPos1
                dY2 = ChargeLocal.DistributedLoads(i).xPos2
                ' Loads oriented normal to the beam are rotated by -Beta; vertical loads keep
                ' angle 0.
                If ChargeLocal.DistributedLoads(i).Type = Cls_ForceRepartie.Enu_Orientation.Normale Then
                    AngleR = -Beta
                Else
                    AngleR = 0
                End If

                ' Each load is drawn between its two abscissae on the upper fibre, with the arrows
                ' scaled between ForceQ1 and ForceQ2; the mid-span upper fibre height and the beam
                ' type are passed along with the index i.
                AddDistributedFleche(MyGr, 'MyGraphics
                        MySoftPen, 'crayon
                        coefAttr / 7.5, 'lSymb
                        sLbiais, 'lBiais
                        dY1, 'dX1
                        MyBeam.YFibreSup(dY1, True), 'Yi1
                        dY2, 'dX2
                        MyBeam.YFibreSup(dY2, True), 'Yi2
                        ChargeLocal.DistributedLoads(i).ForceQ1, 'Attraction Force Linéique 1
                        ChargeLocal.DistributedLoads(i).ForceQ2, 'Attraction Force Linéique 2
                        AngleR, 'Angle de Rotation si normale
                        Portee, 'PorteeH Portée horizontale
                        MyBeam.YFibreSup(Portee / 2, True),
                        MyBeam.Type, 'Type de poutre
                        i,
                        ChargeLocal.CouleurSymb)
            Next
        End If

        'FORCE NORMALE : sous la forme d'une flèche
        If ChargeLocal.EndNormal <> 0 Then
            If lCourbe Then
                ' On a curved beam a single arrow is drawn at the point at angle AnglePoutreCourbe
                ' / 2 on radius RayCourbe, pointing at angle π/2, and no hit-test entry is added.
                dXPR = MyBeam.RayCourbe * Math.Sin(MyBeam.AnglePoutreCourbe / 2)
                dYPR = MyBeam.RayCourbe * Math.Cos(MyBeam.AnglePoutreCourbe / 2)
                AddFlecheForce(MyGr, dXPR, dYPR, coefAttr / 7.5, coefAttr / 1.5, Math.PI / 2, ChargeLocal.CouleurSymb, True, False, (ChargeLocal.EndNormal < 0))
            Else
                'Force normale dans le plan de la poutre
                Select Case ChargeLocal.EndNLocation
                    ' Each location sets the two end heights and the end inclination: upper flange
                    ' mid-thickness with Beta, beam axis with Alpha, lower flange mid-thickness
                    ' with Gamma.
                    Case Cls_Chargement.Enu_EndForce.UpperFlange
                        sYN1 = MyBeam.HauteurOri - MyBeam.SectionSup.Tf / 2
                        sYN2 = MyBeam.YFibreSup(Portee, False) - MyBeam.SectionSup.Tf / 2
                        sRepartition = Beta
                    Case Cls_Chargement.Enu_EndForce.BeamAxis
                        sYN1 = MyBeam.HMembInfOri
                        ' For beam type 3 both ends of the axis are at the same height; other
                        ' types take the lower fibre at the span end plus HMembInfExt.
                        If MyBeam.Type = 3 Then
                            sYN2 = sYN1
                        Else
                            sYN2 = MyBeam.YFibreInferieure(Portee) + MyBeam.HMembInfExt
                        End If

                        sRepartition = Alpha
                    Case Cls_Chargement.Enu_EndForce.LowerFlange
                        sYN1 = MyBeam.SectionInf.Tf / 2
                        sYN2 = MyBeam.YFibreInferieure(Portee) + MyBeam.SectionInf.Tf / 2
                        sRepartition = Gamma
                End Select

                ' The left arrow points at -π/2 minus the end angle and the right at π/2 minus
                ' kSigne times that angle, so with kSigne = -1 both ends mirror each other;
                ' entries 0 and 1 of the hit-test table carry direction -1 and +1.
                AddFlecheForce(MyGr, 0, sYN1, coefAttr / 7.5, coefAttr / 1.5, -Math.PI / 2 - sRepartition, ChargeLocal.CouleurSymb, lSelectF, lSelectNormal, (ChargeLocal.EndNormal > 0))
                AddAffFleche(0, -1, Enu_TypeFleche.EffortNormal, 0, sYN1, -1, 0)

                AddFlecheForce(MyGr, Portee, sYN2, coefAttr / 7.5, coefAttr / 1.5, Math.PI / 2 - kSigne * sRepartition, ChargeLocal.CouleurSymb, lSelectF, lSelectNormal, (ChargeLocal.EndNormal > 0))
                AddAffFleche(1, -1, Enu_TypeFleche.EffortNormal, Portee, sYN2, 1, 0)
            End If

        End If

        If lCourbe Then
            ' End moments on a curved beam are placed on the centre-line radius RCourbure at
            ' angles -AnglePoutreCourbe / 2 and +AnglePoutreCourbe / 2, with the fourth argument
            ' choosing left or right.
            dXPR = RCourbure * Math.Sin(AnglePoutreCourbe / 2)
            dYPR = RCourbure * Math.Cos(AnglePoutreCourbe / 2)

            If ChargeLocal.EndMoments(0) <> 0 Then
                AddFlecheMomentGeneral(MyGr, -dXPR, dYPR, AnglePoutreCourbe / 2, True, ChargeLocal.EndMoments(0) > 0, coefAttr / 1.5, ChargeLocal.CouleurSymb)
            End If

            If ChargeLocal.EndMoments(1) <> 0 Then
                AddFlecheMomentGeneral(MyGr, dXPR, dYPR, AnglePoutreCourbe / 2, False, ChargeLocal.EndMoments(1) > 0, coefAttr / 1.5, ChargeLocal.CouleurSymb)
            End If
        Else

            If ChargeLocal.EndMoments(0) <> 0 Then
                ' Straight beam: the left moment sits at height HMembInfOri and the right one at
                ' the lower fibre at PorteeH plus HMembInfExt; PorteeH is passed for both, and the
                ' boolean selects the end.
                AddFlecheMoment(MyGr, MyBeam.PorteeH, MyBeam.HMembInfOri, True, ChargeLocal.EndMoments(0) > 0, coefAttr / 1.5, ChargeLocal.CouleurSymb)
            End If

            If ChargeLocal.EndMoments(1) <> 0 Then
                AddFlecheMoment(MyGr, MyBeam.PorteeH, MyBeam.YFibreInferieure(MyBeam.PorteeH) + MyBeam.HMembInfExt, False, ChargeLocal.EndMoments(1) > 0, coefAttr / 1.5, ChargeLocal.CouleurSymb)
            End If
        End If


        If lSingulier Then
            ' Recomputes the singular sections on each redraw so that they follow beam changes;
            ' each mark is twice the sum of both flange thicknesses long, for instance (10 + 12) ×
            ' 2 = 44.
            MyBeam.PointsSinguliers(xPoints, nbPoints, True)
            Dim MyPenCSing As New Pen(ColorSectionSinguliere.Couleur, 2)
            Dim lg = (MyBeam.SectionInf.Tf + MyBeam.SectionSup.Tf) * 2

            For i = 0 To nbPoints - 1
                tabPoutres(iPoutreEnCours).DrawPointSingulier(MyGr, MyPenCSing, xPoints(i), MyParAff, lg)
            Next
            MyPenCSing.Dispose()
        End If


        'Affichage des cotations dimensionnelles
        sPasX = dCarac / 4
        ' The dimension line is offset by twice the outer height, plus the slab for type 5, then
        ' dCarac / 4 more below: HauteurExt = 400 without a slab gives 800 + 100 = 900.
        sPasY = MyBeam.HauteurExt * 2
        If MyBeam.Type = 5 Then sPasY += MyBeam.Dalle.Epaisseur
        'Affichage des cotations dimensionnelles : Flèche Ponctuelle
        If iForceM > -1 Then
            ' The dragged position xNew is used for the dimension while lDropComp is True, so the
            ' values follow the mouse.
            If lDropComp Then sXF = xNew Else sXF = ChargeLocal.PonctualLoads(iForceM).xPos
            If lCourbe Then
                'Effort au gradient
                Dim pPos As Single = RCourbure + MyBeam.HMembSupOri + coefAttr
                Dim p1 = RCourbure + MyBeam.HMembSupOri
                Dim p2 As Double = 0.2
                AddFlecheArc(MyGr, MyPenCotation, 0, 0, pPos, -AnglePoutreCourbe / 2, sXF, True, True, MyParAff)
                AddFlecheArc(MyGr, MyPenCotation, 0, 0, pPos, sXF, AnglePoutreCourbe / 2, True, True, MyParAff)
                AddLigne(MyGr, MyPenCotation, XCoordPlan(p1, -AnglePoutreCourbe / 2), YCoordPlan(p1, -AnglePoutreCourbe / 2), XCoordPlan(pPos + p2 * coefAttr, -AnglePoutreCourbe / 2), YCoordPlan(pPos + p2 * coefAttr, -AnglePoutreCourbe / 2), MyParAff)
                AddLigne(MyGr, MyPenCotation, XCoordPlan(p1, AnglePoutreCourbe / 2), YCoordPlan(p1, AnglePoutreCourbe / 2), XCoordPlan(pPos + p2 * coefAttr, AnglePoutreCourbe / 2), YCoordPlan(pPos + p2 * coefAttr, AnglePoutreCourbe / 2), MyParAff)
                AddLigne(MyGr, MyPenCotation, XCoordPlan(pPos, sXF), YCoordPlan(pPos, sXF), XCoordPlan(pPos + p2 * coefAttr, sXF), YCoordPlan(pPos + p2 * coefAttr, sXF), MyParAff)

                Dim MyBrushFond As New SolidBrush(img_Dessin.BackColor)
                ' Each label sits at the middle angle of its arc, (start + end) / 2, and shows the
                ' arc length R × |Δangle| computed by GetStringPolaire.
                Dim x = XCoordPlan(pPos, (sXF - AnglePoutreCourbe / 2) / 2)
                Dim y = YCoordPlan(pPos, (sXF - AnglePoutreCourbe / 2) / 2)
                AddTexteFond(MyGr, MyPenBrushCotation, GetStringPolaire(-AnglePoutreCourbe / 2, sXF, True), MyFontCotation, x, y, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Middle, MyBrushFond, MyPenCotation)

                x = XCoordPlan(pPos, (sXF + AnglePoutreCourbe / 2) / 2)
                y = YCoordPlan(pPos, (sXF + AnglePoutreCourbe / 2) / 2)
                AddTexteFond(MyGr, MyPenBrushCotation, GetStringPolaire(sXF, AnglePoutreCourbe / 2, True), MyFontCotation, x, y, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Middle, MyBrushFond, MyPenCotation)

                MyBrushFond.Dispose()

            Else
                ' The dimension lines are anchored at the outer height plus the scaled force, so
                ' they meet the arrow tail; the two horizontal dimensions split the span at the
                ' load.
                sYF = MyBeam.HauteurExt + coefX * ChargeLocal.PonctualLoads(iForceM).Force
                sPasY += sPasX
                AddCotationH(MyGr, MyParAff, 0, sXF, MyBeam.HauteurOri, sYF, sPasY)
                AddCotationH(MyGr, MyParAff, sXF, MyBeam.PorteeH, sYF, MyBeam.HauteurExt, sPasY)
            End If

        ElseIf iLineic > -1 Then
            sPasY += sPasX
            ' The ends are put in increasing order so that the three dimensions 0→x1, x1→x2 and
            ' x2→Portee run one after another whichever way the load was entered.
            If ChargeLocal.DistributedLoads(iLineic).xPos1 <= ChargeLocal.DistributedLoads(iLineic).xPos2 Then
                sXL1 = ChargeLocal.DistributedLoads(iLineic).xPos1
                sXL2 = ChargeLocal.DistributedLoads(iLineic).xPos2
            Else
                sXL1 = ChargeLocal.DistributedLoads(iLineic).xPos2
                sXL2 = ChargeLocal.DistributedLoads(iLineic).xPos1
            End If

            sYL1 = tabPoutres(iPoutreEnCours).YFibreSup(sXL1, True)
            sYL2 = tabPoutres(iPoutreEnCours).YFibreSup(sXL2, True)
            AddCotationH(MyGr, MyParAff, 0, sXL1, MyBeam.HauteurOri, sYL1, sPasY)
            AddCotationH(MyGr, MyParAff, sXL1, sXL2, sYL1, sYL2, sPasY)
            AddCotationH(MyGr, MyParAff, sXL2, Portee, sYL2, MyBeam.HauteurExt, sPasY)

        Else
            'Affichage de la position de la force normale
            If lSelectNormal Then
                ' The text of the normal-force position list is written beside each end arrow,
                ' left and right of the span, at sYN1 and sYN2.
                AddTexte(MyGr, MyPenBrushCotation, cmb_PositionNGauche.Text, MyFontCotation, -coefAttr / 3, sYN1 + coefAttr / 7.5, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
                AddTexte(MyGr, MyPenBrushCotation, cmb_PositionNGauche.Text, MyFontCotation, Portee + coefAttr / 3, sYN2 + coefAttr / 7.5, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
            End If
        End If

        'Diagrammes
        If lDiagramme Then
            ' Diagram ordinates are scaled so the largest value is drawn 1.5 × coefAttr from the
            ' beam.
            DrawDiagrammes(MyGr, coefAttr * 1.5, sWI, sHI)
        End If


        lMAJSphere = False
        MyPen.Dispose()
        MyBrush.Dispose()
        MySoftPen.Dispose()

    End Sub

    ''' <summary>
    ''' Returns the arc length between two angles on radius RayCourbe: R = 10 and angles 0.2 and 0.3
    ''' give 10 × 0.1 = 1, formatted as a length with or without its unit.
    ''' </summary>
    Private Function GetStringPolaire(ByVal AlphaO As Single, ByVal AlphaE As Single, ByVal lUnit As Boolean) As String
        Dim R As Single = tabPoutres(iPoutreEnCours).RayCourbe
        Dim a = Math.Abs(AlphaE - AlphaO)
        If lUnit Then Return GetString(R * a, Enu_TypeVariable.Longueur) Else Return GetStringNoUnit(R * a, Enu_TypeVariable.Longueur)
    End Function

    ''' <summary>
    ''' Fills one inclination per point load: 0 for vertical loads, the angular position itself for
    ''' normal loads on a curved beam, and ±Beta on a straight beam; the load being dragged uses
    ''' xNew so its arrow tilts live.
    ''' </summary>
    Private Sub InclinaisonForcesP(ByRef ChargeLocal As Cls_Chargement, ByRef Inclinaisons() As Double)
        'Inclinaison des forces Ponctuelles
        ReDim Inclinaisons(0 To ChargeLocal.PonctualLoads.Count - 1)
        Dim dX As Double
        Dim dXX As Double

        For i As Integer = 0 To ChargeLocal.PonctualLoads.Count - 1
            If ChargeLocal.PonctualLoads(i).Type = Cls_Force.Enu_Orientation.Verticale Then
                'Force Verticale
                dX = 0
            Else
                'Force Normale
                If lCourbe Then
                    If iForceM = i Then
                        If lDropComp Then dX = xNew Else dX = ChargeLocal.PonctualLoads(iForceM).xPos
                    Else
                        dX = ChargeLocal.PonctualLoads(i).xPos
                    End If
                Else
                    If iForceM = i Then
                        If lDropComp Then
                            dXX = xNew
                        Else
                            dXX = ChargeLocal.PonctualLoads(iForceM).xPos
                        End If
                    Else
                        dXX = ChargeLocal.PonctualLoads(i).xPos
                    End If
                    ' With kSigne = -1 the sign follows the side of midspan: with Portee = 10, a
                    ' load at 3 gets -Beta, at 5 gets 0 and at 7 gets +Beta.
                    If kSigne = -1 Then
                        If dXX < Portee / 2 Then
                            dX = -Beta
                        ElseIf dXX = Portee / 2 Then
                            dX = 0
                        Else
                            dX = Beta
                        End If
                    Else
                        dX = -Beta
                    End If
                End If
            End If
            Inclinaisons(i) = dX
        Next

    End Sub

#End Region

#Region "Affichages Diagrammes"

    ''' <summary>
    ''' Draws the diagrams in a fixed order (moment, shear, normal), because each legend starts
    ''' where the previous one ended in xLegende.
    ''' </summary>
    Private Sub DrawDiagrammes(MyGr As Graphics, dCarac As Double, sWI As Double, sHI As Single)

        '==============================================================================================================================
        '        Traçage des diagrammes
        '        mise à jour pour affichage des diagrammes
        '==============================================================================================================================

        Dim hCarac As Single

        ' The legend line height comes from the font and is used to place the legends hCarac + 10
        ' pixels above the bottom edge.
        hCarac = MyGr.MeasureString("X", MyFont).Height
        xLegende = 10

        If lMoment = True Then
            If lCourbe Then
                AffichageDiagrammeMomentPoutreCourbe(MyGr, dCarac, hCarac, sWI, sHI, Moments)
            Else
                AffichageDiagrammeMomentPoutreDroite(MyGr, dCarac, hCarac, sWI, sHI, Moments)
            End If
        End If
        If lShear = True Then
            If lCourbe Then
                AffichageDiagrammeInternePoutreCourbe(MyGr, EffortsV, dCarac, ColorDiagTranchant.Couleur, sHI, hCarac, "V")
            Else
                AffichageDiagrammeInternePoutreDroite(MyGr, EffortsV, dCarac, ColorDiagTranchant.Couleur, sHI, hCarac, "V")
            End If
        End If

        If lNormal = True Then
            If lCourbe Then
                AffichageDiagrammeInternePoutreCourbe(MyGr, EffortsN, dCarac, ColorDiagNormal.Couleur, sHI, hCarac, "N")
            Else
                AffichageDiagrammeInternePoutreDroite(MyGr, EffortsN, dCarac, ColorDiagNormal.Couleur, sHI, hCarac, "N")
            End If
        End If


    End Sub

    ''' <summary>
    ''' Linear scan from Moments(0) to Moments(nSections - 1), so nSections must be at least 1: {-5,
    ''' 12, 3} gives MomPlus = 12, MomMoins = -5 and MomentMax = 12.
    ''' </summary>
    Private Sub ValeursMaxiMoments(ByVal Moments() As Double, ByVal nSections As Integer, ByRef MomentMax As Double, ByRef MomPlus As Double, ByRef MomMoins As Double)
        '----------------------------------------------------------------------------------------------
        'Procedure de recherche des valeurs max de moment
        '----------------------------------------------------------------------------------------------

        Dim i As Integer

        MomPlus = Moments(0)
        MomMoins = Moments(0)

        For i = 1 To nSections - 1
            MomPlus = Math.Max(MomPlus, Moments(i))
            MomMoins = Math.Min(MomMoins, Moments(i))
        Next i

        MomentMax = Math.Max(Math.Abs(MomPlus), Math.Abs(MomMoins))

    End Sub

    Private Sub ValeursMaxiEfforts(ByVal Efforts(,) As Double, ByVal nSections As Integer, ByRef EffortMax As Double, ByRef EffortPlus As Double, ByRef EffortMoins As Double)
        '----------------------------------------------------------------------------------------------
        'Procedure de recherche des valeurs max d'effort
        '----------------------------------------------------------------------------------------------

        Dim i As Integer

        ' The first section contributes only column 1 and the last only column 0, while interior
        ' sections contribute both; nSections must be at least 2 for the final reads.
        EffortPlus = Efforts(0, 1)
        EffortMoins = Efforts(0, 1)

        For i = 1 To nSections - 2
            EffortPlus = Math.Max(EffortPlus, Efforts(i, 0))
            EffortPlus = Math.Max(EffortPlus, Efforts(i, 1))
            EffortMoins = Math.Min(EffortMoins, Efforts(i, 0))
            EffortMoins = Math.Min(EffortMoins, Efforts(i, 1))
        Next i

        EffortPlus = Math.Max(EffortPlus, Efforts(nSections - 1, 0))
        EffortMoins = Math.Min(EffortMoins, Efforts(nSections - 1, 0))

        ' EffortPlus = 8 and EffortMoins = -11 give EffortMax = 11, the largest absolute value on
        ' either side.
        EffortMax = Math.Max(Math.Abs(EffortPlus), Math.Abs(EffortMoins))

    End Sub

    Private Sub AffichageDiagrammeMomentPoutreCourbe(MyGr As Graphics, dCarac As Double, hCarac As Double, sWI As Double, sHI As Single, Moments() As Double)
        Dim sChaine As String
        Dim dCos, dSin, dCosP As Double
        Dim dh = tabPoutres(iPoutreEnCours).HMembSupOri
        Dim Echelle, dRc, MaxRef, MinRef, xP, yP As Double
        Dim x1, y1, x2, y2 As Double
        Dim MyPen As New Pen(ColorDiagMoment.Couleur, 2)
        Dim MyBrush As SolidBrush

        MaxRef = 0
        ' The outputs go in order (maximum absolute value, largest, smallest), so MinRef gets the
        ' largest moment and xP the smallest, which the legend shows as Mmax and Mmin.
        ValeursMaxiMoments(Moments, nSections, MaxRef, MinRef, xP)
        sChaine = "Mmax = " & GetStringInUnit(MinRef, Enu_TypeVariable.Moment, 4, 3, True) & " | Mmin = " & GetStringInUnit(xP, Enu_TypeVariable.Moment, 4, 3, True)
        MyBrush = New SolidBrush(ColorDiagMoment.Couleur)
        MyGr.DrawString(sChaine, MyFont, MyBrush, xLegende, sHI - hCarac - 10)
        xLegende = xLegende + MyGr.MeasureString(sChaine, MyFont).Width + 10
        MyBrush.Dispose()

        ' Largest |M| is drawn dCarac away: MaxRef = 200 and dCarac = 30 give Echelle = -0.15, so
        ' M = 100 moves 15 toward the centre; an all-zero diagram takes -1 and avoids a division
        ' by zero.
        If MaxRef > 0 Then Echelle = -dCarac / MaxRef Else Echelle = -1

        dCosP = Math.Cos(-AnglePoutreCourbe / 2)
        Dim dSinP = Math.Sin(-AnglePoutreCourbe / 2)

        ' The polyline starts at angle -AnglePoutreCourbe / 2 and then joins each section at
        ' radius RCourbure + Echelle × M; dSinP and dCosP carry the previous angle between
        ' iterations.
        yP = RCourbure + Echelle * Moments(0)
        For i As Integer = 1 To nSections - 1
            dSin = Math.Sin(xSection(i))
            dCos = Math.Cos(xSection(i))

            dRc = RCourbure + Echelle * Moments(i)

            '-----------> tracé Moment
            x1 = yP * dSinP
            y1 = yP * dCosP
            x2 = dRc * dSin
            y2 = dRc * dCos

            AddLigne(MyGr, MyPen, x1, y1, x2, y2, MyParAff)

            yP = dRc

            dCosP = dCos
            dSinP = dSin

        Next

        ' A radial closing line back to the centre line is drawn only when the end moment exceeds
        ' 1e-4 of the maximum, to avoid a dot for a value that is practically zero.
        If Math.Abs(Moments(0)) > 0.0001 * MaxRef Then
            dSin = Math.Sin(xSection(0))
            dCos = Math.Cos(xSection(0))

            dRc = RCourbure + Echelle * Moments(0)

            '-----------> tracé Moment
            x1 = RCourbure * dSin
            y1 = RCourbure * dCos
            x2 = dRc * dSin
            y2 = dRc * dCos

            AddLigne(MyGr, MyPen, x1, y1, x2, y2, MyParAff)
        End If

        If Math.Abs(Moments(nSections - 1)) > 0.0001 * MaxRef Then
            dSin = Math.Sin(xSection(nSections - 1))
            dCos = Math.Cos(xSection(nSections - 1))

            dRc = RCourbure + Echelle * Moments(nSections - 1)

            '-----------> tracé Moment
            x1 = RCourbure * dSin
            y1 = RCourbure * dCos
            x2 = dRc * dSin
            y2 = dRc * dCos

            AddLigne(MyGr, MyPen, x1, y1, x2, y2, MyParAff)
        End If

        MyPen.Dispose()

    End Sub

    ''' <summary>
    ''' Draws the moment diagram on a straight beam in one pass, or in two passes for beam type 3
    ''' where the second half starts at midspan from height HMembInfExt with the slope and
    ''' perpendicular offset mirrored.
    ''' </summary>
    Private Sub AffichageDiagrammeMomentPoutreDroite(MyGr As Graphics, dCarac As Double, hCarac As Double, sWI As Double, sHI As Single, Moments() As Double)
        Dim sChaine As String
        Dim dH, dh1, dCos As Double
        Dim i, NIndex As Integer
        Dim Echelle, MaxRef, MinRef As Double
        Dim lNow As Boolean
        Dim x1, y1, x2, y2 As Double
        Dim MyPen As New Pen(ColorDiagMoment.Couleur, 2)
        Dim MyBrush As SolidBrush
        Dim d4 As Double

        dH = tabPoutres(iPoutreEnCours).HMembInfOri
        dh1 = tabPoutres(iPoutreEnCours).HMembInfExt

        MaxRef = 0
        ValeursMaxiMoments(Moments, nSections, MaxRef, MinRef, d4)
        sChaine = "Mmax = " & GetStringInUnit(MinRef, Enu_TypeVariable.Moment, 4, 3, True) & " | Mmin = " & GetStringInUnit(d4, Enu_TypeVariable.Moment, 4, 3, True)
        MyBrush = New SolidBrush(ColorDiagMoment.Couleur)
        MyGr.DrawString(sChaine, MyFont, MyBrush, xLegende, sHI - hCarac - 10)
        xLegende = xLegende + MyGr.MeasureString(sChaine, MyFont).Width + 10
        MyBrush.Dispose()

        ' Same scaling as on the curved beam: the largest |M| is drawn dCarac away from the base
        ' line, and -1 is used when all moments are zero.
        If MaxRef > 0 Then Echelle = -dCarac / MaxRef Else Echelle = -1

        lNow = True
        NIndex = 1
        dCos = Math.Cos(Alpha)
        Dim dsin = Math.Sin(Alpha)

        Dim n1, n2 As Integer
        n1 = 0
        ' Type 3 ends the first pass at nMiddle; other types cover every section in one pass.
        If tabPoutres(iPoutreEnCours).Type = 3 Then
            n2 = nMiddle
        Else
            n2 = nSections - 1
        End If
        Dim BetaLoc = Alpha
        Dim abs As Double = 0
        Dim ord As Double = dH
        Dim kSign As Double = 1
        Do While lNow
            ' Each ordinate is drawn perpendicular to the sloped base line: along x by -sin(Alpha)
            ' and along y by cos(Alpha), with kSign flipping the x shift on the second half.
            x1 = abs - Echelle * kSign * Moments(n1) * dsin
            y1 = ord + Echelle * Moments(n1) * dCos
            '-----------> tracé Moment
            If Moments(n1) <> 0 Then AddLigne(MyGr, MyPen, abs, ord, x1, y1, MyParAff)

            For i = n1 + 1 To n2
                x2 = xSection(i) - Echelle * kSign * Moments(i) * dsin
                ' The base line rises by BetaLoc per unit of length from (abs, ord), so each point
                ' is the base line point plus the scaled moment offset.
                y2 = ord + BetaLoc * (xSection(i) - abs) + Echelle * Moments(i) * dCos

                '-----------> tracé Moment
                AddLigne(MyGr, MyPen, x1, y1, x2, y2, MyParAff)

                x1 = x2
                y1 = y2
            Next

            '-----------> tracé Moment
            If Moments(n2) <> 0 Then AddLigne(MyGr, MyPen, x2, y2, xSection(n2), ord + BetaLoc * (xSection(n2) - xSection(n1)), MyParAff)

            ' With nTroncons = 1 the loop runs once; with 2 it runs again over nMiddle to
            ' nSections - 1, starting at Portee / 2 with the slope sign reversed.
            lNow = NIndex < nTroncons
            NIndex = NIndex + 1
            n1 = nMiddle : n2 = nSections - 1
            BetaLoc = -BetaLoc
            kSign = -1
            abs = Portee / 2
            ord = dh1
        Loop
        MyPen.Dispose()


    End Sub

#End Region

End Class
