Imports System.Math

Partial Public Class Cls_Beam
#Region "Gestion des points singulier"
    ''' <summary>
    ''' Builds check points for a beam with separate openings, visiting them by key 0 to Count-1;
    ''' the list is ascending only if openings are stored in increasing xPos order, since nothing is
    ''' sorted. Callers start a fresh list by passing nbPoints = 0.
    ''' </summary>
    Private Sub PointsSingulierPoutreLWO(ByRef xPoints() As Double, ByRef nbPoints As Integer, ByVal lExtremite As Boolean)
        Dim Larg, PosOuv, LargeurTot As Double
        Dim nbDivisions, iOuv As Integer
        Dim j, k, i, il, ik As Integer
        Dim xGauche, xDroit, LargeurIntervalle As Double
        iOuv = Ouvertures.Count
        If lExtremite Then AddSingleInTable(xPoints, nbPoints, 0)
        If iOuv > 0 Then
            PosOuv = Ouvertures.Item(0).xPos
            Larg = Ouvertures.Item(0).Largeur / 2
            ' The span from x = 0 to the first opening's left edge is split into 1, 2 or 4 parts
            ' against the full opening width. Example: opening at 1000, width 400: interval 800 ≤
            ' 1600 gives 2 parts, so one point at 400.
            LargeurIntervalle = PosOuv - Larg
            LargeurTot = Ouvertures.Item(0).Largeur
            If LargeurIntervalle <= (LargeurTot + 0.000001) Then
                nbDivisions = 1
            ElseIf LargeurIntervalle <= (LargeurTot * 4 + 0.000001) Then
                nbDivisions = 2
            Else
                nbDivisions = 4
            End If
            xGauche = 0
            For j = 1 To nbDivisions - 1
                AddSingleInTable(xPoints, nbPoints, xGauche + j * LargeurIntervalle / nbDivisions)
            Next
        End If
        If iOuv > 0 Then
            ' PosOuv and Larg already hold opening k here, because they were loaded before the
            ' loop for k = 0 and at the end of the previous pass otherwise; both its edges are
            ' added first.
            For k = 0 To iOuv - 1
                AddSingleInTable(xPoints, nbPoints, PosOuv - Larg)
                AddSingleInTable(xPoints, nbPoints, PosOuv + Larg)
                If k < iOuv - 1 Then
                    xGauche = PosOuv + Larg
                    ' Between two openings the gap is judged against the sum of their half widths,
                    ' giving 2, 3 or 4 parts. Example: A at 1000 width 400 (right edge 1200), B at
                    ' 2000 width 200 (left edge 1900): gap 700 > 2×300, so 4 parts with points at
                    ' 1375, 1550 and 1725.
                    LargeurTot = Larg
                    PosOuv = Ouvertures.Item(k + 1).xPos
                    Larg = Ouvertures.Item(k + 1).Largeur / 2
                    LargeurTot = LargeurTot + Larg
                    xDroit = PosOuv - Larg
                    LargeurIntervalle = xDroit - xGauche
                    If LargeurIntervalle <= LargeurTot + 0.000001 Then
                        nbDivisions = 2
                    ElseIf LargeurIntervalle <= LargeurTot * 2 + 0.000001 Then
                        nbDivisions = 3
                    Else
                        nbDivisions = 4
                    End If
                    For il = 1 To nbDivisions - 1
                        AddSingleInTable(xPoints, nbPoints, xGauche + il * LargeurIntervalle / nbDivisions)
                    Next
                End If
            Next
        Else
            ' With no openings the span gets nine evenly spaced points at tenths of PorteeH.
            For ik = 1 To 9
                AddSingleInTable(xPoints, nbPoints, PorteeH / 10 * ik)
            Next
        End If
        If iOuv > 0 Then
            PosOuv = Ouvertures.Item(iOuv - 1).xPos
            Larg = Ouvertures.Item(iOuv - 1).Largeur / 2
            ' The stretch from the last opening's right edge to PorteeH is divided with the same
            ' 1/2/4 rule as the first stretch.
            LargeurIntervalle = PorteeH - (PosOuv + Larg)
            LargeurTot = Ouvertures.Item(iOuv - 1).Largeur
            If LargeurIntervalle <= (LargeurTot + 0.000001) Then
                nbDivisions = 1
            ElseIf LargeurIntervalle <= (LargeurTot * 4 + 0.000001) Then
                nbDivisions = 2
            Else
                nbDivisions = 4
            End If
            xGauche = PosOuv + Larg
            For i = 1 To nbDivisions - 1
                AddSingleInTable(xPoints, nbPoints, xGauche + i * LargeurIntervalle / nbDivisions)
            Next
        End If
        If lExtremite Then AddSingleInTable(xPoints, nbPoints, PorteeH)
    End Sub
    ''' <summary>
    ''' Check points for a cellular beam: closed cells give their centre, and an open cell followed
    ''' by another gives the middle of the post between them; the last open cell adds nothing.
    ''' </summary>
    Private Sub PointsSingulierPoutreCellulaire(ByRef xPoints() As Double, ByRef nbPoints As Integer, ByVal lExtremite As Boolean)
        Dim i, il As Integer
        If lExtremite Then AddSingleInTable(xPoints, nbPoints, 0)
        If Ouvertures.Count > 0 Then
            For i = 1 To Ouvertures.Count
                If Ouvertures.Item(i - 1).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                    AddSingleInTable(xPoints, nbPoints, Ouvertures.Item(i - 1).xPos)
                Else
                    If i < Ouvertures.Count Then
                        If Ouvertures.Item(i - 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE Then
                            If Ouvertures.Item(i).Remplissage <> Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                                ' For a circular cell followed by an open one, the point is the
                                ' midpoint of the clear gap between edges. Example: centres 500
                                ' and 1000, diameters 400: (500 + 200 + 1000 − 200) / 2 = 750. No
                                ' point is added when the next cell is closed.
                                AddSingleInTable(xPoints, nbPoints, (Ouvertures.Item(i - 1).xPos + Ouvertures.Item(i - 1).Diametre / 2 + Ouvertures.Item(i).xPos - Ouvertures.Item(i).Diametre / 2) / 2)
                            End If
                        Else
                            ' Other shapes use the midpoint of the two centres.
                            AddSingleInTable(xPoints, nbPoints, (Ouvertures.Item(i - 1).xPos + Ouvertures.Item(i).xPos) / 2)
                        End If
                    End If
                End If
            Next
        Else
            For il = 1 To 9
                AddSingleInTable(xPoints, nbPoints, PorteeH / 10 * il)
            Next
        End If
        If lExtremite Then AddSingleInTable(xPoints, nbPoints, PorteeH)
    End Sub
    ''' <summary>
    ''' Same rules as the cellular case, but for the curved beam every value is an angle, running
    ''' from −Angle/2 to +Angle/2 with 0 at mid-arc. Opening xPos is used directly as an angle.
    ''' </summary>
    Private Sub PointsSingulierPoutreCourbe(ByRef xPoints() As Double, ByRef nbPoints As Integer, ByVal lExtremite As Boolean)
        Dim Angle As Double
        Dim k, i As Integer
        Angle = AnglePoutreCourbe
        If lExtremite Then AddSingleInTable(xPoints, nbPoints, -Angle / 2)
        If Ouvertures.Count = 0 Then
            For i = 1 To 9
                AddSingleInTable(xPoints, nbPoints, Angle / 10 * i - Angle / 2)
            Next
        Else
            For k = 1 To Ouvertures.Count
                If Ouvertures.Item(k - 1).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                    AddSingleInTable(xPoints, nbPoints, Ouvertures.Item(k - 1).xPos)
                Else
                    If k < Ouvertures.Count Then
                        If Ouvertures.Item(k - 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE Then
                            If Ouvertures.Item(k).Remplissage <> Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                                ' Both shapes take the midpoint of the two centre angles here,
                                ' with no edge correction.
                                AddSingleInTable(xPoints, nbPoints, (Ouvertures.Item(k - 1).xPos + Ouvertures.Item(k).xPos) / 2)
                            End If
                        Else
                            AddSingleInTable(xPoints, nbPoints, (Ouvertures.Item(k - 1).xPos + Ouvertures.Item(k).xPos) / 2)
                        End If
                    End If
                End If
            Next
        End If
        If lExtremite Then AddSingleInTable(xPoints, nbPoints, Angle / 2)
    End Sub
    ''' <summary>
    ''' Grows the array by one slot per call and writes the value at index nbTab−1. When nbTab
    ''' becomes 1 the array is reallocated without Preserve, so any earlier contents are dropped. A
    ''' zero count therefore always starts a new list.
    ''' </summary>
    Private Sub AddSingleInTable(ByRef MyTable() As Double, ByRef nbTab As Integer, ByVal Valeur As Double)
        nbTab += 1
        If nbTab = 1 Then
            ReDim MyTable(0)
        Else
            ReDim Preserve MyTable(nbTab - 1)
        End If
        MyTable(nbTab - 1) = Valeur
    End Sub
    ''' <summary>
    ''' Draws three short ticks of length dLarge at a check point: at the bottom fibre, at the top
    ''' fibre and across the lower member's line. Each tick points into the section.
    ''' </summary>
    Public Sub DrawPointSingulier(ByRef MyGr As Graphics, ByRef MyPenEp As Pen, ByVal xPoint As Double, ByVal ParAff As strAffichage, ByVal dLarge As Double)
        If Type = 4 Then
            Dim RefY, y1b, y2b, y1, y2 As Double
            ' On the curved beam xPoint is an angle, and points are placed in polar form (R·sin,
            ' R·cos). The bottom fibre lies at radius RayCourbe − HMembInfOri and its tick runs
            ' outward by dLarge.
            RefY = RayCourbe - HMembInfOri
            y1 = RefY * Sin(xPoint)
            y2 = RefY * Cos(xPoint)
            y1b = (RefY + dLarge) * Sin(xPoint)
            y2b = (RefY + dLarge) * Cos(xPoint)
            AddLigne(MyGr, MyPenEp, y1, y2, y1b, y2b, ParAff)
            ' The top fibre is HauteurOri further out and its tick runs back inward; the third
            ' tick is centred on RayCourbe itself.
            RefY = RayCourbe - HMembInfOri + HauteurOri
            y1 = RefY * Sin(xPoint)
            y2 = RefY * Cos(xPoint)
            y1b = (RefY - dLarge) * Sin(xPoint)
            y2b = (RefY - dLarge) * Cos(xPoint)
            AddLigne(MyGr, MyPenEp, y1, y2, y1b, y2b, ParAff)
            y1 = (RayCourbe + dLarge / 2) * Sin(xPoint)
            y2 = (RayCourbe + dLarge / 2) * Cos(xPoint)
            y1b = (RayCourbe - dLarge / 2) * Sin(xPoint)
            y2b = (RayCourbe - dLarge / 2) * Cos(xPoint)
            AddLigne(MyGr, MyPenEp, y1, y2, y1b, y2b, ParAff)
        Else
            Dim YFibreInf, YFibreSup, YMembInf As Double
            ' Straight beams draw vertical ticks at xPoint. The fibre levels come from
            ' YFibreInferieure plus the local total and lower-member heights, so the ticks follow
            ' tapered beams.
            YFibreInf = YFibreInferieure(xPoint)
            YFibreSup = YFibreInf + HauteurPoutre(xPoint)
            YMembInf = YFibreInf + HauteurMembInf(xPoint)
            AddLigne(MyGr, MyPenEp, xPoint, YFibreInf, xPoint, YFibreInf + dLarge, ParAff)
            AddLigne(MyGr, MyPenEp, xPoint, YFibreSup, xPoint, YFibreSup - dLarge, ParAff)
            AddLigne(MyGr, MyPenEp, xPoint, YMembInf - dLarge / 2, xPoint, YMembInf + dLarge / 2, ParAff)
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Scale that maps the largest absolute point force over all load cases to DimCarac. Example:
    ''' max |F| 50 with DimCarac 100 gives 2. Returns 0 when there are no point loads or all are
    ''' zero, which avoids dividing by zero.
    ''' </summary>
    Public Function CoefficientAffichage(ByVal DimCarac As Double) As Double
        Dim dForceMaxi As Double
        Dim i, j As Integer
        CoefficientAffichage = 0
        dForceMaxi = 0
        For i = 0 To Chargements.Count - 1
            For j = 0 To Chargements.Item(i).PonctualLoads.Count - 1
                dForceMaxi = Math.Max(dForceMaxi, Abs(Chargements.Item(i).PonctualLoads.Item(j).Force))
            Next
        Next
        If dForceMaxi > 0 Then CoefficientAffichage = DimCarac / dForceMaxi
    End Function
    ''' <summary>
    ''' Same scaling for distributed loads, taking the larger of both end intensities ForceQ1 and
    ''' ForceQ2 of every load.
    ''' </summary>
    Public Function CoefficientAffichageForcesReparties(ByVal DimCarac As Double) As Double
        Dim dForceMaxi As Double
        Dim i, j As Integer
        CoefficientAffichageForcesReparties = 0
        dForceMaxi = 0
        For i = 0 To Chargements.Count - 1
            For j = 0 To Chargements.Item(i).DistributedLoads.Count - 1
                dForceMaxi = Math.Max(dForceMaxi, Abs(Chargements.Item(i).DistributedLoads.Item(j).ForceQ1))
                dForceMaxi = Math.Max(dForceMaxi, Abs(Chargements.Item(i).DistributedLoads.Item(j).ForceQ2))
            Next
        Next
        If dForceMaxi > 0 Then CoefficientAffichageForcesReparties = DimCarac / dForceMaxi
    End Function
    Public ReadOnly Property EstPoutreMixte() As Boolean
        Get
            ' Types 5, 7 and 9 count as composite; TransfertFrom uses this to decide whether Dalle
            ' is copied.
            EstPoutreMixte = (Type = 9) Or (Type = 5) Or (Type = 7)
        End Get
    End Property
    Public ReadOnly Property IndiceOuvertureLWOlaPlusGrande() As Integer
        Get
            ' Returns −1 when there are no openings. Otherwise it returns the index of the tallest
            ' opening by Hauteur; the comparison is strict, so ties keep the first one.
            Dim i, iOuv As Integer
            Dim Ha, Hmaxi As Double
            IndiceOuvertureLWOlaPlusGrande = -1
            iOuv = Ouvertures.Count
            If iOuv > 0 Then
                IndiceOuvertureLWOlaPlusGrande = 0
                Hmaxi = Ouvertures.Item(IndiceOuvertureLWOlaPlusGrande).Hauteur
                For i = 1 To iOuv - 1
                    Ha = Ouvertures.Item(i).Hauteur
                    If Ha > Hmaxi Then
                        Hmaxi = Ha
                        IndiceOuvertureLWOlaPlusGrande = i
                    End If
                Next
            End If
        End Get
    End Property
    Public Function CalculAuFeuPossible() As Boolean
        CalculAuFeuPossible = (Type = 1) Or (Type = 5)
    End Function
    ''' <summary>
    ''' Skips leading closed or stiffened cells and returns the first other index. The result is 0
    ''' both when opening 0 qualifies and when no opening does, including an empty collection.
    ''' </summary>
    Public Function IndicePremiereOuvertureNormale() As Integer
        Dim i As Integer
        i = 0
        Dim lSearch As Boolean
        lSearch = True
        IndicePremiereOuvertureNormale = 0
        Do While (lSearch And i < Ouvertures.Count)
            If ((Ouvertures.Item(i).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE) Or (Ouvertures.Item(i).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE)) Then
                i += 1
            Else
                lSearch = False
                IndicePremiereOuvertureNormale = i
            End If
        Loop
    End Function
    ''' <summary>
    ''' Only the curved beam gets a minimum radius; every other type stores 0. K uses the larger of
    ''' the two steel strengths. Example: fy 355 gives √(235/355) ≈ 0.814. RayMini takes
    ''' RayonCourbureMin after the envelope call.
    ''' </summary>
    Public Sub MAJ_RayonMinimalCourbure()
        Dim FySup, FyInf, K, RayonCourbureMin As Double
        Dim Lgd As Double
        Lgd = LongueurDeveloppee()
        If Type = 4 Then
            FySup = SectionSup.LimiteFy(lNewBase) : FyInf = SectionInf.LimiteFy(lNewBase)
            K = Math.Sqrt(235 / Math.Max(FySup, FyInf))
            EnveloppeRayonCourbure(Lgd, SectionSup, K, SectionSup.ParametreDecoupeK, FyInf, False, 0, False, 0, Enu_DefinitionEspacement.Alpha, False, 0,
            1, RayonCourbureMin)
        Else
            RayonCourbureMin = 0
        End If
        RayMini = RayonCourbureMin
    End Sub
    ''' <summary>
    ''' A web post iMontant lies between openings iMontant−1 and iMontant, so iMontant must be from
    ''' 1 to Count−1. It is a real post only when neither neighbour is a closed cell.
    ''' </summary>
    Public Function EstVraiMontant(ByVal iMontant As Integer) As Boolean
        EstVraiMontant = Not (Ouvertures.Item(iMontant - 1).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE) And Not (Ouvertures.Item(iMontant).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE)
    End Function
    ''' <summary>
    ''' True when neither neighbouring cell of the post is a stiffened cell; same index range as
    ''' EstVraiMontant.
    ''' </summary>
    Public Function EstMontantNonRaidi(ByVal iMontant As Integer) As Boolean
        EstMontantNonRaidi = Not (Ouvertures.Item(iMontant - 1).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE) And Not (Ouvertures.Item(iMontant).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE)
    End Function
    ''' <summary>
    ''' On the curved beam every post has the same width, Espacement − Diametre. Otherwise it is the
    ''' clear gap between the two openings. Example: centres 500 and 1100, diameters 400: 600 − 200
    ''' − 200 = 200.
    ''' </summary>
    Public Function LargeurMontant(ByVal iMontant As Integer) As Double
        If Type = 4 Then
            LargeurMontant = Espacement - Diametre
        Else
            LargeurMontant = Ouvertures.Item(iMontant).xPos - Ouvertures.Item(iMontant - 1).xPos - Ouvertures.Item(iMontant).Diametre / 2 - Ouvertures.Item(iMontant - 1).Diametre / 2
        End If
    End Function
    ''' <summary>
    ''' Rescales openings after the span changes from OldDimension to PorteeH; OldDimension must be
    ''' nonzero. Positions always scale. Sizes scale only when the beam gets shorter. Example: 6000
    ''' to 4500 gives ratio 0.75, so a 400 wide rectangle becomes 300 wide.
    ''' </summary>
    Public Sub AdapteANouvelleLongueurOuverturesLWO(ByVal OldDimension As Double)
        Dim RapportLongueur As Double
        Dim i, il As Integer
        RapportLongueur = PorteeH / OldDimension
        If PorteeH > OldDimension Then
            For i = 0 To Ouvertures.Count - 1
                Ouvertures.Item(i).xPos = Ouvertures.Item(i).xPos * RapportLongueur
            Next
        Else
            For il = 0 To Ouvertures.Count - 1
                With Ouvertures.Item(il)
                    .xPos = .xPos * RapportLongueur
                    ' Circular openings scale only Diametre; rectangular ones scale width and
                    ' height. Other shapes keep their size.
                    Select Case .Shape
                        Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                            .Diametre = .Diametre * RapportLongueur
                        Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                            .Largeur = .Largeur * RapportLongueur
                            .Hauteur = .Hauteur * RapportLongueur
                    End Select
                End With
            Next
        End If
    End Sub
    ''' <summary>
    ''' Rescales lateral restraint, slab and load positions to a new length. OldDimension is the
    ''' previous angle for the curved beam and the previous span otherwise, and must be nonzero.
    ''' </summary>
    Public Sub AdaptationANouvelleLongueur(ByVal OldDimension As Double)
        Dim iCas, iCha As Integer
        Dim lDalle As Boolean
        Dim RapportLongueur As Double
        Dim NbCas, iePoint As Integer
        lDalle = (Type = 5) Or (Type = 9)
        If Type = 4 Then
            MaintienLateral.MAJ_NouvelleLongueurPoutreCourbe(AnglePoutreCourbe)
        Else
            MaintienLateral.MAJ_NouvelleLongueur(PorteeH)
        End If
        If lDalle Then Dalle.MAJ_NouvelleLongueur(PorteeH)
        If Type = 4 Then
            RapportLongueur = AnglePoutreCourbe / OldDimension
            ' On the curved beam only point loads of cases 0 to 2 are rescaled, by the ratio of
            ' angles; distributed loads keep their positions.
            For iCha = 0 To 2
                For iePoint = 0 To Chargements.Item(iCha).PonctualLoads.Count - 1
                    Chargements.Item(iCha).PonctualLoads.Item(iePoint).xPos = RapportLongueur * Chargements.Item(iCha).PonctualLoads.Item(iePoint).xPos
                Next
            Next
        Else
            RapportLongueur = PorteeH / OldDimension
            ' Cases 0 to 2 are rescaled, or 0 to 3 with a slab, since the loop bound is inclusive.
            ' Chargements must hold at least that many cases.
            NbCas = 2
            If lDalle Then NbCas = 3
            For iCas = 0 To NbCas
                For iePoint = 0 To Chargements.Item(iCas).DistributedLoads.Count - 1
                    Chargements.Item(iCas).DistributedLoads.Item(iePoint).xPos1 = RapportLongueur * Chargements.Item(iCas).DistributedLoads.Item(iePoint).xPos1
                    Chargements.Item(iCas).DistributedLoads.Item(iePoint).xPos2 = RapportLongueur * Chargements.Item(iCas).DistributedLoads.Item(iePoint).xPos2
                Next
                For iePoint = 0 To Chargements.Item(iCas).PonctualLoads.Count - 1
                    Chargements.Item(iCas).PonctualLoads.Item(iePoint).xPos = RapportLongueur * Chargements.Item(iCas).PonctualLoads.Item(iePoint).xPos
                Next
            Next
        End If
        ' Runs last, so it sees the rescaled positions.
        MAJ_PoidsPropre()
    End Sub
    ''' <summary>
    ''' Copies another beam's data into this one while keeping this beam's own section, slab,
    ''' restraint and load objects, which copy themselves through TransfertFrom.
    ''' </summary>
    Public Sub TransfertFrom(ByVal MyBeam As Cls_Beam)
        Dim i, j As Integer
        PorteeH = MyBeam.PorteeH
        SectionSup.TransfertFrom(MyBeam.SectionSup)
        SectionInf.TransfertFrom(MyBeam.SectionInf)
        Decoupe = MyBeam.Decoupe
        Type = MyBeam.Type
        ConfigurationHV = MyBeam.ConfigurationHV
        Diametre = MyBeam.Diametre
        Espacement = MyBeam.Espacement
        HauteurOri = MyBeam.HauteurOri
        HauteurExt = MyBeam.HauteurExt
        HMembInfExt = MyBeam.HMembInfExt
        HMembInfOri = MyBeam.HMembInfOri
        HMembSupExt = MyBeam.HMembSupExt
        HMembSupOri = MyBeam.HMembSupOri
        Pente = MyBeam.Pente
        SemelleBase = MyBeam.SemelleBase
        RingEp = MyBeam.RingEp
        RingWidth = MyBeam.RingWidth
        RingNuance = MyBeam.RingNuance
        ' Type has already been copied above, so the composite test uses the source beam's type.
        If EstPoutreMixte Then
            Dalle.TransfertFrom(MyBeam.Dalle)
        End If
        ' Openings are rebuilt from scratch. Each AjouterOuverture call is expected to create key
        ' i, because the new item is then addressed as Ouvertures.Item(i) and every field is
        ' overwritten.
        Ouvertures.Clear()
        For i = 0 To MyBeam.Ouvertures.Count - 1
            AjouterOuverture(MyBeam.Ouvertures(i).Diametre, MyBeam.Ouvertures(i).xPos)
            Ouvertures.Item(i).xPos = MyBeam.Ouvertures(i).xPos
            Ouvertures.Item(i).yPos = MyBeam.Ouvertures(i).yPos
            Ouvertures.Item(i).Shape = MyBeam.Ouvertures(i).Shape
            Ouvertures.Item(i).Remplissage = MyBeam.Ouvertures(i).Remplissage
            Ouvertures.Item(i).Diametre = MyBeam.Ouvertures(i).Diametre
            Ouvertures.Item(i).Largeur = MyBeam.Ouvertures(i).Largeur
            Ouvertures.Item(i).Hauteur = MyBeam.Ouvertures(i).Hauteur
            Ouvertures.Item(i).RaidissageLongi = MyBeam.Ouvertures(i).RaidissageLongi
            Ouvertures.Item(i).lRaidissageVertical = MyBeam.Ouvertures(i).lRaidissageVertical
            Ouvertures.Item(i).Raidisseur.bSl = MyBeam.Ouvertures(i).Raidisseur.bSl
            Ouvertures.Item(i).Raidisseur.tSl = MyBeam.Ouvertures(i).Raidisseur.tSl
            Ouvertures.Item(i).Raidisseur.aVs = MyBeam.Ouvertures(i).Raidisseur.aVs
            Ouvertures.Item(i).Raidisseur.lDefault = MyBeam.Ouvertures(i).Raidisseur.lDefault
        Next
        RayCourbe = MyBeam.RayCourbe
        NouvellePoutre = MyBeam.NouvellePoutre
        sLDispo(0) = MyBeam.sLDispo(0)
        sLDispo(1) = MyBeam.sLDispo(1)
        MaintienLateral.TransfertFrom(MyBeam.MaintienLateral)
        ' Iterates over the source's load cases, so this beam must already hold at least as many
        ' cases.
        For j = 0 To MyBeam.Chargements.Count - 1
            Chargements(j).TransfertFrom(MyBeam.Chargements(j), True, True)
        Next
        ' Fixed counts are copied: six service and six ultimate combination entries and five fire
        ' entries. Both beams' arrays must be at least that long.
        For i = 0 To 5
            CoefCombELS(i) = MyBeam.CoefCombELS(i)
            lCombELSRules(i) = MyBeam.lCombELSRules(i)
        Next
        For i = 0 To 5
            CoefCombELU(i) = MyBeam.CoefCombELU(i)
            lCombELURules(i) = MyBeam.lCombELURules(i)
        Next
        For i = 0 To 4
            CoefCombFeu(i) = MyBeam.CoefCombFeu(i)
            lCombFeuRules(i) = MyBeam.lCombFeuRules(i)
        Next
    End Sub
    ''' <summary>
    ''' Developed length: arc R·angle for the curved beam; span over cos of the neutral-axis slope
    ''' for types 2 and 3; otherwise the horizontal span. Example: R 20000 and angle 0.3 rad give
    ''' 6000.
    ''' </summary>
    Public Function LongueurDeveloppee() As Double
        Select Case Type
            Case 4 : Return RayCourbe * AnglePoutreCourbe
            Case 2, 3 : Return PorteeH / Cos(AlphaAxeNeutre)
            Case Else : Return PorteeH
        End Select
    End Function
    ''' <summary>
    ''' Total depth at xPos. Type 2 varies linearly from HauteurOri at 0 to HauteurExt at PorteeH.
    ''' Type 3 is symmetric and reaches HauteurExt at midspan. Example type 3: span 10000, 600 to
    ''' 900, x = 2500 gives 600 + 2500·300/5000 = 750. Types not listed return 0.
    ''' </summary>
    Public Function HauteurPoutre(ByVal xPos As Double) As Double
        Select Case Type
            Case 1, 5, 6, 8, 9
                Return HauteurOri
            Case 4 : Return HauteurOri
            Case 2 : Return HauteurOri + xPos * (HauteurExt - HauteurOri) / PorteeH
            Case 3 : Return HauteurOri + Math.Min(xPos, PorteeH - xPos) * (HauteurExt - HauteurOri) / (PorteeH / 2)
        End Select
    End Function
    ''' <summary>
    ''' Lower-member height, interpolated exactly like HauteurPoutre from HMembInfOri and
    ''' HMembInfExt.
    ''' </summary>
    Public Function HauteurMembInf(ByVal xPos As Double) As Double
        Select Case Type
            Case 1, 5, 6, 8, 9
                Return HMembInfOri
            Case 4 : Return HMembInfOri
            Case 2 : Return HMembInfOri + xPos * (HMembInfExt - HMembInfOri) / PorteeH
            Case 3 : Return HMembInfOri + Math.Min(xPos, PorteeH - xPos) * (HMembInfExt - HMembInfOri) / (PorteeH / 2)
        End Select
    End Function
    ''' <summary>
    ''' Heights of the upper part (hSup) and lower part (hInf) measured across the section. Where
    ''' the section is tilted, the vertical height is divided by cos of the neutral-axis slope and
    ''' both parts take that same value. Types not listed leave the ByRef values unchanged.
    ''' </summary>
    Public Sub HauteurSectionDroite(ByVal xPos As Double, ByRef hSup As Double, ByRef hInf As Double)
        Dim hj, ds As Double
        Select Case Type
            Case 1, 4, 5
                hInf = HMembInfOri
                hSup = HauteurOri - HMembInfOri
            Case 3
                ds = AlphaAxeNeutre
                hj = HauteurMembInf(xPos)
                hInf = hj / Cos(ds)
                hSup = hInf
            Case 2
                Select Case ConfigurationHV
                    Case Enu_ConfigurationHVariable.AxeNeutreHorinzontal
                        hInf = HauteurMembInf(xPos)
                        hSup = HauteurPoutre(xPos) - hInf
                    Case Enu_ConfigurationHVariable.SemelleInfHorizontale
                        hInf = HauteurMembInf(xPos) / Cos(AlphaAxeNeutre)
                        hSup = hInf
                    Case Enu_ConfigurationHVariable.SemelleSupHorizontale
                        hSup = (HauteurPoutre(xPos) - HauteurMembInf(xPos)) / Cos(AlphaAxeNeutre)
                        hInf = hSup
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Level of the bottom fibre relative to the origin's bottom fibre. Example type 2: HMembInf
    ''' 300 to 450 over 6000 with the lower flange horizontal gives Pente 0.025, and at x = 3000:
    ''' 300 + 75 − 375 = 0. With the upper flange horizontal, Pente −0.025 gives −150. The curved
    ''' beam returns −1 and unlisted types return 0.
    ''' </summary>
    Public Function YFibreInferieure(ByVal xPos As Double) As Double
        Select Case Type
            Case 4 : Return -1
            Case 1, 5, 6, 8, 9 : Return 0
            Case 2 : Return HMembInfOri + xPos * Pente - HauteurMembInf(xPos)
            Case 3 : Return HMembInfOri + Math.Min(xPos, PorteeH - xPos) * Pente - HauteurMembInf(xPos)
        End Select
    End Function
    Public Function YFibreSup(ByVal xPos As Double, ByVal lDalle As Boolean) As Double
        Select Case Type
            Case 5, 9
                ' With lDalle set, the top of the slab on composite types 5 and 9 is the top
                ' fibre.
                If lDalle Then Return HauteurOri + Dalle.Epaisseur Else Return HauteurOri
            Case 1, 8
                Return HauteurOri
            Case 2, 3
                Select Case ConfigurationHV
                    Case Enu_ConfigurationHVariable.SemelleSupHorizontale
                        Return HauteurOri
                    Case Enu_ConfigurationHVariable.SemelleInfHorizontale
                        Return HauteurPoutre(xPos)
                    Case Enu_ConfigurationHVariable.AxeNeutreHorinzontal
                        Dim hx As Double = HauteurPoutre(xPos)
                        ' Equals (HauteurOri + hx)/2, so the depth change is split evenly above
                        ' and below.
                        Return (HauteurOri - hx) / 2 + hx
                End Select
        End Select
    End Function
    ''' <summary>
    ''' Marks the beam as changed and unsaved and recomputes self-weight. It also clears the stored
    ''' section list (nSec −1, xSec of one slot) and the internal-forces flag, so results are
    ''' rebuilt before reuse.
    ''' </summary>
    Public Sub EstModifiee()
        Me.NouvellePoutre = False
        Me.DonneesSauvees = False
        Call MAJ_PoidsPropre()
        Me.nSec = -1 : ReDim Me.xSec(0)
        Me.lMNVInternes = False
    End Sub
    ''' <summary>
    ''' Horizontal position of the post's axis. Index iOuv means the post after opening iOuv−1; iOuv
    ''' = Count means the post after the last opening, which needs at least two openings.
    ''' </summary>
    Public Function PositionAxeMontant(ByVal iOuv As Integer) As Double
        Dim di As Double
        PositionAxeMontant = 0
        If Type = 4 Then
            If Ouvertures.Count = 0 Then
                PositionAxeMontant = 0
            ElseIf iOuv = Ouvertures.Count Then
                di = (Ouvertures.Item(iOuv - 1).xPos - Ouvertures.Item(iOuv - 2).xPos)
                ' On the curved beam the mid-angle is turned into a horizontal position by R·sin
                ' plus PorteeH/2, placing the arc's centre at midspan. The last post repeats the
                ' previous spacing and is clamped to PorteeH.
                PositionAxeMontant = RayCourbe * Sin(Ouvertures.Item(iOuv - 1).xPos + di / 2) + PorteeH / 2
                If PositionAxeMontant >= PorteeH Then PositionAxeMontant = PorteeH
            Else
                di = (Ouvertures.Item(iOuv).xPos + Ouvertures.Item(iOuv - 1).xPos) / 2
                PositionAxeMontant = RayCourbe * Sin(di) + PorteeH / 2
            End If
        Else
            If Ouvertures.Count = 0 Then
                PositionAxeMontant = 0
            ElseIf iOuv = Ouvertures.Count Then
                di = Ouvertures.Item(iOuv - 1).xPos - Ouvertures.Item(iOuv - 2).xPos - (Ouvertures.Item(iOuv - 1).Diametre + Ouvertures.Item(iOuv - 2).Diametre) / 2
                PositionAxeMontant = Ouvertures.Item(iOuv - 1).xPos + Ouvertures.Item(iOuv - 1).Diametre / 2 + di / 2
                If PositionAxeMontant >= PorteeH Then PositionAxeMontant = PorteeH
            Else
                ' The post axis is the midpoint of the clear gap. Example: centres 500 and 1100,
                ' diameters 400: gap 200, axis 500 + 200 + 100 = 800.
                di = Ouvertures.Item(iOuv).xPos - Ouvertures.Item(iOuv - 1).xPos - (Ouvertures.Item(iOuv).Diametre + Ouvertures.Item(iOuv - 1).Diametre) / 2
                PositionAxeMontant = Ouvertures.Item(iOuv - 1).xPos + Ouvertures.Item(iOuv - 1).Diametre / 2 + di / 2
            End If
        End If
    End Function
    ''' <summary>
    ''' Slope of the lower member's height change. Type 3 changes over half the span, hence rat = 2.
    ''' Example: 300 to 450 over 10000 gives 150/5000 = 0.03. The sign is flipped when the upper
    ''' flange is horizontal. PorteeH must be nonzero.
    ''' </summary>
    Public Sub InitialisePente()
        Dim rat As Double
        Select Case Type
            Case 3 : rat = 2
            Case Else : rat = 1
        End Select
        Select Case ConfigurationHV
            Case Enu_ConfigurationHVariable.AxeNeutreHorinzontal
                Pente = 0
            Case Enu_ConfigurationHVariable.SemelleInfHorizontale
                Pente = (HMembInfExt - HMembInfOri) / (PorteeH / rat)
            Case Enu_ConfigurationHVariable.SemelleSupHorizontale
                Pente = (HMembInfExt - HMembInfOri) / (PorteeH / rat)
                Pente = -Pente
        End Select
    End Sub
    Public Sub MAJ_Ouvertures()
        Dim i As Integer
        ' Vertical positions are recalculated only for straight cellular beams; curved beams and
        ' isolated openings keep their stored yPos.
        If (Type = 4) Or (Decoupe = Enu_TypeDecoupe.IsolatedWebOpening) Then Exit Sub
        For i = 0 To Ouvertures.Count - 1
            Ouvertures.Item(i).yPos = YOuverture(Ouvertures.Item(i).xPos)
        Next
    End Sub
    ''' <summary>
    ''' Returns five flags: slot 4 is true for type 5 and slot 3 defaults to false. Each existing
    ''' load case then overwrites its own slot, so Chargements may hold at most five cases.
    ''' </summary>
    Public Sub ChargementsDefinis(ByRef lDefCha() As Boolean)
        Dim i, nbCa As Integer
        Dim lExisteDalle As Boolean
        lExisteDalle = Type = 5
        ReDim lDefCha(4) : lDefCha(3) = False
        lDefCha(4) = lExisteDalle
        If lExisteDalle Then
            nbCa = 4
        Else
            nbCa = 2
        End If
        For i = 0 To Chargements.Count - 1
            lDefCha(i) = Chargements.Item(i).lEstDefinie
        Next
    End Sub
    Public Sub LimitesFy(ByRef FySup As Double, ByRef FyInf As Double)
        FySup = SectionSup.LimiteFy(lNewBase)
        FyInf = SectionInf.LimiteFy(lNewBase)
    End Sub
    ''' <summary>
    ''' Shear areas of the tees over and under opening iOuv. Each tee depth is its part height less
    ''' half the diameter. Example: depth 600, lower member 300, diameter 400 give 100 for each tee.
    ''' </summary>
    Public Sub AiresCisaillees(ByVal iOuv As Integer, ByRef Av0Sup As Double, ByRef Av0Inf As Double)
        Dim hMemInf, hSec As Double
        hMemInf = HauteurMembInf(Ouvertures.Item(iOuv).xPos)
        hSec = HauteurPoutre(Ouvertures.Item(iOuv).xPos) - hMemInf
        Av0Sup = SectionSup.AireCisailleeTe(hSec - Ouvertures.Item(iOuv).Diametre / 2)
        Av0Inf = SectionInf.AireCisailleeTe(hMemInf - Ouvertures.Item(iOuv).Diametre / 2)
    End Sub
    ''' <summary>
    ''' Fills one entry per opening. With no openings the arrays are returned exactly as passed.
    ''' </summary>
    Public Sub GetAiresCisaillees(ByRef AvSup() As Double, ByRef AvInf() As Double)
        Dim i As Integer
        If Ouvertures.Count = 0 Then Exit Sub
        ReDim AvSup(Ouvertures.Count - 1)
        ReDim AvInf(Ouvertures.Count - 1)
        For i = 0 To Ouvertures.Count - 1
            AiresCisaillees(i, AvSup(i), AvInf(i))
        Next
    End Sub
    ''' <summary>
    ''' Tee areas at opening iOuv. For a stiffened cell the ring area RingEp·RingWidth is added to
    ''' both the upper and the lower tee.
    ''' </summary>
    Public Sub AiresTes(ByVal iOuv As Integer, ByRef ATeSup As Double, ByRef ATeInf As Double)
        Dim Ar, hMemInf, hSec As Double
        hMemInf = HauteurMembInf(Ouvertures.Item(iOuv).xPos)
        hSec = HauteurPoutre(Ouvertures.Item(iOuv).xPos) - hMemInf
        Select Case Ouvertures.Item(iOuv).Remplissage
            Case Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE : Ar = RingEp * RingWidth
            Case Else : Ar = 0
        End Select
        ATeSup = SectionSup.AireSectionTe(hSec - Ouvertures.Item(iOuv).Diametre / 2) + Ar
        ATeInf = SectionInf.AireSectionTe(hMemInf - Ouvertures.Item(iOuv).Diametre / 2) + Ar
    End Sub
    Public Sub GetAiresTes(ByRef A0Sup() As Double, ByRef A0Inf() As Double)
        Dim i, nbMont As Integer
        If Ouvertures.Count = 0 Then Exit Sub
        nbMont = Ouvertures.Count
        ReDim A0Sup(nbMont - 1) : ReDim A0Inf(nbMont - 1)
        For i = 0 To nbMont - 1
            AiresTes(i, A0Sup(i), A0Inf(i))
        Next
    End Sub
    ''' <summary>
    ''' Tee centroid positions at opening iOuv. Unlike the area routines, it uses heights measured
    ''' across the section from HauteurSectionDroite, whose ByRef order (hSup, hInf) fills hSec and
    ''' then hMemInf. Ring sizes are passed only for stiffened cells. Each dG from
    ''' CaracteristiquesTe for a tee of depth h − d/2 is stored as h − dG.
    ''' </summary>
    Public Sub CentreGraviteTes(ByVal iOuv As Integer, ByRef dGSup As Double, ByRef dGInf As Double)
        Dim hMemInf, ar, iner, hSec, dG As Double
        Dim RingW, RingE As Double
        Dim dDec As Double = Ouvertures(iOuv).Diametre
        Select Case Ouvertures.Item(iOuv).Remplissage
            Case Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
                RingW = RingWidth
                RingE = RingEp
            Case Else
                RingW = 0
                RingE = 0
        End Select
        HauteurSectionDroite(Ouvertures.Item(iOuv).xPos, hSec, hMemInf)
        SectionInf.CaracteristiquesTe(hMemInf - dDec / 2, RingW, RingE, ar, iner, dG)
        dGInf = hMemInf - dG
        SectionSup.CaracteristiquesTe(hSec - dDec / 2, RingW, RingE, ar, iner, dG)
        dGSup = hSec - dG
    End Sub
End Class
