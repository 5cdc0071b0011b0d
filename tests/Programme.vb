Imports System.Reflection
Imports LorlaZo

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's environment once, as Sub Main does for \BATCH, in a configuration folder
''' of its own that holds a settings file (so the first-run dialog is not shown).
''' </summary>
Public Module Programme

    Public ReadOnly Dossier As String = Path.Combine(Path.GetTempPath(), "LorlaZoTests_" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Samples As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "samples")
    Private lPret As Boolean

    Public Sub Appelle(ByVal Routine As String)
        GetType(Cls_Beam).Assembly.GetType("LorlaZo.Mod_Demarrage").GetMethod(Routine, BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
    End Sub

    Public Sub Demarre()
        If lPret Then Return
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Dossier, "config"))
        Appelle("InitialiseVersions")
        Appelle("InitialiseBasic")
        Directory.CreateDirectory(RepACB.Config)
        File.WriteAllLines(FileACB.INI, {"WORKING_DIR = " & Dossier, "LANGUE = EN", "WEBVERSION = NO", "WEBSECTION = NO"})
        Mod_Demarrage.lBatchACB = True
        Appelle("Initialise_LorlaZo")
        lPret = True
    End Sub

    ''' <summary>Copy of a sample beam in the test folder, read into the current beam.</summary>
    Public Function LitPoutre(ByVal Nom As String) As Cls_Beam
        Demarre()
        Dim Fichier As String = CopieSample(Nom)
        Dim lOK As Boolean
        tabPoutres(iPoutreEnCours) = New Cls_Beam(Nom)
        tabPoutres(iPoutreEnCours).ReadBeamInFile(Fichier, lOK)
        Assert.True(lOK)
        Return tabPoutres(iPoutreEnCours)
    End Function

    Public Function CopieSample(ByVal Nom As String) As String
        Directory.CreateDirectory(Dossier)
        Dim Fichier As String = Path.Combine(Dossier, Nom & ".acb")
        File.Copy(Path.Combine(Samples, Nom & ".acb"), Fichier, True)
        Return Fichier
    End Function

    ''' <summary>Largest ratio of the result synthesis the batch mode writes.</summary>
    Public Function RatioMax(ByVal Beam As Cls_Beam) As Double
        Dim Lignes As New List(Of String)
        ResultSynthesis(Beam, 0, Lignes)
        Return Lignes.Where(Function(l) l.Contains("=") And Not l.Contains("mm")).Max(Function(l) Double.Parse(l.Split("="c)(1), Globalization.CultureInfo.InvariantCulture))
    End Function

    ''' <summary>Calls a private instance method of F (a form's handler, say).</summary>
    Public Function Invoque(ByVal F As Object, ByVal Nom As String, ParamArray Args() As Object) As Object
        Return F.GetType().GetMethod(Nom, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, Args)
    End Function

    ''' <summary>A field of F, private or public.</summary>
    Public Function Champ(ByVal F As Object, ByVal Nom As String) As FieldInfo
        Return F.GetType().GetField(Nom, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
    End Function

    ''' <summary>Runs the program itself with the given arguments, in the test configuration.</summary>
    Public Function LanceProgramme(ByVal Arguments As String, ByVal Repertoire As String) As Integer
        Demarre()
        Dim Exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LorlaZo.exe")
        Dim Info As New ProcessStartInfo("mono", """" & Exe & """ " & Arguments) With {.UseShellExecute = False, .WorkingDirectory = Repertoire}
        Info.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(Dossier, "config")
        Info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using P As Process = Process.Start(Info)
            Assert.True(P.WaitForExit(300000))
            Return P.ExitCode
        End Using
    End Function

End Module
