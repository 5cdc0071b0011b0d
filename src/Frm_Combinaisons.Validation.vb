Imports LorlaZo.Mod_Declarations

Partial Public Class Frm_Combinaisons
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only if every field of every checked combination passes GestionErreurTextBox.
    ''' The result starts at True and each field's bRes is ANDed into it, so one failure makes it
    ''' False for good. For example, a valid GG followed by an invalid GQ1 turns the result False
    ''' after the second call, and a valid GQ2 cannot restore it. Each field is checked in its own
    ''' statement, so every field is still checked after a failure and every error provider gets
    ''' updated. Fields of unchecked combinations are never read, so they may hold any text.
    ''' </summary>
    Private Function ValideSaisie() As Boolean
        Dim bRes As Boolean
        ValideSaisie = True
        Dim sngErr As Single

        ' Contrôle de la saisie

        If chk_ELUCombinaison05.Checked Then ' on vérifie les champs uniquement si la combi est sélectionnée
            ' Every field is checked with the same numeric arguments; only the box, its error
            ' provider and the label a, b or c change. bRes is overwritten on each call, so it
            ' must be folded into the result right after each one. sngErr is filled but never
            ' read.
            GestionErreurTextBox(txt_ELU05_GG, Err_GGELU05, -2, True, 2, True, 1, bRes, "a", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
            GestionErreurTextBox(txt_ELU05_GQ1, Err_GQ1ELU05, -2, True, 2, True, 1, bRes, "b", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
            GestionErreurTextBox(txt_ELU05_GQ2, Err_GQ2ELU05, -2, True, 2, True, 1, bRes, "c", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
        End If
        If chk_ELUCombinaison06.Checked Then ' on vérifie les champs uniquement si la combi est sélectionnée
            GestionErreurTextBox(txt_ELU06_GG, Err_GGELU06, -2, True, 2, True, 1, bRes, "a", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
            GestionErreurTextBox(txt_ELU06_GQ1, Err_GQ1ELU06, -2, True, 2, True, 1, bRes, "b", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
            GestionErreurTextBox(txt_ELU06_GQ2, Err_GQ2ELU06, -2, True, 2, True, 1, bRes, "c", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
        End If
        If chk_ELSCombinaison05.Checked Then ' on vérifie les champs uniquement si la combi est sélectionnée
            GestionErreurTextBox(txt_ELS05_GG, Err_GGELS05, -2, True, 2, True, 1, bRes, "a", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
            GestionErreurTextBox(txt_ELS05_GQ1, Err_GQ1ELS05, -2, True, 2, True, 1, bRes, "b", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
            GestionErreurTextBox(txt_ELS05_GQ2, Err_GQ2ELS05, -2, True, 2, True, 1, bRes, "c", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
        End If
        If chk_ELSCombinaison06.Checked Then ' on vérifie les champs uniquement si la combi est sélectionnée
            GestionErreurTextBox(txt_ELS06_GG, Err_GGELS06, -2, True, 2, True, 1, bRes, "a", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
            GestionErreurTextBox(txt_ELS06_GQ1, Err_GQ1ELS06, -2, True, 2, True, 1, bRes, "b", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
            GestionErreurTextBox(txt_ELS06_GQ2, Err_GQ2ELS06, -2, True, 2, True, 1, bRes, "c", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
        End If
        If chk_FeuCombinaison04.Checked Then ' on vérifie les champs uniquement si la combi est sélectionnée
            GestionErreurTextBox(txt_Feu04_GG, Err_GGFeu04, -2, True, 2, True, 1, bRes, "a", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
            GestionErreurTextBox(txt_Feu04_GQ1, Err_GQ1Feu04, -2, True, 2, True, 1, bRes, "b", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
            GestionErreurTextBox(txt_Feu04_GQ2, Err_GQ2Feu04, -2, True, 2, True, 1, bRes, "c", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
        End If
        If chk_FeuCombinaison05.Checked Then ' on vérifie les champs uniquement si la combi est sélectionnée
            GestionErreurTextBox(txt_Feu05_GG, Err_GGFeu05, -2, True, 2, True, 1, bRes, "a", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
            GestionErreurTextBox(txt_Feu05_GQ1, Err_GQ1Feu05, -2, True, 2, True, 1, bRes, "b", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
            GestionErreurTextBox(txt_Feu05_GQ2, Err_GQ2Feu05, -2, True, 2, True, 1, bRes, "c", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
        End If

        ' Construction fields are checked only when construction stages are active and their
        ' combination is ticked; otherwise those boxes are never validated.
        If lConstruction And chk_CombiELSConstruction02.Checked Then
            GestionErreurTextBox(txt_ConstructionELSGG, Err_GGELCS, -2, True, 2, True, 1, bRes, "a", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
            GestionErreurTextBox(txt_ConstructionELSGQC, Err_GQCELCS, -2, True, 2, True, 1, bRes, "b", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
        End If
        If lConstruction And chk_CombiELUConstruction02.Checked Then
            GestionErreurTextBox(txt_ConstructionELUGG, Err_GGELCU, -2, True, 2, True, 1, bRes, "a", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
            GestionErreurTextBox(txt_ConstructionELUGQC, Err_GQCELCU, -2, True, 2, True, 1, bRes, "b", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sngErr)
            ValideSaisie = ValideSaisie And bRes
        End If
    End Function

    ''' <summary>
    ''' Writes the form's selections and coefficients into the current beam,
    ''' tabPoutres(iPoutreEnCours). Each value is compared with the beam's value before it is
    ''' overwritten, so lModif records whether anything really changed. It reads only the lSelect
    ''' and CoefComb fields, not the controls, so those fields must already hold the user's choices
    ''' when it runs.
    ''' </summary>
    Private Sub TransfertSaisie()
        Dim i, j As Integer
        ' Collects changes from every section so EstModifiee is called at most once, and not at
        ' all when nothing differs.
        Dim lModif As Boolean = False

        ' Every selection flag is copied, ticked or not, so clearing a box on the form also clears
        ' it on the beam.
        For i = 0 To 5
            If lSelectELU(i) <> tabPoutres(iPoutreEnCours).lCombELURules(i) Then
                lModif = True
            End If
            tabPoutres(iPoutreEnCours).lCombELURules(i) = lSelectELU(i)
        Next

        ' Coefficients are copied only for selected user-defined combinations, so an unticked one
        ' keeps the beam's earlier coefficients. For example, with index 4 selected,
        ' CoefCombELU(0) items 0 to 3 overwrite beam CoefCombELU(4) items 0 to 3.
        For i = 0 To 1
            If lSelectELU(i + 4) Then
                For j = 0 To 3
                    ' The comparison is exact Double inequality, so any difference at all, however
                    ' small, counts as a change.
                    If tabPoutres(iPoutreEnCours).CoefCombELU(i + 4)(j) <> CoefCombELU(i).Item(j) Then
                        lModif = True
                    End If
                    tabPoutres(iPoutreEnCours).CoefCombELU(i + 4)(j) = CoefCombELU(i).Item(j)
                Next
            End If
        Next

        ' Service combinations follow the same two steps as ultimate ones: all six flags first,
        ' then coefficients for indices 4 and 5 from lists 0 and 1.
        For i = 0 To 5
            If lSelectELS(i) <> tabPoutres(iPoutreEnCours).lCombELSRules(i) Then
                lModif = True
            End If
            tabPoutres(iPoutreEnCours).lCombELSRules(i) = lSelectELS(i)
        Next
        For i = 0 To 1
            If lSelectELS(i + 4) Then
                For j = 0 To 3
                    If tabPoutres(iPoutreEnCours).CoefCombELS(i + 4)(j) <> CoefCombELS(i).Item(j) Then
                        lModif = True
                    End If
                    tabPoutres(iPoutreEnCours).CoefCombELS(i + 4)(j) = CoefCombELS(i).Item(j)
                Next
            End If
        Next
        ' Fire has five flags, indices 0 to 4, and its two editable combinations sit at 3 and 4,
        ' hence the offset i + 3.
        For i = 0 To 4
            If lSelectFeu(i) <> tabPoutres(iPoutreEnCours).lCombFeuRules(i) Then
                lModif = True
            End If
            tabPoutres(iPoutreEnCours).lCombFeuRules(i) = lSelectFeu(i)
        Next
        For i = 0 To 1
            If lSelectFeu(i + 3) Then
                For j = 0 To 3
                    If tabPoutres(iPoutreEnCours).CoefCombFeu(i + 3)(j) <> CoefCombFeu(i).Item(j) Then
                        lModif = True
                    End If
                    tabPoutres(iPoutreEnCours).CoefCombFeu(i + 3)(j) = CoefCombFeu(i).Item(j)
                Next
            End If
        Next

        ' Without construction stages, the beam's construction arrays are neither read nor written
        ' here.
        If lConstruction Then
            For i = 0 To 1
                If lSelectELCU(i) <> tabPoutres(iPoutreEnCours).lCombELCURules(i) Then
                    lModif = True
                End If
                tabPoutres(iPoutreEnCours).lCombELCURules(i) = lSelectELCU(i)
            Next
            ' Only combination 1 has editable factors, and only its items 3 and 4 are exchanged;
            ' items 0 to 2 of the beam's list stay as they were.
            If lSelectELCU(1) Then
                For j = 3 To 4
                    If tabPoutres(iPoutreEnCours).CoefCombELCU(1)(j) <> CoefCombELCU.Item(j) Then
                        lModif = True
                    End If
                    tabPoutres(iPoutreEnCours).CoefCombELCU(1)(j) = CoefCombELCU.Item(j)
                Next
            End If
            For i = 0 To 1
                If lSelectELCS(i) <> tabPoutres(iPoutreEnCours).lCombELCSRules(i) Then
                    lModif = True
                End If
                tabPoutres(iPoutreEnCours).lCombELCSRules(i) = lSelectELCS(i)
            Next
            ' Same rule for construction service: items 3 and 4 of beam combination 1, only when
            ' it is selected.
            If lSelectELCS(1) Then
                For j = 3 To 4
                    If tabPoutres(iPoutreEnCours).CoefCombELCS(1)(j) <> CoefCombELCS.Item(j) Then
                        lModif = True
                    End If
                    tabPoutres(iPoutreEnCours).CoefCombELCS(1)(j) = CoefCombELCS.Item(j)
                Next
            End If
        End If

        ' on indique que la poutre a été modifiée
        If lModif Then
            ' Called only when at least one flag or coefficient really differed from the beam.
            tabPoutres(iPoutreEnCours).EstModifiee()
        End If

    End Sub

    ''' <summary>
    ''' Steps back to the partial coefficients window. The handler neither validates nor transfers,
    ''' so only what TransfertSaisie has already written is on the beam. It just sets iComWnd for
    ''' whatever opens the next window, records the tab and closes.
    ''' </summary>
    Private Sub cmd_Precedent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Precedent.Click
        iComWnd = Enu_Fenetre.CoefficientsPartiels
        ' The open tab is stored in LastIndexWindow.Combinaisons, where other code can read it.
        LastIndexWindow.Combinaisons = TabControl1.SelectedIndex
        ' Graphic resources are released before Close, the same way in both exit handlers.
        LibereOutilsGraphique()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same exit path as going back, but iComWnd is set to Annuler. Nothing is transferred here, so
    ''' the beam keeps its earlier combinations unless TransfertSaisie ran before.
    ''' </summary>
    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        iComWnd = Enu_Fenetre.Annuler
        LastIndexWindow.Combinaisons = TabControl1.SelectedIndex
        LibereOutilsGraphique()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The first four ultimate combinations are drawn by DrawEquation with their selection flag and
    ''' a formula number from 1 to 4, sized to the picture box's client area.
    ''' </summary>
    Private Sub img_ELU_Eq01_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_ELU_Eq01.Paint
        DrawEquation(e.Graphics, lSelectELU(0), 1, img_ELU_Eq01.ClientRectangle.Width, img_ELU_Eq01.ClientRectangle.Height)
    End Sub
    Private Sub img_ELU_Eq02_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_ELU_Eq02.Paint
        DrawEquation(e.Graphics, lSelectELU(1), 2, img_ELU_Eq02.ClientRectangle.Width, img_ELU_Eq02.ClientRectangle.Height)
    End Sub
    Private Sub img_ELU_Eq03_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_ELU_Eq03.Paint
        DrawEquation(e.Graphics, lSelectELU(2), 3, img_ELU_Eq03.ClientRectangle.Width, img_ELU_Eq03.ClientRectangle.Height)
    End Sub
    Private Sub img_ELU_Eq04_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_ELU_Eq04.Paint
        DrawEquation(e.Graphics, lSelectELU(3), 4, img_ELU_Eq04.ClientRectangle.Width, img_ELU_Eq04.ClientRectangle.Height)
    End Sub
    ''' <summary>
    ''' The two user-defined combinations call DrawFond with only the selection flag and size, no
    ''' formula number.
    ''' </summary>
    Private Sub img_ELU_Eq05_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_ELU_Eq05.Paint
        DrawFond(e.Graphics, lSelectELU(4), img_ELU_Eq05.ClientRectangle.Width, img_ELU_Eq05.ClientRectangle.Height)
    End Sub
    Private Sub img_ELU_Eq06_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_ELU_Eq06.Paint
        DrawFond(e.Graphics, lSelectELU(5), img_ELU_Eq06.ClientRectangle.Width, img_ELU_Eq06.ClientRectangle.Height)
    End Sub

End Class
