Imports System.Math
Partial Module Mod_NoteDeCalcul

#Region "Déclarations de variables globales"

#End Region

#Region "Tableau 15 Caractéristiques de la Section en T-Phi"
    Private Sub EnteteTableauMNVElementaire(ByVal HLigneEntete As Single)
        AddLigneNDC("\TABLEAU 15")
        InitialiseLigne(7, HLigneEntete)
        AddCellule(5, 0, PositionTexteInCell.Centre, "")
        AddCelluleFond(10, 15, PositionTexteInCell.Centre, "x (" & tabUnitLongueur(indUnitLongueur) & ")")
        AddCelluleFond(10, 15, PositionTexteInCell.Centre, "M (" & tabUnitForces(indUnitForces) & tabUnitLongueur(indUnitLongueur) & ")")
        AddCelluleFond(10, 15, PositionTexteInCell.Centre, "V\-L\= (" & tabUnitForces(indUnitForces) & ")")
        AddCelluleFond(10, 15, PositionTexteInCell.Centre, "V\-R\= (" & tabUnitForces(indUnitForces) & ")")
        AddCelluleFond(10, 15, PositionTexteInCell.Centre, "N\-L\= (" & tabUnitForces(indUnitForces) & ")")
        AddCelluleFond(10, 15, PositionTexteInCell.Centre, "N\-R\= (" & tabUnitForces(indUnitForces) & ")")

    End Sub

    Private Sub EditionSectionInclineeNew(ByVal MyBeam As Cls_Beam)

        Dim HLigneEntete As Single
        Dim Decalageh As Single
        Dim iDeb, iFin, indice, iStep As Integer
        Dim iTe, iTeInf, iTeGauche, jTe, kTe, iFinTeSup As Integer
        Dim hMembSup As Double
        Dim LargeurCell() As Single
        Dim LargeurCumulee As Single
        Dim Lisse, HauteurVariable, BordSup, ContinueSup, ContinueInf As Boolean
        Dim EpDuRaid, LargeurDuRaid As Double
        Dim NbMailles, iZeroSup, iZeroInf As Integer
        Dim EstRaidie As Boolean
        Dim TypeRemplissageOuv As Cls_Ouverture.Enu_Remplissage
        Dim NbColonnes As Integer
        Dim StructureIntermediaire() As strucSectionsOuvertures
        Dim NbTeStep() As Integer

        '=== Définitions des LargeursCell par défaut
        ReDim LargeurCell(8)
        LargeurCell(0) = 5
        LargeurCell(1) = 7
        LargeurCell(2) = 7
        LargeurCell(3) = 7
        LargeurCell(4) = 7
        LargeurCell(5) = 7
        LargeurCell(6) = 7
        LargeurCell(7) = 7
        LargeurCell(8) = 7
        LargeurCumulee = 0

        ' The section is written only at the detailed report level. Every other level returns
        ' before any page break or title is added.
        If InfoACB.DetailNDC <> Enum_NiveauDetailNDC.Detaillee Then Exit Sub

        '=== if no opening, exit sub
        If MyBeam.Ouvertures.Count = 0 Then Exit Sub

        '=== ne prend pas en compte les poutres découpées
        If MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening Then Exit Sub

        '=== Recherche les propriétés de la section inclinée
        InitialiseProprietesOuvertures(MyBeam, StructureIntermediaire)

        '=== Cherche s'il s'agit d'une section simplement raidie ou doublement raidie
        HauteurVariable = (MyBeam.Type = Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente Or MyBeam.Type = Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente)
        ' ContinueSup selects a single table when both chords can be shown as one. For the three
        ' solid-web profile types it becomes False as soon as the total height differs from twice
        ' the bottom chord height by more than 0.001. Otherwise it takes the section comparison
        ' result. The other profile types keep True, but HauteurVariable still rules out the
        ' single table for them.
        ContinueSup = True
        If MyBeam.Type = Cls_Beam.Enu_TypeBeam.HauteurConstante Or MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Or MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreCourbe Then
            If Abs(MyBeam.HauteurOri - (2 * MyBeam.HMembInfOri)) > 0.001F Then
                ContinueSup = False
            Else
                ContinueSup = MyBeam.SectionSup.EstIdentiqueASection(MyBeam.SectionInf)
            End If
        End If

        '=== Cherche la première cellule fermée
        Select Case MyBeam.Type
            ' Smooth profiles print at most two representative openings, not every opening. These
            ' are the first opening that is not CELLULEFERMEE and the first later opening whose
            ' fill is the opposite kind (open versus stiffened).
            Case Cls_Beam.Enu_TypeBeam.HauteurConstante, Cls_Beam.Enu_TypeBeam.PoutreCourbe, Cls_Beam.Enu_TypeBeam.PoutreMixte
                Dim TrouveCellule As Boolean
                Dim iOuv As Integer
                TrouveCellule = False
                iOuv = 0
                ' Leaves iOuv as the 1-based position of the first non-closed opening. If every
                ' opening is closed, the loop runs out at Count, so iDeb points at the last
                ' opening. That opening is then skipped by the closed-cell test inside the main
                ' loop.
                Do While iOuv < MyBeam.Ouvertures.Count And Not (TrouveCellule)
                    iOuv = iOuv + 1
                    TrouveCellule = (MyBeam.Ouvertures(iOuv - 1).Remplissage <> Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE)
                Loop
                iDeb = iOuv
                'Cherche le type de cellule recherchée
                If MyBeam.Ouvertures(iDeb - 1).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE Then
                    TypeRemplissageOuv = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
                Else
                    TypeRemplissageOuv = Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
                End If
                'Cherche la première cellule fermée ou contraire de type de cellule recherchée
                TrouveCellule = False
                ' The search resumes after iDeb because iOuv is not reset. The first opening is
                ' therefore never compared with itself.
                Do While iOuv < MyBeam.Ouvertures.Count And Not (TrouveCellule)
                    iOuv = iOuv + 1
                    TrouveCellule = (MyBeam.Ouvertures(iOuv - 1).Remplissage = TypeRemplissageOuv)
                Loop
                ' If the opposite kind is found, iStep spans exactly from iDeb to iFin, so the
                ' main loop visits just those two openings. For example, with iDeb = 2 and iFin =
                ' 5, the loop runs 1 To 4 Step 3 and visits indices 1 and 4.
                If TrouveCellule Then
                    iFin = iOuv
                    iStep = iFin - iDeb
                    EstRaidie = False
                Else
                    ' If no opposite kind exists, only one opening is printed. EstRaidie = True
                    ' then reaches the header as lTousMemeRaidissage, so the title reads as
                    ' covering all cells.
                    iFin = iDeb
                    iStep = 1
                    EstRaidie = True
                End If
                Lisse = True
            ' Variable-height profiles print every opening in order. Lisse = False forces the
            ' seven-column, two-sided layout.
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente, Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                iDeb = 1
                iFin = MyBeam.Ouvertures.Count
                iStep = 1
                Lisse = False
        End Select

        If Lisse And ContinueSup Then
            '=== Définit le nombre de colonnes du tableau en lisse
            NbColonnes = 9
        Else
            '=== Définit le nombre de colonnes du tableau
            NbColonnes = 7
        End If

        '=== Fixe la largeur total du tableau
        'Pour le moment on ne définit pas de largeurs de colonne différente par du tableau en lisse ou double tableau => Pb ds GenereNDC
        LargeurCumulee = 0
        ' Sums the first NbColonnes widths from LargeurCell. With the defaults this gives 5 + 8 ×
        ' 7 = 61 for nine columns and 5 + 6 × 7 = 47 for seven. Double tables are drawn at twice
        ' this width.
        For iTe = 0 To NbColonnes - 1
            LargeurCumulee = LargeurCumulee + LargeurCell(iTe)
        Next

        '=== Saute de page et affiche le titre du paragraphe
        SautePage()
        ' BlocInter is indexed directly. A key missing from the dictionary raises
        ' KeyNotFoundException, not a blank title.
        AddTitre(2, BlocInter("PHISECTION"))

        '=== Edite le tableau des propriétés de section inclinée en ouverture supérieure
        HLigneEntete = 1.2
        Decalageh = 0
        ' BordSup chooses the layout for every opening. True gives one table of the top chord
        ' only. False with constant height gives top and bottom chords side by side. False with
        ' variable height gives the left side (negative angles) beside the right side (positive
        ' angles).
        BordSup = ContinueSup And Not HauteurVariable
        Dim lFirstPhi As Boolean
        lFirstPhi = True
        For Indice = iDeb - 1 To iFin - 1 Step iStep

            '=== Edite d'abord le tableau des propriétés de section inclinée en ouverture supérieure

            '=== Saute une page si besoin
            If Not lFirstPhi Then SautePage()

            '=== Recherche les Ep et section absorbée par le raidisseur si besoin
            If MyBeam.Ouvertures(Indice).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE Then
                ' Only a stiffened cell contributes ring width and thickness. EpDuRaid is also
                ' added to every printed centroid distance below, so it must stay zero for
                ' unstiffened openings.
                LargeurDuRaid = MyBeam.RingWidth
                EpDuRaid = MyBeam.RingEp
            Else
                LargeurDuRaid = 0
                EpDuRaid = 0
            End If

            '=== Affiche a partir d'ici en PhiSup si il y a une ouverture et si ouverture vide
            If MyBeam.Ouvertures(Indice).Remplissage <> Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                '=== S'il y a un raidisseur il est inclus dans l'ouverture 2
                ContinueInf = MyBeam.Ouvertures(Indice).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
                ' Closed cells produce no table. For the others, the header gets the 1-based
                ' opening number. ContinueInf is passed as lRaidie to pick the stiffened or
                ' unstiffened title.
                lFirstPhi = False

                '=== Ecrit l'entête du tableau
                EnteteTableauSectionsInclinee(HLigneEntete, BordSup, Indice + 1, MyBeam.Ouvertures(Indice).Diametre, Lisse, HauteurVariable, EstRaidie, ContinueInf, LargeurCell, LargeurCumulee, NbColonnes)

                '=== Edite le tableau des propriétés de section inclinée en ouverture supérieure

                '=== Récupère l'indice de l'ouverture "zéro" pour coordonnées sup
                iZeroSup = StructureIntermediaire(Indice).iZeroSup

                'If not lisse view only line at opening
                Dim A As Double, V As Double
                ' This first data row is the zero-angle row. Phi is passed as Nothing, which a
                ' Double parameter receives as 0, so the angle column shows 0. The chord height is
                ' the row value's hMembSup minus half this opening's diameter.
                If BordSup Then

                    Dim APhiGsup As Double, VPhiGsup As Double
                    ' APhiGsup and VPhiGsup are passed to LimitesFy before use. VPhiGsup is then
                    ' used both as two inputs to ProprietesPlastiquesSectionTePhi and as the
                    ' divisor for the last column.
                    MyBeam.LimitesFy(VPhiGsup, APhiGsup)
                    hMembSup = StructureIntermediaire(Indice).hMembSup - MyBeam.Ouvertures(Indice).Diametre / 2
                    ProprietesPlastiquesSectionTePhi(hMembSup, MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc _
                                , LargeurDuRaid, EpDuRaid, VPhiGsup, VPhiGsup, 0.0, A, V)
                    ' In LigneSimpleTableauSectionInclinee, A fills the zANP parameter and V /
                    ' VPhiGsup / 1000000.0 (MplRd carries the factor 1000000) fills the Wpl
                    ' parameter. These last two cells are printed only when NbColonnes is 9.
                    LigneSimpleTableauSectionInclinee(LargeurCell, LargeurCumulee, 1.05, NbColonnes, False, True, Nothing, _
                                StructureIntermediaire(Indice).hMembSup - MyBeam.Ouvertures(Indice).Diametre / 2, _
                                StructureIntermediaire(Indice).APhiSup(iZeroSup), StructureIntermediaire(Indice).AvPhiSup(iZeroSup), _
                                StructureIntermediaire(Indice).dGPhiSup(iZeroSup) - MyBeam.Ouvertures(Indice).Diametre / 2 + EpDuRaid, _
                                StructureIntermediaire(Indice).InertieYSup(iZeroSup), _
                                StructureIntermediaire(Indice).FFormeSup(iZeroSup), A, V / VPhiGsup / 1000000.0)
                ElseIf Not HauteurVariable Then
                    '=== Récupère l'indice de l'ouverture "zéro" pour coordonnées inf
                    iZeroInf = StructureIntermediaire(Indice).iZeroInf
                    'Récupère les valeurs pour x=0pour positionner l'entête
                    LigneDoubleTableauSectionInclinee(LargeurCell, LargeurCumulee, 1.05, True, True, True, True, Nothing, Nothing, _
                                StructureIntermediaire(Indice).hMembSup - MyBeam.Ouvertures(Indice).Diametre / 2, _
                                StructureIntermediaire(Indice).APhiSup(iZeroSup), StructureIntermediaire(Indice).AvPhiSup(iZeroSup), _
                                StructureIntermediaire(Indice).dGPhiSup(iZeroSup) - MyBeam.Ouvertures(Indice).Diametre / 2 + EpDuRaid, _
                                StructureIntermediaire(Indice).InertieYSup(iZeroSup), _
                                StructureIntermediaire(Indice).FFormeSup(iZeroSup), _
                                StructureIntermediaire(Indice).hMembInf - MyBeam.Ouvertures(Indice).Diametre / 2, _
                                StructureIntermediaire(Indice).AphiInf(iZeroInf), StructureIntermediaire(Indice).AvPhiInf(iZeroInf), _
                                StructureIntermediaire(Indice).dGPhiInf(iZeroInf) - MyBeam.Ouvertures(Indice).Diametre / 2 + EpDuRaid, _
                                StructureIntermediaire(Indice).InertieYInf(iZeroInf), _
                                StructureIntermediaire(Indice).FFormeInf(iZeroInf))
                Else
                    '=== Si continue view same line on phisup / inf
                    iZeroSup = StructureIntermediaire(Indice).iZeroSup
                    ' For variable height, both halves of the zero-angle row show the same
                    ' top-chord values at iZeroSup. This is the shared centre line between the
                    ' left and right sides.
                    LigneDoubleTableauSectionInclinee(LargeurCell, LargeurCumulee, 1.05, True, True, True, True, Nothing, Nothing, _
                                StructureIntermediaire(Indice).hMembSup - MyBeam.Ouvertures(Indice).Diametre / 2, _
                                StructureIntermediaire(Indice).APhiSup(iZeroSup), StructureIntermediaire(Indice).AvPhiSup(iZeroSup), _
                                StructureIntermediaire(Indice).dGPhiSup(iZeroSup) - MyBeam.Ouvertures(Indice).Diametre / 2 + EpDuRaid, _
                                StructureIntermediaire(Indice).InertieYSup(iZeroSup), _
                                StructureIntermediaire(Indice).FFormeSup(iZeroSup), _
                                StructureIntermediaire(Indice).hMembSup - MyBeam.Ouvertures(Indice).Diametre / 2, _
                                StructureIntermediaire(Indice).APhiSup(iZeroSup), StructureIntermediaire(Indice).AvPhiSup(iZeroSup), _
                                StructureIntermediaire(Indice).dGPhiSup(iZeroSup) - MyBeam.Ouvertures(Indice).Diametre / 2 + EpDuRaid, _
                                StructureIntermediaire(Indice).InertieYSup(iZeroSup), _
                                StructureIntermediaire(Indice).FFormeSup(iZeroSup))
                End If


                '=== Poursuit le tableau des propriétés de section inclinée en ouverture supérieure
                If HauteurVariable Then
                    ' iFinTeSup is the number of angle rows after zero. For variable height it is
                    ' the longer of the two sides around iZeroSup. With nPhiSup = 50 and iZeroSup
                    ' = 30, the right side has 20 rows and the left 30, so 30 rows are printed.
                    iFinTeSup = System.Math.Max(StructureIntermediaire(Indice).nPhiSup - StructureIntermediaire(Indice).iZeroSup, StructureIntermediaire(Indice).iZeroSup)
                Else
                    ' With constant height the longer chord decides. For example, top 40 − 10 = 30
                    ' and bottom 35 − 5 = 30 give 30. The shorter chord's missing rows are blanked
                    ' in the loop below.
                    iFinTeSup = System.Math.Max(StructureIntermediaire(Indice).nPhiSup - StructureIntermediaire(Indice).iZeroSup, StructureIntermediaire(Indice).nPhiInf - StructureIntermediaire(Indice).iZeroInf)
                End If
                ' Splits the rows into groups of ten, with any remainder in a final group. For
                ' iFinTeSup = 25: Floor(24 / 10) = 2 gives groups of 10, 10 and 5. For 20:
                ' Floor(19 / 10) = 1 gives groups of 10 and 10. Math.Floor returns a Double that
                ' is narrowed to the Integer NbMailles.
                NbMailles = Math.Floor((iFinTeSup - 1) / 10)
                If (NbMailles + 1) * 10 < iFinTeSup - 1 Then NbMailles = NbMailles + 1

                ' NbTeStep has NbMailles + 1 entries. The full groups of ten fill the first
                ' NbMailles entries, and the last entry takes whatever remains.
                ReDim NbTeStep(NbMailles)
                For iTe = 0 To NbMailles - 1
                    NbTeStep(iTe) = 10
                Next
                ' Gives the last group the remainder, so the group sizes always add up to
                ' iFinTeSup.
                NbTeStep(NbMailles) = iFinTeSup - NbMailles * 10

                ' The angle rows follow. Decalageh is both the angle in degrees and the offset
                ' from the zero index, so the StructureIntermediaire arrays must hold one entry
                ' per degree.
                If BordSup Then
                    Dim APhiGsup As Double, VPhiGsup As Double
                    MyBeam.LimitesFy(VPhiGsup, APhiGsup)
                    'View 1.10 * Te
                    For jTe = 0 To NbMailles
                        ' The bottom border is drawn only on the last row of each group. In a
                        ' printed table this shows as a rule every ten degrees.
                        For kTe = 1 To NbTeStep(jTe)
                            iTe = iZeroSup + jTe * 10 + kTe
                            Decalageh = jTe * 10 + kTe
                            ' The inclined chord height and flange thickness grow as 1/cos of the
                            ' angle. At 60° both are doubled before half the opening diameter is
                            ' subtracted. The angle loop never reaches 90°, where cos 90° = 0
                            ' would divide by zero, only while iFinTeSup stays below 90.
                            hMembSup = StructureIntermediaire(Indice).hMembSup / Cos(Decalageh * PI / 180) - MyBeam.Ouvertures(Indice).Diametre / 2
                            Dim dTp As Double
                            ' dTp replaces the flange thickness only for this plastic-property
                            ' call. The tabulated values still come from StructureIntermediaire at
                            ' index iTe.
                            dTp = MyBeam.SectionSup.Tf / Cos(Decalageh * PI / 180)
                            ProprietesPlastiquesSectionTePhi(hMembSup, MyBeam.SectionSup.Bf, dTp, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc _
                                    , LargeurDuRaid, EpDuRaid, VPhiGsup, VPhiGsup, 0.0, A, V)
                            ' The plastic properties and the tabulated centroid both use the
                            ' opening's own Diametre. That matters for beams whose openings
                            ' differ in size.
                            LigneSimpleTableauSectionInclinee(LargeurCell, LargeurCumulee, 1.05, NbColonnes, False, (kTe = NbTeStep(jTe)), Decalageh, _
                                StructureIntermediaire(Indice).hPhiSup(iTe), StructureIntermediaire(Indice).APhiSup(iTe), StructureIntermediaire(Indice).AvPhiSup(iTe), _
                                StructureIntermediaire(Indice).dGPhiSup(iTe) - MyBeam.Ouvertures(Indice).Diametre / 2 + EpDuRaid, StructureIntermediaire(Indice).InertieYSup(iTe), _
                                StructureIntermediaire(Indice).FFormeSup(iTe), A, V / VPhiGsup / 1000000.0)
                        Next
                    Next
                ElseIf Not (HauteurVariable) Then
                    ' Top and bottom chords advance in step, each from its own zero index. Row k
                    ' shows both chords at the same angle, and the two may run out of data at
                    ' different rows.
                    For jTe = 0 To NbMailles
                        For kTe = 1 To NbTeStep(jTe)
                            iTe = iZeroSup + jTe * 10 + kTe
                            iTeInf = iZeroInf + jTe * 10 + kTe
                            Decalageh = jTe * 10 + kTe
                            'Est on en haut de l'HEM?
                            Dim ValidITe As Boolean
                            ' A chord past its last stored angle has its index reset to 0. The
                            ' array read then stays in range, and the matching lSup or lInf flag
                            ' of False makes LigneDoubleTableauSectionInclinee print blank cells
                            ' for that half.
                            ValidITe = iTe <= StructureIntermediaire(Indice).nPhiSup
                            Dim ValidjTe As Boolean
                            ValidjTe = iTeInf <= StructureIntermediaire(Indice).nPhiInf
                            If Not (ValidITe) Then
                                iTe = 0
                            End If
                            If Not (ValidjTe) Then
                                iTeInf = 0
                            End If
                            'View 1.10 * Te
                            LigneDoubleTableauSectionInclinee(LargeurCell, LargeurCumulee, 1.05, (kTe = 1), (kTe = NbTeStep(jTe)), ValidITe, ValidjTe, Decalageh, Decalageh, _
                                StructureIntermediaire(Indice).hPhiSup(iTe), StructureIntermediaire(Indice).APhiSup(iTe), StructureIntermediaire(Indice).AvPhiSup(iTe), _
                                StructureIntermediaire(Indice).dGPhiSup(iTe) - MyBeam.Ouvertures(Indice).Diametre / 2 + EpDuRaid, StructureIntermediaire(Indice).InertieYSup(iTe), _
                                StructureIntermediaire(Indice).FFormeSup(iTe), _
                                StructureIntermediaire(Indice).hPhiInf(iTeInf), StructureIntermediaire(Indice).AphiInf(iTeInf), StructureIntermediaire(Indice).AvPhiInf(iTeInf), _
                                StructureIntermediaire(Indice).dGPhiInf(iTeInf) - MyBeam.Ouvertures(Indice).Diametre / 2 + EpDuRaid, StructureIntermediaire(Indice).InertieYInf(iTeInf), _
                                StructureIntermediaire(Indice).FFormeInf(iTeInf))
                        Next
                    Next
                Else

                    ' Variable height walks outward from the zero index in both directions. The
                    ' left half reads iZeroSup − offset and prints a negative angle, and the right
                    ' half reads iZeroSup + offset.
                    For jTe = 0 To NbMailles
                        For kTe = 1 To NbTeStep(jTe)
                            iTe = iZeroSup + jTe * 10 + kTe
                            iTeGauche = iZeroSup - jTe * 10 - kTe
                            Decalageh = jTe * 10 + kTe
                            'Est on en haut de l'HEM?
                            Dim ValidITe As Boolean
                            ' Each side stays valid only while its offset fits the data. Left
                            ' needs offset ≤ iZeroSup, and right needs offset ≤ nPhiSup −
                            ' iZeroSup.
                            ValidITe = Decalageh <= StructureIntermediaire(Indice).iZeroSup
                            Dim ValidjTe As Boolean
                            ValidjTe = Decalageh <= StructureIntermediaire(Indice).nPhiSup - StructureIntermediaire(Indice).iZeroSup
                            ' Clamping keeps both reads inside 0 to nPhiSup even when a side is
                            ' exhausted. For example, with iZeroSup = 30, nPhiSup = 50 and offset
                            ' 25, the left index 5 is read normally. The right index 55 becomes 50
                            ' and is blanked because 25 > 20.
                            iTeGauche = Max(iTeGauche, 0)
                            iTe = Min(iTe, StructureIntermediaire(Indice).nPhiSup)
                            'View 1.10 * Te
                            LigneDoubleTableauSectionInclinee(LargeurCell, LargeurCumulee, 1.05, (kTe = 1), (kTe = NbTeStep(jTe)), ValidITe, ValidjTe, -Decalageh, Decalageh, _
                                StructureIntermediaire(Indice).hPhiSup(iTeGauche), StructureIntermediaire(Indice).APhiSup(iTeGauche), StructureIntermediaire(Indice).AvPhiSup(iTeGauche), _
                                StructureIntermediaire(Indice).dGPhiSup(iTeGauche) - MyBeam.Ouvertures(Indice).Diametre / 2 + EpDuRaid, StructureIntermediaire(Indice).InertieYSup(iTeGauche), _
                                StructureIntermediaire(Indice).FFormeSup(iTeGauche), _
                                StructureIntermediaire(Indice).hPhiSup(iTe), StructureIntermediaire(Indice).APhiSup(iTe), StructureIntermediaire(Indice).AvPhiSup(iTe), _
                                StructureIntermediaire(Indice).dGPhiSup(iTe) - MyBeam.Ouvertures(Indice).Diametre / 2 + EpDuRaid, StructureIntermediaire(Indice).InertieYSup(iTe), _
                                StructureIntermediaire(Indice).FFormeSup(iTe))
                        Next
                    Next
                End If

                '=== Boucle sur l'ouverture : b) Edite le tableau des propriétés de section inclinée en ouverture inférieure
                'Deja traité dans le code précédent si beam lisse

                '=== Ferme le tableau
                FinTableau()

            End If
        Next

    End Sub

    Private Sub LigneSimpleTableauSectionInclinee(ByVal LargeurCol() As Single, _
                                                  ByVal LargeurCum As Single, _
                                                  ByVal HLigne As Single, _
                                                  ByVal nbCol As Integer, _
                                                  ByVal lBordSup As Boolean, _
                                                  ByVal lBordInf As Boolean, _
                                                  ByVal Phi As Double, _
                                                  ByVal hTePhi As Double, _
                                                  ByVal AireTe As Double, _
                                              ByVal AireTeV As Double, _
                                                  ByVal zGTe As Double, _
                                                  ByVal InertieTeY As Double, _
                                                  ByVal FacteurForme As Double, _
                                              ByVal zANP As Double, _
                                              ByVal Wpl As Double)

        ' The row is declared with nbCol cells. The calls below must add exactly that many, seven
        ' always plus two more when nbCol is 9, or the declared count and the cells written will
        ' not match.
        InitialiseLigne(nbCol, HLigne, LargeurCum, False, lBordSup, lBordInf)
        ' A Phi of 0 (also what Nothing becomes) prints as "0". The angle is rounded to whole
        ' degrees.
        AddCellule(LargeurCol(0), 5, PositionTexteInCell.Centre, Format(Phi, "0"))
        ' Each value is divided by the same kUnitLongueur entry whose unit label the header
        ' prints. Index 2 for heights and centroid, index 1 squared for areas, index 1 to the
        ' fourth power for inertia. Changing one side alone mislabels the column.
        AddCellule(LargeurCol(1), 4, PositionTexteInCell.Centre, Format(hTePhi / kUnitLongueur(2), "0.0"))
        AddCellule(LargeurCol(2), 4, PositionTexteInCell.Centre, Format(AireTe / (kUnitLongueur(1)) ^ 2, "0.00"))
        AddCellule(LargeurCol(3), 4, PositionTexteInCell.Centre, Format(AireTeV / (kUnitLongueur(1)) ^ 2, "0.00"))
        AddCellule(LargeurCol(4), 4, PositionTexteInCell.Centre, Format(zGTe / kUnitLongueur(2), "0.00"))
        AddCellule(LargeurCol(5), 4, PositionTexteInCell.Centre, Format(InertieTeY / (kUnitLongueur(1)) ^ 4, "0.00"))
        ' Dividing by kUnitLongueur(0) to the power −1 multiplies the section factor by
        ' kUnitLongueur(0). This matches the header's unit of tabUnitLongueur(0) to the power −1.
        AddCellule(LargeurCol(6), 4, PositionTexteInCell.Centre, Format(FacteurForme / (kUnitLongueur(0)) ^ -1, "0.0"))

        ' The nine-column layout adds the plastic neutral-axis position and the plastic modulus.
        ' The modulus is formatted through GetStringInUnit, not a fixed pattern.
        If nbCol = 9 Then
            AddCellule(LargeurCol(7), 4, PositionTexteInCell.Centre, Format(zANP / kUnitLongueur(2), "0.00"))
            AddCellule(LargeurCol(8), 4, PositionTexteInCell.Centre, GetStringInUnit(Wpl, Enu_TypeVariable.ModuleInertieCM3, 4, 3, False))
        End If

    End Sub

    Private Sub LigneDoubleTableauSectionInclinee(ByVal LargeurCol() As Single, _
                                                  ByVal LargeurCum As Single, _
                                                  ByVal HLigne As Single, _
                                                  ByVal lBordSup As Boolean, _
                                                  ByVal lBordInf As Boolean, _
                                                  ByVal lSup As Boolean, _
                                                  ByVal lInf As Boolean, _
                                                  ByVal PhiG As Double, _
                                                  ByVal PhiD As Double, _
                                                  ByVal hTePhiSup As Double, _
                                                  ByVal AireTeSup As Double, _
                                              ByVal AireTeVSup As Double, _
                                                  ByVal dGSup As Double, _
                                                  ByVal IneTeYSup As Double, _
                                                  ByVal FacteurFormeSup As Double, _
                                                  ByVal hTePhiInf As Double, _
                                                  ByVal AireTeInf As Double, _
                                              ByVal AireTeVInf As Double, _
                                                  ByVal dGInf As Double, _
                                                  ByVal IneTeYInf As Double, _
                                                  ByVal FacteurFormeInf As Double)
        ' The angle cell's background code depends on which borders the row carries. It starts
        ' from 5, adds 2 with a top border and 8 with a bottom one, giving 5, 7, 13 or 15. The
        ' same code is used for both halves.
        Dim ibkg As Integer = 5
        Dim isup As Integer = 4
        Dim bkgSup As Integer
        Dim strIneYSup, strIneYInf As String
        Dim InertieYSup, InertieYInf As Single
        Dim isupInt As Integer

        '=== Couleur de fond des cellules de la ligne en fonction de la position de chaque bord
        If lBordSup Then ibkg = ibkg + 2
        If lBordInf Then ibkg = ibkg + 8

        '=== Affiche la colonne 1.10Te Phi
        '=== SuperLigne
        If lSup Then
            isupInt = 7
        Else : isupInt = 1
        End If

        If lInf Then
            bkgSup = 7
        Else
            bkgSup = 1
        End If

        ' Fourteen cells across twice the single width: seven for the left (or top-chord) half and
        ' seven for the right (or bottom-chord) half. Each branch below adds exactly seven cells,
        ' whether filled or blank, so the count always holds.
        InitialiseLigne(14, HLigne, 2 * LargeurCum, False, lBordSup, lBordInf)

        '=== Affiche la colonne 1.00Te
        If lSup Then
            ' Inertia is converted first. GetFormatSignificatif then derives the format pattern
            ' from the converted value, so the number of decimals follows its magnitude, not a
            ' fixed "0.00".
            InertieYSup = IneTeYSup / kUnitLongueur(1) ^ 4
            strIneYSup = GetFormatSignificatif(InertieYSup, 4, 3)
            AddCelluleFond(LargeurCol(0), ibkg, PositionTexteInCell.Centre, Format(PhiG, "0"))
            AddCellule(LargeurCol(1), isup, PositionTexteInCell.Centre, Format(hTePhiSup / kUnitLongueur(2), "0.0"))
            AddCellule(LargeurCol(2), isup, PositionTexteInCell.Centre, Format(AireTeSup / (kUnitLongueur(1)) ^ 2, "0.00"))
            AddCellule(LargeurCol(3), isup, PositionTexteInCell.Centre, Format(AireTeVSup / (kUnitLongueur(1)) ^ 2, "0.00"))
            ' The two-sided rows format the centroid with one decimal, where the single-sided rows
            ' use two.
            AddCellule(LargeurCol(4), isup, PositionTexteInCell.Centre, Format(dGSup / kUnitLongueur(2), "0.0"))
            AddCellule(LargeurCol(5), isup, PositionTexteInCell.Centre, Format(InertieYSup, strIneYSup)) 'A revoir pour conserver format
            AddCellule(LargeurCol(6), isup, PositionTexteInCell.Centre, Format(FacteurFormeSup / (kUnitLongueur(0)) ^ -1, "0.0"))
        Else
            ' An invalid half keeps its column widths and backgrounds but shows empty text. This
            ' keeps the two halves aligned when one chord or side runs out of angles first.
            AddCelluleFond(LargeurCol(0), ibkg, PositionTexteInCell.Centre, "")
            For indice = 1 To 6
                AddCellule(LargeurCol(indice), isup, PositionTexteInCell.Centre, "")
            Next
        End If

        If lInf Then
            ' The second half mirrors the first with the Inf values and PhiD. For variable-height
            ' rows these are right-side values that the caller also took from the top-chord
            ' arrays.
            InertieYInf = IneTeYInf / kUnitLongueur(1) ^ 4
            strIneYInf = GetFormatSignificatif(InertieYInf, 4, 3)
            AddCelluleFond(LargeurCol(0), ibkg, PositionTexteInCell.Centre, Format(PhiD, "0"))
            AddCellule(LargeurCol(1), isup, PositionTexteInCell.Centre, Format(hTePhiInf / kUnitLongueur(2), "0.0"))
            AddCellule(LargeurCol(2), isup, PositionTexteInCell.Centre, Format(AireTeInf / (kUnitLongueur(1)) ^ 2, "0.00"))
            AddCellule(LargeurCol(3), isup, PositionTexteInCell.Centre, Format(AireTeVInf / (kUnitLongueur(1)) ^ 2, "0.00"))
            AddCellule(LargeurCol(4), isup, PositionTexteInCell.Centre, Format(dGInf / kUnitLongueur(2), "0.0"))
            AddCellule(LargeurCol(5), isup, PositionTexteInCell.Centre, Format(InertieYInf, strIneYInf)) 'A revoir pour conserver format
            AddCellule(LargeurCol(6), isup, PositionTexteInCell.Centre, Format(FacteurFormeInf / (kUnitLongueur(0)) ^ -1, "0.0"))
        Else
            AddCelluleFond(LargeurCol(0), ibkg, PositionTexteInCell.Centre, "")
            For indice = 1 To 6
                AddCellule(LargeurCol(indice), isup, PositionTexteInCell.Centre, "")
            Next
        End If

    End Sub

    Private Sub EnteteTableauSectionsInclinee(ByVal HLigneEntete As Single, _
                                              ByVal lSimple As Boolean, _
                                              ByVal Indice As Integer, _
                                              ByVal Diametre As Double, _
                                              ByVal lTous As Boolean, _
                                              ByVal lHauteurVariable As Boolean, _
                                              ByVal lTousMemeRaidissage As Boolean, _
                                              ByVal lRaidie As Boolean, _
                                              ByVal LargeurCell() As Single, _
                                              ByVal LargeurCumulee As Single, _
                                              ByVal nbCol As Integer)

        '=== Déclaration des variables locales
        Dim strPhi As String
        ' isup1 (5) styles the title, angle and label cells, and isup2 (4) styles the data labels.
        ' These are the same codes the single-sided rows use for their angle and data cells.
        Dim isup1, isup2 As Integer
        Dim iSimple As Integer

        isup2 = 4
        isup1 = 5

        ' iSimple is used as a multiplier on widths and column counts and as the repeat count for
        ' the column labels. It is 1 for one table and 2 for side-by-side halves.
        If lSimple Then
            iSimple = 1
        Else : iSimple = 2
        End If

        '=== Titre première ligne
        If lSimple Then
            ' The two layouts start with different table markers, so the single and double tables
            ' are laid out with different table settings.
            AddLigneNDC("\TABLEAU 15")
        Else
            AddLigneNDC("\TABLEAU 03")
        End If
        ' The title row is a single cell spanning the full table width, with a top border and no
        ' bottom border. The next header row closes it off.
        InitialiseLigne(1, HLigneEntete, iSimple * LargeurCumulee, True, True, False)
        ' When representative cells are printed (lTous), the title describes a group of cells
        ' instead of a numbered opening. The group is all cells, all stiffened cells or all
        ' unstiffened cells, as set by the two raidissage flags.
        If lTous Then
            If lTousMemeRaidissage Then
                strPhi = BlocInter("ALLCELLS") & " - a\-0\= = " & GetString(Diametre, Enu_TypeVariable.Dimension) 'Projet ADM1018 - OK
            ElseIf lRaidie Then
                strPhi = BlocInter("ALLSTCELLS") & " - a\-0\= = " & GetString(Diametre, Enu_TypeVariable.Dimension)
            Else
                strPhi = BlocInter("ALLUNSTCELLS") & " - a\-0\= = " & GetString(Diametre, Enu_TypeVariable.Dimension) 'Projet ADM1018 - OK 
            End If
        Else
            ' Numbered title for a single opening. Indice here is the 1-based number the caller
            ' passes.
            strPhi = BlocInter("PHICELL") & " " & Indice & " - a\-0\= = " & GetString(Diametre, Enu_TypeVariable.Dimension)
        End If
        AddCellule(iSimple * LargeurCumulee, isup1, PositionTexteInCell.Centre, "\I\G" & strPhi & "\i\g")

        ' Only double tables get a second row naming the halves. Variable height labels the left
        ' and right sides, and otherwise the top and bottom chords.
        If Not (lSimple) Then
            '=== deuxième ligne
            InitialiseLigne(2, HLigneEntete, iSimple * LargeurCumulee, True, False, True)
            If lHauteurVariable Then
                AddCellule(LargeurCumulee, isup1, PositionTexteInCell.Centre, "\I\G" & BlocInter("LHS") & "\i\g")
                AddCellule(LargeurCumulee, isup1, PositionTexteInCell.Centre, "\I\G" & BlocInter("RHS") & "\i\g")
            Else 'Spacing is equal
                AddCellule(LargeurCumulee, isup1, PositionTexteInCell.Centre, "\I\G" & BlocInter("TOPCHORD") & "\i\g")
                AddCellule(LargeurCumulee, isup1, PositionTexteInCell.Centre, "\I\G" & BlocInter("BOTCHORD") & "\i\g")
            End If

        End If

        '=== Edite troisième ligne
        InitialiseLigne(iSimple * nbCol, HLigneEntete, iSimple * LargeurCumulee, True, True, False)
        ' Symbol labels, once per half. The z_ANP and W_pl labels are added only in the single
        ' layout, matching the nine cells LigneSimpleTableauSectionInclinee writes when nbCol is
        ' 9.
        For indice = 1 To iSimple
            AddCellule(LargeurCell(0), isup1, PositionTexteInCell.Centre, "\Sf\s")
            AddCellule(LargeurCell(1), isup2, PositionTexteInCell.Centre, "h")
            AddCellule(LargeurCell(2), isup2, PositionTexteInCell.Centre, "A")
            AddCellule(LargeurCell(3), isup2, PositionTexteInCell.Centre, "A\-v\=")
            AddCellule(LargeurCell(4), isup2, PositionTexteInCell.Centre, "z\-G\=")
            AddCellule(LargeurCell(5), isup2, PositionTexteInCell.Centre, "I\-y\=")
            AddCellule(LargeurCell(6), isup2, PositionTexteInCell.Centre, "A\-m\=/V")
            If lSimple Then                         'OPTIONNEL LISSE
                AddCellule(LargeurCell(7), isup2, PositionTexteInCell.Centre, "z\-ANP\=")
                AddCellule(LargeurCell(8), isup2, PositionTexteInCell.Centre, "W\-pl\=")
            End If

        Next

        '=== Edite quatrième ligne
        InitialiseLigne(iSimple * nbCol, HLigneEntete, iSimple * LargeurCumulee, True, False, True)
        ' Unit labels come from the same tabUnitLongueur indices the row routines divide by. The
        ' header units and the printed values stay consistent only while both use the same
        ' indices.
        For indice = 1 To iSimple
            AddCellule(LargeurCell(0), isup1, PositionTexteInCell.Centre, "(°)")
            AddCellule(LargeurCell(1), isup2, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
            AddCellule(LargeurCell(2), isup2, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+2\=)")
            AddCellule(LargeurCell(3), isup2, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+2\=)")
            AddCellule(LargeurCell(4), isup2, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
            AddCellule(LargeurCell(5), isup2, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+4\=)")
            AddCellule(LargeurCell(6), isup2, PositionTexteInCell.Centre, "(" & tabUnitLongueur(0) & "\+-1\=)")
            If lSimple Then
                AddCellule(LargeurCell(7), isup2, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")           'OPTIONNEL LISSE
                AddCellule(LargeurCell(8), isup2, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+3\=)")      'OPTIONNEL LISSE
            End If
        Next
    End Sub


#End Region

End Module
