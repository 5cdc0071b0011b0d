Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Math
Partial Module Mod_NoteDeCalcul

    'Hauteur Ligne


#Region "EDITION PARAMETERS"

    ''' <summary>
    ''' Always starts on a new page, and adds the level-1 parameters title only when lAddTitre1 is
    ''' set, so a caller can write several sections under one title.
    ''' </summary>
    Private Sub EditionSection(ByVal MyBeam As Cls_Beam, ByVal lAddTitre1 As Boolean)

        Dim sText As String
        ' Read up front but only consulted in the non-ACB branch, to choose between composite and
        ' bare-steel property sheets.
        Dim lPoutreMixte As Boolean = MyBeam.EstPoutreMixte

        SautePage()
        If lAddTitre1 Then AddTitre(1, Bloc("PARAMETERS"))

        'Sections du profil
        AddTitre(2, Bloc("CSTITLE"), True)

        ' The two-profile cut has distinct upper and lower chords, so every row carries three
        ' cells (label, upper, lower); the first argument of InitialiseLigne matches that cell
        ' count, three here and two in the other branch.
        If MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB Then
            AddLigneNDC("\TABLEAU 40")
            InitialiseLigne(3, HLIGNEENTETE)

            ' Blank corner cell so the two chord headings sit above the value columns rather than
            ' above the labels.
            AddCellule(12, 0, PositionTexteInCell.Centre, "")
            AddCelluleFond(15, 15, PositionTexteInCell.Centre, Bloc("CSUPPERCHORD"))
            AddCelluleFond(15, 15, PositionTexteInCell.Centre, Bloc("CSLOWERCHORD"))

            InitialiseLigne(3, HLIGNE)
            AddCelluleFond(12, 15, PositionTexteInCell.Droite, Bloc("CSPROFILE"))

            ' A user-defined profile has no catalogue label, so the generic custom text is printed
            ' in place of Etiquette.
            If MyBeam.SectionSup.lUser Then
                AddCellule(15, 15, PositionTexteInCell.Centre, Bloc("CSCUSTOM"))
            Else
                AddCellule(15, 15, PositionTexteInCell.Centre, MyBeam.SectionSup.Etiquette)
            End If
            If MyBeam.SectionInf.lUser Then
                AddCellule(15, 15, PositionTexteInCell.Centre, Bloc("CSCUSTOM"))
            Else
                AddCellule(15, 15, PositionTexteInCell.Centre, MyBeam.SectionInf.Etiquette)
            End If

            InitialiseLigne(3, HLIGNE)
            AddCelluleFond(12, 15, PositionTexteInCell.Droite, Bloc("CSGRADE"))

            ' Two steel descriptions exist: the older Acier with lFyImpose and a HiStar suffix,
            ' and AcierNew with lUser and FyImpose. In either case an imposed yield strength
            ' replaces the grade name, formatted as a pressure; the HiStar suffix can only appear
            ' with the older description.
            If Not MyBeam.lNewBase Then
                If MyBeam.SectionSup.Acier.lFyImpose Then
                    AddCellule(15, 15, PositionTexteInCell.Centre, "f\-y\= = " & GetString(MyBeam.SectionSup.Acier.Fy, Enu_TypeVariable.Pression))
                Else
                    sText = MyBeam.SectionSup.Acier.Nuance
                    If MyBeam.SectionSup.Acier.lHiStar Then sText = sText & " HiStar"
                    AddCellule(15, 15, PositionTexteInCell.Centre, sText)
                End If

                If MyBeam.SectionInf.Acier.lFyImpose Then
                    AddCellule(15, 15, PositionTexteInCell.Centre, "f\-y\= = " & GetString(MyBeam.SectionInf.Acier.Fy, Enu_TypeVariable.Pression))
                Else
                    sText = MyBeam.SectionInf.Acier.Nuance
                    If MyBeam.SectionInf.Acier.lHiStar Then sText = sText & " HiStar"
                    AddCellule(15, 15, PositionTexteInCell.Centre, sText)
                End If
            Else
                If MyBeam.SectionSup.AcierNew.lUser Then
                    AddCellule(15, 15, PositionTexteInCell.Centre, "f\-y\= = " & GetString(MyBeam.SectionSup.AcierNew.FyImpose, Enu_TypeVariable.Pression))
                Else
                    AddCellule(15, 15, PositionTexteInCell.Centre, MyBeam.SectionSup.AcierNew.Nuance)
                End If

                If MyBeam.SectionInf.AcierNew.lUser Then
                    AddCellule(15, 15, PositionTexteInCell.Centre, "f\-y\= = " & GetString(MyBeam.SectionInf.AcierNew.FyImpose, Enu_TypeVariable.Pression))
                Else
                    AddCellule(15, 15, PositionTexteInCell.Centre, MyBeam.SectionInf.AcierNew.Nuance)
                End If
            End If


            InitialiseLigne(3, HLIGNE)
            ' Each dimension row labels the quantity with the current length unit and prints the
            ' upper chord value then the lower chord value, in the same order as the heading
            ' cells.
            AddCelluleFond(12, 15, PositionTexteInCell.Droite, "h\-t\= (" & tabUnitLongueur(indUnitDimensions) & ")")
            AddCellule(15, 15, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.SectionSup.Ht, Enu_TypeVariable.DimensionNDC, 4, 1, False))
            AddCellule(15, 15, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.SectionInf.Ht, Enu_TypeVariable.DimensionNDC, 4, 1, False))


            InitialiseLigne(3, HLIGNE)
            AddCelluleFond(12, 15, PositionTexteInCell.Droite, "b\-f\= (" & tabUnitLongueur(indUnitDimensions) & ")")
            AddCellule(15, 15, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.SectionSup.Bf, Enu_TypeVariable.DimensionNDC, 4, 1, False))
            AddCellule(15, 15, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.SectionInf.Bf, Enu_TypeVariable.DimensionNDC, 4, 1, False))

            InitialiseLigne(3, HLIGNE)
            AddCelluleFond(12, 15, PositionTexteInCell.Droite, "t\-f\= (" & tabUnitLongueur(indUnitDimensions) & ")")
            AddCellule(15, 15, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.SectionSup.Tf, Enu_TypeVariable.DimensionNDC, 4, 1, False))
            AddCellule(15, 15, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.SectionInf.Tf, Enu_TypeVariable.DimensionNDC, 4, 1, False))

            InitialiseLigne(3, HLIGNE)
            AddCelluleFond(12, 15, PositionTexteInCell.Droite, "t\-w\= (" & tabUnitLongueur(indUnitDimensions) & ")")
            AddCellule(15, 15, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.SectionSup.Tw, Enu_TypeVariable.DimensionNDC, 4, 1, False))
            AddCellule(15, 15, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.SectionInf.Tw, Enu_TypeVariable.DimensionNDC, 4, 1, False))

            InitialiseLigne(3, HLIGNE)
            AddCelluleFond(12, 15, PositionTexteInCell.Droite, "r\-c\= (" & tabUnitLongueur(indUnitDimensions) & ")")
            AddCellule(15, 15, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.SectionSup.Rc, Enu_TypeVariable.DimensionNDC, 4, 1, False))
            AddCellule(15, 15, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.SectionInf.Rc, Enu_TypeVariable.DimensionNDC, 4, 1, False))

            ' Closes the table before any drawing is added; this branch leaves a blank line after
            ' the table, the other branch does not.
            FinTableau()
            SauteLigne()

            'Caractericstiques des sections
            If InfoACB.DetailNDC <> Enum_NiveauDetailNDC.Synthese Then
                ' Drawings and property sheets are only written when the detail level is not
                ' Synthese; the summary level stops at the table.
                MyNote.AddLigneInRapport("\IMG SECTIONSTD 10 80 50 Cadre")
                ' Types 2 and 3 get a second drawing on its own page and no property sheet; among
                ' the other types, 5 gets the composite sheet and all the rest the bare-steel
                ' sheet.
                If MyBeam.Type = 2 Or MyBeam.Type = 3 Then
                    'LWO horizontal ou vertical
                    SautePage()
                    MyNote.AddLigneInRapport("\IMG SECTIONSTDHV 10 80 50 Cadre")
                Else
                    SauteLigne()
                    If MyBeam.Type = 5 Then
                        EditionCaracteristiquesSectionMixte(MyBeam)
                    Else
                        EditionCaracteristiquesSection(MyBeam)
                    End If
                End If
            End If


        Else
            ' Single-profile cuts print one value column; only SmartBeam adds a heading row above
            ' it, so other cuts start directly with the profile row.
            AddLigneNDC("\TABLEAU 40")
            If MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam Then
                InitialiseLigne(2, HLIGNEENTETE)
                AddCellule(12, 0, PositionTexteInCell.Centre, "")
                AddCelluleFond(15, 15, PositionTexteInCell.Centre, Bloc("CSSMART"))
            End If

            InitialiseLigne(2, HLIGNE)
            AddCelluleFond(12, 15, PositionTexteInCell.Droite, Bloc("CSPROFILE"))

            If MyBeam.SectionSup.lUser Then
                AddCellule(15, 15, PositionTexteInCell.Centre, Bloc("CSCUSTOM"))
            Else
                AddCellule(15, 15, PositionTexteInCell.Centre, MyBeam.SectionSup.Etiquette)
            End If

            InitialiseLigne(2, HLIGNE)
            AddCelluleFond(12, 15, PositionTexteInCell.Droite, Bloc("CSGRADE"))
            ' Same steel rules as the ACB branch with the test order reversed: the newer
            ' description wins when lNewBase is set, and HiStar is only appended for the older
            ' one.
            If MyBeam.lNewBase Then

                If MyBeam.SectionSup.AcierNew.lUser Then
                    AddCellule(15, 15, PositionTexteInCell.Centre, "f\-y\= = " & GetString(MyBeam.SectionSup.AcierNew.FyImpose, Enu_TypeVariable.Pression))
                Else
                    sText = MyBeam.SectionSup.AcierNew.Nuance
                    AddCellule(15, 15, PositionTexteInCell.Centre, sText)
                End If

            ElseIf MyBeam.SectionSup.Acier.lFyImpose Then
                AddCellule(15, 15, PositionTexteInCell.Centre, "f\-y\= = " & GetString(MyBeam.SectionSup.Acier.Fy, Enu_TypeVariable.Pression))
            Else
                sText = MyBeam.SectionSup.Acier.Nuance
                If MyBeam.SectionSup.Acier.lHiStar Then sText = sText & " HiStar"
                AddCellule(15, 15, PositionTexteInCell.Centre, sText)
            End If

            InitialiseLigne(2, HLIGNE)
            AddCelluleFond(12, 15, PositionTexteInCell.Droite, "h\-t\= (" & tabUnitLongueur(indUnitDimensions) & ")")
            AddCellule(15, 15, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.SectionSup.Ht, Enu_TypeVariable.DimensionNDC, 4, 1, False))

            InitialiseLigne(2, HLIGNE)
            AddCelluleFond(12, 15, PositionTexteInCell.Droite, "b\-f\= (" & tabUnitLongueur(indUnitDimensions) & ")")
            AddCellule(15, 15, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.SectionSup.Bf, Enu_TypeVariable.DimensionNDC, 4, 1, False))

            InitialiseLigne(2, HLIGNE)
            AddCelluleFond(12, 15, PositionTexteInCell.Droite, "t\-f\= (" & tabUnitLongueur(indUnitDimensions) & ")")
            AddCellule(15, 15, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.SectionSup.Tf, Enu_TypeVariable.DimensionNDC, 4, 1, False))

            InitialiseLigne(2, HLIGNE)
            AddCelluleFond(12, 15, PositionTexteInCell.Droite, "t\-w\= (" & tabUnitLongueur(indUnitDimensions) & ")")
            AddCellule(15, 15, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.SectionSup.Tw, Enu_TypeVariable.DimensionNDC, 4, 1, False))

            InitialiseLigne(2, HLIGNE)
            AddCelluleFond(12, 15, PositionTexteInCell.Droite, "r\-c\= (" & tabUnitLongueur(indUnitDimensions) & ")")
            AddCellule(15, 15, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.SectionSup.Rc, Enu_TypeVariable.DimensionNDC, 4, 1, False))

            FinTableau()

            'Caractericstiques des sections
            If InfoACB.DetailNDC <> Enum_NiveauDetailNDC.Synthese Then
                MyNote.AddLigneInRapport("\IMG SECTIONSTD 10 80 50 Cadre")

                Dim iNumOuv As Integer
                ' One extra drawing per odd opening index, each on a new page, with the index
                ' passed to the directive; with four openings the loop gives 1 and 3, and with one
                ' or no opening it draws nothing.
                For iNumOuv = 1 To MyBeam.Ouvertures.Count - 1 Step 2
                    SautePage()
                    MyNote.AddLigneInRapport("\IMG SECTIONSTDLWO 10 80 50 Cadre " & iNumOuv)
                Next

                SauteLigne()

                ' The sheet set follows two flags: composite slab and isolated web opening. The
                ' bare-steel opening sheet receives False when it follows the composite sheets and
                ' True when it stands alone.
                Dim lPerfoMonMontant As Boolean = MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening
                If lPoutreMixte Then
                    If lPerfoMonMontant Then
                        'Section avec Perforation + béton 
                        EditionCaracteristiquesSectionLWOMixte(MyBeam, False, True)
                        'Section avec Perforation + béton + Etaiement
                        EditionCaracteristiquesSectionLWOMixte(MyBeam, True, False)
                        'Section avec Perforation en place
                        If Not MyBeam.Dalle.lEtaiement Then EditionCaracteristiquesSectionLWO(MyBeam, False)
                    Else
                        'Section mixte simplement
                        EditionCaracteristiquesSectionMixte(MyBeam)
                    End If
                Else
                    'Section acier simplement
                    If lPerfoMonMontant Then
                        'Section avec Perforation en place
                        EditionCaracteristiquesSectionLWO(MyBeam, True)
                    Else
                        'Section acier simplement
                        EditionCaracteristiquesSection(MyBeam)
                    End If
                End If
            End If

        End If

    End Sub
#End Region

#Region "EDITION PLAN DE LA POUTRE"

    ''' <summary>
    ''' Isolated web openings get their own plan writer; every other cut, ACB included, goes through
    ''' the cellular writer.
    ''' </summary>
    Private Sub EditionPlanPoutre(ByVal MyBeam As Cls_Beam)
        If MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening Then
            EditionPlanPoutreLWO(MyBeam)
        Else
            EditionPlanPoutreCellular(MyBeam)
        End If
    End Sub


    ''' <summary>
    ''' Locates xPos, measured from the lower-left start of the beam, among the openings. The scan
    ''' assumes openings are ordered by xPos, because it stops at the first one starting beyond
    ''' xPos. Outputs: lDansOuv tells whether xPos falls in an opening, iOuv is that opening,
    ''' iOuvLastIn is the last opening lying wholly to the left (-1 if none), lMajGauche tells
    ''' whether xPos is in the first three quarters of the opening, and lPetiteOuv whether its
    ''' height is at most 0.6 of HauteurOri. iOuv, lMajGauche and lPetiteOuv keep their previous
    ''' values when xPos is not inside an opening.
    ''' </summary>
    Private Sub AnalysePositionSeparation(ByVal MyBeam As Cls_Beam, ByVal xPos As Double, ByRef lDansOuv As Boolean, ByRef iOuv As Integer, ByRef lMajGauche As Boolean, ByRef lPetiteOuv As Boolean, ByRef iOuvLastIn As Integer)

        ' xPos par rapport au début inférieur gauche de la poutre 

        Dim demiLOuv As Double
        Dim HauteurPoutre As Double = MyBeam.HauteurOri

        Dim iAxeOuv As Integer
        Dim lOk, lInOuv As Boolean
        Dim OuvDeb, OuvFin As Double

        lInOuv = False
        lOk = True
        iAxeOuv = -1

        With MyBeam.Ouvertures

            iOuvLastIn = -1
            While lOk And Not lInOuv And iAxeOuv < .Count - 1
                iAxeOuv = iAxeOuv + 1
                demiLOuv = .Item(iAxeOuv).Largeur / 2
                OuvDeb = .Item(iAxeOuv).xPos - demiLOuv
                OuvFin = .Item(iAxeOuv).xPos + demiLOuv
                ' The 0.0001 tolerance on both edges makes a position touching an opening's edge
                ' count as inside it.
                If OuvDeb > (xPos + 0.0001) Then
                    lOk = False
                ElseIf OuvFin < (xPos - 0.0001) Then
                    iOuvLastIn = iAxeOuv
                Else
                    lInOuv = True
                    iOuv = iAxeOuv
                End If
            End While

            If lInOuv Then
                lDansOuv = True
                ' Example: an opening at xPos 1.0 with Largeur 0.4 spans 0.8 to 1.2, and its
                ' three-quarter point is 1.1, so xPos 1.05 sets lMajGauche True and xPos 1.15 sets
                ' it False.
                If xPos < OuvDeb + (OuvFin - OuvDeb) * 3 / 4 Then
                    lMajGauche = True
                Else
                    lMajGauche = False
                End If
                lPetiteOuv = .Item(iOuv).Hauteur <= 0.6 * HauteurPoutre
            Else
                lDansOuv = False
            End If

        End With

    End Sub

    ''' <summary>
    ''' Splits the span into consecutive segments by opening index, keeping each segment close to a
    ''' maximum spacing, and writes one plan page per segment. Each page carries the segment's first
    ''' and last indices, the widest straight segment and, for curved beams, the largest curved
    ''' extent.
    ''' </summary>
    Private Sub EditionPlanPoutreCellular(ByVal MyBeam As Cls_Beam)

        Dim sText As String
        Dim MaxLg As Double
        Dim Encombrement As Double = 0F
        Dim EncombrementCourbe As Double

        Dim lOk As Boolean
        Dim i As Integer
        Dim TabiDebut As New List(Of Integer)
        Dim TabiFin As New List(Of Integer)
        Dim Ht As Double
        Dim lLongueurCourbe As Boolean
        Dim lPoutreMixte As Boolean
        Dim lPoutreCelLg As Boolean
        Dim iOuv As Integer
        Dim Largeur1 As Double
        Dim MargeEtrave As Double
        Dim lLoop As Boolean
        Dim xPos As Double

        MaxLg = MyBeam.PorteeH
        ' A margin of 1% of the horizontal span lets a segment end at an axis slightly short of
        ' Distmaxi; a 12 span gives 0.12.
        MargeEtrave = MaxLg / 100

        lLongueurCourbe = MyBeam.Type = 4
        lPoutreMixte = MyBeam.EstPoutreMixte

        ' Every cut other than PoutrelleACB sizes the spacing from the upper section height; ACB
        ' uses the larger of the original and extended beam heights.
        If MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB Then
            lPoutreCelLg = False
        Else
            lPoutreCelLg = True
        End If


        ' Nothing is drawn at the Synthese level or when the beam has no openings, since
        ' segmentation needs opening axes.
        If InfoACB.DetailNDC <> Enum_NiveauDetailNDC.Synthese And MyBeam.Ouvertures.Count <> 0 Then


#Region "ESPACEMENT MAXI DES CORNIERES POUR V=0.577h"

            If lPoutreCelLg Then
                Ht = MyBeam.SectionSup.Ht
            Else
                Dim HauteurMontant As Double = Max(MyBeam.HauteurOri, MyBeam.HauteurExt)
                Ht = HauteurMontant
            End If

            'Hauteur du plat support de la dalle
            If lPoutreMixte Then Ht = Ht + MyBeam.Dalle.Epaisseur

            'Portée de calcul du nombre de croix
            Dim L_Fct_NumCroix As Double
            If lLongueurCourbe Then
                L_Fct_NumCroix = MyBeam.LongueurDeveloppee()
            Else
                L_Fct_NumCroix = MyBeam.PorteeH
            End If
            L_Fct_NumCroix = MyBeam.PorteeH

            'Nombre de croix
            Dim QteCroix As Double = L_Fct_NumCroix / (6 * Ht)
            ' Ht grows by the slab thickness on composite beams. Example: span 12 and Ht 0.5 give
            ' 12 / 3 = 4, so Qte = 5 and Distmaxi = 2.4; the Max with 1 keeps at least one segment
            ' and avoids a division by zero.
            Dim Qte As Integer = System.Math.Max(Floor(QteCroix) + 1, 1)

            'Distance maximum entre corniere (mesuré suivant la fibre moyenne)
            Dim Distmaxi As Double = L_Fct_NumCroix / Qte

#End Region

            '-------------------------------------------------------------------
            '   On balaye toutes les ouverture de droite à gauche
            '   On cherche à prendre le maximum d'arrache en fonction EheaMax
            '-------------------------------------------------------------------

            TabiDebut.Add(1)
            ' The first segment starts at opening index 1, and xPos starts at its default 0, the
            ' left end of the beam. Each pass scans axes after the current segment's start until
            ' one lies at least Distmaxi minus the margin beyond the previous cut.
            lOk = True

            Dim xLast As Double
            While lOk

                lLoop = False
                iOuv = TabiDebut(TabiDebut.Count - 1)
                While iOuv < MyBeam.Ouvertures.Count - 1 And Not lLoop
                    iOuv = iOuv + 1
                    xLast = MyBeam.PositionAxeMontant(iOuv)
                    lLoop = (xLast >= xPos + Distmaxi - MargeEtrave)
                End While

                ' Example with Distmaxi 2.4 and margin 0.12: axes at 0.8, 1.6 and 2.4 end the
                ' segment at 2.4 (2.4 ≥ 2.28), so Encombrement becomes 2.4 and the next segment
                ' starts one index later. When no axis qualifies, the last segment runs to the end
                ' of the span.
                If lLoop Then
                    '=============================================================
                    'On obtient:
                    '     une position de montant iOuv suivant lequel on déplacera une section en iOuv+1
                    '     une appui en iuv+1 si cela arrive pour la section suivante
                    '=============================================================
                    TabiFin.Add(iOuv)
                    TabiDebut.Add(iOuv + 1)
                    Largeur1 = xLast - xPos
                    Encombrement = System.Math.Max(Encombrement, Largeur1)
                    xPos = xLast
                Else
                    lOk = False
                    ' Ouvertures.Count marks the end of the beam, and the curved-extent loop tests
                    ' for that same value.
                    TabiFin.Add(MyBeam.Ouvertures.Count)
                    Largeur1 = MyBeam.PorteeH - xPos
                    Encombrement = System.Math.Max(Encombrement, Largeur1)
                End If

            End While

            Dim alpha_1 As Double, alpha_2 As Double
            Dim Lprime_1 As Double, Lprime_2 As Double
            Dim iOuvDeb As Integer, iOuvFin As Integer
            Dim c1 As Double, c2 As Double
            Dim AngleOuvertureAxe As Double

            'Calcule de l'encombrement pour courbe
            If lLongueurCourbe Then

                ' For each segment, alpha_1 and alpha_2 bound it: the beam ends use plus or minus
                ' half of AnglePoutreCourbe, and an interior cut uses the midpoint of the xPos of
                ' the two openings on either side of it.
                AngleOuvertureAxe = MyBeam.AnglePoutreCourbe

                'Calcul de l'encombrement de la poutre
                EncombrementCourbe = 0
                For i = 0 To TabiDebut.Count - 1
                    iOuvDeb = TabiDebut.Item(i)
                    iOuvFin = TabiFin.Item(i)

                    'angle au centre de la courbe
                    If iOuvDeb = 1 Then
                        alpha_1 = -AngleOuvertureAxe / 2
                    ElseIf iOuvDeb = MyBeam.Ouvertures.Count Then
                        alpha_1 = MyBeam.Ouvertures.Item(iOuvDeb - 1).xPos - MyBeam.Espacement / 2
                    Else
                        alpha_1 = (MyBeam.Ouvertures.Item(iOuvDeb - 1).xPos + MyBeam.Ouvertures.Item(iOuvDeb).xPos) / 2
                    End If
                    If iOuvFin = MyBeam.Ouvertures.Count Then
                        alpha_2 = AngleOuvertureAxe / 2
                    Else
                        alpha_2 = (MyBeam.Ouvertures.Item(iOuvFin - 1).xPos + MyBeam.Ouvertures.Item(iOuvFin).xPos) / 2
                    End If

                    ' When the bounds have opposite signs the segment spans zero, so the outer
                    ' chord's projection uses cos(0) = 1. Otherwise it uses the bound nearest
                    ' zero, while the inner chord always uses the bound farthest from zero.
                    If alpha_1 * alpha_2 < 0 Then
                        c1 = 0
                        c2 = Max(Abs(alpha_2), Abs(alpha_1))
                    Else
                        c1 = Min(Abs(alpha_2), Abs(alpha_1))
                        c2 = Max(Abs(alpha_2), Abs(alpha_1))
                    End If

                    'Longueur de la ligne enveloppe la plus courte
                    Lprime_2 = (MyBeam.RayCourbe - MyBeam.HMembInfOri) * Cos(c2)
                    ' Example: RayCourbe 10, both member heights 0.3, bounds -0.1 and 0.2 give c1
                    ' = 0 and c2 = 0.2, so Lprime_1 = 10.3 and Lprime_2 = 9.7 × 0.98007 ≈ 9.5067,
                    ' giving an extent of about 0.7933.
                    Lprime_1 = (MyBeam.RayCourbe + MyBeam.HMembSupOri) * Cos(c1)

                    'Encombrement maxi
                    EncombrementCourbe = Max(EncombrementCourbe, Lprime_1 - Lprime_2)
                Next
            End If

            ' The same suffix goes on every page: the straight extent with three decimals and the
            ' curved extent with four, which stays 0 for straight beams.
            sText = " " & Format(Encombrement, FORMATGAMMA) & " " & Format(EncombrementCourbe, "0.0000")
            For i = 0 To TabiDebut.Count - 1
                SautePage()
                ' Each page names its segment by first and last opening index, followed by the
                ' shared extents.
                MyNote.AddLigneInRapport("\IMG PlanPoutre 10 80 85 NoCadre " & TabiDebut.Item(i) & " " & TabiFin.Item(i) & sText)
            Next

        End If

    End Sub

#End Region

End Module
