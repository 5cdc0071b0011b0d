Partial Public Class Frm_Combinaisons
    Inherits System.Windows.Forms.Form

#Region "Gestion du controle des combinaisons fondamentales"

#Region "ELU Fondamentale (Béton et Acier)"

    ''' <summary>
    ''' Only combinations 05 and 06 of the ultimate group are handled in this form; the group's
    ''' earlier checkboxes have no handler here.
    ''' </summary>
    Private Sub chk_ELUCombinaison06_CheckedChanged(sender As Object, e As EventArgs) Handles chk_ELUCombinaison06.CheckedChanged
        ' sender is typed Object, so reading Checked is late-bound and resolved at run time.
        ' Selection flags are zero-based, so combination 06 is stored at index 5.
        lSelectELU(5) = sender.checked
        ' Asks the formula picture to repaint so its drawing can follow the new selection state.
        ' Invalidate only queues the repaint; the flag is already updated when the paint runs.
        img_ELU_Eq06.Invalidate()
        ' Restyles the three coefficient boxes and their labels for this combination, so they look
        ' active when ticked and greyed when unticked.
        MAJ_TextBoxesSelected(lSelectELU(5), txt_ELU06_GG, txt_ELU06_GQ1, txt_ELU06_GQ2, etq_ELU06_G, etq_ELU06_Q1, etq_ELU06_Q2)
    End Sub

    ''' <summary>
    ''' One handler serves all six ultimate coefficient boxes and tells them apart by control name.
    ''' Row 0 of CoefCombELU belongs to combination 05 and row 1 to 06. Columns 0, 1 and 2 hold the
    ''' G, Q1 and Q2 factors.
    ''' </summary>
    Private Sub GestionCoefELUChanged(sender As Object, e As EventArgs) Handles txt_ELU05_GG.TextChanged, txt_ELU06_GG.TextChanged,
        txt_ELU05_GQ1.TextChanged, txt_ELU06_GQ1.TextChanged,
        txt_ELU05_GQ2.TextChanged, txt_ELU06_GQ2.TextChanged

        ' lBuild is tested so that filling the boxes while the form is being set up does not
        ' re-validate them or overwrite stored coefficients.
        If lBuild Then Exit Sub
        ' Receives the parsed value from ValideSaisieTextBox and is read only when that call
        ' returns zero.
        Dim Coef As Double
        ' The call is given the bounds -2 and 2. A return of zero means the text was accepted; any
        ' other value means it was rejected.
        Select Case ValideSaisieTextBox(sender, True, -2, True, 2, Coef)
            ' On rejected input only the text colour changes. The stored coefficient keeps its
            ' last accepted value and no error provider is set here.
            Case Is <> 0
                sender.ForeColor = ColorError.Couleur
            Case Else
                ' On accepted input the colour is reset and the parsed value is written into the
                ' matching array cell.
                sender.ForeColor = Mod_Declarations.ColorOK.Couleur
                ' The match is by control name, so it relies on each coefficient box having a
                ' unique Name.
                Select Case sender.name
                    ' The accepted value goes into CoefCombELU(0)(0), for combination 05, G. Any
                    ' error icon on that box is then cleared by passing an empty message.
                    Case txt_ELU05_GG.Name : CoefCombELU(0)(0) = Coef : Err_GGELU05.SetError(txt_ELU05_GG, "")
                    Case txt_ELU05_GQ1.Name : CoefCombELU(0)(1) = Coef : Err_GQ1ELU05.SetError(txt_ELU05_GQ1, "")
                    Case txt_ELU05_GQ2.Name : CoefCombELU(0)(2) = Coef : Err_GQ2ELU05.SetError(txt_ELU05_GQ2, "")
                    ' Combination 06 uses row 1, so an accepted value of 1.35 typed here lands in
                    ' CoefCombELU(1)(0).
                    Case txt_ELU06_GG.Name : CoefCombELU(1)(0) = Coef : Err_GGELU06.SetError(txt_ELU06_GG, "")
                    Case txt_ELU06_GQ1.Name : CoefCombELU(1)(1) = Coef : Err_GQ1ELU06.SetError(txt_ELU06_GQ1, "")
                    Case txt_ELU06_GQ2.Name : CoefCombELU(1)(2) = Coef : Err_GQ2ELU06.SetError(txt_ELU06_GQ2, "")
                End Select
        End Select
    End Sub

#End Region

#Region "ELS Fondamentale (Béton et Acier)"

    ''' <summary>
    ''' The service combinations 01 to 04 have no editable coefficients in this form, so they only
    ''' update the flag and repaint the formula.
    ''' </summary>
    Private Sub chk_ELSCombinaison01_CheckedChanged(sender As Object, e As EventArgs) Handles chk_ELSCombinaison01.CheckedChanged
        ' Combination 01 is stored at index 0 of lSelectELS.
        lSelectELS(0) = sender.checked
        img_ELS_Eq01.Invalidate()
    End Sub
    Private Sub chk_ELSCombinaison02_CheckedChanged(sender As Object, e As EventArgs) Handles chk_ELSCombinaison02.CheckedChanged
        lSelectELS(1) = sender.checked
        img_ELS_Eq02.Invalidate()
    End Sub
    Private Sub chk_ELSCombinaison03_CheckedChanged(sender As Object, e As EventArgs) Handles chk_ELSCombinaison03.CheckedChanged
        lSelectELS(2) = sender.checked
        img_ELS_Eq03.Invalidate()
    End Sub
    Private Sub chk_ELSCombinaison04_CheckedChanged(sender As Object, e As EventArgs) Handles chk_ELSCombinaison04.CheckedChanged
        lSelectELS(3) = sender.checked
        img_ELS_Eq04.Invalidate()
    End Sub
    ''' <summary>
    ''' Combinations 05 and 06 also restyle their coefficient boxes, matching the boxes handled by
    ''' GestionCoefELSChanged.
    ''' </summary>
    Private Sub chk_ELSCombinaison05_CheckedChanged(sender As Object, e As EventArgs) Handles chk_ELSCombinaison05.CheckedChanged
        lSelectELS(4) = sender.checked
        img_ELS_Eq05.Invalidate()
        ' Restyles the G, Q1 and Q2 boxes and labels of service combination 05 from its new flag.
        MAJ_TextBoxesSelected(lSelectELS(4), txt_ELS05_GG, txt_ELS05_GQ1, txt_ELS05_GQ2, etq_ELS05_G, etq_ELS05_Q1, etq_ELS05_Q2)
    End Sub
    Private Sub chk_ELSCombinaison06_CheckedChanged(sender As Object, e As EventArgs) Handles chk_ELSCombinaison06.CheckedChanged
        lSelectELS(5) = sender.checked
        img_ELS_Eq06.Invalidate()
        MAJ_TextBoxesSelected(lSelectELS(5), txt_ELS06_GG, txt_ELS06_GQ1, txt_ELS06_GQ2, etq_ELS06_G, etq_ELS06_Q1, etq_ELS06_Q2)
    End Sub

    ''' <summary>
    ''' Works like the ultimate handler, but writes into CoefCombELS: row 0 for combination 05, row
    ''' 1 for 06, and columns 0, 1 and 2 for G, Q1 and Q2.
    ''' </summary>
    Private Sub GestionCoefELSChanged(sender As Object, e As EventArgs) Handles txt_ELS05_GG.TextChanged, txt_ELS06_GG.TextChanged,
        txt_ELS05_GQ1.TextChanged, txt_ELS06_GQ1.TextChanged,
        txt_ELS05_GQ2.TextChanged, txt_ELS06_GQ2.TextChanged

        ' Skipped while lBuild is set, so loading values into the boxes does not trigger
        ' validation.
        If lBuild Then Exit Sub
        Dim Coef As Double
        Select Case ValideSaisieTextBox(sender, True, -2, True, 2, Coef)
            Case Is <> 0
                sender.ForeColor = ColorError.Couleur
            Case Else
                sender.ForeColor = Mod_Declarations.ColorOK.Couleur
                ' Only runs after a zero return, so Coef holds the parsed value at this point.
                Select Case sender.name
                    Case txt_ELS05_GG.Name : CoefCombELS(0)(0) = Coef : Err_GGELS05.SetError(txt_ELS05_GG, "")
                    Case txt_ELS05_GQ1.Name : CoefCombELS(0)(1) = Coef : Err_GQ1ELS05.SetError(txt_ELS05_GQ1, "")
                    Case txt_ELS05_GQ2.Name : CoefCombELS(0)(2) = Coef : Err_GQ2ELS05.SetError(txt_ELS05_GQ2, "")
                    Case txt_ELS06_GG.Name : CoefCombELS(1)(0) = Coef : Err_GGELS06.SetError(txt_ELS06_GG, "")
                    Case txt_ELS06_GQ1.Name : CoefCombELS(1)(1) = Coef : Err_GQ1ELS06.SetError(txt_ELS06_GQ1, "")
                    Case txt_ELS06_GQ2.Name : CoefCombELS(1)(2) = Coef : Err_GQ2ELS06.SetError(txt_ELS06_GQ2, "")
                End Select
        End Select
    End Sub

#End Region

#Region "FEU Fondamentale (Béton et Acier)"

    ''' <summary>
    ''' The fire combinations 01 to 03 only toggle their flag and repaint. Combinations 04 and 05
    ''' also carry editable coefficients.
    ''' </summary>
    Private Sub chk_FeuCombinaison01_CheckedChanged(sender As Object, e As EventArgs) Handles chk_FeuCombinaison01.CheckedChanged
        lSelectFeu(0) = sender.checked
        img_Feu_Eq01.Invalidate()
    End Sub
    Private Sub chk_FeuCombinaison02_CheckedChanged(sender As Object, e As EventArgs) Handles chk_FeuCombinaison02.CheckedChanged
        lSelectFeu(1) = sender.checked
        img_Feu_Eq02.Invalidate()
    End Sub
    Private Sub chk_FeuCombinaison03_CheckedChanged(sender As Object, e As EventArgs) Handles chk_FeuCombinaison03.CheckedChanged
        lSelectFeu(2) = sender.checked
        img_Feu_Eq03.Invalidate()
    End Sub
    ''' <summary>
    ''' Fire combination 04 is stored at index 3 of lSelectFeu.
    ''' </summary>
    Private Sub chk_FeuCombinaison04_CheckedChanged(sender As Object, e As EventArgs) Handles chk_FeuCombinaison04.CheckedChanged
        lSelectFeu(3) = sender.checked
        img_Feu_Eq04.Invalidate()
        ' Restyles the coefficient boxes and labels of fire combination 04.
        MAJ_TextBoxesSelected(lSelectFeu(3), txt_Feu04_GG, txt_Feu04_GQ1, txt_Feu04_GQ2, etq_Feu04_G, etq_Feu04_Q1, etq_Feu04_Q2)
    End Sub
    Private Sub chk_FeuCombinaison05_CheckedChanged(sender As Object, e As EventArgs) Handles chk_FeuCombinaison05.CheckedChanged
        lSelectFeu(4) = sender.checked
        img_Feu_Eq05.Invalidate()
        MAJ_TextBoxesSelected(lSelectFeu(4), txt_Feu05_GG, txt_Feu05_GQ1, txt_Feu05_GQ2, etq_Feu05_G, etq_Feu05_Q1, etq_Feu05_Q2)
    End Sub

    ''' <summary>
    ''' The fire group numbers its editable combinations 04 and 05, yet CoefCombFeu still uses rows
    ''' 0 and 1. Combination 04 maps to row 0 and 05 to row 1, with columns 0, 1 and 2 for G, Q1 and
    ''' Q2.
    ''' </summary>
    Private Sub GestionCoefFeuChanged(sender As Object, e As EventArgs) Handles txt_Feu04_GG.TextChanged, txt_Feu05_GG.TextChanged,
        txt_Feu04_GQ1.TextChanged, txt_Feu05_GQ1.TextChanged,
        txt_Feu04_GQ2.TextChanged, txt_Feu05_GQ2.TextChanged
        If lBuild Then Exit Sub
        Dim Coef As Double
        ' Same validation bounds as the other groups, -2 and 2, with zero meaning the input was
        ' accepted.
        Select Case ValideSaisieTextBox(sender, True, -2, True, 2, Coef)
            Case Is <> 0
                sender.ForeColor = ColorError.Couleur
            Case Else
                sender.ForeColor = Mod_Declarations.ColorOK.Couleur
                ' A box whose name matches no case falls through without storing anything.
                Select Case sender.name
                    Case txt_Feu04_GG.Name : CoefCombFeu(0)(0) = Coef : Err_GGFeu04.SetError(txt_Feu04_GG, "")
                    Case txt_Feu04_GQ1.Name : CoefCombFeu(0)(1) = Coef : Err_GQ1Feu04.SetError(txt_Feu04_GQ1, "")
                    Case txt_Feu04_GQ2.Name : CoefCombFeu(0)(2) = Coef : Err_GQ2Feu04.SetError(txt_Feu04_GQ2, "")
                    Case txt_Feu05_GG.Name : CoefCombFeu(1)(0) = Coef : Err_GGFeu05.SetError(txt_Feu05_GG, "")
                    Case txt_Feu05_GQ1.Name : CoefCombFeu(1)(1) = Coef : Err_GQ1Feu05.SetError(txt_Feu05_GQ1, "")
                    Case txt_Feu05_GQ2.Name : CoefCombFeu(1)(2) = Coef : Err_GQ2Feu05.SetError(txt_Feu05_GQ2, "")
                End Select
        End Select
    End Sub
#End Region

#Region "ELU et ELS Construction (Béton et Acier)"
    ''' <summary>
    ''' Construction-stage combinations keep separate flag arrays: lSelectELCU for the ultimate
    ''' checks and lSelectELCS for the service checks.
    ''' </summary>
    Private Sub chk_CombiELUConstruction01_CheckedChanged(sender As Object, e As EventArgs) Handles chk_CombiELUConstruction01.CheckedChanged
        lSelectELCU(0) = sender.checked
        img_ConstructionELU_Eq01.Invalidate()
    End Sub
    Private Sub chk_CombiELUConstruction02_CheckedChanged(sender As Object, e As EventArgs) Handles chk_CombiELUConstruction02.CheckedChanged
        lSelectELCU(1) = sender.checked
        img_ConstructionELU_Eq02.Invalidate()
        ' The single QC box and its label are passed for both the Q1 and Q2 slots, so the same
        ' control receives the same styling twice.
        MAJ_TextBoxesSelected(lSelectELCU(1), txt_ConstructionELUGG, txt_ConstructionELUGQC, txt_ConstructionELUGQC, etq_ELCU02_G, etq_ELCU02_QC, etq_ELCU02_QC)
    End Sub

    ''' <summary>
    ''' Service construction combination 01 has no coefficient boxes and only toggles its flag and
    ''' repaints.
    ''' </summary>
    Private Sub chk_CombiELSConstruction01_CheckedChanged(sender As Object, e As EventArgs) Handles chk_CombiELSConstruction01.CheckedChanged
        lSelectELCS(0) = sender.checked
        img_ConstructionELS_Eq01.Invalidate()
    End Sub
    Private Sub chk_CombiELSConstruction02_CheckedChanged(sender As Object, e As EventArgs) Handles chk_CombiELSConstruction02.CheckedChanged
        lSelectELCS(1) = sender.checked
        img_ConstructionELS_Eq02.Invalidate()
        ' As for the ultimate construction case, the QC box and label fill both variable-load
        ' slots.
        MAJ_TextBoxesSelected(lSelectELCS(1), txt_ConstructionELSGG, txt_ConstructionELSGQC, txt_ConstructionELSGQC, etq_ELCS02_G, etq_ELCS02_QC, etq_ELCS02_QC)
    End Sub

    ''' <summary>
    ''' Construction coefficients are stored in flat arrays rather than rows: index 4 holds the G
    ''' factor and index 3 holds the QC factor, separately for CoefCombELCU and CoefCombELCS.
    ''' </summary>
    Private Sub GestionCoefConstructionChanged(sender As Object, e As EventArgs) Handles txt_ConstructionELUGQC.TextChanged, txt_ConstructionELUGG.TextChanged,
        txt_ConstructionELSGQC.TextChanged, txt_ConstructionELSGG.TextChanged
        If lBuild Then Exit Sub
        Dim Coef As Double
        Select Case ValideSaisieTextBox(sender, True, -2, True, 2, Coef)
            Case Is <> 0
                sender.ForeColor = ColorError.Couleur
            Case Else
                sender.ForeColor = Mod_Declarations.ColorOK.Couleur
                Select Case sender.name
                    ' The G factor of the ultimate construction combination goes to
                    ' CoefCombELCU(4), not index 0.
                    Case txt_ConstructionELUGG.Name : CoefCombELCU(4) = Coef : Err_GGELCU.SetError(txt_ConstructionELUGG, "")
                    Case txt_ConstructionELUGQC.Name : CoefCombELCU(3) = Coef : Err_GQCELCU.SetError(txt_ConstructionELUGQC, "")
                    ' The service construction combination follows the same layout, with G at
                    ' index 4 and QC at index 3 of CoefCombELCS.
                    Case txt_ConstructionELSGG.Name : CoefCombELCS(4) = Coef : Err_GGELCS.SetError(txt_ConstructionELSGG, "")
                    Case txt_ConstructionELSGQC.Name : CoefCombELCS(3) = Coef : Err_GQCELCS.SetError(txt_ConstructionELSGQC, "")
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Shared by every checkbox handler that owns coefficient boxes. It only sets colours and does
    ''' not read or change any stored coefficient.
    ''' </summary>
    Public Sub MAJ_TextBoxesSelected(lSelect As Boolean,
                                     txt_GG As TextBox, txt_GQ1 As TextBox, txt_GQ2 As TextBox,
                                     etq_G As Label, etq_Q1 As Label, etq_Q2 As Label)

        ' Selected means black text on labels and boxes, with the labels' background set to
        ' ColorSelect.
        If lSelect = True Then
            txt_GG.ForeColor = Color.Black
            txt_GQ1.ForeColor = Color.Black
            txt_GQ2.ForeColor = Color.Black
            etq_G.ForeColor = Color.Black
            etq_Q1.ForeColor = Color.Black
            etq_Q2.ForeColor = Color.Black
            ' The highlight is applied to the labels' background only. The text boxes keep their
            ' own background.
            etq_G.BackColor = ColorSelect
            etq_Q1.BackColor = ColorSelect
            etq_Q2.BackColor = ColorSelect
        Else
            txt_GG.ForeColor = ColorFontUnSelected
            txt_GQ1.ForeColor = ColorFontUnSelected
            txt_GQ2.ForeColor = ColorFontUnSelected
            etq_G.ForeColor = ColorFontUnSelected
            etq_Q1.ForeColor = ColorFontUnSelected
            etq_Q2.ForeColor = ColorFontUnSelected
            etq_G.BackColor = ColorUnSelect
            etq_Q1.BackColor = ColorUnSelect
            etq_Q2.BackColor = ColorUnSelect
        End If

    End Sub

#End Region

#End Region

#Region "Gestion du focus"
    ''' <summary>
    ''' Entering any coefficient box ticks the combination it belongs to, so editing a factor always
    ''' selects that combination.
    ''' </summary>
    Private Sub GestionEnterTextBox(sender As Object, e As EventArgs) Handles txt_ELU05_GQ2.Enter, txt_ELU06_GQ2.Enter,
                                                                          txt_ELU05_GQ1.Enter, txt_ELU06_GQ1.Enter,
                                                                          txt_ELU05_GG.Enter, txt_ELU06_GG.Enter,
                                                                          txt_ELS05_GQ2.Enter, txt_ELS06_GQ2.Enter,
                                                                          txt_ELS05_GQ1.Enter, txt_ELS06_GQ1.Enter,
                                                                          txt_ELS05_GG.Enter, txt_ELS06_GG.Enter,
                                                                          txt_Feu05_GQ2.Enter, txt_Feu04_GQ2.Enter,
                                                                          txt_Feu05_GQ1.Enter, txt_Feu04_GQ1.Enter,
                                                                          txt_Feu05_GG.Enter, txt_Feu04_GG.Enter,
                                                                          txt_ConstructionELUGG.Enter, txt_ConstructionELUGQC.Enter,
                                                                          txt_ConstructionELSGG.Enter, txt_ConstructionELSGQC.Enter

        ' Keeps the selected text highlighted even when focus moves elsewhere, until
        ' GestionExitTextBox turns the setting back on.
        sender.HideSelection = False
        ' Selects the whole value so typing replaces the old coefficient instead of appending to
        ' it.
        sender.selectall()

        ' Setting Checked raises CheckedChanged only when the state actually changes. Entering a
        ' box whose combination is already ticked therefore triggers no restyling.
        Select Case sender.name
            ' Any of the three boxes of ultimate combination 05 ticks chk_ELUCombinaison05.
            Case txt_ELU05_GG.Name, txt_ELU05_GQ1.Name, txt_ELU05_GQ2.Name : chk_ELUCombinaison05.Checked = True
            Case txt_ELU06_GG.Name, txt_ELU06_GQ1.Name, txt_ELU06_GQ2.Name : chk_ELUCombinaison06.Checked = True
            Case txt_ELS05_GG.Name, txt_ELS05_GQ1.Name, txt_ELS05_GQ2.Name : chk_ELSCombinaison05.Checked = True
            Case txt_ELS06_GG.Name, txt_ELS06_GQ1.Name, txt_ELS06_GQ2.Name : chk_ELSCombinaison06.Checked = True
            Case txt_Feu04_GG.Name, txt_Feu04_GQ1.Name, txt_Feu04_GQ2.Name : chk_FeuCombinaison04.Checked = True
            Case txt_Feu05_GG.Name, txt_Feu05_GQ1.Name, txt_Feu05_GQ2.Name : chk_FeuCombinaison05.Checked = True
            ' The construction boxes tick combination 02 of their group, the only construction
            ' combination that has coefficient boxes.
            Case txt_ConstructionELSGG.Name, txt_ConstructionELSGQC.Name : chk_CombiELSConstruction02.Checked = True
            Case txt_ConstructionELUGG.Name, txt_ConstructionELUGQC.Name : chk_CombiELUConstruction02.Checked = True
        End Select

    End Sub
    ''' <summary>
    ''' Handles the same set of boxes as GestionEnterTextBox, so each box that had its highlight
    ''' kept on entry gets it released on exit.
    ''' </summary>
    Private Sub GestionExitTextBox(sender As Object, e As EventArgs) Handles txt_ELU05_GQ2.Leave, txt_ELU06_GQ2.Leave,
                                                                         txt_ELU05_GQ1.Leave, txt_ELU06_GQ1.Leave,
                                                                         txt_ELU05_GG.Leave, txt_ELU06_GG.Leave,
                                                                         txt_ELS05_GQ2.Leave, txt_ELS06_GQ2.Leave,
                                                                         txt_ELS05_GQ1.Leave, txt_ELS06_GQ1.Leave,
                                                                         txt_ELS05_GG.Leave, txt_ELS06_GG.Leave,
                                                                         txt_Feu05_GQ2.Leave, txt_Feu04_GQ2.Leave,
                                                                         txt_Feu05_GQ1.Leave, txt_Feu04_GQ1.Leave,
                                                                         txt_Feu05_GG.Leave, txt_Feu04_GG.Leave,
                                                                         txt_ConstructionELUGG.Leave, txt_ConstructionELUGQC.Leave,
                                                                         txt_ConstructionELSGG.Leave, txt_ConstructionELSGQC.Leave

        ' Restores hiding of the selection once the box loses focus, undoing the setting made on
        ' entry.
        sender.HideSelection = True

    End Sub
#End Region

End Class
