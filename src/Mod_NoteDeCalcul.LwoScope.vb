Option Strict Off
Option Explicit On

Imports LorlaZo.Mod_Declarations

Partial Module Mod_NoteDeCalcul
#Region "Constantes Module"

#End Region

#Region "Variables Module"
#End Region

#Region "Procedures and Functions (NDC-editionverifOOS)"
    ''' <summary>
    ''' Writes the out-of-scope warning block: a heading and introduction, then two lines for each
    ''' failed check, naming the part and printing "measured &lt; limit" or "measured &gt; limit" in
    ''' note units.
    ''' </summary>
    Private Sub EditionOutOfScopeLWO(ByVal MyBeam As Cls_Beam)
        Dim EntraxeMin As Double
        Dim HminRaid As Double
        Dim PoutreMixte As Boolean
        Dim nbOuv As Integer
        Dim Houv As Double
        Dim SpaceSup As Double
        Dim SpaceInf As Double
        Dim Ht As Double
        Dim lRaisdissage As Boolean
        Dim unOuv As Integer
        Dim DiametreMax As Double
        Dim DemiLargeurMontantExtMini As Double
        Dim LargeurOuv As Double
        Dim ind As Integer

        'Essai si les justifications sont respectées
        nbOuv = MyBeam.Ouvertures.Count
        Ht = MyBeam.SectionSup.Ht
        PoutreMixte = (MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte)


        'Préparation des cadres commun à tous les cas
        AddTitre(2, Bloc.Item("OOSWARNING"))
        AddLigneNDC("\TW2\G" & Bloc.Item("OOSWARNING2") & ".\g")    '### MULTILINGUE
        AddLigneNDC(TABW2 & Bloc.Item("OOSWARNING3") & " :")
        AddLigneNDC("\TW2\I  (To be continued) \i ")      '### MULTILINGUE

        ' With no openings only the header is written; the Item(0) and Item(nbOuv - 1) reads below
        ' need at least one opening.
        If nbOuv > 0 Then
            Dim d1 As Double
            'Montant extremités
            With MyBeam.Ouvertures.Item(0)
                DemiLargeurMontantExtMini = LargeurMinMontantExt((.Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE), .Largeur, .Hauteur)

                ' Left end post width is measured from x = 0 to the left edge of the first
                ' opening, e.g. xPos 800 and Largeur 400 give d1 = 600.
                d1 = .xPos - (.Largeur / 2)


                ' Because of "<=" with the 0.0001 margin, a post exactly equal to the minimum is
                ' still reported.
                If d1 - 0.0001 <= DemiLargeurMontantExtMini Then
                    AddLigneNDC("\TW3Width of the left end post :")
                    AddLigneNDC("\TW3\Gw\-end,l\= = " & GetStringInUnit(d1, Enu_TypeVariable.DimensionNDC, 3, 2, True) & " < w\-min\= = " & GetStringInUnit(DemiLargeurMontantExtMini, Enu_TypeVariable.DimensionNDC, 3, 2, True) & "\g")
                End If
            End With 'Ouverture 1

            With MyBeam.Ouvertures.Item(nbOuv - 1)
                ' Right end post width is measured from the right edge of the last opening to
                ' PorteeH, e.g. PorteeH 6000, xPos 5500, Largeur 400 give d1 = 300.
                d1 = MyBeam.PorteeH - .xPos - (.Largeur / 2)
                DemiLargeurMontantExtMini = LargeurMinMontantExt((.Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE), .Largeur, .Hauteur)

                If d1 - 0.0001 <= DemiLargeurMontantExtMini Then
                    AddLigneNDC("\TW3Width of the right end post :")
                    AddLigneNDC("\TW3\Gw\-end,r\= = " & GetStringInUnit(d1, Enu_TypeVariable.DimensionNDC, 3, 2, True) & " < w\-min\= = " & GetStringInUnit(DemiLargeurMontantExtMini, Enu_TypeVariable.DimensionNDC, 3, 2, True) & "\g")
                End If
            End With  'Ouverture n

            For ind = 0 To nbOuv - 2
                ' Minimum centre-to-centre spacing for each adjacent pair, taking half the section
                ' height and whether the beam is composite.
                EntraxeMin = EntraxeMontantIntermediaireMin(MyBeam.Ouvertures.Item(ind), MyBeam.Ouvertures.Item(ind + 1), 0.5 * MyBeam.SectionSup.Ht, (MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte))
                ' A pair fails only when its centre distance falls short of the minimum by more
                ' than 0.0001.
                If MyBeam.Ouvertures.Item(ind + 1).xPos - MyBeam.Ouvertures.Item(ind).xPos < EntraxeMin - 0.0001 Then
                    Dim dec As Double
                    Dim dmin As Double

                    ' The printed values subtract the same dec from both the centre distance and
                    ' its minimum, so the printed inequality holds exactly when the test above
                    ' does; e.g. x 1000 and 1800, widths 400 and 600 give dec = 500 and d1 = 300.
                    dec = (MyBeam.Ouvertures.Item(ind + 1).Largeur + MyBeam.Ouvertures.Item(ind).Largeur) / 2
                    d1 = MyBeam.Ouvertures.Item(ind + 1).xPos - MyBeam.Ouvertures.Item(ind).xPos - dec
                    dmin = EntraxeMin - dec
                    AddLigneNDC("\TW3Width of the post between openings no " & ind + 1 & " and " & ind + 2)
                    AddLigneNDC("\TW3\Gw = " & GetStringInUnit(d1, Enu_TypeVariable.DimensionNDC, 3, 2, True) & " < w\-min\= = " & GetStringInUnit(dmin, Enu_TypeVariable.DimensionNDC, 3, 2, True) & "\g")
                End If
            Next

            For ind = 0 To nbOuv - 1
                With MyBeam.Ouvertures.Item(ind)
                    Houv = .Hauteur
                    LargeurOuv = .Largeur
                    lRaisdissage = (.RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie)

                    ' yPos is the opening centre measured from the bottom of the section, e.g. Ht
                    ' 500, yPos 250, Houv 300 leave 100 for each chord.
                    SpaceSup = Ht - .yPos - (Houv / 2)
                    SpaceInf = .yPos - (Houv / 2)

                    ' The same minimum tee height applies to both chords and depends on opening
                    ' width, longitudinal stiffening, composite action and shape.
                    HminRaid = HauteurMinimaleMembrure(MyBeam.SectionSup, LargeurOuv, lRaisdissage, PoutreMixte, (.Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE))
                    ' Strict "<" here, unlike the "<=" end-post test, so a chord exactly at the
                    ' minimum passes.
                    If SpaceInf - 0.0001 < HminRaid Then
                        AddLigneNDC("\TW3Height of the lower chord at opening no " & ind + 1)
                        AddLigneNDC("\TW3\Gh\-tee,bot\= = " & GetStringInUnit(SpaceInf, Enu_TypeVariable.DimensionNDC, 3, 2, True) & " < h\-tee,min\= = " & GetStringInUnit(HminRaid, Enu_TypeVariable.DimensionNDC, 3, 2, True) & "\g")
                    End If
                    If SpaceSup - 0.0001 < HminRaid Then
                        AddLigneNDC("\TW3Height of the upper chord at opening no " & ind + 1)
                        AddLigneNDC("\TW3\Gh\-tee,top\= = " & GetStringInUnit(SpaceSup, Enu_TypeVariable.DimensionNDC, 3, 2, True) & " < h\-tee,min\= = " & GetStringInUnit(HminRaid, Enu_TypeVariable.DimensionNDC, 3, 2, True) & "\g")
                    End If
                End With
            Next

            ' Second pass on size limits by shape; HminRaid is reused here as an upper bound, and
            ' shapes other than circular or rectangular are not checked.
            For unOuv = 0 To nbOuv - 1
                With MyBeam.Ouvertures.Item(unOuv)
                    Select Case .Shape
                        Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                            DiametreMax = .Diametre
                            ' The allowed diameter is a fixed ratio of the steel section height.
                            HminRaid = LimitesLWO.RatioMaxAsurHCirculaire * MyBeam.SectionSup.Ht
                            If DiametreMax - 0.0001 > HminRaid Then
                                AddLigneNDC("\TW3Diameter of opening no " & unOuv + 1)
                                AddLigneNDC("\TW3\Gd = " & GetStringInUnit(DiametreMax, Enu_TypeVariable.DimensionNDC, 3, 2, True) & " > d\-min\= = " & _
                                    GetStringInUnit(HminRaid, Enu_TypeVariable.DimensionNDC, 3, 2, True) & "\g")
                            End If
                        Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                            ' Vérif Hauteur ouverture 
                            '-------------------------
                            Houv = .Hauteur
                            LargeurOuv = .Largeur
                            lRaisdissage = (.RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie)
                            ' The allowed rectangular height is its own fixed ratio of the steel
                            ' section height.
                            HminRaid = LimitesLWO.RatioMaxAsurHRectangulaire * MyBeam.SectionSup.Ht
                            If Houv - 0.0001 > HminRaid Then
                                AddLigneNDC("\TW3Height of opening no " & unOuv + 1)
                                AddLigneNDC("\TW3\Gh\-0\= = " & GetStringInUnit(Houv, Enu_TypeVariable.DimensionNDC, 3, 2, True) & " > h\-min\= = " & _
                                    GetStringInUnit(HminRaid, Enu_TypeVariable.DimensionNDC, 3, 2, True) & "\g")
                            End If

                            ' Vérif longueur ouverture  
                            ' --------------------------------------------
                            HminRaid = LargeurMaxiOuvRectFromHauteur(Houv, lRaisdissage, PoutreMixte)

                            If LargeurOuv - 0.0001 > HminRaid Then
                                AddLigneNDC("\TW3Length of opening no " & unOuv + 1)
                                AddLigneNDC("\TW3\Ga\-0\= = " & GetStringInUnit(LargeurOuv, Enu_TypeVariable.DimensionNDC, 3, 2, True) & " > a\-min\= = " & _
                                    GetStringInUnit(HminRaid, Enu_TypeVariable.DimensionNDC, 3, 2, True) & "\g")
                            End If
                    End Select
                End With
            Next
        End If
    End Sub

    ''' --------------------------------------------------
    ''' <summary>
    ''' Retourne si l'ouverture est dans ou hors du domaine d'application
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' --------------------------------------------------
    Public Function IsOutOfOriginalScopeLWO(ByVal MyBeam As Cls_Beam) As Boolean
        Dim EntraxeMin As Double
        Dim HminRaid As Double
        Dim PoutreMixte As Boolean
        Dim nbOuv As Integer
        Dim Houv As Double
        Dim SpaceSup As Double
        Dim SpaceInf As Double
        Dim Ht As Double
        Dim lRaisdissage As Boolean
        Dim unOuv As Integer
        Dim DiametreMax As Double
        Dim DemiLargeurMontantExtMini As Double
        Dim LargeurOuv As Double
        Dim ind As Integer

        ' The result starts False and any failed check sets it True; checks do not stop early, so
        ' every opening is examined even after a failure.
        IsOutOfOriginalScopeLWO = False
        'Essai si les justifications sont respectées
        nbOuv = MyBeam.Ouvertures.Count
        Ht = MyBeam.SectionSup.Ht
        PoutreMixte = (MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte)

        If nbOuv > 0 Then
            With MyBeam.Ouvertures.Item(0)
                Dim d1 As Double
                d1 = .xPos - (.Largeur / 2)
                DemiLargeurMontantExtMini = LargeurMinMontantExt((.Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE), .Largeur, .Hauteur)
                ' Same end-post test and tolerance as in EditionOutOfScopeLWO, so the flag matches
                ' the printed left-post warning.
                If d1 - 0.0001 <= DemiLargeurMontantExtMini Then IsOutOfOriginalScopeLWO = True
            End With 'Ouverture 1

            With MyBeam.Ouvertures.Item(nbOuv - 1)
                Dim d1 As Double
                d1 = MyBeam.PorteeH - .xPos - (.Largeur / 2)
                DemiLargeurMontantExtMini = LargeurMinMontantExt((.Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE), .Largeur, .Hauteur)
                ' Right end post, measured from the last opening's right edge to PorteeH.
                If d1 - 0.0001 <= DemiLargeurMontantExtMini Then IsOutOfOriginalScopeLWO = True
            End With  'Ouverture n

            For ind = 0 To nbOuv - 2
                EntraxeMin = EntraxeMontantIntermediaireMin(MyBeam.Ouvertures.Item(ind), MyBeam.Ouvertures.Item(ind + 1), 0.5 * MyBeam.SectionSup.Ht, (MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte))
                ' Adjacent-opening spacing test, identical to the report version.
                If MyBeam.Ouvertures.Item(ind + 1).xPos - MyBeam.Ouvertures.Item(ind).xPos < EntraxeMin - 0.0001 Then
                    IsOutOfOriginalScopeLWO = True
                End If
            Next

            For ind = 0 To nbOuv - 1
                With MyBeam.Ouvertures.Item(ind)
                    Houv = .Hauteur
                    LargeurOuv = .Largeur
                    lRaisdissage = (.RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie)

                    SpaceSup = Ht - .yPos - (Houv / 2)
                    SpaceInf = .yPos - (Houv / 2)

                    HminRaid = HauteurMinimaleMembrure(MyBeam.SectionSup, LargeurOuv, lRaisdissage, PoutreMixte, (.Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE))
                    ' Chord height tests keep the strict "<" used in the report.
                    If SpaceInf - 0.0001 < HminRaid Then
                        IsOutOfOriginalScopeLWO = True
                    End If
                    If SpaceSup - 0.0001 < HminRaid Then
                        IsOutOfOriginalScopeLWO = True
                    End If
                End With
            Next

            For unOuv = 0 To nbOuv - 1
                With MyBeam.Ouvertures.Item(unOuv)
                    Select Case .Shape
                        Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                            DiametreMax = .Diametre
                            HminRaid = LimitesLWO.RatioMaxAsurHCirculaire * MyBeam.SectionSup.Ht
                            ' Diameter and rectangular size limits follow, with the same ratios
                            ' and tolerance as the report.
                            If DiametreMax - 0.0001 > HminRaid Then
                                IsOutOfOriginalScopeLWO = True
                            End If
                        Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                            ' Vérif Hauteur ouverture 
                            '-------------------------
                            Houv = .Hauteur
                            LargeurOuv = .Largeur
                            lRaisdissage = (.RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie)
                            HminRaid = LimitesLWO.RatioMaxAsurHRectangulaire * MyBeam.SectionSup.Ht
                            If Houv - 0.0001 > HminRaid Then
                                IsOutOfOriginalScopeLWO = True
                            End If

                            ' Vérif longueur ouverture  
                            ' --------------------------------------------
                            HminRaid = LargeurMaxiOuvRectFromHauteur(Houv, lRaisdissage, PoutreMixte)

                            If LargeurOuv - 0.0001 > HminRaid Then
                                IsOutOfOriginalScopeLWO = True
                            End If
                    End Select
                End With
            Next
        End If
    End Function
    ''' --------------------------------------------------
    ''' <summary>
    ''' Edition Eventuelle du plan
    ''' </summary>
    ''' --------------------------------------------------
    Private Sub EditionPlanPoutreLWO(ByVal MyBeam As Cls_Beam)
        Dim Ht As Double
        Dim Nbpot As Integer
        Dim Porte As Double
        Dim Lposmini As Double   ' espace mimimun entre deux potaux ou 2 poteaux et les extremites de la poutre (di)
        Dim Entr As Double
        Dim PosPoteau As New List(Of Double)
        Dim Encore As Boolean
        Dim Compt As Integer
        Dim NiveauDetail As Enum_NiveauDetailNDC
        Dim posOK As Boolean
        Dim alePoteauGauche As Boolean
        Dim alePoteauDroite As Boolean
        Dim noOuvDroite As Integer
        Dim noOuvGauche As Integer
        Dim PoutreMixte As Boolean
        Dim DiamOuvML As Double
        Dim DebPoteau As New List(Of Double)
        Dim DernierPoteau As Double

        ' Draws the beam as several plan images, each covering one section of the span between cut
        ' points chosen to fall on web posts where possible.
        PoutreMixte = MyBeam.EstPoutreMixte
        DiamOuvML = 0

        Encore = True
        Nbpot = MyBeam.Ouvertures.Count

        NiveauDetail = InfoACB.DetailNDC
        ' At the synthesis detail level no plans are produced.
        If NiveauDetail = Enum_NiveauDetailNDC.Synthese Then Exit Sub
        ' Calcul de l'espace minimum entre 2 poteaux
        Ht = MyBeam.SectionSup.Ht
        ' For a composite beam the slab thickness is added, which lengthens the minimum section.
        If PoutreMixte Then Ht = Ht + MyBeam.Dalle.Epaisseur
        Porte = MyBeam.PorteeH
        ' Each image covers about 6 × Ht; e.g. Ht 500 and span 7000 give Lposmini 3000, NbImg =
        ' Floor(2.33) + 1 = 3 and a first target spacing of 2333.3.
        Lposmini = 6 * Ht
        Dim NbImg As Integer = Math.Max(Math.Floor(Porte / Lposmini) + 1, 1)
        Entr = Porte / NbImg

        DernierPoteau = 0
        Compt = 0
        Dim xDeb_CurPoteau As Double = 0
        ' Calcul de la position des PotP : xPos
        Encore = True
        ' The first cut is aimed at one spacing from the beam start.
        Dim xPos_CurPoteau As Double = xDeb_CurPoteau + Entr

        Dim xFin_CurPoteau As Double
        ' Each pass records one section start in DebPoteau and one end in PosPoteau, so both lists
        ' always have NbImg entries; the last section always ends at PorteeH.
        Do While Encore
            DebPoteau.Add(xDeb_CurPoteau)
            If Compt = NbImg - 1 Then
                PosPoteau.Add(MyBeam.PorteeH)
                Encore = False
            Else
                ' The outcome for the target cut is read back from posOK, noOuvDroite, noOuvGauche
                ' and the two side flags.
                AnalysePositionSeparation(MyBeam, xPos_CurPoteau, posOK, noOuvDroite, alePoteauDroite, alePoteauGauche, noOuvGauche)
                If posOK Then
                    ' When a side flag is set, the cut is moved just right of opening noOuvDroite:
                    ' half the minimum post width past its right edge, or less when the following
                    ' opening is close.
                    If alePoteauDroite Or alePoteauGauche Then
                        ' Bord droit poteau
                        Dim xBordDroit As Double = MyBeam.Ouvertures.Item(noOuvDroite).xPos + MyBeam.Ouvertures.Item(noOuvDroite).Largeur / 2
                        If noOuvDroite < Nbpot - 1 Then
                            xFin_CurPoteau = xBordDroit + Math.Min(LimitesLWO.LargeurMontantMin / 2, (MyBeam.Ouvertures.Item(noOuvDroite + 1).xPos - MyBeam.Ouvertures.Item(noOuvDroite + 1).Largeur / 2 - xBordDroit) / 2)
                        Else
                            xFin_CurPoteau = xBordDroit + (LimitesLWO.LargeurMontantMin / 2)
                        End If
                    Else
                        ' Otherwise the cut goes left of opening noOuvDroite's left edge, backed
                        ' off by half the minimum post width, or less if the gap to the earlier
                        ' opening's right edge is smaller.
                        Dim xBordGauche As Double = MyBeam.Ouvertures.Item(noOuvDroite).xPos - MyBeam.Ouvertures.Item(noOuvDroite).Largeur / 2
                        If noOuvDroite = 0 Then
                            xFin_CurPoteau = xBordGauche - LimitesLWO.LargeurMontantMin / 2
                        Else
                            xFin_CurPoteau = xBordGauche - Math.Min(LimitesLWO.LargeurMontantMin, xBordGauche - (MyBeam.Ouvertures.Item(noOuvDroite - 1).xPos + MyBeam.Ouvertures.Item(noOuvDroite - 1).Largeur / 2)) / 2
                        End If
                    End If
                Else
                    ' Si le poteau est dans une ouverture (poteau intermédiaire)
                    If noOuvGauche = -1 Then
                        ' Le Poteau est au début de la poutre;
                        If Nbpot = 0 Then
                            xFin_CurPoteau = xPos_CurPoteau
                        Else
                            ' Before the first opening the target is kept unless it comes within
                            ' half the minimum post width of that opening's left edge.
                            xFin_CurPoteau = Math.Min(xPos_CurPoteau, MyBeam.Ouvertures.Item(0).xPos - MyBeam.Ouvertures.Item(0).Largeur / 2 - (LimitesLWO.LargeurMontantMin) / 2)
                        End If
                    ElseIf noOuvGauche = Nbpot - 1 Then
                        ' Bord droit poteau
                        Dim xBord As Double = MyBeam.Ouvertures.Item(noOuvGauche).xPos + MyBeam.Ouvertures.Item(noOuvGauche).Largeur / 2
                        ' After the last opening the cut is pushed at least half the minimum post
                        ' width past its right edge.
                        xFin_CurPoteau = Math.Max(xPos_CurPoteau, xBord + LimitesLWO.LargeurMontantMin / 2)
                    Else
                        ' Bord droit poteau
                        Dim xBord1 As Double = MyBeam.Ouvertures.Item(noOuvGauche).xPos + MyBeam.Ouvertures.Item(noOuvGauche).Largeur / 2 + LimitesLWO.LargeurMontantMin / 2
                        ' Bord gauche ouvertures suivante
                        Dim xBord2 As Double = MyBeam.Ouvertures.Item(noOuvGauche + 1).xPos - MyBeam.Ouvertures.Item(noOuvGauche + 1).Largeur / 2 - LimitesLWO.LargeurMontantMin / 2
                        ' Between two openings the cut is clamped between the two post limits; Max
                        ' is applied last, so if the limits cross the left one wins.
                        xFin_CurPoteau = Math.Max(xBord1, Math.Min(xPos_CurPoteau, xBord2))
                    End If
                End If
                PosPoteau.Add(xFin_CurPoteau)
                DernierPoteau = xFin_CurPoteau
                Compt = Compt + 1
                Encore = (Compt < NbImg)
                If Encore Then
                    ' The remaining span is shared equally among the images left, e.g. span 7000,
                    ' first cut moved to 2500, Compt 1 of 3 gives Entr 2250.
                    Entr = (MyBeam.PorteeH - DernierPoteau) / (NbImg - Compt)
                End If
                ' The next section starts exactly where this one ends, so sections cover the span
                ' with no gaps.
                xDeb_CurPoteau = xFin_CurPoteau
                xPos_CurPoteau = xFin_CurPoteau + Entr
            End If
        Loop

        Dim Diamax As Double
        Dim Diam As String
        ' Diamax is the longest section length; the same value is appended to every image command.
        Diamax = PosPoteau(0) - DebPoteau(0)
        For i As Integer = 1 To PosPoteau.Count - 1
            If PosPoteau(i) - DebPoteau(i) > Diamax Then Diamax = PosPoteau(i) - DebPoteau(i)
        Next
        Diam = " " & Format(Diamax, FORMATGAMMA)


        ' Dessin des PotP et des poteaux
        For i As Integer = 0 To PosPoteau.Count - 1
            ' Each plan starts on a new page.
            SautePage()
            ' Image command arguments: section start, section end and the longest section length,
            ' each formatted to three decimals.
            MyNote.AddLigneInRapport("\IMG PlanPoutreLWO 10 80 85 NoCadre " & Format(DebPoteau(i), FORMATGAMMA) & " " & Format(PosPoteau.Item(i), FORMATGAMMA) & Diam)
        Next
    End Sub

    ''' <summary>
    ''' Builds the stiffener table: one row per opening showing longitudinal and vertical stiffening
    ''' and the stiffener dimensions, or a single sentence when no opening is stiffened.
    ''' </summary>
    Private Sub EditeRaidissageLWO(ByVal MyBeam As Cls_Beam)
        Dim noOuv As Integer
        Dim lRaidTrou As Boolean
        Dim lRaidTrou2 As Boolean
        Dim tabW(5) As Single
        Dim s As String
        Dim Ratio As Decimal
        Dim Lambda As Decimal
        Dim Hw As Decimal
        Dim Lambda1 As Decimal
        Dim haut As Boolean = True
        Dim NBligne As Integer
        Dim AmeElancee As Boolean

        ' Only isolated-web-opening beams have this table, and it is skipped while no opening has
        ' been placed.
        If MyBeam.Decoupe <> Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening Then Exit Sub
        ' cas ou aucune ouverture n'a encore été positonne:
        ' -------------------------------------------------
        If MyBeam.Ouvertures.Count = 0 Then Exit Sub

        ' Column widths: opening number, longitudinal stiffener, vertical stiffener, then the
        ' three dimension columns.
        tabW = New Single() {5.0, 15, 15, 9, 9, 9}
        Dim WarningSS As Boolean = False
        noOuv = -1
        ' The loop stops at the first stiffened opening; haut stays True only when every opening
        ' is unstiffened.
        While haut And noOuv < MyBeam.Ouvertures.Count - 1
            noOuv += 1
            If MyBeam.Ouvertures.Item(noOuv).RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie Then
                haut = False
            End If
        End While
        ' NBligne is the row count passed to AddTitre; assigning Count × 1.5 to an Integer rounds
        ' half to even, e.g. 3 openings give 4.5 → 4.
        If haut Then
            NBligne = 3
        Else
            NBligne = MyBeam.Ouvertures.Count * 1.5
        End If
        ' Hw is the clear web depth between the flanges, less the root radii, and Ratio is its
        ' slenderness Hw / Tw.
        Hw = MyBeam.SectionSup.Ht - 2 * (MyBeam.SectionSup.Tf + MyBeam.SectionSup.Rc)
        Ratio = Hw / MyBeam.SectionSup.Tw
        Lambda = MyBeam.SectionSup.LimiteFy(MyBeam.lNewBase)
        ' Lambda holds the yield strength; e.g. fy 355 gives Lambda1 = √(235/355) ≈ 0.814 and a
        ' slender-web limit of about 58.6.
        Lambda1 = Math.Sqrt(235 / Lambda)
        AmeElancee = Ratio > 72 * Lambda1

        ' Ajout du Titre DEFINITION DES RAIDISSEURS
        AddTitre(2, Bloc.Item("LWOSTIFFTITLE"), NBligne)
        If haut Then
            AddLigneNDC(DTAB01 & Bloc.Item("LWONOSTIFF"))
        Else
            ' Two header rows: the first groups the stiffener columns and the dimension columns,
            ' the second names each stiffener column and gives the length unit.
            AddLigneNDC("\TABLEAU 15")
            InitialiseLigne(3, HLIGNEENTETE)
            AddCellule(tabW(0), 0, PositionTexteInCell.Centre, "")
            AddCelluleFond(tabW(1) + tabW(2), 3, _
                PositionTexteInCell.Centre, Bloc.Item("LWOTSTIFF"))
            AddCelluleFond(tabW(3) + tabW(4) + tabW(5), 7, _
                PositionTexteInCell.Centre, Bloc.Item("LWOTDIM"))

            InitialiseLigne(4, HLIGNEENTETE)
            AddCellule(tabW(0), 0, PositionTexteInCell.Centre, "")
            AddCelluleFond(tabW(1), 9, _
                PositionTexteInCell.Centre, Bloc.Item("LWOTSTIFFL"))
            AddCelluleFond(tabW(2), 9, _
                PositionTexteInCell.Centre, Bloc.Item("LWOTSTIFFT"))
            AddCelluleFond(tabW(3) + tabW(4) + tabW(5), 13, _
                PositionTexteInCell.Centre, "(" & tabUnitLongueur(indUnitNDCLongueur) & ")")
            For noOuv = 0 To MyBeam.Ouvertures.Count - 1
                lRaidTrou = (MyBeam.Ouvertures.Item(noOuv).RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie)
                If lRaidTrou Then
                    InitialiseLigne(6, HLIGNE)
                    ' A single-sided longitudinal stiffener with no vertical stiffener on a
                    ' slender web gets an asterisk after its number and triggers the footnote.
                    lRaidTrou2 = MyBeam.Ouvertures.Item(noOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.SingleSided And _
                                Not MyBeam.Ouvertures.Item(noOuv).lRaidissageVertical

                    If lRaidTrou2 And AmeElancee Then
                        s = "*"
                        WarningSS = True
                    Else
                        s = ""
                    End If
                    AddCellule(tabW(0), 15, PositionTexteInCell.Centre, (noOuv + 1).ToString & s)
                    Select Case MyBeam.Ouvertures.Item(noOuv).RaidissageLongi
                        Case Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
                            AddCellule(tabW(1), 9, _
                                PositionTexteInCell.Centre, Bloc.Item("LWOTYDOUBLE"))

                        Case Cls_Ouverture.Enu_RaidissageLongi.SingleSided
                            AddCellule(tabW(1), 9, _
                                PositionTexteInCell.Centre, Bloc.Item("LWOTYSINGLE"))
                    End Select
                    If MyBeam.Ouvertures.Item(noOuv).lRaidissageVertical Then
                        AddCellule(tabW(2), 9, _
                            PositionTexteInCell.Centre, Bloc.Item("LWOTYES"))
                    Else
                        AddCellule(tabW(2), 9, _
                            PositionTexteInCell.Centre, Bloc.Item("LWOTNO"))
                    End If
                    ' Dimension cells show bSl, tSl and aVs of the opening's stiffener in note
                    ' units.
                    With MyBeam.Ouvertures.Item(noOuv)
                        AddCellule(tabW(3), 9, PositionTexteInCell.Centre, "b\-sl\== " & GetStringInUnit(.Raidisseur.bSl, Enu_TypeVariable.DimensionNDC, 4, 1, False))
                        AddCellule(tabW(4), 8, PositionTexteInCell.Centre, "t\-sl\== " & GetStringInUnit(.Raidisseur.tSl, Enu_TypeVariable.DimensionNDC, 4, 1, False))
                        AddCellule(tabW(5), 12, PositionTexteInCell.Centre, "a\-vs\== " & GetStringInUnit(.Raidisseur.aVs, Enu_TypeVariable.DimensionNDC, 4, 1, False))
                    End With

                Else
                    ' An unstiffened opening gets a four-cell row, with "no" twice and an empty
                    ' cell spanning the three dimension columns.
                    InitialiseLigne(4, HLIGNE)
                    AddCellule(tabW(0), 15, PositionTexteInCell.Centre, (noOuv + 1).ToString)
                    AddCellule(tabW(1), 9, PositionTexteInCell.Centre, Bloc.Item("LWOTNO"))
                    AddCellule(tabW(2), 9, PositionTexteInCell.Centre, Bloc.Item("LWOTNO"))
                    AddCellule(tabW(3) + tabW(4) + tabW(5), 13, PositionTexteInCell.Centre, "")
                End If
            Next
            FinTableau()

            ' The footnote is written once after the table and prints the web slenderness against
            ' 72 × Lambda1.
            If WarningSS Then
                AddLigneNDC("\T10* " & Bloc.Item("WARNING"))
                AddLigneNDC("\T10" & Bloc.Item("SLENDERWEB") & "\T45h\-w\= / t\-w\= = " & GetStringInUnit(Ratio, Enu_TypeVariable.SansDimension, 3, 1, False) & " > 72 \Se\s = " & GetStringInUnit(72 * Lambda1, Enu_TypeVariable.SansDimension, 3, 1, False))
                AddLigneNDC("\T10" & Bloc.Item("ADDTSTIFF"))
            End If
        End If
    End Sub
#End Region


End Module
