Option Strict Off
Option Explicit On
Imports System.Math

Partial Module Mod_NoteDeCalcul
    '====> Variables utilisées dans l'écriture de la note de calcul
    '===> Déclarations des blocs de mots contenus dans les prochains dictionnaires #HMH31_NDC

    ''' <summary>
    ''' Prints the geometry of isolated web openings: a title, then either a no-opening message or
    ''' one table row per opening. The legend lines are printed in both cases. Beams with any other
    ''' cut type print nothing.
    ''' </summary>
    Private Sub EditeOuverturesLWO(ByVal MyBeam As Cls_Beam)
        '===> Cette procédure imprime les caractéristiques des ouvertures de la poutre
        If Not MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening Then GoTo Finish

        ' Column widths of the opening table. The header merges columns 1 and 2 (x1 and x2) and
        ' columns 5 and 6 (dimensions), so a header row has five cells while data rows have six or
        ' seven.
        Dim tabSupp(0 To 6) As Single
        Dim i, j, a As Integer
        Dim yDim, MyxPos As Double

        '===> Dimension des colonnes du tableau des caracs géométriques des ouvertures
        tabSupp(0) = 5
        tabSupp(1) = 10
        tabSupp(2) = 10
        tabSupp(3) = 10
        tabSupp(4) = 12
        tabSupp(5) = 10
        tabSupp(6) = 10
        ' The span is kept so each opening can also be located from the other end: x2 = span - x1.
        ' With a 12 m span and an opening at 3 m, x1 = 3 and x2 = 9.
        MyxPos = MyBeam.PorteeH
        '===> colonne d'affichage des paramètres dimensionnels des ouvertures
        a = 12
        j = 9
        '===== Caractéristiques des ouvertures
        AddTitre(2, Bloc.Item("LWOOPENTITLE"))

        ' With an empty opening list only a message is printed, but the legend below is still
        ' written.
        If MyBeam.Ouvertures.Count = 0 Then
            AddLigneNDC("\T26" & Bloc.Item("LWONOOPEN"))
        Else
            ' Opens a table at a fixed offset of 15. FinTableau below closes it and must follow
            ' every row.
            AddLigneNDC("\TABLEAU 15")
            ' The header row declares 5 cells, matching the two merged pairs described in tabSupp.
            InitialiseLigne(5, HLIGNEENTETE)
            AddCellule(tabSupp(0), 0, PositionTexteInCell.Centre, "") 'N° de l'ouverture
            AddCelluleFond(tabSupp(1) + tabSupp(2), 15, PositionTexteInCell.Centre, Bloc.Item("LWOOLOC") & " (" & tabUnitLongueur(indUnitNDCLongueur) & ")") 'xPos
            AddCelluleFond(tabSupp(3), 15, PositionTexteInCell.Centre, "e (" & tabUnitLongueur(indUnitNDCDimensions) & ")") 'yPos
            AddCelluleFond(tabSupp(4), 15, PositionTexteInCell.Centre, Bloc.Item("LWOOSHAPE")) 'Shape 
            AddCelluleFond(tabSupp(5) + tabSupp(6), 15, PositionTexteInCell.Centre, Bloc.Item("LWOODIM") & " (" & tabUnitLongueur(indUnitNDCDimensions) & ")") 'Dimensions

            For i = 0 To MyBeam.Ouvertures.Count - 1
                ' Eccentricity e is the opening's yPos measured from mid-height of the upper
                ' section. With yPos = 300 and Ht = 500, e = 300 - 250 = 50.
                yDim = MyBeam.Ouvertures(i).yPos - MyBeam.SectionSup.Ht / 2
                ' The cell count declared for the row must match the cells added below. Circular
                ' openings use 6 cells because the diameter spans both dimension columns;
                ' rectangular openings use 7 because a and h get separate cells.
                Select Case MyBeam.Ouvertures(i).Shape
                    Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                        InitialiseLigne(6, HLIGNE)
                    Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                        InitialiseLigne(7, HLIGNE)
                End Select

                ' Openings are numbered from 1 in the report, although the list is indexed from 0.
                AddCelluleFond(tabSupp(0), 15, 0, (i + 1).ToString) 'N° de l'ouverture
                AddCellule(tabSupp(1), j, PositionTexteInCell.Centre, "x\-1\= = " & GetStringInUnit(MyBeam.Ouvertures(i).xPos, Enu_TypeVariable.LongueurNDC, 4, 3, False)) 'xPos
                ' Distance from the far end of the span, using the span stored before the loop.
                AddCellule(tabSupp(2), 8, PositionTexteInCell.Centre, "x\-2\= = " & GetStringInUnit(MyxPos - MyBeam.Ouvertures(i).xPos, Enu_TypeVariable.LongueurNDC, 4, 3, False)) 'xPos
                ' The eccentricity is formatted with the dimension unit, not the span length unit
                ' used for x1 and x2.
                AddCellule(tabSupp(3), j, PositionTexteInCell.Centre, GetStringInUnit(yDim, Enu_TypeVariable.DimensionNDC, 4, 3, False)) 'yPos
                Select Case MyBeam.Ouvertures(i).Shape
                    Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                        AddCellule(tabSupp(4), j, PositionTexteInCell.Gauche, Bloc.Item("LWOOCIRCULAR")) 'Shape 
                        ' A circular opening shows only its diameter, taken from Hauteur, in one
                        ' cell as wide as columns 5 and 6 together.
                        AddCellule(tabSupp(5) + tabSupp(6), j + 4, PositionTexteInCell.Gauche, "\Sf\s = " & GetStringInUnit(MyBeam.Ouvertures(i).Hauteur, Enu_TypeVariable.DimensionNDC, 4, 3, False)) 'Dimensions
                    Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                        AddCellule(tabSupp(4), j, PositionTexteInCell.Gauche, Bloc.Item("LWOORECTANGULAR")) 'Shape 
                        ' A rectangular opening prints its length a from Largeur and its height h
                        ' from Hauteur in two separate cells.
                        AddCellule(tabSupp(5), j, PositionTexteInCell.Gauche, "a = " & GetStringInUnit(MyBeam.Ouvertures(i).Largeur, Enu_TypeVariable.DimensionNDC, 4, 3, False)) 'Dimensions
                        AddCellule(tabSupp(6), a, PositionTexteInCell.Gauche, "h = " & GetStringInUnit(MyBeam.Ouvertures(i).Hauteur, Enu_TypeVariable.DimensionNDC, 4, 3, False)) 'Dimensions
                End Select
            Next i
            FinTableau()
        End If
        ' Legend for the symbols used in the table: x1, x2, e, a, h and the diameter symbol. It is
        ' written whether or not any opening exists.
        AddLigneNDC("\T16\I" & Bloc.Item("LWOONOTES") & ":" & "\T26x\-1\= : \T30" & Bloc.Item("LWOOLOCAX1") & "\i") '#HMH31_NDC
        AddLigneNDC("\T26\Ix\-2\= : \T30" & Bloc.Item("LWOOLOCAX2") & "\i") '#HMH31_NDC
        AddLigneNDC("\T26\Ie : \T30" & Bloc.Item("LWOOEXC") & "\i") '#HMH31_NDC
        AddLigneNDC("\T26\Ia : \T30" & Bloc.Item("LWOOLENGTH") & "\i") '#HMH31_NDC
        AddLigneNDC("\T26\Ih : \T30" & Bloc.Item("LWOOHEIGHT") & "\i") '#HMH31_NDC
        AddLigneNDC("\T26\I\Sf\s : \T30" & Bloc.Item("LWOODIA") & "\i") '#HMH31_NDC

Finish:
    End Sub

    ''' <summary>
    ''' Prints the plastic resistances of a composite beam at each opening under full shear
    ''' connection. For Mixte2 beams, each circular opening gets an extra shaded row computed
    ''' separately. The whole section is skipped for non-composite beams, when internal forces are
    ''' not requested, or at the two shortest detail levels.
    ''' </summary>
    Private Sub EditionSectionsPlastiquesOuvertureMixtes(ByVal MyBeam As Cls_Beam)
        '===> impression des sections plastiques dans les ouvertures pour les poutres mixtes

        Dim MrdDalleeOuv(), NrdTopDalle(), NrdBotDalle(), NrdDalleOuv(), zANAOuv(), NrdAcierOuv(), FBetonOuv(), FConnexionOuv(), LDalleOuv() As Double
        Dim MrdDalleeOuvCIrc(), NrdTopDalleOuvCirc(), NrdBotDalleOuvCirc(), NrdDalleOuvCirc(), zANAOuvCIrc(), NrdAcierOuvCIrc(), FBetonOuvCirc(), FConnexionOuvCirc() As Double
        Dim i As Integer
        Dim LargColImp() As Single
        Dim lLWO As Boolean
        Dim lIntermédiaire As Boolean
        Dim LargCumul As Single
        Dim NbCol As Integer

        ' Any one of the three tests below is enough to suppress the section.
        Dim lIgnoreLesOuvertures As Boolean = False

        If Not MyBeam.lMNVInternes Then lIgnoreLesOuvertures = True
        If Not (MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Or MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte) Then lIgnoreLesOuvertures = True
        If InfoACB.DetailNDC = Enum_NiveauDetailNDC.UltraSynthese Or InfoACB.DetailNDC = Enum_NiveauDetailNDC.DessinPoutre Then lIgnoreLesOuvertures = True

        '====> Paramètres de la note de calcul
        If lIgnoreLesOuvertures Then Exit Sub

        '====> Colonnes sans local industriel
        Dim tabSupp() As Single = New Single(0 To 10 - 1) {7, 7, 9, 9, 9, 9, 9, 9, 9, 9}
        '====> Colonnes avec local industriel 
        Dim tabSuppWithLocal() As Single = New Single(0 To 11 - 1) {6, 7, 8, 8, 8, 8, 8, 8, 8, 8, 8}

        ' Mixte2 beams use the 11-column layout, which adds an F_Steel column. Other composite
        ' beams use the 10-column layout, where the single steel resistance is printed once above
        ' the table instead.
        lLWO = MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte
        lIntermédiaire = False

        '====> MOments résitants plastiques dans les ouvertures avec conection complête
        Call MomentsPlastiquesOuverturesMixtesNDC(MyBeam, True, False, False, _
                                                  MrdDalleeOuv, NrdTopDalle, NrdBotDalle, NrdDalleOuv, zANAOuv, _
                                                  NrdAcierOuv, FBetonOuv, FConnexionOuv, LDalleOuv)

        '====> MOments résitants plastiques dans les ouvertures circulaires avec conection complête
        If lLWO AndAlso MyBeam.HasOuvertureCirculaire() Then
            Call MomentsPlastiquesOuverturesMixtesNDC(MyBeam, True, False, True, _
                                                      MrdDalleeOuvCIrc, NrdTopDalleOuvCirc, NrdBotDalleOuvCirc, NrdDalleOuvCirc, zANAOuvCIrc, _
                                                      NrdAcierOuvCIrc, FBetonOuvCirc, FConnexionOuvCirc, LDalleOuv)
        End If

        ' The layout chosen here sets both NbCol and the width array. Header and rows must receive
        ' the same pair, or cell counts will not match.
        If lLWO Then
            NbCol = 11
            ReDim LargColImp(0 To NbCol - 1)
            LargColImp = tabSuppWithLocal
        Else
            NbCol = 10
            LargColImp = tabSupp
        End If

        ' The total width is used to centre the table. The 10-column widths sum to 86 and the
        ' 11-column widths to 85.
        LargCumul = 0
        For i = 0 To UBound(LargColImp)
            LargCumul += LargColImp(i)
        Next

        Call SautePage()

        AddTitre(2, BlocInter.Item("MPLNETSECCOM")) '"Sections plastiques de résistance nette des ouvertures en acier ( déduction de la section en béton du bac )")

        ' Without the F_Steel column, the steel resistance of the first opening is printed once
        ' before the table.
        If Not lLWO Then
            AddLigneNDC("\T15" & BlocInter.Item("PLSTEELRESIST") & " : F\-" & BlocInter.Item("PLSTEEL") & "\= = " & GetStringInUnit(NrdAcierOuv(0), Enu_TypeVariable.Force, 4, 3, True))
            Call SauteLigne()
        End If

        '===> Mise en page de l'entête
        Call EnteteTableauSectionPlastiqueMixte(HLIGNEENTETE, NbCol, LargColImp, LargCumul, lLWO)

        '===> Impression des sections plastiques mixtes
        For i = 0 To MyBeam.Ouvertures.Count - 1
            '===> Impression ligne tableau
            If nbLignes > 56 Then
                FinTableau()
                SautePage()
                Call EnteteTableauSectionPlastiqueMixte(HLIGNEENTETE, NbCol, LargColImp, LargCumul, lLWO)
            End If
            Call LigneTableauSectionPlastiqueMixte(HLIGNE, NbCol, False, _
                                                   LargColImp, LargCumul, lLWO, i + 1, MyBeam.Ouvertures(i).xPos, NrdAcierOuv(i), FBetonOuv(i), FConnexionOuv(i), zANAOuv(i), LDalleOuv(i), _
                                                   MrdDalleeOuv(i), NrdDalleOuv(i), NrdTopDalle(i), NrdBotDalle(i))

            ' The extra shaded row reuses the same opening number and x. Setting lIntermédiaire
            ' makes the notes below explain the gray cells.
            If lLWO And MyBeam.Ouvertures(i).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE Then
                lIntermédiaire = True
                Call LigneTableauSectionPlastiqueMixte(HLIGNE, NbCol, True, _
                                                       LargColImp, LargCumul, lLWO, i + 1, MyBeam.Ouvertures(i).xPos, NrdAcierOuvCIrc(i), FBetonOuvCirc(i), FConnexionOuvCirc(i), zANAOuvCIrc(i), LDalleOuv(i), _
                                                       MrdDalleeOuvCIrc(i), NrdDalleOuvCirc(i), NrdTopDalleOuvCirc(i), NrdBotDalleOuvCirc(i))
            End If
        Next

        FinTableau()
        ' Two-line notes when shaded rows were printed, otherwise a single note about z.
        If lIntermédiaire Then
            AddLigneNDC("\T10\I" & BlocInter.Item("PLNOTES") & " : \T20" & BlocInter.Item("PLZPNA")) '"z la coordonnée du PNA mesurée à partir de l'axe de la section transversale")
            AddLigneNDC("\T20" & BlocInter.Item("PLGRAYCELLS") & "\i")
        Else
            AddLigneNDC("\T10\I" & BlocInter.Item("PLNOTE") & " : " & BlocInter.Item("PLZPNA") & "\i") '"Note : z la coordonnée du PNA mesurée à partir de l'axe de la section transversale")
        End If

    End Sub

    ''' <summary>
    ''' Adds one row of the plastic resistance table. Its column order must match
    ''' EnteteTableauSectionPlastiqueMixte: number, x, slab length, slab force, F_Steel (Mixte2
    ''' only), connection force, z of the PNA, MRd, top and bottom forces, slab force. A shaded row
    ''' (lFond) uses AddCelluleFond with ACpl as its second argument; a plain row uses AddCellule
    ''' with A1.
    ''' </summary>
    Private Sub LigneTableauSectionPlastiqueMixte(ByVal HLigne As Single, ByVal NCol As Integer, _
                                                  ByVal lFond As Boolean, ByVal LargCol() As Single, ByVal LargCum As Single, ByVal lLWO As Boolean, _
                                                  ByVal Indice As Integer, ByVal xPos As Double, ByVal FAcier As Double, _
                                                  ByVal FBeton As Double, ByVal RConnex As Double, ByVal zANP As Double, _
                                                  ByVal LDalle As Double, _
                                                  ByVal MRd As Double, ByVal NRdDalle As Double, _
                                                  ByVal NRdSup As Double, ByVal NRdInf As Double)

        '===> Impression sort d'une ligne traduisant les sections plastiques dans les ouvertures
        Dim A0 As Integer = 5
        Dim A1 As Integer = 4
        ' ACpl works out to 7, against 4 for plain cells.
        Dim ACpl As Integer = A0 + 2

        Dim i As Integer

        ' The row is built with the same cell count and total width as the header, so the cells
        ' line up under the headings.
        InitialiseLigne(NCol, HLigne, LargCum, False, False, True)

        AddCellule(LargCol(0), A0, PositionTexteInCell.Centre, Indice) 'N° de l'ouverture
        AddCellule(LargCol(1), A1, PositionTexteInCell.Centre, GetStringInUnit(xPos, Enu_TypeVariable.Longueur, 4, 3, False))

        AddCellule(LargCol(2), A1, PositionTexteInCell.Centre, GetStringInUnit(LDalle, Enu_TypeVariable.Longueur, 4, 3, False))

        AddCellule(LargCol(3), A1, PositionTexteInCell.Centre, GetStringInUnit(FBeton, Enu_TypeVariable.Force, 4, 3, False))

        ' i counts the cells already placed. It moves to 4 when the F_Steel cell is added.
        i = 3
        If lLWO Then
            ' For Mixte2 beams the steel force fills its own cell, shaded or plain according to
            ' lFond.
            If lFond Then
                AddCelluleFond(LargCol(4), ACpl, PositionTexteInCell.Centre, GetStringInUnit(FAcier, Enu_TypeVariable.Force, 4, 3, False))
                i = 4
            Else
                AddCellule(LargCol(4), A1, PositionTexteInCell.Centre, GetStringInUnit(FAcier, Enu_TypeVariable.Force, 4, 3, False))
                i = 4
            End If
        End If

        ' The shaded branch and the plain branch print the same six values in the same order. Only
        ' the cell call and its second argument differ.
        If lFond Then
            i += 1
            AddCelluleFond(LargCol(4), ACpl, PositionTexteInCell.Centre, GetStringInUnit(RConnex, Enu_TypeVariable.Force, 4, 3, False))
            i += 1
            AddCelluleFond(LargCol(5), ACpl, PositionTexteInCell.Centre, GetStringInUnit(zANP, Enu_TypeVariable.Dimension, 4, 3, False))
            i += 1
            AddCelluleFond(LargCol(6), ACpl, PositionTexteInCell.Centre, GetStringInUnit(MRd, Enu_TypeVariable.Moment, 4, 3, False))

            i += 1
            AddCelluleFond(LargCol(7), ACpl, PositionTexteInCell.Centre, GetStringInUnit(NRdSup, Enu_TypeVariable.Force, 4, 3, False))
            i += 1
            AddCelluleFond(LargCol(8), ACpl, PositionTexteInCell.Centre, GetStringInUnit(NRdInf, Enu_TypeVariable.Force, 4, 3, False))
            i += 1
            AddCelluleFond(LargCol(9), ACpl, PositionTexteInCell.Centre, GetStringInUnit(NRdDalle, Enu_TypeVariable.Force, 4, 3, False))


        Else
            i += 1
            AddCellule(LargCol(4), A1, PositionTexteInCell.Centre, GetStringInUnit(RConnex, Enu_TypeVariable.Force, 4, 3, False))
            i += 1
            AddCellule(LargCol(5), A1, PositionTexteInCell.Centre, GetStringInUnit(zANP, Enu_TypeVariable.Dimension, 4, 3, False))
            i += 1
            AddCellule(LargCol(6), A1, PositionTexteInCell.Centre, GetStringInUnit(MRd, Enu_TypeVariable.Moment, 4, 3, False))

            i += 1
            AddCellule(LargCol(7), A1, PositionTexteInCell.Centre, GetStringInUnit(NRdSup, Enu_TypeVariable.Force, 4, 3, False))
            i += 1
            AddCellule(LargCol(8), A1, PositionTexteInCell.Centre, GetStringInUnit(NRdInf, Enu_TypeVariable.Force, 4, 3, False))
            i += 1
            AddCellule(LargCol(9), A1, PositionTexteInCell.Centre, GetStringInUnit(NRdDalle, Enu_TypeVariable.Force, 4, 3, False))

        End If

    End Sub

    ''' <summary>
    ''' Writes a two-row header: symbol names on the first row, units on the second. When lLWO adds
    ''' F_Steel, i moves to 4 so every later column shifts one place right.
    ''' </summary>
    Private Sub EnteteTableauSectionPlastiqueMixte(ByVal HLigneEntete As Single, ByVal NCol As Integer, ByVal LargCol() As Single, ByVal LargCum As Single, ByVal lLWO As Boolean)

        '===> Impression de l'entête du tableau
        Dim A0 As Short = 5
        Dim A1 As Short = 4
        Dim i As Integer

        ' The table offset centres the layout in a width of 100. For 86 the offset is (100 - 86) /
        ' 2 = 7; for 85 it is 7.5, which CInt rounds to even, giving 8.
        AddLigneNDC("\TABLEAU " & CInt((100 - LargCum) / 2)) '#HMH31_NDC


        ' First header row: column names.
        InitialiseLigne(NCol, HLigneEntete, LargCum, True, True, False)
        AddCellule(LargCol(0), A0, PositionTexteInCell.Centre, BlocInter.Item("PLOPENING")) 'N° de l'ouverture
        AddCellule(LargCol(1), A1, PositionTexteInCell.Centre, "x") 'Coordonnés x 
        AddCellule(LargCol(2), A1, PositionTexteInCell.Centre, "L\-" & BlocInter.Item("PLCONCRETE") & "\=")
        AddCellule(LargCol(3), A1, PositionTexteInCell.Centre, "F\-" & BlocInter.Item("PLSLAB") & "\=")

        ' i marks the last column filled; each heading after it goes to LargCol(i + 1).
        i = 3

        If lLWO Then
            AddCellule(LargCol(4), A1, PositionTexteInCell.Centre, "F\-Steel\=") 'Resistance partielle melange acier + noyau beton
            i = 4
        End If

        i += 1
        AddCellule(LargCol(i), A1, PositionTexteInCell.Centre, "F\-Connec\=") 'Resistance connexion de l'ame de l'ouverture
        i += 1
        AddCellule(LargCol(i), A1, PositionTexteInCell.Centre, "z\-PNA\=") 'Coordonnés verticale du PNA par rapport au centre de la section acier
        i += 1
        AddCellule(LargCol(i), A1, PositionTexteInCell.Centre, "M\-Rd\=")

        i += 1
        AddCellule(LargCol(i), A1, PositionTexteInCell.Centre, "N\-m,top\=")
        i += 1
        AddCellule(LargCol(i), A1, PositionTexteInCell.Centre, "N\-m,bot\=")
        i += 1
        AddCellule(LargCol(i), A1, PositionTexteInCell.Centre, "N\-" & BlocInter.Item("PLSLAB") & "\=")

        ' Second header row: units, following the same column shift as the names.
        InitialiseLigne(NCol, HLigneEntete, LargCum, True, False, True)
        AddCellule(LargCol(0), A0, PositionTexteInCell.Centre, "") 'N° de l'ouverture
        ' x and the slab length use the length unit, while z on the PNA uses the dimension unit.
        AddCellule(LargCol(1), A1, PositionTexteInCell.Centre, "(" & tabUnitLongueur(indUnitLongueur) & ")")
        AddCellule(LargCol(2), A1, PositionTexteInCell.Centre, "(" & tabUnitLongueur(indUnitLongueur) & ")")

        AddCellule(LargCol(3), A1, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")

        i = 3

        If lLWO Then
            AddCellule(LargCol(4), A1, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
            i = 4
        End If

        i += 1
        AddCellule(LargCol(i), A1, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
        i += 1
        AddCellule(LargCol(i), A1, PositionTexteInCell.Centre, "(" & tabUnitLongueur(indUnitDimensions) & ")")
        i += 1
        ' The moment unit is built by joining the force unit and the length unit, for example kN
        ' followed by m.
        AddCellule(LargCol(i), A1, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & tabUnitLongueur(indUnitLongueur) & ")")

        i += 1
        AddCellule(LargCol(i), A1, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
        i += 1
        AddCellule(LargCol(i), A1, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
        i += 1
        AddCellule(LargCol(i), A1, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")

    End Sub

    ''' <summary>
    ''' Prints the internal moments, shear and normal forces. It covers the elementary load cases
    ''' first, then ULS combinations, construction combinations for unpropped composite beams, and
    ''' fire combinations for Rectangulaire and Mixte beams. It runs only when internal forces are
    ''' requested and the detail level is Complete, Synthese or Detaillee.
    ''' </summary>
    Private Sub EditionMNVInternes(ByVal MyBeam As Cls_Beam)
        '===> Résistance des ouvertures

        Dim UniteX As Double
        Dim EnumX As String
        Dim lCourbe As Boolean
        ' Filled by ChargementsDefinis before use. It tells the combination routines which
        ' elementary cases are defined.
        Dim lCombiDefinies() As Boolean = New Boolean(0 To 0) {False}
        Dim NomsCharges(0 To 2) As String
        Dim i As Integer
        Dim DetailNDC As Boolean
        Dim RayonCourbe As Double
        Dim AngleDeCourbe As Double
        '#HMH31_NDC
        Dim lBoolTemp As Boolean
        Dim lBoolTemp2 As Boolean
        Dim NbCasMrd As Integer

        ' Both this flag and lMNVInternes must hold. Otherwise the procedure ends without
        ' printing.
        DetailNDC = (InfoACB.DetailNDC = Enum_NiveauDetailNDC.Complete Or InfoACB.DetailNDC = Enum_NiveauDetailNDC.Synthese Or InfoACB.DetailNDC = Enum_NiveauDetailNDC.Detaillee)

        If MyBeam.lMNVInternes And DetailNDC Then

            Call MyBeam.ChargementsDefinis(lCombiDefinies)

            lCourbe = MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreCourbe
            RayonCourbe = MyBeam.RayCourbe
            AngleDeCourbe = MyBeam.AnglePoutreCourbe

            '#HMH31_NDC
            NomsCharges(0) = BlocCharges.Item("PERMANENTL")
            NomsCharges(1) = BlocCharges.Item("LIVELOAD") & " 1"
            NomsCharges(2) = BlocCharges.Item("LIVELOAD") & " 2"

            SautePage()

            AddTitre(1, BlocInter.Item("MNV").ToUpper) '"MOMENTS NORMAUX VERTICAUX")
            ' Computes the scale factor and format for x positions once. They are then passed to
            ' every elementary and combined edition.
            Call PrepareGetString(Enu_TypeVariable.Longueur, 2, 1, UniteX, EnumX)

            '===> Elémentaires
            AddTitre(2, BlocInter.Item("ELEM")) 'Elementaires
            ' Cases 0 to 2 are the permanent load and the two live loads, in the order of
            ' NomsCharges.
            For i = 0 To 2
                Call EditionMNVElementaire(MyBeam, i, NomsCharges(i), UniteX, EnumX, lCourbe, RayonCourbe, AngleDeCourbe)
            Next i

            ' Only Mixte beams without propping also print case 4 (self weight) and case 3
            ' (construction). Mixte2 beams do not, although lBoolTemp2 below includes them.
            If MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreMixte And Not MyBeam.Dalle.lEtaiement Then
                Call EditionMNVElementaire(MyBeam, 4, BlocCharges.Item("SELFWEIGHT"), UniteX, EnumX, lCourbe, RayonCourbe, AngleDeCourbe)
                Call EditionMNVElementaire(MyBeam, 3, BlocCharges.Item("CONSTRUCTIONL"), UniteX, EnumX, lCourbe, RayonCourbe, AngleDeCourbe)
            End If

            '======== Etat Limite Ultime 
            lBoolTemp = MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Or MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte  '#HMG12_SH2 #HMA29
            lBoolTemp2 = lBoolTemp And Not MyBeam.Dalle.lEtaiement
            '#HMG12_SH2 :  Impression des sollicitations au ELU

            If nbLignes > 28 Then SautePage()

            If lBoolTemp2 Then
                AddTitre(2, BlocInter.Item("ULSCOMBICOMP")) '"Etat Limite Ultime - Combinaisons Complètes"))
                ' NbCasMrd is 5 when construction cases exist and 3 otherwise. It is the number of
                ' cases GetChaineCombi writes into each combination title.
                NbCasMrd = 5
            Else
                AddTitre(2, BlocInter.Item("ULSCOMBI")) '"Etat Limite Ultime"))
                NbCasMrd = 3
            End If

            Dim ReactionsElem(,) As Double
            Dim tabAvSup() As Double
            Dim tabAvInf() As Double

            ' Reactions per elementary case and shear areas are fetched once and reused for every
            ' combination below.
            Call MyBeam.GetReactionsChargesElementaires(ReactionsElem)
            Call MyBeam.GetAiresCisaillees(tabAvInf, tabAvSup)

            ' Only combinations whose rule flag is set are printed. The label joins the letter to
            ' i + 1, since + binds tighter than &, so index 0 prints as U1.
            For i = 0 To MyBeam.NombreCombinaisonsELU - 1
                If MyBeam.lCombELURules(i) Then
                    If nbLignes > 28 Then SautePage()

                    AddTitre(3, GetChaineCombi(MyBeam.CoefCombELU(i), "U" & i + 1, NbCasMrd, lCombiDefinies, MyBeam.Chargements, False))

                    ' ULS combinations combine cases 0 to 2.
                    Call EditionMNVCombinaison(MyBeam, lBoolTemp, lCombiDefinies, MyBeam.CoefCombELU(i), ReactionsElem, _
                                               0, 2, tabAvInf, tabAvSup, UniteX, EnumX, False, lCourbe, RayonCourbe, AngleDeCourbe)
                End If
            Next

            ' Checks first whether any construction combination is active, so that the title is
            ' not printed with nothing under it.
            Dim lConstrELUCOMBI As Boolean = False
            For i = 0 To MyBeam.NombreCombinaisonsELUConstruction - 1
                If MyBeam.lCombELCURules(i) Then
                    lConstrELUCOMBI = True
                End If
            Next i
            If lBoolTemp2 And lConstrELUCOMBI Then
                If nbLignes > 28 Then SautePage()
                AddTitre(2, BlocInter.Item("ULSCOMBICONS")) '"Combinaisons de Construction")
                For i = 0 To MyBeam.NombreCombinaisonsELUConstruction - 1
                    If MyBeam.lCombELCURules(i) Then
                        If nbLignes > 28 Then SautePage()
                        ' Construction labels use lowercase u, which keeps them apart from the ULS
                        ' labels U.
                        AddTitre(3, GetChaineCombi(MyBeam.CoefCombELCU(i), "u" & i + 1, NbCasMrd, lCombiDefinies, MyBeam.Chargements, False))

                        ' Construction combinations combine cases 3 to 4. They pass False for the
                        ' composite flag, so they always take the steel-only branch of
                        ' EditionMNVCombinaison.
                        Call EditionMNVCombinaison(MyBeam, False, lCombiDefinies, MyBeam.CoefCombELCU(i), ReactionsElem, _
                                                   3, 4, tabAvInf, tabAvSup, UniteX, EnumX, False, lCourbe, RayonCourbe, AngleDeCourbe)
                    End If
                Next i
            End If

            '#HMH31
            Select Case MyBeam.Type
                ' Only Rectangulaire and Mixte beams reach the fire section. Other types jump
                ' straight to Suite.
                Case Cls_Beam.Enu_TypeBeam.HauteurConstante, Cls_Beam.Enu_TypeBeam.PoutreMixte
                    'Do nothing
                Case Else
                    GoTo Suite
            End Select
            '===> Incendie
            If IlYaCombinaisonsIncendiesDefinies(MyBeam) Then
                If nbLignes > 28 Then SautePage()
                AddTitre(2, BlocInter.Item("ULSCOMBIFIRE")) '"Combinaisonsdéfinies dans le module Incendie")
                For i = 0 To MyBeam.NombreCombinaisonsFEU - 1
                    If MyBeam.lCombFeuRules(i) Then
                        If nbLignes > 28 Then SautePage()
                        AddTitre(3, GetChaineCombi(MyBeam.CoefCombFeu(i), "F" & i + 1, NbCasMrd, lCombiDefinies, MyBeam.Chargements, False))
                        ' Fire combinations reuse cases 0 to 2. With lIncendie True, the fire
                        ' partial factor for concrete is used.
                        Call EditionMNVCombinaison(MyBeam, lBoolTemp, lCombiDefinies, MyBeam.CoefCombFeu(i), ReactionsElem, _
                                                   0, 2, tabAvInf, tabAvSup, UniteX, EnumX, True, lCourbe, RayonCourbe, AngleDeCourbe)
                    End If
                Next
            End If
        End If
Suite:
    End Sub

    ''' <summary>
    ''' Prints the forces for one combination. It combines the elementary moments, shears and normal
    ''' forces with CoefCombi over cases iCasDeb to iCasFin, then combines the reactions. It finds
    ''' the extreme values, which set the print scale, and prints the support information. Unless
    ''' the level is Synthese it prints the full distribution; at Detaillee it also splits the
    ''' forces between the chords or the composite parts.
    ''' </summary>
    Private Sub EditionMNVCombinaison(ByVal MyBeam As Cls_Beam, _
                                      ByVal lMixte As Boolean, _
                                      ByVal lDefini() As Boolean, ByVal CoefCombi As List(Of Double), _
                                      ByVal ReactionsElem(,) As Double, _
                                      ByVal iCasDeb As Integer, ByVal iCasFin As Integer, _
                                      ByVal AvSup() As Double, ByVal AvInf() As Double, _
                                      ByVal kUnitX As Double, ByVal FormatX As String, _
                                      ByVal lIncendie As Boolean, _
                                      ByVal lCourbe As Boolean, _
                                      ByVal RCourbure As Double, ByVal AnglePoutreCourbe As Double)

        '===> Edition des moments normaux verticaux sous combinaisons

        Dim Gamma As Double
        Dim TabAciers(), AiresBeton() As Double
        Dim MommComb() As Double
        Dim TrancComb(,) As Double
        Dim NormalComb(,) As Double
        Dim maxV, MMinM, minV As Double
        Dim CoefCV, CoefCVD, CoefMMD As Double
        Dim EnumV, EnumMMinM, EnumMinV As String
        Dim CasSectionMMinM, CasSectionMax As Integer
        Dim Cas1, Cas2 As Integer


        '===> Récupération des sollicitations ponctuelles sous combinaison
        If lIncendie Then Gamma = MyBeam.Gamma.GammaCFeu Else Gamma = MyBeam.Gamma.GammaC

        ' Elementary cases not flagged in lDefini are left out of the sums.
        Call CombineMNV(CoefCombi, MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, _
                        iCasDeb, iCasFin, lDefini, MommComb, TrancComb, NormalComb)

        Dim NrdTopDalle(), MrdDalleeOuv(), NrdBotDalle(), FComb() As Double
        Call CombineReactions(CoefCombi, ReactionsElem, iCasDeb, iCasFin, lDefini, FComb)

        '===> Impression des MNV dans les sections 
        Call RechercheMomentMax(MommComb, tabPoutres(iPoutreEnCours).nSec, MMinM, CasSectionMMinM)
        Call RechercheEffortMax(TrancComb, MyBeam.nSec, minV, Cas1, CasSectionMax)
        Call RechercheEffortMax(NormalComb, MyBeam.nSec, maxV, Cas2, CasSectionMax)

        ' Each extreme value gets its own coefficient and format string. They are reused for the
        ' support information and for the full distribution.
        Call PrepareGetString(Enu_TypeVariable.Moment, MMinM, 0, 1, CoefMMD, EnumMMinM)
        Call PrepareGetString(Enu_TypeVariable.Force, minV, 2, 1, CoefCVD, EnumMinV)
        Call PrepareGetString(Enu_TypeVariable.Force, maxV, 2, 1, CoefCV, EnumV)

        '===> Reactionsd'appui
        Call EditeInformationsCharge(FComb, MyBeam.Support, CoefMMD, EnumMMinM, MMinM, CasSectionMMinM, CoefCVD, EnumMinV, minV, Cas1, CoefCV, EnumV, maxV, Cas2)

        ' At Synthese level only the support reactions and extreme values appear, without the
        ' section-by-section listing.
        If InfoACB.DetailNDC <> Enum_NiveauDetailNDC.Synthese Then
            Call EditionMNV(MyBeam, MommComb, TrancComb, NormalComb, kUnitX, FormatX, CoefMMD, EnumMMinM, _
                            CoefCVD, EnumMinV, CoefCV, EnumV, lCourbe, RCourbure, AnglePoutreCourbe)
        End If

        '===> Edition des efforts membrures ou sections mixtes associées
        '#HMA21 : Impression en détailée uniquement
        Dim TabAcierDalle(,), TabAcier(,), TVAcierI(,), TVDalleI(,), TVAcierS(,), TVDalleS(,) As Double
        Dim SeuilAcier As Double
        Dim TabYPosLWO(), TabxPosLWO(), TabMNT(), TabAiresLWO() As Double
        Dim TVMixteI(,), TVMixteS(,) As Double
        Dim VrdDalle() As Double
        Dim i As Integer

        ' Chord forces are printed only at the Detaillee level.
        If InfoACB.DetailNDC = Enum_NiveauDetailNDC.Detaillee Then

            If lMixte Then

                '===> Seuil de déclenchement 
                SeuilAcier = MyBeam.Espacement / MyBeam.Diametre '#HMA21

                '===> Recherche des centre de gravité des trous 
                ReDim TabxPosLWO(0 To MyBeam.Ouvertures.Count - 1)
                ReDim TabYPosLWO(0 To MyBeam.Ouvertures.Count - 1)

                For i = 0 To MyBeam.Ouvertures.Count - 1
                    Call MyBeam.CentreGraviteTes(i, TabxPosLWO(i), TabYPosLWO(i)) 'HMH32_NDC
                Next

                '===> Recherche des Moments résistant plastiques dans les ouvertures 
                Call MomentsPlastiquesOuverturesMixtes(MyBeam, lIncendie, NrdTopDalle, NrdBotDalle, MrdDalleeOuv, TabAiresLWO, True)
                Call EffortTranchantResistantDalleBeton(MyBeam, Gamma, VrdDalle)

                '===> Repartition des contraintes normales verticales en flexion pure
                Call RepartitionMixte(MyBeam, MommComb, NrdTopDalle, NrdBotDalle, MrdDalleeOuv, TabAiresLWO, TabxPosLWO, TabYPosLWO, TabAcier, TabAcierDalle, TabMNT)

                ' Shear is distributed twice: first for the slab with the threshold, then for the
                ' steel with 1. The composite arrays passed to the edition are those left after
                ' the second call.
                Call RepartitionEffortTranchantMixte(MyBeam, TrancComb, AvSup, AvInf, True, SeuilAcier, VrdDalle, TVDalleS, TVDalleI, TVMixteS, TVMixteI)
                Call RepartitionEffortTranchantMixte(MyBeam, TrancComb, AvSup, AvInf, False, 1, VrdDalle, TVAcierS, TVAcierI, TVMixteS, TVMixteI)

                '===> Edition des efforts
                Call EditionEffortsMembruresMixte(MyBeam, TabAcier, TabAcierDalle, TabMNT, TVAcierS, TVAcierI, TVDalleS, TVDalleI, TVMixteS)

            Else
                ' For non-composite beams the tee areas are read first, then moments and normal
                ' forces are split into the steel chords.
                Call MyBeam.GetAiresTes(AiresBeton, TabAciers)
                Call RepartitionAcier(MyBeam, MommComb, NormalComb, AiresBeton, TabAciers, TabAcier, TabAcierDalle)
                ' lMixte is False on this branch, and 1 is used as the threshold, as in the steel
                ' pass of the composite branch.
                Call RepartitionEffortTranchant(MyBeam, lMixte, TrancComb, AvSup, AvInf, False, 1, TVAcierS, TVAcierI)

                '===> Edition des efforts
                Call EditionEffortsMembrures(MyBeam, TabAcier, TabAcierDalle, TVAcierS, TVAcierI)

            End If

        End If


    End Sub

End Module
