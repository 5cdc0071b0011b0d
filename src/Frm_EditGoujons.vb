Imports System.Text

''' <summary>
''' Shows the headed studs (official file, then the custom file) in a grid and lets the user add,
''' edit in the grid and delete custom entries, then write them to FileACB.StudsPerso with a backup
''' of the old file. Grid row i always mirrors tabGoujons(i); column 0 holds the 1-based position.
''' Official rows are read-only. Any change sets lModif, and closing the form then offers to save.
''' </summary>
Public Class Frm_EditGoujons

    ''' <summary>
    ''' Working list of studs, in grid row order.
    ''' </summary>
    Public tabGoujons As New List(Of Cls_Connecteur)
    ''' <summary>
    ''' True while the grid is filled by code, so that the values set then are not user changes.
    ''' </summary>
    Dim lBuild As Boolean
    Dim lModif As Boolean

    Dim Bloc As New Dictionary(Of String, String)
    Dim ColorBCustom As Color = LightGreenAM
    Dim ColorBFixe As Color = PaleGrayAM

    ''' <summary>
    ''' Columns of the written file: the label and its comma come first, then the six values.
    ''' </summary>
    Private Shared ReadOnly iColFichier() As Integer = {29, 41, 53, 65, 77, 89}

    Private Sub Frm_EditGoujons_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        GestionLangue()
        InitialisationFenetre()
    End Sub

    Public Sub GestionLangue()
        Dim Temp As New cls_LinesOfFile(FileACB.Langue, "#FRMEDITGOUJONS")
        Temp.CreationBloc(Bloc)

        Try
            Me.Text = Bloc("TITLE")
            cmd_Annuler.Text = Bloc("CLOSE")
            Col_Ind.HeaderText = "i"
            Col_Ind.HeaderCell.ToolTipText = Bloc("INDICE")
            Col_Label.HeaderText = Bloc("LABEL")
            Col_Label.HeaderCell.ToolTipText = Bloc("LABEL")
            ' Lengths are shown in the user's dimension unit, strengths in the pressure unit.
            Col_Ht.HeaderText = "Ht (" & tabUnitLongueur(indUnitDimensions) & ")"
            Col_Ht.HeaderCell.ToolTipText = Bloc("HTOTAL")
            Col_PhiTige.HeaderText = "d (" & tabUnitLongueur(indUnitDimensions) & ")"
            Col_PhiTige.HeaderCell.ToolTipText = Bloc("PHITIGE")
            Col_PhiTete.HeaderText = "dh (" & tabUnitLongueur(indUnitDimensions) & ")"
            Col_PhiTete.HeaderCell.ToolTipText = Bloc("PHITETE")
            Col_HTete.HeaderText = "k (" & tabUnitLongueur(indUnitDimensions) & ")"
            Col_HTete.HeaderCell.ToolTipText = Bloc("HTETE")
            Col_Fy.HeaderText = "fy (" & tabUnitPression(indUnitPression) & ")"
            Col_Fy.HeaderCell.ToolTipText = Bloc("FY")
            Col_Fu.HeaderText = "fu (" & tabUnitPression(indUnitPression) & ")"
            Col_Fu.HeaderCell.ToolTipText = Bloc("FU")
            '
            MenuNouveau.Text = Bloc("MNUNEW")
            MenuModifier.Text = Bloc("MNUMODIFY")
            MenuSupprimer.Text = Bloc("MNUDELETE")
            MenuEnregistrerBase.Text = Bloc("MNUSAVE")
            MenuNouveau.ToolTipText = Bloc("TTMNUNEW")
            MenuModifier.ToolTipText = Bloc("TTMNUMODIFY")
            MenuSupprimer.ToolTipText = Bloc("TTMNUDELETE")
            MenuEnregistrerBase.ToolTipText = Bloc("TTMNUSAVE")

        Catch ex As Exception
            Call GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try
    End Sub

    Public Sub InitialisationFenetre()
        Me.Icon = Frm_LorlaZo.Icon
        HelpProvider.HelpNamespace = FileACB.Help

        lModif = False
        MenuEnregistrerBase.Enabled = False

        'Config grille
        Grid_Studs.CellBorderStyle = DataGridViewCellBorderStyle.None
        Grid_Studs.DefaultCellStyle.Padding = New Padding(0)
        Grid_Studs.Font = New Font(Grid_Studs.Font.FontFamily, 8, FontStyle.Regular, GraphicsUnit.Point)
        Grid_Studs.BorderStyle = BorderStyle.FixedSingle
        Col_Ind.DefaultCellStyle.BackColor = Color.GhostWhite

        GetDataBaseStuds(tabGoujons, False)     'officiels puis personnels (lCustom)
        RemplirGrille()
    End Sub

    ''' <summary>
    ''' Rebuilds every row from tabGoujons, so that the index column follows the list.
    ''' </summary>
    Private Sub RemplirGrille()
        lBuild = True
        Grid_Studs.Rows.Clear()
        For Each MyStud As Cls_Connecteur In tabGoujons
            AddGoujonDansGrille(MyStud, False)
        Next
        lBuild = False
        MAJ_BarreOutils()
    End Sub

    ''' <summary>
    ''' Appends one row for a stud; only custom rows can be edited.
    ''' </summary>
    Private Sub AddGoujonDansGrille(ByVal MyStud As Cls_Connecteur, ByVal lAff As Boolean)
        Dim lSoft As Boolean = lBuild
        lBuild = True

        Dim nRow As Integer = Grid_Studs.Rows.Add()
        With Grid_Studs.Rows(nRow)
            .Height = 20
            .ReadOnly = Not MyStud.lCustom
            .Cells(Col_Label.Index).Style.BackColor = If(MyStud.lCustom, ColorBCustom, ColorBFixe)
            .Cells(Col_Ind.Index).Value = nRow + 1
            .Cells(Col_Label.Index).Value = MyStud.Etiquette
            For iCol As Integer = Col_Ht.Index To Col_Fu.Index
                .Cells(iCol).Value = TexteValeur(MyStud, iCol)
            Next
        End With
        If lAff Then Grid_Studs.FirstDisplayedScrollingRowIndex = nRow

        lBuild = lSoft
    End Sub

    ''' <summary>
    ''' Text of a value column in the display unit (lengths are stored in m, fy and fu in MPa).
    ''' </summary>
    Private Function TexteValeur(ByVal S As Cls_Connecteur, ByVal iCol As Integer) As String
        Select Case iCol
            Case Col_Ht.Index : Return GetStringNoUnit(S.Htot, Enu_TypeVariable.Dimension)
            Case Col_PhiTige.Index : Return GetStringNoUnit(S.PhiTige, Enu_TypeVariable.Dimension)
            Case Col_PhiTete.Index : Return GetStringNoUnit(S.PhiTete, Enu_TypeVariable.Dimension)
            Case Col_HTete.Index : Return GetStringNoUnit(S.HTete, Enu_TypeVariable.Dimension)
            Case Col_Fy.Index : Return GetStringNoUnit(S.fy, Enu_TypeVariable.Pression)
            Case Else : Return GetStringNoUnit(S.fu, Enu_TypeVariable.Pression)
        End Select
    End Function

    ''' <summary>
    ''' Stores a value typed in the display unit into the stud field of the column.
    ''' </summary>
    Private Sub AffecteValeur(ByVal S As Cls_Connecteur, ByVal iCol As Integer, ByVal Valeur As Double)
        Dim kL As Double = kUnitLongueur(indUnitDimensions)
        Select Case iCol
            Case Col_Ht.Index : S.Htot = Valeur * kL
            Case Col_PhiTige.Index : S.PhiTige = Valeur * kL
            Case Col_PhiTete.Index : S.PhiTete = Valeur * kL
            Case Col_HTete.Index : S.HTete = Valeur * kL
            Case Col_Fy.Index : S.fy = Valeur * kUnitPression(indUnitPression)
            Case Col_Fu.Index : S.fu = Valeur * kUnitPression(indUnitPression)
        End Select
    End Sub

    ''' <summary>
    ''' Modify and delete apply to custom studs only.
    ''' </summary>
    Private Sub MAJ_BarreOutils()
        Dim lCustom As Boolean = Grid_Studs.CurrentRow IsNot Nothing AndAlso tabGoujons(Grid_Studs.CurrentRow.Index).lCustom
        MenuModifier.Enabled = lCustom
        MenuSupprimer.Enabled = lCustom
    End Sub

    Private Sub Grid_Studs_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid_Studs.SelectionChanged
        If Not lBuild Then MAJ_BarreOutils()
    End Sub

    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        Me.Close()
    End Sub

    Private Sub Frm_EditGoujons_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lModif Then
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
    ''' A new custom stud, copied from the selected one, with a label not yet in the list; its label
    ''' is then opened for editing.
    ''' </summary>
    Private Sub MenuNouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNouveau.Click
        Dim MyStud As New Cls_Connecteur
        If Grid_Studs.CurrentRow IsNot Nothing Then MyStud.TransfertFrom(tabGoujons(Grid_Studs.CurrentRow.Index))
        Dim i As Integer = 1
        MyStud.Etiquette = Bloc("NEWLABEL")
        While Not NouveauLabelValide(MyStud.Etiquette, -1)
            i += 1
            MyStud.Etiquette = Bloc("NEWLABEL") & " " & i
        End While
        MyStud.lCustom = True
        tabGoujons.Add(MyStud)
        AddGoujonDansGrille(MyStud, True)
        lModif = True
        MenuEnregistrerBase.Enabled = True

        Grid_Studs.CurrentCell = Grid_Studs(Col_Label.Index, tabGoujons.Count - 1)
        Grid_Studs.BeginEdit(True)
    End Sub

    ''' <summary>
    ''' Also runs on a double-click in the grid: edits the current cell of a custom row.
    ''' </summary>
    Private Sub MenuModifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuModifier.Click, Grid_Studs.CellDoubleClick
        If Grid_Studs.CurrentCell Is Nothing OrElse Grid_Studs.CurrentRow.ReadOnly Then Exit Sub
        If Grid_Studs.CurrentCell.ReadOnly Then Grid_Studs.CurrentCell = Grid_Studs(Col_Label.Index, Grid_Studs.CurrentRow.Index)
        Grid_Studs.BeginEdit(True)
    End Sub

    ''' <summary>
    ''' The label must be non-empty, without comma (the file separator) and unique; values must be
    ''' positive numbers. A refused entry stays in edit mode, written in the error colour.
    ''' </summary>
    Private Sub Grid_Studs_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles Grid_Studs.CellValidating
        If lBuild OrElse Not Grid_Studs.IsCurrentCellInEditMode Then Exit Sub
        Dim Texte As String = CStr(e.FormattedValue).Trim
        Dim Erreur As String = ""

        If e.ColumnIndex = Col_Label.Index Then
            If Texte = "" Or Texte.Contains(",") Then
                Erreur = Bloc("ERRLABEL")
            ElseIf Not NouveauLabelValide(Texte, e.RowIndex) Then
                Erreur = Bloc("ERRLABELBASE")
            End If
        Else
            Texte = TraiteReal(Texte)
            If Not IsNumeric(Texte) OrElse CDbl(Texte) <= 0 Then Erreur = BlocMessage("ERRVALNUM")
        End If

        Grid_Studs(e.ColumnIndex, e.RowIndex).ErrorText = Erreur
        If Grid_Studs.EditingControl IsNot Nothing Then
            Grid_Studs.EditingControl.ForeColor = If(Erreur = "", ColorOK.Couleur, ColorError.Couleur)
        End If
        e.Cancel = (Erreur <> "")
    End Sub

    ''' <summary>
    ''' A committed cell is copied into its stud and shown in the modified colour.
    ''' </summary>
    Private Sub Grid_Studs_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid_Studs.CellValueChanged
        If lBuild OrElse e.RowIndex < 0 Then Exit Sub
        Dim Cellule As DataGridViewCell = Grid_Studs(e.ColumnIndex, e.RowIndex)
        Dim Texte As String = CStr(Cellule.Value).Trim

        If e.ColumnIndex = Col_Label.Index Then
            tabGoujons(e.RowIndex).Etiquette = Texte
        Else
            AffecteValeur(tabGoujons(e.RowIndex), e.ColumnIndex, CDbl(TraiteReal(Texte)))
        End If
        Cellule.Style.ForeColor = ColorModifie.Couleur
        lModif = True
        MenuEnregistrerBase.Enabled = True
    End Sub

    ''' <summary>
    ''' Deletes the selected custom studs after confirmation; official ones are left.
    ''' </summary>
    Private Sub MenuSupprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSupprimer.Click
        Dim Indices As New List(Of Integer)
        Dim StrRef As New StringBuilder

        StrRef.Append(Bloc("CONFIRM") & " :")
        For Each MyRow As DataGridViewRow In Grid_Studs.SelectedRows
            If tabGoujons(MyRow.Index).lCustom Then
                Indices.Add(MyRow.Index)
                StrRef.Append(Environment.NewLine & "     " & tabGoujons(MyRow.Index).Etiquette)
            End If
        Next
        If Indices.Count = 0 OrElse Not DemandeConfirmation(StrRef.ToString) Then Exit Sub

        ' From the highest index down, so that a removal does not shift the next ones.
        Indices.Sort()
        For i As Integer = Indices.Count - 1 To 0 Step -1
            tabGoujons.RemoveAt(Indices(i))
        Next
        RemplirGrille()
        lModif = True
        MenuEnregistrerBase.Enabled = True
    End Sub

    Private Sub MenuEnregistrerBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEnregistrerBase.Click
        Call SaveBase()
    End Sub

    Private Sub SaveBase()
        lModif = False
        MenuEnregistrerBase.Enabled = lModif
        Dim nPerso As Integer
        SauveBaseGoujons(FileACB.StudsPerso, tabGoujons, nPerso)
        If nPerso > 0 Then Call UserInformation(RemplaceDollar(Bloc("SAVEBASE"), Format(nPerso, "0")))
    End Sub

    ''' <summary>
    ''' True when no other entry has the same label (trimmed, case-insensitive); iExcept is the
    ''' 0-based index to skip, -1 for none.
    ''' </summary>
    Public Function NouveauLabelValide(ByVal Label As String, ByVal iExcept As Integer) As Boolean
        For i As Integer = 0 To tabGoujons.Count - 1
            If i <> iExcept AndAlso tabGoujons(i).Etiquette.Trim.ToUpper = Label.Trim.ToUpper Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Copies the existing file to Previous_name beside it, then writes the custom studs of Liste
    ''' to NomFichier (nPerso = their number); the file is deleted when there is none.
    ''' </summary>
    Public Shared Sub SauveBaseGoujons(ByVal NomFichier As String, ByVal Liste As List(Of Cls_Connecteur), ByRef nPerso As Integer)
        If My.Computer.FileSystem.FileExists(NomFichier) Then
            Dim Rep As String = Repertoire(NomFichier)
            Dim NomCopy As String = Rep & "Previous_" & NomFichier.Substring(Rep.Length)
            If My.Computer.FileSystem.FileExists(NomCopy) Then My.Computer.FileSystem.DeleteFile(NomCopy)
            My.Computer.FileSystem.CopyFile(NomFichier, NomCopy)
        End If
        Call StockeBase(NomFichier, Liste, nPerso)
    End Sub

    ''' <summary>
    ''' Layout read by RecupereStudsFromFile: a header line, then "Label," and Htot, d, dh, k in mm
    ''' and fy, fu in MPa, in fixed columns with a "." decimal separator.
    ''' </summary>
    Private Shared Sub StockeBase(ByVal NomFichier As String, ByVal Liste As List(Of Cls_Connecteur), ByRef nPerso As Integer)
        Dim Temp As New List(Of String)
        Dim Chaine As String = "Stud Label"
        Dim Titres() As String = {"Htot (mm)", "d (mm)", "dh (mm)", "k (mm)", "fy (MPa)", "fu (MPa)"}
        Dim i As Integer

        For i = 0 To 5
            PositionneDansChaine(Chaine, iColFichier(i), Titres(i))
        Next
        Temp.Add(Chaine)

        nPerso = 0
        For Each S As Cls_Connecteur In Liste
            If S.lCustom Then
                ' m -> mm for the four lengths; fy and fu are already in MPa.
                Dim Valeurs() As Double = {S.Htot * 1000, S.PhiTige * 1000, S.PhiTete * 1000, S.HTete * 1000, S.fy, S.fu}
                Chaine = S.Etiquette & ","
                For i = 0 To 5
                    PositionneDansChaine(Chaine, iColFichier(i), Valeurs(i).ToString("0.###", Globalization.CultureInfo.InvariantCulture))
                Next
                Temp.Add(Chaine)
                nPerso += 1
            End If
        Next

        If nPerso > 0 Then
            Call EcrireFile(NomFichier, Temp)
        ElseIf My.Computer.FileSystem.FileExists(NomFichier) Then
            My.Computer.FileSystem.DeleteFile(NomFichier)
        End If
    End Sub

End Class
