Imports System.Drawing.Printing
''' <summary>
''' Viewer of the global report MyNote: its pages are drawn by Cls_Rapport, stacked downward, in
''' img_Page with scroll bars, zoom and previous/next page; the pane on the left lists the note's
''' titles and jumps to their page. The note can be printed, exported to the PDF printer and, for a
''' calculation note, regenerated in another language or detail level. MyNote belongs to the
''' callers, which dispose it after the dialog closes.
''' </summary>
Public Class Frm_NoteCalcul

    Private Bloc As New Dictionary(Of String, String)
    ''' <summary>
    ''' Screen width in pixels of a page per zoom percent: 100 % gives 794 pixels, an A4 page at 96
    ''' dpi. OptionsEditeur.ZoomValue holds the zoom in percent.
    ''' </summary>
    Private Const PIXELSPARPOURCENT As Single = 7.94F
    Private Const ZOOMMIN As Integer = 30
    Private Const ZOOMMAX As Integer = 300
    Private Const PASZOOM As Integer = 10
    ''' <summary>
    ''' Grey space in pixels left and right of the page when it is wider than the view.
    ''' </summary>
    Private Const MARGEPAGE As Integer = 10
    ''' <summary>
    ''' Page width for which MyNote.InitialisationAffichage last ran on screen; -1 forces a new
    ''' initialisation (after printing, which initialises it for the printer).
    ''' </summary>
    Private sWiInit As Single = -1
    Private iPagePrint As Integer
    ''' <summary>
    ''' True until Load has run: the layout events raised while the form is built must not read
    ''' MyNote, which may not exist yet when only a button is set on the default instance.
    ''' </summary>
    Private lBuild As Boolean = True

    Public Sub New()
        InitializeComponent()
        ' Size and state are set here, before ShowDialog centres the window as the caller asked.
        Me.Size = New Size(OptionsEditeur.WidthForm, OptionsEditeur.HeightForm)
        If OptionsEditeur.lMaximised Then Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Frm_NoteCalcul_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GestionLangue()
        InitialisationFenetre()
        lBuild = False
        MAJ_ScrollBars()
    End Sub

    Private Sub GestionLangue()

        Dim MyLecteur As New cls_LinesOfFile(FileACB.Langue, "#FRMNOTECALCUL")
        MyLecteur.CreationBloc(Bloc)
        Try
            Me.Text = Bloc("TITLE")
            Btn_Imprimer.Text = Bloc("PRINT")
            BtnExportPDF.Text = Bloc("EXPORTPDF")
            Btn_PagePrecedente.ToolTipText = Bloc("PREVIOUS")
            Btn_PageSuivante.ToolTipText = Bloc("NEXT")
            Btn_ZoomMoins.ToolTipText = Bloc("ZOOMOUT")
            Btn_ZoomPlus.ToolTipText = Bloc("ZOOMIN")
            Btn_Langue.Text = Bloc("LANGUAGE")
            Btn_Options.Text = Bloc("DETAIL")
            ' Detail levels in the order of the configuration list, each item tagged with its code.
            AjouteNiveau(Bloc("NDCULTRAS"), Enum_NiveauDetailNDC.UltraSynthese)
            AjouteNiveau(Bloc("NDCSYNTHESIS"), Enum_NiveauDetailNDC.Synthese)
            AjouteNiveau(Bloc("NDCCOMPLETE"), Enum_NiveauDetailNDC.Complete)
            AjouteNiveau(Bloc("NDCDETAIL"), Enum_NiveauDetailNDC.Detaillee)
            AjouteNiveau(Bloc("NDCDRAWINGS"), Enum_NiveauDetailNDC.DessinPoutre)
        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

    End Sub

    Private Sub AjouteNiveau(ByVal Texte As String, ByVal Niveau As Enum_NiveauDetailNDC)
        Dim Item As New ToolStripMenuItem(Texte, Nothing, AddressOf Niveau_Click)
        Item.Tag = Niveau
        Item.Checked = (InfoACB.DetailNDC = Niveau)
        Btn_Options.DropDownItems.Add(Item)
    End Sub

    Private Sub InitialisationFenetre()
        Dim tabLangue As New List(Of String)
        Dim tabAbbr As New List(Of String)

        Me.Icon = Frm_LorlaZo.Icon
        If OptionsEditeur.LocationForm <> Point.Empty Then Me.Location = OptionsEditeur.LocationForm

        ' One item per report language file present, named from its code.
        RechercheLangue(RepACB.Config, InfoACB.Racine & "_NDC", tabLangue, tabAbbr)
        For Each Abbr As String In tabAbbr
            Dim Item As New ToolStripMenuItem(If(GetLanguageFromAbbr(Abbr), Abbr), Nothing, AddressOf Langue_Click)
            Item.Tag = Abbr
            Item.Checked = (Abbr = InfoACB.LangueNote)
            Btn_Langue.DropDownItems.Add(Item)
        Next

        spl_Note.Panel1Collapsed = Not OptionsEditeur.lNavPane
        If OptionsEditeur.lNavPane Then spl_Note.SplitterDistance = OptionsEditeur.WidthNavPane
        RemplirTitres()
    End Sub

    Private Sub Frm_NoteCalcul_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.WindowState = FormWindowState.Normal Then
            OptionsEditeur.WidthForm = Me.Width
            OptionsEditeur.HeightForm = Me.Height
            OptionsEditeur.LocationForm = Me.Location
        End If
        If Not spl_Note.Panel1Collapsed Then OptionsEditeur.WidthNavPane = spl_Note.SplitterDistance
    End Sub

#Region "Titres"

    ''' <summary>
    ''' Rebuilds the title tree from MyNote.GetTitles: a level-n title goes under the last title of
    ''' a lower level, or at the root; each node keeps its page index in Tag.
    ''' </summary>
    Private Sub RemplirTitres()
        Dim Titres() As String = Nothing
        Dim NiveauTitre() As Integer = Nothing
        Dim PageTitre() As Integer = Nothing
        Dim nbTitres As Integer
        Dim Parents(3) As TreeNodeCollection
        Dim Niveau As Integer

        MyNote.GetTitles(Titres, NiveauTitre, PageTitre, nbTitres)
        tvw_Titres.BeginUpdate()
        tvw_Titres.Nodes.Clear()
        For Niveau = 1 To 3
            Parents(Niveau) = tvw_Titres.Nodes
        Next
        For i As Integer = 0 To nbTitres - 1
            Niveau = Math.Max(1, Math.Min(3, NiveauTitre(i)))
            Dim Noeud As TreeNode = Parents(Niveau).Add(Titres(i))
            Noeud.Tag = PageTitre(i)
            For k As Integer = Niveau + 1 To 3
                Parents(k) = Noeud.Nodes
            Next
        Next
        tvw_Titres.ExpandAll()
        tvw_Titres.EndUpdate()
    End Sub

    Private Sub tvw_Titres_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvw_Titres.NodeMouseClick
        AllerPage(CInt(e.Node.Tag))
    End Sub

#End Region

#Region "Affichage"

    Private Function LargeurPage() As Single
        Return PIXELSPARPOURCENT * OptionsEditeur.ZoomValue
    End Function

    ''' <summary>
    ''' The vertical bar runs over the height of all the pages stacked, the horizontal one over the
    ''' page width; a bar whose view holds everything is disabled.
    ''' </summary>
    Private Sub MAJ_ScrollBars()
        Dim sWi As Single = LargeurPage()

        VScrollBar.Maximum = CInt(MyNote.NombrePages * sWi * RAPPORTA4)
        VScrollBar.LargeChange = Math.Max(1, img_Page.ClientSize.Height)
        VScrollBar.SmallChange = CInt(sWi / 20)
        VScrollBar.Enabled = VScrollBar.Maximum > VScrollBar.LargeChange
        HScrollBar.Maximum = CInt(sWi) + 2 * MARGEPAGE
        HScrollBar.LargeChange = Math.Max(1, img_Page.ClientSize.Width)
        HScrollBar.SmallChange = CInt(sWi / 20)
        HScrollBar.Enabled = HScrollBar.Maximum > HScrollBar.LargeChange
        Defile(VScrollBar.Value)
        etq_Zoom.Text = OptionsEditeur.ZoomValue & " %"
        MAJ_Page()
    End Sub

    ''' <summary>
    ''' Puts the top of the view at Y pixels of the stacked pages, within the range the bar allows.
    ''' </summary>
    Private Sub Defile(ByVal Y As Integer)
        VScrollBar.Value = Math.Max(0, Math.Min(Y, VScrollBar.Maximum - VScrollBar.LargeChange + 1))
    End Sub

    Private Sub AllerPage(ByVal iPage As Integer)
        iPage = Math.Max(0, Math.Min(iPage, MyNote.NombrePages - 1))
        Defile(CInt(iPage * LargeurPage() * RAPPORTA4))
    End Sub

    ''' <summary>
    ''' Index of the page at the top of the view (the extra pixel absorbs the rounding of
    ''' AllerPage), or the last page once the view is scrolled to the end.
    ''' </summary>
    Private Function PageEnCours() As Integer
        If VScrollBar.Value >= VScrollBar.Maximum - VScrollBar.LargeChange + 1 Then Return MyNote.NombrePages - 1
        Return Math.Min(CInt(Math.Floor((VScrollBar.Value + 1) / (LargeurPage() * RAPPORTA4))), MyNote.NombrePages - 1)
    End Function

    Private Sub MAJ_Page()
        etq_Page.Text = (PageEnCours() + 1) & " / " & MyNote.NombrePages
    End Sub

    ''' <summary>
    ''' Draws the pages in view: white page sheets, then MyNote.DrawPage from the top page with the
    ''' offset YTop of its top edge; the page is centred when narrower than the view.
    ''' </summary>
    Private Sub img_Page_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Page.Paint
        If lBuild OrElse MyNote.NombrePages = 0 Then Exit Sub

        Dim MyGr As Graphics = e.Graphics
        Dim MyBrush As Brush = Brushes.Black
        Dim sWi As Single = LargeurPage()
        Dim sHI As Single = sWi * RAPPORTA4
        Dim iPage As Integer = Math.Min(CInt(Math.Floor(VScrollBar.Value / sHI)), MyNote.NombrePages - 1)
        Dim YTop As Single = iPage * sHI - VScrollBar.Value
        Dim nbPages As Integer = Math.Min(CInt(Math.Ceiling((img_Page.ClientSize.Height - YTop) / sHI)), MyNote.NombrePages - iPage)

        If sWi <> sWiInit Then
            MyNote.InitialisationAffichage(MyGr, sWi)
            sWiInit = sWi
        End If
        MyGr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        MyGr.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        If HScrollBar.Enabled Then
            MyGr.TranslateTransform(MARGEPAGE - HScrollBar.Value, 0)
        Else
            MyGr.TranslateTransform((img_Page.ClientSize.Width - sWi) / 2, 0)
        End If
        MyGr.FillRectangle(Brushes.White, 0, YTop, sWi, nbPages * sHI)
        MyNote.DrawPage(iPage, nbPages, MyGr, MyBrush, False, True, sWi, sHI, YTop)
    End Sub

    Private Sub img_Page_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles img_Page.Resize
        If lBuild Then Exit Sub
        MAJ_ScrollBars()
        img_Page.Invalidate()
    End Sub

    Private Sub img_Page_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles img_Page.MouseWheel
        Defile(VScrollBar.Value - e.Delta)
    End Sub

    Private Sub VScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VScrollBar.ValueChanged
        If lBuild Then Exit Sub
        MAJ_Page()
        img_Page.Invalidate()
    End Sub

    Private Sub HScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBar.ValueChanged
        img_Page.Invalidate()
    End Sub

    Private Sub Btn_PagePrecedente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_PagePrecedente.Click
        AllerPage(PageEnCours() - 1)
    End Sub

    Private Sub Btn_PageSuivante_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_PageSuivante.Click
        AllerPage(PageEnCours() + 1)
    End Sub

    ''' <summary>
    ''' Changes the zoom by Pas percent and keeps the same relative position in the note.
    ''' </summary>
    Private Sub Zoom(ByVal Pas As Integer)
        Dim Position As Double = VScrollBar.Value / Math.Max(1, VScrollBar.Maximum)

        OptionsEditeur.ZoomValue = Math.Max(ZOOMMIN, Math.Min(ZOOMMAX, OptionsEditeur.ZoomValue + Pas))
        MAJ_ScrollBars()
        Defile(CInt(Position * VScrollBar.Maximum))
        img_Page.Invalidate()
    End Sub

    Private Sub Btn_ZoomPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_ZoomPlus.Click
        Zoom(PASZOOM)
    End Sub

    Private Sub Btn_ZoomMoins_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_ZoomMoins.Click
        Zoom(-PASZOOM)
    End Sub

#End Region

#Region "Langue et niveau de détail"

    Private Sub Langue_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        InfoACB.LangueNote = CStr(CType(sender, ToolStripItem).Tag)
        For Each Item As ToolStripMenuItem In Btn_Langue.DropDownItems
            Item.Checked = Item Is sender
        Next
        RegenereNote()
    End Sub

    Private Sub Niveau_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        InfoACB.DetailNDC = CType(CType(sender, ToolStripItem).Tag, Enum_NiveauDetailNDC)
        For Each Item As ToolStripMenuItem In Btn_Options.DropDownItems
            Item.Checked = Item Is sender
        Next
        RegenereNote()
    End Sub

    ''' <summary>
    ''' Rebuilds the current beam's note in MyNote (AAA_GenereNOTEdeCALCUL clears it first) with the
    ''' language and detail level now chosen, then redraws it from the top.
    ''' </summary>
    Private Sub RegenereNote()
        Me.Cursor = Cursors.WaitCursor
        AAA_GenereNOTEdeCALCUL(tabPoutres(iPoutreEnCours), InfoACB.LangueNote, False)
        Me.Cursor = Cursors.Default
        RemplirTitres()
        MAJ_ScrollBars()
        AllerPage(0)
        img_Page.Invalidate()
    End Sub

#End Region

#Region "Impression"

    Private Sub Btn_Imprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Imprimer.Click
        Using MyDialog As New PrintDialog
            MyDialog.Document = MyPrintDoc
            MyDialog.UseEXDialog = True
            If MyDialog.ShowDialog(Me) = DialogResult.OK Then Imprimer()
        End Using
    End Sub

    Private Sub BtnExportPDF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExportPDF.Click
        MyPrintDoc.PrinterSettings.PrinterName = PrintPDFName
        Imprimer()
    End Sub

    Private Sub Imprimer()
        iPagePrint = 0
        MyPrintDoc.DocumentName = Me.Text
        Try
            MyPrintDoc.Print()
        Catch ex As Exception
            GestionErreursACB(Me.Name, "Imprimer", ex.Message)
        End Try
        ' Printing initialised MyNote for the printer; the screen needs it again.
        sWiInit = -1
        img_Page.Invalidate()
    End Sub

    ''' <summary>
    ''' One note page per sheet, at the sheet width; Cls_Rapport scales it to the printable area.
    ''' </summary>
    Private Sub MyPrintDoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles MyPrintDoc.PrintPage
        Dim MyGr As Graphics = e.Graphics
        Dim MyBrush As Brush = Brushes.Black
        Dim sWi As Single = e.PageBounds.Width

        MyNote.InitialisationAffichage(MyGr, sWi)
        MyNote.DrawPage(iPagePrint, 1, MyGr, MyBrush, True, True, sWi, sWi * RAPPORTA4, 0)
        iPagePrint += 1
        e.HasMorePages = iPagePrint < MyNote.NombrePages
    End Sub

#End Region

End Class
