Partial Public Class Frm_GammaFactors
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Evènement déclenché au chargement de la fenêtre
    ''' </summary>
    ''' <param name="sender">Objet ayant provoqué l'évènement</param>
    ''' <param name="e">Arguments de l'appel</param>
    Private Sub Frm_GammaFactors_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Initialisation de la fenêtre : fixe lWizard et lDefaut, dont GestionLangue a besoin
        InitialisationFenetre()
        ' Lecture du fichier de langue pour la fenêtre
        GestionLangue()
        ' Fills the categories A to G (strCategory comes from GestionLangue) and selects the
        ' first, so btn_Apply always has a category to read.
        If lDefaut Then RemplirCmbCategory()
    End Sub

    ''' <summary>
    ''' Applique les traductions propres a la fenetre des coefficients gamma
    ''' </summary>
    Private Sub GestionLangue()
        ' Lecture du fichier de langue
        Dim fichierL As cls_LinesOfFile = New cls_LinesOfFile(FileACB.Langue, "#FRMGAMMA")
        ' Creation du dictionnaire des mots-cles
        Dim motCLe As New Dictionary(Of String, String)
        ' Recuperer les infos dans le fichier de langue
        fichierL.CreationBloc(motCLe)
        ' --- ADAPTATION LANGUE ---
        Try
            ' Titre de la fenetre
            Me.Text = motCLe.Item("TITLE")
            ' --- Boutons d'action
            '   -- valider/annuler
            If lWizard = True Then
                ' In wizard mode the main button moves forward, so it shows the NEXT text followed
                ' by " >". The previous button shows "< " before its text, so the arrows frame the
                ' pair.
                cmd_Valider.Text = motCLe.Item("NEXT") & " >"
                cmd_Annuler.Text = motCLe.Item("CANCEL")
                cmd_Precedent.Text = "< " & motCLe.Item("PREVIOUS")
            Else
                ' Outside wizard mode only the validate and cancel buttons are translated, and
                ' cmd_Precedent keeps whatever text it already has.
                cmd_Valider.Text = motCLe.Item("OK")
                cmd_Annuler.Text = motCLe.Item("CANCEL")

            End If
            '   -- En-tete
            grp_Entete.Text = ""
            ' lDefaut selects which header key is read: GAMMADEFAUT when it is True, GAMMABEAM
            ' otherwise. Only one of the two keys has to exist in the language block for a given
            ' mode.
            If lDefaut = True Then
                etq_Entete.Text = motCLe.Item("GAMMADEFAUT")
            Else
                etq_Entete.Text = motCLe.Item("GAMMABEAM")
            End If
            ' Charges
            grp_Charges.Text = motCLe.Item("GRPLOADS")
            ' Resistances
            grp_Resistances.Text = motCLe.Item("GRPRESISTANCES")
            ' Outils
            grp_Outils.Text = ""
            ' The reset tool texts are read from three separate keys, so each of REINIT,
            ' SETASDEFAULT and CMDREINIT has to be present in the block.
            etq_Rinit.Text = motCLe.Item("REINIT")
            chk_SetAsDefaut.Text = motCLe.Item("SETASDEFAULT")
            cmd_ReInit.Text = motCLe.Item("CMDREINIT")

            ' Accompagnement
            grp_Accompagnement.Text = motCLe.Item("ACCOMPFACTORS")
            ' Donnees Psi
            etq_PsiDefaut.Text = motCLe.Item("ACCOMPDEFAULT")
            ' --- Import data
            btn_Apply.Text = motCLe.Item("APPLY")
            etq_ApplyTable.Text = motCLe.Item("IMPORT")
            ' This text is stored in strCategory rather than written to a control, so it can be
            ' used later without reading the language file again.
            strCategory = motCLe.Item("CATEGORY")
            ' A trailing space is appended so that text placed after this label does not run into
            ' the translated word.
            etq_Pour.Text = motCLe.Item("FOR") & " "
            ' --- Gamma V 2
            chk_DoubleGammaV.Text = motCLe.Item("GAMMAV2V")
            ' --- Gamma Fire
            TabFire.Text = motCLe.Item("TABGFIRE")
            ' The tab captions are assigned in the order fire, steel, slab. A missing key leaves
            ' the later tabs untranslated.
            TabSteel.Text = motCLe.Item("TABGSTEEL")
            TabSlab.Text = motCLe.Item("TABGSLAB")
            ' --- Avertissements
            etq_Warning.Text = motCLe.Item("INFO")
            ' This is the last assignment. It runs only if every earlier key was found.
            etq_WarningMain.Text = motCLe.Item("INFOEQ")
        Catch ex As Exception
            ' Dictionary.Item throws KeyNotFoundException when a key is absent, and the catch here
            ' logs it. Every assignment after the failing key is then skipped. For example, in
            ' wizard mode a missing PREVIOUS key means cmd_Valider and cmd_Annuler are translated,
            ' but cmd_Precedent, the header and all the later controls keep their earlier text.
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try
    End Sub
End Class
