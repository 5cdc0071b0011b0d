Public Class Frm_ConfigNEW_General

    ''' <summary>
    ''' Holds the abbreviation of each interface language. Items are at the same index as the names
    ''' in lst_LangueGUI, so a selected index maps to the abbreviation stored in Frm_ConfigNEW.
    ''' </summary>
    Dim tabAbbrGUI As New List(Of String)
    Dim tabAbbrNdC As New List(Of String)
    ''' <summary>
    ''' True while the page is being filled in Load. The change handlers test it and return early,
    ''' so setting controls from code does not write values back into Frm_ConfigNEW.
    ''' </summary>
    Dim lBuild As Boolean

    'Langues
    Dim tabLangue As New List(Of String)
    Dim tabAbbrege As New List(Of String)
    Dim tabLangueNDC As New List(Of String)
    Dim tabAbbregeNDC As New List(Of String)
    Dim MyLangue As String

    'Pour gestion langue
    Private Const BALISE As String = "OPTIONSGENERAL"


    '////////////////////////////////////
    '//////////////EVENEMENTS////////////
    '////////////////////////////////////
    '***********************************************
    '*    Chargement de la fenetre                 *
    '***********************************************
    Private Sub Frm_OptionsGeneral_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lBuild = True

        ' Labels come first, from the OPTIONSGENERAL block. The block must hold all ten keys that
        ' GestionLangue reads, because Dictionary.Item throws on a missing key.
        GestionLangue(Frm_ConfigNEW.BlocLangues(BALISE))

        InitialiseFenetre()

        ' Cleared only after every control is set; from here on, user changes reach Frm_ConfigNEW.
        lBuild = False
    End Sub

    '***********************************************
    '*    Initialise la fenêtre                    *
    '***********************************************
    Private Sub InitialiseFenetre()

        Frm_ConfigNEW.PositionnePanelFille(Panel1)

        '=---------------------------------------------------------------------------------------
        'Cherche les langues disponibles
        InitialiseLangues("LorlaZo", lst_LangueGUI, tabAbbrGUI, InfoACB.Langue)
        ' Document languages use their own root and abbreviation list, so the two choices are
        ' independent.
        InitialiseLangues("LorlaZo_NDC", lst_LangueNdC, tabAbbrNdC, InfoACB.LangueNote)

        txt_Firm.Text = InfoACB.Societe
        txt_UserName.Text = InfoACB.User

        ' The boxes reflect the working values held by Frm_ConfigNEW, not InfoACB.
        chk_ControlFichier.Checked = Frm_ConfigNEW.lControlWebFichierLocal
        chk_ControlVersion.Checked = Frm_ConfigNEW.lControlWebVersionLocal

    End Sub


    ''' <summary>
    ''' Relabels every control from one language block. It runs at load and again after the
    ''' interface language changes.
    ''' </summary>
    Private Sub GestionLangue(ByVal MyBloc As Dictionary(Of String, String))
        'Module de gestion des langues
        etq_Langues.Text = MyBloc.Item("LANGUAGES")
        etq_LangueGUI.Text = MyBloc.Item("LNGGUI")
        etq_LangueNdC.Text = MyBloc.Item("LNGCSHEET")
        etq_Identification.Text = MyBloc.Item("IDENT")
        etq_Firm.Text = MyBloc.Item("FIRM")
        etq_UserName.Text = MyBloc.Item("USERNAME")
        etq_Web.Text = MyBloc.Item("GRPWEB")
        chk_ControlVersion.Text = MyBloc.Item("WEBVERSION")
        chk_ControlFichier.Text = MyBloc.Item("WEBFICHIER")
        cmd_CheckUpdates.Text = MyBloc.Item("WEBUPDATE")
        Invalidate()
    End Sub

    ''' <summary>
    ''' Fills MyLst with the language names found under Racine, then selects the entry whose
    ''' abbreviation equals LngInput.
    ''' </summary>
    Private Sub InitialiseLangues(ByVal Racine As String, ByVal MyLst As ListBox, ByVal tabAbbr As List(Of String), ByVal LngInput As String)

        Dim x As Integer
        Dim tabLangue As New List(Of String)

        'Cherche les langues disponibles
        RechercheLangue(RepACB.Config, Racine, tabLangue, tabAbbr)

        ' Cleared first so a second call does not duplicate entries.
        MyLst.Items.Clear()
        For x = 0 To tabLangue.Count - 1
            MyLst.Items.Add(tabLangue(x))
        Next

        'Positionne la langue en cours
        Dim l As Integer
        ' Stays -1 when LngInput is not found, which leaves the list with no selection. Example:
        ' with tabAbbr {"FR","EN"} and "EN", x becomes 1 (no match), then 2, which matches index
        ' 1, so l is 1 and the loop stops.
        l = -1
        x = 0

        While (l = -1 And x < tabAbbr.Count)
            x = x + 1
            If LngInput = tabAbbr(x - 1) Then l = x - 1
        End While

        ' This raises SelectedIndexChanged, which returns early while lBuild is True.
        MyLst.SelectedIndex = l
        MyLst.Refresh()

    End Sub

    '***********************************************
    '*    Changement de lange GUI                  *
    '***********************************************
    Private Sub lst_LangueGUI_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst_LangueGUI.SelectedIndexChanged

        If lBuild Then Exit Sub

        ' IndexOf on the displayed text recovers the position; if two names are equal, the first
        ' one wins.
        Frm_ConfigNEW.LangueLocal = tabAbbrGUI(Me.lst_LangueGUI.Items.IndexOf(Me.lst_LangueGUI.Text))

        ' Order matters: the blocks must be reloaded for the new language before the parent window
        ' and this page read them, or they would show the old text.
        Frm_ConfigNEW.ChargesBlocsLangues()
        Frm_ConfigNEW.MAJLangueFenetre()
        GestionLangue(Frm_ConfigNEW.BlocLangues(BALISE))

    End Sub

    Private Sub MAJ_LanguesFenetre(ByVal MyLangue As String)
        Dim Bloc As New Dictionary(Of String, String)

        Frm_ConfigNEW.RecupereBlocLangue(GetFileLNGNameConfig(MyLangue), BALISE, Bloc)
        GestionLangue(Bloc)

    End Sub

    '***********************************************
    '*    Changement de langue ND'C                *
    '***********************************************
    Private Sub lst_LangueNdC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst_LangueNdC.SelectedIndexChanged

        If lBuild Then Exit Sub

        ' Only the stored value changes; no labels depend on the document language.
        Frm_ConfigNEW.LangueNdCLocal = tabAbbrNdC(Me.lst_LangueNdC.Items.IndexOf(Me.lst_LangueNdC.Text))

    End Sub


    ''' <summary>
    ''' One handler serves both boxes and copies both states every time.
    ''' </summary>
    Private Sub CheckChangedForWeb(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_ControlFichier.CheckedChanged, chk_ControlVersion.CheckedChanged

        If lBuild Then Exit Sub

        Frm_ConfigNEW.lControlWebFichierLocal = chk_ControlFichier.Checked
        Frm_ConfigNEW.lControlWebVersionLocal = chk_ControlVersion.Checked
    End Sub

    Private Sub TextChangedForIdentification(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Firm.TextChanged, txt_UserName.TextChanged

        If lBuild Then Exit Sub

        Frm_ConfigNEW.SocieteLocal = txt_Firm.Text
        Frm_ConfigNEW.UserLocal = txt_UserName.Text
    End Sub

    '***********************************************
    '*    Ouvre le formulaire des mise à jour      *
    '***********************************************
    Private Sub cmd_CheckUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_CheckUpdates.Click

        iComWnd = Enu_Fenetre.Nulle
        Frm_UpDate.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        Frm_UpDate.Dispose()

    End Sub



End Class
