Imports System.math
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Color
Imports System.Drawing.Imaging
Imports System.Drawing.Brushes
Imports System.Drawing.Pen
Imports System.Drawing.Drawing2D.DashStyle
Imports System.Drawing.Drawing2D.LineCap
Imports System.Drawing.Drawing2D.FillMode
Imports System.Drawing.FontStyle
Imports System.Drawing.GraphicsUnit
Imports System.Drawing.Drawing2D.PenAlignment
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Partial Public Class Frm_DecoupeHConstante
    Inherits System.Windows.Forms.Form
#Region "Frm_DecoupeHConstante.vb----------------Code associé à la fonctionnalité    "


#Region "Code associe aux solution et  au beam solution "
    ''' <summary>
    ''' Copies solution IndSol from Solutions into MyBeam, refreshes the drawing and the entry
    ''' boxes, then re-derives the imposed geometry from MyBeam so that later edits start from the
    ''' chosen solution. lBuild stays True the whole time, so the TextChanged handlers fired by
    ''' these assignments return at once instead of validating half-filled values. It must be reset
    ''' at the end, or every input handler stays muted.
    ''' </summary>
    Private Sub PasseSolutionSurEcran(ByVal IndSol As Integer)
        lBuild = True
        ' Must run before the boxes are filled, because diameter and height are read back from
        ' MyBeam, while spacing, alpha and web post come straight from the Solutions entry.
        TransfertSolution(Solutions, IndSol, MyBeam)
        img_Main.Invalidate()
        txt_WDiametre.Text = GetStringInUnit(MyBeam.Diametre, Enu_TypeVariable.Dimension, 5, 4, False)
        txt_WSpacing.Text = GetStringInUnit(Solutions(IndSol).Espacement, Enu_TypeVariable.Dimension, 5, 4, False)
        txt_WAlpha.Text = VB.Format(Solutions(IndSol).Alpha, "0.000")
        txt_WMontant.Text = GetStringInUnit(Solutions(IndSol).wMontant, Enu_TypeVariable.Dimension, 5, 4, False)
        txt_WHauteur.Text = GetStringInUnit(MyBeam.HauteurExt, Enu_TypeVariable.Dimension, 5, 4, False)

        DiametreImpose = MyBeam.Diametre
        HauteurImposee = MyBeam.HauteurExt
        ' Ratio and web post follow from spacing and diameter; for example a 400 diameter at 600
        ' spacing gives alpha 1.5 and a web post of 200.
        AlphaImpose = MyBeam.Espacement / MyBeam.Diametre
        EntraxeImpose = MyBeam.Espacement
        wMontantImpose = MyBeam.Espacement - MyBeam.Diametre

        ' SpacingImpose holds whichever of the three equivalent measures the spacing is entered
        ' in, picked by DefWCell; any other DefWCell value leaves it unchanged.
        Select Case DefWCell
            Case Enu_DefinitionEspacement.Alpha
                SpacingImpose = AlphaImpose
            Case Enu_DefinitionEspacement.Spacing
                SpacingImpose = EntraxeImpose
            Case Enu_DefinitionEspacement.WebPost
                SpacingImpose = wMontantImpose
        End Select
        ExtremaHauteurMembrures(MyBeam)
        AfficheTabSolution()
        lBuild = False
	End Sub
    ''' <summary>
    ''' Ignored while lBuild is set, so filling or clearing the grid in code does not reload a
    ''' solution; otherwise the row of the first selected cell is shown.
    ''' </summary>
    Private Sub Grid_Solutions_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid_Solutions.SelectionChanged
        If lBuild Then Exit Sub
        ' Mono raises SelectionChanged in mid-click with nothing selected; the clicked row follows.
        If Grid_Solutions.SelectedCells.Count = 0 Then Exit Sub
        Dim IndSol As Integer = Grid_Solutions.SelectedCells(0).RowIndex
        If IndSol >= 0 Then
            PasseSolutionSurEcran(IndSol)
        End If
    End Sub
    ''' <summary>
    ''' Tests the layout typed by the user. It validates the inputs, checks the upper tee and, for
    ''' different profiles, also the lower tee and the combined section. It then either builds
    ''' MyBeam and shows its cutting data, or clears the results and, in expert mode, shows the
    ''' intermediate values that led to the rejection.
    ''' </summary>
    Private Sub cmd_TesterSolution(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_SHMembSup.Leave, _
        txt_SHMembInf.Leave, txt_SEndLeft.Leave, txt_SEndRight.Leave
        Dim Portee As Single, Diametre As Single, NbOuv As Integer, xDecal As Single
        Dim HtSup As Single, HtInf As Single, Entraxe As Single, wMontantBord As Single, iK As Enu_MontantExtremites
        ' ValideSaisieSolution fills the parsed values by reference; on failure nothing below runs
        ' and the drawing is not refreshed.
        If Not (ValideSaisieSolution(Portee, Diametre, Entraxe, HtSup, HtInf, wMontantBord, iK)) Then Exit Sub
        Dim CasSup As Boolean, CasInf As Boolean, CasGlobal As Boolean
        Dim Dw As Single, bw As Single, bwEnd As Single
        Dim Dw_Inf As Single, bw_Inf As Single, bwEnd_Inf As Single, HauteurTe_inf As Single, LiniInf_inf As Single, xDecal_inf As Single
        Dim HtiK As Single, HtjK As Single
        Dim HauteurTe As Single, LIniSup_Sup As Single
        Dim TwiK As Single, TwjK As Single, TwMin As Single
        Dim hwEpsilonMin As Single

        HtiK = MyBeam.SectionSup.Ht
        HtjK = MyBeam.SectionInf.Ht

        TwiK = MyBeam.SectionSup.tw
        TwjK = MyBeam.SectionInf.tw

        TwMin = Min(TwiK, TwjK)

        ' Combined height of both tees less Tf and Rc of each section; used only as the web height
        ' in the slenderness check of CasGlobalEstPossible.
        hwEpsilonMin = HtSup + HtInf - MyBeam.SectionSup.Tf - MyBeam.SectionSup.Rc - MyBeam.SectionInf.Tf - MyBeam.SectionInf.Rc

        '===================================================================================
        ' Etude de la faisabilite en fonction du nombre d'ouvertures 
        '===================================================================================
        If lProfilIdent Then
            ' With identical profiles only the upper tee is tested and the global height and
            ' slenderness criteria are not applied; NbOuv and the upper outputs then stand for
            ' both tees.
            CasSup = CasEstPossible(Portee, HtSup, HtiK, TwiK, DecoupeKSup, wMontantBord, iK, _
                                    Diametre, Entraxe, NbOuv, Dw, bw, bwEnd, HauteurTe, LIniSup_Sup, xDecal)
        Else
            CasSup = CasEstPossible(Portee, HtSup, HtiK, TwiK, DecoupeKSup, wMontantBord, iK, _
                                    Diametre, Entraxe, NbOuv, Dw, bw, bwEnd, HauteurTe, LIniSup_Sup, xDecal)
            ' Both calls write NbOuv; the lower call runs last, so its count is the one shown and
            ' used, while the lower outputs go to separate variables for the expert display.
            CasInf = CasEstPossible(Portee, HtInf, HtjK, TwjK, DecoupeKInf, wMontantBord, iK, _
                                    Diametre, Entraxe, NbOuv, Dw_Inf, bw_Inf, bwEnd_Inf, HauteurTe_inf, LiniInf_inf, xDecal_inf)
            CasGlobal = CasGlobalEstPossible(HtSup + HtInf, Diametre, hwEpsilonMin, TwMin, EpsilonW)
            ' The layout is accepted only when every check passes; CasSup is reused to carry the
            ' combined result.
            CasSup = (CasSup And CasInf And CasGlobal)
        End If


        '===================================================================================
        ' Constitution de myBeam si cas Possible 
        '===================================================================================
        If CasSup Then
            ' NbOuv is the count returned by CasEstPossible, so the beam built always has the
            ' number of openings that was just checked.
            GenereMyBeam(Portee, Diametre, Entraxe, NbOuv, HtSup, HtInf, wMontantBord, iK)
            AfficherMyBeamSolution()
        Else
            EffaceTabSolution()
            ' CasEstPossible runs all checks even after one fails, so these outputs are filled and
            ' show why the layout was refused; the lower boxes repeat the upper values when the
            ' profiles are identical.
            If InfoACB.lExpert Then
                txt_SNombreO.Text = VB.Format(NbOuv, "0")
                txt_SCutSup.Text = GetStringNoUnit(Min(bw, bwEnd), Enu_TypeVariable.Dimension)
                txt_SLIniSup.Text = GetStringNoUnit(LIniSup_Sup, Enu_TypeVariable.Longueur)
                txt_SHTeSup.Text = GetStringNoUnit(HauteurTe, Enu_TypeVariable.Dimension)
                txt_SdWSup.Text = GetStringNoUnit(Dw, Enu_TypeVariable.Dimension)
                If lProfilIdent Then
                    txt_SCutInf.Text = GetStringNoUnit(Min(bw, bwEnd), Enu_TypeVariable.Dimension)
                    txt_SLIniInf.Text = GetStringNoUnit(LIniSup_Sup, Enu_TypeVariable.Longueur)
                    txt_SHTeInf.Text = GetStringNoUnit(HauteurTe, Enu_TypeVariable.Dimension)
                    txt_SdWInf.Text = GetStringNoUnit(Dw, Enu_TypeVariable.Dimension)
                Else
                    txt_SCutInf.Text = GetStringNoUnit(Min(bw_Inf, bwEnd_Inf), Enu_TypeVariable.Dimension)
                    txt_SLIniInf.Text = GetStringNoUnit(LiniInf_inf, Enu_TypeVariable.Longueur)
                    txt_SHTeInf.Text = GetStringNoUnit(HauteurTe_inf, Enu_TypeVariable.Dimension)
                    txt_SdWInf.Text = GetStringNoUnit(Dw_Inf, Enu_TypeVariable.Dimension)
                End If
            End If
        End If
        img_Main.Invalidate()
    End Sub
#End Region
#Region "Code associe au beam solution    "
    ''' <summary>
    ''' Rebuilds MyBeam for a beam of constant height. The origin and end heights of each tee are
    ''' set equal and the total height is their sum. The openings are then laid out along the span
    ''' at a fixed spacing, starting from the first opening centre. nbOuv arrives as the Integer
    ''' count from CasEstPossible.
    ''' </summary>
    Private Sub GenereMyBeam(ByVal Portee As Single, ByVal Diametre As Single, ByVal Entraxe As Single, _
    ByVal nbOuv As Single, ByVal hMembSup As Single, ByVal hMembInf As Single, ByVal wMontantExt As Single, _
    ByVal iEndPost As Enu_MontantExtremites)
        Dim wMontantBord As Single, Abscisse As Single
        Dim i As Integer
        MyBeam.PorteeH = Portee
        MyBeam.Diametre = Diametre
        MyBeam.Espacement = Entraxe

        MyBeam.HMembInfOri = hMembInf
        MyBeam.HMembInfExt = hMembInf

        MyBeam.HMembSupOri = hMembSup
        MyBeam.HMembSupExt = hMembSup

        MyBeam.HauteurExt = hMembInf + hMembSup
        MyBeam.HauteurOri = hMembInf + hMembSup

        ' wMontantBord here is the abscissa of the first opening centre, not a web-post width; any
        ' other iEndPost value leaves it at zero.
        Select Case iEndPost
            Case Enu_MontantExtremites.MontantsEgaux
                ' Centres the row of openings: with a span of 6000, 9 openings and a spacing of
                ' 600, the first centre is at (6000 - 4800) / 2 = 600, leaving 400 of solid web
                ' before a 400 opening.
                wMontantBord = (Portee - (nbOuv - 1) * Entraxe) / 2
            Case Enu_MontantExtremites.MontantOrigineImpose
                ' The imposed origin web post ends at the opening edge, so the centre lies half a
                ' diameter further on: a 300 post and a 400 diameter give 500.
                wMontantBord = wMontantExt + Diametre / 2
            Case Enu_MontantExtremites.MontantExtremiteImpose
                ' Places the last centre at Portee - wMontantExt - Diametre / 2, then counts back
                ' nbOuv - 1 spacings to reach the first one.
                wMontantBord = Portee - (nbOuv - 1) * Entraxe - Diametre / 2 - wMontantExt
        End Select

        ' Openings are cleared first so that repeated tests do not accumulate them;
        ' AjouterOuverture then appends them in increasing abscissa.
        MyBeam.Ouvertures.Clear()
        For i = 1 To nbOuv
            Abscisse = wMontantBord + (i - 1) * Entraxe
            MyBeam.AjouterOuverture(Diametre, Abscisse)
        Next

    End Sub

#End Region

#Region "code associe aux extremas"
    ''' <summary>
    ''' Shorter form for callers that need only the verdict and the opening count; the detailed
    ''' geometric outputs go to locals and are discarded.
    ''' </summary>
    Private Function CasEstPossible(ByVal Portee As Single, ByVal HMemb As Single, ByVal Ht As Single, _
                            ByVal Tw As Single, ByVal DecoupeK As Single, ByVal wMontantBord As Single, ByVal iK As Enu_MontantExtremites, _
                            ByVal Diametre As Single, ByVal Entraxe As Single, ByRef nbOuv As Integer) As Boolean
        Dim lokDw As Single, lokbw As Single, lokbwEnd As Single, lokHauteurTe As Single, lokLiniSup As Single, lokxDecal As Single
        Return CasEstPossible(Portee, HMemb, Ht, tw, DecoupeK, wMontantBord, iK, Diametre, Entraxe, nbOuv, lokDw, lokbw, lokbwEnd, lokHauteurTe, lokLiniSup, lokxDecal)
    End Function

    ''' <summary>
    ''' Checks one tee against the geometric limits and returns the detailed values by reference.
    ''' Every check only sets resultat to False and carries on, so all outputs, nbOuv included, are
    ''' computed even for a rejected layout. Callers pass the tee height HMemb, the section's Ht and
    ''' tw, the minimum cut DecoupeK, and the end-post mode iK with its imposed width.
    ''' </summary>
    Private Function CasEstPossible(ByVal Portee As Single, ByVal HMemb As Single, ByVal Ht As Single, _
                                ByVal Tw As Single, ByVal DecoupeK As Single, ByVal wMontantBord As Single, ByVal iK As Enu_MontantExtremites, _
                                ByVal Diametre As Single, ByVal Entraxe As Single, ByRef nbOuv As Integer, _
                                ByRef dW As Single, ByRef bW As Single, ByRef bWEnd As Single, _
                                ByRef HauteurTe As Single, ByRef LInitial As Single, ByRef xDecal As Single) As Boolean
        Dim alpha As Single
        Dim resultat As Boolean = True
        Dim hwKpU As Single, wMontantExt As Single
        Dim wMontantBordOpp As Single
        Dim lDim As Single

        '========================================================================================================
        ' verification des criteres geometriques Alpha - Alphaminimal 
        '==========================================================================================================
        lDim = Entraxe - Diametre
        ' lDim is the web-post width between two openings; a spacing of 600 and a diameter of 400
        ' give 200, which must reach WMONTANTMINI.
        If lDim < WMONTANTMINI Then resultat = False

        ' alpha must stay between ALPHAMINI and ALPHAMAXI; 600 / 400 gives 1.5.
        alpha = Entraxe / Diametre
        If alpha > ALPHAMAXI Or alpha < ALPHAMINI Then
            resultat = False
        End If
        '========================================================================================================
        ' verification de la valeur du critere relatif aux Diametres maximaux et BW
        '==========================================================================================================
        If LimitesACB.lCritere_90_Tw Then
            ' Applied only when this option is on in LimitesACB: the ratio of the diameter to the
            ' section's tw may not exceed ValCrit90TW.
            If Diametre / Tw > LimitesACB.ValCrit90TW Then resultat = False
        End If
        '========================================================================================================
        ' verification de la valeur du critere HTE Min
        '==========================================================================================================
        HauteurTe = HMemb - Diametre / 2
        ' Depth of tee left beside the opening; with HMemb 350 and a 400 diameter it is 150, and
        ' it must be at least DecoupeK.
        hwKpU = HauteurTe
        If hwKpU < DecoupeK Then resultat = False

        '========================================================================================================
        ' Calcul Dw
        '==========================================================================================================
        dW = 2 * HMemb - Ht
        ' dW is how far twice the tee height exceeds Ht; 350 against 600 gives 100, and a negative
        ' value rejects the layout.
        If dW < 0 Then resultat = False

        '===================================================================================
        ' verification du critere Bw
        '===================================================================================
        Dim b As Single = Sqrt(lDim ^ 2 / 4 + dW ^ 2)
        ' b is the distance from the opening centre to the point offset by half the web post along
        ' the span and by dW across it; bW is what remains of the radius beyond that point. With a
        ' web post of 200 and dW 100, b = √(10000 + 10000) ≈ 141.4 and bW ≈ 200 - 141.4 = 58.6,
        ' which must reach DecoupeB.
        bW = Diametre / 2 - b
        If bW < DecoupeB Then resultat = False

        '===================================================================================
        ' verification de la largeur du montant 
        '===================================================================================
        Select Case iK
            ' The imposed web post is passed to NombreOuvertures on its own side and WMONTANTMINI
            ' on the other; an imposed width below WMONTANTMINI rejects the layout. In symmetric
            ' mode both sides use the minimum.
            Case Enu_MontantExtremites.MontantExtremiteImpose
                wMontantExt = wMontantBord
                wMontantBordOpp = WMONTANTMINI
                If wMontantBord < WMONTANTMINI Then resultat = False
            Case Enu_MontantExtremites.MontantOrigineImpose
                wMontantExt = WMONTANTMINI
                wMontantBordOpp = wMontantBord
                If wMontantBord < WMONTANTMINI Then resultat = False
            Case Enu_MontantExtremites.MontantsEgaux
                wMontantBordOpp = WMONTANTMINI
                wMontantExt = WMONTANTMINI
        End Select

        '===================================================================================
        ' verification du nombre d'ouvertures
        '===================================================================================
        nbOuv = NombreOuvertures(Portee, Diametre, Entraxe, wMontantBordOpp, wMontantExt)
        ' nbOuv comes from NombreOuvertures with the origin-side width first and the end-side
        ' width second, the same order MAJ_MontantsExtremites uses; fewer than
        ' NombreOuverturesMini openings rejects the layout.
        If nbOuv < LimitesACB.NombreOuverturesMini Then resultat = False


        '===================================================================================
        ' Definition de la longueur des arcs d'extremites LIniSup et Lini inf
        ' en fonction de wMontantEnd
        '===================================================================================
        Dim wmontantfin As Single
        Dim wMontantOrig As Single

        ' Recomputes the actual end web posts from the count just found. Whatever length is not
        ' taken by the imposed side, the nbOuv - 1 spacings and one diameter goes to the other
        ' side, or is split equally between both sides.
        Select Case iK
            Case Enu_MontantExtremites.MontantExtremiteImpose
                wmontantfin = wMontantBord
                wMontantOrig = Portee - Diametre - (nbOuv - 1) * Entraxe - wmontantfin
            Case Enu_MontantExtremites.MontantOrigineImpose
                wMontantOrig = wMontantBord
                wmontantfin = Portee - Diametre - (nbOuv - 1) * Entraxe - wMontantOrig
            Case Enu_MontantExtremites.MontantsEgaux
                wMontantOrig = (Portee - Diametre - (nbOuv - 1) * Entraxe) / 2
                wmontantfin = wMontantOrig
        End Select
        Dim wMontantMinimum As Single
        ' Only the narrower end post drives the end-arc length and the end-post cut check.
        wMontantMinimum = Min(wMontantOrig, wmontantfin)
        ' Uses MyBeam.PorteeH rather than Portee. For example, PorteeH 6000, a narrower end post
        ' of 300, a diameter of 400, a spacing of 600 and 9 openings give 12000 - 600 - 400 - 4500
        ' = 6500.
        LInitial = 2 * MyBeam.PorteeH - 2 * wMontantMinimum - Diametre - Entraxe * (nbOuv - 1.5F)
        ' xDecal stays zero, and bWEnd keeps whatever value the caller passed in, unless the end
        ' post is wider than an inner web post and lDecoupeEndPost is set.
        xDecal = 0
        If wMontantMinimum > lDim And lDecoupeEndPost Then
            Dim lokBw As Single, lokDwEnd As Single
            ' Same construction as bW, but with the offset measured to the narrower end post: with
            ' dW 100, an end post of 300 and a web post of 200, the offset is 200, lokDwEnd ≈
            ' 223.6 and bWEnd ≈ -23.6 for a 400 diameter.
            lokDwEnd = Sqrt(dW ^ 2 + (wMontantMinimum - lDim / 2) ^ 2)
            lokBw = Diametre / 2 - lokDwEnd
            bWEnd = lokBw
            '=================================================
            ' Cas ou la decoupe qui suit l'extremite dans le montant  
            ' Peut rogner l'ouverture
            '===================================================
            If lokBw < DecoupeB Then
                ' When the end cut falls below DecoupeB, the radius is reduced by DecoupeB and a
                ' shift xDecal of the end cut is computed; if dW exceeds that reduced radius, no
                ' shift can work and the layout is refused.
                Dim rayEnd As Double = Diametre / 2 - DecoupeB
                If rayEnd ^ 2 - dW ^ 2 >= 0 Then
                    Dim XMax As Single = Sqrt(rayEnd ^ 2 - dW ^ 2) - lDim / 2
                    ' Writing s for √(rayEnd² - dW²), XMax = s - lDim/2 and xDecal =
                    ' wMontantMinimum - lDim/2 - s, so the shift is accepted only when
                    ' wMontantMinimum ≤ 2s.
                    xDecal = wMontantMinimum - lDim / 2 - Sqrt(rayEnd ^ 2 - dW ^ 2)
                    If xDecal > XMax Then resultat = False Else lokBw = DecoupeB
                Else
                    resultat = False
                End If
            End If
        End If
        Return resultat
    End Function

    ''' <summary>
    ''' Checks the whole section. The ratio of total height to diameter must lie between
    ''' ValCrit7HtsurA0MINI and ValCrit7HtsurA0MAXI, and Hw over TwMin may not exceed ElancementAme
    ''' times EpsilonW. Each check runs only when its switch in LimitesACB is on, so with both
    ''' switches off the result is always True.
    ''' </summary>
    Private Function CasGlobalEstPossible(ByVal Hauteur As Single, ByVal Diametre As Single, ByVal Hw As Single, _
                                    ByVal TwMin As Single, ByVal EpsilonW As Single) As Boolean

        Dim resultat As Boolean = True
        Dim lDim As Single
        If LimitesACB.lCritere_Ht_Sur_A0 Then
            ' For example, a total height of 700 with a 400 diameter gives 1.75.
            lDim = Hauteur / Diametre
            If lDim < LimitesACB.ValCrit7HtsurA0MINI Then resultat = False
            If lDim > LimitesACB.ValCrit7HtsurA0MAXI Then resultat = False
        End If
        If LimitesACB.lCritere_ElancementAme Then
            lDim = Hw / TwMin
            If lDim > LimitesACB.ElancementAme * EpsilonW Then resultat = False
        End If
        Return resultat
    End Function
#End Region

#Region "code associe portee et ses enfants et epaisseur et ses enfants "
    ''' <summary>
    ''' Validates the span typed in display units: PORTEEMINI and PORTEEMAXI are divided by the
    ''' length unit factor, and an accepted value is multiplied back by it before being stored in
    ''' MyBeam.PorteeH. Any change of span clears the listed solutions and openings, since they were
    ''' laid out for the old span.
    ''' </summary>
    Private Sub GestionPorteeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_WPortee.TextChanged
        If lBuild Then Exit Sub
        Dim MyTxtBox As TextBox = CType(sender, System.Windows.Forms.TextBox)
        Dim MyValue As Double
        Dim iErr As Integer = ValideSaisieTextBox(MyTxtBox, True, PORTEEMINI / kUnitLongueur(indUnitLongueur), True, PORTEEMAXI / kUnitLongueur(indUnitLongueur), MyValue)
        ' sender is Object, so ForeColor and name below resolve by late binding at run time.
        sender = CType(MyTxtBox, Object)
        If iErr <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.forecolor = ColorOK.Couleur
            MyBeam.PorteeH = MyValue * kUnitLongueur(indUnitLongueur)
            EffaceWSolutions()
            img_Main.Invalidate()
        End If
        ' Runs whether or not the value was valid: it clears the error-provider text for the span
        ' and copies the raw text into txt_SPortee, under lBuild so the copy does not re-enter a
        ' handler.
        Select Case sender.name
            Case txt_WPortee.Name
                tab_ErrP(Enu_Variables.Portee).SetError(txt_WPortee, "")
                MAJ_TextBoxAutreTab(txt_SPortee, txt_WPortee.Text)
        End Select
    End Sub

    Private Sub txt_SPortee_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_SPortee.TextChanged

    End Sub

#End Region
#Region "code associe ht et ses enfants"
    Private Sub GestionSHauteurChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_SHauteur.TextChanged

    End Sub
#End Region
#Region "code associe Diametre et ses enfants"
    Private Sub txt_SDiametre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_SDiametre.TextChanged

    End Sub
#End Region
#Region "code associe Spacing et ses enfants"
    Private Sub txt_SSpacing_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_SSpacing.TextChanged

    End Sub
#End Region
#Region "code associe montant "
    Private Sub txt_SMontant_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_SMontant.TextChanged

    End Sub
#End Region
#Region "code associe alpha "
    Private Sub txt_SAlpha_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_SAlpha.TextChanged

    End Sub
#End Region

#Region "Code associe au montant d'extremite "
    ''' <summary>
    ''' Shared by both end web-post boxes. The range wExtMINI to wExtMAXI is converted with the
    ''' dimension unit, and a valid value is passed on in internal units to recompute the other end
    ''' post and the openings.
    ''' </summary>
    Private Sub Gestion_SEndMontantChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_SEndLeft.TextChanged, txt_SEndRight.TextChanged
        If lBuild Then Exit Sub
        Dim MyTxtBox As TextBox = CType(sender, System.Windows.Forms.TextBox)
        Dim MyValue As Double
        Dim iErr As Integer = ValideSaisieTextBox(MyTxtBox, True, wExtMINI / kUnitLongueur(indUnitDimensions), True, wExtMAXI / kUnitLongueur(indUnitDimensions), MyValue)
        sender = CType(MyTxtBox, Object)
        If iErr <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.ForeColor = ColorOK.Couleur
            MAJ_MontantsExtremites(MyValue * kUnitLongueur(indUnitDimensions))
            img_Main.Invalidate()
        End If
        Select Case sender.name
            Case txt_SEndLeft.Name
                tab_ErrP(Enu_Variables.MontantOrigine).SetError(txt_SEndLeft, "")
            Case txt_SEndRight.Name
                tab_ErrP(Enu_Variables.MontantExtremite).SetError(txt_SEndRight, "")
        End Select
    End Sub

    ''' <summary>
    ''' Recomputes both end web posts after a change of imposed value or mode, writes the derived
    ''' one back to its box under lBuild, and relays the openings if any exist. For a curved beam
    ''' the available length is the arc RayCourbe times AnglePoutreCourbe, otherwise it is the span.
    ''' ValImposee is not read in symmetric mode.
    ''' </summary>
    Private Sub MAJ_MontantsExtremites(ByVal ValImposee As Double)
        Dim hbord As Double, wMontantBord As Double, NbOuv As Integer
        Dim wMontantExt As Double, wMontantOrig As Double
        If lCourbe Then
            hbord = MyBeam.RayCourbe * MyBeam.AnglePoutreCourbe
        Else
            hbord = MyBeam.PorteeH
        End If
        Select Case DefEndMontant
            Case Enu_MontantExtremites.MontantsEgaux
                ' With minimum end posts on both sides, the count fixes two equal posts: a length
                ' of 6000, a diameter of 400, a spacing of 600 and 9 openings give (6000 - 4800 -
                ' 400) / 2 = 400 on each side.
                NbOuv = NombreOuvertures(hbord, MyBeam.Diametre, MyBeam.Espacement, WMONTANTMINI, WMONTANTMINI)
                wMontantBord = (hbord - (NbOuv - 1) * MyBeam.Espacement - MyBeam.Diametre) / 2
                wMontantOrig = wMontantBord
                wMontantExt = wMontantBord
                lBuild = True
                txt_SEndRight.Text = GetStringInUnit(wMontantExt, Enu_TypeVariable.Dimension, 4, 3, False)
                txt_SEndLeft.Text = GetStringInUnit(wMontantOrig, Enu_TypeVariable.Dimension, 4, 3, False)
                lBuild = False
            Case Enu_MontantExtremites.MontantOrigineImpose
                wMontantOrig = ValImposee
                NbOuv = NombreOuvertures(hbord, MyBeam.Diametre, MyBeam.Espacement, wMontantOrig, WMONTANTMINI)
                ' The end side takes the remainder: with the same figures and an imposed origin
                ' post of 300, the end post is 6000 - 4800 - 400 - 300 = 500.
                wMontantExt = hbord - (NbOuv - 1) * MyBeam.Espacement - MyBeam.Diametre - wMontantOrig
                lBuild = True
                txt_SEndRight.Text = GetStringInUnit(wMontantExt, Enu_TypeVariable.Dimension, 4, 3, False)
                lBuild = False
            Case Enu_MontantExtremites.MontantExtremiteImpose
                wMontantExt = ValImposee
                NbOuv = NombreOuvertures(hbord, MyBeam.Diametre, MyBeam.Espacement, WMONTANTMINI, wMontantExt)
                wMontantOrig = hbord - (NbOuv - 1) * MyBeam.Espacement - MyBeam.Diametre - wMontantExt
                lBuild = True
                txt_SEndLeft.Text = GetStringInUnit(wMontantOrig, Enu_TypeVariable.Dimension, 4, 3, False)
                lBuild = False
        End Select

        ' Openings are rebuilt only when a layout already exists; with none, only the end-post
        ' boxes change.
        If MyBeam.Ouvertures.Count > 0 Then
            MyBeam.Ouvertures.Clear()
            Dim Abscisse As Double, xCentreAngOuv As Double, pasAngulaire As Double
            Dim i As Integer
            If lCourbe Then
                ' On a curved beam the abscissas are angles. The spacing is turned into an angular
                ' step, and the start is measured from the beam's mid-angle, hence the subtraction
                ' of half AnglePoutreCourbe.
                pasAngulaire = MyBeam.Espacement / MyBeam.RayCourbe
                xCentreAngOuv = wMontantOrig / MyBeam.RayCourbe - MyBeam.AnglePoutreCourbe / 2
                For i = 0 To NbOuv - 1
                    ' Adds half a diameter, as an angle, to move from the opening edge to its
                    ' centre; yPos is then set on the opening just added, which has index i
                    ' because the list was cleared.
                    Abscisse = xCentreAngOuv + i * pasAngulaire + (MyBeam.Diametre / 2) / MyBeam.RayCourbe
                    MyBeam.AjouterOuverture(MyBeam.Diametre, Abscisse)
                    MyBeam.Ouvertures(i).yPos = MyBeam.RayCourbe
                Next i
            Else
                For i = 0 To NbOuv - 1
                    ' Straight case: the first centre sits one origin post plus half a diameter
                    ' from the start, and the rest follow at the spacing.
                    Abscisse = wMontantOrig + i * MyBeam.Espacement + MyBeam.Diametre / 2
                    MyBeam.AjouterOuverture(MyBeam.Diametre, Abscisse)
                Next i
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing the grid rows can raise SelectionChanged, so lBuild is held to stop that handler
    ''' reloading a solution from the emptied list.
    ''' </summary>
    Private Sub EffaceWSolutions()
        lBuild = True
        MyBeam.Ouvertures.Clear()
        Grid_Solutions.Rows.Clear()
        etq_WNombreSolutions.Text = ""
        img_Main.Invalidate()
        lBuild = False
    End Sub
    ''' <summary>
    ''' Writes text into another tab's box without running that box's handler; lBuild is always left
    ''' False afterwards.
    ''' </summary>
    Private Sub MAJ_TextBoxAutreTab(ByVal MyTxtBox As TextBox, ByVal Chaine As String)
        lBuild = True
        MyTxtBox.Text = Chaine
        lBuild = False
    End Sub
    ''' <summary>
    ''' Empties the result boxes. Of the end-post boxes, only the derived one opposite the imposed
    ''' side is cleared, so the user's imposed value survives. lBuild keeps the end-post handler
    ''' from validating the empty text.
    ''' </summary>
    Private Sub EffaceTabSolution()
        lBuild = True
        txt_SMasse.Text = ""
        txt_SNombreO.Text = ""
        txt_SHTeSup.Text = ""
        txt_SCutSup.Text = ""
        txt_SdWSup.Text = ""
        txt_SLIniSup.Text = ""
        txt_SHTeInf.Text = ""
        txt_SCutInf.Text = ""
        txt_SdWInf.Text = ""
        txt_SLIniInf.Text = ""
        txt_SEndSymetric.Text = ""
        If opt_SLeftEndImposed.Checked Then txt_SEndRight.Text = ""
        If opt_SRightEndImposed.Checked Then txt_SEndLeft.Text = ""
        lBuild = False
    End Sub

    ''' <summary>
    ''' Entering an end-post box makes that side the imposed one; checking its option button also
    ''' runs GestionOptionMontantChanged, which refreshes the box colours. The extrema label is
    ''' shown only while the box has focus and is hidden again by the Leave handler.
    ''' </summary>
    Private Sub EnterSaisieEndMontant(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_SEndLeft.Enter, txt_SEndRight.Enter
        Select Case sender.name
            Case txt_SEndLeft.Name
                DefEndMontant = Enu_MontantExtremites.MontantOrigineImpose
                opt_SLeftEndImposed.Checked = True

            Case txt_SEndRight.Name
                DefEndMontant = Enu_MontantExtremites.MontantExtremiteImpose
                opt_SRightEndImposed.Checked = True
        End Select
        etq_SExtremaWExt.Visible = True
    End Sub
    Private Sub txt_SEndLeft_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_SEndLeft.Leave, txt_SEndRight.Leave
        etq_SExtremaWExt.Visible = False
    End Sub

    ''' <summary>
    ''' Ignored while lBuild is set. Symmetric mode recomputes both end posts at once, and the 0
    ''' passed is not read in that mode; the imposed modes wait for a value in the matching box.
    ''' </summary>
    Private Sub GestionOptionMontantChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt_SEndSymetric.CheckedChanged, opt_SRightEndImposed.CheckedChanged, opt_SLeftEndImposed.CheckedChanged
        If lBuild Then Exit Sub
        Select Case sender.name
            Case opt_SEndSymetric.Name
                DefEndMontant = Enu_MontantExtremites.MontantsEgaux
                MAJ_MontantsExtremites(0)
                img_Main.Invalidate()
            Case opt_SLeftEndImposed.Name
                DefEndMontant = Enu_MontantExtremites.MontantOrigineImpose
            Case opt_SRightEndImposed.Name
                DefEndMontant = Enu_MontantExtremites.MontantExtremiteImpose
        End Select
        MAJ_OptSLargeurMontant()
    End Sub
    ''' <summary>
    ''' Shows the symmetric end-post box only in symmetric mode, and gives the imposed box the entry
    ''' colour and the other box the fixed colour.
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
    End Sub

#End Region

#Region "Code associe aux constantes de Mybeam "
    ''' <summary>
    ''' Shows the mass, the opening count and the cutting dimensions of both tees for the current
    ''' MyBeam, under lBuild so that writing into the boxes does not fire their handlers.
    ''' </summary>
    Private Sub AfficherMyBeamSolution()
        lBuild = True
        Dim DiamMax As Single, Dim_ As Single, PorteeH As Single, DiamMin As Single, CutMin As Single, lokVal9 As Single
        Dim LIniSup As Single, dwSup As Single, HTeSup As Single, CutSup As Single, CutEndSup As Single
        Dim lokSup11 As Single, lokSup13 As Single, lokSup14 As Single, lokSup15 As Single, lokSup18 As Single, lokSup20 As Single
        Dim LIniInf As Single, dwInf As Single, HTeInf As Single, CutInf As Single, CutEndInf As Single
        Dim lokInf11 As Single, lokInf13 As Single, lokInf14 As Single, lokInf15 As Single, lokInf18 As Single, lokInf20 As Single
        Dim nopt_DefToitureEnCAO As Integer, nopt_DefToitureEnCAOInf As Integer
        Dim CutSup_ As Single, CutInf_ As Single

        Dim diam As Single
        ' The first opening's diameter is used when there are at least two openings; with one
        ' opening or none, MyBeam.Diametre is used.
        If MyBeam.Ouvertures.Count > 1 Then
            diam = MyBeam.Ouvertures(0).Diametre
        Else
            diam = MyBeam.Diametre
        End If
        ' The upper tee height is taken as HauteurOri minus HMembInfOri, which for a
        ' constant-height beam built by GenereMyBeam equals HMembSupOri.
        Dim masse As Single = GetMassePoutreCellulaire(MyBeam.PorteeH, MyBeam.HauteurOri - MyBeam.HMembInfOri, MyBeam.HMembInfOri, MyBeam.SectionSup, MyBeam.SectionInf, MyBeam.Ouvertures.Count, diam, MyBeam.lNewBase)
        txt_SMasse.Text = VB.Format(masse, "0.")
        txt_SNombreO.Text = VB.Format(MyBeam.Ouvertures.Count, "0")
        ' True asks for the upper tee and False for the lower. Shared outputs such as DiamMax and
        ' CutMin are overwritten by the second call, while the per-tee values go to separate
        ' variables.
        ParametresDecoupePoutreHConstante(MyBeam, True, diam, DiamMax, Dim_, PorteeH, DiamMin, CutMin, lokVal9, LIniSup, lokSup11, dwSup, lokSup13, lokSup14, lokSup15, HTeSup, CutSup, lokSup18, CutEndSup, lokSup20, nopt_DefToitureEnCAO)

        ParametresDecoupePoutreHConstante(MyBeam, False, diam, DiamMax, Dim_, PorteeH, DiamMin, CutMin, lokVal9, LIniInf, lokInf11, dwInf, lokInf13, lokInf14, lokInf15, HTeInf, CutInf, lokInf18, CutEndInf, lokInf20, nopt_DefToitureEnCAOInf)

        ' With end-post cutting on, the displayed cut for each tee is the smaller of its regular
        ' cut and its end cut.
        If lDecoupeEndPost Then
            CutSup_ = Min(CutSup, CutEndSup)
            CutInf_ = Min(CutInf, CutEndInf)
        Else
            CutSup_ = CutSup
            CutInf_ = CutInf

        End If
        txt_SLIniSup.Text = GetStringNoUnit(LIniSup, Enu_TypeVariable.Longueur)
        txt_SHTeSup.Text = GetStringNoUnit(HTeSup, Enu_TypeVariable.Dimension)
        txt_SCutSup.Text = GetStringNoUnit(CutSup_, Enu_TypeVariable.Dimension)
        txt_SdWSup.Text = GetStringNoUnit(dwSup, Enu_TypeVariable.Dimension)
        txt_SLIniInf.Text = GetStringNoUnit(LIniInf, Enu_TypeVariable.Longueur)
        txt_SHTeInf.Text = GetStringNoUnit(HTeInf, Enu_TypeVariable.Dimension)
        txt_SCutInf.Text = GetStringNoUnit(CutInf_, Enu_TypeVariable.Dimension)
        txt_SdWInf.Text = GetStringNoUnit(dwInf, Enu_TypeVariable.Dimension)
        lBuild = False
    End Sub
    ''' <summary>
    ''' Mass of both tees over Longueur: each tee's AireSectionTe at its height, times the length,
    ''' times the density of its steel, less one half-disc of web per opening. The steel is taken
    ''' from AcierNew when lNewBase is set, otherwise from Acier.
    ''' </summary>
    Private Function GetMassePoutreCellulaire(ByVal Longueur As Single, ByVal hMembSup As Single, ByVal hMembInf As Single, _
                                                ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, _
                                                ByVal NbOuv As Integer, ByVal Diametre As Single, ByVal lNewBase As Boolean) As Single
        Dim MasseKPu As Single, MasseKMu As Single, VolumeKPu As Single, VolumeKMu As Single, RhoSup As Single, RhoInf As Single, AireBetonSup As Single, _
        AireBetonInf As Single
        If lNewBase Then
            RhoSup = SectionSup.AcierNew.Rho
            RhoInf = SectionInf.AcierNew.Rho
        Else
            RhoSup = SectionSup.Acier.Rho
            RhoInf = SectionInf.Acier.Rho
        End If
        AireBetonSup = SectionSup.AireSectionTe(hMembSup)
        VolumeKPu = AireBetonSup * Longueur
        MasseKPu = VolumeKPu * RhoSup
        AireBetonInf = SectionInf.AireSectionTe(hMembInf)
        VolumeKMu = AireBetonInf * Longueur
        MasseKMu = VolumeKMu * RhoInf
        ' Each opening is split between the two tees, so each tee loses NbOuv half-discs of area π
        ' D² / 8 times its own tw; a 400 diameter removes about 62832 square units of web per
        ' opening from each tee.
        MasseKPu = MasseKPu - NbOuv * (PI * Diametre ^ 2 / 8) * SectionSup.tw * RhoSup
        MasseKMu = MasseKMu - NbOuv * (PI * Diametre ^ 2 / 8) * SectionInf.tw * RhoInf
        Return MasseKPu + MasseKMu
    End Function
#End Region
#End Region
End Class
