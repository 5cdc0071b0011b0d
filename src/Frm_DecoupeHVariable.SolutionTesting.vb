Imports LorlaZo.Mod_Declarations
Imports System.Drawing.Drawing2D
Imports System.Drawing

Partial Public Class Frm_DecoupeHVariable
    Inherits System.Windows.Forms.Form

#Region "Affichage des solutions de découpe H constant"
    ''' <summary>
    ''' Fills Grid_Solutions with one row per candidate solution, then pushes the first solution to
    ''' the screen through PasseSolutionSurEcran. The constant-diameter branch writes single values
    ''' per column. The variable-diameter branch writes origin–end ranges and shades every row in
    ''' turn. With no solution the grid stays empty and only a message is shown.
    ''' </summary>
    Private Sub AfficheSolutions(Solutions As List(Of struc_SolutionDecoupe), lDiaConst As Boolean)
        ' Row background colours, picked by indColor, which flips between 0 and 1.
        Dim LineColor() As Color = New Color() {Color.LightGray, Color.White}
        Dim indColor As Integer
        indColor = 0
        ' Rows.Clear and Rows.Add raise SelectionChanged; while lBuild is True that handler exits
        ' at once instead of loading a half-built row.
        lBuild = True
        etq_WNombreSolutions.Text = strNombreSolutions & " : " & Format(Solutions.Count, "0")
        ' The full-section mass is read once here and reused for every row's cellular mass.
        MassePleine = GetMassePleine()
        Grid_Solutions.Rows.Clear()
        If Solutions.Count > 0 Then
            If lDiaConst Then
                Dim i As Integer
                Dim DiaPrecedent As Double
                Dim k As Integer
                Dim RowCount As Integer
                Dim masse As Double

                Dim DiaAct As Double
                For i = 0 To Solutions.Count - 1
                    Grid_Solutions.Rows.Add()
                    ' After Add, RowCount equals i + 1, so RowCount - 1 indexes both the new row
                    ' and Solutions(i); the shown row number is 1-based.
                    RowCount = Grid_Solutions.Rows.Count
                    Grid_Solutions.Rows(RowCount - 1).Height = 19

                    k = 0
                    Grid_Solutions(k + 0, RowCount - 1).Value = RowCount.ToString
                    Grid_Solutions(k + 1, RowCount - 1).Value = GetStringNoUnit(Solutions(RowCount - 1).DiaOri, Enu_TypeVariable.Dimension)
                    Grid_Solutions(k + 2, RowCount - 1).Value = GetStringNoUnit(Solutions(RowCount - 1).wMontant, Enu_TypeVariable.Dimension)
                    Grid_Solutions(k + 3, RowCount - 1).Value = GetStringNoUnit(Solutions(RowCount - 1).Espacement, Enu_TypeVariable.Dimension)
                    Grid_Solutions(k + 4, RowCount - 1).Value = Format(Solutions(RowCount - 1).Alpha, "0.00")
                    Grid_Solutions(k + 5, RowCount - 1).Value = Format(Solutions(RowCount - 1).nbOuv, "0")
                    ' TauxPerte is held as a fraction: 0.125 is shown as "12.5 %".
                    Grid_Solutions(k + 6, RowCount - 1).Value = Format(Solutions(RowCount - 1).TauxPerte * 100.0, "0.0") & " %"

                    ' Mass depends on the number of openings, both end diameters and the web
                    ' thickness Tw of the upper section.
                    masse = GetMasseCellulaire(MassePleine, Solutions(RowCount - 1).nbOuv, Solutions(RowCount - 1).DiaOri, Solutions(RowCount - 1).DiaExt, MyBeam.SectionSup.Tw)
                    Grid_Solutions(k + 7, RowCount - 1).Value = Format(masse, "0")
                    ' Chooses the key that groups rows by colour: Alpha when an imposed diameter
                    ' is selected, DiaOri otherwise. If the options box is checked but none of the
                    ' three options is, DiaAct keeps the previous row's value, so the colour does
                    ' not change.
                    If chk_Options.Checked Then
                        If opt_DiametreImpose.Checked Then
                            DiaAct = Solutions(RowCount - 1).Alpha
                        ElseIf opt_EntraxeImpose.Checked Then
                            DiaAct = Solutions(RowCount - 1).DiaOri
                        ElseIf opt_WAlphaImpose.Checked Then
                            DiaAct = Solutions(RowCount - 1).DiaOri
                        End If
                    Else
                        DiaAct = Solutions(RowCount - 1).DiaOri
                    End If
                    ' The colour flips only when the key changes: keys 300, 300, 350 give gray,
                    ' gray, white.
                    If i = 0 Then
                        DiaPrecedent = DiaAct
                    Else
                        If DiaAct <> DiaPrecedent Then
                            indColor = 1 - indColor
                            DiaPrecedent = DiaAct
                        End If
                    End If
                    Grid_Solutions.Rows(RowCount - 1).DefaultCellStyle.BackColor = LineColor(indColor)

                Next
            Else
                Dim i As Integer
                Dim k As Integer
                Dim RowCount As Integer
                Dim masse As Double
                Dim EntraxeI As Single
                Dim EntraxeE As Single
                For i = 0 To Solutions.Count - 1
                    Grid_Solutions.Rows.Add()
                    RowCount = Grid_Solutions.Rows.Count
                    Grid_Solutions.Rows(RowCount - 1).Height = 19

                    k = 0
                    Grid_Solutions(k + 0, RowCount - 1).Value = RowCount.ToString
                    ' For variable diameters, column 1 shows the range "DiaOri - DiaExt".
                    Grid_Solutions(k + 1, RowCount - 1).Value = GetStringNoUnit(Solutions(RowCount - 1).DiaOri, Enu_TypeVariable.Dimension) & " - " &
                        GetStringNoUnit(Solutions(RowCount - 1).DiaExt, Enu_TypeVariable.Dimension)


                    ' Column 2 is filled further down, once the neighbouring diameters are known.
                    Grid_Solutions(k + 3, RowCount - 1).Value = GetStringNoUnit(Solutions(RowCount - 1).Espacement, Enu_TypeVariable.Dimension)

                    ' This value is overwritten below by the range of Alpha at both ends.
                    Grid_Solutions(k + 4, RowCount - 1).Value = Format(Solutions(RowCount - 1).Alpha, "0.00")
                    Grid_Solutions(k + 5, RowCount - 1).Value = Format(Solutions(RowCount - 1).nbOuv, "0")
                    Grid_Solutions(k + 6, RowCount - 1).Value = Format(Solutions(RowCount - 1).TauxPerte * 100.0, "0.0") & " %"

                    ' Calcul des écarts inférieurs et supérieurs
                    EntraxeE = (Solutions(i).DiaExt * 1.0 + (Solutions(i).nbOuv - 2) * Solutions(i).DiaOri) / (Solutions(i).nbOuv - 1)
                    ' EntraxeE is the second opening's diameter and EntraxeI the next-to-last
                    ' one's, both linearly interpolated between DiaOri and DiaExt: with 5
                    ' openings, 400 and 600, EntraxeE = (600 + 3·400)/4 = 450 and EntraxeI =
                    ' (3·600 + 400)/4 = 550.
                    EntraxeI = ((Solutions(i).nbOuv - 1 - 1) * Solutions(i).DiaExt + (Solutions(i).nbOuv - (Solutions(i).nbOuv - 1)) * Solutions(i).DiaOri) / (Solutions(i).nbOuv - 1)

                    ' Web post width at each end is the spacing minus half of the two neighbouring
                    ' diameters: with spacing 700, 700 - 225 - 200 = 275 at the origin and 700 -
                    ' 275 - 300 = 125 at the end.
                    Grid_Solutions(k + 2, RowCount - 1).Value = GetStringNoUnit(CSng(Solutions(i).Espacement - EntraxeE / 2.0 - Solutions(i).DiaOri / 2.0), Enu_TypeVariable.Dimension) &
                    " - " & GetStringNoUnit(CSng(Solutions(i).Espacement - EntraxeI / 2.0 - Solutions(i).DiaExt / 2.0), Enu_TypeVariable.Dimension)

                    ' Alpha range is the spacing over each end diameter: 700/400 = 1.75 and
                    ' 700/600 ≈ 1.17.
                    Grid_Solutions(k + 4, RowCount - 1).Value = Format(CSng(Solutions(i).Espacement / Solutions(i).DiaOri), "0.00") &
                        " - " & Format(CSng(Solutions(i).Espacement / Solutions(i).DiaExt), "0.00")

                    masse = GetMasseCellulaire(MassePleine, Solutions(RowCount - 1).nbOuv, Solutions(RowCount - 1).DiaOri, Solutions(RowCount - 1).DiaExt, MyBeam.SectionSup.Tw)

                    Grid_Solutions(k + 7, RowCount - 1).Value = Format(masse, "0")

                    ' Every row flips the colour, so variable-diameter rows always alternate.
                    indColor = 1 - indColor
                    Grid_Solutions.Rows(RowCount - 1).DefaultCellStyle.BackColor = LineColor(indColor)
                Next i
            End If
            ' PasseSolutionSurEcran sets and clears lBuild itself, and the line below sets it
            ' False again.
            PasseSolutionSurEcran(0)
        Else
            ' No solution: only the message is shown.
            UserInformation(strNoSolution)
        End If
        lBuild = False
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds MyBeam's openings from one solution of the form-level Solutions list, centred so
    ''' both end posts are equal and mirrored about mid-span when the beam is not single-slope. It
    ''' then redraws, copies the chosen diameter, spacing and Alpha into the entry fields and
    ''' imposed values, and refreshes the solution table.
    ''' </summary>
    Private Sub PasseSolutionSurEcran(IndSol As Integer)
        Dim nbOuvertures As Integer

        lBuild = True
        ' The quotient is assigned to an Integer, so it is rounded.
        nbOuvertures = Solutions(IndSol).nbOuv / kOuv

        MyBeam.Diametre = Solutions(IndSol).DiaOri
        MyBeam.Espacement = Solutions(IndSol).Espacement

        ' Cleared so that openings from the previously shown solution do not remain.
        MyBeam.Ouvertures.Clear()

        Dim xPosition1 As Single
        Dim xPosition2 As Single
        Dim Diametre As Single
        Dim xPosition As Single
        Dim yPosition As Single
        Dim i As Integer

        'Ajout des ouvertures de la solution
        xPosition1 = (Solutions(IndSol).Longueur / Solutions(IndSol).CosBetaN -
                       ((Solutions(IndSol).nbOuv / kOuv - 1) * Solutions(IndSol).Espacement) - (Solutions(IndSol).DiaOri + Solutions(IndSol).DiaExt) / 2) / 2 +
                        Solutions(IndSol).DiaOri / 2

        ' xPosition1 is the first centre measured along the sloped length: half of what is left
        ' after the spacings and the half end diameters, plus DiaOri/2. With 10000, 10 openings,
        ' spacing 900, diameters 400 and 600: (10000 - 8100 - 500)/2 + 200 = 900. Multiplying by
        ' CosBetaN projects it onto the horizontal.
        xPosition2 = xPosition1 * Solutions(IndSol).CosBetaN
        For i = 1 To nbOuvertures
            ' Each following centre moves by one spacing projected onto the horizontal.
            xPosition = xPosition2 + (i - 1) * MyBeam.Espacement * Solutions(IndSol).CosBetaN
            ' Diameter grows linearly from DiaOri at i = 1 to DiaExt at i = nbOuvertures: with 5
            ' openings, i = 3 gives (2·600 + 2·400)/4 = 500.
            Diametre = If(nbOuvertures > 1, (Solutions(IndSol).DiaExt * (i - 1) + (nbOuvertures - i) * Solutions(IndSol).DiaOri) / (nbOuvertures - 1), Solutions(IndSol).DiaOri)
            MyBeam.AjouterOuverture(Diametre, xPosition)
        Next i

        ' Ajout des ouvertures symétriques
        Dim j As Integer
        ' Mirrors the first half about PorteeH, reading indices from nbOuvertures - 1 down to 0.
        ' These indices were filled by the loop above, so the new openings run from mid-span
        ' outward.
        If Not lMonoPente Then
            For i = 1 To nbOuvertures
                j = nbOuvertures - i
                Diametre = MyBeam.Ouvertures(j).Diametre
                yPosition = MyBeam.PorteeH - MyBeam.Ouvertures(j).xPos
                MyBeam.AjouterOuverture(Diametre, yPosition)
            Next
        End If

        img_Main.Invalidate()

        ' Diametre still holds the last value set in a loop: DiaExt for a single slope, the
        ' mirrored first opening's DiaOri otherwise.
        txt_WDiametre.Text = GetStringNoUnit(Diametre, Enu_TypeVariable.Dimension)
        txt_WEntraxe.Text = GetStringNoUnit(MyBeam.Espacement, Enu_TypeVariable.Dimension)

        txt_WAlphaImpose.Text = Format(Solutions(IndSol).Alpha, "0.00")

        ' The imposed values are seeded from the chosen solution, so a later search with options
        ' starts from it.
        EntraxeImpose = MyBeam.Espacement
        AlphaImpose = Solutions(IndSol).Alpha
        DiametreImpose = Solutions(IndSol).DiaOri

        ' Equal end posts, matching the centred layout built above.
        DefEndMontant = Enu_MontantExtremites.MontantsEgaux

        AffichageTabSolution()
        lBuild = False
    End Sub
    ''' <summary>
    ''' Ignored while the grid is being filled; otherwise loads the row of the first selected cell.
    ''' </summary>
    Private Sub Grid_Solutions_SelectionChanged(sender As Object, e As EventArgs) Handles Grid_Solutions.SelectionChanged
        Dim IndSol As Integer
        If lBuild Then Exit Sub
        ' Mono raises SelectionChanged in mid-click with nothing selected; the clicked row follows.
        If Grid_Solutions.SelectedCells.Count = 0 Then Exit Sub
        IndSol = Grid_Solutions.SelectedCells(0).RowIndex
        If IndSol >= 0 Then
            PasseSolutionSurEcran(IndSol)
        End If

    End Sub

    ''' <summary>
    ''' Tests one layout of linearly varying openings against every design criterion and returns
    ''' False if any of them fails. Too few openings return False at once; the other checks run in
    ''' sequence without stopping early, though some blocks are skipped once lPossible is False.
    ''' </summary>
    Public Function CasEstPossibleTeConstant(Dia01 As Single, Dia0N As Single, Entraxe As Single, LRef As Single, HO As Single, HE As Single,
                                     DecoupeK As Single, MySection As Cls_Section) As Boolean
        Dim lPossible As Boolean
        Dim nbOuvertures As Integer
        Dim xDiam() As Single
        Dim i As Integer
        Dim yCoupeMontant As Single
        Dim Dist As Single
        Dim HR As Single
        Dim tempSub As Single
        Dim htp As Single
        Dim BetaN As Double
        Dim CosBeta As Double
        Dim betaA As Double
        Dim xP11(,) As Single
        Dim yP11(,) As Single
        Dim dista As Single
        Dim m As Integer
        Dim Espacement0ff0 As Single
        Dim d12 As Single
        Dim d22 As Single
        Dim dx As Single
        Dim dh As Single
        Dim d2 As Single
        Dim d11 As Single
        Dim d1 As Single
        Dim d As Single
        lPossible = True

        ' Angle of the depth change over LRef, halved for the cut: HO = 800, HE = 600 and LRef =
        ' 10000 give BetaN ≈ 0.02 rad and betaA ≈ 0.01 rad.
        BetaN = Math.Atan((HO - HE) / LRef)
        betaA = BetaN / 2.0
        CosBeta = Math.Cos(betaA)
        ' htp is slightly under half the larger depth: 800 · 0.99995 / 1.99995 ≈ 400.
        htp = Math.Max(HO, HE) * CosBeta / (1 + CosBeta)

        ' Counts the spacings that fit in the sloped length after the half end diameters and two
        ' minimum end posts, plus one: a remaining 9000 with spacing 900 gives 10 + 1 = 11
        ' openings.
        nbOuvertures = CInt(Math.Floor((LRef / CosBeta - (Dia01 + Dia0N) / 2 - 2 * WMONTANTMINI / CosBeta) / Entraxe) + 1)
        If nbOuvertures < LimitesACB.NombreOuverturesMini Then Return False


        ' Sum of both end posts divided by two, i.e. the width of each post when the posts are
        ' equal.
        Espacement0ff0 = (LRef / CosBeta - (nbOuvertures - 1) * Entraxe - Dia01 / 2 - Dia0N / 2) / 2.0
        ' Height of the cut at the end post, which must stay at least DecoupeK.
        yCoupeMontant = htp - Espacement0ff0 * Math.Sin(betaA) - (Dia01 / 2)
        If yCoupeMontant < DecoupeK Then lPossible = False
        ReDim xDiam(nbOuvertures - 1)
        For i = 1 To nbOuvertures
            xDiam(i - 1) = If(nbOuvertures > 1, ((i - 1) * Dia0N + (nbOuvertures - i) * Dia01) / (nbOuvertures - 1), Dia01)
            ' Every opening must keep Entraxe / diameter within ALPHAMINI to ALPHAMAXI.
            If (Entraxe / xDiam(i - 1) > ALPHAMAXI) Or (Entraxe / xDiam(i - 1) < ALPHAMINI) Then
                lPossible = False
            End If
        Next i
        If lPossible And LimitesACB.lCritere_90_Tw Then
            'Test du critère des mono pente Tw
            For i = 1 To nbOuvertures
                If xDiam(i - 1) / MySection.Tw > LimitesACB.ValCrit90TW Then
                    lPossible = False
                End If
            Next i
        End If

        ' Depth over diameter is checked at both ends: HE with the last diameter, HO with the
        ' first.
        If LimitesACB.lCritere_Ht_Sur_A0 And lPossible Then
            If (HE / Dia0N) < LimitesACB.ValCrit7HtsurA0MINI Then lPossible = False
            If (HE / Dia0N) > LimitesACB.ValCrit7HtsurA0MAXI Then lPossible = False
            If (HO / Dia01) < LimitesACB.ValCrit7HtsurA0MINI Then lPossible = False
            If (HO / Dia01) > LimitesACB.ValCrit7HtsurA0MAXI Then lPossible = False
        End If

        'Critere Elancement de l'âme
        If LimitesACB.lCritere_ElancementAme Then
            ' dH is the dh declared above, since VB names ignore case. It is the larger depth
            ' minus two flanges and root radii, and this test runs even if an earlier check
            ' failed.
            dH = Math.Max(HO, HE) - 2 * (MySection.Tf + MySection.Rc)
            If dH / MySection.Tw > LimitesACB.ElancementAme * EpsilonW Then
                lPossible = False
            End If
        End If


        If lPossible Then
            ' HR is the height left between the two cuts; a negative value means the cuts overlap.
            HR = (2 * htp - MySection.Ht) / CosBeta - (2 * Espacement0ff0 + (nbOuvertures - 0.5) * Entraxe) * Math.Tan(betaA)
            If HR < 0 Then lPossible = False


            ' For each gap between openings i and i + 1, column 0 uses opening i and column 1
            ' opening i + 1.
            ReDim xP11(nbOuvertures - 1, 1)
            ReDim yP11(nbOuvertures - 1, 1)
            If lPossible Then
                If nbOuvertures > 1 Then
                    For i = 1 To nbOuvertures - 1
                        ' m pairs opening i with the opening of the same rank from the far end: i
                        ' = 1 gives m = nbOuvertures.
                        m = nbOuvertures - i + 1

                        tempSub = Entraxe / 2 - xDiam(i - 1) / 2
                        ' Distance from the centre to the cut corner, hypot(half post, HR).
                        ' Subtracted from the paired radius it must stay at least DecoupeB:
                        ' spacing 900, diameter 400, HR 100 and a paired diameter of 600 give 300
                        ' - 269.3 = 30.7.
                        yP11(i - 1, 0) = Math.Sqrt((tempSub ^ 2) + (HR ^ 2))
                        xP11(i - 1, 0) = xDiam(m - 1) / 2 - yP11(i - 1, 0)
                        If xP11(i - 1, 0) < DecoupeB Then
                            lPossible = False
                        End If

                        tempSub = Entraxe / 2 - xDiam(i - 1 + 1) / 2
                        yP11(i - 1, 1) = Math.Sqrt((tempSub ^ 2) + (HR ^ 2))
                        xP11(i - 1, 1) = xDiam(m - 1) / 2 - yP11(i - 1, 1)
                        If xP11(i - 1, 1) < DecoupeB Then
                            lPossible = False
                        End If

                    Next i
                Else
                    ' A single opening is never accepted.
                    lPossible = False
                End If
            End If

        End If

        ' The end checks below run whatever the earlier result was.
        dista = Espacement0ff0 - xDiam(0) / 2
        Dist = LRef / CosBeta - dista - (nbOuvertures - 1) * Entraxe - (xDiam(0) + xDiam(nbOuvertures - 1)) / 2
        d22 = (Entraxe - xDiam(nbOuvertures - 1)) / 2
        d12 = Math.Sqrt((HR ^ 2) + (d22 ^ 2))
        d2 = xDiam(0) / 2 - d12

        ' dx is the end remainder Dist minus half the last post gap.
        dx = Dist - d22
        d11 = Math.Sqrt((HR ^ 2) + (dx ^ 2))
        d1 = xDiam(0) / 2 - d11

        ' d is the half chord of the first opening at height HR, less dx.
        d = (Math.Sqrt(((xDiam(0) ^ 2) / 4) - (HR ^ 2))) - dx
        ' Both d1 and d must reach DecoupeB.
        If d1 < DecoupeB Then lPossible = False
        If d < DecoupeB Then lPossible = False

        CasEstPossibleTeConstant = lPossible
    End Function

    ''' <summary>
    ''' Reads the entered layout, works out the half angle over the sloped span and runs the
    ''' constant or the variable check. A passing layout is built into MyBeam and shown; a failing
    ''' one clears the solution table. Either way the drawing is redrawn.
    ''' </summary>
    Private Sub TesterSolution(sender As Object, e As EventArgs) Handles txt_SDiametre.Leave, txt_SDiametreO.Leave, txt_SDiametreE.Leave,
            txt_SEndLeft.Leave, txt_SEndRight.Leave, txt_SEntraxe.Leave, txt_SHauteurE.Leave, txt_SHauteurO.Leave
        Dim Dia01 As Single
        Dim Dia0N As Single
        Dim Entraxe As Single
        Dim LRef As Single
        Dim HE As Single
        Dim HO As Single
        Dim wMontantBord As Single
        Dim iK As Enu_MontantExtremites
        Dim LRef_N As Single
        Dim lPossible As Boolean
        Dim iErr As Integer

        lPossible = True

        ' Stops when the entries are rejected.
        If Not ValideSaisieSolution(Dia01, Dia0N, Entraxe, LRef, HO, HE, wMontantBord, iK) Then Exit Sub

        ' For a symmetric beam the depth varies over half the span.
        If lMonoPente Then LRef_N = LRef Else LRef_N = LRef / 2.0

        Dim betaA As Double

        betaA = Math.Atan((HO - HE) / LRef_N) / 2.0

        Dim wOuv As Single
        Dim DMoy As Single
        If opt_SDiametreConstant.Checked Then
            ' Web post width is the spacing minus the diameter: 900 - 600 = 300.
            wOuv = Entraxe - Dia01
            lPossible = CasEstPossibleDiaConstant(Dia01, wOuv, LRef_N, betaA, HO, HE, MyBeam.SectionSup.Ht,
                                 MyBeam.SectionSup.Tw, MyBeam.SectionSup.Tf, MyBeam.SectionSup.Rc, wMontantBord, iK,
                                 DecoupeK, EpsilonW, DMoy, iErr)
            If lPossible Then
                ' Dia01 is passed twice so that every opening gets the same diameter.
                GenereMyBeam(MyBeam, lMonoPente, HO, HE, Dia01, Dia01, Entraxe, wMontantBord, iK)
                AfficherMyBeamSolution()
            Else
                EffaceTabSolution()
            End If
            img_Main.Invalidate()
        Else
            lPossible = CasEstPossibleDiaVariable(Dia01, Dia0N, Entraxe, LRef_N, betaA, HO, HE, MyBeam.SectionSup.Ht,
                                 MyBeam.SectionSup.Tw, MyBeam.SectionSup.Tf, MyBeam.SectionSup.Rc, wMontantBord, iK,
                                 DecoupeK, EpsilonW, DMoy, iErr)
            If lPossible Then
                GenereMyBeam(MyBeam, lMonoPente, HO, HE, Dia01, Dia0N, Entraxe, wMontantBord, iK)
                AfficherMyBeamSolution()
            Else
                EffaceTabSolution()
            End If
            img_Main.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' Fills the given beam with a layout: the opening count over the sloped length, both end
    ''' depths, lower member heights, a slope that depends on which chord is horizontal, and the
    ''' first centre set by the end-post option. It then places interpolated openings and mirrors
    ''' them when the beam is not single-slope.
    ''' </summary>
    Private Sub GenereMyBeam(MyBeam As Cls_Beam, lMonoPente As Boolean, HO As Single, HE As Single, Dia01 As Single, Dia0N As Single, Entraxe As Single, wMontantBord As Single, iK As Enu_MontantExtremites)
        Dim LRef_N As Double
        Dim betaA As Double
        Dim CosBeta As Double
        Dim i As Integer
        Dim xPosition As Single
        Dim xDiametre As Single
        Dim xC As Single
        If lMonoPente Then LRef_N = MyBeam.PorteeH Else LRef_N = MyBeam.PorteeH / 2.0
        betaA = Math.Atan((HO - HE) / LRef_N) / 2.0

        CosBeta = Math.Cos(betaA)

        Dim nbOuvertures As Integer
        ' The count uses the sloped length LRef_N / CosBeta.
        nbOuvertures = NombreOuverturesPoutreHV(LRef_N / CosBeta, Entraxe, Dia01, Dia0N, wMontantBord, iK)


        MyBeam.Diametre = Dia01
        MyBeam.Espacement = Entraxe

        MyBeam.HauteurOri = HO
        MyBeam.HauteurExt = HE
        ' Each lower member height is half the depth at its end.
        MyBeam.HMembInfOri = HO / 2.0
        MyBeam.HMembInfExt = HE / 2.0
        MyBeam.Ouvertures.Clear()

        'Calcul de la pente
        Select Case MyBeam.ConfigurationHV
            ' With HO = 800, HE = 600 and LRef_N = 10000, a horizontal bottom flange gives (300 -
            ' 400)/10000 = -0.01, a horizontal top flange +0.01, and a horizontal neutral axis 0.
            Case Cls_Beam.Enu_ConfigurationHVariable.AxeNeutreHorinzontal
                MyBeam.Pente = 0.0
            Case Cls_Beam.Enu_ConfigurationHVariable.SemelleInfHorizontale
                MyBeam.Pente = (MyBeam.HMembInfExt - MyBeam.HMembInfOri) / LRef_N
            Case Cls_Beam.Enu_ConfigurationHVariable.SemelleSupHorizontale
                MyBeam.Pente = -(MyBeam.HMembInfExt - MyBeam.HMembInfOri) / LRef_N
        End Select

        ' Position de la première ouverture
        Select Case iK
            Case Enu_MontantExtremites.MontantExtremiteImpose
                ' End post imposed at the far end: the first centre is set back from LRef_N by the
                ' post, the spacings and half the last diameter Dia0N/2, all projected onto the horizontal.
                xPosition = LRef_N - (wMontantBord + (nbOuvertures - 1) * Entraxe + Dia0N / 2.0) * CosBeta
            Case Enu_MontantExtremites.MontantOrigineImpose
                ' Origin post imposed: the first centre is the post plus half the first diameter,
                ' projected.
                xPosition = (wMontantBord + Dia01 / 2.0) * CosBeta
            Case Enu_MontantExtremites.MontantsEgaux
                ' Equal posts: centred in the leftover sloped length, as in PasseSolutionSurEcran.
                xPosition = ((LRef_N / CosBeta - (nbOuvertures - 1) * Entraxe - (Dia01 + Dia0N) / 2) / 2 + Dia01 / 2.0) * CosBeta
        End Select


        For i = 1 To nbOuvertures
            xC = xPosition + (i - 1) * Entraxe * CosBeta
            ' Linear interpolation from Dia01 to Dia0N.
            xDiametre = If(nbOuvertures > 1, ((i - 1) * Dia0N + (nbOuvertures - i) * Dia01) / (nbOuvertures - 1), Dia01)
            MyBeam.AjouterOuverture(xDiametre, xC)
        Next i
        ' Mirrors the first half about PorteeH, from mid-span outward.
        If Not lMonoPente Then
            For i = 1 To nbOuvertures
                xC = MyBeam.PorteeH - MyBeam.Ouvertures(nbOuvertures - i).xPos
                xDiametre = MyBeam.Ouvertures(nbOuvertures - i).Diametre
                MyBeam.AjouterOuverture(xDiametre, xC)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Redraws so the cut lines appear or disappear.
    ''' </summary>
    Private Sub chk_AfficherDecoupe_CheckedChanged(sender As Object, e As EventArgs) Handles chk_AfficherDecoupe.CheckedChanged
        img_Main.Invalidate()
    End Sub
    Private Sub GestionOptionMontantChanged(sender As Object, e As EventArgs) Handles opt_SEndSymetric.CheckedChanged,
            opt_SLeftEndImposed.CheckedChanged, opt_SRightEndImposed.CheckedChanged
        MAJ_OptSLargeurMontant()
    End Sub
    ''' <summary>
    ''' Shows the equal-post width only for symmetric posts and colours the imposed end field as
    ''' editable. DefEndMontant keeps its value when no option is checked.
    ''' </summary>
    Private Sub MAJ_OptSLargeurMontant()
        txt_SEndSymetric.Visible = opt_SEndSymetric.Checked
        etq_SEndSymetric.Visible = opt_SEndSymetric.Checked
        etq_SUnitEndSymetric.Visible = opt_SEndSymetric.Checked

        If opt_SLeftEndImposed.Checked Then
            txt_SEndLeft.BackColor = ColorSaisie
        Else
            txt_SEndLeft.BackColor = ColorFixe.Couleur
        End If

        If opt_SRightEndImposed.Checked Then
            txt_SEndRight.BackColor = ColorSaisie
        Else
            txt_SEndRight.BackColor = ColorFixe.Couleur
        End If

        If opt_SEndSymetric.Checked Then
            DefEndMontant = Enu_MontantExtremites.MontantsEgaux
        ElseIf opt_SLeftEndImposed.Checked Then
            DefEndMontant = Enu_MontantExtremites.MontantOrigineImpose
        ElseIf opt_SRightEndImposed.Checked Then
            DefEndMontant = Enu_MontantExtremites.MontantExtremiteImpose
        End If


    End Sub


    ''' <summary>
    ''' iComWnd is set while the dialog runs and reset afterward. A form shown with ShowDialog is
    ''' hidden, not disposed, on closing, so it is disposed here and the default instance is created
    ''' again on next use.
    ''' </summary>
    Private Sub cmd_Decoupe_Click(sender As Object, e As EventArgs) Handles cmd_Decoupe.Click
        iComWnd = Enu_Fenetre.DecoupeHVariable
        Frm_DrawDecoupe.ShowDialog()
        Frm_DrawDecoupe.Dispose()
        iComWnd = Enu_Fenetre.Annuler
    End Sub
    ''' <summary>
    ''' Makes either the single diameter or the origin and end diameters editable, and labels the
    ''' extrema accordingly.
    ''' </summary>
    Private Sub MAJ_ChoixTypeDiametre(lConstant As Boolean)

        etq_SDiametreO.Enabled = Not lConstant
        etq_SDiametreE.Enabled = Not lConstant
        etq_SUnitDiametreE.Enabled = Not lConstant
        etq_SUnitDiametreO.Enabled = Not lConstant

        etq_SDiametre.Enabled = lConstant
        etq_SUnitDiametre.Enabled = lConstant

        If lConstant Then
            txt_SDiametreO.BackColor = ColorFixe.Couleur
            txt_SDiametreE.BackColor = ColorFixe.Couleur
            txt_SDiametre.BackColor = ColorSaisie
            etq_SExtType.Text = strBeamDiaConstant
        Else
            txt_SDiametreO.BackColor = ColorSaisie
            txt_SDiametreE.BackColor = ColorSaisie
            txt_SDiametre.BackColor = ColorFixe.Couleur
            etq_SExtType.Text = strBeamDiaVariable
        End If

    End Sub

    Private Sub GestionTypeDiametreChanged(sender As Object, e As EventArgs) Handles opt_SDiametreConstant.CheckedChanged,
        opt_SDiametreVariable.CheckedChanged
        MAJ_ChoixTypeDiametre(opt_SDiametreConstant.Checked)
    End Sub

    ''' <summary>
    ''' Prepares the error providers of the tab just shown.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex
            Case 0
                PreparationErrorProvidersAssistance()
            Case 1
                PreparationErrorProvidersSolution()
        End Select
    End Sub

    ''' <summary>
    ''' Imposed Alpha, imposed diameter and the diameter field are shown only when the diameter is
    ''' constant.
    ''' </summary>
    Private Sub GestionWTypeChanged(sender As Object, e As EventArgs) Handles opt_HauteurTeConstante.CheckedChanged,
    opt_DiametreConstant.CheckedChanged

        opt_WAlphaImpose.Visible = opt_DiametreConstant.Checked
        txt_WAlphaImpose.Visible = opt_DiametreConstant.Checked
        opt_DiametreImpose.Visible = opt_DiametreConstant.Checked

        txt_WDiametre.Visible = opt_DiametreConstant.Checked
        etq_WUnitDiametre.Visible = opt_DiametreConstant.Checked

    End Sub
    ''' <summary>
    ''' Leaving any of these entries hides the extrema labels until a depth field is entered again.
    ''' </summary>
    Private Sub GestionLeaveS(sender As Object, e As EventArgs) Handles txt_SDiametre.Leave, txt_SDiametreO.Leave, txt_SEndLeft.Leave, txt_SEndRight.Leave,
            txt_SEntraxe.Leave, txt_SHauteurE.Leave, txt_SHauteurO.Leave
        AfficherTousSExtrema(False, False)
    End Sub
    Public Sub AfficherTousSExtrema(lVisible As Boolean, lVisibleAbs As Boolean)
        etq_SExtType.Visible = lVisible
        etq_SExtAll_Comment.Visible = lVisible
        etq_SExtAll.Visible = lVisible
        etq_SExtAbsolu_Comment.Visible = lVisibleAbs
        etq_SExtAbsolu.Visible = lVisibleAbs
    End Sub
    ''' <summary>
    ''' On entering HE, shows two depth ranges with HO held fixed: one for the entered diameters,
    ''' spacing and end posts, and one absolute range. The absolute range uses opt_DiametreConstant
    ''' from the other tab.
    ''' </summary>
    Private Sub EnterHauteurSE(sender As Object, e As EventArgs) Handles txt_SHauteurE.Enter
        Dim HmaxiAll As Double
        Dim HminiAll As Double
        Dim HmaxiAbs As Double
        Dim HminiAbs As Double
        Dim lPossibleAll As Boolean
        Dim lPossibleAbs As Boolean

        'Enveloppe de Hauteur de la poutre

        'Panier bien dimensionné =>
        'HminiAny < HauteurHE <= HmaxiAny
        'Et HauteurHO <= HmaxiAbs
        EnveloppeHauteurHVGeneral(opt_SDiametreConstant.Checked, lMonoPente, MyBeam.PorteeH, MyBeam.SectionSup,
                                  MyBeam.HauteurOri, False, DiaSOri, DiaSExt, EntraxeS, sSMontantExt, DefEndMontant,
                                  DecoupeK, EpsilonW, HmaxiAll, HminiAll, lPossibleAll)

        ' For a symmetric beam the upper bound is at least HO.
        If Not lMonoPente Then HmaxiAll = Math.Max(HmaxiAll, MyBeam.HauteurOri)
        If lPossibleAll Then
            etq_SExtAll.Text = GetStringInUnit(HmaxiAll, Enu_TypeVariable.Dimension, 5, 3, True) & " < HE < " &
                GetStringInUnit(HminiAll, Enu_TypeVariable.Dimension, 5, 3, True)
        Else
            etq_SExtAll.Text = strNoSolutionExt & "."
        End If

        EnveloppeHauteurHV(opt_DiametreConstant.Checked, lMonoPente, MyBeam.PorteeH, MyBeam.SectionSup, MyBeam.HauteurOri,
                            False, 0, False, 0, False, 0, DecoupeK, EpsilonW, kFinesse, HmaxiAbs, HminiAbs, lPossibleAbs)
        If Not lMonoPente Then HmaxiAbs = Math.Max(HmaxiAbs, MyBeam.HauteurOri)

        ' The absolute range is clipped into the range of the entered layout.
        If HmaxiAbs > HmaxiAll Then HmaxiAbs = HmaxiAll
        If HminiAbs < HminiAll Then HminiAbs = HminiAll

        ' Falls back to the layout range when only the absolute search fails.
        If Not lPossibleAbs And lPossibleAll Then
            lPossibleAbs = True
            HmaxiAbs = HmaxiAll
            HminiAbs = HminiAll
        End If
        If lPossibleAbs Then
            etq_SExtAbsolu.Text = GetStringInUnit(HmaxiAbs, Enu_TypeVariable.Dimension, 5, 3, True) & " < HE < " &
            GetStringInUnit(HminiAbs, Enu_TypeVariable.Dimension, 5, 3, True)
        Else
            etq_SExtAbsolu.Text = strNoSolutionExt & ". " & strModify & " HO."
        End If
        AfficherTousSExtrema(True, True)
    End Sub
    ''' <summary>
    ''' Mirrors EnterHauteurSE with HE held fixed and the origin flag set to True.
    ''' </summary>
    Private Sub EnterHauteurSO(sender As Object, e As EventArgs) Handles txt_SHauteurO.Enter

        Dim HmaxiAll As Double
        Dim HminiAll As Double
        Dim HmaxiAbs As Double
        Dim HminiAbs As Double
        Dim lPossibleAll As Boolean
        Dim lPossibleAbs As Boolean

        'Enveloppe de Hauteur de la poutre

        'Panier bien dimensionné =>
        'HminiAny < HauteurHE <= HmaxiAny
        'Et HauteurHO <= HmaxiAbs
        EnveloppeHauteurHVGeneral(opt_SDiametreConstant.Checked, lMonoPente, MyBeam.PorteeH, MyBeam.SectionSup,
                                  MyBeam.HauteurExt, True, DiaSOri, DiaSExt, EntraxeS, sSMontantExt, DefEndMontant, DecoupeK, EpsilonW,
                                  HmaxiAll, HminiAll, lPossibleAll)
        ' For a symmetric beam the lower bound is at most HE.
        If Not lMonoPente Then HminiAll = Math.Min(HminiAll, MyBeam.HauteurExt)
        If lPossibleAll Then
            etq_SExtAll.Text = GetStringInUnit(HmaxiAll, Enu_TypeVariable.Dimension, 5, 3, True) & " < HO < " &
                GetStringInUnit(HminiAll, Enu_TypeVariable.Dimension, 5, 3, True)
        Else
            etq_SExtAll.Text = strNoSolutionExt
        End If

        EnveloppeHauteurHV(opt_DiametreConstant.Checked, lMonoPente, MyBeam.PorteeH, MyBeam.SectionSup, MyBeam.HauteurExt,
                    False, 0, False, 0, False, 0, DecoupeK, EpsilonW, kFinesse, HmaxiAbs, HminiAbs, lPossibleAbs)
        If Not lMonoPente Then HminiAbs = Math.Min(HminiAbs, MyBeam.HauteurExt)
        ' The absolute range is clipped into the layout range, with the same fallback below.
        If HmaxiAbs > HmaxiAll Then HmaxiAbs = HmaxiAll
        If HminiAbs < HminiAll Then HminiAbs = HminiAll

        If Not lPossibleAbs And lPossibleAll Then
            lPossibleAbs = True
            HmaxiAbs = HmaxiAll
            HminiAbs = HminiAll
        End If

        If lPossibleAbs Then
            etq_SExtAbsolu.Text = GetStringInUnit(HmaxiAbs, Enu_TypeVariable.Dimension, 5, 3, True) & " < HO < " & GetStringInUnit(HminiAbs, Enu_TypeVariable.Dimension, 5, 3, True)
        Else
            etq_SExtAbsolu.Text = strNoSolutionExt & ". " & strModify & " HE."
        End If
        AfficherTousSExtrema(True, True)
    End Sub

End Class
