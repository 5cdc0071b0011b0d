''' <summary>
''' Update dialog: the installed and the offered versions of the program and of the two databases,
''' and the download of newer databases into the configuration folder (Mod_ServicesWeb). At
''' start-up (iComWnd = NouvelleVersion) it shows the answer InitialiseAccesInternet received; from
''' the "check updates" buttons (iComWnd = Nulle) it asks the update service again.
''' </summary>
Public Class Frm_UpDate

    Private Bloc As New Dictionary(Of String, String)

    Private Sub Frm_UpDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim MyLecteur As New cls_LinesOfFile(FileACB.Langue, "#FRMUPDATE")
        MyLecteur.CreationBloc(Bloc)
        Try
            Me.Text = Bloc("TITLE")
            etq_Installe.Text = Bloc("INSTALLED")
            etq_Disponible.Text = Bloc("AVAILABLE")
            etq_Programme.Text = Bloc("PROGRAM")
            etq_Profiles.Text = Bloc("PROFILES")
            etq_Aciers.Text = Bloc("STEELS")
            cmd_Telecharger.Text = Bloc("DOWNLOAD")
            cmd_Fermer.Text = Bloc("CLOSE")
        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue : " & ex.ToString)
        End Try

        If iComWnd <> Enu_Fenetre.NouvelleVersion Then InterrogeServiceMAJ()
        AfficheVersions()
    End Sub

    Private Sub AfficheVersions()
        etq_ProgrammeIns.Text = VersionACB.Principal & "." & VersionACB.Secondaire & "." & VersionACB.Revision
        etq_ProfilesIns.Text = TexteVersion(OptionsDataBase.VersionBaseProfiles)
        etq_AciersIns.Text = TexteVersion(OptionsDataBase.VersionBaseAciers)
        cmd_Telecharger.Enabled = False
        If Not lReponseWeb Then
            etq_Etat.Text = Bloc("NOCONNECTION") & " / " & ErreurWeb
            Exit Sub
        End If
        etq_ProgrammeWeb.Text = VersionWebExe.Year & "." & VersionWebExe.Indice & "." & VersionWebExe.Format
        etq_ProfilesWeb.Text = TexteVersion(VersionWebProfiles)
        etq_AciersWeb.Text = TexteVersion(VersionWebAciers)
        cmd_Telecharger.Enabled = BasesWebPlusRecentes()
        etq_Etat.Text = If(ProgrammeWebPlusRecent(), Bloc("NEWPROGRAM") & vbCrLf, "") & If(cmd_Telecharger.Enabled, Bloc("NEWDATA"), "")
        If etq_Etat.Text = "" Then etq_Etat.Text = Bloc("UPTODATE")
    End Sub

    ''' <summary>
    ''' Same form as the database settings page: a Year of 2021 with an Indice of 2 shows as V2021_2.
    ''' </summary>
    Private Function TexteVersion(ByVal V As strucVersionDtB) As String
        Return "V" & V.Year.ToString & "_" & V.Indice.ToString
    End Function

    Private Sub cmd_Telecharger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Telecharger.Click
        Me.Cursor = Cursors.WaitCursor
        If TelechargeBasesWeb() Then
            etq_Etat.Text = Bloc("DOWNLOADOK")
            cmd_Telecharger.Enabled = False
        Else
            etq_Etat.Text = Bloc("DOWNLOADNOTOK") & " / " & ErreurWeb
        End If
        Me.Cursor = Cursors.Default
    End Sub

End Class
