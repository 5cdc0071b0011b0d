Imports System.Drawing.Drawing2D
Imports LorlaZo.Objets3D
Imports LorlaZo.Cls_Bac

Partial Public Class Cls_Beam

    ''' <summary>
    ''' Reloads the decking record whose label matches Dalle.Bac.Etiquette from the base, while
    ''' keeping the choices the user made on the current decking.
    ''' </summary>
    Private Sub MAJ_DonneesBacBase()
        'Caractéristiques du Bac issues de la base
        Dim DicTpBacs As New Dictionary(Of String, Cls_Bac)
        ' The flags and the span direction are saved before the transfer, so they can be written
        ' back whatever TransfertBac copies over them.
        Dim lBacContinuSurApp, lBase, lCustom, lBacPreperce As Boolean
        Dim SensPorteurtmp As Enu_SensPorteur

        lBacContinuSurApp = Dalle.Bac.lBacContinuSurApp
        lBase = Dalle.bac.lBase
        lCustom = Dalle.bac.lCustom
        lBacPreperce = Dalle.bac.lBacPreperce
        SensPorteurtmp = Dalle.Bac.SensPorteur

        GetDataBaseBacs(DicTpBacs)
        ' When the label is found, the base record replaces the properties, lBase is forced to
        ' True, and the saved flags and span direction are restored on top.
        If DicTpBacs.ContainsKey(Dalle.Bac.Etiquette) Then
            ' MAJ des propriétés
            Dalle.Bac.TransfertBac(DicTpBacs.Item(Dalle.Bac.Etiquette))
            Dalle.Bac.lBase = True
            Dalle.Bac.lBacContinuSurApp = lBacContinuSurApp
            Dalle.Bac.lCustom = lCustom
            Dalle.bac.lBacPreperce = lBacPreperce
            Dalle.Bac.SensPorteur = SensPorteurtmp
        Else
            ' When the label is absent, the user is warned and the decking is kept as a custom one
            ' (lBase False, lCustom True); SensPorteur is left as it was.
            UserWarning(RemplaceDollar(BlocMessage("STUDNOTINBASE"), Dalle.Bac.Etiquette))
            Dalle.Bac.lBase = False
            Dalle.Bac.lBacContinuSurApp = lBacContinuSurApp
            Dalle.Bac.lCustom = True
            Dalle.bac.lBacPreperce = lBacPreperce
        End If
    End Sub
    ''' <summary>
    ''' Recomputes the lower and upper member heights from the overall height and the two section
    ''' heights, then moves every opening centre onto the new lower member height.
    ''' </summary>
    Private Sub AjusteHauteursModeTable()
        'Réajustement des hauteurs pour respecter l'enveloppe

        Dim dY, CoorOuv, Hinf, Hsup As Double

        dY = Espacement - Diametre
        ' The square root of this expression reduces back to the first square root, so Diametre
        ' and Espacement cancel out: Hinf is SectionInf.Ht/2 + |2*HauteurOri - SectionInf.Ht -
        ' SectionSup.Ht|/4. Example: HauteurOri 0.6 with both sections 0.4 gives 0.2 + 0.4/4 =
        ' 0.3.
        CoorOuv = Diametre / 2 - Math.Sqrt(((2 * HauteurOri) - (SectionInf.Ht + SectionSup.Ht)) ^ 2 + dY ^ 2) / 2
        Hinf = SectionInf.Ht / 2 + Math.Sqrt((Diametre - 2 * CoorOuv) ^ 2 - dY ^ 2) / 4
        Hsup = SectionSup.Ht / 2 + Math.Sqrt((Diametre - 2 * CoorOuv) ^ 2 - dY ^ 2) / 4

        ' The same height is written to the origin and far end of each member, so the member keeps
        ' a constant height along the span.
        HMembInfExt = Hinf
        HMembInfOri = Hinf
        HMembSupExt = Hsup
        HMembSupOri = Hsup

        ' All openings are set to the lower member height; this loop reads keys 0 to Count-1.
        For i = 0 To Ouvertures.Count - 1
            Ouvertures(i).yPos = Hinf
        Next

    End Sub

    ''' <summary>
    ''' Runs only while lFyImpose is set, then clears that flag: it replaces the imposed yield
    ''' strength with a grade name taken from Cls_Acier.ListeNuance.
    ''' </summary>
    Public Sub ConvertirEnNuanceAcier(ByVal Acier As Cls_Acier)
        'Choix de la nuance
        Dim fy As Single
        Dim lnuanceok As Boolean
        Dim indiceok As Integer

        If Acier.lFyImpose Then
            lnuanceok = False
            indiceok = -1
            ' Linear scan stopping at the first grade whose parsed strength exceeds Acier.Fy;
            ' if none qualifies, indiceok ends on the last index and lnuanceok stays False.
            Do While indiceok < (Cls_Acier.ListeNuance.GetLength(0) - 1) And Not (lnuanceok)
                indiceok += 1
                ' The strength is read from the three characters that follow the first character
                ' of the grade name.
                fy = CSng(Cls_Acier.ListeNuance(indiceok).Substring(1, 3))
                If fy > Acier.Fy Then lnuanceok = True
            Loop
            Acier.lFyImpose = False
            If lnuanceok Then
                ' The grade just before the first qualifying one is kept. Example: parsed
                ' strengths 100, 200, 300 with Fy 250 stop the scan at index 2 and select index 1;
                ' when index 0 already qualifies, index 0 is kept.
                If indiceok = 0 Then
                    Acier.Nuance = Cls_Acier.ListeNuance(indiceok)
                Else
                    Acier.Nuance = Cls_Acier.ListeNuance(indiceok - 1)
                End If
            Else
                ' No grade reaches Fy, so the last entry of the list is used.
                Acier.Nuance = Cls_Acier.ListeNuance(Cls_Acier.ListeNuance.GetLength(0) - 1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets lVerified to False only when the upper section is user-defined and can no longer be
    ''' found in the section base; the values that lookup returns are not used here.
    ''' </summary>
    Private Sub ControlePertinenceSection(ByRef lVerified As Boolean)
        'Contrôle que les sections de la base sont toujours d'actualité
        Dim Wpl, Wel, Az, r, A As Double
        Dim Perfore() As Integer
        Dim lexist As Boolean
        lVerified = True
        If Me.SectionSup.lUser Then
            RecupereProfileNewBase(FileACB.SectionsNew, Me.SectionSup.Gamme, Me.SectionSup.Etiquette, lexist, A, Az, r, Wel, Wpl, Perfore)
            If Not lexist Then lVerified = False
        End If

    End Sub
    ''' <summary>
    ''' Adds a rectangular opening under the next free key and always gives it a default stiffener.
    ''' </summary>
    Public Sub AjouterOuvertureRect(ByVal Largeur As Double, ByVal Hauteur As Double, ByVal xPos As Double) 'ajout d'une ouverture
        'Ajout d'une ouverture
        Dim Indice As Integer
        Dim yPos As Double

        Indice = Ouvertures.Count

        ' Curved beams (type 4) place the opening centre at RayCourbe; every other type takes its
        ' height from YOuverture at the given x.
        Select Case Me.Type
            Case 4
                yPos = Me.RayCourbe
                xPos = xPos
            Case Else
                xPos = xPos
                yPos = YOuverture(xPos)
        End Select

        Ouvertures.Add(Indice, New Cls_Ouverture(Largeur, Hauteur, xPos, yPos))
        Ouvertures(Indice).Raidisseur = RaidisseurDefaut()
    End Sub
    ''' <summary>
    ''' Adds a circular opening under key Ouvertures.Count, placing its centre height the same way
    ''' as AjouterOuvertureRect.
    ''' </summary>
    Public Sub AjouterOuverture(ByVal Diametre As Double, ByVal xPos As Double) 'ajout d'une ouverture
        'Ajout d'une ouverture
        Dim Indice As Integer
        Dim yPos As Double

        Indice = Ouvertures.Count

        Select Case Me.Type
            Case 4
                yPos = Me.RayCourbe
                xPos = xPos
            Case Else
                xPos = xPos
                yPos = YOuverture(xPos)
        End Select

        Ouvertures.Add(Indice, New Cls_Ouverture(Diametre, xPos, yPos))
        ' Circular openings get a default stiffener only on types 8 and 9; on the other types the
        ' Raidisseur value set by the Cls_Ouverture constructor is left in place.
        If Me.Type = 8 Or Me.Type = 9 Then Ouvertures(Indice).Raidisseur = RaidisseurDefaut()
    End Sub
    ''' <summary>
    ''' Builds a default stiffener whose plate thickness steps with the upper section web thickness
    ''' Tw. Example: Tw 0.013 gives tSl 0.012 and bSl 0.096; Tw from 0.015 up to 0.02 gives 0.015.
    ''' </summary>
    Private Function RaidisseurDefaut() As struc_Raidisseur
        'Raidisseur par défaut
        Dim Raidisseur As struc_Raidisseur
        Raidisseur.lDefault = True

        If Me.SectionSup.Tw < 0.012 Then
            Raidisseur.tSl = 0.01
        ElseIf Me.SectionSup.Tw < 0.015 Then
            Raidisseur.tSl = 0.012
        ElseIf Me.SectionSup.Tw < 0.018 Then
            Raidisseur.tSl = 0.015
        ElseIf Me.SectionSup.Tw < 0.02 Then
            Raidisseur.tSl = 0.015
        Else
            Raidisseur.tSl = 0.02
        End If
        ' The plate width is always eight times its thickness, and aVs is fixed.
        Raidisseur.bSl = 8 * Raidisseur.tSl
        Raidisseur.aVs = 0.075
        Return Raidisseur

    End Function
    ''' <summary>
    ''' Returns the opening centre height at xPos. For any cut other than PoutrelleACB it is half
    ''' the upper section height; for PoutrelleACB with a Type not listed below, the function ends
    ''' without a Return and gives 0.
    ''' </summary>
    Private Function YOuverture(ByVal xPos As Double) As Double


        If Decoupe = Enu_TypeDecoupe.PoutrelleACB Then
            Select Case Type
                Case 1, 5, 8, 9
                    Return HMembInfOri
                Case 2
                    ' Single slope: the height rises linearly from HMembInfOri at x = 0. Example:
                    ' Pente 0.02 and HMembInfOri 0.3 give 0.36 at x = 3.
                    Return Pente * xPos + HMembInfOri
                Case 3
                    ' Double slope, symmetric about midspan: the peak is at PorteeH/2. Example:
                    ' PorteeH 10, Pente 0.02 and HMembInfOri 0.3 give 0.36 at x = 7, the same as
                    ' at x = 3.
                    If xPos < PorteeH / 2 Then
                        Return Pente * xPos + HMembInfOri
                    Else
                        Return HMembInfOri + Pente * (PorteeH - xPos)
                    End If
            End Select
        Else
            Return SectionSup.Ht / 2
        End If

    End Function
    ''' <summary>
    ''' Appends a point load to the first load case whose symbol matches after trimming both sides;
    ''' if no case matches, nothing is added and no error is raised.
    ''' </summary>
    Public Sub AjouterForce(ByVal Symbole As String, ByVal Force As Single, ByVal xPos As Single)
        'Ajout d'une force concentrée dans la liste des chargements
        Dim i As Integer
        Dim lChargeExistante As Boolean = False

        i = 0
        ' i is incremented after a match as well, so on exit the matching case is at i - 1.
        Do While i < Chargements.Count And lChargeExistante = False
            If Chargements(i).Symbole.Trim = Symbole.Trim Then
                lChargeExistante = True
            End If
            i = i + 1
        Loop
        If lChargeExistante Then
            Chargements(i - 1).PonctualLoads.Add(New Cls_Force(Force, xPos))
        End If
    End Sub
    ''' <summary>
    ''' Same search as AjouterForce, but appends a load spread linearly from Q1 at x1 to Q2 at x2.
    ''' </summary>
    Public Sub AjouterForceRepartie(ByVal Symbole As String, ByVal Q1 As Single, ByVal Q2 As Single, ByVal x1 As Single, ByVal x2 As Single)
        'Ajout d'une force réparitie dans la liste des chargements
        Dim i As Integer
        Dim lChargeExistante As Boolean = False

        i = 0
        Do While i < Chargements.Count And lChargeExistante = False
            If Chargements(i).Symbole.Trim = Symbole.Trim Then
                lChargeExistante = True
            End If
            i = i + 1
        Loop
        If lChargeExistante Then
            Chargements(i - 1).DistributedLoads.Add(New Cls_ForceRepartie(Q1, Q2, x1, x2))
        End If
    End Sub

    ''' <summary>
    ''' Scans every opening without stopping early; gives False when there are no openings.
    ''' </summary>
    Public Function HasOuvertureCirculaire() As Boolean
        Dim lOK As Boolean = False
        Dim iOuv As Integer


        For iOuv = 0 To Ouvertures.Count - 1
            If Ouvertures(iOuv).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE Then lOK = True
        Next
        Return lOK
    End Function
    ''' <summary>
    ''' Reports whether any opening is a stiffened cell; gives False when there are no openings.
    ''' </summary>
    Public Function HasStiffenedOpenings() As Boolean
        Dim lOK As Boolean = False
        Dim iOuv As Integer

        For iOuv = 0 To Ouvertures.Count - 1
            If Ouvertures(iOuv).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE Then lOK = True
        Next
        Return lOK

    End Function
    ''' <summary>
    ''' True if any pair of consecutive keys is closely spaced. Only pairs of the same shape are
    ''' tested, and only when they share the same eccentricity and the same width (circles) or
    ''' height (rectangles) within 0.0001.
    ''' </summary>
    Public Function HasOuverturesProches() As Boolean

        Dim lOK As Boolean = False
        Dim iOuv As Integer
        Dim yPos, Dist As Double


        Dim DifY, DifH, DifL As Double
        'Controle des espacements
        yPos = SectionSup.Ht / 2
        With Me
            ' Stops at Count - 2 because each opening is compared with the next key; zero or one
            ' opening gives False.
            For iOuv = 0 To .Ouvertures.Count - 2
                Select Case .Ouvertures.Item(iOuv).Shape
                    Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                        If .Ouvertures.Item(iOuv + 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE Then
                            ' Dist is the clear gap between edges, and it goes negative when the
                            ' openings overlap. Example: centres at 1.0 and 1.5 with widths 0.3
                            ' give 0.5 - 0.3 = 0.2. The sign relies on the keys being in
                            ' increasing x order.
                            Dist = .Ouvertures.Item(iOuv + 1).xPos - .Ouvertures.Item(iOuv).xPos - (.Ouvertures.Item(iOuv + 1).Largeur + .Ouvertures.Item(iOuv).Largeur) / 2
                            DifY = Math.Abs(Me.Ouvertures.Item(iOuv + 1).Excentrement(yPos) - Me.Ouvertures.Item(iOuv).Excentrement(yPos))
                            DifL = Math.Abs(Me.Ouvertures.Item(iOuv + 1).Largeur - Me.Ouvertures.Item(iOuv).Largeur)
                            If DifY < 0.0001 And DifL < 0.0001 Then
                                ' The limit scales with the opening width for circles; for
                                ' rectangles the next test scales it with the opening height and
                                ' uses a different factor.
                                If Dist < LimitesLWO.MontantCircIsolated * .Ouvertures(iOuv).Largeur Then lOK = True
                            End If
                        End If
                    Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                        If .Ouvertures.Item(iOuv + 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE Then
                            Dist = .Ouvertures.Item(iOuv + 1).xPos - .Ouvertures.Item(iOuv).xPos - (.Ouvertures.Item(iOuv + 1).Largeur + .Ouvertures.Item(iOuv).Largeur) / 2
                            DifY = Math.Abs(Me.Ouvertures.Item(iOuv + 1).Excentrement(yPos) - Me.Ouvertures.Item(iOuv).Excentrement(yPos))
                            DifH = Math.Abs(Me.Ouvertures.Item(iOuv + 1).Hauteur - Me.Ouvertures.Item(iOuv).Hauteur)
                            If DifY < 0.0001 And DifH < 0.0001 Then
                                If Dist < LimitesLWO.MontantRectCircH * .Ouvertures(iOuv).Hauteur Then lOK = True
                            End If
                        End If
                End Select
            Next
        End With
        Return lOK


    End Function
    ''' <summary>
    ''' Checks the neighbour on each side that exists; the first and last keys only have one
    ''' neighbour, and a lone opening gives False.
    ''' </summary>
    Public Function IsOuvertureCloselySpaced(ByVal iOuv As Integer) As Boolean
        Dim lOK As Boolean = False
        If iOuv > 0 Then
            If Me.IsOuvertureProcheVoisine(iOuv, True) Then lOK = True
        End If
        If iOuv < Ouvertures.Count - 1 Then
            If Me.IsOuvertureProcheVoisine(iOuv, False) Then lOK = True
        End If

        Return lOK
    End Function
    ''' <summary>
    ''' Tests the opening at iOuv against its left or right neighbour key with the same shape,
    ''' alignment and size rules as HasOuverturesProches. The caller must make sure that neighbour
    ''' key exists.
    ''' </summary>
    Private Function IsOuvertureProcheVoisine(ByVal iOuv As Integer, ByVal lGauche As Boolean) As Boolean
        Dim DifY, DifH, DifL As Double
        Dim yPos As Double
        Dim Dist As Double
        Dim lOK As Boolean = False
        Dim iVoi As Integer

        yPos = SectionSup.Ht / 2
        If lGauche Then
            iVoi = iOuv - 1
        Else
            iVoi = iOuv + 1
        End If

        With Me
            Select Case .Ouvertures.Item(iOuv).Shape
                Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                    If .Ouvertures.Item(iVoi).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE Then
                        ' Unlike HasOuverturesProches, the centre distance is taken as an absolute
                        ' value, so the gap does not depend on the order of the keys.
                        Dist = Math.Abs(.Ouvertures.Item(iVoi).xPos - .Ouvertures.Item(iOuv).xPos) - (.Ouvertures.Item(iVoi).Largeur + .Ouvertures.Item(iOuv).Largeur) / 2
                        DifY = Math.Abs(Me.Ouvertures.Item(iVoi).Excentrement(yPos) - Me.Ouvertures.Item(iOuv).Excentrement(yPos))
                        DifL = Math.Abs(Me.Ouvertures.Item(iVoi).Largeur - Me.Ouvertures.Item(iOuv).Largeur)
                        If DifY < 0.0001 And DifL < 0.0001 Then
                            If Dist < LimitesLWO.MontantCircIsolated * .Ouvertures(iOuv).Largeur Then lOK = True
                        End If
                    End If
                Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                    If .Ouvertures.Item(iVoi).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE Then
                        Dist = Math.Abs(.Ouvertures.Item(iVoi).xPos - .Ouvertures.Item(iOuv).xPos) - (.Ouvertures.Item(iVoi).Largeur + .Ouvertures.Item(iOuv).Largeur) / 2
                        DifY = Math.Abs(Me.Ouvertures.Item(iVoi).Excentrement(yPos) - Me.Ouvertures.Item(iOuv).Excentrement(yPos))
                        DifH = Math.Abs(Me.Ouvertures.Item(iVoi).Hauteur - Me.Ouvertures.Item(iOuv).Hauteur)
                        If DifY < 0.0001 And DifH < 0.0001 Then
                            If Dist < LimitesLWO.MontantRectCircH * .Ouvertures(iOuv).Hauteur Then lOK = True
                        End If
                    End If
            End Select
        End With
        Return lOK

    End Function

    ''' <summary>
    ''' Maps a real x to screen pixels: offset from XpMin, scaled by CRed, then shifted by uOri.
    ''' </summary>
    Private Function xEcran(ByVal ParAff As strAffichage, ByVal xReel As Double) As Single
        Dim Temp As Double
        Temp = ParAff.uOri + ParAff.CRed * (xReel - ParAff.XpMin)
        Return CSng(Temp)
    End Function
    ''' <summary>
    ''' Screen y grows downward, so the scaled height is subtracted from vOri; a higher real y gives
    ''' a smaller pixel row.
    ''' </summary>
    Private Function yEcran(ByVal ParAff As strAffichage, ByVal yReel As Double) As Single
        Dim Temp As Double
        Temp = ParAff.vOri - ParAff.CRed * (yReel - ParAff.YpMin)
        Return CSng(Temp)
    End Function
    ''' <summary>
    ''' Fits the real rectangle xLarg by yHaut into a sWI by sHI pixel area with one scale for both
    ''' axes, and centres it. A zero extent falls back to a factor of 1 so there is no division by
    ''' zero.
    ''' </summary>
    Private Sub ParametreLocAffichage(ByRef ParAff As strAffichage, ByVal xOri As Double, ByVal yOri As Double, ByVal xLarg As Double, ByVal yHaut As Double, ByVal sWI As Single, ByVal sHI As Single)
        Dim CoeffRedX As Double
        Dim CoeffRedY As Double

        ParAff.XpMin = xOri
        ParAff.YpMin = yOri
        If xLarg = 0 Then
            CoeffRedX = 1
        Else
            CoeffRedX = sWI / xLarg
        End If
        If yHaut = 0 Then
            CoeffRedY = 1
        Else
            CoeffRedY = sHI / yHaut
        End If
        ' The smaller of the two factors is kept so that both dimensions fit, reduced by
        ' RAPPORTCADRE to leave a margin.
        If CoeffRedX < CoeffRedY Then
            ParAff.CRed = ConstantesDessin3D.RAPPORTCADRE * CoeffRedX
        Else
            ParAff.CRed = ConstantesDessin3D.RAPPORTCADRE * CoeffRedY
        End If
        ' Centring example: sWI 800, sHI 400 and yHaut 1 give vOri = (400 + CRed)/2; y = YpMin
        ' maps there and y = YpMin + 1 maps to (400 - CRed)/2, which is symmetric about row 200.
        ParAff.uOri = (sWI - (ParAff.CRed * xLarg)) / 2
        ParAff.vOri = (sHI + (ParAff.CRed * yHaut)) / 2
    End Sub

    ''' <summary>
    ''' Computes the drawing bounds in real units, extended to leave room for supports and, when
    ''' lCotation is True, for dimension lines. Bounds that the selected branches do not set keep
    ''' the values the caller passed in.
    ''' </summary>
    Public Sub ValeursEnveloppes(ByRef xMin As Double, ByRef xMax As Double, ByRef yMin As Double, ByRef yMax As Double, ByVal lCotation As Boolean)
        Dim deltaVa As Double


        Dim dH, Teta As Double
        With Me
            Select Case .Type
                Case 1, 2, 3, 8
                    xMax = .PorteeH
                    If .Decoupe = Enu_TypeDecoupe.PoutrelleACB Then
                        Select Case .Type
                            Case 2 'p7
                                Select Case .ConfigurationHV
                                    Case Enu_ConfigurationHVariable.SemelleSupHorizontale
                                        yMax = .HauteurOri
                                        yMin = Math.Min(0, .HauteurOri - .HauteurExt)
                                    Case Enu_ConfigurationHVariable.SemelleInfHorizontale
                                        yMax = Math.Max(.HauteurExt, .HauteurOri)
                                        yMin = 0
                                    ' A neutral axis that stays horizontal spreads a height
                                    ' increase evenly above and below. Example: HauteurOri 0.6 and
                                    ' HauteurExt 0.8 give dH 0.2, so yMin is -0.1 and yMax 0.7.
                                    Case Enu_ConfigurationHVariable.AxeNeutreHorinzontal
                                        dH = .HauteurExt - .HauteurOri
                                        yMin = 0
                                        yMax = .HauteurOri
                                        If dH > 0 Then
                                            yMin = yMin - dH / 2
                                            yMax = yMax + dH / 2
                                        End If
                                End Select
                            Case Else
                                yMax = Math.Max(.HauteurExt, .HauteurOri)
                                yMin = 0
                        End Select
                        ' A simply supported beam gets room below for its support symbols (a third
                        ' of HauteurExt); a cantilever gets room to the left instead (a quarter of
                        ' HauteurExt).
                        Select Case .Support
                            Case Enu_Supports.BiAppuyee
                                yMin = yMin - .HauteurExt / 3
                                xMin = 0
                            Case Enu_Supports.Console
                                yMin = yMin - 0
                                xMin = -.HauteurExt / 4
                        End Select
                    Else
                        yMax = .SectionSup.Ht
                        Select Case .Support
                            Case Enu_Supports.BiAppuyee
                                yMin = -.SectionSup.Ht / 3
                                xMin = 0
                            Case Enu_Supports.Console
                                yMin = 0
                                xMin = -.SectionSup.Ht / 4
                        End Select
                    End If
                ' Curved beam: the chord is centred on x = 0 and spans the angle Teta, so the x
                ' bounds are symmetric and come from the half angle.
                Case 4
                    Teta = .AnglePoutreCourbe
                    xMin = -(.RayCourbe + .HauteurOri - .HMembInfOri) * Math.Sin(Teta / 2)
                    yMin = (.RayCourbe - .HMembInfOri) * Math.Cos(Teta / 2)
                    xMax = -xMin
                    yMax = .RayCourbe + .HauteurOri - HMembInfOri
                ' Beams with a slab add the slab thickness above the steel and keep a third of the
                ' steel height below for supports.
                Case 5, 9
                    If .Decoupe = Enu_TypeDecoupe.PoutrelleACB Then

                        xMax = .PorteeH
                        yMax = Math.Max(.HauteurExt, .HauteurOri) + .Dalle.Epaisseur
                        xMin = 0
                        yMin = -.HauteurExt / 3


                    Else

                        xMax = .PorteeH
                        yMax = .SectionSup.Ht + .Dalle.Epaisseur
                        xMin = 0
                        yMin = -.SectionSup.Ht / 3

                    End If

            End Select
            ' Dimension lines on sloped beams may hang below the lowest fibre. The bottom fibre is
            ' taken at the far end for a single slope and at midspan for a double slope, and yMin
            ' only ever moves down.
            If lCotation Then
                Select Case .Type
                    Case 1, 5, 6
                    Case 2
                        deltaVa = Math.Min(0, Me.YFibreInferieure(PorteeH)) - Math.Min(.HMembInfOri, .HMembInfExt)
                        yMin = Math.Min(yMin, deltaVa)
                    Case 3
                        deltaVa = Math.Min(0, Me.YFibreInferieure(PorteeH / 2)) - Math.Min(.HMembInfOri, .HMembInfExt)
                        yMin = Math.Min(yMin, deltaVa)

                End Select
            End If

        End With

    End Sub

    ''' <summary>
    ''' Shortcut that forwards to the fuller FilledDraw overload, with the extra placement values
    ''' set to 0 or False and one flag set to True.
    ''' </summary>
    Public Sub FilledDraw(ByRef MyGr As Graphics, ByVal sHI As Single, ByVal sWI As Single, ByRef parAff As strAffichage, _
                          ByVal lSupport As Boolean, ByVal lOuvExt As Boolean, ByVal lDrawConnexion As Boolean, ByVal lRaidissage As Boolean, ByVal lDrawDalle As Boolean)
        FilledDraw(MyGr, sHI, sWI, parAff, 0, 0, False, 0, False, True, lSupport, lOuvExt, lDrawConnexion, lRaidissage, lDrawDalle)
    End Sub
    ''' <summary>
    ''' Height at which a load arrow sits: the top of the steel for type 1, and the top of the slab
    ''' for type 5.
    ''' </summary>
    Private Function YForceFromPosition(ByVal xForce As Double) As Double
        Select Case Me.Type
            Case 1
                Return Me.HauteurExt
            Case 5
                Return Me.HauteurExt + Me.Dalle.Epaisseur
            Case 2, 4
        End Select
    End Function
    ''' <summary>
    ''' Draws the beam outline in grey for its Type; the slab is drawn only for types 5 and 9, and
    ''' only when lDrawDalle is set.
    ''' </summary>
    Public Sub TraceDrawBasic(ByVal MyGr As Graphics, ByRef MyParAff As strAffichage, Optional ByVal lDrawDalle As Boolean = True)
        Dim MyColor As Color

        MyColor = Color.DimGray
        Select Case Me.Type
            Case 1, 8
                DrawTracePoutreDroite(MyGr, MyParAff, Me.Decoupe, MyColor)
            Case 3
                DrawTracePoutreBiPente(MyGr, MyParAff, MyColor)
            Case 2
                DrawTracePoutreMonoPente(MyGr, MyParAff, MyColor)
            Case 5, 9
                DrawTracePoutreDroite(MyGr, MyParAff, Me.Decoupe, MyColor)
                If lDrawDalle Then DrawTraceDalle(MyGr, MyParAff, MyColor)
            Case 4
                DrawTracePoutreCourbe(MyGr, MyParAff, MyColor)
        End Select
    End Sub
    ''' <summary>
    ''' Draws the slab above the top of the steel at the origin (HauteurOri) across the whole span.
    ''' Both pens are created here and disposed at the end.
    ''' </summary>
    Private Sub DrawTraceDalle(ByRef MyGr As Graphics, ByVal MyParAff As strAffichage, ByVal MyColor As Color)
        Dim yRef As Double
        Dim MyPen, MyPenPreDalle As Pen

        yRef = Me.HauteurOri
        MyPenPreDalle = New Pen(MyColor, 0.75F)
        MyPenPreDalle.DashStyle = Drawing2D.DashStyle.Dash


        MyPen = New Pen(MyColor)


        With Me
            ' A precast slab is drawn as its outline plus a dashed line at the thickness of the
            ' precast layer.
            If .Dalle.lPreDalle Then
                'Ligne gauche
                AddLigne(MyGr, MyPen, 0, yRef, 0, yRef + .Dalle.Epaisseur, MyParAff)
                AddLigne(MyGr, MyPen, .PorteeH, yRef, .PorteeH, yRef + .Dalle.Epaisseur, MyParAff)
                AddLigne(MyGr, MyPen, 0, yRef + .Dalle.Epaisseur, .PorteeH, yRef + .Dalle.Epaisseur, MyParAff)

                AddLigne(MyGr, MyPenPreDalle, 0, yRef + .Dalle.EpPreDalle, .PorteeH, yRef + .Dalle.EpPreDalle, MyParAff)

            Else
                ' Decking that spans along the beam shows only a dashed line at the rib height;
                ' decking that spans across it shows its corrugated profile.
                If Me.Dalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac Then
                    Select Case .Dalle.Bac.SensPorteur
                        Case Enu_SensPorteur.Longitudinal
                            AddLigne(MyGr, MyPenPreDalle, 0, yRef + .Dalle.Bac.h, .PorteeH, yRef + .Dalle.Bac.h, MyParAff)
                        Case Enu_SensPorteur.Perpendiculaire
                            DrawTraceDalleBac(MyGr, MyParAff, MyPen)
                    End Select

                Else
                    AddLigne(MyGr, MyPen, 0, yRef, 0, yRef + .Dalle.Epaisseur, MyParAff)
                    AddLigne(MyGr, MyPen, .PorteeH, yRef, .PorteeH, yRef + .Dalle.Epaisseur, MyParAff)
                    AddLigne(MyGr, MyPen, 0, yRef + .Dalle.Epaisseur, .PorteeH, yRef + .Dalle.Epaisseur, MyParAff)

                End If
            End If


        End With
        MyPenPreDalle.Dispose()
        MyPen.Dispose()
    End Sub
    ''' <summary>
    ''' Fills the point arrays with the decking profile, then traces them as one contour.
    ''' </summary>
    Private Sub DrawTraceDalleBac(ByRef MyGr As Graphics, ByVal MyParAff As strAffichage, ByVal MyPen As Pen)
        Dim NbPoints As Integer
        Dim X(), y() As Single
        PrepareContourDalleBac(X, y, NbPoints)
        ContourZone(MyGr, MyPen, X, y, NbPoints, MyParAff)
    End Sub
    ''' <summary>
    ''' Draws a single-slope beam: upper and lower members as quadrilaterals meeting along the
    ''' sloped cut line, an inner line for each flange, and circular openings.
    ''' </summary>
    Private Sub DrawTracePoutreMonoPente(ByRef myGr As Graphics, ByVal ParAff As strAffichage, ByVal MyColor As Color)
        Dim h As Double
        Dim iOuv As Integer
        Dim MyPen As Pen
        Dim xCalc, yCalc As Double


        MyPen = New Drawing.Pen(MyColor)

        'Longueur de la poutre
        h = PorteeH

        ' Upper member: at the origin it runs from the cut HMembInfOri to HauteurOri; at the far
        ' end its top is the cut height there plus the far-end upper member height HauteurExt -
        ' HMembInfExt.
        AddQuadrilatere(myGr, MyPen, 0, HMembInfOri, 0, Me.HauteurOri, h, Me.Pente * h + (HMembInfOri + Me.HauteurExt - Me.HMembInfExt), h, Me.Pente * h + HMembInfOri, ParAff)

        AddLigne(myGr, MyPen, 0, Me.HauteurOri - Me.SectionSup.Tf, h, Me.Pente * h + HMembInfOri + Me.HauteurExt - Me.HMembInfExt - Me.SectionSup.Tf, ParAff)


        ' Lower member: from 0 to the cut at the origin, and at the far end a band HMembInfExt
        ' deep below the raised cut line.
        AddQuadrilatere(myGr, MyPen, 0, 0, 0, HMembInfOri, h, Me.Pente * h + HMembInfOri, h, Me.Pente * h + HMembInfOri - Me.HMembInfExt, ParAff)

        AddLigne(myGr, MyPen, 0, Me.SectionInf.Tf, h, Me.Pente * h + HMembInfOri - Me.HMembInfExt + Me.SectionInf.Tf, ParAff)

        iOuv = 0

        ' Opening centres are placed on the cut line Pente*x + HMembInfOri, the same height
        ' YOuverture gives for type 2, and are drawn with each opening's Diametre.
        For iOuv = 0 To Me.Ouvertures.Count - 1
            xCalc = Me.Ouvertures(iOuv).xPos
            yCalc = xCalc * Me.Pente + HMembInfOri
            AddCercle(myGr, MyPen, Ouvertures(iOuv).xPos, yCalc, Me.Ouvertures(iOuv).Diametre, ParAff)
        Next

        MyPen.Dispose()
    End Sub
    ''' <summary>
    ''' Draws a double-slope beam as two mirrored halves that meet at the peak at midspan, with the
    ''' openings placed on the matching side of that peak.
    ''' </summary>
    Private Sub DrawTracePoutreBiPente(ByRef MyGr As Graphics, ByVal ParAff As strAffichage, ByVal MyColor As Color)
        Dim h As Double
        Dim iOuv As Integer
        Dim MyPen As Pen
        Dim xCalc, yCalc As Double


        MyPen = New Drawing.Pen(MyColor)

        'Longueur de la poutre
        h = PorteeH

        ' The second quadrilateral lists its corners starting at midspan, so the right half is the
        ' mirror image of the left half about PorteeH/2.
        AddQuadrilatere(MyGr, MyPen, 0, HMembInfOri, 0, Me.HauteurOri, PorteeH / 2, Me.Pente * PorteeH / 2 + (HMembInfOri + Me.HauteurExt - Me.HMembInfExt), PorteeH / 2, Me.Pente * PorteeH / 2 + HMembInfOri, ParAff)
        AddQuadrilatere(MyGr, MyPen, PorteeH / 2, Me.Pente * PorteeH / 2 + (HMembInfOri + Me.HauteurExt - Me.HMembInfExt), PorteeH / 2, Me.Pente * PorteeH / 2 + HMembInfOri, PorteeH, HMembInfOri, PorteeH, Me.HauteurOri, ParAff)

        AddLigne(MyGr, MyPen, 0, Me.HauteurOri - Me.SectionSup.Tf, PorteeH / 2, Me.Pente * PorteeH / 2 + HMembInfOri + Me.HauteurExt - Me.HMembInfExt - Me.SectionSup.Tf, ParAff)
        AddLigne(MyGr, MyPen, PorteeH, Me.HauteurOri - Me.SectionSup.Tf, PorteeH / 2, Me.Pente * PorteeH / 2 + HMembInfOri + Me.HauteurExt - Me.HMembInfExt - Me.SectionSup.Tf, ParAff)


        AddQuadrilatere(MyGr, MyPen, 0, 0, 0, HMembInfOri, PorteeH / 2, Me.Pente * PorteeH / 2 + HMembInfOri, PorteeH / 2, Me.Pente * PorteeH / 2 + HMembInfOri - Me.HMembInfExt, ParAff)
        AddQuadrilatere(MyGr, MyPen, PorteeH / 2, Me.Pente * PorteeH / 2 + HMembInfOri, PorteeH / 2, Me.Pente * PorteeH / 2 + HMembInfOri - Me.HMembInfExt, PorteeH, 0, PorteeH, HMembInfOri, ParAff)

        AddLigne(MyGr, MyPen, 0, Me.SectionInf.Tf, PorteeH / 2, Me.Pente * PorteeH / 2 + HMembInfOri - Me.HMembInfExt + Me.SectionInf.Tf, ParAff)
        AddLigne(MyGr, MyPen, PorteeH, Me.SectionInf.Tf, PorteeH / 2, Me.Pente * PorteeH / 2 + HMembInfOri - Me.HMembInfExt + Me.SectionInf.Tf, ParAff)

        iOuv = 0

        ' Openings to the right of midspan measure their rise from the far end, which matches
        ' YOuverture for type 3.
        For iOuv = 0 To Me.Ouvertures.Count - 1
            If Me.Ouvertures(iOuv).xPos < PorteeH / 2 Then
                xCalc = Me.Ouvertures(iOuv).xPos
                yCalc = xCalc * Me.Pente + HMembInfOri
                AddCercle(MyGr, MyPen, Ouvertures(iOuv).xPos, yCalc, Me.Ouvertures(iOuv).Diametre, ParAff)
            Else
                xCalc = Me.Ouvertures(iOuv).xPos
                yCalc = (PorteeH - xCalc) * Me.Pente + HMembInfOri
                AddCercle(MyGr, MyPen, Ouvertures(iOuv).xPos, yCalc, Me.Ouvertures(iOuv).Diametre, ParAff)
            End If
        Next

        MyPen.Dispose()

    End Sub
    ''' <summary>
    ''' Draws a straight beam: its outline, the flange lines, dashed lines offset from the flanges
    ''' by each section's Rc, and the openings numbered from 1.
    ''' </summary>
    Private Sub DrawTracePoutreDroite(ByRef myGr As Graphics, ByVal ParAff As strAffichage, ByVal TypeDecoupe As Enu_TypeDecoupe, ByVal MyColor As Color)
        Dim lDrawSection As Boolean
        Dim slpAileSup, slpAileInf, slpAileInt As Double
        Dim rayIOut As Double
        Dim lw, h, Ww, Wh As Double
        Dim iOuv As Integer
        Dim MyPen, PenAxe As Pen

        lDrawSection = False

        rayIOut = Math.Min(Me.PorteeH / 60, Me.HauteurExt / 8)

        slpAileInf = Me.HMembInfOri
        slpAileSup = Me.SectionSup.Tf
        slpAileInt = Me.SectionInf.Tf

        MyPen = New Drawing.Pen(MyColor)
        PenAxe = New Drawing.Pen(Drawing.Color.Black, 1)
        PenAxe.DashStyle = Drawing2D.DashStyle.Dash

        With Me
            Dim X As Double
            Dim yOuvs, xOuvs As Double

            Dim yEch, LOuvs, yOuvr As Double

            X = xEcran(ParAff, 0)
            yEch = yEcran(ParAff, Me.HauteurExt)

            'evaluation des 4 coins de la zone d'intérêt
            Ww = ParAff.CRed * Me.PorteeH
            Wh = ParAff.CRed * Me.HauteurExt

            ' PoutrelleACB beams are drawn as two stacked rectangles split at the lower member
            ' height; the other cuts use one rectangle.
            Select Case TypeDecoupe
                Case Enu_TypeDecoupe.SmartBeam, Enu_TypeDecoupe.IsolatedWebOpening
                    AddRectangle(myGr, MyPen, 0, 0, .PorteeH, .HauteurExt, ParAff)
                Case Enu_TypeDecoupe.PoutrelleACB
                    AddRectangle(myGr, MyPen, 0, 0, .PorteeH, slpAileInf, ParAff)
                    AddRectangle(myGr, MyPen, 0, slpAileInf, .PorteeH, .HauteurExt, ParAff)
            End Select

            AddLigne(myGr, MyPen, 0, slpAileInt, .PorteeH, slpAileInt, ParAff)
            ' The inner line of the top flange joins its two ends, so it follows any difference
            ' between HauteurOri and HauteurExt.
            AddLigne(myGr, MyPen, 0, .HauteurOri - slpAileSup, .PorteeH, .HauteurExt - slpAileSup, ParAff)
            AddLigne(myGr, PenAxe, 0, .HauteurOri - slpAileSup - Me.SectionSup.Rc, .PorteeH, .HauteurExt - slpAileSup - Me.SectionSup.Rc, ParAff)
            AddLigne(myGr, PenAxe, 0, slpAileInt + Me.SectionInf.Rc, .PorteeH, slpAileInt + Me.SectionInf.Rc, ParAff)

            'trace des ouvertures :
            For iOuv = 0 To Me.Ouvertures.Count - 1
                ' Circle centres and the text labels of all openings are placed at the lower
                ' member height HMembInfOri, not at each opening's stored yPos.
                yEch = slpAileInf

                Select Case Ouvertures(iOuv).Shape
                    Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE

                        ' Closed cells are neither drawn nor numbered.
                        If Ouvertures(iOuv).Remplissage <> Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                            AddCercle(myGr, MyPen, Ouvertures(iOuv).xPos, yEch, Ouvertures(iOuv).Diametre, ParAff)
                            ' The label offset uses the beam-level Diametre field, not the
                            ' diameter of this opening.
                            AddTexte(myGr, Brushes.Black, CStr(iOuv + 1), MyFontNormal, Ouvertures(iOuv).xPos, yEch - Diametre / 4, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)
                        End If
                    Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                        lw = Ouvertures(iOuv).Largeur
                        h = Ouvertures(iOuv).Hauteur
                        xOuvs = Ouvertures(iOuv).xPos - lw / 2
                        yOuvs = Ouvertures(iOuv).yPos - h / 2
                        LOuvs = Ouvertures(iOuv).xPos + lw / 2
                        yOuvr = Ouvertures(iOuv).yPos + h / 2
                        ' Rectangles are filled white with a corner radius of 0.025, so the flange
                        ' and axis lines drawn earlier are hidden inside the opening.
                        Using BrushOuv As New SolidBrush(Color.White)
                            AddRectanglePleinRayon(myGr, BrushOuv, MyPen, xOuvs, yOuvs, LOuvs, yOuvr, 0.025, ParAff, False, True)
                        End Using
                        AddTexte(myGr, Brushes.Black, CStr(iOuv + 1), MyFontNormal, Ouvertures(iOuv).xPos, yEch - Ouvertures(iOuv).Hauteur / 4, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)
                End Select

            Next
        End With
        ' The pens are created in this method and are disposed of here.
        MyPen.Dispose()
        PenAxe.Dispose()


    End Sub
End Class
