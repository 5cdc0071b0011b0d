''' <summary>
''' Settings page hosted by Frm_ConfigNEW: it reads its start values from FileACB, OptionsDataBase
''' and Frm_ConfigNEW, and every user change is written straight back into Frm_ConfigNEW's fields
''' rather than kept here.
''' </summary>
Public Class Frm_ConfigNEW_DataBases

#Region "Déclarations"

    ''' <summary>
    ''' True while Load fills the controls; every change handler returns early while it is set, so
    ''' setting Checked or SelectedIndex from stored values does not write them back into
    ''' Frm_ConfigNEW.
    ''' </summary>
    Private lBuild As Boolean

    ''' <summary>
    ''' Key of this page's text block in Frm_ConfigNEW.BlocLangues; each caption is then looked up
    ''' in that block by its own key.
    ''' </summary>
    Private Const BALISE As String = "OPTIONSDATABASES"

    ''' <summary>
    ''' Values stored in Frm_ConfigNEW.ChoiceSteelLocal; they are also used as cmb_ChoixAcier
    ''' indexes, so the selected index and the stored value are always the same number.
    ''' </summary>
    Const ALLSTEEL As Integer = 0
    Const BASEANDSTANDARD As Integer = 1
    Const BASEIFNOSTD As Integer = 2
    Const BASEONLY As Integer = 3
    Const STANDARDONLY As Integer = 4

#End Region

    ''' <summary>
    ''' Order matters: captions are set first, InitialiseFenetre then reads the same block to fill
    ''' the steel list, and lBuild is cleared only once every control holds its stored value.
    ''' </summary>
    Private Sub Frm_OptionsUnites_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'on force le flag Build à TRUE
        lBuild = True
        'gestion de la langue de la fenêtre
        GestionLangue(Frm_ConfigNEW.BlocLangues(BALISE))
        'initialisations
        InitialiseFenetre()
        'On remet le flag lBuild à la valeur False
        lBuild = False

    End Sub

    ''' <summary>
    ''' The file boxes show only the short file names; the full paths stay in FileACB and are what
    ''' the switch and the editors work from.
    ''' </summary>
    Private Sub InitialiseFenetre()

        'positionnement du panel dans la fenêtre
        Frm_ConfigNEW.PositionnePanelFille(Panel1)

        'Gestion du panel des databases

        'renseignement des fichiers de databases
        txt_Bac.Text = NomFichierSeul(FileACB.Bacs.Trim)
        txt_Hilti.Text = NomFichierSeul(FileACB.Hilti.Trim)
        txt_Studs.Text = NomFichierSeul(FileACB.Studs.Trim)
        txt_Profiles.Text = NomFichierSeul(FileACB.SectionsNew.Trim)
        txt_Acier.Text = NomFichierSeul(FileACB.SteelsNew.Trim)
        'apparence
        txt_Bac.BackColor = ColorFixe.Couleur
        txt_Hilti.BackColor = ColorFixe.Couleur
        txt_Studs.BackColor = ColorFixe.Couleur
        txt_Profiles.BackColor = ColorFixe.Couleur
        txt_Acier.BackColor = ColorFixe.Couleur

        txt_Bac.ReadOnly = True
        txt_Hilti.ReadOnly = True
        txt_Studs.ReadOnly = True
        txt_Profiles.ReadOnly = True
        txt_Acier.ReadOnly = True

        ' Clickable file boxes take the link colour of etq_ClickToEdit; txt_Acier keeps its
        ' default colour because a plain click on it does nothing, only Ctrl+click does.
        txt_Bac.ForeColor = etq_ClickToEdit.ForeColor
        txt_Hilti.ForeColor = etq_ClickToEdit.ForeColor
        txt_Studs.ForeColor = etq_ClickToEdit.ForeColor
        txt_Profiles.ForeColor = etq_ClickToEdit.ForeColor

        txt_Bac.TabStop = False
        txt_Hilti.TabStop = False
        txt_Profiles.TabStop = False
        txt_Studs.TabStop = False
        txt_Acier.TabStop = False

        'récupération des numéros de versions
        etq_VersionProfiles.Text = "V" & OptionsDataBase.VersionBaseProfiles.Year.ToString & "_" & OptionsDataBase.VersionBaseProfiles.Indice.ToString
        ' Same format as the profiles label: a Year of 2021 with an Indice of 2 shows as V2021_2.
        etq_VersionSteel.Text = "V" & OptionsDataBase.VersionBaseAciers.Year.ToString & "_" & OptionsDataBase.VersionBaseAciers.Indice.ToString

        'Gestion du panel des filtres

        'initialisations
        txt_FiltreSoft.Text = OptionsDataBase.FiltreSoft.Trim
        chk_HideProfileFilter.Checked = Frm_ConfigNEW.lSoftLimitedLocal

        'apparence
        txt_FiltreSoft.ReadOnly = True
        txt_FiltreSoft.TabStop = False

        txt_FiltreSoft.BackColor = ColorFixe.Couleur
        ' Non-experts see the filter state but cannot change it; the steel choice controls below
        ' are gated the same way.
        chk_HideProfileFilter.Enabled = InfoACB.lExpert

        'Gestion des combo d'affichage des aciers à choisir
        RemplirComboSteel(Frm_ConfigNEW.BlocLangues(BALISE))

        'Gestion de l'affichage des aciers non compatibles avec l'épaisseur
        chk_AciersNonCompatibleEpaisseur.Checked = OptionsDataBase.lNoSteelLowThick
        chk_AciersNonCompatibleEpaisseur.Enabled = InfoACB.lExpert
        cmb_ChoixAcier.Enabled = InfoACB.lExpert

        'gestion des fichiers web
        'initialisations
        txt_NbFichiersWeb.ReadOnly = True
        txt_NbFichiersWeb.TabStop = False

        txt_NbFichiersWeb.BackColor = ColorFixe.Couleur

        'envoi des choses
        GestionWebFiles()

        'gestion des options avancées
        'Gestion visibilité Option experts
        btn_EffacerFichiersWeb.Visible = InfoACB.lExpert
        etq_OptionsExpert.Visible = InfoACB.lExpert
        chk_GeneralisedDataBases.Visible = InfoACB.lExpert
        chk_Sauvegarde.Visible = InfoACB.lExpert
        chk_EC3.Visible = InfoACB.lExpert

        'envoi des états
        chk_GeneralisedDataBases.Checked = Frm_ConfigNEW.lUseNewDataBaseLocal
        ' Read while lBuild is still true, so the CheckedChanged handlers do not echo these values
        ' back into Frm_ConfigNEW.
        chk_Sauvegarde.Checked = Frm_ConfigNEW.lSaveExpertDataBase
        chk_EC3.Checked = Frm_ConfigNEW.lShowEC3Curve

    End Sub

    ''' <summary>
    ''' Clearing first means a second call still leaves five items, not ten; the entry whose index
    ''' equals ChoiceSteelLocal is then selected, so a stored 3 selects index 3 and a value outside
    ''' 0 to 4 selects nothing.
    ''' </summary>
    Private Sub RemplirComboSteel(ByVal MyBloc As Dictionary(Of String, String))

        'nettoyage
        cmb_ChoixAcier.Items.Clear()

        'Remplissage du combo
        cmb_ChoixAcier.Items.Add(MyBloc.Item("ALLSTEEL"))
        cmb_ChoixAcier.Items.Add(MyBloc.Item("BASEANDSTANDARD"))
        cmb_ChoixAcier.Items.Add(MyBloc.Item("BASEIFNOSTD"))
        cmb_ChoixAcier.Items.Add(MyBloc.Item("BASEONLY"))
        cmb_ChoixAcier.Items.Add(MyBloc.Item("STANDARDONLY"))

        'Gestion de l'affichage des combo
        Select Case Frm_ConfigNEW.ChoiceSteelLocal
            Case ALLSTEEL
                cmb_ChoixAcier.SelectedIndex = 0
            Case BASEANDSTANDARD
                cmb_ChoixAcier.SelectedIndex = 1
            Case BASEIFNOSTD
                cmb_ChoixAcier.SelectedIndex = 2
            Case BASEONLY
                cmb_ChoixAcier.SelectedIndex = 3
            Case STANDARDONLY
                cmb_ChoixAcier.SelectedIndex = 4
        End Select

    End Sub

    ''' <summary>
    ''' Every key read here must exist in MyBloc, because Dictionary.Item throws
    ''' KeyNotFoundException on a missing key; txt_Profiles gets no tooltip.
    ''' </summary>
    Private Sub GestionLangue(ByVal MyBloc As Dictionary(Of String, String))

        'nom des groupes
        etq_DataBases.Text = MyBloc.Item("GBASES")

        'étiquettes
        etq_Studs.Text = MyBloc.Item("ESTUD")
        etq_Hilti.Text = MyBloc.Item("EHILTI")
        etq_Bac.Text = MyBloc.Item("EBAC")
        etq_Profiles.Text = MyBloc.Item("EPROFILS")
        etq_Acier.Text = MyBloc.Item("EACIER")

        etq_ClickToEdit.Text = MyBloc.Item("CLICKTOEDIT")
        etq_FiltreSolft.Text = MyBloc.Item("FILTRESOFT")
        chk_HideProfileFilter.Text = MyBloc.Item("HIDEFILTER")

        chk_AciersNonCompatibleEpaisseur.Text = MyBloc.Item("HIDESTEELTHICK")
        etq_ChoixSteel.Text = MyBloc.Item("CHOIXSTEEL") & " :"

        'fichier de base web
        etq_UpdatedDataBases.Text = MyBloc.Item("GRPWEBFILES")
        etq_NbFichiersWeb.Text = MyBloc.Item("NBWEBFILES")
        btn_EffacerFichiersWeb.Text = MyBloc.Item("DELETEWEBF")

        'Tooltip
        ToolTip.SetToolTip(txt_Bac, MyBloc.Item("TTIPEDITBAC"))
        ToolTip.SetToolTip(txt_Studs, MyBloc.Item("TTIPEDITSTUDS"))
        ToolTip.SetToolTip(txt_Hilti, MyBloc.Item("TTIPEDITHILTI"))

        'Options avancées
        chk_Sauvegarde.Text = MyBloc.Item("SAVEOPTIONS")
        chk_GeneralisedDataBases.Text = MyBloc.Item("UNIVERSALDTB")
        chk_EC3.Text = MyBloc.Item("SHOWEC3C")
        etq_OptionsExpert.Text = MyBloc.Item("EXPERTOPT")

    End Sub

    Private Sub MAJLangueFenetre()

        Dim MyBloc As New Dictionary(Of String, String)

        'gestion de la langue
        GestionLangue(MyBloc)

    End Sub

#Region "Evènements"

    ''' <summary>
    ''' Re-applies captions whenever the page is shown or hidden, so a language change made
    ''' elsewhere in Frm_ConfigNEW appears on return; skipped during Load, which has already applied
    ''' them.
    ''' </summary>
    Private Sub MAJ_Langue(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        'gestion de la langue
        If lBuild Then Exit Sub
        GestionLangue(Frm_ConfigNEW.BlocLangues(BALISE))

    End Sub

    ''' <summary>
    ''' Each of these five boxes writes its state straight to its Frm_ConfigNEW field on every user
    ''' change.
    ''' </summary>
    Private Sub chk_HideProfileFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_HideProfileFilter.CheckedChanged
        If lBuild Then Exit Sub

        Frm_ConfigNEW.lSoftLimitedLocal = chk_HideProfileFilter.Checked

    End Sub

    Private Sub chk_AciersNonCompatibleEpaisseur_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AciersNonCompatibleEpaisseur.CheckedChanged
        If lBuild Then Exit Sub

        Frm_ConfigNEW.lNoSteelLowThickLocal = chk_AciersNonCompatibleEpaisseur.Checked

    End Sub

    Private Sub chk_EC3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_EC3.CheckedChanged
        If lBuild Then Exit Sub

        Frm_ConfigNEW.lShowEC3Curve = chk_EC3.Checked

    End Sub

    Private Sub chk_GeneralisedDataBases_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_GeneralisedDataBases.CheckedChanged
        If lBuild Then Exit Sub

        Frm_ConfigNEW.lUseNewDataBaseLocal = chk_GeneralisedDataBases.Checked

    End Sub

    Private Sub chk_Sauvegarde_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Sauvegarde.CheckedChanged
        If lBuild Then Exit Sub

        Frm_ConfigNEW.lSaveExpertDataBase = chk_Sauvegarde.Checked

    End Sub

    ''' <summary>
    ''' One handler serves four boxes: the sender's Name picks the editor; sender is typed Object,
    ''' so its name is resolved late-bound at run time.
    ''' </summary>
    Private Sub ClickToEditDataBase(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Studs.Click, txt_Profiles.Click, txt_Hilti.Click, txt_Bac.Click
        If lBuild Then Exit Sub

        Dim ControlName = sender.name

        If (ControlName = txt_Bac.Name) Then
            'lancement de la sub de paramétrage des bacs
            Frm_EditBacAcier.ShowDialog()
            ' Disposing after the modal dialog closes makes the next use of the default instance
            ' build a fresh form, so the editor never reopens with leftover state.
            Frm_EditBacAcier.Dispose()
        ElseIf (ControlName = txt_Hilti.Name) Then
            'lancement de la sub de paramétrage des hilti
            Frm_EditHilti.ShowDialog()
            Frm_EditHilti.Dispose()
        ElseIf (ControlName = txt_Studs.Name) Then
            'lancement de la sub de paramétrage des studs
            Frm_EditGoujons.ShowDialog()
            Frm_EditGoujons.Dispose()
        ElseIf (ControlName = txt_Profiles.Name) Then
            'pour ouverture web/install

            If My.Computer.Keyboard.CtrlKeyDown = True Then
                ChangeReglageSub()
            Else
                'lancement de la sub de paramétrage des profiles
                Frm_Catalogue.ShowDialog()
                Frm_Catalogue.Dispose()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Because index and constant value match, picking index 4 stores STANDARDONLY (4); an index of
    ''' -1 matches no case and leaves the stored choice unchanged.
    ''' </summary>
    Private Sub cmb_ChoixAcier_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_ChoixAcier.SelectedIndexChanged
        If lBuild Then Exit Sub

        Select Case cmb_ChoixAcier.SelectedIndex
            Case ALLSTEEL
                Frm_ConfigNEW.ChoiceSteelLocal = ALLSTEEL
            Case BASEANDSTANDARD
                Frm_ConfigNEW.ChoiceSteelLocal = BASEANDSTANDARD
            Case BASEIFNOSTD
                Frm_ConfigNEW.ChoiceSteelLocal = BASEIFNOSTD
            Case BASEONLY
                Frm_ConfigNEW.ChoiceSteelLocal = BASEONLY
            Case STANDARDONLY
                Frm_ConfigNEW.ChoiceSteelLocal = STANDARDONLY
        End Select

    End Sub

    ''' <summary>
    ''' Counts downloaded profile and steel files in RepACB.Config; partFilesSteels is reused for
    ''' both searches and added to the total right after each one, so for example 2 profile files
    ''' and 1 steel file show 3.
    ''' </summary>
    Private Sub GestionWebFiles()

        'récupération des fichiers web
        Dim totalWebFiles As Integer = 0

        Dim nbFilesSteels As Integer
        Dim partFilesSteels As Integer
        Dim wholeFilesSteels As String

        RechercheWebFiles(RepACB.Config, "AM_HRProfiles", ".bdb", partFilesSteels, nbFilesSteels, wholeFilesSteels)
        totalWebFiles = totalWebFiles + partFilesSteels

        RechercheWebFiles(RepACB.Config, "AM_HRSteels", ".bdb", partFilesSteels, nbFilesSteels, wholeFilesSteels)
        totalWebFiles = totalWebFiles + partFilesSteels

        txt_NbFichiersWeb.Text = totalWebFiles.ToString

        ' With zero files found the delete button is disabled.
        btn_EffacerFichiersWeb.Enabled = totalWebFiles > 0

    End Sub

    ''' <summary>
    ''' Recounting after the deletion keeps the count box and the button state in step with the
    ''' files left, so a full delete shows 0 and disables the button.
    ''' </summary>
    Private Sub btn_EffacerFichiersWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EffacerFichiersWeb.Click

        DeleteWebFiles(RepACB.Config, "AM_HRProfiles", ".bdb")
        DeleteWebFiles(RepACB.Config, "AM_HRSteels", ".bdb")

        GestionWebFiles()

    End Sub

    ''' <summary>
    ''' Clicks on the profiles label or the steel box act only while Ctrl is held; a plain click
    ''' does nothing.
    ''' </summary>
    Private Sub SwitchDataBase(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles etq_Profiles.Click, txt_Acier.Click

        If My.Computer.Keyboard.CtrlKeyDown = True Then
            ChangeReglageSub()
        Else
            Exit Sub
        End If

    End Sub

    Private Sub ChangeReglageSub()

        ' Checks Ctrl again because ClickToEditDataBase also calls this; with no downloaded
        ' profile file set there is nothing to switch to.
        If My.Computer.Keyboard.CtrlKeyDown = False Then Exit Sub
        If FileACB.SectionsNewWeb = "" Then Exit Sub

        Dim NomCourt As String = NomFichierSeul(FileACB.SectionsNewIns)
        Dim NomCourtWEB As String = NomFichierSeul(FileACB.SectionsNewWeb)

        ' The displayed short name decides the direction: the installed name switches to the
        ' downloaded files and sets lSectionWebLocal, the downloaded name switches back; profiles
        ' and steels always move together so the pair stays matched.
        Select Case txt_Profiles.Text

            Case NomCourt
                FileACB.SectionsNew = FileACB.SectionsNewWeb
                FileACB.SteelsNew = FileACB.SteelsNewWeb
                Frm_ConfigNEW.lSectionWebLocal = True

            Case NomCourtWEB
                FileACB.SectionsNew = FileACB.SectionsNewIns
                FileACB.SteelsNew = FileACB.SteelsNewIns
                Frm_ConfigNEW.lSectionWebLocal = False

        End Select

        ' Refreshed even when neither case matched, then the chosen pair of files is checked for
        ' format and index.
        txt_Profiles.Text = NomFichierSeul(FileACB.SectionsNew.Trim)
        txt_Acier.Text = NomFichierSeul(FileACB.SteelsNew.Trim)
        'check de la version sélectionnée
        CheckFormatAndIndiceNewDTB(FileACB.SectionsNew, FileACB.SteelsNew, InfoACB.SectionWeb)

    End Sub

#End Region

End Class
