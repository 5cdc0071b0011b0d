''' <summary>
''' Window that lists every steel deck profile held in ListeBac. Grid row order matches list order.
''' Column 0 of each row holds the profile's 1-based position, and every handler turns it back into
''' a list index by subtracting 1. Only profiles flagged lCustom can be edited, deleted or written
''' out by SaveBase.
''' </summary>
Public Class Frm_EditBacAcier
    ''' <summary>
    ''' Holds both standard and custom profiles, filled by GetDataBaseBacs when the window opens.
    ''' Each profile's index here is the key that the grid's first column refers to, so adding or
    ''' removing entries must keep grid numbering and list order aligned.
    ''' </summary>
    Public ListeBac As New List(Of Cls_Bac)
    ''' <summary>
    ''' Index of the first data column, the label column, right after the index column.
    ''' AjouteBacDansGrille places every value at an offset from it.
    ''' </summary>
    Private Const FIRSTCOL As Integer = 1
    Private IndBac As Integer
    ''' <summary>
    ''' List index of the profile shown in the drawing panel, taken from the selected row's number
    ''' minus 1; -1 means none.
    ''' </summary>
    Private KeyBac As Integer = -1
    ''' <summary>
    ''' Shared with the add/edit dialog: -1 asks for a new profile, any other value is the list
    ''' index of the profile being edited. After a successful new-profile dialog, MenuNouveau_Click
    ''' uses it as the index of the added profile, so the dialog must leave it pointing at the added
    ''' entry.
    ''' </summary>
    Public KeyMode As Integer = -1
    ''' <summary>
    ''' Set when the list differs from the saved file. It enables the save button and makes closing
    ''' ask whether to save; SaveBase clears it.
    ''' </summary>
    Private lModif As Boolean = False
    ' Message
    Private strSupprimeTous As String
    Private strConfirmerSuppression As String
    Private strSaveBase As String
    Private strConfirmSortie As String
    Private strSaveModif As String
    'Variables modes
    Private ColorBCustom As Color = LightGreenAM
    Private ColorBFixe As Color = PaleGrayAM
    ''' <summary>
    ''' True while the grid is being filled, so that selection events raised by adding rows are
    ''' ignored by Grid_Sheets_SelectionChanged.
    ''' </summary>
    Private lBuild As Boolean
    '-------------------------------------------------------------------------------------------------
    Private Sub Frm_EditBacAcier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Texts are loaded before the grid is built, so the unit suffixes in the column headers
        ' are in place when rows are added.
        GestionLangue()
        InitialisationFenetre()
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub GestionLangue()
        ' Declaration des variables
        Dim TabChamps As Dictionary(Of String, String)
        ' Reads the language block "#FRMEDITSHEETS" from the language file into TabChamps as
        ' key/text pairs.
        Dim FichierLangue As New cls_LinesOfFile(FileACB.Langue, "#FRMEDITSHEETS")

        ' Mise à vide des Object Langue
        TabChamps = New Dictionary(Of String, String)

        ' Creation des labels
        Call FichierLangue.CreationBloc(TabChamps)

        With TabChamps
            ' Dictionary.Item throws on a missing key. Every assignment after the first missing
            ' key is then skipped, and the error is reported under this form's name.
            Try
                ' Form
                Me.Text = .Item("TITLE")
                cmd_Valider.Text = .Item("OK")
                cmd_Valider.Text = .Item("CLOSE")
                cmd_Annuler.Text = .Item("CANCEL")
                MenuNouveau.ToolTipText = .Item("TTMNUNEW")
                MenuModifier.ToolTipText = .Item("TTMNUMODIFY")
                MenuSupprimer.ToolTipText = .Item("TTMNUDELETE")
                MenuEnregistrerBase.ToolTipText = .Item("TTMNUSAVE")

                ' Grille
                Col_Ind.HeaderText = "i"
                Col_Label.HeaderText = .Item("LABEL")
                ' Length headers carry the unit chosen in the options, because GetStringNoUnit
                ' writes cell values in that unit without a suffix. M keeps a fixed daN/m2 header
                ' because its values are shown as stored.
                Col_b1.HeaderText = "b1 (" & tabUnitLongueur(indUnitDimensions) & ")"
                Col_b2.HeaderText = "b2 (" & tabUnitLongueur(indUnitDimensions) & ")"
                Col_E.HeaderText = "e (" & tabUnitLongueur(indUnitDimensions) & ")"
                Col_H.HeaderText = "h (" & tabUnitLongueur(indUnitDimensions) & ")"
                Col_hpg.HeaderText = "hpg (" & tabUnitLongueur(indUnitDimensions) & ")"
                Col_T.HeaderText = "t (" & tabUnitLongueur(indUnitDimensions) & ")"
                Col_M.HeaderText = "M (daN/m2)"
                Col_Fy.HeaderText = "fy (" & tabUnitPression(indUnitPression) & ")"
                Col_Ind.HeaderCell.ToolTipText = .Item("INDICE")
                Col_Label.HeaderCell.ToolTipText = .Item("LABEL")
                Col_b1.HeaderCell.ToolTipText = .Item("DIMENSION") & " b1"
                Col_b2.HeaderCell.ToolTipText = .Item("DIMENSION") & " b2"
                Col_E.HeaderCell.ToolTipText = .Item("DIMENSION") & " e"
                Col_H.HeaderCell.ToolTipText = .Item("HEIGHT")
                Col_hpg.HeaderCell.ToolTipText = .Item("HEIGHTPG")
                Col_T.HeaderCell.ToolTipText = .Item("THICKNESS")
                Col_M.HeaderCell.ToolTipText = .Item("M")
                Col_Fy.HeaderCell.ToolTipText = .Item("YIELD")

                ' Messages
                strSupprimeTous = .Item("DELETEALL")
                strConfirmerSuppression = .Item("CONFIRM")
                strSaveBase = .Item("SAVEBASE")
                strConfirmSortie = .Item("CONFIRMOK")
                strSaveModif = .Item("SAVEMODIF")

            Catch ex As Exception
                Call GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
            End Try
        End With
    End Sub

    '-------------------------------------------------------------------------------------------------
    Private Sub InitialisationFenetre()
        ' Zero-based index of the row selected after filling, used to set which toolbar buttons
        ' are active.
        Dim Compteur As Integer
        'evite declenchement du changement de row quand clic sur une cellule
        lBuild = True

        '- Initialisation de la fenetre ----------------------------------------------------------- 
        Me.Icon = Frm_LorlaZo.Icon
        HelpProvider1.HelpNamespace = FileACB.Help

        ' Gestion du menu editer
        MenuEnregistrerBase.Enabled = lModif

        '- Initialisation de la grille ------------------------------------------------------------
        Call PrepareGrille()

        '- Chargement des bacs dans Listebac
        Call GetDataBaseBacs(ListeBac)

        '- affichage des bacs 
        Call AfficherBacsDansGrille()

        '- Repositionne le bouton Valider sous la barre d'outils
        cmd_Annuler.Visible = False
        ' With Cancel hidden, the Valider button takes its place at the bottom right and acts as
        ' the only close button.
        cmd_Valider.Left = cmd_Annuler.Left

        '- Mise à jour de la barre d'outils
        Compteur = CInt(Grid_Sheets.Rows(Grid_Sheets.SelectedCells.Item(0).RowIndex).Cells(Col_Ind.Index).Value) - 1
        Call MAJ_BarreOutils(Compteur)
        ' Selection events are listened to again only after the grid, KeyBac and toolbar are all
        ' consistent.
        lBuild = False
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub AfficherBacsDansGrille()
        Dim i As Integer
        Dim CompteurBacs As Integer = 0
        '-
        Grid_Sheets.Rows.Clear()
        '-
        For i = 0 To ListeBac.Count - 1
            Call AjouteBacDansGrille(i, False)
        Next i

        ' Recupere la key de la row selectionnee (c'est la key qui defini qui l'on doit actionner a partir de la grille....
        KeyBac = CInt(Grid_Sheets.Rows(Grid_Sheets.SelectedCells.Item(0).RowIndex).Cells(Col_Ind.Index).Value) - 1
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub AjouteBacDansGrille(ByVal Key As Integer, ByVal lNew As Boolean)
        ' Appends one row for ListeBac(Key) at the end of the grid. The number written in column 0
        ' is the new row count, so it equals Key + 1 only when rows are appended in list order;
        ' MenuNouveau_Click relies on the new profile being last in the list.
        Dim NbRows As Integer
        Dim DebColumn As Integer = FIRSTCOL
        '-
        Grid_Sheets.Rows.Add()
        NbRows = Grid_Sheets.RowCount
        Grid_Sheets.Rows(NbRows - 1).Height = 20
        '-
        If lNew Then
            ' A newly added profile is drawn in the "modified" colour until the grid is rebuilt,
            ' marking rows not yet saved.
            Grid_Sheets.Rows(NbRows - 1).DefaultCellStyle.ForeColor = ColorModifie.Couleur
        End If
        ' Couleur des sheets
        If Listebac(Key).lCustom = True Then
            Grid_Sheets.Item(DebColumn, NbRows - 1).Style.BackColor = ColorBCustom
        Else
            Grid_Sheets.Item(DebColumn, NbRows - 1).Style.BackColor = ColorBFixe
        End If
        '-
        Grid_Sheets.Item(DebColumn + 0, NbRows - 1).Value = Listebac(Key).Etiquette
        Grid_Sheets.Item(DebColumn + 1, NbRows - 1).Value = GetStringNoUnit(Listebac(Key).b1, Enu_TypeVariable.Dimension)
        Grid_Sheets.Item(DebColumn + 2, NbRows - 1).Value = GetStringNoUnit(Listebac(Key).b2, Enu_TypeVariable.Dimension)
        Grid_Sheets.Item(DebColumn + 3, NbRows - 1).Value = GetStringNoUnit(Listebac(Key).e, Enu_TypeVariable.Dimension)
        Grid_Sheets.Item(DebColumn + 4, NbRows - 1).Value = GetStringNoUnit(Listebac(Key).h, Enu_TypeVariable.Dimension)
        ' With the newer profile base, the hpg column (visible only in that mode, see
        ' PrepareGrille) takes offset 5 and pushes t, M and fy one column to the right. Otherwise
        ' t sits directly after h.
        If OptionsLogiciel.lNewBaseBacs Then
            Grid_Sheets.Item(DebColumn + 5, NbRows - 1).Value = GetStringNoUnit(Listebac(Key).Hauteur_Hpg, Enu_TypeVariable.Dimension)
            ' Thickness is formatted with the extra True argument, unlike the other dimensions.
            Grid_Sheets.Item(DebColumn + 6, NbRows - 1).Value = GetStringNoUnit(Listebac(Key).t, Enu_TypeVariable.Dimension, True)
            ' M is shown with two decimals and no unit conversion, e.g. 12.5 is shown as "12.50".
            Grid_Sheets.Item(DebColumn + 7, NbRows - 1).Value = Format(Listebac(Key).M, "0.00")
            Grid_Sheets.Item(DebColumn + 8, NbRows - 1).Value = GetStringNoUnit(Listebac(Key).fy, Enu_TypeVariable.Pression)
        Else
            Grid_Sheets.Item(DebColumn + 5, NbRows - 1).Value = GetStringNoUnit(Listebac(Key).t, Enu_TypeVariable.Dimension, True)
            Grid_Sheets.Item(DebColumn + 6, NbRows - 1).Value = Format(Listebac(Key).M, "0.00")
            Grid_Sheets.Item(DebColumn + 7, NbRows - 1).Value = GetStringNoUnit(Listebac(Key).fy, Enu_TypeVariable.Pression)
        End If
        ' Numero key 
        Grid_Sheets.Item(0, NbRows - 1).Value = NbRows
    End Sub

    '-------------------------------------------------------------------------------------------------
    Private Sub PrepareGrille()
        ' Flat, compact style: no cell borders, no padding and an 8 pt font, so that rows fit the
        ' fixed height of 20 set in AjouteBacDansGrille.
        Grid_Sheets.CellBorderStyle = DataGridViewCellBorderStyle.None
        Grid_Sheets.DefaultCellStyle.Padding = New Padding(0)
        Grid_Sheets.Font = New Font(Grid_Sheets.Font.FontFamily, 8, FontStyle.Regular, GraphicsUnit.Point)
        Grid_Sheets.BorderStyle = BorderStyle.FixedSingle

        ' Alignement----------------------------------------
        Col_Ind.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_Label.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_b1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_b2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_E.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_H.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_hpg.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_T.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_M.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_Fy.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' Couleur
        Col_Label.DefaultCellStyle.BackColor = Color.GhostWhite
        ' Largeur
        Col_Ind.Width = CInt(Grid_Sheets.Width * 0.035F)
        Col_Label.Width = CInt(Grid_Sheets.Width * 0.225F)
        Col_b1.Width = CInt(0.09F * Grid_Sheets.Width)
        Col_b2.Width = CInt(0.09F * Grid_Sheets.Width)
        Col_H.Width = CInt(0.09F * Grid_Sheets.Width)
        Col_hpg.Width = CInt(0.09F * Grid_Sheets.Width)
        Col_E.Width = CInt(0.09F * Grid_Sheets.Width)
        Col_T.Width = CInt(0.09F * Grid_Sheets.Width)
        Col_M.Width = CInt(0.09F * Grid_Sheets.Width)
        Col_Fy.Width = CInt(0.09F * Grid_Sheets.Width)
        '
        Col_hpg.Visible = OptionsLogiciel.lNewBaseBacs

    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        ' Closing goes through Frm_EditBacAcier_FormClosing, which still asks about unsaved
        ' changes.
        Close()
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        ' Decides whether the window may close. It stays True when nothing changed, and otherwise
        ' follows the user's answer.
        Dim lFermer As Boolean = True

        ' Initialisation de lFermer 
        If lModif Then
            lFermer = False
            ' Yes saves and then closes, No closes without saving, and Cancel keeps the window
            ' open with changes still pending.
            Select Case DemandeConfirmationYesNoCancel(strSaveModif)
                Case Windows.Forms.DialogResult.No
                    lFermer = True
                Case Windows.Forms.DialogResult.Yes
                    lFermer = True
                    Call SaveBase()
                Case Windows.Forms.DialogResult.Cancel
                    ' Annule la fermeture...
                    lFermer = False
            End Select
        End If
        If lFermer Then
            Close()
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub Frm_EditBacAcier_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Catches every way of closing, including the window's close box. The same Yes/No/Cancel
        ' question is asked, and Cancel stops the close through e.Cancel.
        If lModif Then
            Select Case DemandeConfirmationYesNoCancel(strSaveModif)
                Case Windows.Forms.DialogResult.No
                    ' Ne fait rien de plus
                Case Windows.Forms.DialogResult.Yes
                    Call SaveBase()
                Case Windows.Forms.DialogResult.Cancel
                    ' Annule la fermeture...
                    e.Cancel = True
            End Select
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub img_Bac_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Bac.Paint
        ' Horizontal extent passed to the drawing, set to twice the profile height; for example, a
        ' height of 0.06 gives 0.12.
        Dim LargeurBac As Double
        '-
        If KeyBac <> -1 Then
            etq_Etiquette.Text = Listebac(KeyBac).Etiquette
            LargeurBac = Listebac(KeyBac).h * 2
            Call ListeBac(KeyBac).DrawStyle(e.Graphics, img_Bac.ClientRectangle.Width, img_Bac.ClientRectangle.Height, 0, 0, LargeurBac, Cls_Bac.Enu_VariablesBac.Aucune, 5, True, False, False, ParAff, False, 0.02F, 0)
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub MenuEnregistrerBase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEnregistrerBase.Click
        Call SaveBase()
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub MenuNouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuNouveau.Click
        ' -1 tells the shared dialog to create a profile rather than edit one.
        KeyMode = -1
        Frm_AddBac.ShowDialog()
        Frm_AddBac.Dispose()
        ' iComWnd carries the dialog's outcome; anything other than Annuler means a profile was
        ' added to ListeBac.
        If iComWnd <> Enu_Fenetre.Annuler Then
            Call AjouteBacDansGrille(KeyMode, True)
            ' Positionne sur la row
            Grid_Sheets.FirstDisplayedScrollingRowIndex = Grid_Sheets.Rows.Count - 1
            Grid_Sheets.Item(0, Grid_Sheets.Rows.Count - 1).Selected = True
            '- parametres du bac volet II
            IndBac = Listebac.Count - 1
            KeyBac = IndBac
            img_Bac.Invalidate()
            ' Gestion du menu editer
            lModif = True
            MenuEnregistrerBase.Enabled = lModif
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub MenuSupprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSupprimer.Click
        ' With full-row selection each selected row contributes one cell per column, so this count
        ' is usually a multiple of the column count.
        ' Mono's GetCellCount leaves out the cells of selected rows; SelectedCells counts them.
        Dim NbrCellSelected As Integer = Grid_Sheets.SelectedCells.Count
        Dim j, KeySelected, InddRow As Integer
        Dim StrBuild As New System.Text.StringBuilder
        Dim FinalBuild As New System.Text.StringBuilder
        Dim TabKeys As New List(Of Integer)
        Dim TabInd As New List(Of Integer)
        Dim lFind As Boolean
        '-
        If NbrCellSelected > 0 Then
            ' When every cell, hidden ones included, is selected, the whole list is emptied after
            ' a separate confirmation, without renumbering.
            If Grid_Sheets.AreAllCellsSelected(True) Then
                '  suppression de toutes les cellules
                If DemandeConfirmation(strSupprimeTous) Then
                    Grid_Sheets.Rows.Clear()
                    Listebac.Clear()
                    KeyBac = -1
                    ' Gestion du menu editer
                    lModif = True
                    MenuEnregistrerBase.Enabled = False
                End If
            Else
                ' supression des lignes et collonnes selectionnées
                StrBuild.Append(strConfirmerSuppression)
                ' determiner combien de lignes 
                For j = 0 To NbrCellSelected - 1
                    KeySelected = CInt(Grid_Sheets.Rows(Grid_Sheets.SelectedCells.Item(j).RowIndex).Cells(Col_Ind.Index).Value)
                    If Not TabKeys.Contains(KeySelected) Then   ' Ajoute la ligne aux dimensions
                        TabKeys.Add(KeySelected)
                        TabInd.Add(Grid_Sheets.SelectedCells.Item(j).RowIndex)
                        StrBuild.Append(Environment.NewLine)
                        StrBuild.Append("     " & Listebac(KeySelected - 1).Etiquette)
                    End If
                Next j
                If DemandeConfirmation(StrBuild.ToString) Then
                    ' Il faut arranger l'histoire de key dans la grille uis supprimer les lignes et colonnes....
                    ' et il faut comprendre que les key sont dans la grille, de 0 à n-1...    
                    Call TabKeys.Sort()
                    Call TabInd.Sort()

                    ' Supprime les lignes de la grille
                    For j = TabInd.Count - 1 To 0 Step -1
                        Call Grid_Sheets.Rows.Remove(Grid_Sheets.Rows(TabInd.Item(j)))
                    Next j
                    ' Supprime les bacs de la liste
                    For j = TabKeys.Count - 1 To 0 Step -1
                        Call Listebac.Remove(Listebac(TabKeys.Item(j) - 1))
                    Next j

                    ' parametrage du menu EDITER
                    lModif = True
                    MenuEnregistrerBase.Enabled = True
                    Grid_Sheets.Refresh()

                    ' Toutes les lignes ont été effacées, donc il faut encore reparcourir la base....
                    ' pour connaitre les lignes effacées...
                    For j = 0 To Listebac.Count - 1
                        ' recherche ligne actuelle, quietait avant à la position compteur
                        InddRow = 0
                        lFind = False
                        Do While InddRow < Grid_Sheets.Rows.Count And Not lFind
                            If Grid_Sheets.Item(Col_Label.Index, InddRow).Value.ToString = Listebac(j).Etiquette Then
                                ' Mise à jour de la colonne 1
                                lFind = True
                                Grid_Sheets.Item(Col_Ind.Index, InddRow).Value = j + 1
                            End If
                            InddRow = InddRow + 1
                        Loop
                    Next j
                    ' KeyBac was read from the numbers before renumbering; read it again from the
                    ' row now selected, or none.
                    KeyBac = -1
                    Call Grid_Sheets_SelectionChanged(sender, e)
                End If
            End If
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub MenuModifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuModifier.Click, Grid_Sheets.DoubleClick
        ' Shared by the Modify button and a double click on the grid.
        ' Mono's GetCellCount leaves out the cells of selected rows; SelectedCells counts them.
        Dim nbCellSel As Integer = Grid_Sheets.SelectedCells.Count
        ' Acts only when exactly one full row is selected, that is, when the selected cell count
        ' equals the column count.
        If nbCellSel = Grid_Sheets.ColumnCount Then
            ' A partial selection or several rows does nothing.
            Call GestionModificationRow(Me.Grid_Sheets.SelectedCells.Item(0).RowIndex)
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub GestionModificationRow(ByVal iRow As Integer)
        Dim chaine As String
        Dim GridRow As Integer
        '-
        KeyMode = CInt(Grid_Sheets(Col_Ind.Index, iRow).Value) - 1
        Frm_AddBac.ShowDialog()
        Frm_AddBac.Dispose()
        If iComWnd <> Enu_Fenetre.Annuler Then
            GridRow = Me.Grid_Sheets.SelectedCells.Item(0).RowIndex
            ' With the newer deck base the hpg column shifts t, M and fy one column right (see AjouteBacDansGrille).
            Dim iHpg As Integer = If(OptionsLogiciel.lNewBaseBacs, 1, 0)
            '-
            If Listebac(KeyMode).Etiquette <> Grid_Sheets.Item(1, GridRow).Value.ToString Then
                Grid_Sheets.Item(1, GridRow).Style.ForeColor = ColorModifie.Couleur
                Grid_Sheets.Item(1, GridRow).Value = Listebac(KeyMode).Etiquette
                lModif = True
            End If
            chaine = GetStringNoUnit(Listebac(KeyMode).b1, Enu_TypeVariable.Dimension)
            If chaine <> Grid_Sheets.Item(2, GridRow).Value.ToString Then
                Grid_Sheets.Item(2, GridRow).Style.ForeColor = ColorModifie.Couleur
                Grid_Sheets.Item(2, GridRow).Value = chaine
                lModif = True
            End If
            chaine = GetStringNoUnit(Listebac(KeyMode).b2, Enu_TypeVariable.Dimension)
            If chaine <> Grid_Sheets.Item(3, GridRow).Value.ToString Then
                Grid_Sheets.Item(3, GridRow).Style.ForeColor = ColorModifie.Couleur
                Grid_Sheets.Item(3, GridRow).Value = chaine
                lModif = True
            End If
            chaine = GetStringNoUnit(Listebac(KeyMode).e, Enu_TypeVariable.Dimension)
            If chaine <> Grid_Sheets.Item(4, GridRow).Value.ToString Then
                Grid_Sheets.Item(4, GridRow).Style.ForeColor = ColorModifie.Couleur
                Grid_Sheets.Item(4, GridRow).Value = chaine
                lModif = True
            End If
            chaine = GetStringNoUnit(Listebac(KeyMode).h, Enu_TypeVariable.Dimension)
            If chaine <> Grid_Sheets.Item(5, GridRow).Value.ToString Then
                Grid_Sheets.Item(5, GridRow).Style.ForeColor = ColorModifie.Couleur
                Grid_Sheets.Item(5, GridRow).Value = chaine
                lModif = True
            End If
            chaine = GetStringNoUnit(Listebac(KeyMode).t, Enu_TypeVariable.Dimension)
            If chaine <> Grid_Sheets.Item(6 + iHpg, GridRow).Value.ToString Then
                Grid_Sheets.Item(6 + iHpg, GridRow).Style.ForeColor = ColorModifie.Couleur
                Grid_Sheets.Item(6 + iHpg, GridRow).Value = chaine
                lModif = True
            End If
            ' Uses the same two-decimal format as the grid, so an unchanged M compares equal.
            chaine = Format(Listebac(KeyMode).M, "0.00")
            If chaine <> Grid_Sheets.Item(7 + iHpg, GridRow).Value.ToString Then
                Grid_Sheets.Item(7 + iHpg, GridRow).Style.ForeColor = ColorModifie.Couleur
                Grid_Sheets.Item(7 + iHpg, GridRow).Value = chaine
                lModif = True
            End If
            chaine = GetStringNoUnit(Listebac(KeyMode).fy, Enu_TypeVariable.Pression)
            If chaine <> Grid_Sheets.Item(8 + iHpg, GridRow).Value.ToString Then
                Grid_Sheets.Item(8 + iHpg, GridRow).Style.ForeColor = ColorModifie.Couleur
                Grid_Sheets.Item(8 + iHpg, GridRow).Value = chaine
                lModif = True
            End If
            ' Gestion du menu editer
            MenuEnregistrerBase.Enabled = lModif

        End If
        ' Repaints even after Cancel, so the drawing always matches the current selection.
        img_Bac.Invalidate()
    End Sub
    '-------------------------------------------------------------------------------------------------
    Sub SaveBase()
        ' The unsaved flag is cleared before writing, so a later close does not ask again.
        lModif = False
        MenuEnregistrerBase.Enabled = lModif
        ' sauvegarde de l'ancien fichier custom, au cas où...
        If My.Computer.FileSystem.FileExists(FileACB.BacsPerso) Then
            Dim FullPrevFic As String
            Dim PathCustom As String = Repertoire(FileACB.BacsPerso)
            ' Assumes the folder returned by Repertoire is a leading part of the full path; the
            ' rest is the bare file name.
            Dim FicCustom As String = FileACB.BacsPerso.Substring(PathCustom.Length)
            FullPrevFic = PathCustom & "Previous_" & FicCustom
            If My.Computer.FileSystem.FileExists(FullPrevFic) Then
                ' The old backup is deleted first, because My.Computer.FileSystem.CopyFile without
                ' the overwrite argument throws when the target exists.
                My.Computer.FileSystem.DeleteFile(FullPrevFic)
            End If
            Call My.Computer.FileSystem.CopyFile(FileACB.BacsPerso, FullPrevFic)
        End If
        ' Stocke la base 
        Dim nbPerso As Integer
        Call StockeBase(FileACB.BacsPerso, nbPerso)
        ' The confirmation message is shown only when at least one custom profile was written. Its
        ' count replaces the placeholder in strSaveBase.
        If nbPerso > 0 Then
            Call UserInformation(RemplaceDollar(strSaveBase, Format(nbPerso, "0")))
        End If
    End Sub

    ''' <summary>
    ''' A click on a row updates the drawn profile and the toolbar, even when the selection did not
    ''' change.
    ''' </summary>
    Private Sub GestionClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid_Sheets.Click
        Dim nbCellSel As Integer = Grid_Sheets.GetCellCount(DataGridViewElementStates.Selected)
        ' A click on an emptied grid selects nothing.
        If Grid_Sheets.SelectedCells.Count = 0 Then Exit Sub

        ' recupere en index et Key     
        IndBac = CInt(Grid_Sheets.Item(Col_Ind.Index, Grid_Sheets.SelectedCells.Item(0).RowIndex).Value)
        KeyBac = CInt(Grid_Sheets.Item(Col_Ind.Index, Grid_Sheets.SelectedCells.Item(0).RowIndex).Value) - 1
        img_Bac.Invalidate()
        ' Maj des outils 
        Call MAJ_BarreOutils(KeyBac)

    End Sub
    Private Sub Grid_Sheets_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid_Sheets.SelectionChanged

        ' quand click entre row, 
        If lBuild Then Exit Sub
        ' Mono raises SelectionChanged in mid-click with nothing selected; the clicked row follows.
        If Grid_Sheets.SelectedCells.Count = 0 Then Exit Sub
        ' recupere en index et Key     
        IndBac = CInt(Grid_Sheets.Item(Col_Ind.Index, Grid_Sheets.SelectedCells.Item(0).RowIndex).Value)
        KeyBac = CInt(Grid_Sheets.Item(Col_Ind.Index, Grid_Sheets.SelectedCells.Item(0).RowIndex).Value) - 1
        img_Bac.Invalidate()
        ' Maj des outils 
        Call MAJ_BarreOutils(KeyBac)
    End Sub
    '-------------------------------------------------------------------------------------------------
    Sub MAJ_BarreOutils(ByVal IndiceBac As Integer)
        ' Modify and Delete are available only for user profiles; built-in profiles stay
        ' read-only.
        MenuModifier.Enabled = ListeBac(IndiceBac).lCustom
        MenuSupprimer.Enabled = ListeBac(IndiceBac).lCustom
    End Sub
    '-------------------------------------------------------------------------------------------------
    Function IsEtiquetteValide(ByVal Etiquette As String, ByVal lToutes As Boolean) As Boolean
        Dim i As Integer
        Dim lFind As Boolean = False
        '-
        i = -1
        Do While i < ListeBac.Count - 1
            i = i + 1
            If lToutes Then
                If ListeBac(i).Etiquette.Trim.ToUpper = Etiquette.Trim.ToUpper Then
                    lFind = True
                End If
            Else
                If KeyMode > -1 Then
                    If Etiquette.Trim.ToUpper <> ListeBac(KeyMode).Etiquette.Trim.ToUpper And _
                        ListeBac(i).Etiquette.Trim.ToUpper = Etiquette.Trim.ToUpper Then
                        lFind = True
                    End If
                End If
            End If
        Loop
        IsEtiquetteValide = (Not lFind)
    End Function

#Region "Base de Sheets"

    ''' <summary>
    ''' Writes one header line and one line per custom profile. Values are placed at fixed character
    ''' positions, and nbPerso returns how many profiles were written.
    ''' </summary>
    Private Sub StockeBase(ByVal NomFichier As String, ByRef nbPerso As Integer)
        Dim Tabparam(7) As Integer
        Dim TableauData As New List(Of String)
        Dim i As Integer
        Dim LigData As String
        Dim FichExist As Boolean = False
        Dim ch As String = "00000000.0000"
        ' Lengths are multiplied by 1000 so that they are written in millimetres, as the header
        ' states; for example, b1 of 0.25 is written as 250.
        Dim Coeflgr As Single = 1000
        '-
        Tabparam(0) = 30
        Tabparam(1) = 42
        Tabparam(2) = 54
        Tabparam(3) = 66
        Tabparam(4) = 78
        Tabparam(5) = 90
        Tabparam(6) = 102
        Tabparam(7) = 114
        '-
        TableauData.Clear()
        nbPerso = 0
        ' The header line uses the same positions as the data lines, so the file reads as aligned
        ' columns.
        LigData = "Sheet Label"
        Call PositionneDansChaine(LigData, Tabparam(0), "b1 (mm)")
        Call PositionneDansChaine(LigData, Tabparam(1), "b2 (mm)")
        Call PositionneDansChaine(LigData, Tabparam(2), "e (mm)")
        Call PositionneDansChaine(LigData, Tabparam(3), "h (mm)")
        Call PositionneDansChaine(LigData, Tabparam(4), "hrs (mm)")
        Call PositionneDansChaine(LigData, Tabparam(5), "t (mm)")
        Call PositionneDansChaine(LigData, Tabparam(6), "M (daN/m2)")
        Call PositionneDansChaine(LigData, Tabparam(7), "fy (MPa)")
        TableauData.Add(LigData)
        '-
        For i = 0 To ListeBac.Count - 1
            ' Built-in profiles are never written; only lCustom entries reach the file.
            If ListeBac(i).lCustom Then
                ' The label is followed by a comma before the fixed-position values.
                LigData = ListeBac(i).Etiquette & ","
                Call PositionneDansChaine(LigData, Tabparam(0), FrmReel(ListeBac(i).b1 * Coeflgr, 1))
                Call PositionneDansChaine(LigData, Tabparam(1), FrmReel(ListeBac(i).b2 * Coeflgr, 1))
                Call PositionneDansChaine(LigData, Tabparam(2), FrmReel(ListeBac(i).e * Coeflgr, 1))
                Call PositionneDansChaine(LigData, Tabparam(3), FrmReel(ListeBac(i).h * Coeflgr, 1))
                Call PositionneDansChaine(LigData, Tabparam(4), FrmReel(ListeBac(i).hrs * Coeflgr, 1))
                Call PositionneDansChaine(LigData, Tabparam(5), FrmReel(ListeBac(i).t * Coeflgr, 2))
                ' M is written as stored with two decimals and fy with one, without the length
                ' factor.
                Call PositionneDansChaine(LigData, Tabparam(6), FrmReel(ListeBac(i).M, 2))
                Call PositionneDansChaine(LigData, Tabparam(7), FrmReel(ListeBac(i).fy, 1))
                TableauData.Add(LigData)
                nbPerso = nbPerso + 1
            End If
        Next i

        ' With no custom profile left, the file is removed instead of being written with only a
        ' header; the backup made by SaveBase remains.
        If nbPerso > 0 Then
            Call EcrireFile(NomFichier, TableauData)
        Else
            If My.Computer.FileSystem.FileExists(NomFichier) Then
                Call My.Computer.FileSystem.DeleteFile(NomFichier)
            End If
        End If
    End Sub
#End Region
End Class
