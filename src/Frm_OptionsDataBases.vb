Public Class Frm_OptionsDataBases

#Region "Code"
#Region "Déclarations"
    'Variables local representant le mode de choix des  aciers
    Dim ModeChoix As New Dictionary(Of String, String)
#End Region

#Region "Procedures et Fonctions"

    '*****************************************************************************
    ' « Frm_OptionsDataBases_Load »
    '*****************************************************************************
    ' DESCRIPTION :  Chargement de la fenetre
    '
    Private Sub Frm_OptionsDataBases_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' GestionLangue must run first: it builds ModeChoix, and InitialisationFenetre reads that
        ' dictionary both to fill the combo and to pick its current entry.
        Call GestionLangue()
        Call InitialisationFenetre()

    End Sub

    ''' <summary>
    '''« GestionLangue »
    ''' Gère le changement de langue de l'interface graphique
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GestionLangue()

        Dim Dico As Dictionary(Of String, String)
        ' Reads the "#FRMOPTIONSDATABASE" block of the language file into Dico as key/label pairs,
        ' and every caption below is looked up there by key.
        Dim Fichier As New cls_LinesOfFile(FileACB.Langue, "#FRMOPTIONSDATABASE")
        Dico = New Dictionary(Of String, String)
        Fichier.CreationBloc(Dico)


        ' If a key is missing from the block, the lookup throws, the remaining captions keep their
        ' designer text and the error is reported. ModeChoix may then hold fewer than its five
        ' entries, which RemplirComboSteel and InitialisationFenetre look up without a guard.
        Try
            Me.Text = Dico("TITLE")

            'Boutons d'actions 
            cmd_Valider.Text = Dico("OK")
            cmd_Annuler.Text = Dico("CANCEL")

            'Variantes
            grp_General.Text = ""
            chk_GeneralisedDataBases.Text = Dico("UNIVERSALDTB")
            grp_Profiles.Text = Dico("DTBPROFILE")
            etq_FiltreSolft.Text = Dico("FILTRESOFT")
            chk_HideProfileFilter.Text = Dico("HIDEFILTER")
            grp_Steel.Text = Dico("DTBSTEEL")
            chk_AciersNonCompatibleEpaisseur.Text = Dico("HIDESTEELTHICK")
            etq_ChoixSteel.Text = Dico("CHOIXSTEEL") & " :"

            'Definion des libelles du combo de choix d'acier
            ModeChoix = New Dictionary(Of String, String)
            ' ModeChoix maps fixed codes to the localized labels shown in the combo. Because the
            ' combo holds only label text, TransfertSaisie turns a selection back into an enum
            ' value by comparing against these same labels. It is rebuilt just above, so Add never
            ' meets an existing key.
            ModeChoix.Add("BASEONLY", Dico("BASEONLY"))
            ModeChoix.Add("STANDARDONLY", Dico("STANDARDONLY"))
            ModeChoix.Add("BASEANDSTANDARD", Dico("BASEANDSTANDARD"))
            ModeChoix.Add("BASEIFNOSTD", Dico("BASEIFNOSTD"))
            ModeChoix.Add("ALLSTEEL", Dico("ALLSTEEL"))

            ' Sauvegarde automatique des parametres
            grp_Sauvegarde.Text = Dico("GRPSAVEOPTIONS")
            chk_Sauvegarde.Text = Dico("SAVEOPTIONS")

            'Gestion des fichiers web
            grp_FichiersWeb.Text = Dico("GRPWEBFILES")
            etq_NbFichiersWeb.Text = Dico("NBWEBFILES")
            btn_EffacerFichiersWeb.Text = Dico("DELETEWEBF")

        Catch ex As Exception
            Call GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

    End Sub

    '*****************************************************************************
    ' « RemplirComboSteel »
    '*****************************************************************************
    ' DESCRIPTION :  Mise à jour du combo selon le choix Langue
    '
    ' PARAMETRES IN : -
    '
    ' PARAMETRES OUT : -
    '
    ' VARIABLES EN ENTREE-SORTIE : -
    '
    ' RESULTAT DE LA FONCTION : -
    '
    ' PRE-CONDITIONS : -
    '
    ' POST-CONDITIONS : -
    '
    ' ALGORITHME : -
    '
    Private Sub RemplirComboSteel()

        ' Clearing first keeps repeated calls from stacking entries. The order fixes the item
        ' indexes: BASEONLY is 0 and ALLSTEEL is 4.
        cmb_ChoixAcier.Items.Clear()
        cmb_ChoixAcier.Items.Add(ModeChoix("BASEONLY"))
        cmb_ChoixAcier.Items.Add(ModeChoix("STANDARDONLY"))
        cmb_ChoixAcier.Items.Add(ModeChoix("BASEANDSTANDARD"))
        cmb_ChoixAcier.Items.Add(ModeChoix("BASEIFNOSTD"))
        cmb_ChoixAcier.Items.Add(ModeChoix("ALLSTEEL"))

    End Sub

    '*****************************************************************************
    ' « InitialisationFenetre »
    '*****************************************************************************
    ' DESCRIPTION :  
    '
    ' PARAMETRES IN : -
    '
    ' PARAMETRES OUT : -
    '
    ' VARIABLES EN ENTREE-SORTIE : -
    '
    ' RESULTAT DE LA FONCTION : -
    '
    ' PRE-CONDITIONS : -
    '
    ' POST-CONDITIONS : -
    '
    ' ALGORITHME : -
    '
    Private Sub InitialisationFenetre()

        ' The dialog takes its icon from the main form.
        Me.Icon = Frm_LorlaZo.Icon

        'Information sur les versions de base de données
        etq_VersionProfiles.Text = "Profiles : V" & OptionsDataBase.VersionBaseProfiles.Year.ToString & "_" & OptionsDataBase.VersionBaseProfiles.Indice.ToString
        'Information sur les versions de base de données
        etq_VersionSteel.Text = "Steel : V" & OptionsDataBase.VersionBaseAciers.Year.ToString & "_" & OptionsDataBase.VersionBaseAciers.Indice.ToString

        ' Voir tous les profils 
        txt_FiltreSoft.Text = OptionsDataBase.FiltreSoft.Trim
        'Gestion base de données generalisées
        chk_GeneralisedDataBases.Checked = OptionsDataBase.lNewBase

        'Gestion Filtre Visee Soft
        chk_HideProfileFilter.Checked = OptionsDataBase.lSoftLimited

        'Gestion des aciers
        Call RemplirComboSteel()

        ' Setting Text on a DropDownList combo selects the item whose text equals that label. A
        ' ChoiceSteel value not handled here leaves the combo with no selection.
        Select Case OptionsDataBase.ChoiceSteel
            Case EnuChoiceAcier.AllSteel
                cmb_ChoixAcier.Text = ModeChoix("ALLSTEEL")
            Case EnuChoiceAcier.BaseAndStandardSteels
                cmb_ChoixAcier.Text = ModeChoix("BASEANDSTANDARD")
            Case EnuChoiceAcier.BaseIfNoStandardSteel
                cmb_ChoixAcier.Text = ModeChoix("BASEIFNOSTD")
            Case EnuChoiceAcier.BaseSteelOnly
                cmb_ChoixAcier.Text = ModeChoix("BASEONLY")
            Case EnuChoiceAcier.StandardSteelOnly
                cmb_ChoixAcier.Text = ModeChoix("STANDARDONLY")
        End Select

        'Gestion Acier compatibles avec Cote Limites sur Resultat
        chk_AciersNonCompatibleEpaisseur.Checked = OptionsDataBase.lNoSteelLowThick

        'Gestion Sauvegarde des options
        chk_Sauvegarde.Checked = OptionsDataBase.lSaveConfig

        'Gestion fichiers web
        txt_NbFichiersWeb.ReadOnly = True

        ' Counts the downloaded files at load, so the count box and the delete button start in the
        ' right state.
        Call GestionWebFiles()

    End Sub

    '*****************************************************************************
    ' « GestionWebFiles »
    '*****************************************************************************
    ' DESCRIPTION :  Gestion des fichiers Web
    '
    ' PARAMETRES IN : -
    '
    ' PARAMETRES OUT : -
    '
    ' VARIABLES EN ENTREE-SORTIE : -
    '
    ' RESULTAT DE LA FONCTION : -
    '
    ' PRE-CONDITIONS : -
    '
    ' POST-CONDITIONS : -
    '
    ' ALGORITHME : -
    '
    Private Sub GestionWebFiles()

        ' NbFichiersWeb is the running total over both searches, and NbFichiers holds the count
        ' from the latest search.
        Dim NbFichiers As Integer
        Dim NbFichiersWeb As Integer = 0
        Dim NbFiles As Integer
        Dim Search As String = Nothing

        ' Both searches run in RepACB.Config on the ".bdb" extension, one for each name prefix.
        ' For example, 3 profile files and 2 steel files show "5" and enable the delete button,
        ' while 0 of each shows "0" and disables it.
        Call RechercheWebFiles(RepACB.Config, "AM_HRProfiles", ".bdb", NbFichiers, NbFiles, Search)
        NbFichiersWeb += NbFichiers

        Call RechercheWebFiles(RepACB.Config, "AM_HRSteels", ".bdb", NbFichiers, NbFiles, Search)
        NbFichiersWeb += NbFichiers

        txt_NbFichiersWeb.Text = NbFichiersWeb.ToString
        btn_EffacerFichiersWeb.Enabled = (NbFichiersWeb > 0)

    End Sub

    '*****************************************************************************
    ' « btn_EffacerFichiersWeb_Click »
    '*****************************************************************************
    ' DESCRIPTION :  Effacement des fichiers Web
    '
    Private Sub btn_EffacerFichiersWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EffacerFichiersWeb.Click

        ' Deletes both families of database files with the same folder, prefixes and extension
        ' used for counting.
        Call DeleteWebFiles(RepACB.Config, "AM_HRProfiles", ".bdb")
        Call DeleteWebFiles(RepACB.Config, "AM_HRSteels", ".bdb")

        ' Counting again refreshes the displayed number and disables the button once nothing is
        ' left.
        Call GestionWebFiles()

    End Sub

    '*****************************************************************************
    ' « cmd_Valider_Click »
    '*****************************************************************************
    ' DESCRIPTION :  
    '
    ' PARAMETRES IN : -
    '
    ' PARAMETRES OUT : -
    '
    ' VARIABLES EN ENTREE-SORTIE : -
    '
    ' RESULTAT DE LA FONCTION : -
    '
    ' PRE-CONDITIONS : -
    '
    ' POST-CONDITIONS : -
    '
    ' ALGORITHME : -
    '
    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click

        ' lModifState is set by TransfertSaisie and is True when at least one option differs from
        ' its stored value.
        Dim lModifState As Boolean
        Dim ControleOk As Boolean = True

        ' ControleOk is never set to False here, so the transfer always runs.
        If ControleOk Then
            ' Procedure de transfert de données
            Call TransfertSaisie(lModifState)
        End If

        ' Sauvegarde des options
        If lModifState And OptionsDataBase.lSaveConfig Then
            ' The INI file is written only when something changed and automatic saving is on. The
            ' test reads lSaveConfig after TransfertSaisie has stored the checkbox, so the new
            ' setting decides. For example, unchecking automatic saving sets lModifState to True
            ' but lSaveConfig to False, and nothing is written.
            Call GenereFichierINI(FileACB.INI)
        End If

        ' The form closes whether or not anything was saved, and the options already sit in
        ' OptionsDataBase.
        Me.Close()

    End Sub

    '*****************************************************************************
    ' « TransfertSaisie »
    '*****************************************************************************
    ' DESCRIPTION :  Transfert des données saisies, à partir des contrôles de l'interface graphique,
    '                par rapport aux données existantes dans le module appelant
    '                et si elles sont différentes, mise à jour des données existantes par les éventuelles données saisies.
    '
    ' PARAMETRES IN : -
    '
    ' PARAMETRES OUT : -
    '
    ' VARIABLES EN ENTREE-SORTIE : lModif (Boolean)
    '
    ' RESULTAT DE LA FONCTION : -
    '
    ' PRE-CONDITIONS : -
    '
    ' POST-CONDITIONS : -
    '
    ' ALGORITHME : -
    '
    Private Sub TransfertSaisie(ByRef lModif As Boolean)

        ' The flag starts False on each call and is only ever raised below, so one changed option
        ' is enough to make it True.
        lModif = False

        Dim bValue As Boolean

        ' Each option is compared with OptionsDataBase before it is stored. The stores themselves
        ' always happen, which leaves unchanged values as they were.
        bValue = chk_HideProfileFilter.Checked
        If bValue <> OptionsDataBase.lSoftLimited Then
            lModif = True
        End If
        ' The comparison must come before this assignment, or the change would never be seen.
        OptionsDataBase.lSoftLimited = bValue

        ' Filtre Soft
        Dim sValue As String = txt_FiltreSoft.Text.Trim
        If sValue <> OptionsDataBase.FiltreSoft.Trim Then
            lModif = True
        End If
        OptionsDataBase.FiltreSoft = sValue

        'Gestion base de données generalisées
        bValue = chk_GeneralisedDataBases.Checked
        If bValue <> OptionsDataBase.lNewBase Then
            lModif = True
        End If
        OptionsDataBase.lNewBase = bValue

        bValue = chk_AciersNonCompatibleEpaisseur.Checked
        If bValue <> OptionsDataBase.lNoSteelLowThick Then
            lModif = True
        End If
        OptionsDataBase.lNoSteelLowThick = bValue

        ' If the combo text matches no label, for example an empty selection, ChoiceSteel keeps
        ' the default value of EnuChoiceAcier and is stored as it is.
        Dim ChoiceSteel As EnuChoiceAcier
        ' The match is made on localized label text, so it relies on the combo having been filled
        ' from this same ModeChoix dictionary.
        Select Case cmb_ChoixAcier.Text
            Case ModeChoix("BASEONLY")
                ChoiceSteel = EnuChoiceAcier.BaseSteelOnly
            Case ModeChoix("STANDARDONLY")
                ChoiceSteel = EnuChoiceAcier.StandardSteelOnly
            Case ModeChoix("ALLSTEEL")
                ChoiceSteel = EnuChoiceAcier.AllSteel
            Case ModeChoix("BASEANDSTANDARD")
                ChoiceSteel = EnuChoiceAcier.BaseAndStandardSteels
            Case ModeChoix("BASEIFNOSTD")
                ChoiceSteel = EnuChoiceAcier.BaseIfNoStandardSteel
        End Select
        ' A change of steel mode counts as a modification, like the checkboxes above.
        If ChoiceSteel <> OptionsDataBase.ChoiceSteel Then
            lModif = True
        End If
        OptionsDataBase.ChoiceSteel = ChoiceSteel

        ' Sauvegarde automatique des options
        bValue = chk_Sauvegarde.Checked
        ' Switching automatic saving on or off is itself a modification. Turning it on therefore
        ' makes cmd_Valider_Click write the INI file at once.
        If bValue <> OptionsDataBase.lSaveConfig Then
            lModif = True
        End If
        OptionsDataBase.lSaveConfig = bValue


    End Sub

#End Region
#End Region

End Class
