Partial Public Class Frm_Combinaisons
    Inherits System.Windows.Forms.Form

#Region "Déclarations "

#End Region

#Region "Initialisation Screen "
    ''' <summary>
    ''' Copies the current beam's combination flags and factors into this form's fields and
    ''' controls, removing tabs that do not apply. The beam is only read here. The fields must be
    ''' allocated and tabPoutres(iPoutreEnCours) set before this runs.
    ''' </summary>
    Private Sub InitialisationFenetre()
        ' Applied through Format with the current culture, so a factor of 1.5 shows as "1.50", or
        ' "1,50" under a culture with a comma separator.
        Dim myFormat As String = "0.00"
        lBuild = True

        Dim i As Integer
        Dim j As Integer
        Dim lPouMixte As Boolean = tabPoutres(iPoutreEnCours).EstPoutreMixte

        Me.Icon = Frm_LorlaZo.Icon
        ' iComWnd must be read before the next line overwrites it, otherwise wizard mode would
        ' never be detected.
        lWizard = (iComWnd <> Enu_Fenetre.Nulle)
        ' Stays Annuler unless cmd_Valider_Click replaces it, so closing the dialog any other way
        ' leaves this value for the caller.
        iComWnd = Enu_Fenetre.Annuler
        cmd_Precedent.Visible = lWizard

        HelpProvider.HelpNamespace = FileACB.Help

        ' Hidden first and made visible again further down only when lConstruction is True.
        Grp_ConstructionELS.Visible = False
        ' Removing pages shifts the indices of the pages after them. The saved tab index restored
        ' at the end therefore counts only the pages that remain.
        If Not tabPoutres(iPoutreEnCours).CalculAuFeuPossible() Then TabControl1.TabPages.Remove(Tab_Feu)
        If Not lPouMixte Then TabControl1.TabPages.Remove(Tab_ELC)

        FontNormal = New Font(chk_ELUCombinaison01.Font.Name, 8)
        FontIndice = New Font(chk_ELUCombinaison01.Font.Name, 7)
        FontSymbol = New Font("Symbol", 9)

        MyBrush = New SolidBrush(Color.Black)
        MyBrushBlue = New SolidBrush(Color.Blue)
        MyBrushFond = New SolidBrush(ColorSelect)
        ' Must run before MyBrushNoFond is built from it; otherwise that brush would use the
        ' colour's default value.
        ColorUnSelect = Tab_ELU.BackColor
        MyBrushNoFond = New SolidBrush(ColorUnSelect)
        MyBrushUnSelected = New SolidBrush(ColorFontUnSelected)
        ' For example, a mixte beam with Dalle.lEtaiement = True gives False here, which hides
        ' both construction groups and shows grp_AnnonceNonMixte instead.
        lConstruction = lPouMixte And Not tabPoutres(iPoutreEnCours).Dalle.lEtaiement

        ' Both limit states use six flags, so they share one loop. The beam's lCombELURules and
        ' lCombELSRules must have at least six entries.
        For i = 0 To 5
            lSelectELU(i) = tabPoutres(iPoutreEnCours).lCombELURules(i)
            lSelectELS(i) = tabPoutres(iPoutreEnCours).lCombELSRules(i)
        Next
        For i = 0 To 4
            lSelectFeu(i) = tabPoutres(iPoutreEnCours).lCombFeuRules(i)
        Next
        For i = 0 To 1
            lSelectELCU(i) = tabPoutres(iPoutreEnCours).lCombELCURules(i)
            lSelectELCS(i) = tabPoutres(iPoutreEnCours).lCombELCSRules(i)
        Next

        'Définition des étiquettes sur les chargements
        etq_ELU05_G.Text = tabPoutres(iPoutreEnCours).Chargements.Item(0).Symbole & " +"
        ' Chargements entries 0, 1 and 2 label the G, Q1 and Q2 terms. The " +" suffix joins the
        ' terms into a sum, with no suffix on the last one.
        etq_ELU05_Q1.Text = tabPoutres(iPoutreEnCours).Chargements.Item(1).Symbole & " +"
        etq_ELU05_Q2.Text = tabPoutres(iPoutreEnCours).Chargements.Item(2).Symbole
        etq_ELU06_G.Text = tabPoutres(iPoutreEnCours).Chargements.Item(0).Symbole & " +"
        etq_ELU06_Q1.Text = tabPoutres(iPoutreEnCours).Chargements.Item(1).Symbole & " +"
        etq_ELU06_Q2.Text = tabPoutres(iPoutreEnCours).Chargements.Item(2).Symbole

        etq_ELS05_G.Text = tabPoutres(iPoutreEnCours).Chargements.Item(0).Symbole & " +"
        etq_ELS05_Q1.Text = tabPoutres(iPoutreEnCours).Chargements.Item(1).Symbole & " +"
        etq_ELS05_Q2.Text = tabPoutres(iPoutreEnCours).Chargements.Item(2).Symbole
        etq_ELS06_G.Text = tabPoutres(iPoutreEnCours).Chargements.Item(0).Symbole & " +"
        etq_ELS06_Q1.Text = tabPoutres(iPoutreEnCours).Chargements.Item(1).Symbole & " +"
        etq_ELS06_Q2.Text = tabPoutres(iPoutreEnCours).Chargements.Item(2).Symbole

        etq_Feu04_G.Text = tabPoutres(iPoutreEnCours).Chargements.Item(0).Symbole & " +"
        etq_Feu04_Q1.Text = tabPoutres(iPoutreEnCours).Chargements.Item(1).Symbole & " +"
        etq_Feu04_Q2.Text = tabPoutres(iPoutreEnCours).Chargements.Item(2).Symbole
        etq_Feu05_G.Text = tabPoutres(iPoutreEnCours).Chargements.Item(0).Symbole & " +"
        etq_Feu05_Q1.Text = tabPoutres(iPoutreEnCours).Chargements.Item(1).Symbole & " +"
        etq_Feu05_Q2.Text = tabPoutres(iPoutreEnCours).Chargements.Item(2).Symbole

        ' These run whether or not lConstruction is set, so Chargements needs at least four
        ' entries for every beam opened here.
        etq_ELCU02_G.Text = tabPoutres(iPoutreEnCours).Chargements.Item(0).Symbole & " +"
        etq_ELCU02_QC.Text = tabPoutres(iPoutreEnCours).Chargements.Item(3).Symbole
        etq_ELCS02_G.Text = tabPoutres(iPoutreEnCours).Chargements.Item(0).Symbole & " +"
        etq_ELCS02_QC.Text = tabPoutres(iPoutreEnCours).Chargements.Item(3).Symbole

        'Combinaison ELU
        chk_ELUCombinaison01.Checked = lSelectELU(0)
        chk_ELUCombinaison02.Checked = lSelectELU(1)
        chk_ELUCombinaison03.Checked = lSelectELU(2)
        chk_ELUCombinaison04.Checked = lSelectELU(3)
        chk_ELUCombinaison05.Checked = lSelectELU(4)
        chk_ELUCombinaison06.Checked = lSelectELU(5)

        ' GetUpperBound sets how many combinations are copied. The offset i + 4 maps local 0 to
        ' beam combination 4 and local 1 to beam combination 5, and every load j gets its own
        ' factor.
        For i = 0 To CoefCombELU.GetUpperBound(0)
            CoefCombELU(i) = New List(Of Double)
            For j = 0 To tabPoutres(iPoutreEnCours).Chargements.Count - 1
                CoefCombELU(i).Add(tabPoutres(iPoutreEnCours).CoefCombELU(i + 4)(j))
            Next
        Next

        ' Only the first three factors (G, Q1, Q2) are editable. Factors for any further loads are
        ' copied and kept but never shown.
        txt_ELU05_GG.Text = Format(CoefCombELU(0)(0), myFormat)
        txt_ELU05_GQ1.Text = Format(CoefCombELU(0)(1), myFormat)
        txt_ELU05_GQ2.Text = Format(CoefCombELU(0)(2), myFormat)
        txt_ELU06_GG.Text = Format(CoefCombELU(1)(0), myFormat)
        txt_ELU06_GQ1.Text = Format(CoefCombELU(1)(1), myFormat)
        txt_ELU06_GQ2.Text = Format(CoefCombELU(1)(2), myFormat)

        ' Called with the flag at index 4 for combination 05 and index 5 for 06, together with
        ' that combination's three text boxes and labels.
        MAJ_TextBoxesSelected(lSelectELU(4), txt_ELU05_GG, txt_ELU05_GQ1, txt_ELU05_GQ2, etq_ELU05_G, etq_ELU05_Q1, etq_ELU05_Q2)
        MAJ_TextBoxesSelected(lSelectELU(5), txt_ELU06_GG, txt_ELU06_GQ1, txt_ELU06_GQ2, etq_ELU06_G, etq_ELU06_Q1, etq_ELU06_Q2)

        'Combinaison ELS
        chk_ELSCombinaison01.Checked = lSelectELS(0)
        chk_ELSCombinaison02.Checked = lSelectELS(1)
        chk_ELSCombinaison03.Checked = lSelectELS(2)
        chk_ELSCombinaison04.Checked = lSelectELS(3)
        chk_ELSCombinaison05.Checked = lSelectELS(4)
        chk_ELSCombinaison06.Checked = lSelectELS(5)

        For i = 0 To CoefCombELS.GetUpperBound(0)
            CoefCombELS(i) = New List(Of Double)
            For j = 0 To tabPoutres(iPoutreEnCours).Chargements.Count - 1
                CoefCombELS(i).Add(tabPoutres(iPoutreEnCours).CoefCombELS(i + 4)(j))
            Next
        Next

        txt_ELS05_GG.Text = Format(CoefCombELS(0)(0), myFormat)
        txt_ELS05_GQ1.Text = Format(CoefCombELS(0)(1), myFormat)
        txt_ELS05_GQ2.Text = Format(CoefCombELS(0)(2), myFormat)
        txt_ELS06_GG.Text = Format(CoefCombELS(1)(0), myFormat)
        txt_ELS06_GQ1.Text = Format(CoefCombELS(1)(1), myFormat)
        txt_ELS06_GQ2.Text = Format(CoefCombELS(1)(2), myFormat)

        MAJ_TextBoxesSelected(lSelectELS(4), txt_ELS05_GG, txt_ELS05_GQ1, txt_ELS05_GQ2, etq_ELS05_G, etq_ELS05_Q1, etq_ELS05_Q2)
        MAJ_TextBoxesSelected(lSelectELS(5), txt_ELS06_GG, txt_ELS06_GQ1, txt_ELS06_GQ2, etq_ELS06_G, etq_ELS06_Q1, etq_ELS06_Q2)

        'Combinaison Feu
        chk_FeuCombinaison01.Checked = lSelectFeu(0)
        chk_FeuCombinaison02.Checked = lSelectFeu(1)
        chk_FeuCombinaison03.Checked = lSelectFeu(2)
        chk_FeuCombinaison04.Checked = lSelectFeu(3)
        chk_FeuCombinaison05.Checked = lSelectFeu(4)

        ' The fire offset is 3, not 4: local 0 is beam combination 3 (check box 04) and local 1 is
        ' beam combination 4 (check box 05).
        For i = 0 To CoefCombFeu.GetUpperBound(0)
            CoefCombFeu(i) = New List(Of Double)
            For j = 0 To tabPoutres(iPoutreEnCours).Chargements.Count - 1
                CoefCombFeu(i).Add(tabPoutres(iPoutreEnCours).CoefCombFeu(i + 3)(j))
            Next
        Next

        txt_Feu04_GG.Text = Format(CoefCombFeu(0)(0), myFormat)
        txt_Feu04_GQ1.Text = Format(CoefCombFeu(0)(1), myFormat)
        txt_Feu04_GQ2.Text = Format(CoefCombFeu(0)(2), myFormat)
        txt_Feu05_GG.Text = Format(CoefCombFeu(1)(0), myFormat)
        txt_Feu05_GQ1.Text = Format(CoefCombFeu(1)(1), myFormat)
        txt_Feu05_GQ2.Text = Format(CoefCombFeu(1)(2), myFormat)

        ' Fire flags 3 and 4 go with check boxes 04 and 05, the only fire combinations with
        ' editable factors.
        MAJ_TextBoxesSelected(lSelectFeu(3), txt_Feu04_GG, txt_Feu04_GQ1, txt_Feu04_GQ2, etq_Feu04_G, etq_Feu04_Q1, etq_Feu04_Q2)
        MAJ_TextBoxesSelected(lSelectFeu(4), txt_Feu05_GG, txt_Feu05_GQ1, txt_Feu05_GQ2, etq_Feu05_G, etq_Feu05_Q1, etq_Feu05_Q2)

        'Combinaison ELC
        grp_AnnonceNonMixte.Visible = Not lConstruction
        Grp_ConstructionELS.Visible = lConstruction
        Grp_ConstructionELU.Visible = lConstruction
        If lConstruction Then
            chk_CombiELUConstruction01.Checked = lSelectELCU(0)
            chk_CombiELUConstruction02.Checked = lSelectELCU(1)
            chk_CombiELSConstruction01.Checked = lSelectELCS(0)
            chk_CombiELSConstruction02.Checked = lSelectELCS(1)

            ' New lists are built only in this branch. When lConstruction is False, CoefCombELCU
            ' and CoefCombELCS keep whatever value they had before.
            CoefCombELCU = New List(Of Double)
            For j = 0 To tabPoutres(iPoutreEnCours).Chargements.Count - 1
                CoefCombELCU.Add(tabPoutres(iPoutreEnCours).CoefCombELCU(1)(j))
            Next

            CoefCombELCS = New List(Of Double)
            For j = 0 To tabPoutres(iPoutreEnCours).Chargements.Count - 1
                CoefCombELCS.Add(tabPoutres(iPoutreEnCours).CoefCombELCS(1)(j))
            Next

            ' The G box shows list element 4 and the QC box element 3, so a construction beam's
            ' Chargements must have at least five entries.
            txt_ConstructionELSGG.Text = Format(CoefCombELCS(4), myFormat)
            txt_ConstructionELSGQC.Text = Format(CoefCombELCS(3), myFormat)
            txt_ConstructionELUGG.Text = Format(CoefCombELCU(4), myFormat)
            txt_ConstructionELUGQC.Text = Format(CoefCombELCU(3), myFormat)

            ' Only two factors are editable here, so the QC box and label are passed twice to fill
            ' the three-term parameter list.
            MAJ_TextBoxesSelected(lSelectELCS(1), txt_ConstructionELSGG, txt_ConstructionELSGQC, txt_ConstructionELSGQC, etq_ELCS02_G, etq_ELCS02_QC, etq_ELCS02_QC)
            MAJ_TextBoxesSelected(lSelectELCU(1), txt_ConstructionELUGG, txt_ConstructionELUGQC, txt_ConstructionELUGQC, etq_ELCU02_G, etq_ELCU02_QC, etq_ELCU02_QC)
        End If

        'Erreur Provider
        PrepareErreurTextBox(Err_GGELU05, txt_ELU05_GG, False)
        PrepareErreurTextBox(Err_GQ1ELU05, txt_ELU05_GQ1, False)
        PrepareErreurTextBox(Err_GQ2ELU05, txt_ELU05_GQ2, False)
        PrepareErreurTextBox(Err_GGELU06, txt_ELU06_GG, False)
        PrepareErreurTextBox(Err_GQ1ELU06, txt_ELU06_GQ1, False)
        PrepareErreurTextBox(Err_GQ2ELU06, txt_ELU06_GQ2, False)

        PrepareErreurTextBox(Err_GGELS05, txt_ELS05_GG, False)
        PrepareErreurTextBox(Err_GQ1ELS05, txt_ELS05_GQ1, False)
        PrepareErreurTextBox(Err_GQ2ELS05, txt_ELS05_GQ2, False)
        PrepareErreurTextBox(Err_GGELS06, txt_ELS06_GG, False)
        PrepareErreurTextBox(Err_GQ1ELS06, txt_ELS06_GQ1, False)
        PrepareErreurTextBox(Err_GQ2ELS06, txt_ELS06_GQ2, False)

        PrepareErreurTextBox(Err_GGFeu04, txt_Feu04_GG, False)
        PrepareErreurTextBox(Err_GQ1Feu04, txt_Feu04_GQ1, False)
        PrepareErreurTextBox(Err_GQ2Feu04, txt_Feu04_GQ2, False)
        PrepareErreurTextBox(Err_GGFeu05, txt_Feu05_GG, False)
        PrepareErreurTextBox(Err_GQ1Feu05, txt_Feu05_GQ1, False)
        PrepareErreurTextBox(Err_GQ2Feu05, txt_Feu05_GQ2, False)

        ' Construction boxes get providers only when they were filled above.
        If lConstruction Then
            PrepareErreurTextBox(Err_GGELCU, txt_ConstructionELUGG, False)
            PrepareErreurTextBox(Err_GQCELCU, txt_ConstructionELUGQC, False)
            PrepareErreurTextBox(Err_GGELCS, txt_ConstructionELSGG, False)
            PrepareErreurTextBox(Err_GQCELCS, txt_ConstructionELSGQC, False)
        End If

        ' Restores the tab chosen when the dialog was last validated. The index counts the pages
        ' left after the removals above.
        TabControl1.SelectedIndex = LastIndexWindow.Combinaisons
        ' Cleared only after every control has been filled, including the tab selection.
        lBuild = False
    End Sub

    ''' <summary>
    ''' cmd_Valider_Click calls this just before closing. After it runs, none of these fonts or
    ''' brushes may be used again.
    ''' </summary>
    Private Sub LibereOutilsGraphique()
        FontNormal.Dispose()
        FontIndice.Dispose()
        FontSymbol.Dispose()
        MyBrush.Dispose()
        MyBrushBlue.Dispose()
        MyBrushFond.Dispose()
        MyBrushNoFond.Dispose()
        MyBrushUnSelected.Dispose()
        BrushBlue.Dispose()
        BrushBlack.Dispose()
    End Sub
#End Region

#Region "Click boutons "
    ''' <summary>
    ''' Order matters: nothing is written to the beam unless ValideSaisie succeeds. If it fails, the
    ''' dialog stays open with iComWnd still Annuler and the graphics objects still alive. On
    ''' success, TransfertSaisie runs before the close and the release of the fonts and brushes.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_Valider.Click
        If ValideSaisie() Then
            TransfertSaisie()

            ' In wizard mode the next window is VibrationsHivoss; otherwise Nulle reports a plain
            ' validation.
            If lWizard Then iComWnd = Enu_Fenetre.VibrationsHivoss Else iComWnd = Enu_Fenetre.Nulle
            ' Saved so that the next InitialisationFenetre reopens on the same tab.
            LastIndexWindow.Combinaisons = TabControl1.SelectedIndex

            LibereOutilsGraphique()
            Me.Close()
        End If
    End Sub
#End Region

End Class
