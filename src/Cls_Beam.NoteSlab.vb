Partial Public Class Cls_Beam

#Region "Constantes"

#End Region 'Constantes

#Region "Champs"

#End Region 'Champs

#Region "Propriétés"

#End Region 'Propriétés


#Region "Méthodes"

#Region "NoteDeCalcul"


    ''' <summary>
    ''' Draws the slab over the stretch from xO to xE. Each point goes to AddLigne as a height based
    ''' on hPoutre, followed by a negated position along the span. lOrigine adds the start edge and
    ''' the thickness dimensions. lExt adds the far end edge and lets the rib pattern run to the
    ''' last whole pitch. Otherwise the rib profile is clipped at xO and xE, so consecutive calls
    ''' join up.
    ''' </summary>
    Private Sub DrawNdC_Dalle(ByVal MyGr As Graphics, ByRef ParAff As strAffichage, ByVal MyPen As Pen, ByVal MyPenCotation As Pen, ByVal MyPenDot As Pen, ByVal MyFont As Font, ByVal hPoutre As Double, ByVal dRef As Double, ByVal lOrigine As Boolean, ByVal lExt As Boolean, ByVal xO As Double, ByVal xE As Double)

        '*****Axe du montant*****
        'Réaxe la dalle si les ouvertures ne sont pas prise en compte
        If lOrigine Then
            ' Start edge at position 0, rising from the top of the beam to the top of the slab.
            Call AddLigne(MyGr, MyPen, hPoutre, 0, hPoutre + Dalle.Epaisseur, 0, ParAff)
            'Cotation
            Call AddLigne(MyGr, MyPenCotation, hPoutre + Dalle.Epaisseur, dRef * 1 / 2, hPoutre + Dalle.Epaisseur, 3.5 * dRef, ParAff) ' Ligne 1
            ' The slab-thickness dimension sits 2*dRef beyond position 0 and the total-height one
            ' sits at 3*dRef, both on the side away from the span, sharing the extension line
            ' drawn just before.
            Call AddFleche(MyGr, MyPenCotation, hPoutre + Dalle.Epaisseur, 2 * dRef, hPoutre, 2 * dRef, ParAff, True, True) ' Flèche
            Call AddTexte(MyGr, Brushes.Black, GetStringNoUnit(Dalle.Epaisseur, Enu_TypeVariable.Dimension), MyFont, hPoutre + Dalle.Epaisseur / 2, 2 * dRef, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom) 'Texte au dessus de la flèche
            ' Extension line at height 0, where the total-height arrow at 3*dRef ends.
            Call AddLigne(MyGr, MyPenCotation, 0, dRef * 5 / 2, 0, dRef * 7 / 2, ParAff) ' Ligne 2
            Call AddFleche(MyGr, MyPenCotation, hPoutre + Dalle.Epaisseur, 3 * dRef, 0, 3 * dRef, ParAff, True, True) ' Flèche
            ' Label value is beam depth plus slab thickness, centred halfway up.
            Call AddTexte(MyGr, Brushes.Black, GetStringNoUnit(hPoutre + Dalle.Epaisseur, Enu_TypeVariable.Dimension), MyFont, (hPoutre + Dalle.Epaisseur) / 2, 3 * dRef, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom) 'Texte au dessus de la flèche
        End If

        If lExt Then
            ' Far end edge at -PorteeH, drawn only when this stretch reaches the end of the span.
            Call AddLigne(MyGr, MyPen, hPoutre, -PorteeH, hPoutre + Dalle.Epaisseur, -PorteeH, ParAff)
        End If

        ' Top face of the slab over just xO..xE, so the stretches from successive calls tile the
        ' span.
        Call AddLigne(MyGr, MyPen, hPoutre + Dalle.Epaisseur, -xO, hPoutre + Dalle.Epaisseur, -xE, ParAff)

        '*****Axe des bacs*****
        Select Case Dalle.dType
            ' Solid slab: only a precast layer adds anything, a dimension line at its top face
            ' over the same stretch plus a labelled leader.
            Case cls_Dalle.Enu_TypeDalle.DallePleine
                'Traçage cote préDalle
                If Dalle.lPreDalle Then
                    Call AddLigne(MyGr, MyPenCotation, hPoutre + Dalle.EpPreDalle, -xO, hPoutre + Dalle.EpPreDalle, -xE, ParAff)
                    ' The leader is anchored at xO, the start of the stretch. It rises from the
                    ' precast top to dRef above the slab, then runs 2*dRef along the span to where
                    ' the vertical text begins.
                    Dim xcoteV As Double = xO
                    Call AddFleche(MyGr, MyPenCotation, hPoutre + Dalle.EpPreDalle, -xcoteV, hPoutre + Dalle.Epaisseur + dRef, -xcoteV, ParAff, True, False)
                    Call AddLigne(MyGr, MyPenCotation, hPoutre + Dalle.Epaisseur + dRef, -xcoteV, hPoutre + Dalle.Epaisseur + dRef, -xcoteV - 2 * dRef, ParAff)
                    Call AddTexteVertical(MyGr, Brushes.Black, BlocNDC("PRESLAB") & " = " & GetString(Dalle.EpPreDalle, Enu_TypeVariable.Dimension), MyFont, hPoutre + Dalle.Epaisseur + dRef, -xcoteV - 2 * dRef, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
                End If
            ' Ribbed deck: with ribs along the beam only the deck height is shown, as a dotted
            ' line; with ribs across it, the profile is drawn pitch by pitch.
            Case cls_Dalle.Enu_TypeDalle.DalleAvecBac
                Select Case Dalle.Bac.SensPorteur
                    Case Cls_Bac.Enu_SensPorteur.Longitudinal
                        Call AddLigne(MyGr, MyPenDot, hPoutre + Dalle.Bac.h, -xO, hPoutre + Dalle.Bac.h, -xE, ParAff)
                    Case Cls_Bac.Enu_SensPorteur.Perpendiculaire
                        Dim bInf As Double = Dalle.Bac.b1
                        Dim bSup As Double = Dalle.Bac.b2
                        Dim dep As Double
                        Dim e As Double = Dalle.Bac.e
                        Dim dInf As Double
                        Dim dSup As Double
                        Dim h As Double = Dalle.Bac.h
                        Dim iExt As Integer
                        Dim iInt As Integer

                        'Facteurs entiers d'avance à récupérer! PorteeH / e=10,5
                        Dim i0 As Integer = Math.Floor(PorteeH / e)
                        ' Rib axes sit at dep + k*e, with the leftover of the span shared equally
                        ' at both ends. For PorteeH = 10.5 and e = 1: i0 = 10 and dep = 0.25, so
                        ' axes fall at 0.25, 1.25, ..., 10.25.
                        dep = (PorteeH - i0 * e) / 2
                        ' dInf and dSup are half of what is left of one pitch after the widths
                        ' bInf and bSup. Each repeated trapezoid reaches dInf either side of its
                        ' centre at hPoutre and dSup at hPoutre + h. Example: e = 1, bInf = 0.6,
                        ' bSup = 0.4 gives dInf = 0.2 and dSup = 0.3.
                        dInf = (e - bInf) / 2
                        dSup = (e - bSup) / 2

                        'Recherche du 1er bac d'avance et non pas du 1er bac entier d'où les +2 pour commencer au 3° bac sur les 10.5 bacs
                        iExt = Math.Floor((xE - dep) / e)
                        Dim xPrev As Double 'x du bac précédent

                        ' At the span start the loop begins with the first trapezoid. Elsewhere
                        ' the trapezoid cut by xO is drawn clipped, and the loop begins with the
                        ' next one.
                        If lOrigine Then
                            iInt = 1
                        Else
                            ' Index of the first whole trapezoid after xO. With dep = 0.25, e = 1
                            ' and xO = 3.0: Floor(2.75 - TOLERANCE) = 2, so iInt = 4 and xPrev =
                            ' 3.25. For xO = 3.25 the tolerance also gives iInt = 4, so xPrev = xO
                            ' and nothing clipped is drawn. Max keeps iInt at 2 or more when xO
                            ' lies before dep.
                            iInt = Math.Max(0, Math.Floor((xO - dep) / e - TOLERANCE)) + 2
                            xPrev = dep + (iInt - 1) * e
                            ' Part of trapezoid iInt - 1 remains only if xO lies before its corner
                            ' at xPrev - bSup/2; in the example 3.0 < 3.05.
                            If xO < xPrev - bSup / 2 Then
                                ' If xO lies even before that trapezoid's start-side top corner at
                                ' xPrev - e + bSup/2, its whole top is drawn and then its
                                ' start-side slope, full or cut at xO.
                                If xO < xPrev - e + bSup / 2 Then
                                    Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev + bSup / 2, hPoutre + h, -xPrev + e - bSup / 2, ParAff)
                                    'droite oblique
                                    If xO < xPrev - e + bInf / 2 Then
                                        Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev + e - bSup / 2, hPoutre, -xPrev + e - bInf / 2, ParAff)
                                    Else
                                        Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev + e - bSup / 2, hPoutre + h * (xO - xPrev + e - bInf / 2) * 2 / (bSup - bInf), -xO, ParAff)
                                    End If
                                Else
                                    ' Otherwise the top runs only from the corner by xPrev back to
                                    ' xO; in the example, from 3.05 to 3.0.
                                    Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev + bSup / 2, hPoutre + h, -xO, ParAff)
                                    If xO < xPrev - e + bInf / 2 Then
                                        Call AddLigne(MyGr, MyPen, hPoutre + h * (xPrev - e + bInf / 2 - xO) * 2 / (bInf - bSup), -xO, hPoutre, -xPrev + e - bInf / 2, ParAff)
                                    End If
                                End If
                                'droite oblique
                                If xO < xPrev - bInf / 2 Then
                                    Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev + bSup / 2, hPoutre, -xPrev + bInf / 2, ParAff)
                                Else
                                    Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev + bSup / 2, hPoutre + h * (xO - xPrev + bInf / 2) * 2 / (bInf - bSup), -xO, ParAff)
                                End If
                            End If
                        End If

                        'Si l'ouverture en cours est la dernière, on est à l'extrémité du montant
                        If lExt Then
                            ' At the span end the loop runs up to i0, the last trapezoid wholly
                            ' inside the span, so no clipped piece is needed.
                            iExt = i0
                        Else
                            ' xPrev becomes the last rib axis at or before xE, and trapezoid iExt
                            ' + 1, centred at xPrev + e/2, is drawn clipped at xE. Example: dep =
                            ' 0.25, e = 1 and xE = 7.6 give iExt = 7 and xPrev = 7.25.
                            iExt = Math.Floor((xE - dep) / e)
                            xPrev = dep + iExt * e
                            ' Nothing is clipped unless xE passes the top corner at xPrev +
                            ' bSup/2; in the example 7.6 > 7.45.
                            If xE > xPrev + bSup / 2 Then
                                ' If xE passes the trapezoid's far top corner at xPrev + e -
                                ' bSup/2, its whole top and its far slope (full or cut) are drawn.
                                ' Otherwise the top stops at xE, from 7.45 to 7.6 in the example,
                                ' and the far slope is added only if xE passes its foot.
                                If xE > xPrev + e - bSup / 2 Then
                                    Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev - bSup / 2, hPoutre + h, -xPrev - e + bSup / 2, ParAff)
                                    'droite oblique
                                    If xE > xPrev + e - bInf / 2 Then
                                        Call AddLigne(MyGr, MyPen, hPoutre, -xPrev - e + bInf / 2, hPoutre + h, -xPrev - e + bSup / 2, ParAff)
                                    Else
                                        Call AddLigne(MyGr, MyPen, hPoutre + h - h * (xE - xPrev - e + bSup / 2) * 2 / (bSup - bInf), -xE, hPoutre + h, -xPrev - e + bSup / 2, ParAff)
                                    End If
                                Else
                                    Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev - bSup / 2, hPoutre + h, -xE, ParAff)
                                    If xE > xPrev + e - bInf / 2 Then
                                        Call AddLigne(MyGr, MyPen, hPoutre + h * (xE - xPrev - e + bInf / 2) * 2 / (bInf - bSup), -xE, hPoutre, -xPrev - e + bInf / 2, ParAff)
                                    End If
                                End If
                                'droite oblique
                                If xE > xPrev + bInf / 2 Then
                                    Call AddLigne(MyGr, MyPen, hPoutre, -xPrev - bInf / 2, hPoutre + h, -xPrev - bSup / 2, ParAff)
                                Else
                                    Call AddLigne(MyGr, MyPen, hPoutre + h - h * (xE - xPrev - bSup / 2) * 2 / (bInf - bSup), -xE, hPoutre + h, -xPrev - bSup / 2, ParAff)
                                End If
                            End If
                        End If

                        ' Whole trapezoids iInt..iExt, each centred midway between rib axes i - 1
                        ' and i, at dep + (i - 0.5)*e. With dep = 0.25, e = 1 and dSup = 0.3,
                        ' trapezoid 4 is centred at 3.75 and its top runs from 3.45 to 4.05.
                        For i As Integer = iInt To iExt
                            xPrev = dep + (i - 0.5) * e
                            Call AddLigne(MyGr, MyPen, hPoutre, -xPrev + dInf, hPoutre + h, -xPrev + dSup, ParAff) ' Ligne entre bac (Traits en pointillés)
                            Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev + dSup, hPoutre + h, -xPrev - dSup, ParAff)
                            Call AddLigne(MyGr, MyPen, hPoutre, -xPrev - dInf, hPoutre + h, -xPrev - dSup, ParAff) ' Ligne entre bac (Traits en pointillés)
                        Next
                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Same drawing as DrawNdC_Dalle, except that the start and end cases come from indexes: iOuvD
    ''' = 1 stands for the span start, and iOuvF equal to Ouvertures.Count stands for the span end.
    ''' The precast label is placed at PositionAxeMontant(iOuvD) instead of at xO.
    ''' </summary>
    Private Sub DrawNdC_DalleOLD(ByVal MyGr As Graphics, ByRef ParAff As strAffichage, ByVal MyPen As Pen, ByVal MyPenCotation As Pen, ByVal MyPenDot As Pen, ByVal MyFont As Font, ByVal hPoutre As Double, ByVal dRef As Double, ByVal iOuvD As Integer, ByVal iOuvF As Integer, ByVal xO As Double, ByVal xE As Double)

        '*****Axe du montant*****
        'Réaxe la dalle si les ouvertures ne sont pas prise en compte
        If iOuvD = 1 Then
            Call AddLigne(MyGr, MyPen, hPoutre, 0, hPoutre + Dalle.Epaisseur, 0, ParAff)
            'Cotation
            Call AddLigne(MyGr, MyPenCotation, hPoutre + Dalle.Epaisseur, dRef * 1 / 2, hPoutre + Dalle.Epaisseur, 3.5 * dRef, ParAff) ' Ligne 1
            Call AddFleche(MyGr, MyPenCotation, hPoutre + Dalle.Epaisseur, 2 * dRef, hPoutre, 2 * dRef, ParAff, True, True) ' Flèche
            Call AddTexte(MyGr, Brushes.Black, GetStringNoUnit(Dalle.Epaisseur, Enu_TypeVariable.Dimension), MyFont, hPoutre + Dalle.Epaisseur / 2, 2 * dRef, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom) 'Texte au dessus de la flèche
            Call AddLigne(MyGr, MyPenCotation, 0, dRef * 5 / 2, 0, dRef * 7 / 2, ParAff) ' Ligne 2
            Call AddFleche(MyGr, MyPenCotation, hPoutre + Dalle.Epaisseur, 3 * dRef, 0, 3 * dRef, ParAff, True, True) ' Flèche
            Call AddTexte(MyGr, Brushes.Black, GetStringNoUnit(hPoutre + Dalle.Epaisseur, Enu_TypeVariable.Dimension), MyFont, (hPoutre + Dalle.Epaisseur) / 2, 3 * dRef, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom) 'Texte au dessus de la flèche
        End If

        ' The last stretch is recognised by iOuvF matching the dictionary's Count, so indexes are
        ' taken to run from 1 to Count.
        If iOuvF = Ouvertures.Count Then
            Call AddLigne(MyGr, MyPen, hPoutre, -PorteeH, hPoutre + Dalle.Epaisseur, -PorteeH, ParAff)
        End If

        Call AddLigne(MyGr, MyPen, hPoutre + Dalle.Epaisseur, -xO, hPoutre + Dalle.Epaisseur, -xE, ParAff)

        '*****Axe des bacs*****
        Select Case Dalle.dType
            Case cls_Dalle.Enu_TypeDalle.DallePleine
                'Traçage cote préDalle
                If Dalle.lPreDalle Then
                    Call AddLigne(MyGr, MyPenCotation, hPoutre + Dalle.EpPreDalle, -xO, hPoutre + Dalle.EpPreDalle, -xE, ParAff)
                    ' Leader position comes from PositionAxeMontant for the starting index rather
                    ' than from xO.
                    Dim xcoteV As Double = PositionAxeMontant(iOuvD)
                    Call AddFleche(MyGr, MyPenCotation, hPoutre + Dalle.EpPreDalle, -xcoteV, hPoutre + Dalle.Epaisseur + dRef, -xcoteV, ParAff, True, False)
                    Call AddLigne(MyGr, MyPenCotation, hPoutre + Dalle.Epaisseur + dRef, -xcoteV, hPoutre + Dalle.Epaisseur + dRef, -xcoteV - 2 * dRef, ParAff)
                    Call AddTexteVertical(MyGr, Brushes.Black, BlocNDC("PRESLAB") & " = " & GetString(Dalle.EpPreDalle, Enu_TypeVariable.Dimension), MyFont, hPoutre + Dalle.Epaisseur + dRef, -xcoteV - 2 * dRef, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
                End If
            Case cls_Dalle.Enu_TypeDalle.DalleAvecBac
                Select Case Dalle.Bac.SensPorteur
                    Case Cls_Bac.Enu_SensPorteur.Longitudinal
                        Call AddLigne(MyGr, MyPenDot, hPoutre + Dalle.Bac.h, -xO, hPoutre + Dalle.Bac.h, -xE, ParAff)
                    Case Cls_Bac.Enu_SensPorteur.Perpendiculaire
                        Dim bInf As Double = Dalle.Bac.b1
                        Dim bSup As Double = Dalle.Bac.b2
                        Dim dep As Double
                        Dim e As Double = Dalle.Bac.e
                        Dim dInf As Double
                        Dim dSup As Double
                        Dim h As Double = Dalle.Bac.h
                        Dim iExt As Integer
                        Dim iInt As Integer

                        'Facteurs entiers d'avance à récupérer! PorteeH / e=10,5
                        Dim i0 As Integer = Math.Floor(PorteeH / e)
                        dep = (PorteeH - i0 * e) / 2
                        dInf = (e - bInf) / 2
                        dSup = (e - bSup) / 2

                        'Recherche du 1er bac d'avance et non pas du 1er bac entier d'où les +2 pour commencer au 3° bac sur les 10.5 bacs
                        iExt = Math.Floor((xE - dep) / e)
                        Dim xPrev As Double 'x du bac précédent

                        If iOuvD = 1 Then
                            iInt = 1
                        Else
                            ' Same start-index rule as DrawNdC_Dalle, with the tolerance and the
                            ' lower bound of 2.
                            iInt = Math.Max(0, Math.Floor((xO - dep) / e - TOLERANCE)) + 2
                            xPrev = dep + (iInt - 1) * e
                            If xO < xPrev - bSup / 2 Then
                                If xO < xPrev - e + bSup / 2 Then
                                    Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev + bSup / 2, hPoutre + h, -xPrev + e - bSup / 2, ParAff)
                                    'droite oblique
                                    If xO < xPrev - e + bInf / 2 Then
                                        Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev + e - bSup / 2, hPoutre, -xPrev + e - bInf / 2, ParAff)
                                    Else
                                        Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev + e - bSup / 2, hPoutre + h * (xO - xPrev + e - bInf / 2) * 2 / (bSup - bInf), -xO, ParAff)
                                    End If
                                Else
                                    Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev + bSup / 2, hPoutre + h, -xO, ParAff)
                                End If
                                'droite oblique
                                If xO < xPrev - bInf / 2 Then
                                    Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev + bSup / 2, hPoutre, -xPrev + bInf / 2, ParAff)
                                Else
                                    Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev + bSup / 2, hPoutre + h * (xO - xPrev + bInf / 2) * 2 / (bInf - bSup), -xO, ParAff)
                                End If
                            End If
                        End If

                        'Si l'ouverture en cours est la dernière, on est à l'extrémité du montant
                        If iOuvF = Ouvertures.Count Then
                            ' End of span: run through trapezoid i0 with no clipped piece.
                            iExt = i0
                        Else
                            iExt = Math.Floor((xE - dep) / e)
                            xPrev = dep + iExt * e
                            If xE > xPrev + bSup / 2 Then
                                If xE > xPrev + e - bSup / 2 Then
                                    Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev - bSup / 2, hPoutre + h, -xPrev - e + bSup / 2, ParAff)
                                    'droite oblique
                                    If xE > xPrev + e - bInf / 2 Then
                                        Call AddLigne(MyGr, MyPen, hPoutre, -xPrev - e + bInf / 2, hPoutre + h, -xPrev - e + bSup / 2, ParAff)
                                    Else
                                        Call AddLigne(MyGr, MyPen, hPoutre + h - h * (xE - xPrev - e + bSup / 2) * 2 / (bSup - bInf), -xE, hPoutre + h, -xPrev - e + bSup / 2, ParAff)
                                    End If
                                Else
                                    Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev - bSup / 2, hPoutre + h, -xE, ParAff)
                                    If xE > xPrev + e - bInf / 2 Then
                                        Call AddLigne(MyGr, MyPen, hPoutre + h * (xE - xPrev - e + bInf / 2) * 2 / (bInf - bSup), -xE, hPoutre, -xPrev - e + bInf / 2, ParAff)
                                    End If
                                End If
                                'droite oblique
                                If xE > xPrev + bInf / 2 Then
                                    Call AddLigne(MyGr, MyPen, hPoutre, -xPrev - bInf / 2, hPoutre + h, -xPrev - bSup / 2, ParAff)
                                Else
                                    Call AddLigne(MyGr, MyPen, hPoutre + h - h * (xE - xPrev - bSup / 2) * 2 / (bInf - bSup), -xE, hPoutre + h, -xPrev - bSup / 2, ParAff)
                                End If
                            End If
                        End If

                        ' Whole trapezoids between the clipped ends, centred at dep + (i - 0.5)*e,
                        ' exactly as in DrawNdC_Dalle.
                        For i As Integer = iInt To iExt
                            xPrev = dep + (i - 0.5) * e
                            Call AddLigne(MyGr, MyPen, hPoutre, -xPrev + dInf, hPoutre + h, -xPrev + dSup, ParAff) ' Ligne entre bac (Traits en pointillés)
                            Call AddLigne(MyGr, MyPen, hPoutre + h, -xPrev + dSup, hPoutre + h, -xPrev - dSup, ParAff)
                            Call AddLigne(MyGr, MyPen, hPoutre, -xPrev - dInf, hPoutre + h, -xPrev - dSup, ParAff) ' Ligne entre bac (Traits en pointillés)
                        Next
                End Select

        End Select
    End Sub

#End Region 'NoteDeCalcul

#End Region 'Méthodes

End Class
