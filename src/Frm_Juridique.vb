Public Class Frm_Juridique

    ' DECLARATIONS
    Dim Langue As String = "EN"                 ' Langue Par Défaut (Anglais)
    ''' <summary>
    ''' Set once in GestionLangues and used as a direct prefix of each warning file name, so it must
    ''' be assigned before any ChargerLangue call.
    ''' </summary>
    Dim MyRepertoire As String                  ' Répertoire

    ' ------------------------------------------------- EVENTEMENT PRINCIPAL DE LA FORM ------------------------------------------
    Private Sub Frm_Juridique_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' GESTION DES LANGUES
        GestionLangues()

        ' Order matters here. The buttons first get English captions from the default Langue.
        ' InitialiseFenetre then reads the saved language, and selecting its tab raises
        ' SelectedIndexChanged, which changes the captions. For English the tab is already
        ' selected, so no event is needed.
        InitialiseFenetre()
    End Sub

    ' ------------------------------------------------- GERE LES LANGUES ---------------------------------------------------------
    Private Sub GestionLangues()

        ' Récupére le répertoire
        MyRepertoire = Repertoire(Application.ExecutablePath)

        ' initialise la fenêtre
        AdapteLangue()

        ' Modifie les langues
        TabPageF.Text = GetLanguageFromAbbr("FR")
        TabPageUK.Text = GetLanguageFromAbbr("EN")
        TabPageD.Text = GetLanguageFromAbbr("DE")
        TabPageE.Text = GetLanguageFromAbbr("ES")
        TabPageI.Text = GetLanguageFromAbbr("IT")

        ' Charge les langues
        ChargerLangue("EN", rtb_EnglishW.Text)
        ' Passing a Text property ByRef makes Visual Basic copy the built string back into the box
        ' when ChargerLangue returns.
        ChargerLangue("FR", rtb_FrancaisW.Text)
        ChargerLangue("DE", rtb_DeutschW.Text)
        ChargerLangue("ES", rtb_EspanolW.Text)
        ChargerLangue("IT", rtb_ItalianoW.Text)

    End Sub
    ''' <summary>
    ''' Builds the text from LorlaZo_Warning_&lt;code&gt;.LNG. Ordinary lines are joined with vbCr,
    ''' and a line that trims to "#" adds a bare vbCr, giving a blank line; lines "A", "#", "B" give
    ''' "A" vbCr vbCr "B".
    ''' </summary>
    Private Sub ChargerLangue(ByVal MyLangue As String, ByRef MyBox As String)

        ' charge
        Dim Lecture As New cls_LinesOfFile(MyRepertoire + "LorlaZo_Warning_" + MyLangue + ".LNG", True)
        Dim Premier As Boolean = True

        ' execute
        MyBox = ""
        For Indice As Integer = 0 To Lecture.LineNumber - 1
            If Lecture.Lines(Indice).Trim = "#" Then
                MyBox += vbCr
            Else
                ' Premier keeps a separator off the first text line; a leading "#" line still adds
                ' its own vbCr before it.
                If Premier Then
                    MyBox += Lecture.Lines(Indice)
                Else
                    MyBox += vbCr + Lecture.Lines(Indice)
                End If
                Premier = False
            End If
        Next

    End Sub
    Private Sub AdapteLangue()

        ' Only the button captions change here; an unknown code leaves them as they are.
        Select Case Langue
            Case "EN" : Btn_Accepter.Text = "Accept" : Btn_Quitter.Text = "Quit"
            Case "FR" : Btn_Accepter.Text = "Accepter" : Btn_Quitter.Text = "Quitter"
            Case "DE" : Btn_Accepter.Text = "Akzeptieren" : Btn_Quitter.Text = "Schliessen"
            Case "ES" : Btn_Accepter.Text = "Aceptar" : Btn_Quitter.Text = "Salir"
            Case "IT" : Btn_Accepter.Text = "Accettare" : Btn_Quitter.Text = "Lasciare"
        End Select
    End Sub

    ' ------------------------------------------------- INITIALISE LA FENETRE ----------------------------------------------------
    Private Sub InitialiseFenetre()
        Me.Text = "PriroNor Cellular Beams - ACB+"
        ' Mirrors the accept button's left margin on the right side: with Left 98 and Width 122,
        ' the quit button starts 220 pixels before the form's outer right edge.
        Btn_Quitter.Left = Me.Width - Btn_Accepter.Width - Btn_Accepter.Left

        ' ini
        iComWnd = Enu_Fenetre.Annuler

        ' récupère la langue du projet
        RecupereLangueINI()

        ' Se positionne dans la langue demandée
        Select Case Langue
            Case "FR" : TabControl1.SelectTab(TabPageF)
            Case "DE" : TabControl1.SelectTab(TabPageD)
            Case "IT" : TabControl1.SelectTab(TabPageI)
            Case "ES" : TabControl1.SelectTab(TabPageE)
            ' Any saved value other than the four codes above falls back to English and resets
            ' Langue to match the selected tab.
            Case Else : Langue = "EN" : TabControl1.SelectTab(TabPageUK)
        End Select

    End Sub
    Private Sub RecupereLangueINI()

        ' si le fichier n'existe pas -> sort
        If Not IO.File.Exists(FileACB.INI) Then Exit Sub

        ' compose le fichier INI
        Dim FichierINI As New cls_LinesOfFile(FileACB.INI, True)

        ' declaration
        Dim Value As String
        Dim Status As Boolean
        Dim KeyWord As String
        Dim Recup() As String
        Dim NbValues As Integer

        ' traite toutes les lignes
        For k As Integer = 0 To FichierINI.LineNumber - 1

            ' lit les lignes
            ReDim Recup(0)
            ' Recup is read from index 1, so the key is Recup(1) and its value Recup(2).
            DecomposeLine(FichierINI.Lines(k), MyConst.SEPARATEURS_1, Recup, NbValues)

            ' traite si >0
            If NbValues > 0 Then
                ' Only the first four characters are compared, so a key such as "Language" also
                ' matches. If several LANG lines exist, the last one wins.
                KeyWord = Recup(1).Substring(0, Math.Min(4, Recup(1).Length)).ToUpper
                Status = NbValues > 1
                If Status Then Value = Recup(2).ToUpper
                If KeyWord = "LANG" Then Langue = Value
            End If
        Next

    End Sub

    ''' <summary>
    ''' Langue follows the visible tab, so the language recorded is the one the user was reading,
    ''' which may differ from the saved one.
    ''' </summary>
    Private Sub Btn_Accepter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Accepter.Click

        ' Affecte Global
        iComWnd = Enu_Fenetre.Nulle

        ' Affecte dans les variables
        LangueJuridique = Langue

        ' quitte
        Close()

    End Sub
    ''' <summary>
    ''' The same handler also runs when Escape is pressed, since this button is the form's
    ''' CancelButton.
    ''' </summary>
    Private Sub Btn_Quitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Quitter.Click

        ' quitte sans rien faire
        iComWnd = Enu_Fenetre.Annuler

        ' quitte
        Close()

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The indexes follow the order in which the designer adds the tabs: English, French,
        ' German, Spanish, Italian.
        Select Case TabControl1.SelectedIndex
            Case 0 : Langue = "EN"
            Case 1 : Langue = "FR"
            Case 2 : Langue = "DE"
            Case 3 : Langue = "ES"
            Case 4 : Langue = "IT"
        End Select
        AdapteLangue()
    End Sub

End Class
