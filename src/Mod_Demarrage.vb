Option Strict On
Option Explicit On

Imports System.IO

Partial Module Mod_Demarrage

    ''' <summary>
    ''' Starts the application and decides, from the first command-line argument, whether to run the
    ''' interactive editor, a one-beam batch calculation or a table-driven run. Main sets the
    ''' version fields and the per-version folder paths, parses the arguments into the module fields
    ''' (mode flags, FichierDefaut, lOuvrirFichier), and, in interactive mode only, shows the legal
    ''' dialog and the splash. Initialise_LorlaZo then prepares the configuration folder, copies the
    ''' bundled data files into it, reads the settings file key by key, loads language messages and
    ''' creates the first beam, possibly from FichierDefaut. The GenereFichierINI overloads write
    ''' the same settings back under the keys that the reader matches on their first four letters,
    ''' so writer and reader must change together.
    ''' </summary>
    Private lAff As Boolean = False
    ''' <summary>
    ''' Guards every AficherSplash-style progress update in Initialise_LorlaZo; it starts True and
    ''' nothing in this module changes it, so the updates also run in batch and table modes.
    ''' </summary>
    Private lAffDemarrage As Boolean = True
    ''' <summary>
    ''' Set by TraiteArguments and read by Initialise_LorlaZo: True means the first beam is loaded
    ''' from FichierDefaut instead of being created with default values.
    ''' </summary>
    Private lOuvrirFichier As Boolean

    ''' <summary>
    ''' Public mode flags, both reset to False by TraiteArguments and at most one of them set; when
    ''' either is True the legal dialog, splash and main window are skipped.
    ''' </summary>
    Public lBatchACB As Boolean
    Public lTableACB As Boolean
    ''' <summary>
    ''' Path taken from the command line: the beam file to open, the output target passed to
    ''' SaveResult in batch mode, or the instruction file in table mode; empty when no argument is
    ''' given.
    ''' </summary>
    Private FichierDefaut As String

    ''' <summary>
    ''' Set only by InitialiseDebug and passed on to InitialiseAccesInternet; False unless that
    ''' method has run.
    ''' </summary>
    Private lDebug As Boolean
    ''' <summary>
    ''' Order matters here: versions first, then folder paths, then arguments, because
    ''' Initialise_LorlaZo relies on RepACB, VersionACB and the mode flags already being set. In
    ''' interactive mode LOpenMacro, first set by TraiteArguments, is overwritten by the legal
    ''' dialog result, so a missing file argument does not stop startup; in batch and table modes it
    ''' stays the file-exists test, so a missing input file ends Main without any calculation.
    ''' </summary>
    <STAThread()> Public Sub Main()

        Dim lInitOK As Boolean = False
        Dim LOpenMacro As Boolean
        Dim SNPc As String

        SNPc = My.Computer.Name

        ' Must run before any form is created so the controls pick up the system visual styles.
        Application.EnableVisualStyles()

        InitialiseVersions()

        ' Fixes RepACB.Config and FileACB.INI, which PrepareEnvironnement and the settings reader
        ' use later.
        InitialiseBasic() 'Initialisations des répertoires et des fichiers basiques

        ' LOpenMacro comes back True when no argument is given or the named file exists, False
        ' when a batch or table argument lacks its file or that file is missing.
        TraiteArguments(LOpenMacro) 'déclenche l'ouverture du macro fichier si Vrai or Macro EXCEL

        If lInitOK Then
            Dim Mess As String
            If LOpenMacro Then
                Mess = " OK "
            Else
                Mess = " Not OK "
            End If

            If lBatchACB Then
                Mess = " Batch " & Mess
            Else
                Mess = " Not Batch " & Mess
            End If
            MessageBox.Show("ABC Plus " & Mess & FichierDefaut)
        End If

        ' The legal dialog is modal; its result comes back through the shared iComWnd, and
        ' cancelling it leaves LOpenMacro False so Main ends without opening anything.
        If Not (lBatchACB Or lTableACB) Then
            Frm_Juridique.ShowDialog()
            ' Any result other than Annuler counts as acceptance and lets startup continue.
            LOpenMacro = iComWnd <> Enu_Fenetre.Annuler 'Annulation de la chaine ACB sans accepter les conditions juridiques ...
            Frm_Juridique.Dispose()
            If LOpenMacro Then
                Frm_SplashScreen.Show()
            End If
        End If

        ' Lets the splash shown just above paint before the long, message-blocking initialisation
        ' starts.
        Application.DoEvents()

        If LOpenMacro Then

            ' Loads the environment, the settings file and the first beam; in batch mode that beam
            ' is the one read from FichierDefaut.
            Call Initialise_LorlaZo() ' Initialisations et Lecture du fichier INI ...
            If lBatchACB Then
                ' Batch output is always produced in English at the detailed level, whatever the
                ' settings file selected.
                InfoACB.LangueNote = "EN"
                InfoACB.DetailNDC = Enum_NiveauDetailNDC.Detaillee
                ' Calculates only the current beam, then writes its results using the same
                ' FichierDefaut path that held the input.
                Call Calcul(tabPoutres.Item(iPoutreEnCours))
                Call SaveResult(tabPoutres.Item(iPoutreEnCours), FichierDefaut)
            ElseIf lTableACB Then
                'Modif 3.4.1.3
                FileACB.InstructionTable = FichierDefaut
                ' The instruction file path is handed over through FileACB.InstructionTable before
                ' the table driver runs.
                Call PiloteCalculModeTable()
            Else
                ' Runs the message loop until the main window closes; Main returns, and the
                ' process ends, after that.
                Application.Run(Frm_LorlaZo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Conditional attribute means calls to this method only take effect in builds where the
    ''' DEBUG symbol is defined.
    ''' </summary>
    <Conditional("DEBUG")> Private Sub InitialiseDebug()
        lDebug = True

    End Sub
    ''' <summary>
    ''' The first argument selects the mode by its first six characters, compared after
    ''' upper-casing: "\BATCH" or "\TABLE", anything else is a file to open. The file path is cut
    ''' from the raw Environment.CommandLine rather than taken from the split argument list, so a
    ''' path containing spaces stays whole. lOK reports whether the mode can run: False when the
    ''' mode argument has no file after it or the file does not exist; with no argument at all it
    ''' stays True.
    ''' </summary>
    Private Sub TraiteArguments(ByRef lOK As Boolean)

        lOuvrirFichier = False
        lBatchACB = False
        lTableACB = False
        lOK = True
        FichierDefaut = ""
        ' With no arguments every flag keeps the reset values above, so the editor starts with a
        ' new beam.
        If My.Application.CommandLineArgs.Count > 0 Then
            Dim Arg As String
            Arg = My.Application.CommandLineArgs(0).ToUpper
            Dim lg As Integer
            lg = Arg.Length
            ' Math.Min keeps Substring inside the string when the argument is shorter than six
            ' characters, e.g. "\B" is compared whole and simply does not match.
            If Arg.Substring(0, Math.Min(6, lg)) = "\BATCH" Then 'mode BATCH ...
                lBatchACB = True
                If My.Application.CommandLineArgs.Count > 1 Then
                    Dim Indice As Integer
                    Dim totString As String
                    totString = Environment.CommandLine
                    Indice = totString.ToUpper.IndexOf("\BATCH")
                    ' Indice + 7 skips the six characters of "\BATCH" and one separator. Example:
                    ' a command line ending in \BATCH C:\beams\b1.acb gives "C:\beams\b1.acb"
                    ' after Trim.
                    FichierDefaut = totString.Substring(Indice + 7).Trim
                    ' The same file is opened as the beam to calculate, hence lOuvrirFichier is
                    ' set as well.
                    lOK = My.Computer.FileSystem.FileExists(FichierDefaut)
                    lOuvrirFichier = True
                Else
                    lOK = False
                End If
            ElseIf Arg.Substring(0, Math.Min(6, lg)) = "\TABLE" Then
                lTableACB = True
                If My.Application.CommandLineArgs.Count > 1 Then
                    Dim Indice As Integer
                    Dim totString As String
                    totString = Environment.CommandLine
                    Indice = totString.ToUpper.IndexOf("\TABLE")
                    FichierDefaut = totString.Substring(Indice + 7).Trim
                    lOK = My.Computer.FileSystem.FileExists(FichierDefaut)
                    lOuvrirFichier = False
                Else
                    lOK = False
                End If
            Else
                ' Any other first argument is taken as a beam file to open in the editor, for
                ' example when a file is opened from the shell.
                lOuvrirFichier = True
                FichierDefaut = My.Application.CommandLineArgs.Item(0).ToString
                Dim Indice As Integer
                Dim totString As String
                totString = Environment.CommandLine.ToString
                'Modif 3.4.1.3
                Indice = totString.ToUpper.IndexOf(".EXE")
                ' Indice + 5 skips ".EXE" plus the one character after it, usually the closing
                ' quote of a quoted program path. Example: "C:\P\LorlaZo.exe" "D:\My beams\a.acb"
                ' leaves "D:\My beams\a.acb" with its quotes, which NettoyerFile then strips.
                FichierDefaut = NettoyerFile(totString.Substring(Indice + 5).Trim)
                lOK = My.Computer.FileSystem.FileExists(FichierDefaut)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes at most one leading and one trailing double quote from a trimmed path. The input
    ''' must be non-empty after trimming, since the first character is read directly; "\"D:\a.acb\""
    ''' becomes "D:\a.acb", and an unquoted path comes back trimmed but otherwise unchanged.
    ''' </summary>
    Private Function NettoyerFile(ByVal File As String) As String
        Dim MyNewFile As String
        MyNewFile = ""
        If (File.Trim.Substring(0, 1) = """") Then
            MyNewFile = File.Trim.Substring(1)
        Else
            MyNewFile = File.Trim
        End If

        Dim lg As Integer

        lg = MyNewFile.Length

        ' lg is measured after any leading quote was removed, so this looks at the real last
        ' character.
        If MyNewFile.Substring(lg - 1, 1) = """" Then
            MyNewFile = MyNewFile.Substring(0, lg - 1)
        End If
        '----
        NettoyerFile = MyNewFile
    End Function

    ''' <summary>
    ''' Conditional on DEBUG like InitialiseDebug; it appends a relative folder two levels above the
    ''' given directory to RepFichiers.
    ''' </summary>
    <Conditional("DEBUG")> Private Sub RepertoireFichiersDebug(ByRef RepFichiers As String)

        RepFichiers = RepFichiers & "\..\..\FICHIERS NEW"

    End Sub

    ''' <summary>
    ''' Sets the version numbers that name the configuration folder and the title; must run before
    ''' InitialiseBasic, which builds the folder name from ACBChaineVersion.
    ''' </summary>
    Private Sub InitialiseVersions()

        VersionACB.DataSection = 1
        VersionACB.FormatSection = 1 ' 1 ou 2 = nouveau format pour le fichier noesfichiers

        VersionACB.Principal = 4 '4
        VersionACB.Secondaire = 0 '0
        VersionACB.Revision = 2 '2
        ' Minor and revision are joined without a dot: 4, 0, 2 give "V 4.02"; a Beta above 0 would
        ' add " Beta n".
        VersionACB.Titre = "V " & VersionACB.Principal.ToString & "." & VersionACB.Secondaire.ToString & VersionACB.Revision.ToString
        VersionACB.Beta = 0
        VersionACB.NewDtBFormat = 2
        VersionACB.Copyright = "PriroNor - 2022"
        If VersionACB.Beta > 0 Then
            VersionACB.Titre = VersionACB.Titre & " Beta " & VersionACB.Beta
        End If


    End Sub
    ''' <summary>
    ''' Packs the version into one number: 4 + 0/10 + 2/100 = 4.02, rounded to two decimals to drop
    ''' the rounding noise of Single arithmetic. A minor or revision of 10 or more would overlap the
    ''' next digit, e.g. 4.1.10 gives 4.2.
    ''' </summary>
    Public Function ACBIndiceVersion() As Single
        Dim Valeur As Single
        Valeur = CSng(VersionACB.Principal + VersionACB.Secondaire / 10 + VersionACB.Revision / 100)
        Valeur = CSng(Math.Round(Valeur, 2))
        ACBIndiceVersion = Valeur
    End Function
    ''' <summary>
    ''' Concatenates the three numbers with no separator, 4.0.2 giving "402", plus "B" and the beta
    ''' number when Beta &gt; 0; the result names the per-version configuration folder.
    ''' </summary>
    Private Function ACBChaineVersion() As String

        Dim VersionTxt As String
        VersionTxt = VersionACB.Principal & "" & VersionACB.Secondaire & "" & VersionACB.Revision
        If VersionACB.Beta > 0 Then
            VersionTxt = VersionTxt & "B" & VersionACB.Beta
        End If
        ACBChaineVersion = VersionTxt

    End Function

    Private Sub TestEnvironnement()

    End Sub
    ''' <summary>
    ''' Sets the product identity, the validation limits and every folder and settings-file path; it
    ''' only computes paths, and PrepareEnvironnement later creates the folders.
    ''' </summary>
    Private Sub InitialiseBasic()
        Dim INIFile As String
        Dim Version As String
        Dim MyPath As String
        'InfoLogiciel
        InfoACB.Racine = "LorlaZo"
        InfoACB.Titre = "ACB+"
        InfoACB.lExpert = False
        InfoACB.lSmartBeam = False

        InfoACB.User = ""
        InfoACB.Societe = ""
        '----------------

        InfoACB.lLWOAvailable = False 'Module LWO diponible
        InfoACB.lCenterParent = True

        ' Limites Critères ACB et LWO 
        InitialiseLimitesACB()
        InitialiseLimitesLWO()

        ' With Racine "LorlaZo" the settings file is "LorlaZo.INI".
        INIFile = InfoACB.Racine & ".INI" ' "LorlaZo.INI"
        Version = ACBChaineVersion()
        ' Per-user folders sit under the roaming application-data folder; this vendor-and-product
        ' path is shared by all versions.
        MyPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\PriroNor\" & InfoACB.Racine
        RepACB.Installation = My.Application.Info.DirectoryPath
        ' The version string makes each release use its own folder, e.g. "...\Config402", so a new
        ' release starts from fresh copies of the data files and its own settings file, while
        ' DataBases stays shared.
        RepACB.Config = MyPath & "\Config" & Version
        RepACB.DataBase = MyPath & "\DataBases"
        RepACB.BimTemp = RepACB.Config & "\BimTemp"

        ' Default working folder is the user's Documents folder until the settings file's
        ' WORKING_DIR line replaces it.
        RepACB.WorkDataDefault = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        RepACB.lWorkDefaut = False

        'MonFichierINI
        FileACB.INI = RepACB.Config & "\" & INIFile

        'Intialiser du dernier index des tableaux noue à 0 --> aucune ligne sélectionnée
        LastIndexWindow.Combinaisons = 0
        LastIndexWindow.CrossSection = 0
        LastIndexWindow.Dalle = 0
        LastIndexWindow.DecoupeHConstante = 0
        LastIndexWindow.DecoupeHVariable = 0
        LastIndexWindow.Charges = 0
        LastIndexWindow.Configuration = 0
        LastIndexWindow.Gamma = 0


    End Sub

    ''' <summary>
    ''' Fixed acceptance limits for the beam checks; no settings key read in this module changes
    ''' them, so they hold for the whole session. HauteurProfileMINI is 14/100 = 0.14.
    ''' </summary>
    Private Sub InitialiseLimitesACB()

        LimitesACB.RatioLTBCourbe = RATIOLTBCOURBEDEFAUT

        LimitesACB.lCritere_ElancementAme = True
        LimitesACB.ElancementAme = 124

        LimitesACB.NombreOuverturesMini = 4
        LimitesACB.RatioOuverturesReboucheesMAXI = 0.25

        LimitesACB.lCritere_RatioHauteurProfile = True
        LimitesACB.RatioHauteurProfileMAXI = 10

        LimitesACB.lCritere_RatioAireSemelles = True
        LimitesACB.RatioAireSemellesMAXI = 4.5

        LimitesACB.lCritere_HauteurProfile = True
        LimitesACB.HauteurProfileMINI = 14 / 100

        LimitesACB.lCritere_Ht_Sur_A0 = True
        LimitesACB.ValCrit7HtsurA0MAXI = 4
        LimitesACB.ValCrit7HtsurA0MINI = 1.25

        LimitesACB.lCritere_90_Tw = True
        LimitesACB.ValCrit90TW = 90

    End Sub
    ''' <summary>
    ''' Fixed geometric limits for the other opening checks, also never overridden by the settings
    ''' file in this module.
    ''' </summary>
    Private Sub InitialiseLimitesLWO()

        LimitesLWO.RatioMaxAsurHCirculaire = 0.8
        LimitesLWO.RatioMaxAsurHRectangulaire = 0.75
        LimitesLWO.DistanceCongeMin = 0.01
        LimitesLWO.DistanceSemelleMin = 0.03
        LimitesLWO.lAlsoApplyRect = True
        LimitesLWO.AspectRatioMaxRectAcier = 2.5
        LimitesLWO.AspectRatioMaxRectMixte = 4
        LimitesLWO.AspectRatioMaxRectAcierRaidie = 3.5
        LimitesLWO.AspectRatioMaxRectMixteRaidie = 4.5
        LimitesLWO.DimensionOuvMini = 0.1
        ' Projet Raidissage des Montants LWO_V2
        LimitesLWO.RatioHTeSurARectMin = 12
        LimitesLWO.RatioHTeSurARectMinRaidieMixte = 16
        LimitesLWO.RatioHTeSurARectMinRaidieAcier = 14
        LimitesLWO.RatioHTeSurHRectMin = 0.1
        LimitesLWO.LargeurMontantMin = 0.05
        LimitesLWO.LargeurEndMontantMin = 0.05
        LimitesLWO.WendSurA0MinCirculaire = 0.1
        LimitesLWO.WendSurA0MinRectangulaire = 1
        LimitesLWO.WendSurH0MinRectangulaire = 2
        LimitesLWO.MontantCircCloselyAcier = 0.1
        LimitesLWO.MontantCircCloselyMixte = 0.1
        LimitesLWO.MontantCircIsolated = 1
        LimitesLWO.MontantRectClosely = 1
        LimitesLWO.MontantRectIsolatedA = 0.25
        LimitesLWO.MontantRectIsolatedH = 2
        LimitesLWO.MontantRectCircA = 0.5
        LimitesLWO.MontantRectCircH = 2
    End Sub


    ''' <summary>
    ''' Builds the per-version configuration folder and fills it from the installation folder. Each
    ''' required data file is copied only when the configuration copy is missing, so a copy already
    ''' there, possibly edited, is never overwritten; if the installation copy itself is missing,
    ''' the error is reported and End stops the whole process at once. Afterwards FileACB points at
    ''' the configuration copies, the matching "Custom" paths in the shared DataBases folder, the
    ''' language file and any newer web database found in the configuration folder.
    ''' </summary>
    Private Sub PrepareEnvironnement()

        Dim MyPathInstall As String 'Installation path
        Dim RepConfig As String 'Config Workld directory
        Dim RepDataBase As String 'DataBase Directory
        Dim lSaveFile As Boolean
        Dim FileNewLorlaZo As String
        Dim FileNewACBHilti As String
        Dim FileNewACBBim As String
        Dim FileNewACBBacs As String
        Dim FileSectionsName As String
        Dim SectionDBA_Name As String 'pour la base sections pour calcul directe dans ACB
        Dim SteelsDBA_Name As String
        Dim Indice As Integer
        Dim NBW As Integer
        Dim FileWeb As String
        Dim lWeb As Boolean

        'Initialise tous les fichiers de base à utiliser suivant version incluse pour le moment
        '-------------------------------------------------------------------------------------

        FileNewLorlaZo = "ACB_Studs.dtb"
        FileNewACBHilti = "ACB_Hilti.dtb"
        FileNewACBBim = "ACB2008.bim"
        FileSectionsName = "Sections.dbb"
        SectionDBA_Name = "AM_HRProfiles"
        SteelsDBA_Name = "AM_HRSteels"
        ' Default partial factors go into GammaFactorsDefaut here, before the settings file is
        ' read, so any GA** key read later only replaces the factors it names.
        InitialiseGammaFactor(GammaFactorsDefaut)

        ' These option defaults must be in place before the next test reads
        ' OptionsLogiciel.lNewBaseBacs.
        InitialiseOptionsDataBases()
        InitialiseOptionsLogiciel()
        InitialiseOptionsEditeur()

        ' InitialiseOptionsLogiciel sets lNewBaseBacs to True, so the "V2" sheeting file is the
        ' one required and copied.
        If OptionsLogiciel.lNewBaseBacs Then
            FileNewACBBacs = "ACB_Sheetings V2.dtb"
        Else
            FileNewACBBacs = "ACB_Sheetings.dtb"
        End If

        'Initialise tous les répertoires
        '---------------------------------------
        MyPathInstall = My.Application.Info.DirectoryPath
        RepConfig = RepACB.Config
        RepDataBase = RepACB.DataBase

        ' CreateDirectory also creates missing parent folders, so the first run builds the whole
        ' application-data path.
        If Not (Directory.Exists(RepConfig)) Then
            Directory.CreateDirectory(RepConfig)
        End If

        If Not (Directory.Exists(RepDataBase)) Then
            Directory.CreateDirectory(RepDataBase)
        End If

        Dim MyFileLNG As String
        Dim FilesLNG() As String

        ' Language files are copied only when absent, so a language file already in the
        ' configuration folder is kept as it is.
        FilesLNG = Directory.GetFiles(MyPathInstall, "*.LNG")
        For IndiceLNG As Integer = 0 To FilesLNG.GetUpperBound(0)
            MyFileLNG = NomFichierSeul(FilesLNG(IndiceLNG))
            ' Files whose name contains "WARNING" in any case are left in the installation folder
            ' only.
            If Not MyFileLNG.ToUpper.Contains("WARNING") Then
                If Not File.Exists(RepConfig & "/" & MyFileLNG) Then
                    File.Copy(FilesLNG(IndiceLNG), RepConfig & "/" & MyFileLNG)
                End If
            End If
        Next


        'ACB new Plus file ------------------------------------------------------
        If Not (IO.File.Exists(MyPathInstall & "\" & FileNewLorlaZo)) Then
            ' End terminates the process immediately; no later startup step, form or settings
            ' write runs.
            GestionErreursACB("Mod_Demarrage", "PrepareEnvironnement", "File " & FileNewLorlaZo & " is not in the Installation Directory")
            End
        End If
        FileACB.Studs = RepConfig & "\" & FileNewLorlaZo

        lSaveFile = Not (IO.File.Exists(FileACB.Studs))
        If lSaveFile Then
            IO.File.Copy(MyPathInstall & "\" & FileNewLorlaZo, FileACB.Studs)
        End If
        ' The custom path keeps the name before the first dot and adds "Custom.dtb":
        ' "ACB_Studs.dtb" gives "...\DataBases\ACB_StudsCustom.dtb".
        FileACB.StudsPerso = RepACB.DataBase & "\" & FileNewLorlaZo.Substring(0, FileNewLorlaZo.IndexOf(".")) & "Custom.dtb"

        'ACB related file -----------------------------------------------------------
        If Not (IO.File.Exists(MyPathInstall & "\" & FileNewACBBacs)) Then
            GestionErreursACB("Mod_Demarrage", "PrepareEnvironnement", "File " & FileNewACBBacs & " is not in the Installation Directory")
            End
        End If
        FileACB.Bacs = RepConfig & "\" & FileNewACBBacs
        lSaveFile = Not (IO.File.Exists(FileACB.Bacs))
        If lSaveFile Then
            IO.File.Copy(MyPathInstall & "\" & FileNewACBBacs, FileACB.Bacs)
        End If
        FileACB.BacsPerso = RepACB.DataBase & "\" & FileNewACBBacs.Substring(0, FileNewACBBacs.IndexOf(".")) & "Custom.dtb"

        'ACB new Hilti file --------------------------------------------------------
        If Not (IO.File.Exists(MyPathInstall & "\" & FileNewACBHilti)) Then
            GestionErreursACB("Mod_Demarrage", "PrepareEnvironnement", "File " & FileNewACBHilti & " is not in the Installation Directory")
            End
        End If
        FileACB.Hilti = RepConfig & "\" & FileNewACBHilti
        lSaveFile = Not (IO.File.Exists(FileACB.Hilti))
        If lSaveFile Then
            IO.File.Copy(MyPathInstall & "\" & FileNewACBHilti, FileACB.Hilti)
        End If
        FileACB.HiltiPerso = RepACB.DataBase & "\" & FileNewACBHilti.Substring(0, FileNewACBHilti.IndexOf(".")) & "Custom.dtb"

        ' Help files are copied the same copy-if-absent way, reusing the language-file variables.
        FilesLNG = Directory.GetFiles(MyPathInstall, "*.chm")
        For IndiceCHM As Integer = 0 To FilesLNG.GetUpperBound(0)
            MyFileLNG = NomFichierSeul(FilesLNG(IndiceCHM))
            If Not File.Exists(RepConfig & "/" & MyFileLNG) Then
                File.Copy(FilesLNG(IndiceCHM), RepConfig & "/" & MyFileLNG)
            End If
        Next

        'ACB memory file file -------------------------------------------------------
        FileACB.MemFile = RepConfig & "\" & InfoACB.Racine & "_MIO.rof"

        'ACB related file -----------------------------------------------------------
        If Not (IO.File.Exists(MyPathInstall & "\" & FileNewACBBim)) Then
            GestionErreursACB("Mod_Demarrage", "PrepareEnvironnement", "File " & FileNewACBBim & " is not in the Installation Directory")
            End
        End If
        FileACB.Bim = RepConfig & "\" & FileNewACBBim
        lSaveFile = Not (IO.File.Exists(FileACB.Bim))
        If lSaveFile Then
            IO.File.Copy(MyPathInstall & "\" & FileNewACBBim, FileACB.Bim)
        End If

        'ACB related file -----------------------------------------------------------
        If Not (IO.File.Exists(MyPathInstall & "\" & FileSectionsName)) Then
            GestionErreursACB("Mod_Demarrage", "PrepareEnvironnement", "File " & FileSectionsName & " is not in the Installation Directory")
            End
        End If
        FileACB.Sections = RepConfig & "\" & FileSectionsName
        lSaveFile = Not (IO.File.Exists(FileACB.Sections))
        If lSaveFile Then
            IO.File.Copy(MyPathInstall & "\" & FileSectionsName, FileACB.Sections)
        End If

        'ACB related file AM Profiles-----------------------------------------------------------
        If Not (IO.File.Exists(MyPathInstall & "\" & SectionDBA_Name & ".bdb")) Then
            GestionErreursACB("Mod_Demarrage", "PrepareEnvironnement", "File " & SectionDBA_Name & " is not in the Installation Directory")
            End
        End If
        FileACB.SectionsNew = RepConfig & "\" & SectionDBA_Name & ".bdb"
        lSaveFile = Not (IO.File.Exists(FileACB.SectionsNew))
        If lSaveFile Then
            IO.File.Copy(MyPathInstall & "\" & SectionDBA_Name & ".bdb", FileACB.SectionsNew)
        End If
        ' The Ins path keeps the installed copy so Initialise_LorlaZo can fall back to it when web
        ' sections are off; the Web path stays empty unless a web file is found below.
        FileACB.SectionsNewIns = FileACB.SectionsNew
        FileACB.SectionsNewWeb = ""

        'ACB related file AM Steels-----------------------------------------------------------
        If Not (IO.File.Exists(MyPathInstall & "\" & SteelsDBA_Name & ".bdb")) Then
            GestionErreursACB("Mod_Demarrage", "PrepareEnvironnement", "File " & SteelsDBA_Name & " is not in the Installation Directory")
            End
        End If
        FileACB.SteelsNew = RepConfig & "\" & SteelsDBA_Name & ".bdb"
        lSaveFile = Not (IO.File.Exists(FileACB.SteelsNew))
        If lSaveFile Then
            IO.File.Copy(MyPathInstall & "\" & SteelsDBA_Name & ".bdb", FileACB.SteelsNew)
        End If
        FileACB.SteelsNewIns = FileACB.SteelsNew
        FileACB.SteelsNewWeb = ""


        'Test sur DataBase AM -----------------------------------------------------------
        lWeb = False
        ' When NBW reports at least one matching web file in the configuration folder, that file
        ' replaces the installed database and lWeb marks the switch.
        RechercheWebFiles(RepACB.Config, SectionDBA_Name, ".bdb", NBW, Indice, FileWeb)
        If NBW > 0 Then
            lWeb = True
            FileACB.SectionsNew = FileWeb
            FileACB.SectionsNewWeb = FileWeb
        End If
        'Test sur DataBase AM2 -----------------------------------------------------------
        RechercheWebFiles(RepACB.Config, SteelsDBA_Name, ".bdb", NBW, Indice, FileWeb)
        If NBW > 0 Then
            lWeb = True
            FileACB.SteelsNew = FileWeb
            FileACB.SteelsNewWeb = FileWeb
        End If

        'languages files -----------------------------------------------------------
        InfoACB.Langue = "EN"
        ' LangueJuridique, when set, overrides the English default before the language file is
        ' looked up.
        If LangueJuridique <> "" Then
            InfoACB.Langue = LangueJuridique
        End If
        ' If the configuration folder has no file for the chosen language, the first language
        ' found among the LorlaZo files there is taken; with none found, the error is reported and
        ' the process ends.
        If Not (IO.File.Exists(GetFileLNGNameConfig)) Then
            Dim FilesLangue As New List(Of String)
            Dim Lngs As New List(Of String)
            RechercheLangue(RepConfig, "LorlaZo", FilesLangue, Lngs)
            If Lngs.Count = 0 Then
                GestionErreursACB("Mod_Demarrage", "PrepareEnvironnement", "Pas de fichier langue reconnu")
                End
            Else
                InfoACB.Langue = Lngs(0)
                FileACB.Langue = GetFileLNGNameConfig()
            End If
        Else
            FileACB.Langue = GetFileLNGNameConfig()
        End If

        ' These start values apply when no settings file exists; the settings reader overwrites
        ' them when it does.
        InfoACB.SectionWeb = False
        InfoACB.DetailNDC = Enum_NiveauDetailNDC.Detaillee
        InfoACB.LangueNote = InfoACB.Langue

        InitialiseCouleurs()

        'Vérifie Le format des bases de données si elle ont été modifies !
        ' Vérifie l'existence et les indices' correspondant aux Dtbs n'est pas une base Web à ouvrir
        'Il sert aussi à désiginer la base DtB par défaut ou modifiée
        'Modif 3.4.1.4 si lWeb = True, c'est une base Web qui va être utilisée uniquement
        CheckFormatAndIndiceNewDTB(FileACB.SectionsNew, FileACB.SteelsNew, lWeb)

    End Sub
    ''' <summary>
    ''' Calculation-option defaults; no key read by the settings reader in this module changes them.
    ''' </summary>
    Private Sub InitialiseOptionsLogiciel()

        OptionsLogiciel.lTranchantDalleEN = False
        'ajout de coef Shrink par defaut
        OptionsLogiciel.lAddShrink = True
        OptionsLogiciel.lNoS235 = True
        OptionsLogiciel.lMinDegConnexion = True
        OptionsLogiciel.lClasses2005 = True
        OptionsLogiciel.EtaShearBuckling = 1.2
        OptionsLogiciel.lLWOfullcheckChordBuckling = False
        OptionsLogiciel.ShearOpenDeflectionMethod = Enu_ShearOpenDeflectionMethod.Simplified
        OptionsLogiciel.ShearOpenDefSimple = 100
        OptionsLogiciel.UniformMomentFactor = 0.9
        OptionsLogiciel.lImposeReduction = False
        OptionsLogiciel.ImposedTemp = 20
        ' Decides which sheeting data file PrepareEnvironnement requires and copies.
        OptionsLogiciel.lNewBaseBacs = True 'Modif 3.4.3.0
        OptionsLogiciel.lHiVossDispo = False

    End Sub
    ''' <summary>
    ''' Database display defaults; the DB keys in the settings file can replace them, but only for
    ''' expert users.
    ''' </summary>
    Private Sub InitialiseOptionsDataBases()


        OptionsDataBase.lNewBase = True
        OptionsDataBase.lSoftLimited = True
        OptionsDataBase.FiltreSoft = "ACB+"
        OptionsDataBase.lShowSteelAvailOnly = True

        OptionsDataBase.ChoiceSteel = EnuChoiceAcier.BaseIfNoStandardSteel
        OptionsDataBase.lNoSteelLowThick = True 'rétablissement ACB V38 modif 3.4.0.4 --> valeur par défaut
        ' With lSaveConfig False the writer emits DTBSAVEOPTIONS = NO and none of the DB lines.
        OptionsDataBase.lSaveConfig = False
        'Modif 3.4.3.0
        OptionsDataBase.lShowEC3 = True
    End Sub
    ''' <summary>
    ''' Editor window defaults; the NAVP and EDMX keys of the settings file can replace the two flags.
    ''' </summary>
    Private Sub InitialiseOptionsEditeur()
        OptionsEditeur.lNavPane = True
        OptionsEditeur.lMaximised = False
        OptionsEditeur.WidthForm = 919
        OptionsEditeur.HeightForm = 667
        OptionsEditeur.LocationForm = New Point(0, 0)
        OptionsEditeur.WidthNavPane = 200
        OptionsEditeur.ZoomValue = 100
    End Sub
    ''' <summary>
    ''' Single source of the default partial factors: it fills GammaFactorsDefaut at startup and a
    ''' fresh reference copy when the settings file is written, where only values differing from
    ''' these defaults are saved. Changing a value here therefore also changes which saved values
    ''' are taken as defaults.
    ''' </summary>
    Public Sub InitialiseGammaFactor(ByRef Gammas As strucCoefficientsPartiels)

        Gammas.GammaGSup = 1.35
        Gammas.GammaGInf = 1
        Gammas.GammaQ = 1.5
        Gammas.GammaM0 = 1
        Gammas.GammaM1 = 1
        Gammas.GammaM2 = 1.25
        Gammas.GammaMFeu = 1
        Gammas.GammaCFeu = 1
        Gammas.GammaVFeu = 1
        Gammas.GammaV = 1.25
        Gammas.GammaC = 1.5
        Gammas.GammaV2 = 1.25
        Gammas.GammaS = 1.15
        Gammas.GammaP = 1
        Gammas.lDiffGammaV = False

    End Sub


    ''' <summary>
    ''' Replaces or appends one KEY = VALUE line. It reads FileACB.INI but writes the result to
    ''' FileIni; when FileACB.INI does not exist nothing is written. Key and value are both stored
    ''' upper-cased, e.g. ("langue", "fr") writes "LANGUE = FR".
    ''' </summary>
    Public Sub GenereFichierINI(ByVal FileIni As String, ByVal Key As String, ByVal Value As String)

        Dim FichierNews As cls_LinesOfFile

        Dim InfoTxt(0) As String

        Dim MyNewFile As New List(Of String)
        Dim lFind As Boolean
        Dim Dimension As Integer
        Dim KeyFile As String

        lFind = False

        ' Upper-casing the key makes the match ignore case, because each file key is upper-cased
        ' too.
        Key = Key.ToUpper

        If IO.File.Exists(FileACB.INI) Then

            FichierNews = New cls_LinesOfFile(FileACB.INI, True)
            For i As Integer = 0 To FichierNews.LineNumber - 1
                ' Token 1 is compared as the key; lines that produce no tokens are not copied, so
                ' blank lines disappear from the rewritten file.
                DecomposeLine(FichierNews.Lines(i), MyConst.SEPARATEURS_1, InfoTxt, Dimension)
                If Dimension > 0 Then 'Il y a quelque chose à analyser
                    'Cas de DATA
                    KeyFile = InfoTxt(1).ToUpper
                    ' Every line with a matching key is replaced, so duplicates all take the new
                    ' value.
                    If KeyFile = Key Then
                        MyNewFile.Add(Key & " = " & Value.ToUpper)
                        lFind = True
                    Else
                        MyNewFile.Add(FichierNews.Lines(i))
                    End If
                End If
            Next

            ' A key not found in the file is appended at the end.
            If Not (lFind) Then
                MyNewFile.Add(Key & " = " & Value.ToUpper)
            End If
            EcrireFile(FileIni, MyNewFile)
        End If


    End Sub
    ''' <summary>
    ''' Rewrites the whole settings file from the current in-memory state. Several entries are
    ''' written only when they differ from their defaults, which keeps the file short, and the
    ''' reader then leaves the defaults in place. Each key's first four letters must stay unique and
    ''' equal to a Case label in Initialise_LorlaZo, or the value is ignored on the next start.
    ''' </summary>
    Public Sub GenereFichierINI(ByVal FileIni As String)

        Dim NewGammaFactor As strucCoefficientsPartiels
        Dim Unit1 As String

        'Ecriture de toutes les données calculées dans un fichier data

        Dim MyNewFile As New List(Of String)

        'KEY WORDS
        MyNewFile.Add("WORKING_DIR = " & RepACB.WorkData)
        ' INIT = DEFAULT makes the reader set lWorkDefaut; anything else, here LAST, clears it.
        If RepACB.lWorkDefaut Then
            MyNewFile.Add("INITIALWDIR = " & "DEFAULT")
        Else
            MyNewFile.Add("INITIALWDIR = " & "LAST")
        End If
        ' NDCLANGUE is written only when the note language differs from the interface language,
        ' because reading LANGUE already sets both to the same value.
        MyNewFile.Add("LANGUE = " & InfoACB.Langue)
        If (InfoACB.LangueNote <> InfoACB.Langue) Then
            MyNewFile.Add("NDCLANGUE = " & InfoACB.LangueNote)
        End If

        Unit1 = ""
        ' Stores the note detail level as a digit 0 to 4, the same mapping the reader's SHEE case
        ' uses.
        Select Case InfoACB.DetailNDC
            Case Enum_NiveauDetailNDC.UltraSynthese
                Unit1 = "0"
            Case Enum_NiveauDetailNDC.Synthese
                Unit1 = "1"
            Case Enum_NiveauDetailNDC.Complete
                Unit1 = "2"
            Case Enum_NiveauDetailNDC.Detaillee
                Unit1 = "3"
            Case Enum_NiveauDetailNDC.DessinPoutre
                Unit1 = "4"
        End Select
        'Niveau de détail de la NDC à sauvegarder
        MyNewFile.Add("SHEET = " & Unit1)

        ' DLOGO is always written, as YES or NO.
        If InfoACB.lAddCustomLogo Then
            MyNewFile.Add("DLOGO = YES")
        Else
            MyNewFile.Add("DLOGO = NO")
        End If
        MyNewFile.Add("FLOGO = " & FileACB.LogoNdC)


        If InfoACB.User <> "" Then
            MyNewFile.Add("USER = " & InfoACB.User)
        End If

        If InfoACB.Societe <> "" Then
            MyNewFile.Add("COMPANY = " & InfoACB.Societe)
        End If


        ' Written only in expert mode; the key name is assembled at run time from fixed character
        ' fragments instead of being a literal.
        If InfoACB.lExpert = True Then
            Dim key1 As String
            Dim Lettre As String
            Dim Chaine As String
            Dim Produit As String
            Dim Signe As String

            key1 = "X"
            Produit = "ACB"
            Signe = "+"
            Lettre = "$a1E@%".Substring(3, 1)
            Chaine = "t0£11R5sp"
            key1 = Lettre & key1 & Chaine.Substring(8, 1).ToUpper & Lettre & Chaine.Substring(5, 1) & Chaine.Substring(0, 1).ToUpper
            MyNewFile.Add(key1 & " = " & Produit & Signe)
        End If

        If InfoACB.lSmartBeam Then
            MyNewFile.Add("SMARTBEAMS = 1")
        End If


        'USER
        MyNewFile.Add("U_LENGTHS = " & tabUnitLongueur(indUnitLongueur))
        ' Each unit is written as the text held in its table at the current index; the reader
        ' accepts M, CM and MM for lengths and dimensions, and KN, DAN and N for forces.
        MyNewFile.Add("U_DIMENSIONS = " & tabUnitLongueur(indUnitDimensions))
        MyNewFile.Add("U_FORCES = " & tabUnitForces(indUnitForces))
        'COLORS
        If ColorBeamSup.Couleur <> ColorBeamSupDefaut Then
            MyNewFile.Add("BSCOLOR = " & ColorBeamSup.Couleur.ToArgb.ToString)
        End If
        If ColorBeamInf.Couleur <> ColorBeamInfDefaut Then
            MyNewFile.Add("BICOLOR = " & ColorBeamInf.Couleur.ToArgb.ToString)
        End If
        If ColorOuverture.Couleur <> System.Drawing.Color.White Then
            MyNewFile.Add("CECOLOR = " & ColorOuverture.Couleur.ToArgb.ToString)
        End If
        If ColorFilled.Couleur <> System.Drawing.Color.Gray Then
            MyNewFile.Add("FICOLOR = " & ColorFilled.Couleur.ToArgb.ToString)
        End If
        If ColorSupport.Couleur <> ColorSupportDefaut Then
            MyNewFile.Add("SUCOLOR = " & ColorSupport.Couleur.ToArgb.ToString)
        End If
        If ColorDalle.Couleur <> System.Drawing.Color.DarkSlateGray Then
            MyNewFile.Add("SLCOLOR = " & ColorDalle.Couleur.ToArgb.ToString)
        End If
        If ColorPreDalle.Couleur <> System.Drawing.Color.DarkGray Then
            MyNewFile.Add("PSCOLOR = " & ColorPreDalle.Couleur.ToArgb.ToString)
        End If
        If ColorRing.Couleur <> System.Drawing.Color.Gray Then
            MyNewFile.Add("RICOLOR = " & ColorRing.Couleur.ToArgb.ToString)
        End If

        ' A fresh default set is built to compare against; e.g. a GammaM0 of 1.05 is written "GAM0
        ' = 1.050", while the default 1 writes no line.
        InitialiseGammaFactor(NewGammaFactor)
        If GammaFactorsDefaut.GammaGInf <> NewGammaFactor.GammaGInf Then
            MyNewFile.Add("GAGI = " & Format(GammaFactorsDefaut.GammaGInf, "0.000"))
        End If


        If GammaFactorsDefaut.GammaGSup <> NewGammaFactor.GammaGSup Then
            MyNewFile.Add("GAGS = " & Format(GammaFactorsDefaut.GammaGSup, "0.000"))
        End If

        If GammaFactorsDefaut.GammaQ <> NewGammaFactor.GammaQ Then
            MyNewFile.Add("GAMQ = " & Format(GammaFactorsDefaut.GammaQ, "0.000"))
        End If

        If GammaFactorsDefaut.GammaM0 <> NewGammaFactor.GammaM0 Then
            MyNewFile.Add("GAM0 = " & Format(GammaFactorsDefaut.GammaM0, "0.000"))
        End If

        If GammaFactorsDefaut.GammaM1 <> NewGammaFactor.GammaM1 Then
            MyNewFile.Add("GAM1 = " & Format(GammaFactorsDefaut.GammaM1, "0.000"))
        End If

        If GammaFactorsDefaut.GammaM2 <> NewGammaFactor.GammaM2 Then
            MyNewFile.Add("GAM2 = " & Format(GammaFactorsDefaut.GammaM2, "0.000"))
        End If

        If GammaFactorsDefaut.GammaMFeu <> NewGammaFactor.GammaMFeu Then
            MyNewFile.Add("GAMF = " & Format(GammaFactorsDefaut.GammaMFeu, "0.000"))
        End If

        If GammaFactorsDefaut.GammaC <> NewGammaFactor.GammaC Then
            MyNewFile.Add("GAMC = " & Format(GammaFactorsDefaut.GammaC, "0.000"))
        End If

        If GammaFactorsDefaut.GammaCFeu <> NewGammaFactor.GammaCFeu Then
            MyNewFile.Add("GACF = " & Format(GammaFactorsDefaut.GammaCFeu, "0.000"))
        End If

        If GammaFactorsDefaut.GammaV <> NewGammaFactor.GammaV Then
            MyNewFile.Add("GAMV = " & Format(GammaFactorsDefaut.GammaV, "0.000"))
        End If

        If GammaFactorsDefaut.GammaV2 <> NewGammaFactor.GammaV2 Then
            MyNewFile.Add("GAV2 = " & Format(GammaFactorsDefaut.GammaV2, "0.000"))
        End If

        If GammaFactorsDefaut.GammaVFeu <> NewGammaFactor.GammaVFeu Then
            MyNewFile.Add("GAVF = " & Format(GammaFactorsDefaut.GammaVFeu, "0.000"))
        End If

        If GammaFactorsDefaut.GammaS <> NewGammaFactor.GammaS Then
            MyNewFile.Add("GAMS = " & Format(GammaFactorsDefaut.GammaS, "0.000"))
        End If

        If GammaFactorsDefaut.GammaP <> NewGammaFactor.GammaP Then
            MyNewFile.Add("GAMP = " & Format(GammaFactorsDefaut.GammaP, "0.000"))
        End If

        ' SEPG is written only when it differs from the default False, so in practice only
        ' SEPG=YES appears.
        If GammaFactorsDefaut.lDiffGammaV <> NewGammaFactor.lDiffGammaV Then
            If (GammaFactorsDefaut.lDiffGammaV) Then
                MyNewFile.Add("SEPG=YES")
            Else
                MyNewFile.Add("SEPG=NO")
            End If

        End If


        ' The combination factors are compared with 0.7, 0.5 and 0.3 and written only when they
        ' differ.
        If Psi0DefautInit <> 0.7 Then
            MyNewFile.Add("PSI0 = " & Format(Psi0DefautInit, "0.000"))
        End If

        If Psi1DefautInit <> 0.5 Then
            MyNewFile.Add("PSI1 = " & Format(Psi1DefautInit, "0.000"))
        End If

        If Psi2DefautInit <> 0.3 Then
            MyNewFile.Add("PSI2 = " & Format(Psi2DefautInit, "0.000"))
        End If

        ' FILES SECTION 
        'Web controle
        If lControlWebVersion Then
            ' Both web-control flags are always written; the reader treats any value other than NO
            ' as YES.
            MyNewFile.Add("WEBVERSION = YES")
        Else
            MyNewFile.Add("WEBVERSION = NO")
        End If
        If lControlWebFichier Then
            MyNewFile.Add("WEBSECTION = YES")
        Else
            MyNewFile.Add("WEBSECTION = NO")
        End If


        ' WEBDATA decides at the next start whether the web section database or the installed one
        ' is used.
        If (InfoACB.SectionWeb = True) Then
            MyNewFile.Add("WEBDATA = YES")
        Else
            MyNewFile.Add("WEBDATA = NO")
        End If
        MyNewFile.Add("URLSERVICES = " & MyConst.URLSERVICESWEB)

        ' Saves the data-section number; NomFichierBaseSection can reset it to 0 when the web
        ' section file is missing.
        MyNewFile.Add("VDATA = " & VersionACB.DataSection)

        Select Case NormeAcier
            Case Cls_Acier.Enu_NormeAcier.EN10025
                MyNewFile.Add("STANDART = EN10025")
            Case Cls_Acier.Enu_NormeAcier.EN1993_1_1
                MyNewFile.Add("STANDART = EN1993")
        End Select

        ' The DB lines are written only when saving them is enabled; at read time they take effect
        ' only for an expert user.
        If OptionsDataBase.lSaveConfig Then
            MyNewFile.Add("DTBSAVEOPTIONS = YES")

            If OptionsDataBase.lNewBase Then
                MyNewFile.Add("DBNEW = YES")
            Else
                MyNewFile.Add("DBNEW = NO")
            End If

            Select Case OptionsDataBase.ChoiceSteel
                Case EnuChoiceAcier.AllSteel
                    MyNewFile.Add("DBCHOICE = ALLS")
                Case EnuChoiceAcier.BaseAndStandardSteels
                    MyNewFile.Add("DBCHOICE = BAST")
                Case EnuChoiceAcier.BaseIfNoStandardSteel
                    MyNewFile.Add("DBCHOICE = BNST")
                Case EnuChoiceAcier.BaseSteelOnly
                    MyNewFile.Add("DBCHOICE = BASEONLY")
                Case EnuChoiceAcier.StandardSteelOnly
                    MyNewFile.Add("DBCHOICE = STANDARDONLY")
            End Select

            If OptionsDataBase.lShowSteelAvailOnly Then
                MyNewFile.Add("DBHIDE = YES")
            Else
                MyNewFile.Add("DBHIDE = NO")
            End If

            If OptionsDataBase.lNoSteelLowThick Then
                MyNewFile.Add("DBCOMPTHICK = YES")
            Else
                MyNewFile.Add("DBCOMPTHICK = NO")
            End If

            'modif 3.4.3.0
            If OptionsDataBase.lShowEC3 Then
                MyNewFile.Add("DBSHOWEC3 = YES")
            Else
                MyNewFile.Add("DBSHOWEC3 = NO")
            End If
        Else
            MyNewFile.Add("DTBSAVEOPTIONS = NO")
        End If

        'Options Editeur
        GenereLinesINIOptionsEditor(MyNewFile)

        'Ecrire le fichier dans le répertoire de travail MonRpeONGLET
        '-------------------------------------------------------------

        EcrireFile(FileIni, MyNewFile)

    End Sub

    ''' <summary>
    ''' Appends the editor-option lines to the caller's list; read back by the NAVP and EDMX cases.
    ''' </summary>
    Private Sub GenereLinesINIOptionsEditor(ByRef Lines As List(Of String))
        If OptionsEditeur.lNavPane Then
            Lines.Add("NAVPAN = YES")
        Else
            Lines.Add("NAVPAN = NO")
        End If

        If OptionsEditeur.lMaximised Then
            Lines.Add("EDMXWINDOW = YES")
        Else
            Lines.Add("EDMXWINDOW = NO")
        End If
    End Sub


    ''' <summary>
    ''' Returns the section database path in the configuration folder: "Sections.dbb", or
    ''' "SectionsWEB.dbb" when web sections are on and that file exists. When web sections are on
    ''' but the file is missing, DataSection is set to 0 as well as falling back to the plain file.
    ''' </summary>
    Public Function NomFichierBaseSection() As String

        Dim FileDBB As String

        FileDBB = RepACB.Config & "\Sections"

        If (InfoACB.SectionWeb = True) Then
            If My.Computer.FileSystem.FileExists(FileDBB & "WEB.dbb") Then
                FileDBB = FileDBB & "WEB"
            Else
                VersionACB.DataSection = 0
            End If
        End If
        FileDBB = FileDBB & ".dbb"
        NomFichierBaseSection = FileDBB
    End Function
    ''' <summary>
    ''' Main startup sequence, run once before the mode is dispatched. Order matters: the
    ''' environment first, so FileACB paths exist; then the settings file, or a modal first-run
    ''' configuration dialog when there is none; then language messages, web access, the catalogue,
    ''' the default factors and the first beam. The splash only shows text set through
    ''' AfficherSplash.
    ''' </summary>
    Private Sub Initialise_LorlaZo()

        Dim newfile As Boolean
        Dim newVersion As Boolean
        Dim VersionDtB As strucVersionDtB
        Dim strucVersionExe As strucVersionDtB
        Dim ReinitStartCG As Boolean
        Dim ReinitData As Boolean

        If lAffDemarrage Then
            AfficherSplash("Environment")
        End If

        ' Must precede the settings read: it sets the defaults that the read overrides and the
        ' file paths it relies on.
        PrepareEnvironnement()

        If lAffDemarrage Then
            AfficherSplash("INI File")
        End If

        'LECTURE DU FICHIER INI
        '----------------------
        If IO.File.Exists(FileACB.INI) Then
            Dim curString As String
            Dim Niveau As Integer
            Dim lpos As Integer
            Dim libelle As String
            Dim FichierNews As cls_LinesOfFile
            ' Reads every line of the settings file; each key selects its case by its first four
            ' letters, upper-cased.
            FichierNews = New cls_LinesOfFile(FileACB.INI, True)
            Dim InfoSubject(0) As String
            Dim lg As Integer
            Dim lAffect As Boolean

            ' curString is reassigned only for lines that carry a value, so on a key-only line it
            ' still holds the last value read.
            curString = ""
            For i As Integer = 0 To FichierNews.LineNumber - 1
                DecomposeLine(FichierNews.Lines(i), MyConst.SEPARATEURS_1, InfoSubject, lg)
                If lg > 0 Then
                    libelle = InfoSubject(1).Substring(0, Math.Min(4, InfoSubject(1).Length)).ToUpper
                    ' lg counts the tokens: 1 means a bare key, 2 or more means token 2 is the
                    ' value.
                    lAffect = (lg > 1)
                    If lAffect Then
                        curString = InfoSubject(2).ToUpper
                    End If
                    Select Case InfoSubject(1).Substring(0, Math.Min(4, InfoSubject(1).Length)).ToUpper


                            'Modif 3.4.2.1 --> prendre en compte la lecture du fichier de configuration
                        Case "NAVP"
                            ' Any value other than YES turns the option off.
                            OptionsEditeur.lNavPane = curString = "YES"
                        Case "EDMX"
                            OptionsEditeur.lMaximised = curString = "YES"
                        Case "INIT"
                            If curString = "DEFAULT" Then
                                RepACB.lWorkDefaut = True
                            Else
                                RepACB.lWorkDefaut = False
                            End If
                        Case "DLOG" ' demande ou non d'impression d'un logo oblivatoire sur dans la note de calcul ou bien en commentaire
                            If curString = "YES" Then
                                InfoACB.lAddCustomLogo = True
                            Else
                                InfoACB.lAddCustomLogo = False
                            End If
                        ' Takes the rest of the raw line rather than the token, so spaces and case
                        ' in the path survive. Example: for "FLOGO = C:\My Logos\a.png", if the
                        ' value token is "C:\My", the search after the 5-letter key finds it at
                        ' offset 3, Niveau = 8, and the whole path is kept.
                        Case "FLOG"
                            If lg > 1 Then
                                Niveau = FichierNews.Lines(i).Substring(InfoSubject(1).Length).IndexOf(InfoSubject(2)) + InfoSubject(1).Length
                                FileACB.LogoNdC = FichierNews.Lines(i).Substring(Niveau) ' le nom du logo
                            Else
                                FileACB.LogoNdC = ""
                                InfoACB.lAddCustomLogo = False
                            End If

                            'connexion DtB version et norme et avec Expert
                        Case "STAN" 'Standart Europeen
                            If curString = "EN10025" Then
                                NormeAcier = Cls_Acier.Enu_NormeAcier.EN10025
                            ElseIf curString = "EN1993" Then
                                NormeAcier = Cls_Acier.Enu_NormeAcier.EN1993_1_1
                            End If
                        Case "WEBV" 'Web control version
                            If curString = "NO" Then
                                lControlWebVersion = False
                            Else
                                lControlWebVersion = True
                            End If
                        Case "WEBS" 'Web control section
                            If curString = "NO" Then
                                lControlWebFichier = False
                            Else
                                lControlWebFichier = True
                            End If
                        Case "WEBD" 'Web control section
                            If curString = "NO" Then
                                InfoACB.SectionWeb = False
                            Else
                                InfoACB.SectionWeb = True
                            End If
                            'Modif 3.4.2.1
                        Case "VDAT"
                            ' CInt throws on a non-numeric value, which stops the settings read at
                            ' that line.
                            VersionACB.DataSection = CInt(curString)
                        ' The language key also recomputes the language, help and note file paths,
                        ' even when it has no value.
                        Case "LANG"
                            If lAffect Then
                                InfoACB.Langue = InfoSubject(2).ToUpper
                                InfoACB.LangueNote = InfoACB.Langue
                                ' Flags a question about switching language when the legal screen
                                ' language was set and differs from the saved one.
                                If LangueJuridique <> "" And LangueJuridique <> InfoACB.Langue Then
                                    lAskModifLangue = True
                                Else
                                    lAskModifLangue = False
                                End If
                            End If
                            'Modif 3.4.2.1 --> Langue modifiée -> fichier LNG change de path
                            FileACB.Langue = GetFileLNGNameConfig()
                            FileACB.Help = GetHelpFileNameConfig("EN")
                            FileACB.Note = GetNoteLNGNameConfig()

                        Case "NDCL"
                            If lAffect Then
                                InfoACB.LangueNote = InfoSubject(2).ToUpper
                            End If


                        ' Only the digits 0 to 4 change the detail level; any other value keeps
                        ' the previous level.
                        Case "SHEE"

                            If lAffect Then
                                Select Case InfoSubject(2)
                                    Case "0"
                                        InfoACB.DetailNDC = Enum_NiveauDetailNDC.UltraSynthese
                                    Case "1"
                                        InfoACB.DetailNDC = Enum_NiveauDetailNDC.Synthese
                                    Case "2"
                                        InfoACB.DetailNDC = Enum_NiveauDetailNDC.Complete
                                    Case "3"
                                        InfoACB.DetailNDC = Enum_NiveauDetailNDC.Detaillee
                                    Case "4"
                                        InfoACB.DetailNDC = Enum_NiveauDetailNDC.DessinPoutre
                                End Select
                            End If
                        ' InStr is 1-based, hence lpos - 1; the user name runs from its first
                        ' token after the key to the end of the raw line, spaces included.
                        Case "USER"
                            If lAffect Then
                                lpos = InStr(InStr(FichierNews.Lines(i), InfoSubject(1)) + InfoSubject(1).Length, FichierNews.Lines(i), InfoSubject(2), CompareMethod.Binary)
                                InfoACB.User = FichierNews.Lines(i).Substring(lpos - 1)
                            Else
                                InfoACB.User = ""
                            End If
                        ' The company name, like the user name, runs to the end of the raw line.
                        Case "COMP"
                            If lAffect Then
                                lpos = InStr(InStr(FichierNews.Lines(i), InfoSubject(1)) + InfoSubject(1).Length, FichierNews.Lines(i), InfoSubject(2), CompareMethod.Binary)
                                InfoACB.Societe = FichierNews.Lines(i).Substring(lpos - 1)
                            Else
                                InfoACB.Societe = ""
                            End If
                        Case "URLS"
                            If lAffect Then MyConst.URLSERVICESWEB = InfoSubject(2)
                        Case "SMAR"
                            ' The value must be an integer; 1 turns the option on, any other
                            ' number turns it off.
                            If lAffect Then
                                InfoACB.lSmartBeam = CInt(InfoSubject(2)) = 1
                            Else
                                InfoACB.lSmartBeam = False
                            End If
                        ' Expert mode also turns the SMARTBEAMS option on, but never turns it off.
                        Case "EXPE"
                            If lAffect Then
                                InfoACB.lExpert = InfoSubject(2).ToUpper = "ACB+"
                                InfoACB.lSmartBeam = (InfoACB.lExpert Or InfoACB.lSmartBeam)
                            Else
                                InfoACB.lExpert = False
                            End If
                        Case "WORK"
                            ' Like FLOG, keeps the raw remainder of the line so a working folder
                            ' with spaces is read whole.
                            Niveau = FichierNews.Lines(i).Substring(InfoSubject(1).Length).IndexOf(InfoSubject(2)) + InfoSubject(1).Length
                            RepACB.WorkDataDefault = FichierNews.Lines(i).Substring(Niveau)
                        Case "U_LE" 'LENGTH 'UNITS
                            ' Maps unit names to table indices: M 0, CM 1, MM 2; an unknown name
                            ' keeps the current index.
                            Select Case curString
                                Case "MM"
                                    indUnitLongueur = 2
                                Case "CM"
                                    indUnitLongueur = 1
                                Case "M"
                                    indUnitLongueur = 0
                            End Select
                        Case "U_DI" 'DIMENSIONS
                            Select Case curString
                                Case "MM"
                                    indUnitDimensions = 2
                                Case "CM"
                                    indUnitDimensions = 1
                                Case "M"
                                    indUnitDimensions = 0
                            End Select
                        Case "U_FO" 'FORCES
                            Select Case curString
                                Case "KN"
                                    indUnitForces = 0
                                Case "DAN"
                                    indUnitForces = 1
                                Case "N"
                                    indUnitForces = 2
                            End Select
                        ' Each colour value is the signed ARGB integer written by
                        ' GenereFichierINI.
                        Case "BSCO" 'COULEUR -> beam
                            GestionLectureCouleur(curString, ColorBeamSup)
                        Case "BICO" 'COULEUR -> Clear span
                            GestionLectureCouleur(curString, ColorBeamInf)
                        Case "CECO" 'COULEUR -> Opening
                            GestionLectureCouleur(curString, ColorOuverture)
                        Case "RICO" 'COULEUR -> Ring
                            GestionLectureCouleur(curString, ColorRing)
                        Case "SLCO" 'COULEUR Slab
                            GestionLectureCouleur(curString, ColorDalle)
                        Case "PSCO" 'COULEUR Pre - slab
                            GestionLectureCouleur(curString, ColorPreDalle)
                        Case "FICO" 'COULEUR -> Fill
                            GestionLectureCouleur(curString, ColorFilled)
                        Case "SUCO" 'COULEUR -> Support
                            GestionLectureCouleur(curString, ColorSupport)
                        Case "GAMC" 'Gamma c
                            ' Replaces one default factor; factors absent from the file keep the
                            ' InitialiseGammaFactor values.
                            GammaFactorsDefaut.GammaC = CSng(TraiteReal(InfoSubject(2)))
                        Case "GACF" 'Gamma cf
                            GammaFactorsDefaut.GammaCFeu = CSng(TraiteReal(InfoSubject(2)))
                        Case "GAVF" 'Gamma Vf
                            GammaFactorsDefaut.GammaVFeu = CSng(TraiteReal(InfoSubject(2)))
                        Case "GAGI" 'Gamma gif
                            GammaFactorsDefaut.GammaGInf = CSng(TraiteReal(InfoSubject(2)))
                        Case "GAGS" 'Gamma gis
                            GammaFactorsDefaut.GammaGSup = CSng(TraiteReal(InfoSubject(2)))
                        Case "GAM0" 'Gamma 0
                            GammaFactorsDefaut.GammaM0 = CSng(TraiteReal(InfoSubject(2)))
                        Case "GAM1" 'Gamma 1
                            GammaFactorsDefaut.GammaM1 = CSng(TraiteReal(InfoSubject(2)))
                        Case "GAM2" 'Gamma 2
                            GammaFactorsDefaut.GammaM2 = CSng(TraiteReal(InfoSubject(2)))
                        Case "GAMF" 'Gamma FI
                            GammaFactorsDefaut.GammaMFeu = CSng(TraiteReal(InfoSubject(2)))
                        Case "GAMP" 'Gamma p
                            GammaFactorsDefaut.GammaP = CSng(TraiteReal(InfoSubject(2)))
                        Case "GAMQ" 'Gamma Q
                            GammaFactorsDefaut.GammaQ = CSng(TraiteReal(InfoSubject(2)))
                        Case "GAMS" 'Gamma S
                            GammaFactorsDefaut.GammaS = CSng(TraiteReal(InfoSubject(2)))
                        Case "GAMV"
                            GammaFactorsDefaut.GammaV = CSng(TraiteReal(InfoSubject(2)))
                        Case "GAV2"
                            GammaFactorsDefaut.GammaV2 = CSng(TraiteReal(InfoSubject(2)))
                        Case "PSI0" 'psi0
                            Psi0DefautInit = CSng(TraiteReal(InfoSubject(2)))
                        Case "PSI1" 'psi1
                            Psi1DefautInit = CSng(TraiteReal(InfoSubject(2)))
                        Case "PSI2" 'psi2
                            Psi2DefautInit = CSng(TraiteReal(InfoSubject(2)))
                        Case "SEPG"
                            GammaFactorsDefaut.lDiffGammaV = InfoSubject(2).ToUpper = "YES"
                        Case "DTBS" 'SaveConfigDtB
                            ' The DB options are accepted only if expert mode is already on from
                            ' an earlier line, so line order in the file matters; otherwise the
                            ' option is set to False, not left at its default.
                            If lAffect And InfoACB.lExpert Then
                                OptionsDataBase.lSaveConfig = InfoSubject(2).ToUpper = "YES"
                            Else
                                OptionsDataBase.lSaveConfig = False
                            End If
                        Case "DBNE" 'New Base
                            ' Without expert mode a DBNEW line sets lNewBase False, which later
                            ' sends startup through InitialiseCatalogue.
                            If lAffect And InfoACB.lExpert Then
                                OptionsDataBase.lNewBase = InfoSubject(2).ToUpper = "YES"
                            Else
                                OptionsDataBase.lNewBase = False
                            End If
                        Case "DBCH" 'New Base
                            If lAffect And InfoACB.lExpert Then
                                ' Only the first four letters of the value are compared, e.g.
                                ' "BASEONLY" matches "BASE"; an unknown value leaves the current
                                ' choice unchanged.
                                Select Case InfoSubject(2).Substring(0, 4).ToUpper
                                    Case "ALLS"
                                        OptionsDataBase.ChoiceSteel = EnuChoiceAcier.AllSteel
                                    Case "BAST"
                                        OptionsDataBase.ChoiceSteel = EnuChoiceAcier.BaseAndStandardSteels
                                    Case "BNST"
                                        OptionsDataBase.ChoiceSteel = EnuChoiceAcier.BaseIfNoStandardSteel
                                    Case "BASE"
                                        OptionsDataBase.ChoiceSteel = EnuChoiceAcier.BaseSteelOnly
                                    Case "STAN"
                                        OptionsDataBase.ChoiceSteel = EnuChoiceAcier.StandardSteelOnly
                                End Select
                            End If
                        Case "DBHI"
                            If lAffect And InfoACB.lExpert Then
                                OptionsDataBase.lShowSteelAvailOnly = InfoSubject(2).ToUpper = "YES"
                            Else
                                OptionsDataBase.lShowSteelAvailOnly = False
                            End If
                        Case "DBCO"
                            If lAffect And InfoACB.lExpert Then
                                OptionsDataBase.lNoSteelLowThick = InfoSubject(2).ToUpper = "YES"
                            Else
                                OptionsDataBase.lNoSteelLowThick = False
                            End If
                        Case "DBSH"
                            'OK Modif 3.4.3.0
                            If lAffect Then
                                ' A bare DBSHOWEC3 key keeps EC3 display on.
                                OptionsDataBase.lShowEC3 = InfoSubject(2).ToUpper = "YES"
                            Else
                                OptionsDataBase.lShowEC3 = True
                            End If
                    End Select
                End If
            Next

        Else
            'Affichage du Form Configuration.vb modale'

            iComWnd = Enu_Fenetre.Initialisation
            ' First run without a settings file: the configuration dialog is shown modally with
            ' iComWnd set to Initialisation so it can tell it is part of startup.
            Frm_Configuration.ShowDialog()
            FileACB.Help = GetHelpFileNameConfig("EN")

        End If
        ' The working folder starts from the saved default and is created when missing, so later
        ' file dialogs have an existing folder.
        RepACB.WorkData = RepACB.WorkDataDefault
        'WorkData devient le répertoire actuel 
        If Not (Directory.Exists(RepACB.WorkData)) Then
            Directory.CreateDirectory(RepACB.WorkData)
        End If


        If lAffDemarrage Then
            AfficherSplash("Messages in langage files")
        End If
        ' Needs FileACB.Langue, which PrepareEnvironnement or the LANG key has set.
        InitialiseMessagesLangue()

        If lAffDemarrage Then
            AfficherSplash("Web controls")
        End If

        ' Reports through its ByRef arguments whether data files or the program have a newer
        ' version; batch mode and lDebug are passed on.
        InitialiseAccesInternet(newfile, VersionDtB, newVersion, strucVersionExe, ReinitStartCG, lBatchACB, lDebug)

        ' 1/ SAUVEGARDE DES DONNEES
        '--------------------------------------------
        If (ReinitStartCG) Or (newfile) Or (newVersion) Then
            ' Leaves NouvelleVersion in the shared iComWnd when any update or reset was flagged,
            ' otherwise Nulle.
            iComWnd = Enu_Fenetre.NouvelleVersion
        Else
            iComWnd = Enu_Fenetre.Nulle
        End If

        ' The older section catalogue is loaded only when the new database is off; otherwise it
        ' was set up during the web access step.
        If Not OptionsDataBase.lNewBase Then
            If lAffDemarrage Then
                AfficherSplash("PriroNor DataBase")
            End If

            InitialiseCatalogue(NomFichierBaseSection)

        Else
            'Modif 3.4.2.1 --> La base est initialisée lors de la connexion au Web au démarage

        End If

        'Initialisation des gammas factors 
        GammaFactors = GammaFactorsDefaut
        ' The working factors start as copies of the defaults just read, so editing them later
        ' does not change the saved defaults.
        Psi0Defaut = Psi0DefautInit
        Psi1Defaut = Psi1DefautInit
        Psi2Defaut = Psi2DefautInit


        'OuvrePoutre 
        tabPoutres.Add(New Cls_Beam(GetTitleForNewBeam()))
        ' Item(iPoutreEnCours) is expected to be the beam just added; it is filled from the
        ' command-line file, or with default settings as a simply supported beam.
        If lOuvrirFichier Then
            tabPoutres.Item(iPoutreEnCours).ReadBeamInFile(FichierDefaut, ReinitData)
        Else
            InitialisePoutre(tabPoutres.Item(iPoutreEnCours), 1, Cls_Beam.Enu_Supports.BiAppuyee, Cls_Beam.Enu_ConfigurationHVariable.AxeNeutreHorinzontal, Cls_Beam.Enu_TypeDecoupe.PoutrelleACB, False)
        End If

        'Decompression du fichier BIM
        If lAffDemarrage Then
            AfficherSplash("Decompress Images File")
        End If

        ' Runs whatever the mode, since the image file path was set by PrepareEnvironnement.
        DecompresseBIM(FileACB.Bim)

        If lAffDemarrage Then
            AfficherSplash("")
        End If

        ' Without web sections, the installed database copies replace any web files
        ' PrepareEnvironnement selected, and their format is checked again in non-web mode.
        If Not InfoACB.SectionWeb Then
            FileACB.SectionsNew = FileACB.SectionsNewIns
            FileACB.SteelsNew = FileACB.SteelsNewIns

            CheckFormatAndIndiceNewDTB(FileACB.SectionsNew, FileACB.SteelsNew, False)
        End If


    End Sub
    ''' <summary>
    ''' Loads the #MESSAGES and #COURANTS blocks of the current language file into BlocMessage and
    ''' BlocCourant; it can be called again after the language changes.
    ''' </summary>
    Public Sub InitialiseMessagesLangue()

        Dim Messages As cls_LinesOfFile

        Messages = New cls_LinesOfFile(FileACB.Langue, "#MESSAGES")
        Messages.CreationBloc(BlocMessage)

        ' Reuses the same reader to load the second block from the same file.
        Messages.LireFile(FileACB.Langue, "#COURANTS")
        Messages.CreationBloc(BlocCourant)

    End Sub


    ''' <summary>
    ''' Turns the stored signed ARGB integer back into a colour, e.g. "-65536" gives opaque red;
    ''' non-numeric text throws from CInt.
    ''' </summary>
    Private Sub GestionLectureCouleur(ByVal Argument As String, ByRef MyColor As Cls_Couleurs)

        Dim Coq As Integer
        Coq = CInt(Argument)
        MyColor.Couleur = Color.FromArgb(Coq)

    End Sub

    ''' <summary>
    ''' Updates the splash text and repaints it at once; Refresh paints synchronously, which matters
    ''' because startup runs on the UI thread without pumping messages.
    ''' </summary>
    Private Sub AfficherSplash(ByVal Task As String)

        Frm_SplashScreen.Task = Task
        Frm_SplashScreen.img_Main.Invalidate()
        Frm_SplashScreen.Refresh()
    End Sub

    ''' <summary>
    ''' Resets only the three colours that have named defaults before the settings file is read; the
    ''' other colours keep their current values unless a colour key sets them.
    ''' </summary>
    Private Sub InitialiseCouleurs()

        ColorBeamSup.Couleur = ColorBeamSupDefaut
        ColorBeamInf.Couleur = ColorBeamInfDefaut
        ColorSupport.Couleur = ColorSupportDefaut

    End Sub

End Module
