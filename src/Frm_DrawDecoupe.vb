''' <summary>
''' Holds a copy of the beam and two flags, all set once at load; every paint reads the flags to
''' choose which cut drawing to make.
''' </summary>
Public Class Frm_DrawDecoupe
    Dim strTitre As String ' Titre de la fenêtre
    Dim Mybeam As New LorlaZo.Cls_Beam("Local") ' Définition de la cornière
    Dim lHConstante As Boolean
    ''' <summary>
    ''' Set only for constant height; with variable height it stays False but is never read, because
    ''' lHConstante is False.
    ''' </summary>
    Dim lSymetrique As Boolean

    Private Sub Frm_DrawDecoupe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load de la page
        Call InitialisationFenetre()
        ' Runs after InitialisationFenetre, so the beam and flags are ready before the first
        ' paint.
        Call GestionLangue()
    End Sub


    Private Sub InitialisationFenetre()
        GroupBox1.Text = ""
        Me.Icon = Frm_LorlaZo.Icon

        Me.Left = 120
        ' The form keeps a 120 px margin on each side: a working area 1920 wide gives 1920 - 240 =
        ' 1680.
        Me.Width = My.Computer.Screen.WorkingArea.Width - 2 * 120
        Me.Top = 120
        Me.Height = My.Computer.Screen.WorkingArea.Height - 2 * 120

        ' iComWnd tells which calling form supplies the beam; any other value leaves both flags
        ' False, so DrawMain takes the variable-height path.
        Select Case iComWnd
            Case Enu_Fenetre.DecoupeHConstante

                ' Transfert de la cornière
                Mybeam.TransfertFrom(Frm_DecoupeHConstante.MyBeam)

                ' Définition de la symétrie
                lHConstante = True

                Dim lAcierSymetrique As Boolean
                ' lNewBase chooses which steel property of the two sections is compared.
                If Mybeam.lNewBase Then
                    lAcierSymetrique = AciersIdentiques(Mybeam.SectionInf.AcierNew, Mybeam.SectionSup.AcierNew)
                Else
                    lAcierSymetrique = AciersIdentiques(Mybeam.SectionInf.Acier, Mybeam.SectionSup.Acier)
                End If
                ' Both halves must match in label, range and steel to draw one profile; any single
                ' difference draws two.
                lSymetrique = (Mybeam.SectionInf.Etiquette = Mybeam.SectionSup.Etiquette) And (Mybeam.SectionInf.Gamme = Mybeam.SectionSup.Gamme) And lAcierSymetrique

            Case Enu_Fenetre.DecoupeHVariable
                ' Transfert de la cornière
                Mybeam.TransfertFrom(Frm_DecoupeHVariable.MyBeam)
                lHConstante = False
        End Select
    End Sub

    Private Sub GestionLangue()
        ' Chargement de la langue
        Dim myFile As New cls_LinesOfFile(FileACB.Langue, "#FRMDRAWDECOUPE")
        Dim MyDico As New Dictionary(Of String, String)
        Call myFile.CreationBloc(MyDico)

        ' Affichage des champs
        Try
            ' A missing key throws, and the catch reports it; texts already set stay in place.
            Me.Text = MyDico("TITLE") + strTitre
            cmd_Annuler.Text = MyDico("CLOSE")
            cmd_Copier.Text = MyDico("COPY")
        Catch ex As Exception
            Call GestionErreursACB(Me.Name, "Gestion Langue", "Problème dans la lecture des champs langue")
        End Try

    End Sub

    Private Sub img_Main_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Main.Paint
        ' Sélection de l'image
        Dim w As Single = img_Main.ClientRectangle.Width
        Dim h As Single = img_Main.ClientRectangle.Height
        ' The current client size is passed on, so the drawing scales when the form is resized.
        Call DrawMain(e.Graphics, w, h)
    End Sub

    Public Sub DrawMain(ByVal MyGr As System.Drawing.Graphics, ByVal sWI As Single, ByVal sHI As Single)
        ' Dessin dans le module 
        If lHConstante Then
            If lSymetrique Then
                Call DrawUneDecoupe(MyGr, sWI, sHI, Mybeam)
            Else
                Call DrawDeuxDecoupe(MyGr, sWI, sHI, Mybeam)
            End If
        Else
            Call DrawDecoupeHVariable(MyGr, sWI, sHI, Mybeam)
        End If

    End Sub


    Private Sub cmd_Copier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Copier.Click
        ' Copier l'image 
        Dim image As Image
        Dim MonLayOut As Size

        MonLayOut = New Size(img_Main.Width, img_Main.Height)
        ' A bitmap the size of the picture box is cleared to white and drawn with the same
        ' routine, so the copied image matches the screen.
        image = New Bitmap(MonLayOut.Width, MonLayOut.Height)
        Dim G As Graphics = Graphics.FromImage(image)
        G.Clear(Color.White)
        Call DrawMain(G, MonLayOut.Width, MonLayOut.Height)
        My.Computer.Clipboard.SetImage(image)
        G.Dispose()
    End Sub
End Class
