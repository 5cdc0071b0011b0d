Partial Public Class Frm_LorlaZo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one row of horizontal dimensions at height xt0 = y0Ref - dRef for openings measured by
    ''' width (Largeur). The row covers the left beam end to the first opening, each opening width,
    ''' each clear gap between neighbouring openings, and the last opening to the right beam end.
    ''' Openings are read in list order, so they must be sorted by xPos and there must be at least
    ''' one. DrawCotations calls this only when there are two or more.
    ''' </summary>
    Private Sub DrawCotationsLWO(ByVal MyGr As System.Drawing.Graphics, ByVal MyBeam As Cls_Beam, ByVal MyParAff As strAffichage,
                                ByVal MyFont As Font,
                                ByVal MyPen As Pen, ByVal MyPenBrush As SolidBrush,
                                ByVal dRef As Single, ByVal y0Ref As Single)
        Dim MyString As String
        Dim DimT As Single
        Dim xt As Single
        Dim DimT2 As Single
        Dim nbOuv As Integer
        Dim dDimT As Single
        Dim NewPt As Single

        nbOuv = MyBeam.Ouvertures.Count

        '------------------
        ' Cotation générale
        '------------------

        Dim xt0 As Single = y0Ref - dRef

        ' Fleche => Ecart entre bord gauche et 1er Ouv
        xt = MyBeam.Ouvertures(0).xPos - MyBeam.Ouvertures(0).Largeur / 2
        ' The left gap starts at x = 0. Its tick there comes from the long extension line drawn by
        ' DrawCotations, which runs from y0Ref - dRef/2 to y0Ref - 3.5·dRef and so crosses this
        ' row. Example: a first opening at xPos 1000 with Largeur 400 gives xt = 800, an arrow
        ' from 0 to 800, and the label 800 centred at x = 400.
        AddFleche(MyGr, MyPen, _
                  0, xt0, xt, xt0, _
                  MyParAff, True, True)

        ' Ligne => Bord gauche (barre petite verticale) ----------------------
        dDimT = dRef / 2
        ' This tick marks both the end of the left gap and the left edge of the first opening,
        ' which is why the opening arrows below add a tick only on their right edge. Ticks are
        ' dRef tall and centred on the row.
        AddLigne(MyGr, MyPen, _
                 xt, xt0 + dDimT, _
                 xt, xt0 - dDimT, _
                 MyParAff)

        ' Texte => Ecart entre bord gauche et 1er Ouv
        MyString = GetStringNoUnit(xt, Enu_TypeVariable.Dimension)
        ' Labels sit at the top end of the ticks (xt0 + dDimT), bottom-aligned and centred over
        ' the middle of their arrow.
        AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                 xt / 2, xt0 + dDimT, _
                 MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

        ' Boucle sur les ouvertures
        For i As Integer = 0 To nbOuv - 1
            ' Fleche => LWO
            xt = MyBeam.Ouvertures(i).xPos
            ' The opening is taken as centred on xPos, so its arrow spans xPos ± Largeur/2. The
            ' label is centred on xPos.
            DimT = MyBeam.Ouvertures(i).Largeur
            AddFleche(MyGr, MyPen, _
                      xt - DimT / 2, xt0, _
                      xt + DimT / 2, xt0, _
                      MyParAff, True, True)

            ' Ligne => LWO (barre petite verticale) ----------------------
            AddLigne(MyGr, MyPen, _
                     xt + DimT / 2, xt0 + dDimT, _
                     xt + DimT / 2, xt0 - dDimT, _
                     MyParAff)

            ' Texte => LWO
            MyString = GetStringNoUnit(DimT, Enu_TypeVariable.Dimension)
            AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                     xt, xt0 + dDimT, _
                     MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

            ' The last opening has no following neighbour. Its right side is dimensioned after the
            ' loop, measured against PorteeH.
            If i < nbOuv - 1 Then
                ' Entraxe (calculé pour 2 LWO successifs
                DimT2 = MyBeam.Ouvertures(i + 1).Largeur
                ' This is the clear gap between facing edges, not the centre distance. Example:
                ' openings at 1000 (width 400) and 2000 (width 600) give 2000 - 300 - (1000 + 200)
                ' = 500.
                NewPt = MyBeam.Ouvertures(i + 1).xPos - DimT2 / 2 - (MyBeam.Ouvertures(i).xPos + DimT / 2)

                ' Fleche => Entraxe
                AddFleche(MyGr, MyPen, _
                          MyBeam.Ouvertures(i).xPos + DimT / 2, xt0, _
                          MyBeam.Ouvertures(i + 1).xPos - DimT2 / 2, xt0, _
                          MyParAff, True, True)

                ' Ligne => Entraxe (barre petite verticale) ----------------------
                AddLigne(MyGr, MyPen, _
                         MyBeam.Ouvertures(i + 1).xPos - DimT2 / 2, xt0 + dDimT, _
                         MyBeam.Ouvertures(i + 1).xPos - DimT2 / 2, xt0 - dDimT, _
                         MyParAff)

                ' Texte => Entraxe
                MyString = GetStringNoUnit(NewPt, Enu_TypeVariable.Dimension)
                ' The label goes at the middle of the gap: xt + DimT/2 is the right edge of
                ' opening i, plus half the gap. In the example that is 1200 + 250 = 1450.
                AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                         xt + DimT / 2 + NewPt / 2, xt0 + dDimT, _
                         MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
            End If
        Next

        ' Fleche => Bord droit Ouv à bord droit poutre
        xt = MyBeam.Ouvertures(nbOuv - 1).xPos + MyBeam.Ouvertures(nbOuv - 1).Largeur / 2
        ' Example: PorteeH 5000 and a last opening at 4000 with width 400 give xt = 4200 and NewPt
        ' = 800, with the label at 4600.
        NewPt = MyBeam.PorteeH - xt
        AddFleche(MyGr, MyPen, _
                  xt, xt0, _
                  MyBeam.PorteeH, xt0, _
                  MyParAff, True, True)

        ' Ligne => Bord droit (barre petite verticale) ----------------------
        dDimT = dRef / 2
        ' Unlike the left end, the right end gets its own short tick at PorteeH. It lies over the
        ' extension line drawn there by DrawCotations.
        AddLigne(MyGr, MyPen, _
                 MyBeam.PorteeH, xt0 + dDimT, _
                 MyBeam.PorteeH, xt0 - dDimT, _
                 MyParAff)

        ' Texte => Ecart entre bord droit et dernier Ouv
        MyString = GetStringNoUnit(NewPt, Enu_TypeVariable.Dimension)
        AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                 xt + NewPt / 2, xt0 + dDimT, _
                 MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

    End Sub

    ''' <summary>
    ''' Uses the same row layout as DrawCotationsLWO, but for openings measured by Diametre. Only
    ''' three spans are drawn: the left end to the first opening, the first diameter, and the clear
    ''' gap between openings 0 and 1. It reads Ouvertures(1), so it needs at least two openings;
    ''' DrawCotations checks this before calling it.
    ''' </summary>
    Private Sub DrawCotationsPostCellulaire(ByVal MyGr As System.Drawing.Graphics, ByVal MyBeam As Cls_Beam, ByVal MyParAff As strAffichage,
                                ByVal MyFont As Font,
                                ByVal MyPen As Pen, ByVal MyPenBrush As SolidBrush,
                                ByVal dRef As Single, ByVal y0Ref As Single)
        Dim MyString As String
        Dim xt As Single
        Dim NewPt As Single

        '------------------
        ' Cotation générale
        '------------------

        ' Cotation => Ecart entre bord gauche et 1er Diam
        Dim xt0 As Single = y0Ref - dRef

        ' Cotation => Bord Gauche à 1er diam -----------------
        ' Fleche => Ecart entre bord gauche et 1er Diam
        xt = MyBeam.Ouvertures(0).xPos - MyBeam.Ouvertures(0).Diametre / 2
        ' Example: a first opening at xPos 500 with Diametre 300 gives xt = 350, an arrow from 0
        ' to 350, and the label at 175.
        AddFleche(MyGr, MyPen, _
                  0, xt0, xt, xt0, _
                  MyParAff, True, True)

        ' Ligne => Bord gauche (barre petite verticale) ----------------------
        AddLigne(MyGr, MyPen, _
                 xt, xt0 + dRef / 2, _
                 xt, xt0 - dRef / 2, _
                 MyParAff)

        ' Texte => Ecart Bord Gauche à 1er diam
        MyString = GetStringNoUnit(xt, Enu_TypeVariable.Dimension)
        AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                 xt / 2, xt0 + dRef / 2, _
                 MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

        ' Fleche => Diam
        xt = MyBeam.Ouvertures(0).xPos

        ' The diameter arrow spans xPos ± Diametre/2, and its right tick also marks the start of
        ' the gap that follows.
        AddFleche(MyGr, MyPen, _
                  xt - MyBeam.Ouvertures(0).Diametre / 2, xt0, _
                  xt + MyBeam.Ouvertures(0).Diametre / 2, xt0, _
                  MyParAff, True, True)

        ' Ligne => Diam
        AddLigne(MyGr, MyPen, _
                 xt + MyBeam.Ouvertures(0).Diametre / 2, xt0 + dRef / 2, _
                 xt + MyBeam.Ouvertures(0).Diametre / 2, xt0 - dRef / 2, _
                 MyParAff)

        ' Texte => Diam
        MyString = GetStringNoUnit(MyBeam.Ouvertures(0).Diametre, Enu_TypeVariable.Dimension)
        AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                 xt, xt0 + dRef / 2, _
                 MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

        ' Fleche => Entraxe entre 2 diametres
        xt = MyBeam.Ouvertures(0).xPos + MyBeam.Ouvertures(0).Diametre / 2
        ' Edge-to-edge gap from the right of opening 0 to the left of opening 1. Continuing the
        ' example with opening 1 at 900 and Diametre 300: 750 - 650 = 100, an arrow from 650 to
        ' 750, and the label at 700.
        NewPt = MyBeam.Ouvertures(1).xPos - MyBeam.Ouvertures(1).Diametre / 2 - (MyBeam.Ouvertures(0).xPos + MyBeam.Ouvertures(0).Diametre / 2)
        AddFleche(MyGr, MyPen, _
                  xt, xt0, _
                  xt + NewPt, xt0, _
                  MyParAff, True, True)

        ' Ligne => Entraxe (barre petite verticale) ----------------------
        AddLigne(MyGr, MyPen, _
                 xt + NewPt, xt0 + dRef / 2, _
                 xt + NewPt, xt0 - dRef / 2, _
                 MyParAff)

        ' Texte => Entraxe entre 2 diametres
        MyString = GetStringNoUnit(NewPt, Enu_TypeVariable.Dimension)
        AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                 xt + NewPt / 2, xt0 + dRef / 2, _
                 MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

    End Sub

    ''' <summary>
    ''' Draws vertical height dimensions beside the beam ends, chosen by MyBeam.Type. Left columns
    ''' sit at negative x (-dRef, plus a second column further out for a single slope), right columns sit
    ''' beyond PorteeH, and a double slope adds a label at mid-span. Heights run from y = 0 except on the single-slope
    ''' right side, which starts at the bottom fibre. Beam types not listed in the Select Case get
    ''' no height dimensions.
    ''' </summary>
    Private Sub DrawCotationsHauteursExtremites(ByVal MyGr As System.Drawing.Graphics, ByVal MyBeam As Cls_Beam, ByVal MyParAff As strAffichage,
                                ByVal MyFont As Font,
                                ByVal MyPen As Pen, ByVal MyPenBrush As SolidBrush,
                                ByVal dRef As Single, ByVal sTexteRef As Single, ByVal y0Ref As Single)
        Dim MyString As String
        Dim xt As Single
        Dim xt2 As Single
        Dim yt As Single

        '------------------
        ' Cotation générale
        '------------------

        ' Suivant le type de poutre
        Select Case MyBeam.Type

                '-----------------------------------------------------------
                ' Pour le mode horizontal
                '-----------------------------------------------------------

            Case Cls_Beam.Enu_TypeBeam.HauteurConstante, Cls_Beam.Enu_TypeBeam.LWOAcier
                ' Fleche => Hauteur extrémité
                xt = -dRef
                ' The left column is a single arrow for the whole end height HauteurOri at x =
                ' -dRef. Horizontal ticks dRef wide mark 0 and the top, and the label is
                ' right-aligned so it sits outside the beam.
                AddFleche(MyGr, MyPen, _
                          xt, 0, xt, MyBeam.HauteurOri, _
                           MyParAff, True, True)

                ' Ligne => Base
                AddLigne(MyGr, MyPen, _
                         xt - dRef / 2, 0, xt + dRef / 2, 0, _
                         MyParAff)

                ' Ligne => Top
                AddLigne(MyGr, MyPen, _
                         xt - dRef / 2, MyBeam.HauteurOri, xt + dRef / 2, MyBeam.HauteurOri, _
                         MyParAff)

                MyString = GetStringNoUnit(MyBeam.HauteurOri, Enu_TypeVariable.Dimension)
                AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                         xt, MyBeam.HauteurOri / 2, _
                         MyParAff, HorizontalAlignment.Right, VerticalAlignement.Middle)

                '**************************************************
                ' Si PoutreACB
                '**************************************************
                If MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB Then
                    ' Fleche => Hauteur CalibPtDep
                    xt = MyBeam.PorteeH + dRef
                    ' The right end is split into two stacked arrows at x = PorteeH + dRef: 0 to
                    ' HMembInfExt, then HMembInfExt to HauteurExt, sharing the middle tick. Labels
                    ' are left-aligned to stay outside. Example: HMembInfExt 250 and HauteurExt
                    ' 600 give 250 at y 125 and 350 at y 425. For other Decoupe values these types
                    ' get no right-hand dimension.
                    AddFleche(MyGr, MyPen, _
                              xt, 0, xt, _
                              MyBeam.HMembInfExt, _
                              MyParAff, True, True)

                    ' Fleche => Hauteur Rive
                    AddFleche(MyGr, MyPen, _
                              xt, MyBeam.HauteurExt, xt, _
                              MyBeam.HMembInfExt, _
                              MyParAff, True, True)

                    ' Ligne => Base
                    AddLigne(MyGr, MyPen, _
                             xt - dRef / 2, 0, xt + dRef / 2, 0, _
                             MyParAff)

                    ' Ligne => HCalibPtDep
                    AddLigne(MyGr, MyPen, _
                             xt - dRef / 2, MyBeam.HMembInfExt, xt + dRef / 2, MyBeam.HMembInfExt, _
                             MyParAff)

                    ' Ligne => HRive
                    AddLigne(MyGr, MyPen, _
                             xt - dRef / 2, MyBeam.HauteurExt, xt + dRef / 2, MyBeam.HauteurExt, _
                             MyParAff)

                    ' Texte => Hauteur premier Diam
                    MyString = GetStringNoUnit(MyBeam.HMembInfExt, Enu_TypeVariable.Dimension)
                    AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                             xt, MyBeam.HMembInfExt / 2, _
                             MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)

                    ' Texte => Hauteur Rive
                    MyString = GetStringNoUnit(MyBeam.HauteurExt - MyBeam.HMembInfExt, Enu_TypeVariable.Dimension)
                    AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                             xt, MyBeam.HMembInfExt + (MyBeam.HauteurExt - MyBeam.HMembInfExt) / 2, _
                             MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
                End If

                '-----------------------------------------------------------
                ' Pour le mode horizontal
                '-----------------------------------------------------------

            Case Cls_Beam.Enu_TypeBeam.PoutreMixte
                ' Fleche => Hauteur extrémité
                xt = -dRef
                ' The left height includes the slab, so the arrow runs from 0 to HauteurOri +
                ' Dalle.Epaisseur. Example: HauteurOri 400 and Epaisseur 80 give the label 480 at
                ' y 240.
                yt = MyBeam.HauteurOri + MyBeam.Dalle.Epaisseur
                AddFleche(MyGr, MyPen, _
                          xt, 0, xt, yt, _
                          MyParAff, True, True)

                ' Ligne => Base
                AddLigne(MyGr, MyPen, _
                         xt - dRef / 2, 0, xt + dRef / 2, 0, _
                         MyParAff)

                ' Ligne => Top semelle médiane
                AddLigne(MyGr, MyPen, _
                         xt - dRef / 2, yt, xt + dRef / 2, yt, _
                         MyParAff)

                ' Texte => Hauteur extrémité
                MyString = GetStringNoUnit(yt, Enu_TypeVariable.Dimension)
                AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                         xt, yt / 2, _
                         MyParAff, HorizontalAlignment.Right, VerticalAlignement.Middle)

                ' Cotations d'Extrémités La Dalle Acier
                xt = MyBeam.PorteeH + dRef

                ' xt is set before this Select so the inner cases and the slab arrow after it
                ' share one column. Decoupe values other than the two handled here get no lower
                ' arrows, only the slab arrow. The slab arrow runs from HauteurExt to HauteurExt +
                ' Epaisseur with only a top tick; its lower tick is the HauteurExt tick drawn by
                ' the case, when there is one.
                Select Case MyBeam.Decoupe

                    Case Cls_Beam.Enu_TypeDecoupe.PoutrelleACB
                        ' Fleche => Hauteur CalibPtDep
                        AddFleche(MyGr, MyPen, _
                                  xt, 0, xt, MyBeam.HMembInfExt, _
                                  MyParAff, True, True)

                        ' Fleche => Hauteur Rive
                        AddFleche(MyGr, MyPen, _
                                  xt, MyBeam.HauteurExt, xt, MyBeam.HMembInfExt, _
                                  MyParAff, True, True)

                        ' Ligne => Base
                        AddLigne(MyGr, MyPen, _
                                 xt - dRef / 2, 0, xt + dRef / 2, 0, _
                                 MyParAff)

                        ' Ligne => HCalibPtDep
                        AddLigne(MyGr, MyPen, _
                                 xt - dRef / 2, MyBeam.HMembInfExt, xt + dRef / 2, MyBeam.HMembInfExt, _
                                 MyParAff)

                        ' Ligne => HRive
                        AddLigne(MyGr, MyPen, _
                                 xt - dRef / 2, MyBeam.HauteurExt, xt + dRef / 2, MyBeam.HauteurExt, _
                                 MyParAff)

                        ' Texte => Hauteur CalibPtDep
                        MyString = GetStringNoUnit(MyBeam.HMembInfExt, Enu_TypeVariable.Dimension)
                        AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                                 xt, MyBeam.HMembInfExt / 2, _
                                 MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)

                        ' Texte => Hauteur Rive
                        MyString = GetStringNoUnit(MyBeam.HauteurExt - MyBeam.HMembInfExt, Enu_TypeVariable.Dimension)
                        AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                                 xt, MyBeam.HMembInfExt + (MyBeam.HauteurExt - MyBeam.HMembInfExt) / 2, _
                                 MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)

                    ' A SmartBeam end gets one arrow for the whole height HauteurExt, instead of
                    ' the two-part split used above.
                    Case Cls_Beam.Enu_TypeDecoupe.SmartBeam
                        ' Fleche => Hauteur SmartBeam
                        AddFleche(MyGr, MyPen, _
                                  xt, 0, xt, MyBeam.HauteurExt, _
                                  MyParAff, True, True)

                        ' Ligne => Base
                        AddLigne(MyGr, MyPen, _
                                 xt - dRef / 2, 0, xt + dRef / 2, 0, _
                                 MyParAff)

                        ' Ligne => HSmartBeam
                        AddLigne(MyGr, MyPen, _
                                 xt - dRef / 2, MyBeam.HauteurExt, xt + dRef / 2, MyBeam.HauteurExt, _
                                 MyParAff)

                        ' Texte => Hauteur SmartBeam
                        MyString = GetStringNoUnit(MyBeam.HauteurExt, Enu_TypeVariable.Dimension)
                        AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                                 xt, MyBeam.HauteurExt / 2, _
                                 MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
                End Select

                ' Cotations d'Extrémités Dalle Acier
                AddFleche(MyGr, MyPen, _
                          xt, MyBeam.HauteurExt, xt, MyBeam.HauteurExt + MyBeam.Dalle.Epaisseur, _
                          MyParAff, True, True)

                ' Ligne => Top dalle
                AddLigne(MyGr, MyPen, _
                         xt - dRef / 2, MyBeam.HauteurExt + MyBeam.Dalle.Epaisseur, xt + dRef / 2, MyBeam.HauteurExt + MyBeam.Dalle.Epaisseur, _
                         MyParAff)

                ' Texte => Epaisseur dalle
                MyString = GetStringNoUnit(MyBeam.Dalle.Epaisseur, Enu_TypeVariable.Dimension)
                ' The slab thickness label is placed at the middle of the slab and left-aligned
                ' outside the right column.
                AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                         xt, MyBeam.HauteurExt + MyBeam.Dalle.Epaisseur / 2, _
                         MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)

            Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente

                'Fleche => Hauteur extremité (gauche)
                xt = -dRef
                ' A single slope has two columns per end. The inner column at xt splits the height at
                ' HMembInfOri, and the outer column at xt2 carries the full height; sTexteRef
                ' separates them so the right-aligned inner labels fit between. Example: dRef 50
                ' and sTexteRef 200 give xt = -50 and xt2 = -300. The base and top lines then run
                ' from -325 to -25 and tick both columns, while the HMembInfOri tick spans only
                ' the inner column.
                xt2 = -2 * dRef - sTexteRef
                AddFleche(MyGr, MyPen, _
                          xt, 0, xt, MyBeam.HMembInfOri, _
                          MyParAff, True, True)

                ' Fleche => Hauteur extremité (droit)
                AddFleche(MyGr, MyPen, _
                          xt, MyBeam.HauteurOri, xt, MyBeam.HMembInfOri, _
                          MyParAff, True, True)

                ' Ligne => Base
                AddLigne(MyGr, MyPen, _
                         xt2 - dRef / 2, 0, xt + dRef / 2, 0, _
                         MyParAff)

                ' Ligne => HMembInfOri
                AddLigne(MyGr, MyPen, _
                         xt - dRef / 2, MyBeam.HMembInfOri, xt + dRef / 2, MyBeam.HMembInfOri, _
                         MyParAff)

                ' Ligne => HauteurOri
                AddLigne(MyGr, MyPen, _
                         xt2 - dRef / 2, MyBeam.HauteurOri, xt + dRef / 2, MyBeam.HauteurOri, _
                         MyParAff)

                ' Texte => Hauteur extremité (gauche)
                MyString = GetStringNoUnit(MyBeam.HMembInfOri, Enu_TypeVariable.Dimension)
                AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                         xt, MyBeam.HMembInfOri / 2, _
                         MyParAff, HorizontalAlignment.Right, VerticalAlignement.Middle)

                ' Texte => Hauteur extremité (droit)
                MyString = GetStringNoUnit(MyBeam.HauteurOri - MyBeam.HMembInfOri, Enu_TypeVariable.Dimension)
                AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                         xt, MyBeam.HMembInfOri + (MyBeam.HauteurOri - MyBeam.HMembInfOri) / 2, _
                         MyParAff, HorizontalAlignment.Right, VerticalAlignement.Middle)


                ' Fleche => Hauteur section (gauche)
                AddFleche(MyGr, MyPen, _
                          xt2, 0, xt2, MyBeam.HauteurOri, _
                          MyParAff, True, True)

                ' Texte => Hauteur section (gauche
                MyString = GetStringNoUnit(MyBeam.HauteurOri, Enu_TypeVariable.Dimension)
                AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                         xt2, MyBeam.HauteurOri / 2, _
                         MyParAff, HorizontalAlignment.Right, VerticalAlignement.Middle)

                '-----------------------------------------------------------
                ' Pour le mode Extremites
                '-----------------------------------------------------------
                ' Fleche => Hauteur extremité (gauche)
                xt = MyBeam.PorteeH + dRef
                xt2 = MyBeam.PorteeH + 2 * dRef + sTexteRef
                ' The right side is measured from the bottom fibre at the right end,
                ' YFibreInferieure(PorteeH), and every height there is offset by yt, so that end
                ' need not sit at y = 0. The columns mirror the left side outward: inner at
                ' PorteeH + dRef, outer at PorteeH + 2·dRef + sTexteRef, with left-aligned labels.
                ' This side uses the Ext heights where the left side uses the Ori ones.
                yt = MyBeam.YFibreInferieure(MyBeam.PorteeH)
                AddFleche(MyGr, MyPen, _
                          xt, yt, xt, yt + MyBeam.HMembInfExt, _
                          MyParAff, True, True)

                ' Fleche => Hauteur extremité (droit)
                AddFleche(MyGr, MyPen, _
                          xt, yt + MyBeam.HauteurExt, xt, yt + MyBeam.HMembInfExt, _
                          MyParAff, True, True)

                ' Ligne => Base
                AddLigne(MyGr, MyPen, _
                         xt2 + dRef / 2, yt, xt - dRef / 2, yt, _
                         MyParAff)

                ' Ligne => HMembInfExt
                AddLigne(MyGr, MyPen, _
                         xt - dRef / 2, yt + MyBeam.HMembInfExt, xt + dRef / 2, yt + MyBeam.HMembInfExt, _
                         MyParAff)

                ' Ligne => HauteurExt
                AddLigne(MyGr, MyPen, _
                         xt2 + dRef / 2, yt + MyBeam.HauteurExt, xt - dRef / 2, yt + MyBeam.HauteurExt, _
                         MyParAff)

                ' Texte => Hauteur extremité (gauche)
                MyString = GetStringNoUnit(MyBeam.HMembInfExt, Enu_TypeVariable.Dimension)
                AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                         xt, yt + MyBeam.HMembInfExt / 2, _
                         MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)

                ' Texte => Hauteur extremité (droit)
                MyString = GetStringNoUnit(MyBeam.HauteurExt - MyBeam.HMembInfExt, Enu_TypeVariable.Dimension)
                AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                         xt, yt + MyBeam.HMembInfExt + (MyBeam.HauteurExt - MyBeam.HMembInfExt) / 2, _
                         MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)


                ' Fleche => Hauteur section (gauche)
                AddFleche(MyGr, MyPen, _
                          xt2, yt, xt2, yt + MyBeam.HauteurExt, _
                          MyParAff, True, True)

                ' Texte => Hauteur section (gauche
                MyString = GetStringNoUnit(MyBeam.HauteurExt, Enu_TypeVariable.Dimension)
                AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                         xt2, yt + MyBeam.HauteurExt / 2, _
                         MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)


            ' For a double slope, the left side is a single arrow for HauteurOri, and the right column splits
            ' HauteurOri at HMembInfOri. Both ends use Ori values here; HauteurExt is used only
            ' for the mid-span mark.
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente

                ' Fleche => Hauteur extremité
                xt = -dRef
                AddFleche(MyGr, MyPen, _
                          xt, 0, xt, MyBeam.HauteurOri, _
                           MyParAff, True, True)

                ' Ligne => Base
                AddLigne(MyGr, MyPen, _
                         xt - dRef / 2, 0, xt + dRef / 2, 0, _
                         MyParAff)

                ' Ligne => Top
                AddLigne(MyGr, MyPen, _
                         xt - dRef / 2, MyBeam.HauteurOri, xt + dRef / 2, MyBeam.HauteurOri, _
                         MyParAff)

                ' Texte => Hauteur extremité
                MyString = GetStringNoUnit(MyBeam.HauteurOri, Enu_TypeVariable.Dimension)
                AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                         xt, MyBeam.HauteurOri / 2, _
                         MyParAff, HorizontalAlignment.Right, VerticalAlignement.Middle)

                ' Cotations d'Extrémités
                xt = MyBeam.PorteeH + dRef

                ' Fleche => Hauteur premier Diam
                AddFleche(MyGr, MyPen, _
                          xt, 0, xt, MyBeam.HMembInfOri, _
                          MyParAff, True, True)

                ' Fleche => Hauteur sous membrure sup
                AddFleche(MyGr, MyPen, _
                          xt, MyBeam.HauteurOri, xt, MyBeam.HMembInfOri, _
                          MyParAff, True, True)

                ' Ligne => Base
                AddLigne(MyGr, MyPen, _
                         xt - dRef / 2, 0, xt + dRef / 2, 0, _
                         MyParAff)

                ' Ligne => HCalibPtDep
                AddLigne(MyGr, MyPen, _
                         xt - dRef / 2, MyBeam.HMembInfOri, xt + dRef / 2, MyBeam.HMembInfOri, _
                         MyParAff)

                ' Ligne => HRive
                AddLigne(MyGr, MyPen, _
                         xt - dRef / 2, MyBeam.HauteurOri, xt + dRef / 2, MyBeam.HauteurOri, _
                         MyParAff)

                ' Texte => Hauteur premier Diam
                MyString = GetStringNoUnit(MyBeam.HMembInfOri, Enu_TypeVariable.Dimension)
                AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                         xt, MyBeam.HMembInfOri / 2, _
                         MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)

                ' Texte => Hauteur sous membrure sup
                MyString = GetStringNoUnit(MyBeam.HauteurOri - MyBeam.HMembInfOri, Enu_TypeVariable.Dimension)
                AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                         xt, MyBeam.HMembInfOri + (MyBeam.HauteurOri - MyBeam.HMembInfOri) / 2, _
                         MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)

                ' Cotation de Fleche Maximale dans le Centre de la Poutre
                xt = MyBeam.PorteeH / 2
                ' At mid-span two short arrows, each dRef long, stand outside the section: one
                ' from HauteurExt out to HauteurExt + dRef, one from 0 out to -dRef. They pass
                ' False as the last flag, unlike the end arrows. A leader runs dRef to the right
                ' from the top arrow's outer end, and the HauteurExt label is left-aligned at its
                ' end. Example: PorteeH 6000, HauteurExt 700 and dRef 50 put the arrows at x 3000
                ' and the leader from (3000, 750) to (3050, 750).
                yt = MyBeam.HauteurExt + dRef
                AddFleche(MyGr, MyPen, _
                          xt, MyBeam.HauteurExt, xt, yt, _
                          MyParAff, True, False)

                AddFleche(MyGr, MyPen, _
                          xt, 0, xt, -dRef, _
                          MyParAff, True, False)

                AddLigne(MyGr, MyPen, xt, yt, xt + dRef, yt, MyParAff)

                ' Texte => Hauteur au centre
                MyString = GetStringNoUnit(MyBeam.HauteurExt, Enu_TypeVariable.Dimension)
                AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                         xt + dRef, yt, _
                         MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)

        End Select

    End Sub

    ''' <summary>
    ''' Labels opening diameters inside the openings, with two short diagonal arrows and the value
    ''' centred at (xPos, yPos). It needs more than one opening; with one, nothing is drawn. By
    ''' default only the first opening is labelled. For single and double slopes every opening is labelled when
    ''' the first and last diameters differ; openings in between are not compared.
    ''' </summary>
    Private Sub DrawCotationsDiametreOuvertures(ByVal MyGr As System.Drawing.Graphics, ByVal MyBeam As Cls_Beam, ByVal MyParAff As strAffichage,
                                ByVal MyFont As Font,
                                ByVal MyPen As Pen, ByVal MyPenBrush As SolidBrush)
        ' S'il y a plus d'une ouverture
        If MyBeam.Ouvertures.Count > 1 Then
            Dim MyString As String
            Dim lSame As Boolean

            lSame = True
            Select Case MyBeam.Type
                Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente, Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                    If MyBeam.Ouvertures(0).Diametre <> MyBeam.Ouvertures(MyBeam.Ouvertures.Count - 1).Diametre Then
                        lSame = False
                    End If
            End Select

            ' sqrt(2)/2 ≈ 0.7071 is the cosine of 45°, used to place points on the 45° diagonal of
            ' each opening.
            Dim Phi As Single = CSng(System.Math.Sqrt(2) / 2)

            ' on boucle que sur la 1ere ouverture sauf si elles sont différentes les unes des autres
            '-------------------------------------------------------------
            ' Recuperation des dimensions
            Dim nMin As Integer = 0
            Dim nMax As Integer = 0
            ' nMax = 0 makes the loop below run once, for opening 0 only.
            If lSame = True Then
                nMax = 0
            Else
                nMax = MyBeam.Ouvertures.Count - 1
            End If


            ' This is the gap kept free around the centred label, measured per axis: the height of
            ' "X" in MyFont, times Phi, divided by 2·MyParAff.CRed. Example: height 14 and CRed 2
            ' give 14 × 0.7071 / 4 ≈ 2.47.
            Dim deltaDim As Single = (MyGr.MeasureString("X", MyFont).Height * Phi) / (2 * MyParAff.CRed)

            For i As Integer = nMin To nMax

                ' Calcul des coordonnees debut et fin de l'annotation
                Dim Diam As Single = (MyBeam.Ouvertures(i).Diametre / 2) * Phi
                ' Diam above is the per-axis offset of the circle's 45° point. Example: Diametre
                ' 400 gives radius 200 and an offset of 141.4, so (xP ± 141.4, yP ± 141.4) lies on
                ' the edge of the opening.
                Dim xP As Single = MyBeam.Ouvertures(i).xPos
                Dim yP As Single = MyBeam.Ouvertures(i).yPos

                MyString = GetStringNoUnit(MyBeam.Ouvertures(i).Diametre, Enu_TypeVariable.Dimension)

                ' Each arrow runs from an edge point inward to deltaDim from the centre, on
                ' opposite ends of the same diagonal. Both pass False as the last flag, like the
                ' mid-span marks.
                AddFleche(MyGr, MyPen, _
                          xP - Diam, yP - Diam, xP - deltaDim, yP - deltaDim, _
                          MyParAff, True, False)

                AddFleche(MyGr, MyPen, _
                          xP + Diam, yP + Diam, xP + deltaDim, yP + deltaDim, _
                          MyParAff, True, False)

                ' Texte => Diametre Ouverture(i)
                AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                         xP, yP, _
                         MyParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Entry point for all dimensions of one beam drawing. It draws the overall span, then the
    ''' opening row, then the end heights, then the diameter labels, in that order. dRef sets row
    ''' spacing and tick size, sTexteRef the room left for text between the single-slope height columns, and
    ''' y0Ref the height the horizontal rows are offset from.
    ''' </summary>
    Private Sub DrawCotations(ByVal MyGr As System.Drawing.Graphics, ByVal MyBeam As Cls_Beam, ByVal MyParAff As strAffichage,
                                ByVal MyFont As Font, _
                                ByVal dRef As Single, ByVal sTexteRef As Single, ByVal y0Ref As Single)
        ' One black pen 0.75 wide and one brush are created here and passed to every sub-method.
        ' The sub-methods only borrow them and never dispose them.
        Dim MyPen As New System.Drawing.Pen(Color.Black, 0.75)
        Dim MyPenBrush As New SolidBrush(Color.Black)
        ' The overall span line sits at ytransgauche, three dRef from y0Ref and beyond the opening
        ' row at y0Ref - dRef. The two extension lines, from y0Ref - dRef/2 to ytransgauche -
        ' dRef/2, cross both rows. Example: dRef 50 and y0Ref 0 put the opening row at -50, the
        ' span line at -150, and the extension lines from -25 to -175.
        Dim MyString As String

        ' Ligne joignant le Bord Gauche et Bord Droit
        '----------------------------------------
        ' Recuperation des dimensions
        Dim ytransgauche As Single = y0Ref - 3 * dRef

        ' Cotation => PorteeH Generale
        AddFleche(MyGr, MyPen, _
                  0, ytransgauche, MyBeam.PorteeH, ytransgauche, _
                  MyParAff, True, True)

        ' Bord Gauche
        ' Ligne => Bord gauche (barre petite verticale) ----------------------
        AddLigne(MyGr, MyPen, _
                 0, y0Ref - dRef / 2, 0, ytransgauche - dRef / 2, _
                 MyParAff)

        ' Bord Droit
        ' Ligne => Bord droit (barre petite verticale) ----------------------
        AddLigne(MyGr, MyPen, _
                 MyBeam.PorteeH, y0Ref - dRef / 2, MyBeam.PorteeH, ytransgauche - dRef / 2, _
                 MyParAff)

        ' Texte => Portée H textuel
        MyString = GetStringNoUnit(MyBeam.PorteeH, Enu_TypeVariable.Dimension)
        AddTexte(MyGr, MyPenBrush, MyString, MyFont, _
                 MyBeam.PorteeH / 2, ytransgauche, _
                 MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)


        ' The opening row is drawn only for two or more openings. IsolatedWebOpening beams get the
        ' width-based row; every other Decoupe gets the diameter-based row.
        If MyBeam.Ouvertures.Count > 1 Then
            '-----------------------------------------------------------
            ' Pour le mode horizontal
            '-----------------------------------------------------------
            ' Cotations des 2 1er diametres
            If MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening Then
                DrawCotationsLWO(MyGr, MyBeam, MyParAff, MyFont, MyPen, MyPenBrush, dRef, y0Ref)
            Else
                DrawCotationsPostCellulaire(MyGr, MyBeam, MyParAff, MyFont, MyPen, MyPenBrush, dRef, y0Ref)
            End If
        End If

        '-----------------------------------------------------------
        ' Pour le mode horizontal
        '-----------------------------------------------------------
        ' Cotations d'Extrémités
        DrawCotationsHauteursExtremites(MyGr, MyBeam, MyParAff, MyFont, MyPen, MyPenBrush, dRef, sTexteRef, y0Ref)


        ' Diametres des ouvertures
        If MyBeam.Decoupe <> Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening Then
            ' Heights are drawn for every beam. Diameter labels are skipped for
            ' IsolatedWebOpening, whose openings are dimensioned by width in the row above.
            DrawCotationsDiametreOuvertures(MyGr, MyBeam, MyParAff, MyFont, MyPen, MyPenBrush)
        End If

        ' Disposed only after all sub-methods have returned, because they drew with these same
        ' objects.
        MyPen.Dispose()
        MyPenBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Switches the dimensions on or off. Invalidate only marks img_Main for repainting; nothing is
    ''' drawn in this handler.
    ''' </summary>
    Private Sub Btn_Cotations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cotations.Click
        Me.lCotations = Not Me.lCotations

        ' Keeps the toolbar button's checked look in step with the flag just flipped.
        Btn_Cotations.Checked = Me.lCotations

        Me.img_Main.Invalidate()

    End Sub


End Class
