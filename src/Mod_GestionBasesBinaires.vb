''' <summary>
''' Readers of the profile and steel databases (AM_HRProfiles.bdb, AM_HRSteels.bdb, binary) and of
''' the old section catalogue Sections.dbb (text). In the binary files positions are 1-based as
''' FileGet takes them, numbers little-endian, texts one byte a character, lengths in millimetres
''' (Single) and turned into metres here. Data\make_data.py writes the three files.
''' </summary>
Public Module Mod_GestionBasesBinaires

    ''' <summary>
    ''' Flag of a profile for one standard (IndStandart) and of a steel of the base (iBase).
    ''' </summary>
    Public Enum EnuComp
        NotAvail = 0
        Avail = 1
    End Enum

    'Lecture d'un Int16 à l'adresse Adr, qui avance
    Private Function LitEntier(ByVal F As Integer, ByRef Adr As Int32) As Int16
        Dim x As Int16
        FileGet(F, x, Adr)
        Adr += 2
        Return x
    End Function

    'Lecture d'une longueur en mm (Single), rendue en m
    Private Function LitLongueur(ByVal F As Integer, ByRef Adr As Int32) As Double
        Dim x As Single
        FileGet(F, x, Adr)
        Adr += 4
        Return x / 1000.0
    End Function

    'Lecture d'un texte : Int16 longueur puis les caractères
    Private Function LitTexte(ByVal F As Integer, ByRef Adr As Int32) As String
        Dim n As Int16 = LitEntier(F, Adr)
        LitTexte = FileGetString(F, Adr, n)
        Adr += n
    End Function

    ''' <summary>
    ''' Both .bdb files begin with Year (Int32) at 1, Indice (Int16) at 5 and Format (Int16) at 7.
    ''' True when the file is read and its format is VersionACB.NewDtBFormat.
    ''' </summary>
    Private Function LitVersionDtB(ByVal FileName As String, ByRef Version As strucVersionDtB) As Boolean
        Dim F As Integer = FreeFile()
        Dim Adr As Int32 = 5
        LitVersionDtB = False
        If Not IO.File.Exists(FileName) Then Exit Function
        Try
            FileOpen(F, FileName, OpenMode.Binary, OpenAccess.Read)
            FileGet(F, Version.Year, 1)
            Version.Indice = LitEntier(F, Adr)
            Version.Format = LitEntier(F, Adr)
            LitVersionDtB = (Version.Format = VersionACB.NewDtBFormat)
        Catch ex As Exception
        Finally
            FileClose(F)
        End Try
    End Function

    ''' <summary>
    ''' Reads the versions of both databases into OptionsDataBase. A web pair that cannot be used
    ''' gives way to the installed pair; an installed pair that cannot be used is reported.
    ''' </summary>
    Public Sub CheckFormatAndIndiceNewDTB(ByVal FileProfiles As String, ByVal FileSteels As String, ByVal lWeb As Boolean)
        Dim lProfilesOK As Boolean = LitVersionDtB(FileProfiles, OptionsDataBase.VersionBaseProfiles)
        Dim lSteelsOK As Boolean = LitVersionDtB(FileSteels, OptionsDataBase.VersionBaseAciers)

        If lProfilesOK And lSteelsOK Then Exit Sub
        If lWeb Then
            FileACB.SectionsNew = FileACB.SectionsNewIns
            FileACB.SteelsNew = FileACB.SteelsNewIns
            CheckFormatAndIndiceNewDTB(FileACB.SectionsNew, FileACB.SteelsNew, False)
        Else
            GestionErreursACB("Mod_GestionBasesBinaires", "CheckFormatAndIndiceNewDTB", "File " & If(lProfilesOK, FileSteels, FileProfiles) & " is missing or not in format " & VersionACB.NewDtBFormat)
        End If
    End Sub

    ''' <summary>
    ''' Old catalogue (text): a header line, then one line a profile
    ''' "Serie, Label, Ht Bf Tf Tw Rc IndHI indCMD" with the dimensions in mm. Fills Catalogue.
    ''' </summary>
    Public Sub InitialiseCatalogue(ByVal FileDBB As String)
        Dim MyLines As New cls_LinesOfFile(FileDBB, True)
        Dim Champs() As String
        Dim Words() As String
        Dim nWords As Integer
        Dim k As Double = 0.001

        Catalogue.Clear()
        For iLig As Integer = 1 To MyLines.LineNumber - 1
            Champs = MyLines.Lines(iLig).Split(New Char() {","c}, 3)
            Mod_AccesFichiers.DecomposeLine(Champs(2), MyConst.SEPARATEURS_1, Words, nWords)
            Dim Gamme As String = Champs(0).Trim
            If Not Catalogue.ContainsKey(Gamme) Then Catalogue.Add(Gamme, New Dictionary(Of String, Cls_Section))
            Catalogue(Gamme).Add(Champs(1).Trim, New Cls_Section(Gamme, Champs(1).Trim, CDbl(TraiteReal(Words(1))) * k, CDbl(TraiteReal(Words(2))) * k, _
                                 CDbl(TraiteReal(Words(3))) * k, CDbl(TraiteReal(Words(4))) * k, CDbl(TraiteReal(Words(5))) * k, CInt(Words(6)), CInt(Words(7))))
        Next
    End Sub

    ''' <summary>
    ''' Profile database, read from position 9 on:
    ''' Int16 nbStandard, nbStandard x Int16 standard ids; Int16 nbSoft, nbSoft x text;
    ''' Int16 nbLangues, nbLangues x text; Int16 nbDelivery, nbDelivery x nbLangues x text;
    ''' Int16 nbGammes, then per series: text name, Int16 nbProfiles, then per profile: text label,
    ''' Ht Bf Tf Tw Rc (Single, mm), nbStandard + nbDelivery + nbSoft x Int16 flags (1 = applies).
    ''' CorIndStd gives the 1-based column of a standard id in IndStandart.
    ''' </summary>
    Public Sub InitialiseCatalogue(ByVal FileBDB As String, ByRef Cat As strucCatalogue)
        Dim F As Integer = FreeFile()
        Dim Adr As Int32 = 9
        Dim nLangues As Int16
        Dim i, j As Integer

        Cat.Series = New Dictionary(Of String, strucGamme)
        Cat.CorIndStd = New Dictionary(Of Int16, Int16)
        Cat.Langues = New List(Of String)
        Try
            FileOpen(F, FileBDB, OpenMode.Binary, OpenAccess.Read)
            Cat.nbStandard = LitEntier(F, Adr)
            ReDim Cat.IndexStand(Cat.nbStandard - 1)
            For i = 0 To Cat.nbStandard - 1
                Cat.IndexStand(i) = LitEntier(F, Adr)
                Cat.CorIndStd.Add(Cat.IndexStand(i), CShort(i + 1))
            Next
            Cat.nbSoft = LitEntier(F, Adr)
            ReDim Cat.SoftLab(Cat.nbSoft - 1)
            For i = 0 To Cat.nbSoft - 1
                Cat.SoftLab(i) = LitTexte(F, Adr)
            Next
            Cat.IndSoft = Array.IndexOf(Cat.SoftLab, OptionsDataBase.FiltreSoft.Trim)
            nLangues = LitEntier(F, Adr)
            For i = 0 To nLangues - 1
                Cat.Langues.Add(LitTexte(F, Adr))
            Next
            Cat.nbDelivery = LitEntier(F, Adr)
            ReDim Cat.Delivery(Cat.nbDelivery - 1)
            For i = 0 To Cat.nbDelivery - 1
                Cat.Delivery(i) = New List(Of String)
                For j = 0 To nLangues - 1
                    Cat.Delivery(i).Add(LitTexte(F, Adr))
                Next
            Next
            Cat.nbGammes = LitEntier(F, Adr)
            For i = 0 To Cat.nbGammes - 1
                Dim MyGamme As strucGamme
                Dim Nom As String = LitTexte(F, Adr)
                MyGamme.nbProfiles = LitEntier(F, Adr)
                MyGamme.Profiles = New Dictionary(Of String, Cls_SectionNew)
                For ip As Integer = 0 To MyGamme.nbProfiles - 1
                    Dim MyProfile As New Cls_SectionNew(Nom, LitTexte(F, Adr))
                    MyProfile.Ht = LitLongueur(F, Adr)
                    MyProfile.Bf = LitLongueur(F, Adr)
                    MyProfile.Tf = LitLongueur(F, Adr)
                    MyProfile.Tw = LitLongueur(F, Adr)
                    MyProfile.Rc = LitLongueur(F, Adr)
                    ReDim MyProfile.IndStandart(Cat.nbStandard - 1)
                    For j = 0 To Cat.nbStandard - 1
                        MyProfile.IndStandart(j) = LitEntier(F, Adr)
                    Next
                    ReDim MyProfile.IndDeliv(Cat.nbDelivery - 1)
                    For j = 0 To Cat.nbDelivery - 1
                        MyProfile.IndDeliv(j) = LitEntier(F, Adr)
                    Next
                    ' Without the filter in the list, every profile stays shown (lSoft True).
                    For j = 0 To Cat.nbSoft - 1
                        If j = Cat.IndSoft Then MyProfile.lSoft = (LitEntier(F, Adr) = EnuComp.Avail) Else Adr += 2
                    Next
                    MyGamme.Profiles.Add(MyProfile.Etiquette, MyProfile)
                Next
                Cat.Series.Add(Nom, MyGamme)
            Next
        Catch ex As Exception
            GestionErreursACB("Mod_GestionBasesBinaires", "InitialiseCatalogue", FileBDB & " : " & ex.Message)
        Finally
            FileClose(F)
        End Try
    End Sub

    ''' <summary>
    ''' One profile of the database, dimensions in m; lOK False when the series or label is absent.
    ''' </summary>
    Public Sub RecupereProfileNewBase(ByVal FileBDB As String, ByVal Gamme As String, ByVal Profile As String, ByRef lOK As Boolean, _
                                      ByRef Ht As Double, ByRef Bf As Double, ByRef Tf As Double, ByRef Tw As Double, ByRef Rc As Double, _
                                      ByRef IndStd() As Integer)
        Dim Cat As strucCatalogue
        InitialiseCatalogue(FileBDB, Cat)
        lOK = Cat.Series.ContainsKey(Gamme) AndAlso Cat.Series(Gamme).Profiles.ContainsKey(Profile)
        If lOK Then
            With Cat.Series(Gamme).Profiles(Profile)
                Ht = .Ht : Bf = .Bf : Tf = .Tf : Tw = .Tw : Rc = .Rc
                ReDim IndStd(.IndStandart.GetUpperBound(0))
                For i As Integer = 0 To .IndStandart.GetUpperBound(0)
                    IndStd(i) = .IndStandart(i)
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Standard id -> 1-based column of the profile flags, as in strucCatalogue.CorIndStd.
    ''' </summary>
    Public Sub GetTabCorrespondanceIndiceStandart(ByVal FileBDB As String, ByRef Tab As Dictionary(Of Int16, Int16))
        Dim Cat As strucCatalogue
        InitialiseCatalogue(FileBDB, Cat)
        Tab = Cat.CorIndStd
    End Sub

    ''' <summary>
    ''' Thickness block of a steel record at Adr: Int16 iBase, Int16 standard id, Single EpMax (mm),
    ''' Int16 n, then n ranges (Single Ep mm, Fy MPa, Fu MPa), Ep being the lower bound of a range.
    ''' </summary>
    Public Sub GetSteelInBase(ByVal F As Integer, ByVal Adr As Int32, ByRef iBase As Int16, ByRef iStandart As Int16, ByRef EpMax As Single, ByRef Plages As List(Of strucPlage))
        Dim MyPlage As strucPlage
        Dim Fx As Single
        Dim n As Int16

        iBase = LitEntier(F, Adr)
        iStandart = LitEntier(F, Adr)
        EpMax = CSng(LitLongueur(F, Adr))
        n = LitEntier(F, Adr)
        If Plages Is Nothing Then Plages = New List(Of strucPlage)
        Plages.Clear()
        For i As Integer = 1 To n
            MyPlage.Ep = LitLongueur(F, Adr)
            FileGet(F, Fx, Adr) : MyPlage.Fy = Fx
            FileGet(F, Fx, Adr + 4) : MyPlage.Fu = Fx
            Adr += 8
            Plages.Add(MyPlage)
        Next
    End Sub

    ''' <summary>
    ''' Every steel of the file (layout read by Cls_SteelNew.TransfertFromBase) by grade, quality
    ''' and reduction curve, with the counts and the standards table at AdrBase.
    ''' </summary>
    Public Sub InitialiseBaseAciers(ByVal FileSteels As String, ByVal F As Integer, ByRef Base As strucBaseAciers)
        Dim AdrSteels, AdrBase, sz4, Adr As Int32
        Dim sz1, sz2, sz3, n As Int16
        Dim EpMax As Single

        Base.Grades = New Dictionary(Of String, strucGrade)
        Base.nbAciersStandard = New Dictionary(Of Int16, Int32)
        Base.IndexStd = New List(Of Int32)
        Base.NormeStd = New List(Of String)
        Base.nbSteels = 0
        Base.nbAciersBase = 0
        Try
            FileOpen(F, FileSteels, OpenMode.Binary, OpenAccess.Read)
            FileGet(F, AdrSteels, 10)
            FileGet(F, AdrBase, 14)
            FileGet(F, sz1, 30)
            FileGet(F, sz2, 32)
            FileGet(F, sz3, 34)
            FileGet(F, n, AdrSteels)
            FileGet(F, sz4, AdrSteels + 2)
            For i As Integer = 0 To n - 1
                Dim MyReduc As strucReduction
                Adr = AdrSteels + 6 + i * sz4
                Dim Nuance As String = FileGetString(F, Adr, sz1).Trim
                Dim Qualite As String = FileGetString(F, Adr + sz1, sz2).Trim
                Dim Reduction As String = FileGetString(F, Adr + sz1 + sz2, sz3).Trim
                MyReduc.Plages = New List(Of strucPlage)
                GetSteelInBase(F, Adr + sz1 + sz2 + sz3, MyReduc.iBase, MyReduc.StIndex, EpMax, MyReduc.Plages)
                MyReduc.EpMax = EpMax
                If Not Base.Grades.ContainsKey(Nuance) Then
                    Base.Grades.Add(Nuance, New strucGrade With {.Qualites = New Dictionary(Of String, strucQualite)})
                End If
                If Not Base.Grades(Nuance).Qualites.ContainsKey(Qualite) Then
                    Base.Grades(Nuance).Qualites.Add(Qualite, New strucQualite With {.ReductionCurv = New Dictionary(Of String, strucReduction)})
                End If
                Base.Grades(Nuance).Qualites(Qualite).ReductionCurv.Add(Reduction, MyReduc)
                Base.nbSteels += 1
                If MyReduc.iBase = EnuComp.Avail Then Base.nbAciersBase += 1
                If Base.nbAciersStandard.ContainsKey(MyReduc.StIndex) Then
                    Base.nbAciersStandard(MyReduc.StIndex) += 1
                Else
                    Base.nbAciersStandard.Add(MyReduc.StIndex, 1)
                End If
            Next
            ' Table des normes : Int16 m, m ids, puis m textes
            Adr = AdrBase
            Base.nbStds = LitEntier(F, Adr)
            For i As Integer = 1 To Base.nbStds
                Base.IndexStd.Add(LitEntier(F, Adr))
            Next
            For i As Integer = 1 To Base.nbStds
                Base.NormeStd.Add(LitTexte(F, Adr))
            Next
        Catch ex As Exception
            GestionErreursACB("Mod_GestionBasesBinaires", "InitialiseBaseAciers", FileSteels & " : " & ex.Message)
        Finally
            FileClose(F)
        End Try
    End Sub

    ''' <summary>
    ''' Whether a steel is offered for a profile whose thicker plate is Ep (m), after the choice
    ''' Choice; lAvailable tells whether the profile is made in the steel's standard.
    ''' </summary>
    Public Function SteelIsToCompatibleToProfile(ByVal Ep As Single, ByVal IndStandart() As Integer, ByVal Base As strucBaseAciers, _
                                                 ByVal CorIndStd As Dictionary(Of Int16, Int16), ByVal Nuance As String, ByVal Qualite As String, _
                                                 ByVal Reduction As String, ByVal Choice As EnuChoiceAcier, ByRef lAvailable As Boolean) As Boolean
        Dim MyReduc As strucReduction = Base.Grades(Nuance).Qualites(Qualite).ReductionCurv(Reduction)

        lAvailable = (IndStandart(CorIndStd(MyReduc.StIndex) - 1) = EnuComp.Avail)
        Select Case Choice
            Case EnuChoiceAcier.AllSteel
                SteelIsToCompatibleToProfile = True
            Case EnuChoiceAcier.StandardSteelOnly
                SteelIsToCompatibleToProfile = lAvailable
            Case Else
                SteelIsToCompatibleToProfile = (MyReduc.iBase = EnuComp.Avail) Or lAvailable
        End Select
        ' Marge relative contre l'arrondi quand Ep = EpMax
        If OptionsDataBase.lNoSteelLowThick Then
            SteelIsToCompatibleToProfile = SteelIsToCompatibleToProfile And (Ep <= MyReduc.EpMax * 1.00001)
        End If
    End Function

End Module
