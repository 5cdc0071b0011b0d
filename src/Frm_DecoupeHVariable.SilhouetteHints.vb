Partial Public Class Frm_DecoupeHVariable
    Inherits Form

#Region "Déclaration des champs"
#End Region

#Region "Gestion des sections via silhouette"

    ''' <summary>
    ''' Shows two spacing ranges. The upper label is the range allowed with the current diameters
    ''' and end posts. The lower label is a wider, absolute range, widened further so that it always
    ''' contains the upper one.
    ''' </summary>
    Private Sub EnterEntraxeS(sender As Object, e As EventArgs) Handles txt_SEntraxe.Enter
        Dim EntraxeTMin, EntraxeTMax As Double
        Dim EntraxeMin, EntraxeMax As Double
        Dim lOK, lOKEntraxeT As Boolean

        ' Fills EntraxeTMin/EntraxeTMax and lOKEntraxeT. The first argument tells the routine
        ' whether the diameter is constant or varies between DiaSOri and DiaSExt.
        EnveloppeEntraxeHVGeneral(opt_SDiametreConstant.Checked, lMonoPente, MyBeam.PorteeH, MyBeam.SectionSup, MyBeam.HauteurOri, MyBeam.HauteurExt, DiaSOri, DiaSExt, sSMontantExt, DefEndMontant, DecoupeK, EpsilonW, EntraxeTMin, EntraxeTMax, lOKEntraxeT)
        If lOKEntraxeT Then
            etq_SExtAll.Text = GetStringInUnit(EntraxeTMin, Enu_TypeVariable.Dimension, 5, 3, True) & " < e < " & GetStringInUnit(EntraxeTMax, Enu_TypeVariable.Dimension, 5, 3, True)
        Else
            etq_SExtAll.Text = strNoSolutionExt & "."
        End If
        ' This envelope ignores the current diameters and end posts and depends only on the
        ' heights, span, section and kFinesse.
        EnveloppeEntraxeHV(opt_SDiametreConstant.Checked, lMonoPente, MyBeam.PorteeH, MyBeam.SectionSup, MyBeam.HauteurOri, MyBeam.HauteurExt, DecoupeK, EpsilonW, kFinesse, EntraxeMin, EntraxeMax, lOK)
        ' Union of the two ranges, e.g. absolute 300..500 and general 250..450 gives 250..500 on
        ' the absolute label.
        If lOKEntraxeT AndAlso EntraxeMin > EntraxeTMin Then EntraxeMin = EntraxeTMin
        If lOKEntraxeT AndAlso EntraxeMax < EntraxeTMax Then EntraxeMax = EntraxeTMax
        ' If only the general range exists, the absolute label takes it instead of reporting no
        ' solution.
        If Not lOK And lOKEntraxeT Then
            lOK = True
            EntraxeMin = EntraxeTMin
            EntraxeMax = EntraxeTMax
        End If
        If lOK Then
            etq_SExtAbsolu.Text = GetStringInUnit(EntraxeMin, Enu_TypeVariable.Dimension, 5, 3, True) & " < e < " & GetStringInUnit(EntraxeMax, Enu_TypeVariable.Dimension, 5, 3, True)
        Else
            ' A failure here depends only on the geometry, so the message asks the user to change
            ' the heights.
            etq_SExtAbsolu.Text = strNoSolutionExt & ". " & strModifyHeights & "."
        End If

        ' The second argument is True only in the handlers that have also filled etq_SExtAbsolu.
        AfficherTousSExtrema(True, True)
    End Sub

    ''' <summary>
    ''' Entering the single-diameter box switches the silhouette to constant diameter first, so
    ''' later reads of opt_SDiametreConstant (for example in ValideSaisieSolution) see that mode.
    ''' </summary>
    Private Sub EnterDiametreSConstant(sender As Object, e As EventArgs) Handles txt_SDiametre.Enter
        opt_SDiametreConstant.Checked = True

        Dim DiametreMin, DiametreMax As Double
        Dim DiametreTMin, DiametreTMax As Double
        Dim lOK, lOKDiametreT As Boolean

        ' The general range here is bounded by the current spacing EntraxeS and the end post
        ' settings.
        EnveloppeDiaConstantHVGeneral(lMonoPente, MyBeam.PorteeH, MyBeam.SectionSup, MyBeam.HauteurOri, MyBeam.HauteurExt, EntraxeS, sSMontantExt, DefEndMontant, DecoupeK, EpsilonW, DiametreTMin, DiametreTMax, lOKDiametreT)
        If lOKDiametreT Then
            etq_SExtAll.Text = GetStringInUnit(DiametreTMin, Enu_TypeVariable.Dimension, 5, 3, True) & " < a0 < " & GetStringInUnit(DiametreTMax, Enu_TypeVariable.Dimension, 5, 3, True)
        Else
            etq_SExtAll.Text = strNoSolutionExt & "."
        End If
        EnveloppeDiaConstantHV(lMonoPente, MyBeam.PorteeH, MyBeam.SectionSup, MyBeam.HauteurOri, MyBeam.HauteurExt, DecoupeK, EpsilonW, kFinesse, DiametreMin, DiametreMax, lOK)
        ' Same widening as for the spacing: the absolute diameter range is made to contain the
        ' general one, and replaces it when only the general one exists.
        If lOKDiametreT AndAlso DiametreMin > DiametreTMin Then DiametreMin = DiametreTMin
        If lOKDiametreT AndAlso DiametreMax < DiametreTMax Then DiametreMax = DiametreTMax
        If Not lOK And lOKDiametreT Then
            lOK = True
            DiametreMin = DiametreTMin
            DiametreMax = DiametreTMax
        End If
        If lOK Then
            etq_SExtAbsolu.Text = GetStringInUnit(DiametreMin, Enu_TypeVariable.Dimension, 5, 3, True) & " < a0 < " & GetStringInUnit(DiametreMax, Enu_TypeVariable.Dimension, 5, 3, True)
        Else
            etq_SExtAbsolu.Text = strNoSolutionExt & ". " & strModifyHeights & "."
        End If

        AfficherTousSExtrema(True, True)
    End Sub


    ''' <summary>
    ''' Range for the origin-end diameter, given the diameter already set at the other end. Only the
    ''' general range is shown, and no absolute label is filled.
    ''' </summary>
    Private Sub TxtDiametreVariableO_Enter(sender As Object, e As EventArgs) Handles txt_SDiametreO.Enter
        opt_SDiametreVariable.Checked = True

        Dim DiametreMin, DiametreMax As Double
        Dim lOK As Boolean

        ' DiaSExt is the fixed diameter of the opposite end. True selects the origin end as the
        ' unknown, and the handler below passes False and DiaSOri for the other end.
        EnveloppeDiaVariableHVGeneral(lMonoPente, MyBeam.PorteeH, MyBeam.SectionSup, MyBeam.HauteurOri, MyBeam.HauteurExt, DiaSExt, True, EntraxeS, sSMontantExt, DefEndMontant, DecoupeK, EpsilonW, DiametreMin, DiametreMax, lOK)
        If lOK Then
            etq_SExtAll.Text = GetStringInUnit(DiametreMin, Enu_TypeVariable.Dimension, 5, 3, True) & " < a0,1 < " & GetStringInUnit(DiametreMax, Enu_TypeVariable.Dimension, 5, 3, True)
        Else
            etq_SExtAll.Text = strNoSolutionExt & "."
        End If
        AfficherTousSExtrema(True, False)
    End Sub

    Private Sub TxtDiametreVariableE_Enter(sender As Object, e As EventArgs) Handles txt_SDiametreE.Enter
        opt_SDiametreVariable.Checked = True

        Dim DiametreMin, DiametreMax As Double
        Dim lOK As Boolean

        EnveloppeDiaVariableHVGeneral(lMonoPente, MyBeam.PorteeH, MyBeam.SectionSup, MyBeam.HauteurOri, MyBeam.HauteurExt, DiaSOri, False, EntraxeS, sSMontantExt, DefEndMontant, DecoupeK, EpsilonW, DiametreMin, DiametreMax, lOK)
        If lOK Then
            etq_SExtAll.Text = GetStringInUnit(DiametreMin, Enu_TypeVariable.Dimension, 5, 3, True) & " < a0,n < " & GetStringInUnit(DiametreMax, Enu_TypeVariable.Dimension, 5, 3, True)
        Else
            etq_SExtAll.Text = strNoSolutionExt & "."
        End If
        AfficherTousSExtrema(True, False)
    End Sub

    ''' <summary>
    ''' Range of the left end web post width. It uses the same envelope call as the right-end
    ''' handler, and only the option selected and the label text differ.
    ''' </summary>
    Private Sub TxtWExtOriEnter(sender As Object, e As EventArgs) Handles txt_SEndLeft.Enter
        opt_SLeftEndImposed.Checked = True

        Dim lOK As Boolean
        Dim WMin, WMax As Double

        EnveloppeWMontantExtHVGeneral(opt_SDiametreConstant.Checked, lMonoPente, MyBeam.PorteeH, MyBeam.SectionSup, MyBeam.HauteurOri, MyBeam.HauteurExt, DiaSOri, DiaSExt, EntraxeS, DefEndMontant, DecoupeK, EpsilonW, WMin, WMax, lOK)
        If lOK Then
            etq_SExtAll.Text = GetStringInUnit(WMin, Enu_TypeVariable.Dimension, 5, 3, True) & " < sW,0 < " &
                               GetStringInUnit(WMax, Enu_TypeVariable.Dimension, 5, 3, True)
        Else
            ' Unlike the height-driven messages, this failure asks the user to change the other
            ' parameters, since the range also depends on the diameters and spacing.
            etq_SExtAll.Text = strNoSolutionExt & ". " & strModifyParameters & "."
        End If
        AfficherTousSExtrema(True, False)
    End Sub

    Private Sub TextWExtExtEnter(sender As Object, e As EventArgs) Handles txt_SEndRight.Enter
        ' Focusing the right-end box imposes the right end post.
        opt_SRightEndImposed.Checked = True
        opt_SRightEndImposed.Checked = True

        Dim lOK As Boolean
        Dim WMin, WMax As Double

        EnveloppeWMontantExtHVGeneral(opt_SDiametreConstant.Checked, lMonoPente, MyBeam.PorteeH, MyBeam.SectionSup, MyBeam.HauteurOri, MyBeam.HauteurExt, DiaSOri, DiaSExt, EntraxeS, DefEndMontant, DecoupeK, EpsilonW, WMin, WMax, lOK)
        If lOK Then
            etq_SExtAll.Text = GetStringInUnit(WMin, Enu_TypeVariable.Dimension, 5, 3, True) & " < sW,n < " &
                               GetStringInUnit(WMax, Enu_TypeVariable.Dimension, 5, 3, True)
        Else
            etq_SExtAll.Text = strNoSolutionExt & ". " & strModifyParameters & "."
        End If
        AfficherTousSExtrema(True, False)
    End Sub

#End Region

#Region "Gestion des paramètres constructeur via la silhouette"
    ''' <summary>
    ''' Range of the end height HE with the origin height held at MyBeam.HauteurOri. Imposed
    ''' diameter, spacing or ratio constrain it only while the options box is ticked.
    ''' </summary>
    Private Sub EnterHauteurE(sender As Object, e As EventArgs) Handles txt_WHauteurE.Enter
        Dim HauteurMin, HauteurMax As Double
        Dim lDiaImpose As Boolean = opt_DiametreImpose.Checked And chk_Options.Checked
        Dim lEntImpose As Boolean = opt_EntraxeImpose.Checked And chk_Options.Checked
        Dim lAlphaImpose As Boolean = opt_WAlphaImpose.Checked And chk_Options.Checked
        Dim lOK As Boolean

        EnveloppeHauteurHV(opt_DiametreConstant.Checked, lMonoPente, MyBeam.PorteeH, MyBeam.SectionSup, MyBeam.HauteurOri, lDiaImpose, DiametreImpose, lEntImpose, EntraxeImpose, lAlphaImpose, AlphaImpose, DecoupeK, EpsilonW, kFinesse, HauteurMin, HauteurMax, lOK)

        If lOK Then
            etq_Extrema.Text = GetStringInUnit(HauteurMin, Enu_TypeVariable.Dimension, 5, 3, True) & " < HE < " & GetStringInUnit(HauteurMax, Enu_TypeVariable.Dimension, 5, 3, True)
        Else
            ' With no admissible HE, the message invites changing the other height, HO.
            etq_Extrema.Text = strNoSolutionExt & ". " & strModify & " HO"
        End If
        etq_Extrema.Visible = True
    End Sub


    ''' <summary>
    ''' Mirror of EnterHauteurE: the origin height range with the end height MyBeam.HauteurExt held
    ''' fixed.
    ''' </summary>
    Private Sub EnterHauteurO(sender As Object, e As EventArgs) Handles txt_WHauteur0.Enter
        Dim HauteurMin, HauteurMax As Double
        Dim lDiaImpose As Boolean = opt_DiametreImpose.Checked And chk_Options.Checked
        Dim lEntImpose As Boolean = opt_EntraxeImpose.Checked And chk_Options.Checked
        Dim lAlphaImpose As Boolean = opt_WAlphaImpose.Checked And chk_Options.Checked
        Dim lOK As Boolean

        EnveloppeHauteurHV(opt_DiametreConstant.Checked, lMonoPente, MyBeam.PorteeH, MyBeam.SectionSup, MyBeam.HauteurExt, lDiaImpose, DiametreImpose, lEntImpose, EntraxeImpose, lAlphaImpose, AlphaImpose, DecoupeK, EpsilonW, kFinesse, HauteurMin, HauteurMax, lOK)
        ' When lMonoPente is False, HO may not exceed HE. For example, an envelope maximum of 800
        ' with HauteurExt 600 is shown as 600. The cap changes only the displayed bound.
        If Not lMonoPente Then HauteurMax = Math.Min(HauteurMax, MyBeam.HauteurExt)

        If lOK Then
            etq_Extrema.Text = GetStringInUnit(HauteurMin, Enu_TypeVariable.Dimension, 5, 3, True) & " < HO < " & GetStringInUnit(HauteurMax, Enu_TypeVariable.Dimension, 5, 3, True)
        Else
            etq_Extrema.Text = strNoSolutionExt & ". " & strModify & " HE"
        End If
        etq_Extrema.Visible = True
    End Sub

    ''' <summary>
    ''' Hides the shared range label whenever any of these fields loses focus, so the label only
    ''' ever describes the focused field.
    ''' </summary>
    Private Sub GestionLeaveW(sender As Object, e As EventArgs) Handles txt_WHauteurE.Leave, txt_WHauteur0.Leave, txt_WEntraxe.Leave, txt_WDiametre.Leave, txt_WAlphaImpose.Leave
        etq_Extrema.Visible = False
    End Sub

    Private Sub GestionEnterTextBoxEntraxe(sender As Object, e As EventArgs) Handles txt_WEntraxe.Enter
        ' Late-bound call on the sender, which selects the existing text so typing replaces it.
        sender.selectall()
        ' Focusing the spacing box makes spacing the imposed parameter and ticks the options box,
        ' so the height envelopes then take EntraxeImpose into account.
        opt_EntraxeImpose.Checked = True
        chk_Options.Checked = True
        Dim MinExtrema, MaxExtrema As Double
        Dim lOK As Boolean
        ' The range shown is the geometry-only spacing envelope, independent of any imposed value.
        EnveloppeEntraxeHV(opt_DiametreConstant.Checked, lMonoPente, MyBeam.PorteeH, MyBeam.SectionSup, MyBeam.HauteurOri, MyBeam.HauteurExt, DecoupeK, EpsilonW, kFinesse, MinExtrema, MaxExtrema, lOK)
        If lOK Then
            etq_Extrema.Text = GetStringInUnit(MinExtrema, Enu_TypeVariable.Dimension, 5, 3, True) & " < e < " & GetStringInUnit(MaxExtrema, Enu_TypeVariable.Dimension, 5, 3, True)
        Else
            etq_Extrema.Text = strNoSolutionExt & ". " & strModifyHeights & "."
        End If
        etq_Extrema.Visible = True
    End Sub

    Private Sub GestionEnterTextBoxDiametre(sender As Object, e As EventArgs) Handles txt_WDiametre.Enter
        opt_DiametreImpose.Checked = True
        chk_Options.Checked = True
        Dim MinExtrema, MaxExtrema As Double
        Dim lOK As Boolean
        ' The range is computed only in constant-diameter mode. Otherwise lOK keeps its default
        ' False and the no-solution message is shown.
        If opt_DiametreConstant.Checked Then EnveloppeDiaConstantHV(lMonoPente, MyBeam.PorteeH, MyBeam.SectionSup, MyBeam.HauteurOri, MyBeam.HauteurExt, DecoupeK, EpsilonW, kFinesse, MinExtrema, MaxExtrema, lOK)
        If lOK Then
            etq_Extrema.Text = GetStringInUnit(MinExtrema, Enu_TypeVariable.Dimension, 5, 3, True) & " < a0 < " & GetStringInUnit(MaxExtrema, Enu_TypeVariable.Dimension, 5, 3, True)
        Else
            etq_Extrema.Text = strNoSolutionExt & ". " & strModifyHeights
        End If
        etq_Extrema.Visible = True
    End Sub

    Private Sub GestionEnterTextBoxAlpha(sender As Object, e As EventArgs) Handles txt_WAlphaImpose.Enter
        opt_WAlphaImpose.Checked = True
        chk_Options.Checked = True
        Dim MinExtrema, MaxExtrema As Double
        Dim lOK As Boolean
        EnveloppeAlphaHV(opt_DiametreConstant.Checked, lMonoPente, MyBeam.PorteeH, MyBeam.SectionSup, MyBeam.HauteurOri, MyBeam.HauteurExt, DecoupeK, EpsilonW, kFinesse, MinExtrema, MaxExtrema, lOK)
        If lOK Then
            ' The ratio has no unit, so it is formatted with fewer digits and no unit suffix.
            etq_Extrema.Text = GetStringInUnit(MinExtrema, Enu_TypeVariable.SansDimension, 4, 2, False) & " < Alpha < " & GetStringInUnit(MaxExtrema, Enu_TypeVariable.SansDimension, 4, 2, False)
        Else
            etq_Extrema.Text = strNoSolutionExt & ". " & strModifyHeights & "."
        End If
        etq_Extrema.Visible = True
    End Sub

#End Region

    ''' <summary>
    ''' Reads and checks every silhouette field into the ByRef outputs and returns True only if all
    ''' pass. Each field has its own statement and ErrorProvider, so a bad value does not stop the
    ''' checks after it and every invalid field gets flagged.
    ''' </summary>
    Private Function ValideSaisieSolution(ByRef DiametreO As Single, ByRef DiametreE As Single, ByRef Entraxe As Single, ByRef Portee As Single, ByRef HO As Single, ByRef HE As Single, ByRef sWExt As Single, ByRef indMontant As Enu_MontantExtremites) As Boolean
        Dim lValid As Boolean
        Dim lOK As Boolean = True

        'Portee
        GestionErreurTextBox(txt_SPortee, tab_ErrP(Enu_Variables.Portee), PORTEEMINI, True, PORTEEMAXI, True, kUnitLongueur(indUnitLongueur), lValid, "L", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitLongueur), Portee)
        lOK = lOK And lValid
        'HO
        GestionErreurTextBox(txt_SHauteurO, tab_ErrP(Enu_Variables.HauteurO), DecoupeK, True, 2 * MyBeam.SectionSup.Ht, True, kUnitLongueur(indUnitDimensions), lValid, "HO", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), HO)
        lOK = lOK And lValid
        'HE
        GestionErreurTextBox(txt_SHauteurE, tab_ErrP(Enu_Variables.HauteurE), DecoupeK, True, 2 * MyBeam.SectionSup.Ht, True, kUnitLongueur(indUnitDimensions), lValid, "HE", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), HE)
        lOK = lOK And lValid
        'Entraxe
        GestionErreurTextBox(txt_SEntraxe, tab_ErrP(Enu_Variables.Entraxe), DIAMETREMINI * ALPHAMINI, True, 0, False, kUnitLongueur(indUnitDimensions), lValid, "e", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), Entraxe)
        lOK = lOK And lValid
        'DiametreO/E
        If opt_SDiametreConstant.Checked Then
            GestionErreurTextBox(txt_SDiametre, tab_ErrP(Enu_Variables.Diametre), DIAMETREMINI, True, 0, False, kUnitLongueur(indUnitDimensions), lValid, "a0", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), DiametreO)
            lOK = lOK And lValid
        Else
            GestionErreurTextBox(txt_SDiametreO, tab_ErrP(Enu_Variables.Diametre0), DIAMETREMINI, True, 0, False, kUnitLongueur(indUnitDimensions), lValid, "a0,1", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), DiametreO)
            lOK = lOK And lValid
            GestionErreurTextBox(txt_SDiametreE, tab_ErrP(Enu_Variables.DiametreE), DIAMETREMINI, True, 0, False, kUnitLongueur(indUnitDimensions), lValid, "a0,n", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), DiametreE)
            lOK = lOK And lValid
        End If

        ' Equal end posts is the default. sWExt is written only when one end is imposed, and if
        ' both options were checked, the right-end check runs last so its mode and width stand.
        indMontant = Enu_MontantExtremites.MontantsEgaux
        If opt_SLeftEndImposed.Checked Then 'Montant origine imposé
            indMontant = Enu_MontantExtremites.MontantOrigineImpose
            GestionErreurTextBox(txt_SEndLeft, tab_ErrP(Enu_Variables.MontantOrigine), WMONTANTMINI, True, 0, False, kUnitLongueur(indUnitDimensions), lValid, "w0", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), sWExt)
            lOK = lOK And lValid
        End If
        If opt_SRightEndImposed.Checked Then 'Montant extrémité imposé
            indMontant = Enu_MontantExtremites.MontantExtremiteImpose
            GestionErreurTextBox(txt_SEndRight, tab_ErrP(Enu_Variables.MontantExtremite), WMONTANTMINI, True, 0, False, kUnitLongueur(indUnitDimensions), lValid, "wn", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), sWExt)
            lOK = lOK And lValid
        End If

        Return lOK
    End Function
End Class
