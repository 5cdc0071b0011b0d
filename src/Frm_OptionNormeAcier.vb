''' <summary>
''' Dialog for choosing which steel standard applies, read from and written back to the shared
''' NormeAcier setting. On load it fills the captions from the language file, then checks the radio
''' button matching the current standard. Validate stores the choice and regenerates the INI file
''' only when the standard really changed. Cancel leaves NormeAcier untouched. Both buttons set
''' iComWnd before closing, so the caller can tell the outcome.
''' </summary>
Public Class Frm_OptionNormeAcier

#Region "Evènements"

    ''' <summary>
    ''' Chargement de la fenêtre
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Frm_NormeAcier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GestionLangue reads the iComWnd value set by the caller to pick the header text, so it
        ' must run before either button overwrites iComWnd.
        GestionLangue()
        InitialisationFenetre()
    End Sub

    ''' <summary>
    ''' Validation du choix de la norme de l'acier
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        ' Example: stored EN10025 and EN1993 checked sets the flag, so the INI is rewritten.
        ' Stored EN1993_1_1 with EN1993 checked leaves it False and skips the write.
        Dim bAjourNorme As Boolean = False

        ' Sélection d'une norme
        If opt_EN1993.Checked Then
            ' The old value must be tested before the assignment below replaces it.
            If NormeAcier = Cls_Acier.Enu_NormeAcier.EN10025 Then
                bAjourNorme = True
            End If
            NormeAcier = Cls_Acier.Enu_NormeAcier.EN1993_1_1
        Else
            ' When no radio button is checked, this branch runs, so the choice is saved as
            ' EN10025.
            If NormeAcier = Cls_Acier.Enu_NormeAcier.EN1993_1_1 Then
                bAjourNorme = True
            End If
            NormeAcier = Cls_Acier.Enu_NormeAcier.EN10025
        End If

        ' Mise à jour du fichier ACB.ini s'il y a eu un changement de norme
        If bAjourNorme Then
            ' Only a real switch between the two standards triggers the write.
            GenereFichierINI(FileACB.INI)
        End If

        ' Ménage des variables globales
        iComWnd = Enu_Fenetre.Nulle
        ' Fermeture de la fenêtre
        Me.Close()
    End Sub

    ''' <summary>
    ''' Annulation du choix de la norme de l'acier
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        ' Ménage des variables globales
        iComWnd = Enu_Fenetre.Annuler
        ' Fermeture de la fenêtre
        Me.Close()
    End Sub

#End Region

#Region "Procédures"

    ''' <summary>
    ''' Gestion des langues
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GestionLangue()
        Const stNomFctLocal As String = "GestionLangue"
        Dim clfFenetre As New cls_LinesOfFile(FileACB.Langue, "#FRMNORMEACIER")   ' Déclaration de la classe 
        Dim dicFenetre As New Dictionary(Of String, String)                          ' Déclaration du dictionnaire
        ' Fills the dictionary with key-to-caption pairs from the #FRMNORMEACIER block of the
        ' language file.
        clfFenetre.CreationBloc(dicFenetre)                                          ' Remplissage du dictionnaire par la classe
        ' A missing key throws, which goes to the error handler. Captions set before that point
        ' stay translated and later ones keep their designer names.
        Try
            Me.Text = dicFenetre("TITLE")                           ' Titre de la fenêtre
            cmd_Valider.Text = dicFenetre("OK")
            cmd_Annuler.Text = dicFenetre("CANCEL")
            etq_Norme.Text = dicFenetre("NORM") & " :"

            ' The standard numbers are fixed text; only the joining word comes from the language
            ' file.
            opt_EN10025.Text = ("EN 10025-2 " & dicFenetre("AND") & " EN 10025-4")
            opt_EN1993.Text = ("EN 1993-1-1 " & dicFenetre("TABLE") & " 3.1")

            grp_Entete.Text = ""
            ' Any iComWnd value other than NormeAcierDefaut shows the per-calculation header.
            If iComWnd = Enu_Fenetre.NormeAcierDefaut Then
                etq_Entete.Text = dicFenetre("DEFAULT")
            Else
                etq_Entete.Text = dicFenetre("CALCULATION")
            End If

        Catch ex As Exception                                       ' Gestion des erreurs
            GestionErreursACB(Me.Name, stNomFctLocal, "Probleme dans la lecture des champs langue")
        End Try
    End Sub

    ''' <summary>
    ''' Initialisation de la fenêtre
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitialisationFenetre()
        ' Icône du formulaire
        Me.Icon = My.Forms.Frm_LorlaZo.Icon

        ' Initialisation du fichier d'aide
        HelpProvider.HelpNamespace = FileACB.Help

        ' Initialisation de l'option de la norme de l'acier
        Select Case NormeAcier
            ' If NormeAcier matches neither case, no radio button starts checked.
            Case Cls_Acier.Enu_NormeAcier.EN10025
                opt_EN10025.Checked = True
            Case Cls_Acier.Enu_NormeAcier.EN1993_1_1
                opt_EN1993.Checked = True
        End Select
    End Sub

#End Region

End Class
