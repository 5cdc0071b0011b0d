Imports System.Drawing
''' <summary>
''' Borderless About window whose texts come from the language file at load; title, subtitle,
''' separator and contact blocks are painted over img_Main on every paint.
''' </summary>
Public Class Frm_About

    ''' <summary>
    ''' Language strings keyed by tag, filled in GestionLangue and read again by DrawAbout on each
    ''' paint.
    ''' </summary>
    Dim Bloc As New Dictionary(Of String, String)
    Dim lBuild As Boolean = False

    ''' <summary>
    ''' GestionLangue must run before the first paint, since DrawAbout indexes Bloc for DEVELOPED
    ''' and INFORMATION and throws on a missing key.
    ''' </summary>
    Private Sub Frm_About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        GestionLangue()
        InitialisationFenetre()

    End Sub

    Private Sub GestionLangue()

        ' on construit les tags de langue C'EST OBLIGATOIRE
        Dim MyLecteur As New cls_LinesOfFile(FileACB.Langue, "#FRMABOUT")
        ' Fills Bloc from the #FRMABOUT section; a missing key below is reported through
        ' GestionErreursACB and leaves the later texts at their designer values.
        MyLecteur.CreationBloc(Bloc)
        'et on stocke toutes les données langues visibles
        Try
            Me.Text = Bloc("TITLE")
            cmd_Valider.Text = Bloc("CLOSE")
            etq_email.Text = Bloc("EMAIL")
        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

    End Sub

    Private Sub InitialisationFenetre()
        ' initialise les esthétiques de la fenetre
        etq_Copyright.BackColor = Color.Transparent
        Me.Icon = Frm_LorlaZo.Icon
    End Sub

    Private Sub Frm_About_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        DessineFrmAbout(e.Graphics)
    End Sub

    ''' <summary>
    ''' The form has no border, so this one-pixel frame is its only outline; subtracting 1 keeps the
    ''' right and bottom edges visible.
    ''' </summary>
    Sub DessineFrmAbout(ByVal MyGr As Graphics)
        ' dessine le cadre noir
        MyGr.DrawRectangle(Pens.Black, 0, 0, Me.Width - 1, Me.Height - 1)
    End Sub

    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        ' on ferme la fenetre
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' on ouvre une page web 
        System.Diagnostics.Process.Start("http://" & LinkLabel1.Text)
    End Sub

    ''' <summary>
    ''' A mailto URI with a preset subject opens the default mail client addressed to the label
    ''' text.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' on ouvre un email 
        ' suivant https://msdn.microsoft.com/en-us/library/ee330733(v=cs.20).aspx
        System.Diagnostics.Process.Start("Mailto:" & LinkLabel2.Text & "?subject=Contact for cellular beams (ACB+)")
    End Sub

    Private Sub img_Main_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Main.Paint
        ' dessine le titre ACB+ et les références

        ' on met à l'identique les couleurs : a la main et flemme de Checkstd

        Me.DrawAbout(e.Graphics, img_Main.ClientRectangle.Width, img_Main.ClientRectangle.Height)

    End Sub


    ''' <summary>
    ''' Each text is drawn once offset one pixel in a light colour, then in its real colour, giving
    ''' a shadow; fonts and brushes are created per call and disposed at the end.
    ''' </summary>
    Sub DrawAbout(ByVal MyGr As Graphics, ByVal sWI As Single, ByVal sHI As Single)

        Dim Fonte1 As Font = New Font("Arial", 36, FontStyle.Bold Or FontStyle.Italic)
        Dim Fonte2 As Font
        Dim Fonte3 As Font = New Font("Arial", 16, FontStyle.Bold Or FontStyle.Italic)
        Dim strTitre As String = "ACB+"
        Dim ColBrush As SolidBrush = New SolidBrush(OrangeAM)
        Dim ColBrush2 As SolidBrush = New SolidBrush(GrisFonceAM)
        Dim ColBrush3 As SolidBrush = New SolidBrush(GrayAM)
        Dim Hf As Single
        Dim DecalX As Single = MyGr.MeasureString(strTitre.Substring(0, 1), Fonte1).Width
        Dim Xb As Single
        Dim Dy As Single
        Dim Dx As Single
        Dim y0 As Single

        Dim HS As Single
        Dim Y As Single
        Dim X As Single

        Hf = MyGr.MeasureString(strTitre, Fonte1).Height
        ' The first letter and the rest use different brushes, so the rest starts at the letter's
        ' width minus Dx, 45% of an x, to close MeasureString's padding.
        Dx = MyGr.MeasureString("x", Fonte1).Width * 0.45
        Dy = MyGr.MeasureString("x", Fonte3).Height * 0.25
        MyGr.DrawString(strTitre.Substring(0, 1), Fonte1, Brushes.LightGray, 25, 25)
        MyGr.DrawString(strTitre.Substring(1), Fonte1, Brushes.LightGray, 24 + DecalX - Dx + 1, 25)
        MyGr.DrawString(strTitre.Substring(0, 1), Fonte1, ColBrush, 24, 24)
        MyGr.DrawString(strTitre.Substring(1), Fonte1, ColBrush2, 24 + DecalX - Dx, 24)

        'sub-title
        y0 = 25 + Hf + Dy 'On ajoute une marge de 5 pixels à la Fin
        MyGr.DrawString(VersionACB.Titre, Fonte3, Brushes.White, 25, y0 + 1)
        MyGr.DrawString(VersionACB.Titre, Fonte3, ColBrush3, 24, y0)

        'EPAISSEUR DE LA BAR DE SEPARATION
        y0 = y0 + Dy + MyGr.MeasureString(VersionACB.Titre, Fonte3).Height
        MyGr.FillRectangle(Brushes.White, 25, y0 + 1, sWI - 48, 3)
        MyGr.FillRectangle(ColBrush3, 24, y0, sWI - 48, 3)

        'ECRITURE DES REFERENCES
        y0 = y0 + Dy * 2
        Fonte2 = New Font("Arial", 9, FontStyle.Bold)
        HS = MyGr.MeasureString("x", Fonte2).Height * 1.25
        ' The developer block starts 59 pixels right of centre and 25 below mid-height.
        X = sWI / 2 + 4 + 55 '+55 car on met 3 (au lieu de 2) parenth
        Xb = MyGr.MeasureString(Bloc("DEVELOPED") & " :", Fonte2).Width
        Y = sHI / 2 + 25
        Dim Brush As SolidBrush = New SolidBrush(PaleGrayAM)
        MyGr.DrawString(Bloc("DEVELOPED") & " :", Fonte2, Brush, X, Y)
        Y = Y + HS : MyGr.DrawString("ELNEVIK", Fonte2, Brush, X + 10, Y)
        Y = Y + HS : MyGr.DrawString("Technology Park", Fonte2, Brush, X + 10, Y)
        Y = Y + HS : MyGr.DrawString("1 Sample Avenue", Fonte2, Brush, X + 10, Y)
        Y = Y + HS : MyGr.DrawString("Building A", Fonte2, Brush, X + 10, Y)
        Y = Y + HS * 1.2 : MyGr.DrawString("F-00000 SAMPLE CITY (FRANCE)", Fonte2, Brush, X + 10, Y)

        ' The information block sits at the left under the separator, with lines HS apart.
        X = 28
        Y = y0
        MyGr.DrawString(Bloc("INFORMATION") & " :", Fonte2, Brush, X, Y)
        Y = Y + HS : MyGr.DrawString("PRIRONOR", Fonte2, Brush, X + 10, Y)
        Y = Y + HS : MyGr.DrawString("COMMERCIAL SECTIONS", Fonte2, Brush, X + 10, Y)
        Y = Y + HS : MyGr.DrawString("Département Assistance Technique", Fonte2, Brush, X + 10, Y)
        Y = Y + HS : MyGr.DrawString("1 rue de l'Exemple", Fonte2, Brush, X + 10, Y)
        Y = Y + HS * 1.2 : MyGr.DrawString("L-0000 SAMPLE TOWN (LUXEMBOURG)", Fonte2, Brush, X + 10, Y)
        Y = Y + HS * 1.2 : MyGr.DrawString("Tel. +00 00 00 0000 ", Fonte2, Brush, X + 10, Y)

        'Fin
        Fonte1.Dispose() : Fonte3.Dispose() : Fonte2.Dispose() : Brush.Dispose()
        ColBrush.Dispose() : ColBrush3.Dispose() : ColBrush2.Dispose()
    End Sub


End Class
