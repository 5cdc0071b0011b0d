''' <summary>
''' Runs the options dialog as an MDI container. On load it copies the application's global settings
''' into public ...Local fields, reads the caption blocks for the current language, and shows the
''' child page whose index is remembered in LastIndexWindow.ConfigurationNEW. The side buttons act
''' as a radio group: a click hides the child pages, unchecks the other buttons, shows one page and
''' records its index from 0 to 6. Edits stay in the Local fields until OK, when TransfertSaisie
''' writes them back into the globals and GenereFichierINI rewrites the settings file only if some
''' value differed. Cancel closes without any transfer, so the globals are untouched.
''' </summary>
Public Class Frm_ConfigNEW

    '-------------------------------------------------------------------------------------------------------------------------------------
    '***************************************           Déclaration des constantes              **************************************
    '-------------------------------------------------------------------------------------------------------------------------------------

    Private Const COMPLETE As Integer = 0
    ''' <summary>
    ''' Integer codes 0 to 4 for the calculation sheet detail level kept in NiveauNdCLocal;
    ''' InitialiseVariablesLocales maps Enum_NiveauDetailNDC to them and TransfertSaisie maps them
    ''' back.
    ''' </summary>
    Private Const DESSINPOUTRE As Integer = 1
    Private Const DETAILLEE As Integer = 2
    Private Const SYNTHESE As Integer = 3
    Private Const ULTRASYNTHESE As Integer = 4

    ''' <summary>
    ''' Integer codes 0 to 4 for the steel choice kept in ChoiceSteelLocal, filled from
    ''' EnuChoiceAcier by InitialiseVariablesLocales.
    ''' </summary>
    Private Const ALLSTEEL As Integer = 0
    Private Const BASEANDSTANDARD As Integer = 1
    Private Const BASEIFNOSTD As Integer = 2
    Private Const BASEONLY As Integer = 3
    Private Const STANDARDONLY As Integer = 4

    '-------------------------------------------------------------------------------------------------------------------------------------
    '***************************************           Déclaration des types                   **************************************
    '-------------------------------------------------------------------------------------------------------------------------------------
    Structure struc_Colors
        Dim TextBoxFixe As Color
        Dim TextBoxEnSaisie As Color
        Dim TextBoxEnInfo As Color
        Dim SaisieOK As Color
        Dim SaisieError As Color
        Dim Panels As Color
        Dim EtqInfo As Color

        ''' <summary>
        ''' Semi-transparent colours set by InitialiseCouleurs and pushed onto the side buttons by
        ''' PreparePomBouton, AfficheDefault and the click handling.
        ''' </summary>
        Dim ColorWhiteForGradient As Color
        Dim ColorMouseOnBtn As Color
        Dim ColorSelectedBtn As Color

        Dim ContourNormal As Color
        Dim ContourSelect As Color

        Dim ContourMouse As Color
    End Structure

    '-------------------------------------------------------------------------------------------------------------------------------------
    '***************************************           Déclaration des variables               **************************************
    '-------------------------------------------------------------------------------------------------------------------------------------
    Private MyCouleurs As struc_Colors

    ''' <summary>
    ''' Background colour of the left panel, captured at the end of Load once all the setup has run.
    ''' </summary>
    Private CouleurFond As Color

    'Variable permettant la saisie avant validation des données de Options
    Public UnitIndDimensionsLocal As Integer
    ''' <summary>
    ''' Each public ...Local field is filled from a global by InitialiseVariablesLocales and written
    ''' back only by TransfertSaisie, so changes made to them before OK leave the globals as they
    ''' were.
    ''' </summary>
    Public UnitIndForcesLocal As Integer
    Public UnitIndLongueurLocal As Integer
    Public RepWDirLocal As String
    Public lWorkDefautLocal As Boolean
    Public lControlWebVersionLocal As Boolean
    Public lControlWebFichierLocal As Boolean
    Public SocieteLocal As String
    Public UserLocal As String
    Public NiveauNdCLocal As Integer
    ''' <summary>
    ''' Scratch value used only by TransfertSaisie to turn the integer NiveauNdCLocal back into the
    ''' enum before comparing it with InfoACB.DetailNDC.
    ''' </summary>
    Private NiveauNdCLocal2 As Enum_NiveauDetailNDC
    Public lAddLogoLocal As Boolean
    Public LogoFileNameLocal As String
    Public lSoftLimitedLocal As Boolean
    Public ChoiceSteelLocal As Integer
    Public lNoSteelLowThickLocal As Boolean
    ''' <summary>
    ''' The False initialiser is replaced at every load by OptionsDataBase.lSaveConfig in
    ''' InitialiseVariablesLocales.
    ''' </summary>
    Public lSaveExpertDataBase As Boolean = False
    Public lUseNewDataBaseLocal As Boolean
    Public lExpertLocal As Boolean
    Public lShowEC3Curve As Boolean
    Public lShowNavPanLocal As Boolean
    Public lMaxWindowLocal As Boolean
    Public lSectionWebLocal As Boolean

    Private lInitFisrt As Boolean

    ''' <summary>
    ''' Caption blocks keyed by upper-case tag name, for example OPTIONSMAIN, each holding
    ''' key-to-text pairs; every call to ChargesBlocsLangues rebuilds it from scratch.
    ''' </summary>
    Public BlocLangues As Dictionary(Of String, Dictionary(Of String, String))
    Public LangueLocal As String
    Public LangueNdCLocal As String


    ''' <summary>
    ''' Tag of the block holding this form's own captions; GestionLangue reads TITLE, GENERAL, DIR
    ''' and the other keys from it.
    ''' </summary>
    Private Const BALISE_MAIN As String = "OPTIONSMAIN"

    Private Sub Frm_Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The order matters: LangueLocal must be set by InitialiseVariablesLocales before
        ' ChargesBlocsLangues picks the language file, and the OPTIONSMAIN block must exist before
        ' GestionLangue reads it, otherwise Item throws KeyNotFoundException.
        InitialiseVariablesLocales()
        ChargesBlocsLangues()
        GestionLangue(BlocLangues.Item(BALISE_MAIN))
        InitialiseFenetre()
        ' Read after InitialiseFenetre, so it holds the panel colour once the window is fully set
        ' up.
        CouleurFond = Panel_Gauche.BackColor

    End Sub

    ''' <summary>
    ''' Parses the language file into BlocLangues. A header is a line starting with # after
    ''' trimming; if its upper-cased name is in BlocCherche a new block opens, while any other
    ''' header is ignored and leaves an open block still collecting lines. Key=value lines are split
    ''' at the first equals sign with both sides trimmed, so "TITLE = Options" gives key TITLE and
    ''' value Options. A block is stored only when a blank line follows it.
    ''' </summary>
    Public Sub ChargesBlocsLangues()

        Dim Fichier As String = GetFileLNGNameConfig(LangueLocal)
        Dim MyFile As New cls_LinesOfFile(Fichier, False)
        Dim Pos As Integer
        Dim Key As String
        Dim Info As String
        Dim MyBlocData As Dictionary(Of String, String)
        Dim k_line As Integer
        Dim lArretBloc As Boolean
        Dim BlocCherche() As String = {BALISE_MAIN, "OPTIONSGENERAL", "OPTIONSUNITS", "OPTIONSDIR", "OPTIONSCALCULATIONSHEET", "OPTIONSDATABASES", "OPTIONSEXPERT", "OPTIONSEDITOR"}
        Dim Bloc As String

        lArretBloc = False
        Bloc = Nothing
        MyBlocData = Nothing

        BlocLangues = New Dictionary(Of String, Dictionary(Of String, String))

        For k_line = 0 To MyFile.Lines.Count - 1
            Select Case True

                Case MyFile.Lines(k_line).Trim.IndexOf("#") = 0
                    ' Substring(1) drops the # after trimming and upper-casing, so "
                    ' #optionsMain" gives OPTIONSMAIN; tag matching ignores case, while keys
                    ' inside a block keep their case.
                    Key = (MyFile.Lines(k_line).Trim.ToUpper).Substring(1)
                    If Array.IndexOf(BlocCherche, Key) > -1 Then
                        lArretBloc = True
                        Bloc = Key
                        ' A second wanted header before any blank line replaces the open block, so
                        ' the lines gathered for the first one are discarded.
                        MyBlocData = New Dictionary(Of String, String)
                        MyBlocData.Clear()
                    End If
                Case MyFile.Lines(k_line).Trim.Length = 0

                    If lArretBloc Then
                        ' Dictionary.Add throws ArgumentException if the same tag is stored twice
                        ' in one file.
                        BlocLangues.Add(Bloc, MyBlocData)
                    End If
                    ' Clearing the flag means further blank lines add nothing, and key lines after
                    ' them are skipped until the next wanted header.
                    lArretBloc = False

                Case lArretBloc
                    Pos = MyFile.Lines(k_line).IndexOf("=")
                    If Pos > -1 Then
                        Key = MyFile.Lines(k_line).Substring(0, Pos).Trim
                        Info = MyFile.Lines(k_line).Substring(Pos + 1).Trim
                        ' A key repeated within one block makes Add throw ArgumentException.
                        MyBlocData.Add(Key, Info)
                    End If

            End Select
        Next

    End Sub


    Private Sub InitialiseFenetre()

        Me.Icon = Frm_LorlaZo.Icon
        ' IsMdiContainer must be True before AfficheMaFille makes the child pages MDI children of
        ' this form.
        Me.IsMdiContainer = True

        InitialiseCouleurs()

        ' PrepareBoutons reads the colours filled by InitialiseCouleurs, so the two calls keep
        ' this order.
        PrepareBoutons()

        AfficheDefault()
        TextBox1.Visible = False

        ' True also refreshes the expert button's visibility from InfoACB.lExpert, while the
        ' expert badge follows lExpertLocal.
        MAJModeExpert(True)
        etq_Debug.Visible = False

    End Sub

    ''' <summary>
    ''' Applies fixed French captions without reading the language file.
    ''' </summary>
    Private Sub GestionLangue()

        Me.Text = "Options"
        PomBtnGeneral.Caption = "Général"
        PomBtnRepertoire.Caption = "Répertoires"
        PomBtnUnites.Caption = "Unités"
        PomBtnExpert.Caption = "Expert"

        cmd_Valider.Text = "OK"
        cmd_Annuler.Text = "Annuler"

    End Sub

    ''' <summary>
    ''' Sets the window title and button captions from the OPTIONSMAIN block; any missing key makes
    ''' Item throw KeyNotFoundException, so every key read here must be present. The title is TITLE
    ''' followed by " - LorlaZo - " and VersionACB.Titre.
    ''' </summary>
    Private Sub GestionLangue(ByVal MyBloc As Dictionary(Of String, String))

        Me.Text = MyBloc.Item("TITLE") & " - LorlaZo - " & VersionACB.Titre
        PomBtnGeneral.Caption = MyBloc.Item("GENERAL")
        PomBtnRepertoire.Caption = MyBloc.Item("DIR")
        PomBtnUnites.Caption = MyBloc.Item("UNITS")
        PomBtnCalculationSheet.Caption = MyBloc.Item("CSHEET")
        PomBtnDataBases.Caption = MyBloc.Item("DATABASES")
        PomBtnExpert.Caption = MyBloc.Item("EXPERTMODE")
        PomBtnEditor.Caption = MyBloc.Item("EDITOR")

        cmd_Valider.Text = MyBloc.Item("OK")
        cmd_Annuler.Text = MyBloc.Item("CANCEL")

        etq_Expert.Text = MyBloc.Item("EXPERTMACTIVE")

    End Sub

    ''' <summary>
    ''' Copies the globals into the Local fields. The two enum Select blocks translate to the
    ''' integer codes above; an enum value matching no Case leaves the field with its previous
    ''' value, which is 0 on a new instance, that is COMPLETE or ALLSTEEL.
    ''' </summary>
    Private Sub InitialiseVariablesLocales()

        lShowNavPanLocal = OptionsEditeur.lNavPane
        lMaxWindowLocal = OptionsEditeur.lMaximised

        UnitIndDimensionsLocal = indUnitDimensions
        UnitIndForcesLocal = indUnitForces
        UnitIndLongueurLocal = indUnitLongueur
        LangueLocal = InfoACB.Langue
        LangueNdCLocal = InfoACB.LangueNote

        RepWDirLocal = RepACB.WorkData
        lWorkDefautLocal = RepACB.lWorkDefaut

        lControlWebVersionLocal = lControlWebVersion
        lControlWebFichierLocal = lControlWebFichier

        SocieteLocal = InfoACB.Societe
        UserLocal = InfoACB.User

        lAddLogoLocal = InfoACB.lAddCustomLogo
        LogoFileNameLocal = FileACB.LogoNdC

        Select Case InfoACB.DetailNDC
            Case Enum_NiveauDetailNDC.Complete
                NiveauNdCLocal = COMPLETE
            Case Enum_NiveauDetailNDC.DessinPoutre
                NiveauNdCLocal = DESSINPOUTRE
            Case Enum_NiveauDetailNDC.Detaillee
                NiveauNdCLocal = DETAILLEE
            Case Enum_NiveauDetailNDC.Synthese
                NiveauNdCLocal = SYNTHESE
            Case Enum_NiveauDetailNDC.UltraSynthese
                NiveauNdCLocal = ULTRASYNTHESE
        End Select

        '''''' DONNEES BASES..
        lSoftLimitedLocal = OptionsDataBase.lSoftLimited

        Select Case OptionsDataBase.ChoiceSteel
            Case EnuChoiceAcier.AllSteel
                ChoiceSteelLocal = ALLSTEEL
            Case EnuChoiceAcier.BaseAndStandardSteels
                ChoiceSteelLocal = BASEANDSTANDARD
            Case EnuChoiceAcier.BaseIfNoStandardSteel
                ChoiceSteelLocal = BASEIFNOSTD
            Case EnuChoiceAcier.BaseSteelOnly
                ChoiceSteelLocal = BASEONLY
            Case EnuChoiceAcier.StandardSteelOnly
                ChoiceSteelLocal = STANDARDONLY
        End Select

        lNoSteelLowThickLocal = OptionsDataBase.lNoSteelLowThick

        lSaveExpertDataBase = OptionsDataBase.lSaveConfig
        lUseNewDataBaseLocal = OptionsDataBase.lNewBase

        lShowEC3Curve = OptionsDataBase.lShowEC3

        lExpertLocal = InfoACB.lExpert
        lSectionWebLocal = InfoACB.SectionWeb

    End Sub

    ''' <summary>
    ''' Replaces the designer look of a side button: no border, rounded corners at ratio 0.25
    ''' instead of 0, the gold checked and hover colours, and orange outlines for the checked and
    ''' hovered states.
    ''' </summary>
    Private Sub PreparePomBouton(ByVal MyPomBtn As POMButton)

        MyPomBtn.CouleurChecked = MyCouleurs.ColorSelectedBtn
        MyPomBtn.CouleurForGradient = MyCouleurs.ColorWhiteForGradient
        MyPomBtn.CouleurMouseOnBtn = MyCouleurs.ColorMouseOnBtn
        MyPomBtn.BorderStyle = BorderStyle.None
        MyPomBtn.RatioArrondi = 0.25
        MyPomBtn.CaptionAlignement = HorizontalAlignment.Center

        MyPomBtn.CouleurContourChecked = MyCouleurs.ContourNormal
        MyPomBtn.CouleurContourMouseOn = MyCouleurs.ContourNormal

        MyPomBtn.lContourFond = False

    End Sub


    Private Sub PrepareBoutons()

        PreparePomBouton(PomBtnGeneral)
        PreparePomBouton(PomBtnRepertoire)
        PreparePomBouton(PomBtnUnites)
        PreparePomBouton(PomBtnDataBases)
        PreparePomBouton(PomBtnExpert)
        PreparePomBouton(PomBtnCalculationSheet)
        PreparePomBouton(PomBtnEditor)


    End Sub


    ''' <summary>
    ''' Shows the child page remembered in LastIndexWindow.ConfigurationNEW, with the same index
    ''' mapping as PomBoutonsClick: 0 general, 1 folders, 2 units, 3 databases, 4 calculation sheet,
    ''' 5 expert, 6 editor. An index outside 0 to 6 shows no page and checks no button.
    ''' </summary>
    Private Sub AfficheDefault()

        etq_Debug.Text = LastIndexWindow.ConfigurationNEW.ToString

        Select Case LastIndexWindow.ConfigurationNEW

            Case 0
                AfficheMaFille(Frm_ConfigNEW_General)
                PomBtnGeneral.Checked = True
                ' Giving the checked button the selected colour as its hover colour keeps it
                ' looking selected while the mouse is over it.
                PomBtnGeneral.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn

            Case 1
                AfficheMaFille(Frm_ConfigNEW_Repertoires)
                PomBtnRepertoire.Checked = True
                PomBtnRepertoire.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn

            Case 2
                AfficheMaFille(Frm_ConfigNEW_Unites)
                PomBtnUnites.Checked = True
                PomBtnUnites.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn

            Case 3
                AfficheMaFille(Frm_ConfigNEW_DataBases)
                PomBtnDataBases.Checked = True
                PomBtnDataBases.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn

            Case 4
                AfficheMaFille(Frm_ConfigNEW_CalculationSheet)
                PomBtnCalculationSheet.Checked = True
                PomBtnCalculationSheet.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn

            Case 5

                ' Index 5 is honoured only when InfoACB.lExpert is set; otherwise the general page
                ' opens, so a remembered expert page is not reopened while expert mode is off in
                ' the globals.
                If InfoACB.lExpert Then
                    AfficheMaFille(Frm_ConfigNEW_ModeExpert)
                    PomBtnExpert.Checked = True
                    PomBtnExpert.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn

                Else
                    AfficheMaFille(Frm_ConfigNEW_General)
                    PomBtnGeneral.Checked = True
                    PomBtnGeneral.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn
                End If

            Case 6
                AfficheMaFille(Frm_ConfigNEW_Editor)
                PomBtnEditor.Checked = True
                PomBtnEditor.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn

        End Select

    End Sub


    ''' <summary>
    ''' Rebuilds the captions by rereading the OPTIONSMAIN block straight from the language file of
    ''' LangueLocal through RecupereBlocLangue, then repaints the side buttons.
    ''' </summary>
    Public Sub MAJLangueFenetreOLD()

        Dim Fichier As String
        Dim MyBloc As New Dictionary(Of String, String)

        Fichier = GetFileLNGNameConfig(LangueLocal)

        RecupereBlocLangue(Fichier, BALISE_MAIN, MyBloc)
        GestionLangue(MyBloc)

        RedrawAllPomBtns()

    End Sub

    ''' <summary>
    ''' Reuses BlocLangues as loaded; if LangueLocal has changed since then, ChargesBlocsLangues
    ''' must run first or the old language's captions are applied again.
    ''' </summary>
    Public Sub MAJLangueFenetre()

        GestionLangue(BlocLangues.Item(BALISE_MAIN))

        RedrawAllPomBtns()

    End Sub


    Private Sub InitialiseCouleurs()

        MyCouleurs.TextBoxEnSaisie = TextBox1.BackColor
        MyCouleurs.TextBoxFixe = Color.Gray
        MyCouleurs.TextBoxEnInfo = Color.LightGray
        MyCouleurs.SaisieOK = Color.Black
        MyCouleurs.SaisieError = Color.Red

        MyCouleurs.EtqInfo = Color.LightGoldenrodYellow
        MyCouleurs.EtqInfo = Color.Gold

        MyCouleurs.Panels = TextBox1.BackColor

        ' FromArgb takes alpha first: the gradient white has alpha 95, the hover gold 63 (faint)
        ' and the selected gold 238 (almost opaque), both golds being red 255, green 215, blue 0.
        MyCouleurs.ColorWhiteForGradient = Color.FromArgb(95, 245, 245, 245)
        MyCouleurs.ColorMouseOnBtn = Color.FromArgb(63, 255, 215, 0)
        MyCouleurs.ColorSelectedBtn = Color.FromArgb(238, 255, 215, 0)

        MyCouleurs.ContourNormal = Color.Orange

    End Sub


    ''' <summary>
    ''' Makes the given form an MDI child of this dialog and docks it to fill the client area; this
    ''' needs IsMdiContainer to be True on this form.
    ''' </summary>
    Private Sub AfficheMaFille(ByVal MyFormFille As Form)

        MyFormFille.MdiParent = Me
        MyFormFille.StartPosition = FormStartPosition.CenterParent
        MyFormFille.Dock = DockStyle.Fill
        ' Mono docks the page only after its Load while this window loads, so the page would place
        ' its panel in its designer size: it gets the docked size first.
        MyFormFille.Size = MyFormFille.Parent.ClientSize
        MyFormFille.Show()

    End Sub

    ''' <summary>
    ''' Hides the child pages listed here before PomBoutonsClick shows the chosen one.
    ''' </summary>
    Private Sub HideToutesLesFilles()
        Frm_ConfigNEW_Repertoires.Hide()
        Frm_ConfigNEW_General.Hide()
        Frm_ConfigNEW_CalculationSheet.Hide()
        Frm_ConfigNEW_Unites.Hide()
        Frm_ConfigNEW_DataBases.Hide()
        Frm_ConfigNEW_ModeExpert.Hide()
        ' The editor page too: Mono does not bring a page shown again in front of it.
        Frm_ConfigNEW_Editor.Hide()

    End Sub


    ''' <summary>
    ''' Places a panel at left 245, top 10 with width 524; only the last height assignment stays, so
    ''' the height is the left panel height minus 40, for example 378 - 40 = 338 at the designer
    ''' size.
    ''' </summary>
    Public Sub PositionnePanelFille(ByVal MyPan As Panel)

        MyPan.Left = 245
        MyPan.Top = 10
        MyPan.Width = 524
        MyPan.Height = 305

        MyPan.Height = Panel_Gauche.Height

        MyPan.Height = 339
        MyPan.Height = Panel_Gauche.Height - 40


    End Sub

    Private Sub PomBoutonsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PomBtnGeneral.Click, PomBtnRepertoire.Click, PomBtnUnites.Click, PomBtnDataBases.Click, PomBtnCalculationSheet.Click, PomBtnExpert.Click, PomBtnEditor.Click

        ' Cette procedure affiche la fiche fille correspondant au bouton on/off 
        ' Elle traite la couleur des boutons dans les diffent états

        'Declaration
        Dim SenderName As String

        ' sender is typed Object, so Checked, Name and CouleurMouseOnBtn are late-bound. When the
        ' button reports itself unchecked it is checked again and the handler stops, so clicking
        ' the active button never leaves the dialog with no page selected.
        If Not sender.checked Then
            sender.checked = True
            Return
        End If

        'Analyse de la situation
        SenderName = sender.name
        ' The order is: hide the pages, uncheck the other buttons, show the chosen page and store
        ' its index in LastIndexWindow.ConfigurationNEW so that AfficheDefault reopens it next
        ' time.
        HideToutesLesFilles()
        UncheckedAllPomBtns(SenderName) ' décocher les bouton inutile
        Select Case SenderName


            Case PomBtnGeneral.Name
                AfficheMaFille(Frm_ConfigNEW_General)
                LastIndexWindow.ConfigurationNEW = 0

            Case PomBtnRepertoire.Name
                AfficheMaFille(Frm_ConfigNEW_Repertoires)
                LastIndexWindow.ConfigurationNEW = 1

            Case PomBtnUnites.Name
                AfficheMaFille(Frm_ConfigNEW_Unites)
                LastIndexWindow.ConfigurationNEW = 2

            Case PomBtnExpert.Name
                AfficheMaFille(Frm_ConfigNEW_ModeExpert)
                LastIndexWindow.ConfigurationNEW = 5

            Case PomBtnCalculationSheet.Name
                AfficheMaFille(Frm_ConfigNEW_CalculationSheet)
                LastIndexWindow.ConfigurationNEW = 4

            Case PomBtnDataBases.Name
                AfficheMaFille(Frm_ConfigNEW_DataBases)
                LastIndexWindow.ConfigurationNEW = 3

            Case PomBtnEditor.Name
                AfficheMaFille(Frm_ConfigNEW_Editor)
                LastIndexWindow.ConfigurationNEW = 6

        End Select

        ' RedrawAllPomBtns resets every hover colour to the normal gold, so the sender must get
        ' the selected colour after this call, not before.
        RedrawAllPomBtns()
        sender.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn
        etq_Debug.Text = LastIndexWindow.ConfigurationNEW.ToString
        ' On the expert page (index 5) the form has no AcceptButton, so Enter does not trigger OK
        ' there.
        If LastIndexWindow.ConfigurationNEW <> 5 Then
            AcceptButton = cmd_Valider
        Else
            AcceptButton = Nothing

        End If


    End Sub

    ''' <summary>
    ''' Walks the controls of Panel_Gauche and, for each one whose name contains POM in any case,
    ''' resets the hover colour to ColorMouseOnBtn and invalidates it so it repaints. Access is
    ''' late-bound, so any control here whose name contains POM must expose CouleurMouseOnBtn and
    ''' Invalidate.
    ''' </summary>
    Private Sub RedrawAllPomBtns()
        'Declaration
        Dim MyListContro As Object

        'Action
        'Boucle sur chaque contros
        For Each MyListContro In Panel_Gauche.Controls
            ' Teste si Controle= Bouton POM

            If MyListContro.Name.ToUpper.Contains("POM") Then
                'Le controle est un bouton POM donc
                'Si Bouton checked donc défini la coulour mouseOn a selected sinon a mouseOn

                'Mise A jour Couleur mouseOn ( donc si biet sur le bouton)
                MyListContro.CouleurMouseOnBtn = MyCouleurs.ColorMouseOnBtn

                'MAJ visuel
                MyListContro.Invalidate()

            End If

        Next


    End Sub


    ''' <summary>
    ''' Unchecks every side button except the one named SenderName. Unless the sender is the expert
    ''' button, the expert button's visibility is also reset from InfoACB.lExpert, which hides it
    ''' again after ControleAccesModeExpert forced it visible while expert mode is off in the
    ''' globals.
    ''' </summary>
    Private Sub UncheckedAllPomBtns(ByVal SenderName As String)


        If SenderName <> PomBtnGeneral.Name Then PomBtnGeneral.Checked = False
        If SenderName <> PomBtnRepertoire.Name Then PomBtnRepertoire.Checked = False
        If SenderName <> PomBtnUnites.Name Then PomBtnUnites.Checked = False
        If SenderName <> PomBtnExpert.Name Then PomBtnExpert.Checked = False
        If SenderName <> PomBtnDataBases.Name Then PomBtnDataBases.Checked = False
        If SenderName <> PomBtnCalculationSheet.Name Then PomBtnCalculationSheet.Checked = False
        If SenderName <> PomBtnEditor.Name Then PomBtnEditor.Checked = False

        If SenderName <> PomBtnExpert.Name Then MAJBtnExpert()

    End Sub

    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click

        ' Cette procedure permet d'enregistrer les nouvelles données
        ' Une option permet d'accède au mode expert (clic sur valider avec CTRL)

        'declaration
        Dim lModif As Boolean

        ' Holding Ctrl while pressing OK opens the expert page instead of saving; the dialog stays
        ' open and no settings are transferred.
        If My.Computer.Keyboard.CtrlKeyDown Then

            ControleAccesModeExpert()

        Else
            ' ValideSaisieFenetre always returns True, so a plain OK always transfers the settings
            ' and closes.
            If ValideSaisieFenetre() Then

                'Pas d'erreur donc traitement des données saisies pour transfert
                TransfertSaisie(lModif)

                ' The settings file is rewritten only when TransfertSaisie found at least one
                ' value that differed from the globals.
                If lModif Then GenereFichierINI(FileACB.INI)

                Me.Close()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Closes without TransfertSaisie, so edits in the Local fields are dropped; the designer also
    ''' gives this button DialogResult Cancel and makes it the form's CancelButton.
    ''' </summary>
    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click

        Me.Close()

    End Sub

    Private Function ValideSaisieFenetre() As Boolean

        ValideSaisieFenetre = True

    End Function

    ''' <summary>
    ''' Every global is overwritten with its Local value whether or not it changed; lModif starts
    ''' False, becomes True at the first difference and is never set back.
    ''' </summary>
    Private Sub TransfertSaisie(ByRef lModif As Boolean)
        'Def: Apres validation de la saisie des données,
        '     Si valeur différente des données courantes
        '     Transfert des données locales dans les variables communes
        '
        'Entree:    Données de base (variables communes à l'application)
        'Sortie :   Ecrasement des variables communes si différentes
        'Remarque:  Les données ont été validées
        'Historique:... premeire serie de tests 24/06/11

        'Initialisation
        lModif = False

        'Action
        'Traitement Options Affichage Editeur
        If lShowNavPanLocal <> OptionsEditeur.lNavPane Then lModif = True
        OptionsEditeur.lNavPane = lShowNavPanLocal

        If OptionsEditeur.lMaximised <> lMaxWindowLocal Then lModif = True
        OptionsEditeur.lMaximised = lMaxWindowLocal

        'Traitement Options REPERTOIRES
        If lWorkDefautLocal <> RepACB.lWorkDefaut Then lModif = True
        RepACB.lWorkDefaut = lWorkDefautLocal

        If RepACB.WorkData <> RepWDirLocal Then lModif = True
        RepACB.WorkData = RepWDirLocal


        'Traitement Options Outils WEB
        If lControlWebFichier <> lControlWebFichierLocal Then lModif = True
        lControlWebFichier = lControlWebFichierLocal

        If lControlWebVersion <> lControlWebVersionLocal Then lModif = True
        lControlWebVersion = lControlWebVersionLocal

        'Traitement Identification
        If InfoACB.Societe <> SocieteLocal Then lModif = True
        InfoACB.Societe = SocieteLocal

        If InfoACB.User <> UserLocal Then lModif = True
        InfoACB.User = UserLocal

        'Traitement Options Unites
        If indUnitDimensions <> UnitIndDimensionsLocal Then lModif = True
        indUnitDimensions = UnitIndDimensionsLocal

        If indUnitLongueur <> UnitIndLongueurLocal Then lModif = True
        indUnitLongueur = UnitIndLongueurLocal

        If indUnitForces <> UnitIndForcesLocal Then lModif = True
        indUnitForces = UnitIndForcesLocal

        'Traitement Langues
        If InfoACB.Langue <> LangueLocal Then
            lModif = True
            ' Frm_LorlaZo.Tag receives the previous language, because InfoACB.Langue is read here
            ' before it is overwritten just below.
            Frm_LorlaZo.Tag = InfoACB.Langue
            FileACB.Langue = GetFileLNGNameConfig()
        End If
        InfoACB.Langue = LangueLocal
        If InfoACB.LangueNote <> LangueNdCLocal Then lModif = True
        InfoACB.LangueNote = LangueNdCLocal


        'Traitement options Note de calcul
        Select Case NiveauNdCLocal
            ' Turns the integer code back into the enum; a code outside 0 to 4 leaves
            ' NiveauNdCLocal2 with its value from the previous call.
            Case COMPLETE
                NiveauNdCLocal2 = Enum_NiveauDetailNDC.Complete

            Case DETAILLEE
                NiveauNdCLocal2 = Enum_NiveauDetailNDC.Detaillee

            Case DESSINPOUTRE
                NiveauNdCLocal2 = Enum_NiveauDetailNDC.DessinPoutre

            Case SYNTHESE
                NiveauNdCLocal2 = Enum_NiveauDetailNDC.Synthese

            Case ULTRASYNTHESE
                NiveauNdCLocal2 = Enum_NiveauDetailNDC.UltraSynthese

        End Select
        If InfoACB.DetailNDC <> NiveauNdCLocal2 Then lModif = True
        InfoACB.DetailNDC = NiveauNdCLocal2

        If InfoACB.lAddCustomLogo <> lAddLogoLocal Then lModif = True
        InfoACB.lAddCustomLogo = lAddLogoLocal

        If FileACB.LogoNdC <> LogoFileNameLocal Then lModif = True
        FileACB.LogoNdC = LogoFileNameLocal

        If InfoACB.lExpert <> lExpertLocal Then lModif = True
        InfoACB.lExpert = lExpertLocal

        'Traitement options Bases

        If Not OptionsDataBase.lShowEC3 = lShowEC3Curve And lSaveExpertDataBase Then lModif = True
        ' Comparison binds tighter than Not, and Not tighter than And, so a change of the EC3
        ' display sets lModif only when lSaveExpertDataBase is True; the value itself is copied in
        ' every case.
        OptionsDataBase.lShowEC3 = lShowEC3Curve


        If OptionsDataBase.lSaveConfig <> lSaveExpertDataBase Then lModif = True
        OptionsDataBase.lSaveConfig = lSaveExpertDataBase

        If OptionsDataBase.lNewBase <> lUseNewDataBaseLocal Then lModif = True
        OptionsDataBase.lNewBase = lUseNewDataBaseLocal

        If OptionsDataBase.lSoftLimited <> lSoftLimitedLocal Then lModif = True
        OptionsDataBase.lSoftLimited = lSoftLimitedLocal

        If OptionsDataBase.lNoSteelLowThick <> lNoSteelLowThickLocal Then lModif = True
        OptionsDataBase.lNoSteelLowThick = lNoSteelLowThickLocal

        Dim ChoiceSteelLocal2 As EnuChoiceAcier = OptionsDataBase.ChoiceSteel
        Select Case ChoiceSteelLocal
            Case ALLSTEEL
                ChoiceSteelLocal2 = EnuChoiceAcier.AllSteel
            Case BASEANDSTANDARD
                ChoiceSteelLocal2 = EnuChoiceAcier.BaseAndStandardSteels
            Case BASEIFNOSTD
                ChoiceSteelLocal2 = EnuChoiceAcier.BaseIfNoStandardSteel
            Case BASEONLY
                ChoiceSteelLocal2 = EnuChoiceAcier.BaseSteelOnly
            Case STANDARDONLY
                ChoiceSteelLocal2 = EnuChoiceAcier.StandardSteelOnly
        End Select
        If OptionsDataBase.ChoiceSteel <> ChoiceSteelLocal2 Then lModif = True
        OptionsDataBase.ChoiceSteel = ChoiceSteelLocal2


        If InfoACB.SectionWeb <> lSectionWebLocal Then lModif = True
        InfoACB.SectionWeb = lSectionWebLocal


    End Sub

    ''' <summary>
    ''' Forces the expert page open: the expert button is made visible and checked, and the others
    ''' are unchecked. Passing the expert button's own name to UncheckedAllPomBtns skips
    ''' MAJBtnExpert, so the forced visibility holds even when InfoACB.lExpert is False.
    ''' AcceptButton is cleared, as PomBoutonsClick does for index 5.
    ''' </summary>
    Private Sub ControleAccesModeExpert()
        'Def:    Test l'acces a la fiche fille en mode expert et force l'affichage du bouton expert
        'Historique:... premiere serie de tests 06/07/11


        AfficheMaFille(Frm_ConfigNEW_ModeExpert)
        PomBtnExpert.Visible = True
        UncheckedAllPomBtns(PomBtnExpert.Name)
        PomBtnExpert.Checked = True
        AcceptButton = Nothing
        RedrawAllPomBtns()


    End Sub

    ''' <summary>
    ''' The expert button is shown only when expert mode is on in the globals, whatever lExpertLocal
    ''' holds.
    ''' </summary>
    Private Sub MAJBtnExpert()
        'Historique:... premiere serie de tests 01/07/11

        PomBtnExpert.Visible = InfoACB.lExpert

    End Sub

    ''' <summary>
    ''' The badge (image and label) follows lExpertLocal, the pending value, while the button
    ''' follows the saved InfoACB.lExpert; passing False refreshes only the badge.
    ''' </summary>
    Public Sub MAJModeExpert(ByVal lMAJ_BtnExpert As Boolean)
        'Historique:... premiere serie de tests 01/07/11

        If lMAJ_BtnExpert Then PomBtnExpert.Visible = InfoACB.lExpert
        img_Expert.Visible = lExpertLocal
        etq_Expert.Visible = lExpertLocal

    End Sub

    ''' <summary>
    ''' Fills MyBloc with the key=value lines of the block tagged Balise in FileLng. Unlike
    ''' ChargesBlocsLangues, the block ends at the next # header rather than at a blank line, and
    ''' blank lines are skipped because they hold no equals sign. If the tag is not found, MyBloc is
    ''' left as it was, not cleared.
    ''' </summary>
    Public Sub RecupereBlocLangue(ByVal FileLng As String, ByVal Balise As String, ByRef MyBloc As Dictionary(Of String, String))

        Dim MyFileLng As New cls_LinesOfFile(FileLng, False)
        Dim k_line As Integer
        Dim Actif As Boolean
        Dim lFound As Boolean
        Dim NomClair As String
        Dim Pos As Integer


        lFound = False
        k_line = -1
        While k_line < MyFileLng.Lines.Count - 1 And Not lFound
            k_line = k_line + 1
            'Test si ligne de debut
            If MyFileLng.Lines(k_line).Trim.Length > 1 Then
                ' Only lines longer than one character after trimming are tested, so a lone # is
                ' never a header; the tag comparison ignores case, so "#OptionsMain" matches
                ' OPTIONSMAIN.
                If (MyFileLng.Lines(k_line).Trim.Substring(0, 1).ToUpper = "#") AndAlso (MyFileLng.Lines(k_line).Trim.Substring(1).ToUpper = Balise.ToUpper) Then
                    lFound = True
                End If
            End If
        End While

        'Balise trouvé, Ajout des clef jusqu'à rencontre de Ligne vide
        If lFound Then
            'Init
            MyBloc.Clear()
            Actif = True

            While (Actif And k_line < MyFileLng.Lines.Count - 1)
                k_line = k_line + 1

                If MyFileLng.Lines(k_line).Trim.Length > 1 Then
                    If (MyFileLng.Lines(k_line).Trim.Substring(0, 1).ToUpper = "#") Then Actif = False
                End If

                'Ajout Clef 
                If Actif Then
                    'Ajout de la clef
                    Pos = MyFileLng.Lines(k_line).IndexOf("=")
                    If Pos > -1 Then
                        NomClair = MyFileLng.Lines(k_line).Substring(0, Pos).Trim
                        Dim Value As String = MyFileLng.Lines(k_line).Substring(Pos + 1).Trim
                        ' A key repeated within the block makes Add throw ArgumentException.
                        MyBloc.Add(NomClair, Value)
                    End If
                End If

            End While
        End If

        Return

    End Sub

End Class
