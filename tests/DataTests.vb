' Checks the data the program reads at start-up. Every language block named in the two fixed lists
' must parse to a non-empty dictionary, and each translation must hold every English key. The
' recent-files list is checked for trimming and reordering across a save and reload, and the
' settings file must round-trip names that contain spaces. Profile, steel and connector databases
' must return known values. Most tests call Demarre before touching any FileACB path, and tests
' that change shared settings put them back in Finally blocks.
Imports LorlaZo

''' <summary>Language blocks, recent files, the settings file and the databases the program reads at start-up.</summary>
Public Class DataTests

    ''' <summary>
    ''' Block headers of the interface language file; the first test reads each of them from
    ''' FileACB.Langue.
    ''' </summary>
    Private Shared ReadOnly BlocsInterface() As String = {"#COURANTS", "#MESSAGES", "#FRMABOUT", "#FRMADDHILTI", "#FRMADDSHEET", "#FRMBIMEXPORT", "#FRMCATALOGUE", "#FRMCELLULESLWO", "#FRMCELLULESNEW", "#FRMCHARGES", "#FRMCOMBINAISONS", "#FRMCONFIGLOGO", "#FRMCONFIGURATION", "#FRMDALLE", "#FRMDALLEERREURS", "#FRMDECOUPEHCONSTANTE", "#FRMDECOUPEHVARIABLE", "#FRMDECOUPELWO", "#FRMDECOUPEPARAMETRES", "#FRMDECOUPESMART", "#FRMDRAWDECOUPE", "#FRMEDITGOUJONS", "#FRMEDITHILTI", "#FRMEDITSHEETS", "#FRMERREURLOGICIEL", "#FRMGAMMA", "#FRMGEOMETRIEW", "#FRMHIVOSS", "#FRMIDENTIFICATION", "#FRMIMPLANTATION", "#FRMINFOPP", "#FRMLIMITES", "#FRMLIMITESPHYSIQUES", "#FRMLORLAZO", "#FRMMAINTIENLATERAL", "#FRMMODEEXPERT", "#FRMNORMEACIER", "#FRMNOTECALCUL", "#FRMOPTIONSDATABASE", "#FRMOPTIONSINCENDIE", "#FRMOUVERTUREOBLONGUE", "#FRMRESULTFLECHE", "#FRMSECTIONS", "#FRMSECTIONSNEWBASE", "#FRMTYPEPOUTRE", "#FRMUPDATE", "#OPTCALCALCUL", "#OPTCALCONST", "#OPTCALCULMAIN", "#OPTCALCUTTING", "#OPTCALGAMMA", "#OPTCALPHYSICALLIMITS", "#OPTCALSCOPE", "#OPTCALSCOPELWO", "#OPTIONSCALCULATIONSHEET", "#OPTIONSDATABASES", "#OPTIONSDIR", "#OPTIONSEDITOR", "#OPTIONSEXPERT", "#OPTIONSGENERAL", "#OPTIONSMAIN", "#OPTIONSUNITS"}
    ''' <summary>
    ''' Calculation-note blocks; their #NDC prefix sends them to the English note file instead of
    ''' the interface file.
    ''' </summary>
    Private Shared ReadOnly BlocsNote() As String = {"#NDCGENERAL", "#NDCLOADS", "#NDCCOMBGAMMA", "#NDCCOMMUNS", "#NDCINTERMEDIAIRE", "#NDCELU", "#NDCELS", "#NDCFIRE", "#NDCELUCONSTRUCTION", "#NDCREBAR"}

    <Fact>
    Public Sub EveryLanguageBlockTheCodeReadsLoads()
        Demarre()
        For Each Bloc As String In BlocsInterface.Concat(BlocsNote)
            ' Note blocks are always read from the English note file, while interface blocks use
            ' whichever file FileACB.Langue names. For example, "#NDCELU" starts with "#NDC", so
            ' it is read from GetNoteLNGFromLangue("EN").
            Dim Fichier As String = If(Bloc.StartsWith("#NDC"), GetNoteLNGFromLangue("EN"), FileACB.Langue)
            Dim Textes As Dictionary(Of String, String) = Nothing
            Dim Lecteur As New cls_LinesOfFile(Fichier, Bloc)
            ' CreationBloc fills Textes, which starts as Nothing. If nothing is assigned, the
            ' Count below throws instead of failing the assert.
            Lecteur.CreationBloc(Textes)
            Assert.True(Textes.Count > 0, Bloc)
            ' The dictionary must hold exactly as many entries as the reader reports in
            ' LineNumber, and the block name is the failure message.
            Assert.True(Textes.Count = Lecteur.LineNumber, Bloc)
        Next
    End Sub

    <Theory>
    <InlineData("FR")>
    <InlineData("DE")>
    <InlineData("ES")>
    <InlineData("IT")>
    Public Sub EveryLanguageHoldsEveryEnglishKey(ByVal Langue As String)
        Demarre()
        ' Two pairs, the interface file and then the note file, each given as English then
        ' translation, so Paire(0) is always the English file.
        For Each Paire As String() In {({GetFileLNGNameConfig("EN"), GetFileLNGNameConfig(Langue)}), ({GetNoteLNGFromLangue("EN"), GetNoteLNGFromLangue(Langue)})}
            ' Only lines starting with "#" in the English file are taken as block headers, so a
            ' block found only in a translation is never visited.
            For Each Bloc As String In File.ReadAllLines(Paire(0)).Where(Function(l) l.StartsWith("#"))
                Dim Anglais As Dictionary(Of String, String) = Nothing, Traduit As Dictionary(Of String, String) = Nothing
                Call New cls_LinesOfFile(Paire(0), Bloc).CreationBloc(Anglais)
                Call New cls_LinesOfFile(Paire(1), Bloc).CreationBloc(Traduit)
                ' Except keeps the English keys that are absent from the translation and formats
                ' each as language, block and key, so one failure lists every gap. Extra keys in
                ' the translation are not an error.
                Assert.Empty(Anglais.Keys.Except(Traduit.Keys).Select(Function(k) Langue & " " & Bloc & " " & k))
            Next
        Next
    End Sub

    <Fact>
    Public Sub RecentFilesKeepTheNewestTenFirst()
        ' A new GUID-named file in the temp folder, so the list starts empty and no earlier run
        ' can affect it.
        Dim Fichier As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".rof")
        ' The 10 given here matches the count asserted after the reload.
        Dim Liste As New Cls_RememberOpenFile(10)
        Liste.Initialise(Fichier)
        Assert.Empty(Liste.MaListe.NomFichier)
        ' Twelve adds into a list kept at ten: b1 and b2 are expected to drop out, leaving b3 to
        ' b12 with b12 newest.
        For i As Integer = 1 To 12
            Liste.AddFile("/beams/b" & i & ".acb")
        Next
        ' Re-adding b5, which is already held, must move it to the front without a second entry,
        ' giving the order b5, b12, b11 and so on.
        Liste.AddFile("/beams/b5.acb")
        Liste.StockeInBinFile(Fichier)
        ' A second instance reads the file back, so the order and trimming must survive
        ' StockeInBinFile.
        Dim Relue As New Cls_RememberOpenFile(10)
        Relue.Initialise(Fichier)
        Assert.Equal(10, Relue.MaListe.NomFichier.Count)
        Assert.Equal("/beams/b5.acb", Relue.MaListe.NomFichier(0))
        Assert.Equal("/beams/b12.acb", Relue.MaListe.NomFichier(1))
        Assert.Equal(1, Relue.MaListe.NomFichier.FindAll(Function(f) f = "/beams/b5.acb").Count)
    End Sub

    <Fact>
    Public Sub CompanyNameWithSpaceSurvivesTheSettingsFile()
        Demarre()
        ' The settings file is kept as lines so that Finally can write it back exactly.
        Dim Ini() As String = File.ReadAllLines(FileACB.INI)
        Dim Societe As String = InfoACB.Societe, Utilisateur As String = InfoACB.User
        Try
            ' One name of several words and one whose first word is a single letter; both must
            ' come back whole.
            For Each Nom As String In {"Acme Steel", "A Steel"}
                InfoACB.Societe = Nom
                InfoACB.User = "E Martin"
                ' After the INI is written the in-memory values are blanked, so the asserts can
                ' only pass if the values are read back from the file.
                GenereFichierINI(FileACB.INI)
                InfoACB.Societe = ""
                InfoACB.User = ""
                Appelle("Initialise_LorlaZo")
                Assert.Equal(Nom, InfoACB.Societe)
                Assert.Equal("E Martin", InfoACB.User)
            Next
        Finally
            InfoACB.Societe = Societe
            InfoACB.User = Utilisateur
            File.WriteAllLines(FileACB.INI, Ini)
        End Try
    End Sub

    <Fact>
    Public Sub ProfileAndSteelLookUps()
        Demarre()
        Dim Section As New Cls_Section, lOK As Boolean
        ' lOK reports whether the profile was found; "IPE 999" below is the not-found case.
        Section.TransfertFromNewBase(FileACB.SectionsNew, "IPE", "IPE 600", lOK)
        Assert.True(lOK)
        ' Values are in metres: IPE 600 gives height 0.6, flange width 0.22 and web 0.012,
        ' compared to four decimals.
        Assert.Equal(0.6, Section.Ht, 4)
        Assert.Equal(0.22, Section.Bf, 4)
        Assert.Equal(0.012, Section.Tw, 4)
        Section.TransfertFromNewBase(FileACB.SectionsNew, "IPE", "IPE 999", lOK)
        Assert.False(lOK)
        Dim Acier As New Cls_SteelNew
        Acier.TransfertFromBase(FileACB.SteelsNew, "S355", "JR/J0", "EC3", lOK)
        Assert.True(lOK)
        ' LimiteFy and LimiteFu take a thickness in metres. At 0.012 S355 gives 355 and 490, and
        ' at 0.05 it gives the lower 335 and 470.
        Assert.Equal(355, Acier.LimiteFy(0.012), 0)
        Assert.Equal(335, Acier.LimiteFy(0.05), 0)
        Assert.Equal(490, Acier.LimiteFu(0.012), 0)
        Assert.Equal(470, Acier.LimiteFu(0.05), 0)
    End Sub

    <Fact>
    Public Sub ConnectorDatabases()
        Demarre()
        Dim Goujons As New List(Of Cls_Connecteur), Hilti As New Dictionary(Of String, Cls_Connecteur), Bacs As New List(Of Cls_Bac)
        GetDataBaseStuds(Goujons, False)
        ' Find returns Nothing if the label is missing, and the asserts would then throw rather
        ' than fail.
        Dim Goujon As Cls_Connecteur = Goujons.Find(Function(g) g.Etiquette = "Stud 19x100")
        Assert.Equal(0.019, Goujon.PhiTige, 4)
        Assert.Equal(0.1, Goujon.Htot, 4)
        GetDataBaseHilti(Hilti)
        ' Every key must contain the upper-case tag in the literal, and the dictionary must not be
        ' empty. And, unlike AndAlso, evaluates both sides.
        Assert.True(Hilti.Keys.All(Function(k) k.Contains("HILTI")) And Hilti.Count > 0)
        GetDataBaseBacs(Bacs)
        ' The deck list must hold an entry with exactly this label, including its thickness
        ' suffix.
        Assert.Contains(Bacs, Function(b) b.Etiquette = "Cofraplus_60 0.75")
    End Sub

End Class
