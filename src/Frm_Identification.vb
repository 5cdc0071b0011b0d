Public Class Frm_Identification

    ''' <summary>
    ''' Button captions are read from the language block in GestionLangue; InitialisationFenetre
    ''' then picks strOK or strNext for the validate button, and InitialiseLogo picks strChange or
    ''' strDefine for the logo button.
    ''' </summary>
    Dim strOK As String
    Dim strNext As String
    Dim strCancel As String
    Dim strPrev As String
    ''' <summary>
    ''' True when the form was opened as a wizard step, that is when iComWnd was not
    ''' Enu_Fenetre.Nulle on entry; it decides the validate caption, whether the previous button
    ''' shows and which step iComWnd names on close.
    ''' </summary>
    Dim lWizard As Boolean
    Dim strChange As String
    Dim strDefine As String

#Region "Load & Initialisation"

    Private Sub Frm_Identification_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GestionLangue must run first because InitialisationFenetre and InitialiseLogo use the
        ' captions it stores.
        GestionLangue()
        InitialisationFenetre()
    End Sub

    Public Sub GestionLangue()
        Dim dicoStr As Dictionary(Of String, String)

        Dim LanguageFileReader As New cls_LinesOfFile(FileACB.Langue, "#FRMIDENTIFICATION")
        dicoStr = New Dictionary(Of String, String)
        LanguageFileReader.CreationBloc(dicoStr)
        ' A missing key throws on Item and skips every caption after it; the error is reported and
        ' loading carries on.
        Try
            Me.Text = dicoStr.Item("TITLE")
            cmd_Valider.Text = dicoStr.Item("OK")
            cmd_Annuler.Text = dicoStr.Item("CANCEL")
            cmd_Precedent.Text = "< " & dicoStr.Item("PREVIOUS")
            grp_Identification.Text = ""
            etq_User.Text = dicoStr.Item("USER")
            etq_Societe.Text = dicoStr.Item("SOCIETE")
            etq_Projet.Text = dicoStr.Item("PROJET")
            etq_BeamID.Text = dicoStr.Item("BEAM")
            etq_Commentaire.Text = dicoStr.Item("COMMENT")
            strOK = dicoStr.Item("OK")
            strNext = dicoStr.Item("NEXT") & " >"
            strPrev = "< " & dicoStr.Item("PREVIOUS")
            strCancel = dicoStr.Item("CANCEL")
            'Sauvegarde des messages LOGO
            grp_Logo.Text = dicoStr.Item("GRPLOGO")
            etq_Warning.Text = dicoStr.Item("NOLOGO")
            strChange = dicoStr.Item("CHANGELOGO")
            strDefine = dicoStr.Item("DEFINELOGO")
        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

        ' The caption set here is replaced by InitialisationFenetre, which runs right after during
        ' Load.
        If iComWnd = Enu_Fenetre.Nulle Then
            cmd_Valider.Text = strOK ' On est depuis le "modifier"
        Else
            cmd_Valider.Text = strNext & " >"
        End If

    End Sub

    Public Sub InitialisationFenetre()
        Icon = Frm_LorlaZo.Icon
        HelpProvider.HelpNamespace = FileACB.Help

        ' Fields are filled from the current beam, tabPoutres(iPoutreEnCours).
        txt_User.Text = tabPoutres(iPoutreEnCours).Utilisateur
        txt_Societe.Text = tabPoutres(iPoutreEnCours).Societe
        txt_Projet.Text = tabPoutres(iPoutreEnCours).Projet
        txt_BeamID.Text = tabPoutres(iPoutreEnCours).BeamID
        txt_Commentaire.Text = tabPoutres(iPoutreEnCours).Commentaire

        ' iComWnd must be read before it is reset; Annuler then stays as the result if the form is
        ' closed by Cancel or the title bar, since only the validate and previous buttons
        ' overwrite it.
        lWizard = iComWnd <> Enu_Fenetre.Nulle
        iComWnd = Enu_Fenetre.Annuler
        cmd_Precedent.Visible = lWizard
        If lWizard Then
            cmd_Valider.Text = strNext
        Else
            cmd_Valider.Text = strOK
        End If

        InitialiseLogo()

    End Sub

    Private Sub InitialiseLogo()

        ' The picture is shown only when the custom logo option is on and the file exists;
        ' otherwise the warning label takes its place.
        Dim lLogo As Boolean = InfoACB.lAddCustomLogo And IO.File.Exists(FileACB.LogoNdC)

        If lLogo Then
            Btn_Logo.Text = strChange
            img_Logo.Visible = True
            etq_Warning.Visible = False
            Using fs As New IO.FileStream(FileACB.LogoNdC, IO.FileMode.Open)
                Using imgFichier As Image = Image.FromStream(fs)
                    img_Logo.Image = New Bitmap(imgFichier)
                End Using
            End Using
            img_Logo.Invalidate()
        Else
            Btn_Logo.Text = strDefine
            img_Logo.Visible = False
            etq_Warning.Visible = True
        End If

    End Sub

#End Region

#Region "Boutons"

    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        TransfertSaisie()
        ' As a wizard step the next window is Implantation; on its own, Nulle reports the edit as
        ' accepted.
        If lWizard Then
            iComWnd = Enu_Fenetre.Implantation
        Else
            iComWnd = Enu_Fenetre.Nulle
        End If
        Me.Close()
    End Sub

    Private Sub cmd_Precedent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Precedent.Click
        TransfertSaisie()
        ' Going back also keeps the typed data before asking for the TypePoutre step.
        iComWnd = Enu_Fenetre.TypePoutre
        ' When the indices differ, the current beam is a provisional one; removing the same index
        ' from tabPoutres, iZoomP and the tab pages keeps those three lists aligned before the
        ' previous beam is selected again.
        If iPoutreEnCoursPrev <> iPoutreEnCours Then

            'la poutre provisoire devient la traitante, on en profite donc pour la supprimer physiquement
            tabPoutres.RemoveAt(iPoutreEnCours)

            Frm_LorlaZo.iZoomP.RemoveAt(iPoutreEnCours)
            Frm_LorlaZo.TabControl1.TabPages.RemoveAt(iPoutreEnCours)
            iPoutreEnCours = iPoutreEnCoursPrev
            Frm_LorlaZo.TabControl1.SelectedIndex = iPoutreEnCours
            Frm_LorlaZo.img_Main.Invalidate()
        End If
        Me.Close()
    End Sub

    Private Sub TransfertSaisie()
        ' Each field is trimmed, compared with the stored value and stored; EstModifiee is called
        ' once, only if at least one differed. Example: "  P1 " against a stored "P1" trims to
        ' "P1", so that field flags no change.
        Dim bModif As Boolean = False
        Dim strValeur As String

        strValeur = txt_User.Text.Trim
        If strValeur <> tabPoutres(iPoutreEnCours).Utilisateur Then bModif = True
        tabPoutres(iPoutreEnCours).Utilisateur = strValeur

        strValeur = txt_Societe.Text.Trim
        If strValeur <> tabPoutres(iPoutreEnCours).Societe Then bModif = True
        tabPoutres(iPoutreEnCours).Societe = strValeur

        strValeur = txt_Projet.Text.Trim
        If strValeur <> tabPoutres(iPoutreEnCours).Projet Then bModif = True
        tabPoutres(iPoutreEnCours).Projet = strValeur

        strValeur = txt_BeamID.Text.Trim
        If strValeur <> tabPoutres(iPoutreEnCours).BeamID Then bModif = True
        tabPoutres(iPoutreEnCours).BeamID = strValeur

        strValeur = txt_Commentaire.Text.Trim
        If strValeur <> tabPoutres(iPoutreEnCours).Commentaire Then bModif = True
        tabPoutres(iPoutreEnCours).Commentaire = strValeur

        If bModif Then tabPoutres(iPoutreEnCours).EstModifiee()
    End Sub

#End Region

#Region "Autres Controles"

    Private Sub GestionEnterTextBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_BeamID.Enter, txt_Commentaire.Enter, txt_Projet.Enter, txt_Societe.Enter, txt_User.Enter
        ' Selecting all on entry lets typing replace the old value; this handler serves all five
        ' text boxes.
        sender.selectall()
    End Sub

    Private Sub Btn_Logo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Logo.Click
        ' Identification tells the logo dialog who called it; the logo is reloaded only if iComWnd
        ' comes back as Nulle, then reset to Annuler so this form's own close still counts as
        ' cancel.
        iComWnd = Enu_Fenetre.Identification
        Frm_ConfigLogo.ShowDialog()
        Frm_ConfigLogo.Dispose()
        If iComWnd = Enu_Fenetre.Nulle Then InitialiseLogo()
        iComWnd = Enu_Fenetre.Annuler
    End Sub

#End Region

End Class
