''' <summary>
''' Read-only browser of the profile database FileACB.SectionsNew: the series, the profiles of the
''' chosen series with their dimensions, the drawing of the chosen profile (the dimension of the
''' clicked column drawn in red), its availability per standard and its delivery conditions. The
''' sheet button prints the profile sheet (AAA_EditionCATALOGUE) with its section properties.
''' </summary>
Public Class Frm_Catalogue

    ''' <summary>
    ''' True while lists and grids are filled by code; the change handlers then do nothing.
    ''' </summary>
    Private lBuild As Boolean
    Private MyCatalogue As strucCatalogue
    ''' <summary>
    ''' Only its standards table (ids and names) is used, to name the availability columns.
    ''' </summary>
    Private SteelBase As strucBaseAciers
    Private ILangueDelivery As Integer = 0
    ''' <summary>
    ''' Profile shown, dimensions in m; Nothing when no profile is selected.
    ''' </summary>
    Private MySection As Cls_Section

    Private Bloc As New Dictionary(Of String, String)
    Private strDelivery As String = "$"
    Private strAvail As String = "1"
    Private strNotAvail As String = "0"

    Private Sub Frm_Catalogue_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GestionLangue()
        InitialiseFenetre()
    End Sub

    Private Sub GestionLangue()
        Dim Temp As New cls_LinesOfFile(FileACB.Langue, "#FRMCATALOGUE")
        Temp.CreationBloc(Bloc)

        Try
            Me.Text = Bloc("TITLE")
            cmd_Fiche.Text = Bloc("SHEET")
            cmd_Fermer.Text = Bloc("CLOSE")
            etq_Serie.Text = Bloc("SERIE")
            etq_Profil.Text = Bloc("PROFIL")
            etq_Standards.Text = Bloc("STANDARDS")
            Col_Profile.HeaderText = Bloc("PROFIL")
            Col_Norme.HeaderText = Bloc("STANDARD")
            ' Dimensions in the user's dimension unit, as GetStringNoUnit writes them.
            Col_Ht.HeaderText = "Ht (" & tabUnitLongueur(indUnitDimensions) & ")"
            Col_Bf.HeaderText = "bf (" & tabUnitLongueur(indUnitDimensions) & ")"
            Col_Tf.HeaderText = "tf (" & tabUnitLongueur(indUnitDimensions) & ")"
            Col_Tw.HeaderText = "tw (" & tabUnitLongueur(indUnitDimensions) & ")"
            Col_Rc.HeaderText = "rc (" & tabUnitLongueur(indUnitDimensions) & ")"
            Col_Ht.HeaderCell.ToolTipText = Bloc("HTOTAL")
            Col_Bf.HeaderCell.ToolTipText = Bloc("BF")
            Col_Tf.HeaderCell.ToolTipText = Bloc("TF")
            Col_Tw.HeaderCell.ToolTipText = Bloc("TW")
            Col_Rc.HeaderCell.ToolTipText = Bloc("RC")
            strDelivery = Bloc("DELIVERY")
            strAvail = Bloc("AVAIL")
            strNotAvail = Bloc("NOTAVAIL")

        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try
    End Sub

    Private Sub InitialiseFenetre()
        lBuild = True
        Me.Icon = Frm_LorlaZo.Icon
        HelpProvider.HelpNamespace = FileACB.Help

        InitialiseCatalogue(FileACB.SectionsNew, MyCatalogue)
        InitialiseBaseAciers(FileACB.SteelsNew, FreeFile(), SteelBase)

        ' Delivery texts in the interface language, else in English, else in the first language.
        If MyCatalogue.Langues.IndexOf(InfoACB.Langue) >= 0 Then
            ILangueDelivery = MyCatalogue.Langues.IndexOf(InfoACB.Langue)
        ElseIf MyCatalogue.Langues.IndexOf("EN") >= 0 Then
            ILangueDelivery = MyCatalogue.Langues.IndexOf("EN")
        End If

        For Each MyGrille As DataGridView In New DataGridView() {Grid_Profiles, Grid_Standards, GridDelivery}
            MyGrille.Font = New Font(MyGrille.Font.FontFamily, 8, FontStyle.Regular, GraphicsUnit.Point)
            MyGrille.CellBorderStyle = DataGridViewCellBorderStyle.SingleVertical
        Next
        Col_Message.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        GridDelivery.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

        lst_Series.Items.Clear()
        For Each Serie As String In MyCatalogue.Series.Keys
            lst_Series.Items.Add(Serie)
        Next
        cmd_Fiche.Enabled = False

        lBuild = False
        If lst_Series.Items.Count > 0 Then lst_Series.SelectedIndex = 0
    End Sub

    Private Sub lst_Series_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst_Series.SelectedIndexChanged
        If lBuild Or lst_Series.SelectedIndex < 0 Then Exit Sub
        RemplirProfiles(lst_Series.Text)
    End Sub

    ''' <summary>
    ''' One row per profile of the series, with the same filter and marks as the section dialog:
    ''' with lSoftLimited only the profiles of the software are listed, the others are grey with a
    ''' leading "*". Each row keeps its Cls_SectionNew in Tag.
    ''' </summary>
    Private Sub RemplirProfiles(ByVal Serie As String)
        Dim CouleurProGrille() As Color = {Color.LightGray, Color.White}

        lBuild = True
        Grid_Profiles.Rows.Clear()
        For Each P As Cls_SectionNew In MyCatalogue.Series(Serie).Profiles.Values
            If P.lSoft Or Not OptionsDataBase.lSoftLimited Then
                Dim i As Integer = Grid_Profiles.Rows.Add(If(P.lSoft, "", "*") & P.Etiquette, _
                    GetStringNoUnit(P.Ht, Enu_TypeVariable.Dimension), GetStringNoUnit(P.Bf, Enu_TypeVariable.Dimension), _
                    GetStringNoUnit(P.Tf, Enu_TypeVariable.Dimension), GetStringNoUnit(P.Tw, Enu_TypeVariable.Dimension), _
                    GetStringNoUnit(P.Rc, Enu_TypeVariable.Dimension))
                Grid_Profiles.Rows(i).Tag = P
                Grid_Profiles.Rows(i).DefaultCellStyle.BackColor = If(P.lSoft, CouleurProGrille(i Mod 2), Color.Gray)
            End If
        Next
        lBuild = False
        AfficheProfile()
    End Sub

    ''' <summary>
    ''' Also runs when another column of the same row is clicked, to redraw the red dimension.
    ''' </summary>
    Private Sub Grid_Profiles_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid_Profiles.CurrentCellChanged
        If Not lBuild Then AfficheProfile()
    End Sub

    ''' <summary>
    ''' Shows the profile of the current row: availability per standard (named from the steel
    ''' base table), delivery conditions flagged 1 for it, and the drawing.
    ''' </summary>
    Private Sub AfficheProfile()
        Grid_Standards.Rows.Clear()
        GridDelivery.Rows.Clear()
        etq_Delivery.Text = ""
        MySection = Nothing
        cmd_Fiche.Enabled = (Grid_Profiles.CurrentRow IsNot Nothing)

        If Grid_Profiles.CurrentRow IsNot Nothing Then
            Dim P As Cls_SectionNew = CType(Grid_Profiles.CurrentRow.Tag, Cls_SectionNew)
            MySection = New Cls_Section(P.Gamme, P.Etiquette, P.Ht, P.Bf, P.Tf, P.Tw, P.Rc, 0, 0)

            For i As Integer = 0 To MyCatalogue.nbStandard - 1
                Dim j As Integer = SteelBase.IndexStd.IndexOf(MyCatalogue.IndexStand(i))
                Dim lDispo As Boolean = (P.IndStandart(i) = EnuComp.Avail)
                Dim iRow As Integer = Grid_Standards.Rows.Add(If(j >= 0, SteelBase.NormeStd(j), CStr(MyCatalogue.IndexStand(i))), _
                                                             If(lDispo, strAvail, strNotAvail))
                Grid_Standards(Col_Dispo.Index, iRow).Style.BackColor = If(lDispo, LightGreenAM, PaleGrayAM)
            Next

            etq_Delivery.Text = RemplaceDollar(strDelivery, P.Etiquette)
            For ip As Integer = 0 To MyCatalogue.nbDelivery - 1
                If P.IndDeliv(ip) = 1 Then
                    GridDelivery.Rows.Add(CStr(GridDelivery.Rows.Count + 1), MyCatalogue.Delivery(ip)(ILangueDelivery))
                End If
            Next
        End If
        img_Section.Invalidate()
    End Sub

    ''' <summary>
    ''' Same framing as the catalogue sheet (Cls_Rapport.DrawCataloguDansRapport) with a wider side
    ''' margin for the dimension texts; the dimension of the current column (Col_Ht -> "Ht", ...)
    ''' is drawn in red.
    ''' </summary>
    Private Sub img_Section_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Section.Paint
        If MySection Is Nothing Then Exit Sub
        Dim sWI As Single = img_Section.ClientRectangle.Width
        Dim sHI As Single = img_Section.ClientRectangle.Height
        Dim HBBox As Single = 2 * MySection.Tf
        Dim xMax As Double = MySection.Bf / 2 + 2 * HBBox
        Dim yMax As Double = MySection.Ht / 2 + HBBox
        Dim MyParAff As strAffichage
        Dim Cote As String = ""

        If Grid_Profiles.CurrentCell IsNot Nothing Then Cote = Grid_Profiles.Columns(Grid_Profiles.CurrentCell.ColumnIndex).Name.Substring(4)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ParametresAffichage(MyParAff, -xMax, -yMax, 2 * xMax, 2 * yMax, sWI, sHI)
        MySection.DrawSectionCatalogue(e.Graphics, sHI, sWI, MyParAff, HBBox, "", Cote, 0, 0)
    End Sub

    ''' <summary>
    ''' Profile sheet: the five dimensions in m, and the twelve properties in the order and units
    ''' fixed by AAA_EditionCATALOGUE (kg/m, cm2, cm4, cm3, cm3, cm, cm2, cm4, cm3, cm3, cm, cm4).
    ''' </summary>
    Private Sub cmd_Fiche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Fiche.Click
        If MySection Is Nothing Then Exit Sub
        Dim S As Cls_Section = MySection
        Dim ValDimension As New List(Of Double)(New Double() {S.Ht, S.Bf, S.Tf, S.Tw, S.Rc})
        Dim Valeurs() As Double = {S.MasseLineiqueProfile, S.AireProfile * 10000.0, S.InertieYYProfile * 100000000.0, _
                                   S.ModuleElastiqueYYProfile * 1000000.0, S.ModulePlastiqueYYProfile * 1000000.0, S.RayonGirationY * 100, _
                                   S.AireCisaillementProfile * 10000.0, S.InertieZZProfile * 100000000.0, S.ModuleElastiqueZZProfile * 1000000.0, _
                                   S.ModulePlastiqueZZProfile * 1000000.0, S.RayonGirationZZProfile * 100, S.InertieTorsionProfile * 100000000.0}
        Dim Cles() As String = {"PROPG", "PROPA", "PROPIY", "PROPWELY", "PROPWPLY", "PROPIRY", "PROPAVZ", "PROPIZ", "PROPWELZ", "PROPWPLZ", "PROPIRZ", "PROPIT"}
        Dim Propriete As New List(Of String)
        Dim ValPropriete As New List(Of String)

        For i As Integer = 0 To Cles.GetUpperBound(0)
            Propriete.Add(Bloc(Cles(i)))
            ValPropriete.Add(Format(Valeurs(i), "0.0#"))
        Next
        Dim Titre As New List(Of String)(New String() {Bloc("SHEETTITLE"), Bloc("SHEETDRAWING"), Bloc("SHEETPROPERTIES")})

        AAA_EditionCATALOGUE(S.Gamme, S.Etiquette, ValDimension, Propriete, ValPropriete, Titre)
    End Sub

    Private Sub cmd_Fermer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Fermer.Click
        Me.Close()
    End Sub

End Class
