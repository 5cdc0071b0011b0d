''' <summary>
''' Gives the minimum web-post widths, minimum tee heights and maximum opening sizes for isolated
''' web openings. Each rule is a ratio taken from LimitesLWO and applied to opening or section
''' dimensions.
''' </summary>
Module Mod_CriteresLWO

    ''' <summary>
    ''' For a circular opening, Largeur is used as the diameter and Hauteur is ignored. Both paths
    ''' are floored at LimitesLWO.LargeurMontantMin.
    ''' </summary>
    Public Function LargeurMinMontantExt(ByVal lCircular As Boolean, ByVal Largeur As Double, ByVal Hauteur As Double) As Double

        If lCircular Then
            LargeurMinMontantExt = LargeurMinMontantExtCirculaire(Largeur)
        Else
            LargeurMinMontantExt = LargeurMinMintantExtRectangulaire(Largeur, Hauteur)
        End If

    End Function

    Private Function LargeurMinMintantExtRectangulaire(ByVal Largeur As Double, ByVal Hauteur As Double) As Double
        Dim LargeurMin As Double
        LargeurMin = LimitesLWO.LargeurMontantMin
        ' The largest of the floor, the width-based and the height-based limits wins. Example with
        ' ratios of 0.5 and 0.1: width 400 and height 300 give max(floor, 200, 30).
        Return Math.Max(LargeurMin, Math.Max(LimitesLWO.WendSurA0MinRectangulaire * Largeur, LimitesLWO.WendSurH0MinRectangulaire * Hauteur))
    End Function

    Private Function LargeurMinMontantExtCirculaire(ByVal Diametre As Double) As Double
        Dim LargeurMin As Double
        LargeurMin = LimitesLWO.LargeurMontantMin
        ' Only the diameter scales the limit, floored at LargeurMontantMin.
        Return Math.Max(LargeurMin, LimitesLWO.WendSurA0MinCirculaire * Diametre)
    End Function

    ''' <summary>
    ''' Largeur minimale du montant entre deux posterons (ou ouvertures consécutives)
    ''' </summary>
    ''' <param name="MyOuv1"></param>
    ''' <param name="MyOuv2"></param>
    ''' <param name="yRef"></param>
    ''' <returns></returns>
    ''' <remarks>Généralisation de la largeur minimale pour l'ensemble des postérons</remarks>
    Public Function EntraxeMontantIntermediaireMin(ByVal MyOuv1 As Cls_Ouverture, ByVal MyOuv2 As Cls_Ouverture, ByVal yRef As Double, ByVal lMixte As Boolean) As Double

        Dim Largeur As Double

        'Calculs de la largeur minimale du montant intermédiaire, puis module dans l'entraxe entre le milieu des 2 sections
        Largeur = LargeurMontantIntermediaireMin(MyOuv1, MyOuv2, yRef, lMixte)
        ' Converts the minimum post width into a minimum centre-to-centre spacing. Example: a post
        ' of 100 between openings 300 and 500 wide gives 100 + 400 = 500.
        Return Largeur + (MyOuv1.Largeur + MyOuv2.Largeur) / 2

    End Function

    ''' <summary>
    ''' Largeur minimale du montant intermédiare entre 2 ouvertures - Critères LWO
    ''' </summary>
    ''' <param name="MyOuv1"></param>
    ''' <param name="MyOuv2"></param>
    ''' <param name="yRef"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function LargeurMontantIntermediaireMin(ByVal MyOuv1 As Cls_Ouverture, ByVal MyOuv2 As Cls_Ouverture, ByVal yRef As Double, ByVal lMixte As Boolean) As Double

        'Variables
        Dim dLarg As Double
        Dim dHaut As Double
        Dim dLargMin As Double
        Dim d As Double
        Dim dA() As Double          'tableau de largeur des ouvertures
        Dim dY() As Double          'tableau de position par rapport à l'axe neutre des ouvertures
        Dim dH() As Double          'tableau de hauteur d'ouvertures
        Dim sEpsilon As Double      'limite pour test nulité
        Dim lProche As Boolean      'Ouvertures voisines

        'Init.
        sEpsilon = 0.0001       'Le mm est mis à zéro.
        ReDim dA(1)
        ReDim dY(1)
        ReDim dH(1)
        dLargMin = LimitesLWO.LargeurMontantMin

        ' Vertical positions are measured from yRef, so d is the vertical offset between the two
        ' opening centres.
        dY(0) = MyOuv1.yPos - yRef
        dY(1) = MyOuv2.yPos - yRef
        d = dY(1) - dY(0)               'Distance cdg ouvertures

        dA(0) = MyOuv1.Largeur
        dA(1) = MyOuv2.Largeur

        dH(0) = MyOuv1.Hauteur
        dH(1) = MyOuv2.Hauteur

        'Section circulaire - Circulaire
        If MyOuv1.Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE Then
            If MyOuv2.Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE Then

                'Proximité de voisinage : même position et même diamètre
                dHaut = dA(1) - dA(0)           'dA1 - dA0
                ' Two circles count as neighbours only when their centres are level and their
                ' diameters (Largeur) match within the tolerance.
                lProche = Math.Abs(d) <= sEpsilon And Math.Abs(dHaut) <= sEpsilon

                'Circulaire - Circulaire (voisines l'une de l'autre)
                If lProche Then
                    If lMixte Then
                        LargeurMontantIntermediaireMin = Math.Max(dLargMin, LimitesLWO.MontantCircCloselyMixte * dA(0))
                    Else
                        LargeurMontantIntermediaireMin = Math.Max(dLargMin, LimitesLWO.MontantCircCloselyAcier * dA(0))
                    End If
                Else
                    'Circulaire - Circulaire isolées
                    dLarg = Math.Max(dH(0) / 2 + dY(0), dH(1) / 2 + dY(1)) + Math.Max(dH(0) / 2 - dY(0), dH(1) / 2 - dY(1))
                    LargeurMontantIntermediaireMin = Math.Max(dLargMin, LimitesLWO.MontantCircIsolated * dLarg)
                End If


                'Circulaire - Rectangulaire
            ElseIf MyOuv2.Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE Then

                'Circulaire - Rectangulaire (min en diametre seul par convention)
                LargeurMontantIntermediaireMin = Math.Max(dLargMin, LimitesLWO.MontantRectCircA * (dA(0) + dA(1)))

                'Et en hauteur par sécurité
                dLarg = Math.Max(dH(0) / 2 + dY(0), dH(1) / 2 + dY(1)) + Math.Max(dH(0) / 2 - dY(0), dH(1) / 2 - dY(1))
                LargeurMontantIntermediaireMin = Math.Max(LargeurMontantIntermediaireMin, LimitesLWO.MontantRectCircH * dLarg)
            End If

            'Section rectangulaire
        ElseIf MyOuv1.Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE Then
            'Section rectangulaire - Circulaire
            If MyOuv2.Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE Then
                'Circulaire - Rectangulaire (min en diametre seul par convention)
                LargeurMontantIntermediaireMin = Math.Max(dLargMin, LimitesLWO.MontantRectCircA * (dA(0) + dA(1)))

                'Et en hauteur par sécurité
                dLarg = Math.Max(dH(0) / 2 + dY(0), dH(1) / 2 + dY(1)) + Math.Max(dH(0) / 2 - dY(0), dH(1) / 2 - dY(1))
                LargeurMontantIntermediaireMin = Math.Max(LargeurMontantIntermediaireMin, LimitesLWO.MontantRectCircH * dLarg)

                'Section rectangulaire 
            ElseIf MyOuv2.Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE Then

                'Proximité de voisinage
                dHaut = dH(1) - dH(0)           'H1 - H0
                ' Two rectangles count as neighbours when their centres are level and their
                ' heights match within the tolerance.
                lProche = Math.Abs(d) <= sEpsilon And Math.Abs(dHaut) <= sEpsilon

                'Si elles sont proches l'une de l'autre
                If lProche Then
                    ' Neighbouring rectangles use the first opening's height and the sum of both
                    ' widths, whichever gives the larger width.
                    LargeurMontantIntermediaireMin = Math.Max(dLargMin, LimitesLWO.MontantRectClosely * dH(0))

                    'Rectangulaire - Rectangulaire isolées
                    LargeurMontantIntermediaireMin = Math.Max(LargeurMontantIntermediaireMin, LimitesLWO.MontantRectIsolatedA * (dA(0) + dA(1)))
                Else

                    'Rectangulaire - Rectangulaire isolées
                    LargeurMontantIntermediaireMin = Math.Max(dLargMin, LimitesLWO.MontantRectIsolatedA * (dA(0) + dA(1)))
                    dLarg = Math.Max(dH(0) / 2 + dY(0), dH(1) / 2 + dY(1)) + Math.Max(dH(0) / 2 - dY(0), dH(1) / 2 - dY(1))
                    ' Separate rectangles check the sum of widths and the combined vertical
                    ' extent, as in the circular case.
                    LargeurMontantIntermediaireMin = Math.Max(LargeurMontantIntermediaireMin, LimitesLWO.MontantRectIsolatedH * (dLarg))
                End If

            End If
        End If

    End Function

    ''' <summary>
    ''' Hauteur minimale de membrure au droit d'une ouverture
    ''' </summary>
    ''' <param name="MySection"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function HauteurMinimaleMembrure(ByVal MySection As Cls_Section, _
                                            ByVal LongueurOuvR As Double, _
                                            ByVal lRaidie As Boolean, _
                                            ByVal lMixte As Boolean, _
                                            ByVal lCircular As Boolean) As Double

        Dim tMin As Double
        Dim rMin As Double

        'Init.
        tMin = LimitesLWO.DistanceSemelleMin
        rMin = LimitesLWO.DistanceCongeMin

        'Ouverture circulaire
        If lCircular Then
            ' The result starts at 0, so this is flange thickness plus the larger of root radius
            ' plus rMin and tMin. Example: Tf 15, Rc 20, rMin 5, tMin 30 give 15 + 30 = 45.
            HauteurMinimaleMembrure = Math.Max(HauteurMinimaleMembrure, (MySection.Tf + Math.Max(MySection.Rc + rMin, tMin)))
        Else

            'Hauteur minimale de membrure Rectangulaire
            HauteurMinimaleMembrure = MySection.Ht * LimitesLWO.RatioHTeSurHRectMin

            'Si des raidisseurs en acier sont placés entre les ouvertures
            If lRaidie Then
                If lMixte Then
                    HauteurMinimaleMembrure = Math.Max(HauteurMinimaleMembrure, LongueurOuvR / LimitesLWO.RatioHTeSurARectMinRaidieMixte)
                Else
                    HauteurMinimaleMembrure = Math.Max(HauteurMinimaleMembrure, LongueurOuvR / LimitesLWO.RatioHTeSurARectMinRaidieAcier)
                End If
            Else
                HauteurMinimaleMembrure = Math.Max(HauteurMinimaleMembrure, LongueurOuvR / LimitesLWO.RatioHTeSurARectMin)
            End If

            'Si sections équivalentes rectangulaires >> minimum de section rectangulaire
            If LimitesLWO.lAlsoApplyRect Then
                ' With lAlsoApplyRect, rectangular openings must also meet the flange-plus-root
                ' minimum used for circular openings.
                HauteurMinimaleMembrure = Math.Max(HauteurMinimaleMembrure, (MySection.Tf + Math.Max(MySection.Rc + rMin, tMin)))
            End If

        End If


    End Function

    ''' <summary>
    ''' Diametre maximal autorisé pour une ouverture circulaire
    ''' </summary>
    ''' <param name="HauteurPro"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DiametreMaxiOuverture(ByVal HauteurPro As Double) As Double
        ' The maximum diameter is a fixed fraction of the profile depth.
        Return LimitesLWO.RatioMaxAsurHCirculaire * HauteurPro
    End Function


    ''' <summary>
    ''' The maximum rectangular width is the height times one of four aspect ratios, chosen by the
    ''' stiffened and composite flags.
    ''' </summary>
    Public Function LargeurMaxiOuvRectFromHauteur(ByVal Hauteur As Double, ByVal lRaidie As Boolean, ByVal lMixte As Boolean) As Double
        'Critères antérieurs à LWO
        If lRaidie Then
            If lMixte Then
                LargeurMaxiOuvRectFromHauteur = LimitesLWO.AspectRatioMaxRectMixteRaidie * Hauteur
            Else
                LargeurMaxiOuvRectFromHauteur = LimitesLWO.AspectRatioMaxRectAcierRaidie * Hauteur
            End If
        Else
            If lMixte Then
                LargeurMaxiOuvRectFromHauteur = LimitesLWO.AspectRatioMaxRectMixte * Hauteur
            Else
                LargeurMaxiOuvRectFromHauteur = LimitesLWO.AspectRatioMaxRectAcier * Hauteur
            End If
        End If
    End Function

End Module
