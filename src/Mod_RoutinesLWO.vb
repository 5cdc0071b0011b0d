Imports System.Math

Module Mod_RoutinesLWO

    ''' <summary>
    ''' Renvoie VRAI si un raidissage est présent et possible à la cellule spécifiée
    ''' </summary>
    ''' <param name="MyBeam">Solive à contrôler</param>
    ''' <param name="iCell">Indice de la cellule à contrôler</param>
    ''' <returns>VRAI si faisable</returns>
    Public Function IsRaidissagePossible(ByVal MyBeam As Cls_Beam, ByVal iCell As Integer) As Boolean

        ' The flag starts True and each check below can only clear it, so the function returns
        ' True only when every condition holds.
        Dim bOK As Boolean = True
        Dim HO As Double
        Dim Largeur As Double
        Dim HBandeau As Double
        Dim Hauteur As Double

        HO = MyBeam.HauteurOri

        'Evaluation de la largeur minimale autorisée
        Select Case MyBeam.Type
            ' For LWOAcier (8) the minimum band depth is the opening width / 14 and the maximum opening
            ' width is 3.5 × its height; for example, a 0.70 m wide opening needs bands of at
            ' least 0.05 m.
            Case Cls_Beam.Enu_TypeBeam.LWOAcier
                Largeur = MyBeam.Ouvertures(iCell).Largeur / 14
                Hauteur = 3.5 * MyBeam.Ouvertures(iCell).Hauteur
            ' LWOMixte (9) uses the looser ratios: width / 16 for the minimum band depth and 4.5 × height
            ' for the maximum opening width.
            Case Cls_Beam.Enu_TypeBeam.LWOMixte
                Largeur = MyBeam.Ouvertures(iCell).Largeur / 16
                Hauteur = 4.5 * MyBeam.Ouvertures(iCell).Hauteur
        End Select

        'Cas des OC Non Autorisées
        If MyBeam.Ouvertures(iCell).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE Then bOK = False
        'Cas de l'ouverture trop haute
        If MyBeam.Ouvertures(iCell).Hauteur > 0.75 * HO Then bOK = False
        'Cas du bandeau haut trop petit
        HBandeau = MyBeam.HMembSupOri - MyBeam.Ouvertures(iCell).Hauteur / 2
        ' Each band is the chord depth (HMembSupOri or HMembInfOri) less half the opening height,
        ' so both chords are checked against the same minimum.
        If HBandeau < Largeur Then bOK = False
        'Cas du bandeau bas trop petit
        HBandeau = MyBeam.HMembInfOri - MyBeam.Ouvertures(iCell).Hauteur / 2
        If HBandeau < Largeur Then bOK = False
        'Cas de l'ouverture trop large (au delà de la taille de l'ouverture d'ajour)
        If MyBeam.Ouvertures(iCell).Largeur > Hauteur Then bOK = False

        ' Circular openings, openings taller than 75 % of HauteurOri, a band too shallow on either
        ' side, or an opening wider than the type's height limit all give False.
        Return bOK

    End Function


    ''' <summary>
    ''' Renvoie vrai si les 2 ouvetures sont identiques
    ''' </summary>
    ''' <param name="MyBeam">Solive à contrôler</param>
    ''' <param name="iCell0">Indice de la premiere cellule à contrôler</param>
    ''' <param name="iCell1">Indice de la deuxieme cellule à contrôler</param>
    Public Function AreOuverturesIdentiques(ByVal MyBeam As Cls_Beam, ByVal iCell0 As Integer, ByVal iCell1 As Integer) As Boolean

        Dim bOK As Boolean = True
        Dim Ecart As Double
        ' The tolerance scales with the span; a 10 m span allows differences up to 0.0001 m.
        Ecart = MyBeam.PorteeH / 100000

        If MyBeam.Ouvertures(iCell0).Shape <> MyBeam.Ouvertures(iCell1).Shape Then
            bOK = False
        ElseIf MyBeam.Ouvertures(iCell0).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE Then
            If Abs(MyBeam.Ouvertures(iCell0).Largeur - MyBeam.Ouvertures(iCell1).Largeur) > Ecart Then bOK = False
            If Abs(MyBeam.Ouvertures(iCell0).yPos - MyBeam.Ouvertures(iCell1).yPos) > Ecart Then bOK = False
        Else
            ' Rectangular openings must also match in height.
            If Abs(MyBeam.Ouvertures(iCell0).Largeur - MyBeam.Ouvertures(iCell1).Largeur) > Ecart Then bOK = False
            If Abs(MyBeam.Ouvertures(iCell0).Hauteur - MyBeam.Ouvertures(iCell1).Hauteur) > Ecart Then bOK = False
            If Abs(MyBeam.Ouvertures(iCell0).yPos - MyBeam.Ouvertures(iCell1).yPos) > Ecart Then bOK = False
        End If

        Return bOK

    End Function


    ''' <summary>
    ''' Renvoi les tailles et épaisseurs par défaut des raidisseurs d'ouverture pour les poutrelles alvéolaires
    ''' </summary>
    ''' <param name="MyBeam">Solive à contrôler</param>
    Public Sub InitialiseRaidsOuverturesLWO(ByVal MyBeam As Cls_Beam)

        Dim Distance1 As Double
        Dim Distance2 As Double
        Dim DistanceNecessaire As Double
        Dim iCell As Integer
        Dim aVs As Double
        Dim bSl As Double
        Dim tSl As Double
        Dim Fy As Double
        Dim Ep As Double
        Dim Eps As Double
        Dim Hw As Double
        Dim H As Double
        Dim hRaid As Double
        Dim yMin As Double
        Dim yMax As Double
        Dim Ecart As Double
        Dim Tw As Double

        'Calcul de l'épaisseur du raidisseur
        Tw = MyBeam.SectionSup.Tw
        ' Tw is in metres: a web of 0.0135 m falls in the second band, giving a 12 mm plate, and
        ' anything from 20 mm up gets 20 mm.
        If Tw < 0.012 Then
            Ep = 0.01
        ElseIf Tw >= 0.012 And Tw < 0.015 Then
            Ep = 0.012
        ElseIf Tw >= 0.015 And Tw < 0.018 Then
            Ep = 0.015
        ElseIf Tw >= 0.018 And Tw < 0.02 Then
            Ep = 0.018
        Else
            Ep = 0.02
        End If


        'Calcul de la largeur du raidisseur
        'On considère ici que les calculs sont exclusivement effectués en acier S355
        Fy = 355
        ' The steel factor Eps = √(235/355) ≈ 0.814, so a 10 mm plate gives 81.4 mm, rounded up to
        ' an 85 mm width.
        Eps = Sqrt(235 / Fy)
        bSl = ArrondiDimension(10 * Eps * Ep, 5, False)

        'Calcul de la hauteur du raidisseur
        H = MyBeam.SectionSup.Ht

        For iCell = 0 To MyBeam.Ouvertures.Count - 1

            'Calcul de la longueur maximale des écarts rigides
            Select Case MyBeam.Ouvertures(iCell).Shape
                Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                    ' The rigid length is 14 % of the width for circular openings and 20 % for
                    ' rectangular ones, rounded up to 2 mm.
                    aVs = ArrondiDimension(0.14 * MyBeam.Ouvertures(iCell).Largeur, 2, False)
                Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                    aVs = ArrondiDimension(0.2 * MyBeam.Ouvertures(iCell).Largeur, 2, False)
            End Select

            'Détermination de la hauteur des raidisseurs
            hRaid = MyBeam.Ouvertures(iCell).Hauteur
            ' This is the offset of the opening centre from mid-height H/2. Adding it to and
            ' subtracting it from half the remaining depth gives the web strips on each side; for
            ' example, H = 0.6, height 0.4 and yPos 0.35 give 0.05 and 0.15.
            yMax = MyBeam.Ouvertures(iCell).yPos - H / 2
            Ecart = (H - hRaid) / 2
            yMin = Ecart - yMax
            yMax = Ecart + yMax
            ' The root radius and flange thickness of the matching section are removed to leave
            ' the clear web height.
            Distance1 = yMin - MyBeam.SectionSup.Rc - MyBeam.SectionSup.Tf
            Distance2 = yMax - MyBeam.SectionInf.Rc - MyBeam.SectionInf.Tf


            'Détermination de la section nécessaire du raidisseur
            DistanceNecessaire = Max(Distance1, Distance2)
            ' Hw is a web area, the clear height × Tw, and the stiffener area bSl × tSl must reach
            ' it.
            Hw = DistanceNecessaire * MyBeam.SectionSup.Tw

            'Ajustement de la section par défaut du raidisseur
            bSl = ArrondiDimension(10 * Eps * Ep, 5, False)
            tSl = Ep
            If bSl * tSl < Hw Then
                ' The thickness solves 10·Eps·t² = Hw, rounded up to 1 mm, and the width is then
                ' recomputed from it at 5 mm steps.
                tSl = ArrondiDimension(Sqrt(Hw / (10 * Eps)), 1, False)
                bSl = ArrondiDimension(10 * Eps * tSl, 5, False)
            End If


            'Remplissage
            With MyBeam.Ouvertures(iCell)
                ' The computed values overwrite the stiffener data already held by the opening.
                .Raidisseur.bSl = bSl
                .Raidisseur.tSl = tSl
                .Raidisseur.aVs = aVs
            End With

        Next

    End Sub


    Private Function ArrondiDimension(ByVal Valeur As Double, ByVal ArrondiMM As Double, ByVal lInf As Boolean) As Double

        Dim Val As Double

        ' Valeur is in metres; it is floored to a multiple of ArrondiMM millimetres, so 0.0123
        ' with 5 mm gives 0.010.
        Val = Floor(Valeur * 1000 / ArrondiMM) * ArrondiMM / 1000
        ' Unless lInf is set, one step is added back when a remainder is left, so 0.0123 becomes
        ' 0.015. The 1e-6 tolerance keeps values such as 0.07000000000000001 at 0.070.
        If Abs(Valeur - Val) > 0.000001 AndAlso Not lInf Then
            Val = Val + ArrondiMM / 1000
        End If

        Return Val

    End Function


End Module
