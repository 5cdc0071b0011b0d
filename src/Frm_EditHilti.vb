Imports System.Text

''' <summary>
''' Shows the stud connectors in a read-only grid and lets the user add, edit and delete custom
''' entries, then write them to a personal file with a backup of the old one. On load, the language
''' strings are read into Bloc, tabHilti is filled and one grid row is added per entry, so grid row
''' i always mirrors tabHilti(i), and column 0 holds that 1-based position. Editing and deletion
''' read this index back from the grid to find the list entry. Any change sets lModif. Closing the
''' form then offers to save, and the save writes only custom entries.
''' </summary>
Public Class Frm_EditHilti

    ''' <summary>
    ''' Working list of studs; row order must match the grid because row and list indices are used
    ''' interchangeably.
    ''' </summary>
    Public tabHilti As New List(Of Cls_Connecteur)
    ''' <summary>
    ''' True only while InitialisationFenetre fills the grid, so that rows added then do not count
    ''' as user changes.
    ''' </summary>
    Dim lBuild As Boolean
    Dim strPbFormat As String
    ''' <summary>
    ''' Unsaved-change flag; FormClosing offers to save only when it is set, and SaveBase clears it.
    ''' </summary>
    Dim lModif As Boolean
    ''' <summary>
    ''' Column 0 holds the 1-based index, so the label and values occupy columns 1 to 6.
    ''' </summary>
    Private Const FIRSTCOL As Integer = 1               'Positionnement a la gauche de la premiere cellule

    ''' <summary>
    ''' 1-based position of the stud being edited, taken from column 0 of the selected row;
    ''' MenuNouveau sets it to -1 so that no existing stud matches.
    ''' </summary>
    Public IndGoujon As Integer

    ''' <summary>
    ''' Language strings of the #FRMEDITHILTI block, keyed by name; also read later for confirmation
    ''' and save messages.
    ''' </summary>
    Dim Bloc As New Dictionary(Of String, String)
    ''' <summary>
    ''' Background of the label cell: the first colour marks custom (editable) studs, the second
    ''' fixed ones.
    ''' </summary>
    Dim ColorBCustom As Color = LightGreenAM
    Dim ColorBFixe As Color = PaleGrayAM

    Private Sub Frm_EditHilti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Strings must be loaded first because the column headers set here are then resized and
        ' filled by InitialisationFenetre.
        GestionLangue()
        InitialisationFenetre()
    End Sub
    Public Sub GestionLangue()
        ' Fills Bloc with the key/value lines of the #FRMEDITHILTI block of the language file.
        Dim Temp As New cls_LinesOfFile(FileACB.Langue, "#FRMEDITHILTI")
        Temp.CreationBloc(Bloc)

        ' A missing key throws at its lookup, so every caption after it keeps its designer text
        ' and the error is reported instead.
        Try
            Me.Text = Bloc("TITLE")
            cmd_Valider.Text = Bloc("OK")
            cmd_Annuler.Text = Bloc("CANCEL")
            ' This second assignment wins, so the closing button shows the CLOSE text.
            cmd_Annuler.Text = Bloc("CLOSE")
            Col_Label.HeaderText = Bloc("LABEL")
            Col_Label.HeaderCell.ToolTipText = Bloc("LABEL")
            Col_Ind.HeaderCell.ToolTipText = Bloc("INDICE")
            Col_Ind.HeaderText = "i"
            ' The height header shows the user's current length unit, while the force headers
            ' always use the first force unit.
            Col_Ht.HeaderText = "Ht (" & tabUnitLongueur(indUnitDimensions) & ")"
            Col_Ht.HeaderCell.ToolTipText = Bloc("HTOTAL")
            Col_PRd1.HeaderText = "PRd1 (" & tabUnitForces(0) & ")"
            Col_PRd1.HeaderCell.ToolTipText = Bloc("LONGIPRDNORMAL")
            Col_PRd2.HeaderText = "PRd2 (" & tabUnitForces(0) & ")"
            Col_PRd2.HeaderCell.ToolTipText = Bloc("TRANSPRDNORMAL")
            Col_PRd3.HeaderText = "PRd3 (" & tabUnitForces(0) & ")"
            Col_PRd3.HeaderCell.ToolTipText = Bloc("LONGIPRDLIGHT")
            Col_PRd4.HeaderText = "PRd4 (" & tabUnitForces(0) & ")"
            Col_PRd4.HeaderCell.ToolTipText = Bloc("TRANSPRDLIGHT")
            '
            MenuNouveau.ToolTipText = Bloc("TTMNUNEW")
            MenuModifier.ToolTipText = Bloc("TTMNUMODIFY")
            MenuSupprimer.ToolTipText = Bloc("TTMNUDELETE")
            MenuEnregistrerBase.ToolTipText = Bloc("TTMNUSAVE")
            '
            'Pb format
            '
            strPbFormat = Bloc("FORMATERROR")

        Catch ex As Exception
            Call GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try
    End Sub
    Public Sub InitialisationFenetre()
        Me.Icon = Frm_LorlaZo.Icon

        HelpProvider.HelpNamespace = FileACB.Help

        ' Clearing the list and rows first lets the window be rebuilt from the database on every
        ' load without duplicates.
        tabHilti.Clear()
        lBuild = True
        lModif = False

        Grid_Studs.Rows.Clear()
        ' Nothing is unsaved yet, and the hidden OK button leaves only the closing button to end
        ' the dialog.
        MenuEnregistrerBase.Enabled = False
        cmd_Valider.Visible = False

        'Config grille
        '
        Grid_Studs.CellBorderStyle = DataGridViewCellBorderStyle.None
        Grid_Studs.DefaultCellStyle.Padding = New Padding(0)
        Grid_Studs.Font = New Font(Grid_Studs.Font.FontFamily, 8, FontStyle.Regular, GraphicsUnit.Point)
        Grid_Studs.BorderStyle = BorderStyle.FixedSingle
        '
        Col_Ht.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_PRd1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_PRd1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_PRd1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_PRd1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        '
        Col_Label.DefaultCellStyle.BackColor = Color.GhostWhite
        '
        Col_Ind.Width = CInt(Grid_Studs.Width * 0.05!)
        ' Widths are fractions of the grid width: with the designer width of 502, the index column
        ' gets 25 px, the label 100 px and each value column 70 px.
        Col_Label.Width = CInt((Grid_Studs.Width * 0.2))
        Col_Ht.Width = CInt(Grid_Studs.Width * 0.14!)
        Col_PRd1.Width = CInt(Grid_Studs.Width * 0.14!)
        Col_PRd2.Width = CInt(Grid_Studs.Width * 0.14!)
        Col_PRd3.Width = CInt(Grid_Studs.Width * 0.14!)
        Col_PRd4.Width = CInt(Grid_Studs.Width * 0.14!)

        ' Fills tabHilti with the stud entries; the True argument is passed through unchanged.
        GetDataBaseStuds(tabHilti, True)


        Dim i As Integer
        For i = 0 To tabHilti.Count - 1
            ' lAff is False so the grid does not scroll for each loaded row.
            AddHiltiDansGrille(tabHilti(i).Etiquette, tabHilti(i).Htot, tabHilti(i).PHiltiRd(0), tabHilti(i).PHiltiRd(1), _
                               tabHilti(i).PHiltiRd(2), tabHilti(i).PHiltiRd(3), False, tabHilti(i).lCustom)
        Next
        ' Index 0 is read, so at least one stud is expected to be in the list at this point.
        MAJ_BarreOutils(0)
        lBuild = False
    End Sub

    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        Me.Close()
    End Sub

    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        ' Both buttons only close; saving is decided in FormClosing.
        Me.Close()
    End Sub

    Private Sub Frm_EditHilti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lModif Then
            ' Yes saves before closing, No closes without writing the file, and Cancel keeps the
            ' form open.
            Select Case DemandeConfirmationYesNoCancel(Bloc("SAVEMODIF"))
                Case DialogResult.No
                Case DialogResult.Yes
                    SaveBase()
                Case DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Appends one grid row for a stud; the row's 1-based number becomes its index, matching the
    ''' position the stud has at the end of tabHilti.
    ''' </summary>
    Public Sub AddHiltiDansGrille(ByVal Etiquette As String, ByVal HTotal As Double, ByVal PRd1 As Double, ByVal PRd2 As Double, ByVal PRd3 As Double, _
                                  ByVal PRd4 As Double, ByVal lAff As Boolean, ByVal lCustom As Boolean)

        Dim iCol As Integer
        iCol = FIRSTCOL


        Grid_Studs.Rows.Add()
        Dim nRow As Integer = Grid_Studs.Rows.Count
        Grid_Studs.Rows(nRow - 1).Height = 20
        If lCustom Then
            ' Only the label cell gets the custom or fixed colour; the other cells keep the
            ' default style.
            Grid_Studs(iCol, nRow - 1).Style.BackColor = ColorBCustom
        Else
            Grid_Studs(iCol, nRow - 1).Style.BackColor = ColorBFixe
        End If
        '
        'Affectation des valeurs
        '
        Grid_Studs(iCol + 0, nRow - 1).Value = Etiquette
        Grid_Studs(iCol + 1, nRow - 1).Value = GetStringNoUnit(HTotal, Enu_TypeVariable.Dimension)
        Grid_Studs(iCol + 2, nRow - 1).Value = GetStringNoUnit(PRd1, Enu_TypeVariable.KiloNewton)
        Grid_Studs(iCol + 3, nRow - 1).Value = GetStringNoUnit(PRd2, Enu_TypeVariable.KiloNewton)
        Grid_Studs(iCol + 4, nRow - 1).Value = GetStringNoUnit(PRd3, Enu_TypeVariable.KiloNewton)
        Grid_Studs(iCol + 5, nRow - 1).Value = GetStringNoUnit(PRd4, Enu_TypeVariable.KiloNewton)

        ' Row count after the Add equals the new row's 1-based position, e.g. the fifth row gets
        ' 5.
        Grid_Studs(0, nRow - 1).Value = nRow
        '
        'Positionnement en fin de grille
        '
        If lAff Then
            Grid_Studs.FirstDisplayedScrollingRowIndex = nRow - 1
        End If
        ' Rows added after the initial fill are user additions, so they mark the list modified and
        ' enable saving.
        If Not lBuild Then
            lModif = True
            MenuEnregistrerBase.Enabled = True
        End If
    End Sub

    Public Sub MAJ_BarreOutils(ByVal IndiceStud As Integer)
        ' Edit and delete are enabled only for custom studs, using the grid row as the list index.
        MenuModifier.Enabled = tabHilti(IndiceStud).lCustom
        MenuSupprimer.Enabled = tabHilti(IndiceStud).lCustom
    End Sub

    Private Sub Grid_Studs_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Grid_Studs.CellMouseClick
        Dim iCol, iRow As Integer

        iCol = e.ColumnIndex
        iRow = e.RowIndex

        ' Clicks on the column header give row -1 and are ignored.
        If iRow >= 0 Then MAJ_BarreOutils(iRow)

    End Sub

    ''' <summary>
    ''' Also runs on a grid double-click.
    ''' </summary>
    Private Sub MenuModifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuModifier.Click, Grid_Studs.DoubleClick

        ' Mono's GetCellCount leaves out the cells of selected rows; SelectedCells counts them.
        Dim NbCellsSelected As Integer = Grid_Studs.SelectedCells.Count         'Verif ligne entiere
        ' With full-row selection one selected row gives 8 cells, the column count; two rows give
        ' 16, so only a single whole row proceeds.
        If NbCellsSelected <> Grid_Studs.ColumnCount Then Exit Sub
        '
        'Recuperation de l'indice du Gougon
        '
        IndGoujon = CInt(Grid_Studs(Col_Ind.Index, Grid_Studs.SelectedCells(0).RowIndex).Value)
        '
        'Appel fenetre de modif
        '
        Frm_AddHilti.ShowDialog()
        ' Disposing the default instance makes the next use of Frm_AddHilti create a fresh form.
        Frm_AddHilti.Dispose()
        If iComWnd <> Enu_Fenetre.Annuler Then
            ' Each displayed value is compared with the list entry as text; only cells that differ
            ' are rewritten, coloured as modified and flag a change.
            If tabHilti(IndGoujon - 1).Etiquette <> Grid_Studs(1, IndGoujon - 1).Value.ToString Then
                Grid_Studs(1, IndGoujon - 1).Style.ForeColor = ColorModifie.Couleur
                Grid_Studs(1, IndGoujon - 1).Value = tabHilti(IndGoujon - 1).Etiquette
                lModif = True
            End If
            Dim strChaine As String = GetStringNoUnit(tabHilti(IndGoujon - 1).Htot, Enu_TypeVariable.Dimension).Trim
            If strChaine <> Grid_Studs(2, IndGoujon - 1).Value.ToString.Trim Then
                Grid_Studs(2, IndGoujon - 1).Style.ForeColor = ColorModifie.Couleur
                Grid_Studs(2, IndGoujon - 1).Value = strChaine
                lModif = True
            End If
            strChaine = GetStringNoUnit(tabHilti(IndGoujon - 1).PHiltiRd(0), Enu_TypeVariable.KiloNewton).Trim
            If strChaine <> Grid_Studs(3, IndGoujon - 1).Value.ToString.Trim Then
                Grid_Studs(3, IndGoujon - 1).Style.ForeColor = ColorModifie.Couleur
                Grid_Studs(3, IndGoujon - 1).Value = strChaine
                lModif = True
            End If
            strChaine = GetStringNoUnit(tabHilti(IndGoujon - 1).PHiltiRd(1), Enu_TypeVariable.KiloNewton).Trim
            If strChaine <> Grid_Studs(4, IndGoujon - 1).Value.ToString.Trim Then
                Grid_Studs(4, IndGoujon - 1).Style.ForeColor = ColorModifie.Couleur
                Grid_Studs(4, IndGoujon - 1).Value = strChaine
                lModif = True
            End If
            strChaine = GetStringNoUnit(tabHilti(IndGoujon - 1).PHiltiRd(2), Enu_TypeVariable.KiloNewton).Trim
            If strChaine <> Grid_Studs(5, IndGoujon - 1).Value.ToString.Trim Then
                Grid_Studs(5, IndGoujon - 1).Style.ForeColor = ColorModifie.Couleur
                Grid_Studs(5, IndGoujon - 1).Value = strChaine
                lModif = True
            End If
            strChaine = GetStringNoUnit(tabHilti(IndGoujon - 1).PHiltiRd(3), Enu_TypeVariable.KiloNewton).Trim
            If strChaine <> Grid_Studs(6, IndGoujon - 1).Value.ToString.Trim Then
                Grid_Studs(6, IndGoujon - 1).Style.ForeColor = ColorModifie.Couleur
                Grid_Studs(6, IndGoujon - 1).Value = strChaine
                lModif = True
            End If
        End If
        If lModif Then
            MenuEnregistrerBase.Enabled = True
        End If
    End Sub

    Private Sub MenuNouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNouveau.Click
        ' -1 matches no existing 1-based index.
        IndGoujon = -1              'pour eviter un gougon existant
        Frm_AddHilti.ShowDialog()
        Frm_AddHilti.Dispose()
        If iComWnd = Enu_Fenetre.Annuler Then Exit Sub
        ' Unless the dialog was cancelled, saving becomes available.
        MenuEnregistrerBase.Enabled = True
    End Sub

    Private Sub MenuSupprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSupprimer.Click
        ' Mono's GetCellCount leaves out the cells of selected rows; SelectedCells counts them.
        Dim NbCellsSelected As Integer = Grid_Studs.SelectedCells.Count         'Verif ligne entiere

        If NbCellsSelected <= 0 Then Exit Sub
        ' Selecting everything clears both grid and list; the save button stays disabled, so
        ' saving is then offered through the closing prompt.
        If Grid_Studs.AreAllCellsSelected(True) Then
            If DemandeConfirmation(Bloc("DELETEALL") & " ?") Then
                Grid_Studs.Rows.Clear()
                tabHilti.Clear()
                lModif = True
                MenuEnregistrerBase.Enabled = False
            End If
        Else

            Dim i, j, IndiceHilti As Integer
            Dim StrRef As New StringBuilder
            Dim StrLibre As New StringBuilder
            Dim IndiceTab As New List(Of Integer)
            Dim IndiceRowGrid As New List(Of Integer)

            Dim lFind As Boolean

            'CREATION de la demande de confirmation
            '
            StrRef.Append(Bloc("CONFIRM") & " :")
            For i = 0 To NbCellsSelected - 1

                ' Every selected row yields one cell per column, so indices are deduplicated to
                ' list each stud once in the confirmation.
                IndiceHilti = CInt(Grid_Studs(Col_Ind.Index, Grid_Studs.SelectedCells(i).RowIndex).Value)
                If Not IndiceTab.Contains(IndiceHilti) Then
                    IndiceTab.Add(IndiceHilti)
                    IndiceRowGrid.Add(Grid_Studs.SelectedCells(i).RowIndex)
                    StrRef.Append(Environment.NewLine)
                    StrRef.Append("     " & tabHilti(IndiceHilti - 1).Etiquette)
                End If
            Next
            '
            'Demande de confirmation
            '
            If DemandeConfirmation(StrRef.ToString) Then
                ' Sorting lets both loops remove from the highest position down, so earlier
                ' removals never shift positions still to be removed; e.g. rows 2 and 5 are
                ' removed as 5 then 2.
                IndiceTab.Sort()
                IndiceRowGrid.Sort()

                For i = IndiceRowGrid.Count - 1 To 0 Step -1
                    Grid_Studs.Rows.Remove(Grid_Studs.Rows(IndiceRowGrid(i)))
                Next
                For i = IndiceTab.Count - 1 To 0 Step -1
                    tabHilti.Remove(tabHilti(IndiceTab(i) - 1))
                Next

                lModif = True
                MenuEnregistrerBase.Enabled = True
                Grid_Studs.Refresh()

                'reindexation dans la colonne indice
                '
                For i = 0 To tabHilti.Count - 1
                    j = 0
                    lFind = False
                    While j < Grid_Studs.Rows.Count And Not lFind
                        If Grid_Studs(Col_Label.Index, j).Value.ToString = tabHilti(i).Etiquette Then
                            lFind = True
                            Grid_Studs(Col_Ind.Index, j).Value = i + 1
                        End If
                        j += 1
                    End While
                Next
            End If
        End If
    End Sub

    Private Sub MenuEnregistrerBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    MenuEnregistrerBase.Click
        Call SaveBase()
    End Sub

    Private Sub SaveBase()
        ' The flag is cleared before writing, so a failure during the save still leaves the form
        ' considered saved.
        lModif = False
        MenuEnregistrerBase.Enabled = lModif
        Dim nPerso As Integer
        If My.Computer.FileSystem.FileExists(FileACB.HiltiPerso) Then
            Dim Rep, Nom, NomCopy As String
            Rep = Repertoire(FileACB.HiltiPerso)
            ' Nom is whatever follows Rep in the path, so the backup sits beside the original;
            ' e.g. dir\studs.txt is copied to dir\Previous_studs.txt.
            Nom = FileACB.HiltiPerso.Substring(Rep.Length)
            NomCopy = Rep & "Previous_" & Nom
            ' The previous backup is deleted first because CopyFile without overwrite fails when
            ' the target exists.
            If My.Computer.FileSystem.FileExists(NomCopy) Then My.Computer.FileSystem.DeleteFile(NomCopy)
            My.Computer.FileSystem.CopyFile(FileACB.HiltiPerso, NomCopy)
        End If
        Call StockeBase(FileACB.HiltiPerso, nPerso)
        ' The message is shown only when at least one custom stud was written; its $ placeholder
        ' receives the count.
        If nPerso > 0 Then Call UserInformation(RemplaceDollar(Bloc("SAVEBASE"), Format(nPerso, "0")))
    End Sub
    ''' <summary>
    ''' True when no other entry has the same label, compared trimmed and case-insensitively;
    ''' iExcept is the 0-based index to skip, e.g. the stud being edited, and -1 skips none.
    ''' </summary>
    Public Function NouveauLabelValide(ByVal Label As String, ByVal iExcept As Integer) As Boolean
        If tabHilti.Count = 0 Then Return True
        Dim i As Integer
        Dim Labelfind As Boolean = False
        i = 0
        While i < tabHilti.Count And Not Labelfind
            Labelfind = ((tabHilti(i).Etiquette.Trim.ToUpper = Label.ToUpper.Trim) And (i <> iExcept))
            i += 1
        End While
        Return Not Labelfind
    End Function

    ''' <summary>
    ''' Writes a header and one line per custom stud into fixed columns and returns the count in
    ''' nPerso; fixed studs are never written.
    ''' </summary>
    Private Sub StockeBase(ByVal NomFichier As String, ByRef nPerso As Integer)
        Dim Chaine As String
        Dim Temp As New List(Of String)
        '
        'Decalage des Col
        '
        Dim StrNull As String = "00000000.0000"
        '
        Dim Coeff As Single = 1000.0          'Conversion m --> mm
        Dim Coeff2 As Single = 0.001     'conversion N -->  kN
        Dim i As Integer
        ' Character positions for the height and the four resistances; the label and its comma
        ' come before the first one.
        Dim iCol() As Integer = {30, 42, 54, 66, 78}
        '
        'Par defaut mm, et kN
        '

        nPerso = 0
        Temp.Clear()
        '
        'Titre
        '
        Chaine = "Hilti Label"
        PositionneDansChaine(Chaine, iCol(0), "Htot (mm)")
        PositionneDansChaine(Chaine, iCol(1), "PRd1 (kN)")
        PositionneDansChaine(Chaine, iCol(2), "PRd2 (kN)")
        PositionneDansChaine(Chaine, iCol(3), "PRd3 (kN)")
        PositionneDansChaine(Chaine, iCol(4), "PRd4 (kN)")
        Temp.Add(Chaine)
        '
        'Les donnees
        '
        For i = 0 To tabHilti.Count - 1
            If tabHilti(i).lCustom Then
                Chaine = tabHilti(i).Etiquette & ","        'Label
                ' Values are converted from internal units for writing; e.g. a height of 0.1
                ' becomes 100 and a resistance of 45000 becomes 45.
                PositionneDansChaine(Chaine, iCol(0), FrmReel(tabHilti(i).Htot * Coeff, 1))
                PositionneDansChaine(Chaine, iCol(1), FrmReel(tabHilti(i).PHiltiRd(0) * Coeff2, 1))
                PositionneDansChaine(Chaine, iCol(2), FrmReel(tabHilti(i).PHiltiRd(1) * Coeff2, 1))
                PositionneDansChaine(Chaine, iCol(3), FrmReel(tabHilti(i).PHiltiRd(2) * Coeff2, 1))
                PositionneDansChaine(Chaine, iCol(4), FrmReel(tabHilti(i).PHiltiRd(3) * Coeff2, 1))

                Temp.Add(Chaine)
                nPerso = nPerso + 1
            End If
        Next
        '
        'Ecriture du fichier
        '
        If nPerso > 0 Then
            ' With no custom stud the file is removed instead of keeping a header-only file; the
            ' backup made by SaveBase remains.
            Call EcrireFile(NomFichier, Temp)
        Else        'Suppression du fichier si existant et base personalisee vide
            If My.Computer.FileSystem.FileExists(NomFichier) Then My.Computer.FileSystem.DeleteFile(NomFichier)
        End If
    End Sub

End Class
