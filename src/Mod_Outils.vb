Imports System.Text

Module Mod_Outils
    ''' <summary>
    ''' ARRONDI has two roles in this module. As 1 mm expressed in metres, it scales millimetre
    ''' catalogue fields in GetDataBaseHilti and RecupereStudsFromFile. As a 0.1 % relative
    ''' tolerance, it bounds the ratio test in AInferieurStrictementB.
    ''' </summary>
    Private Const ARRONDI As Single = 0.001!    'Comme on longueurs sont en mètres, 1mm d'arrondi

    ''' <summary>
    ''' Mise à jour des données d'un Connecteur (goujon / Hilti / dbleU)
    ''' </summary>
    ''' <param name="MyConnecteur">connecteur à mettre à jour</param>
    ''' <param name="Label">nom de l'étiquette à rechercher</param>
    ''' <param name="lTrouve">Etiquette est trouvée ou non dans la DB</param>
    Public Sub MAJ_BeamStud(ByRef MyConnecteur As Cls_Connecteur, ByVal Label As String, ByRef lTrouve As Boolean)
        ' A new dictionary is built on every call, so each lookup reads the official and personal
        ' stud files again. The label match is exact and case-sensitive, because the default
        ' string comparer is ordinal.
        Dim DictGoujon As New Dictionary(Of String, Cls_Connecteur)

        GetDataBaseGoujons(DictGoujon)

        If DictGoujon.ContainsKey(Label) Then
            lTrouve = True
            ' On a hit, TransfertFrom copies the catalogue entry's data into the caller's
            ' connector. On a miss the connector is left as it was, and only lTrouve reports the
            ' failure.
            MyConnecteur.TransfertFrom(DictGoujon(Label))
        Else
            lTrouve = False
        End If
    End Sub

    ''' <summary>
    ''' Mise à jour des données d'un goujon chimique
    ''' </summary>
    ''' <remarks>2 situation : 
    ''' - connecteur de dalle avec Goujons ACB
    ''' - solution dalle tenue par goujons directs</remarks>
    Public Sub MAJ_BeamHilti(ByVal MyBeam As Cls_Beam, ByVal Label As String, ByRef lTrouve As Boolean)
        Dim DictHilti As New Dictionary(Of String, Cls_Connecteur)

        ' The source here is GetDataBaseHilti, which reads only FileACB.Hilti. A connector defined
        ' only in the personal file is therefore never found by this lookup.
        GetDataBaseHilti(DictHilti)

        If DictHilti.ContainsKey(Label) Then
            lTrouve = True
            ' A hit overwrites the beam's slab connector directly. A miss changes nothing on
            ' MyBeam.
            MyBeam.Dalle.Connecteur.TransfertFrom(DictHilti(Label))
        Else
            lTrouve = False
        End If
    End Sub

    ''' <summary>
    ''' Lecture de la database des Studs (Goujons à tête) dans un dictionnaire
    ''' </summary>
    Public Sub GetDataBaseGoujons(ByRef DictGoujon As Dictionary(Of String, Cls_Connecteur))
        Dim ListeGoujon As New List(Of Cls_Connecteur)
        Dim ig As Integer

        ' lHilti = False selects the headed-stud files. Official entries come first, then the
        ' personal file's entries when that file exists.
        GetDataBaseStuds(ListeGoujon, False)

        DictGoujon.Clear()
        For ig = 0 To ListeGoujon.Count - 1
            ' Dictionary.Add throws ArgumentException on a repeated Etiquette. A personal stud
            ' that reuses an official label therefore aborts the whole load instead of replacing
            ' the official entry.
            DictGoujon.Add(ListeGoujon(ig).Etiquette, ListeGoujon(ig))
        Next
    End Sub
    ''' <summary>
    ''' Lecture de la database des Goujons Hilti dans un dictionnaire
    ''' </summary>
    Public Sub GetDataBaseHilti(ByRef ListeHilti As Dictionary(Of String, Cls_Connecteur))
        Dim MyLinesOfFile As New cls_LinesOfFile(FileACB.Hilti, True)
        Dim DecomposeLine() As String
        Dim iLig, iSep, nWords As Integer
        Dim FactDiam, kLength As Single
        Dim MyLabel, LigneCourante As String
        Dim Diam As Single
        Dim HilChainPhi3, HilChainWidth4, HilChainLength5 As Single
        Dim MyDiamConnect As Single

        ListeHilti.Clear()
        ' The diameter is scaled by ARRONDI (from millimetres to metres). The other four numeric
        ' fields are multiplied by 1000 through kLength.
        FactDiam = ARRONDI
        kLength = 1000

        ' The loop starts at 1, so the first file line is never parsed. Each later line is
        ' "label,rest". There is no iSep check here: a line with no comma gives IndexOf = -1, and
        ' Substring(0, -1) throws.
        For iLig = 1 To MyLinesOfFile.LineNumber - 1
            '*** lecture de chaque ligne texte
            iSep = MyLinesOfFile.Lines(iLig).IndexOf(",")

            '***Etiquette du connecteur 
            MyLabel = MyLinesOfFile.Lines(iLig).Substring(0, iSep)
            LigneCourante = MyLinesOfFile.Lines(iLig).Substring(iSep + 1)

            ' The fields are read from index 1 upward. A remainder that yields nWords = 0 is
            ' skipped without adding an entry.
            Call Mod_AccesFichiers.DecomposeLine(LigneCourante, MyConst.SEPARATEURS_1, DecomposeLine, nWords)

            If nWords > 0 Then
                '*** diamètre connecteur
                Diam = CSng(TraiteReal(DecomposeLine(1))) * FactDiam
                HilChainPhi3 = CSng(TraiteReal(DecomposeLine(2))) * kLength
                HilChainWidth4 = CSng(TraiteReal(DecomposeLine(3))) * kLength
                HilChainLength5 = CSng(TraiteReal(DecomposeLine(4))) * kLength
                MyDiamConnect = CSng(TraiteReal(DecomposeLine(5))) * kLength
                ' The dictionary is keyed by the text before the first comma. A duplicated label
                ' throws and ends the read with the earlier rows already added.
                ListeHilti.Add(MyLabel, New Cls_Connecteur(MyLabel, Diam, HilChainPhi3, HilChainWidth4, HilChainLength5, MyDiamConnect))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Retourne le chemin et nom du fichier de Langage d'après la configuration ACB
    ''' </summary>
    ''' <returns>chemin et nom </returns>
    Public Function GetFileLNGNameConfig() As String
        ' Builds Config\Racine_Langue.LNG. For example, Racine "ACB" and Langue "FR" give
        ' ...\ACB_FR.LNG, which is the shape RechercheLangue recognises when it lists languages.
        Return RepACB.Config & "\" & InfoACB.Racine & "_" & InfoACB.Langue & ".LNG"
    End Function

    ''' <summary>
    ''' Same path shape as above, but with a caller-supplied code in place of InfoACB.Langue.
    ''' </summary>
    Public Function GetFileLNGNameConfig(ByVal MyLangue As String) As String
        Return RepACB.Config & "\" & InfoACB.Racine & "_" & MyLangue & ".LNG"
    End Function

    ''' <summary>
    ''' Only the abbreviation varies: Abb "EN" gives Config\ACB+ Help_EN.chm.
    ''' </summary>
    Public Function GetHelpFileNameConfig(ByVal Abb As String) As String
        Return RepACB.Config & "\ACB+ Help_" & Abb & ".chm"
    End Function
    ''' <summary>
    ''' retourne le chemin et nom du fichier de note de calcul dans la langue ACB
    ''' </summary>
    ''' <returns>chemin et nom </returns>
    Public Function GetNoteLNGNameConfig() As String
        ' Report-language files carry the extra _NDC_ segment. RechercheLangue requires the text
        ' before the final _XX to equal Racine exactly, so it never lists these files as interface
        ' languages.
        Return RepACB.Config & "\" & InfoACB.Racine & "_NDC_" & InfoACB.LangueNote & ".LNG"
    End Function
    ''' <summary>
    ''' retourne le chemin et le nom du fichier de note de calcul en fonction de la langue de calcul précisée en argument
    ''' </summary>
    ''' <param name="LangueNote">Langue de rédaction  da la note de calcul</param>
    ''' <returns>chemin et nom</returns>
    Public Function GetNoteLNGFromLangue(ByVal LangueNote As String) As String
        Return RepACB.Config & "\" & InfoACB.Racine & "_NDC_" & LangueNote & ".LNG"
    End Function

    Public Function GetLanguageFromAbbr(ByVal Abbr As String) As String
        Dim Langue As String

        ' An unknown abbreviation matches no Case, leaving Langue unassigned, so Nothing is
        ' returned. The Spanish spelling here is "Español", while RechercheLangue produces
        ' "Espanol".
        Select Case Abbr
            Case "EN" : Langue = "English"
            Case "FR" : Langue = "Français"
            Case "DE" : Langue = "Deutsch"
            Case "IT" : Langue = "Italiano"
            Case "ES" : Langue = "Español"
        End Select
        Return Langue
    End Function

    'Effacement de toutes les pages HTML d'aide pour la mise à jour
    Public Sub DeleteWebFiles(ByVal Repertoire As String, ByVal Racine As String, ByVal Extension As String)
        Dim WebFiles() As String
        Dim iFile As Integer

        ' The pattern is Racine & "WEB*" & Extension, searched in the top folder only. If
        ' File.Delete fails, the exception reaches the caller and the files not yet processed stay
        ' on disk.
        WebFiles = System.IO.Directory.GetFiles(Repertoire, Racine & "WEB*" & Extension)
        For iFile = 0 To WebFiles.GetUpperBound(0)
            System.IO.File.Delete(WebFiles(iFile))
        Next
    End Sub

    Public Sub RechercheWebFiles(ByVal Repertoire As String, ByVal Racine As String, ByVal Extension As String, ByRef nWebFiles As Integer, ByRef IndexLast As Integer, ByRef WebFile As String)
        Dim WebFiles() As String
        Dim lRac, lExt, Longueur, iFile, Index, lWor As Integer
        Dim lStr As String

        ' lRac assumes Repertoire has no trailing backslash. The +1 in the Substring below skips
        ' the separator that GetFiles inserts between the folder and the file name.
        lRac = Repertoire.Length
        lExt = Extension.Length
        lWor = "WEB".Length
        WebFiles = System.IO.Directory.GetFiles(Repertoire, Racine & "WEB*" & Extension)
        nWebFiles = 0
        For iFile = 0 To WebFiles.GetUpperBound(0)
            Longueur = WebFiles(iFile).Length
            ' Cuts away the folder, Racine and the extension. For example, Repertoire "C:\H",
            ' Racine "ACB", Extension ".htm" and the file "C:\H\ACBWEB12.htm" (17 chars) give
            ' Substring(8, 5) = "WEB12".
            lStr = WebFiles(iFile).Substring(lRac + 1 + Racine.Length, Longueur - lRac - lExt - 1 - Racine.Length)
            Longueur = lStr.Length
            If Longueur > lWor Then
                lStr = lStr.Substring(lWor)
                ' Only a purely numeric suffix counts. "WEB" alone (not longer than 3 characters)
                ' and names such as "WEBold" are ignored and excluded from nWebFiles.
                If IsNumeric(lStr) Then
                    Index = CInt(lStr)
                    ' The first numbered file seeds IndexLast and WebFile. A later file replaces
                    ' WebFile when its index is at least the running maximum, so on equal indices
                    ' the file later in GetFiles order wins. With no numbered file, IndexLast and
                    ' WebFile keep the caller's values.
                    If nWebFiles = 0 Then
                        IndexLast = Index
                        WebFile = WebFiles(iFile)
                    Else
                        IndexLast = Math.Max(IndexLast, Index)
                        If IndexLast = Index Then
                            WebFile = WebFiles(iFile)
                        End If
                    End If
                    nWebFiles = nWebFiles + 1
                End If
            End If
        Next

    End Sub

    Public Sub RechercheLangue(ByVal RepRec As String, ByVal Racine As String, ByRef tabLangue As List(Of String), ByRef tabAbbrege As List(Of String))
        Dim FUI, Longueur As Integer
        Dim Abbrege As String
        Dim ListeFile() As String
        Dim RacEtRep, NomFichier As String

        'Recherche de la racine du fichier de langage dans le dossier de base
        tabAbbrege.Clear()
        tabLangue.Clear()

        ' The full prefix up to the language code must equal RacEtRep exactly, case included.
        ' RepRec must therefore be spelled as GetFiles will return it, without a trailing
        ' backslash.
        RacEtRep = RepRec & "\" & Racine

        ListeFile = System.IO.Directory.GetFiles(RepRec, "*.LNG")
        For FUI = 0 To ListeFile.GetUpperBound(0)
            ' Longueur is the index of ".LNG". A name such as "C:\Cfg\ACB_FR.LNG" has "_" three
            ' characters before it, which gives Abbrege "FR" and NomFichier "C:\Cfg\ACB".
            Longueur = ListeFile(FUI).IndexOf(".LNG")
            If ListeFile(FUI).Substring(Longueur - 3, 1) = "_" Then
                Abbrege = ListeFile(FUI).Substring(Longueur - 2, 2)
                NomFichier = ListeFile(FUI).Substring(0, Longueur - 3)
            Else
                Abbrege = ListeFile(FUI).Substring(Longueur - 1, 1)
                NomFichier = ListeFile(FUI).Substring(0, Longueur - 2)
            End If
            ' Every matching code is added to tabAbbrege, but only the five listed codes add a
            ' name to tabLangue. An unknown code therefore puts the two lists out of step by
            ' index.
            If NomFichier.Replace("\", "/") = RacEtRep.Replace("\", "/") Then
                tabAbbrege.Add(Abbrege)
                Select Case Abbrege
                    Case "EN" : tabLangue.Add("English")
                    Case "FR" : tabLangue.Add("Français")
                    Case "ES" : tabLangue.Add("Espanol")
                    Case "IT" : tabLangue.Add("Italiano")
                    Case "DE" : tabLangue.Add("Deutsch")
                End Select
            End If
        Next

    End Sub

    Public Function Repertoire(ByVal NomFile As String) As String
        Dim Longueur, iChar As Integer
        Dim lTrouve As Boolean

        ' Scans backwards with 1-based Mid until it meets the last backslash. The result keeps
        ' that backslash.
        Longueur = Len(NomFile)
        lTrouve = False
        iChar = Longueur
        Do While Not lTrouve And iChar > 0
            If Mid(NomFile, iChar, 1) = "\" Or Mid(NomFile, iChar, 1) = "/" Then
                lTrouve = True
            End If
            iChar = iChar - 1
        Loop

        If lTrouve Then
            ' iChar was decremented after the hit, so iChar + 1 is the backslash position. For
            ' example, "C:\a\b.txt" finds "\" at 5 and returns "C:\a\". A name with no backslash
            ' gives "".
            Repertoire = Mid(NomFile, 1, iChar + 1)
        Else
            Repertoire = ""
        End If
    End Function
    ''' <summary>
    ''' donne le nom de fichier seul à partir d'un nom complet
    ''' </summary>
    ''' <returns>nom de fichier sans répertoire</returns>
    Public Function NomFichierSeul(ByVal NomComplet As String) As String
        Dim MyPath, MyFichier As String
        ' Unlike Repertoire, this path goes through DecomposeChemin, which drops the separator.
        ' For example, "C:\a\b.txt" gives "b.txt", and a bare "b.txt" comes back unchanged.
        DecomposeChemin(NomComplet, MyPath, MyFichier)
        Return MyFichier
    End Function

    ''' <summary>
    ''' décompose un chemin de fichier en identifiant le répertoire et le nom seul du fichier
    ''' </summary>
    Public Sub DecomposeChemin(ByVal NomChemin As String, ByRef Repertoire As String, ByRef Fichier As String)
        Dim Barre As Integer

        ' LastSlash returns a 0-based index. "C:\a\b.txt" gives 4, so Repertoire becomes "C:\a"
        ' without the backslash and Fichier becomes "b.txt".
        Barre = LastSlash(NomChemin)
        If Barre >= 0 Then
            Repertoire = NomChemin.Substring(0, Barre)
            Fichier = NomChemin.Substring(Barre + 1)
        Else
            Repertoire = ""
            Fichier = NomChemin
        End If

    End Sub

    ''' <summary>
    ''' Walks from the last character towards the first. An empty string never enters the loop and
    ''' returns -1.
    ''' </summary>
    Private Function LastSlash(ByVal NomChemin As String) As Integer
        '*** retourne l'emplacement du caractère "\" ou bien -1 si pas trouvé.
        Dim i As Integer
        Dim lTrouve As Boolean

        i = NomChemin.Length
        lTrouve = False
        Do While Not lTrouve And i > 0
            i = i - 1
            If NomChemin.Substring(i, 1) = "\" Or NomChemin.Substring(i, 1) = "/" Then
                lTrouve = True
            End If
        Loop
        If lTrouve Then
            Return i
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Each call hides one more leading folder behind "..", and the first 3 characters are kept as
    ''' the drive root. For example, "C:\Users\me\f.acb" becomes "C:\..\me\f.acb", and a second call
    ''' gives "C:\..\f.acb".
    ''' </summary>
    Public Sub ReduitNomFichier(ByRef NomFichier As String, ByRef lReduction As Boolean)
        '*** Si possible réduction du nom de fichier long.
        Dim deplace, deplace2 As Integer
        Dim RepertoireSeul As String

        lReduction = False
        ' NomFichier needs at least 3 characters. Whenever a backslash follows them, the ".." test
        ' also reads characters 3 and 4.
        RepertoireSeul = NomFichier.Substring(0, 3)
        deplace = NomFichier.Substring(3).IndexOf("\")
        If deplace >= 0 Then
            ' lReduction is set whenever a backslash follows the root. Once only the file name
            ' remains after "C:\..", the string is returned unchanged with the flag still True.
            lReduction = True
            ' On an already shortened name, deplace points at the backslash after "..". deplace2
            ' then finds the next backslash, and everything between them is removed.
            If NomFichier.Substring(3, 2) = ".." Then
                deplace2 = NomFichier.Substring(4 + deplace).IndexOf("\")
                RepertoireSeul = NomFichier.Substring(0, 3 + deplace) + NomFichier.Substring(deplace2 + deplace + 4)
            Else
                ' First reduction: the text between the root and the next backslash is replaced by
                ' "..". deplace is relative to index 3, hence the +3.
                RepertoireSeul = RepertoireSeul & ".." & NomFichier.Substring(deplace + 3)
            End If
            NomFichier = RepertoireSeul
        End If
    End Sub

    ''' <summary>
    ''' Returns an error code rather than throwing. -1 means an empty entry, -2 a non-numeric entry,
    ''' -3 a value below ValMin and -4 a value above ValMax. ValNum is written only once the text is
    ''' numeric.
    ''' </summary>
    Public Function ValideSaisieTextBox(ByRef txtSaisie As TextBox, ByVal lValMin As Boolean, ByVal ValMin As Double, ByVal lValMax As Boolean, ByVal ValMax As Double, ByRef ValNum As Double) As Integer
        Dim ValStr As String

        ' TraiteReal first swaps the first "." or "," for SEPDECIMAL. IsNumeric and the implicit
        ' String-to-Double conversion both use the current culture, so the separator must match
        ' it.
        ValStr = TraiteReal(txtSaisie.Text)
        If ValStr = "" Then Return -1
        If Not IsNumeric(ValStr) Then
            Return -2
        Else
            ValNum = ValStr
            If lValMin Then
                ' Bounds get a 0.1 % relative allowance. With ValMin 10, the threshold is 9.99:
                ' 9.995 passes and 9.98 returns -3. With ValMax 100, anything up to 100.1 is
                ' accepted.
                If ValNum < ValMin * 0.999 Then
                    Return -3   'Inférieur à La Valeur Minimale
                End If
            End If
            If lValMax Then
                If ValNum > ValMax * 1.001 Then
                    Return -4   'Supérieur à la valeur Maximale
                End If
            End If
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Traite la saisie de réel avec code d'erreur cf ValideSaisieTextBox
    ''' </summary>
    ''' <param name="Unite">String avec espaces : ex " cm" - si unite varie avec la saisie : ex " " (saisie tout enable</param>
    Public Sub GestionErreurTextBox(ByRef MyTextBox As TextBox, ByRef MyErrorProv As ErrorProvider, _
    ByVal VMin As Double, ByVal lMin As Boolean, ByVal VMax As Double, ByVal lMax As Boolean, ByVal kUnit As Double, _
    ByRef lOk As Boolean, ByVal Symbole As String, _
    ByVal strErrValeur As String, ByVal strErrValNum As String, ByVal strErrValHLim As String, _
    ByVal Unite As String, ByRef Valeur As Double)

        Dim vErrVal As Integer
        Dim ValMin, ValMax As Double
        Dim ValHLim As String

        '////Préparation Text Box

        ValMin = VMin / kUnit
        ValMax = VMax / kUnit
        ' Dividing the internal limits by kUnit puts them in the unit the user types. For example,
        ' VMin 0.01 with kUnit 0.01 checks the entry against 1.
        vErrVal = ValideSaisieTextBox(MyTextBox, lMin, ValMin, lMax, ValMax, Valeur)

        ' Codes -1 and -2 show fixed texts. For -3 and -4, a range message is built instead.
        ' vErrVal = 0 sets no error text, so a message left from an earlier call stays until the
        ' caller clears it.
        Select Case vErrVal
            Case -1 : MyErrorProv.SetError(MyTextBox, strErrValeur)
            Case -2 : MyErrorProv.SetError(MyTextBox, strErrValNum)
            Case -3, -4
                ' For example, strErrValHLim "Limite", both bounds, ValMin 1, ValMax 10, Symbole
                ' "d" and Unite " cm" give "Limite : 1.000 <= d <= 10.00 cm". The unit is written
                ' after the minimum only when there is no maximum.
                ValHLim = strErrValHLim & " : "
                If lMin Then
                    If lMax Then
                        ValHLim = ValHLim & GetStringInUnit(ValMin, Enu_TypeVariable.SansDimension, 4, 3, False) + " <= "
                    Else
                        ValHLim = ValHLim & GetStringInUnit(ValMin, Enu_TypeVariable.SansDimension, 4, 3, False) + " " + Unite + " <= "
                    End If
                End If
                ValHLim = ValHLim & Symbole
                If lMax Then _
                    ValHLim = ValHLim & " <= " + GetStringInUnit(ValMax, Enu_TypeVariable.SansDimension, 4, 3, False) + " " + Unite
                ' After the message, lOk is set from the code. Only an accepted value is
                ' multiplied back by kUnit, so Valeur returns in internal units. For example, 5
                ' typed with kUnit 0.01 comes back as 0.05. On failure, Valeur holds the typed
                ' value, or is untouched if the text was not numeric.
                MyErrorProv.SetError(MyTextBox, ValHLim)
        End Select

        'Code retour
        lOk = (vErrVal = 0)

        'Si OK remise dans l'unité de calcul
        If lOk Then Valeur = Valeur * kUnit
    End Sub

    Public Function SetDotSepDecimal(ByVal MaChaine As String) As String
        Dim i As Integer

        ' Only the first comma is changed, and only when SEPDECIMAL is ",". With a "." separator
        ' the text is returned as given.
        If MyConst.SEPDECIMAL = "," Then
            i = InStr(MaChaine, ",")
            If i > 0 Then Mid(MaChaine, i, 1) = "."
        End If
        Return MaChaine
    End Function
    'Conversion de chaine en réel
    Public Function SingleFromString(ByVal Chaine As String) As Single
        Dim Moments As String
        Dim iv, LenTempo As Integer
        Dim PartieEntiere, PartieDecimale As Single
        'Récupérer les moments en enlevant les caractères blancs de début et de fin
        Moments = TraiteReal(Chaine).Trim

        'Recherche de la virgule ou point
        iv = Moments.IndexOf(MyConst.SEPDECIMAL)
        ' The trimmed text is split at SEPDECIMAL, and each side is converted separately.
        If iv > -1 Then
            ' Assigning the String to a Single relies on implicit conversion. The integer part
            ' keeps any minus sign, and "-0" becomes 0.
            PartieEntiere = Moments.Substring(0, iv)
            LenTempo = Moments.Substring(iv + 1).Trim.Length
            ' LenTempo counts the digits after the separator, so leading zeros survive. "1,25"
            ' gives 25/10^2 = 0.25, and "1,05" gives 5/100 = 0.05.
            PartieDecimale = CSng(Moments.Substring(iv + 1)) / CSng(Math.Pow(10, LenTempo))
            ' For negative input the fraction is subtracted from the signed integer part. "-1,5"
            ' gives -1 - 0.5 = -1.5, and "-0,5" gives 0 - 0.5 = -0.5, which a plain sum would have
            ' made positive.
            If Moments.StartsWith("-") Then Return PartieEntiere - PartieDecimale
            Return PartieEntiere + PartieDecimale
        Else 'Pas de virgule
            ' Without a separator, the whole text goes through CSng, which throws on non-numeric
            ' input.
            Return CSng(Moments)
        End If

    End Function

    Public Function TraiteReal(ByVal Chaine As String) As String
        Dim i As Integer

        ' Normalises whichever separator was typed to SEPDECIMAL, so culture-based conversions
        ' such as CSng or CDbl accept it. Only the first occurrence is swapped: with SEPDECIMAL
        ' ",", "1.234.5" becomes "1,234.5".
        If MyConst.SEPDECIMAL = "," Then
            i = InStr(Chaine, ".")
            If i > 0 Then Mid(Chaine, i, 1) = ","
        ElseIf MyConst.SEPDECIMAL = "." Then
            i = InStr(Chaine, ",")
            If i > 0 Then Mid(Chaine, i, 1) = "."
        End If
        Return Chaine
    End Function

    ''' <summary>
    ''' Builds the text by hand, always with a "." separator whatever the culture. For example,
    ''' FrmReel(3.14159, 2) gives "3" + "." + Format(14, "00") = "3.14".
    ''' </summary>
    Public Function FrmReel(ByVal Valeur As Double, ByVal iDec As Integer) As String
        Dim Entier As Integer
        Dim Decimale As Single
        Dim Reponse As New StringBuilder
        Dim lZero As Char

        lZero = "0"c
        ' With no decimals, Math.Round uses round-half-to-even, so 2.5 gives "2" and 3.5 gives
        ' "4". With decimals, the sign is written first, then the floor of the size is kept and
        ' the rest is formatted below: -1.25 gives "-" + "1" + "." + "25".
        If iDec = 0 Then
            Entier = CInt(Math.Round(Valeur))
        Else
            Valeur = Math.Round(Valeur, iDec)
            If Valeur < 0 Then Reponse.Append("-")
            Valeur = Math.Abs(Valeur)
            Entier = CInt(Math.Floor(Valeur))
        End If
        Reponse.Append(Entier.ToString)

        If iDec > 0 Then
            Dim StrFrmt As New StringBuilder
            Reponse.Append(".")
            ' The fractional part is scaled to iDec digits and rounded. A zero-filled format of
            ' width iDec keeps leading zeros: 3.05 with iDec 2 gives "05".
            Decimale = CSng(Math.Round((Valeur - Entier) * Math.Pow(10, iDec)))
            StrFrmt.Append(lZero, iDec)
            Reponse.Append(Format(Decimale, StrFrmt.ToString))
        End If

        Return Reponse.ToString

    End Function

    Public Function DemandeConfirmation(ByVal Message As String) As Boolean
        ' OK maps to True. Cancel, or closing the box, gives False.
        If MessageBox.Show(Message, InfoACB.Titre, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function DemandeConfirmationYesNoCancel(ByVal Message As String) As DialogResult
        Return MessageBox.Show(Message, InfoACB.Titre, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
    End Function

    Public Sub UserInformation(ByVal Message As String)
        MessageBox.Show(Message, InfoACB.Titre, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Public Sub UserWarning(ByVal Message As String)
        MessageBox.Show(Message, InfoACB.Titre, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Public Function RemplaceDollar(ByVal Chaine As String, ByVal Argument1 As String) As String
        Dim iPos As Integer
        Dim Temp As String = ""

        ' Only the first "$" is replaced, so calls chained on the same text fill successive
        ' placeholders in order, as ImportBeamCLB does with the connector label and then the file
        ' name.
        iPos = InStr(Chaine, "$")
        If iPos > 0 Then
            ' InStr is 1-based, so Substring(0, iPos - 1) is the text before "$" and
            ' Substring(iPos) the text after it. For example, "File $ missing" with "a.txt" gives
            ' "File a.txt missing".
            Temp = Chaine.Substring(0, iPos - 1) + Argument1 + Chaine.Substring(iPos)
            Return Temp
        Else
            Return Chaine
        End If
    End Function
    'Affichage formulaire par défaut de gestion des erreurs ACB
    Public Sub GestionErreursACB(ByVal Origine As String, ByVal Routine As String, ByVal Description As String)
        '*** Gestion des erreurs inopinées
        Frm_ErreurLogiciel.etq_OrigineModule.Text = Origine
        ' The labels are set on VB's default form instance. Disposing it after the modal display
        ' means the next access gets a fresh default instance with empty fields.
        Frm_ErreurLogiciel.etq_OrigineRoutine.Text = Routine
        Frm_ErreurLogiciel.txt_Description.Text = Description

        Frm_ErreurLogiciel.ShowDialog()
        Frm_ErreurLogiciel.Dispose()
    End Sub
    '------------------------------------------------------------------
    'Préparation du Controle Erreur associé à une textbox
    '------------------------------------------------------------------
    Public Sub PrepareErreurTextBox(ByVal MyErrPo As ErrorProvider, ByVal MyTxtBox As TextBox, ByVal lGauche As Boolean)
        ' lGauche puts the icon on the left of the box, with a 2-pixel gap. BlinkStyle belongs to
        ' the provider, so NeverBlink applies to every control it serves.
        If lGauche Then
            MyErrPo.SetIconAlignment(MyTxtBox, ErrorIconAlignment.MiddleLeft)
        Else
            MyErrPo.SetIconAlignment(MyTxtBox, ErrorIconAlignment.MiddleRight)
        End If
        MyErrPo.SetIconPadding(MyTxtBox, 2)
        MyErrPo.BlinkStyle = ErrorBlinkStyle.NeverBlink
    End Sub
    '-----------------------
    Public Function GetString(ByVal Valeur As Double, ByVal Type As Enu_TypeVariable) As String
        ' Divides the internal value by the factor of the currently selected unit, then appends
        ' the unit label. Types not listed return "".
        GetString = ""

        Select Case Type
            Case Enu_TypeVariable.Longueur
                ' For example, if kUnitLongueur(indUnitLongueur) is 0.01, a length of 2.5 prints
                ' as 250 in that unit's format, followed by its label.
                GetString = Format(Valeur / kUnitLongueur(indUnitLongueur), fmtUnitLongueur(indUnitLongueur)) + " " + tabUnitLongueur(indUnitLongueur)

            Case Enu_TypeVariable.Millimetres
                GetString = Format(Valeur / kUnitLongueur(2), fmtUnitLongueur(2)) + " " + tabUnitLongueur(2)

            Case Enu_TypeVariable.Force
                GetString = Format(Valeur / kUnitForces(indUnitForces), fmtUnitForces(indUnitForces)) + " " + tabUnitForces(indUnitForces)

            Case Enu_TypeVariable.Moment
                ' A moment is divided by the product of the force factor and the length factor. It
                ' uses the force format, with the two unit labels joined without a space.
                GetString = Format(Valeur / (kUnitForces(indUnitForces) * kUnitLongueur(indUnitLongueur)), fmtUnitForces(indUnitForces)) + " " + tabUnitForces(indUnitForces) + tabUnitLongueur(indUnitLongueur)

            Case Enu_TypeVariable.Dimension
                GetString = Format(Valeur / kUnitLongueur(indUnitDimensions), fmtUnitDimensions(indUnitDimensions)) + " " + tabUnitLongueur(indUnitDimensions)

            Case Enu_TypeVariable.AireDimension
                ' Area values use the square of the dimension factor. The label carries the
                ' "\+2\=" suffix, the same suffix pattern GetStringInUnit uses for squared units.
                GetString = Format(Valeur / (kUnitLongueur(indUnitDimensions) ^ 2), fmtUnitDimensions(indUnitDimensions)) + " " + tabUnitLongueur(indUnitDimensions) + "\+2\="

            Case Enu_TypeVariable.Pression
                GetString = Format(Valeur / kUnitPression(indUnitPression), fmtUnitPression(indUnitPression)) + " " + tabUnitPression(indUnitPression)

            Case Enu_TypeVariable.KiloNewton
                GetString = Format(Valeur / kUnitForces(0), fmtUnitForces(0)) + " " + tabUnitForces(0)

            ' InertieCM4 and ModuleInertieCM3 always use index 1 of the length tables and the
            ' fixed format "0.0", regardless of the user's unit choice.
            Case Enu_TypeVariable.InertieCM4
                GetString = Format(Valeur / (kUnitLongueur(1) ^ 4), "0.0") + " " + tabUnitLongueur(1) + "\+4\="

            Case Enu_TypeVariable.ModuleInertieCM3
                GetString = Format(Valeur / kUnitLongueur(1) ^ 3, "0.0") + " " + tabUnitLongueur(1) + "\+3\="

        End Select

    End Function

    '------------------------------------------------------------------------------
    'Variante pour GetString avec un format de réel  déjà initialisé
    '------------------------------------------------------------------------------
    Public Function GetString(ByVal Valeur As Single, ByVal Type As Enu_TypeVariable, ByVal fReel As String) As String
        ' Single-precision overload with a caller-supplied format. It handles only five types;
        ' Moment, the area types and the others return "".
        GetString = ""

        Select Case Type
            Case Enu_TypeVariable.Longueur
                GetString = Format(Valeur / kUnitLongueur(indUnitLongueur), fReel) + " " + tabUnitLongueur(indUnitLongueur)

            Case Enu_TypeVariable.Millimetres
                GetString = Format(Valeur / kUnitLongueur(2), fReel) + " " + tabUnitLongueur(2)

            Case Enu_TypeVariable.Force
                GetString = Format(Valeur / kUnitForces(indUnitForces), fReel) + " " + tabUnitForces(indUnitForces)

            Case Enu_TypeVariable.Dimension
                GetString = Format(Valeur / kUnitLongueur(indUnitDimensions), fReel) + " " + tabUnitLongueur(indUnitDimensions)

            Case Enu_TypeVariable.Pression
                GetString = Format(Valeur / kUnitPression(indUnitPression), fReel) + " " + tabUnitPression(indUnitPression)
        End Select

    End Function

    '------------------------------------------------------------------------------
    'Unitées choisies, affectées dans tout le logiciel
    '------------------------------------------------------------------------------
    Public Function GetStringNoUnit(ByVal Valeur As Double, ByVal Type As Enu_TypeVariable) As String
        ' Same conversions as GetString, but without the unit label. SansDimension is printed raw
        ' with two decimals.
        GetStringNoUnit = ""

        Select Case Type
            Case Enu_TypeVariable.Longueur
                GetStringNoUnit = Format(Valeur / kUnitLongueur(indUnitLongueur), fmtUnitLongueur(indUnitLongueur))

            Case Enu_TypeVariable.Dimension
                GetStringNoUnit = Format(Valeur / kUnitLongueur(indUnitDimensions), fmtUnitDimensions(indUnitDimensions))

            Case Enu_TypeVariable.Millimetres
                GetStringNoUnit = Format(Valeur / kUnitLongueur(2), fmtUnitLongueur(2))

            Case Enu_TypeVariable.Force
                GetStringNoUnit = Format(Valeur / kUnitForces(indUnitForces), fmtUnitForces(indUnitForces))

            Case Enu_TypeVariable.KiloNewton
                GetStringNoUnit = Format(Valeur / kUnitForces(0), fmtUnitForces(0))

            Case Enu_TypeVariable.Pression
                GetStringNoUnit = Format(Valeur / kUnitPression(indUnitPression), fmtUnitPression(indUnitPression))

            Case Enu_TypeVariable.SansDimension
                GetStringNoUnit = Format(Valeur, "0.00")

        End Select

    End Function
    ''' <summary>
    ''' lAddP appends "0" to the unit's format, giving one extra decimal. For example, "0.00"
    ''' becomes "0.000". lAddP = False defers to the two-argument overload.
    ''' </summary>
    Public Function GetStringNoUnit(ByVal Valeur As Double, ByVal Type As Enu_TypeVariable, ByVal lAddP As Boolean) As String
        GetStringNoUnit = ""

        If lAddP Then
            Select Case Type
                Case Enu_TypeVariable.Longueur
                    GetStringNoUnit = Format(Valeur / kUnitLongueur(indUnitLongueur), fmtUnitLongueur(indUnitLongueur) + "0")

                Case Enu_TypeVariable.Dimension
                    GetStringNoUnit = Format(Valeur / kUnitLongueur(indUnitDimensions), fmtUnitDimensions(indUnitDimensions) + "0")

                Case Enu_TypeVariable.Millimetres
                    GetStringNoUnit = Format(Valeur / kUnitLongueur(2), fmtUnitLongueur(2) + "0")

                Case Enu_TypeVariable.Force
                    GetStringNoUnit = Format(Valeur / kUnitForces(indUnitForces), fmtUnitForces(indUnitForces) + "0")

                Case Enu_TypeVariable.KiloNewton
                    GetStringNoUnit = Format(Valeur / kUnitForces(0), fmtUnitForces(0) + "0")

                Case Enu_TypeVariable.Pression
                    GetStringNoUnit = Format(Valeur / kUnitPression(indUnitPression), fmtUnitPression(indUnitPression) + "0")

                Case Enu_TypeVariable.SansDimension
                    GetStringNoUnit = Format(Valeur, "0.00")

            End Select
        Else
            GetStringNoUnit = GetStringNoUnit(Valeur, Type)
        End If

    End Function

    '---------------------------------------------
    'Renvoie une chaine sans unité de valeur au bon format
    '---------------------------------------------
    Public Function GetStringNoUnit(ByVal Valeur As Single, ByVal Type As Enu_TypeVariable, ByVal Precision As Short, ByVal DivPrec As Single) As String
        ' Only Longueur is handled. Any other type returns "".
        Dim MesDec As String = ""
        Dim lOk As Boolean = False
        Dim ValArrondi, Tempo As Double
        Dim NbDec, i As Integer

        GetStringNoUnit = ""

        Select Case Type
            Case Enu_TypeVariable.Longueur
                lOk = True
                Tempo = Valeur / kUnitLongueur(indUnitLongueur)
                ' The ratio between the display unit and the precision unit sets the number of
                ' decimals. For example, a display factor of 1, a precision factor of 0.001 and
                ' DivPrec 1 give 1000, so three decimals ("0.000"). DivPrec 10 gives 10000, so
                ' four.
                ValArrondi = kUnitLongueur(indUnitLongueur) / kUnitLongueur(Precision) / DivPrec
        End Select
        '------------ Génération de chaine

        If lOk Then
            ' CInt rounds Log10 to the nearest integer. A ratio below 1 makes NbDec negative, the
            ' loop does not run, and the format stays "0.", which prints no decimals.
            NbDec = CInt(Math.Log10(ValArrondi))
            MesDec = "0."
            For i = 1 To NbDec
                MesDec = MesDec + "0"
            Next
            GetStringNoUnit = Format(Tempo, MesDec)
        End If


    End Function
    'Renvoie le format à utiliser pour GetStringNoUnit
    Public Function GetStringNoUnitPrep(ByVal Valeur As Double, ByVal kUnit As Double, ByVal MyFormat As String) As String
        ' Applies the kUnit and MyFormat produced by PrepareGetString. Callers can prepare once
        ' and format many values with identical decimals.
        GetStringNoUnitPrep = Format(Valeur / kUnit, MyFormat)
    End Function

    ''' <summary>
    ''' Outputs a divisor kUnit and a "0.0…" format for Longueur, Moment or Force. For other types,
    ''' kUnit and MyFormat keep the caller's values.
    ''' </summary>
    Public Sub PrepareGetString(ByVal Type As Enu_TypeVariable, ByVal Precision As Short, ByVal DivPrec As Single, ByRef kUnit As Double, ByRef MyFormat As String)
        Dim lOk As Boolean = False
        Dim ValArrondi As Double
        Dim NbDec, i As Integer


        Select Case Type
            Case Enu_TypeVariable.Longueur
                lOk = True
                kUnit = kUnitLongueur(indUnitLongueur)
                ValArrondi = kUnitLongueur(indUnitLongueur) / kUnitLongueur(Precision) / DivPrec

            Case Enu_TypeVariable.Moment
                lOk = True
                kUnit = kUnitForces(indUnitForces) * kUnitLongueur(indUnitLongueur)
                Select Case Precision
                    Case 0
                        ' For Moment, only Precision 0 sets ValArrondi, relative to the product of
                        ' force factor index 2 and length factor index 0. Any other Precision
                        ' leaves ValArrondi at 0.
                        ValArrondi = kUnit / (kUnitForces(2) * kUnitLongueur(0)) / DivPrec
                End Select

            Case Enu_TypeVariable.Force
                lOk = True
                kUnit = kUnitForces(indUnitForces)
                ValArrondi = kUnitForces(indUnitForces) / kUnitForces(Precision) / DivPrec

        End Select


        '------------ Génération de chaine

        If lOk Then
            ' The number of decimals is the rounded base-10 logarithm of ValArrondi. For example,
            ' 100 gives "0.00".
            NbDec = CInt(Math.Log10(ValArrondi))
            MyFormat = "0."
            For i = 1 To NbDec
                MyFormat = MyFormat + "0"
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same as the overload above, but the decimals are reduced by the number of integer digits of
    ''' ValMax. Large values therefore get fewer decimals.
    ''' </summary>
    Public Sub PrepareGetString(ByVal Type As Enu_TypeVariable, ByVal ValMax As Double, ByVal Precision As Short, ByVal DivPrec As Double, ByRef kUnit As Double, ByRef MyFormat As String)
        Dim lOk As Boolean = False
        Dim ValArrondi As Double
        Dim NbDec, i As Integer
        Dim LenInt As Integer
        Dim ValAbs As Double


        ' A zero ValMax skips the type selection entirely and returns divisor 1 with one decimal.
        If Math.Abs(ValMax) = 0 Then
            kUnit = 1
            MyFormat = "0.0"
        Else

            Select Case Type
                Case Enu_TypeVariable.Longueur
                    lOk = True
                    kUnit = kUnitLongueur(indUnitLongueur)
                    ValArrondi = kUnitLongueur(indUnitLongueur) / kUnitLongueur(Precision) / DivPrec

                Case Enu_TypeVariable.Moment
                    lOk = True
                    kUnit = kUnitForces(indUnitForces) * kUnitLongueur(indUnitLongueur)
                    Select Case Precision
                        Case 0
                            ValArrondi = kUnit / (kUnitForces(2) * kUnitLongueur(0)) / DivPrec
                    End Select

                Case Enu_TypeVariable.Force
                    lOk = True

                    kUnit = kUnitForces(indUnitForces)
                    ValArrondi = kUnitForces(indUnitForces) / kUnitForces(Precision) / DivPrec

            End Select
            '---Prise en compte de la longueur de la partie entière
            ValAbs = Math.Abs(ValMax) / kUnit
            ' LenInt is the number of digits above the first integer digit, and is never negative.
            ' ValArrondi is divided by 10^LenInt, with a minimum of 1.
            LenInt = Math.Max(0, CInt(Math.Floor(Math.Log10(ValAbs))))
            ' For example, ValArrondi 1000 (three decimals) with ValMax/kUnit = 250 gives LenInt
            ' 2, then 1000/100 = 10, so "0.0". With 0.5, LenInt stays 0 and three decimals remain.
            ValArrondi = Math.Max(1, ValArrondi / (10 ^ LenInt))

            '------------ Génération de chaine

            If lOk Then
                NbDec = CInt(Math.Log10(ValArrondi))
                MyFormat = "0."
                For i = 1 To NbDec
                    MyFormat = MyFormat + "0"
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Renvoie la chaine de caractères du format significatif de Valeur
    ''' </summary>
    ''' <param name="Valeur">nombre décimal que l'on cherche à définir</param>
    ''' <param name="nbSignificatif">nombre de digits significatifs à conserver</param>
    ''' <param name="nbDigitMax">nombre de digit maximal pour la partie décimale GESTION DES VALEURS NULLES</param>
    ''' <returns>Format de phrase à utiliser dans la routine Format</returns>
    Public Function GetFormatSignificatif(ByVal Valeur As Double, ByVal nbSignificatif As Integer, ByVal nbDigitMax As Integer) As String
        ' Builds a "0.000"-style format that keeps about nbSignificatif significant digits.
        ' nbDigitMax caps the decimals, and a negative nbDigitMax means no cap.
        Dim Puissance10 As Double
        Dim nPartEnt As Long
        Dim nDigitD, iDig As Long
        Dim ChaineRetour As String = ""
        ' Values whose magnitude is below 1e-10 are treated as zero and get the fixed format
        ' "0.0".
        Const VALNULLE As Double = 0.0000000001

        Try
            '--- GESTION DES VALEURS NULLES
            If Math.Abs(Valeur) - VALNULLE < 0 Then
                ChaineRetour = "0.0"
                Return ChaineRetour
            End If

            ' Puissance10 + 1 is the number of integer digits, which is zero or negative below 1.
            ' For example, 123.456 gives 3, and with nbSignificatif 4 there is 1 decimal, so
            ' "123.5". 0.0123 gives -1, so 4 decimals and "0.0123".
            Puissance10 = Math.Floor(Math.Log10(Math.Abs(Valeur)))

            '--- Determination Partie Entière
            nPartEnt = CLng(Puissance10) + 1

            '--- Capacité d'affichage demandée
            nDigitD = Math.Max(0, nbSignificatif - nPartEnt)

            '-- Réduction partie décimale
            If nbDigitMax >= 0 Then
                ' The cap applies only when nbDigitMax >= 0. For example, with 0.0123 and
                ' nbDigitMax 3, the 4 decimals drop to 3, giving "0.012".
                nDigitD = Math.Min(nbDigitMax, nDigitD)
                '--- Cas des valeurs dont le max est inférieur à la définition nécessaire
                If Math.Abs(Valeur) < 1 / (10 ^ nbDigitMax) Then nDigitD = 1
            End If
            '*** Chaine de caractères
            ChaineRetour = "0."
            ' A value too small to show within nbDigitMax decimals is forced to 1 decimal. For
            ' example, 0.0004 with nbDigitMax 3 prints "0.0". With nDigitD = 0 the format is "0.",
            ' so no decimals are printed.
            For iDig = 1 To nDigitD
                ChaineRetour = ChaineRetour & "0"
            Next
        Catch ex As Exception
            ' Any exception is reported through the error form. The function then returns whatever
            ' was built so far, possibly "".
            GestionErreursACB("Mod_Outils", "GetFormatSignificatif", ex.Message & " pour la valeur " & Valeur)
        End Try
        Return ChaineRetour
    End Function

    ''' <summary>
    ''' retourne la valeur convertie en unité avec format de décimales significatives
    ''' </summary>
    Public Function GetStringInUnit(ByVal Valeur As Double, ByVal Type As Enu_TypeVariable, Optional ByVal nbSign As Integer = 4, Optional ByVal nbDigitMax As Integer = 3, Optional ByVal lUnite As Boolean = True) As String
        ' Selects a divisor and a label for the type, converts, then formats with
        ' GetFormatSignificatif. The number of decimals depends on the value's own magnitude, not
        ' on a fixed unit format.
        Dim KUnit As Double
        Dim lOk As Boolean = True
        Dim Arrdi As String
        Dim UneUnit As String
        Dim ValFin As Double

        Select Case Type
            Case Enu_TypeVariable.AireDimension
                KUnit = kUnitLongueur(indUnitDimensions) ^ 2
                ' AireDimension appends a plain "2". The other area and inertia types append the
                ' "\+n\=" suffix instead.
                UneUnit = " " & tabUnitLongueur(indUnitDimensions) & "2"

            Case Enu_TypeVariable.AireLongueurNDC
                KUnit = kUnitLongueur(indUnitNDCLongueur) ^ 2
                UneUnit = " " & tabUnitLongueur(indUnitNDCLongueur) & "\+2\="

            Case Enu_TypeVariable.AireCM2
                KUnit = kUnitLongueur(1) ^ 2
                UneUnit = " " & tabUnitLongueur(1) & "\+2\="

            Case Enu_TypeVariable.InertieCM4
                KUnit = kUnitLongueur(1) ^ 4
                UneUnit = " " & tabUnitLongueur(1) & "\+4\="

            Case Enu_TypeVariable.InertieWCM6
                KUnit = kUnitLongueur(1) ^ 6
                UneUnit = " " & tabUnitLongueur(1) & "\+6\="

            Case Enu_TypeVariable.ModuleInertieCM3
                KUnit = kUnitLongueur(1) ^ 3
                UneUnit = " " & tabUnitLongueur(1) & "\+3\="

            Case Enu_TypeVariable.Longueur
                KUnit = kUnitLongueur(indUnitLongueur)
                UneUnit = " " + tabUnitLongueur(indUnitLongueur)

            Case Enu_TypeVariable.LongueurNDC
                KUnit = kUnitLongueur(indUnitNDCLongueur)
                UneUnit = " " + tabUnitLongueur(indUnitNDCLongueur)

            Case Enu_TypeVariable.Millimetres
                KUnit = kUnitLongueur(2)
                UneUnit = " " + tabUnitLongueur(2)

            Case Enu_TypeVariable.Dimension
                KUnit = kUnitLongueur(indUnitDimensions)
                UneUnit = " " + tabUnitLongueur(indUnitDimensions)

            Case Enu_TypeVariable.DimensionNDC
                KUnit = kUnitLongueur(indUnitNDCDimensions)
                UneUnit = " " + tabUnitLongueur(indUnitNDCDimensions)

            Case Enu_TypeVariable.Force
                KUnit = kUnitForces(indUnitForces)
                UneUnit = " " + tabUnitForces(indUnitForces)

            Case Enu_TypeVariable.ForceLineique
                KUnit = kUnitForces(indUnitForces) / kUnitLongueur(indUnitLongueur)
                ' Force per length divides the force factor by the length factor. For example,
                ' with factors 1000 and 1, an internal 5000 prints as 5 with the two labels joined
                ' by "/".
                UneUnit = " " + tabUnitForces(indUnitForces) & "/" & tabUnitLongueur(indUnitLongueur)

            Case Enu_TypeVariable.ForceSurfacique
                KUnit = kUnitForces(indUnitForces) / kUnitLongueur(indUnitLongueur) / kUnitLongueur(indUnitLongueur)
                UneUnit = " " + tabUnitForces(indUnitForces) & "/" & tabUnitLongueur(indUnitLongueur) & "2"

            Case Enu_TypeVariable.Moment
                KUnit = kUnitForces(indUnitForces) * kUnitLongueur(indUnitLongueur)
                UneUnit = " " + tabUnitForces(indUnitForces) & tabUnitLongueur(indUnitLongueur)

            Case Enu_TypeVariable.SansDimension
                KUnit = 1
                UneUnit = ""

            Case Enu_TypeVariable.Pression
                KUnit = kUnitPression(indUnitPression)
                UneUnit = " " + tabUnitPression(indUnitPression)

            Case Enu_TypeVariable.Frequence
                KUnit = 1
                ' The frequency label has no leading space, so the value and "Hz" are printed side
                ' by side.
                UneUnit = "Hz"

            ' An unknown type prints the raw value with the label "??".
            Case Else
                KUnit = 1
                UneUnit = "??"
                lOk = False
        End Select

        ' The significant-digit format is computed on the converted value, not on the internal
        ' one. Both the decimals and the magnitude test therefore refer to the displayed number.
        ValFin = Valeur / KUnit
        Arrdi = GetFormatSignificatif(ValFin, nbSign, nbDigitMax)

        If lUnite Then
            Return Format(ValFin, Arrdi) & UneUnit
        Else
            Return Format(ValFin, Arrdi)
        End If

    End Function

    ''' <summary>
    ''' Stores the template choice on the beam, then fills it through the two-argument overload,
    ''' which reads MyBeam.Type. Type must therefore be set first.
    ''' </summary>
    Public Sub InitialisePoutre(ByRef MyBeam As Cls_Beam, ByVal TypePoutre As Short, ByVal EndSupport As Cls_Beam.Enu_Supports, ByVal Orientation As Cls_Beam.Enu_ConfigurationHVariable, ByVal TypeDecoupe As Cls_Beam.Enu_TypeDecoupe, ByVal lSymbolic As Boolean)
        MyBeam.Type = TypePoutre

        ' Only types 1, 2 and 6 keep the requested end support. Every other type is forced to
        ' BiAppuyee.
        If TypePoutre = 1 Or TypePoutre = 2 Or TypePoutre = 6 Then
            MyBeam.Support = EndSupport
        Else
            MyBeam.Support = Cls_Beam.Enu_Supports.BiAppuyee
        End If
        MyBeam.ConfigurationHV = Orientation
        MyBeam.Decoupe = TypeDecoupe

        InitialisePoutre(MyBeam, lSymbolic)
    End Sub

    ''' <summary>
    ''' Fills MyBeam with a default geometry for its Type: profiles, heights, span, openings,
    ''' lateral restraints and, for types 5 and 9, a default slab. Types without a Case get only the
    ''' self-weight and steel steps at the end.
    ''' </summary>
    Public Sub InitialisePoutre(ByRef MyBeam As Cls_Beam, ByVal lSymbolic As Boolean)
        Dim i, nCell As Integer
        Dim lImportOK, lImportOK1, lImportOK2 As Boolean
        ' lSmartBeam changes how types 1 and 5 size their openings: from the upper section's
        ' DiametreMaxiSmartBeam instead of fixed values.
        Dim lSmartBeam As Boolean = MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam
        Dim Dx, x As Double

        Select Case MyBeam.Type

            Case 8  'Diagonale
                MyBeam.SectionSup.Gamme = "IPE"
                MyBeam.SectionSup.Etiquette = "IPE 600"
                ' Every profile load follows the global OptionsDataBase.lNewBase switch, choosing
                ' between the new section file and the old catalogue. The success flags are not
                ' checked here.
                If OptionsDataBase.lNewBase Then
                    MyBeam.SectionSup.TransfertFromNewBase(FileACB.SectionsNew, MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK1)
                Else
                    MyBeam.SectionSup.TransfertFromCatalogue(MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK)
                End If
                ' Both heights are taken from the loaded section, and each chord gets half of
                ' them, so the neutral axis sits at mid-height.
                MyBeam.HauteurOri = MyBeam.SectionSup.Ht
                MyBeam.HauteurExt = MyBeam.SectionSup.Ht
                MyBeam.SectionInf.TransfertFrom(MyBeam.SectionSup)
                MyBeam.HMembInfOri = MyBeam.HauteurOri / 2
                MyBeam.HMembInfExt = MyBeam.HauteurExt / 2
                MyBeam.HMembSupOri = MyBeam.HMembInfOri
                MyBeam.HMembSupExt = MyBeam.HMembInfExt

                nCell = 2
                MyBeam.PorteeH = 8
                MyBeam.Ouvertures.Clear()
                ' Case 1 passes a diameter and a centre position to AjouterOuverture, so this adds
                ' a 0.4 opening centred at 1.0 before the rectangular opening.
                MyBeam.AjouterOuverture(0.4, 1.0)
                MyBeam.AjouterOuvertureRect(0.6, 0.4, 6.0)
                ' The third argument is True only for type 4, the curved template. For this
                ' straight template it is False.
                MyBeam.MaintienLateral.InitialiseMaintiens(MyBeam.PorteeH, MyBeam.AnglePoutreCourbe, MyBeam.Type = 4)


            Case 9  '4 ouvs + solution dalle
                MyBeam.SectionSup.Gamme = "IPE"
                MyBeam.SectionSup.Etiquette = "IPE 600"
                If OptionsDataBase.lNewBase Then
                    MyBeam.SectionSup.TransfertFromNewBase(FileACB.SectionsNew, MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK1)
                Else
                    MyBeam.SectionSup.TransfertFromCatalogue(MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK)
                End If
                MyBeam.HauteurOri = MyBeam.SectionSup.Ht
                MyBeam.HauteurExt = MyBeam.SectionSup.Ht
                MyBeam.SectionInf.TransfertFrom(MyBeam.SectionSup)
                MyBeam.HMembInfOri = MyBeam.HauteurOri / 2
                MyBeam.HMembInfExt = MyBeam.HauteurExt / 2
                MyBeam.HMembSupOri = MyBeam.HMembInfOri
                MyBeam.HMembSupExt = MyBeam.HMembInfExt

                nCell = 2
                MyBeam.PorteeH = 8
                MyBeam.Ouvertures.Clear()
                MyBeam.AjouterOuverture(0.4, 1.0)
                MyBeam.AjouterOuvertureRect(0.6, 0.4, 6.0)

                ' Slab defaults: 0.12 thickness, spacing 0.2 with one row in each of the three
                ' zone slots, a welded stud with an empty label, and the catalogue default deck
                ' from InitialiseBacDefaut.
                MyBeam.Dalle.Epaisseur = 0.12!
                MyBeam.Dalle.InitialiseZones(1, MyBeam.PorteeH)
                MyBeam.Dalle.ZonEspacement(0) = 0.2!
                MyBeam.Dalle.ZonEspacement(1) = 0.2!
                MyBeam.Dalle.ZonEspacement(2) = 0.2!
                MyBeam.Dalle.ZonNbRows(0) = 1
                MyBeam.Dalle.ZonNbRows(1) = 1
                MyBeam.Dalle.ZonNbRows(2) = 1
                MyBeam.Dalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.GoujonSoude
                MyBeam.Dalle.Connecteur.Etiquette = ""
                MyBeam.Dalle.Bac.lCustom = False
                InitialiseBacDefaut(MyBeam.Dalle)

                MyBeam.MaintienLateral.InitialiseMaintiens(MyBeam.PorteeH, MyBeam.AnglePoutreCourbe, MyBeam.Type = 4)

            ' Straight beam with uniform height. The heights come from the section for SmartBeam,
            ' or are fixed at 0.5 otherwise, and the chords are split evenly.
            Case 1  '3 ouvertures
                MyBeam.PorteeH = 6.5
                If lSmartBeam Then
                    MyBeam.SectionSup.Gamme = "IPE"
                    MyBeam.SectionSup.Etiquette = "IPE 600"
                    If OptionsDataBase.lNewBase Then
                        MyBeam.SectionSup.TransfertFromNewBase(FileACB.SectionsNew, MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK1)
                    Else
                        MyBeam.SectionSup.TransfertFromCatalogue(MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK)
                    End If
                    ' The opening diameter is 4/5 of the section's SmartBeam maximum, and the
                    ' spacing is 1.25 times the diameter.
                    MyBeam.Diametre = MyBeam.SectionSup.DiametreMaxiSmartBeam() * 4 / 5
                    MyBeam.Espacement = MyBeam.Diametre * 1.25    'ancien 1.15
                    MyBeam.HauteurOri = MyBeam.SectionSup.Ht
                    MyBeam.HauteurExt = MyBeam.SectionSup.Ht
                    MyBeam.SectionInf.TransfertFrom(MyBeam.SectionSup)
                Else
                    MyBeam.SectionSup.Gamme = "IPE"
                    MyBeam.SectionSup.Etiquette = "IPE 330"
                    If OptionsDataBase.lNewBase Then
                        MyBeam.SectionSup.TransfertFromNewBase(FileACB.SectionsNew, MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK1)
                    Else
                        MyBeam.SectionSup.TransfertFromCatalogue(MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK)
                    End If
                    MyBeam.SectionInf.Gamme = "IPE"
                    MyBeam.SectionInf.Etiquette = "IPE 330"
                    If OptionsDataBase.lNewBase Then
                        MyBeam.SectionInf.TransfertFromNewBase(FileACB.SectionsNew, MyBeam.SectionInf.Gamme, MyBeam.SectionInf.Etiquette, lImportOK2)
                    Else
                        MyBeam.SectionInf.TransfertFromCatalogue(MyBeam.SectionInf.Gamme, MyBeam.SectionInf.Etiquette, lImportOK)
                    End If

                    MyBeam.Diametre = 0.4
                    MyBeam.Espacement = 0.55
                    MyBeam.HauteurExt = 0.5
                    MyBeam.HauteurOri = 0.5
                End If
                MyBeam.HMembInfOri = MyBeam.HauteurOri / 2
                MyBeam.HMembInfExt = MyBeam.HauteurExt / 2
                MyBeam.HMembSupOri = MyBeam.HMembInfOri
                MyBeam.HMembSupExt = MyBeam.HMembInfExt

                ' As many whole spacings as fit the span, centred. For example, 6.5/0.55 = 11.8
                ' gives 11 cells with an end margin of (6.5 − 6.05)/2 = 0.225, so centres run from
                ' 0.5 to 6.0 in steps of 0.55.
                nCell = CInt(Math.Floor(MyBeam.PorteeH / MyBeam.Espacement))
                MyBeam.Ouvertures.Clear()
                For i = 1 To nCell
                    MyBeam.AjouterOuverture(MyBeam.Diametre, (MyBeam.PorteeH - MyBeam.Espacement * nCell) / 2 + (i - 0.5) * MyBeam.Espacement)
                Next

                MyBeam.MaintienLateral.InitialiseMaintiens(MyBeam.PorteeH, MyBeam.AnglePoutreCourbe, MyBeam.Type = 4)

            Case 2
                MyBeam.SectionSup.Gamme = "IPE"
                MyBeam.SectionSup.Etiquette = "IPE 600"
                If OptionsDataBase.lNewBase Then
                    MyBeam.SectionSup.TransfertFromNewBase(FileACB.SectionsNew, MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK1)
                Else
                    MyBeam.SectionSup.TransfertFromCatalogue(MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK)
                End If
                MyBeam.SectionInf.Gamme = "IPE"
                MyBeam.SectionInf.Etiquette = "IPE 600"
                If OptionsDataBase.lNewBase Then
                    MyBeam.SectionInf.TransfertFromNewBase(FileACB.SectionsNew, MyBeam.SectionInf.Gamme, MyBeam.SectionInf.Etiquette, lImportOK2)
                Else
                    MyBeam.SectionInf.TransfertFromCatalogue(MyBeam.SectionInf.Gamme, MyBeam.SectionInf.Etiquette, lImportOK)
                End If
                ' lSymbolic selects a larger demonstration geometry (span 8). Both variants use 10
                ' cells, which overrides the span/spacing count used for straight beams.
                If lSymbolic Then
                    MyBeam.PorteeH = 8
                    MyBeam.HauteurExt = 0.7
                    MyBeam.HauteurOri = 1.0
                    MyBeam.Diametre = 0.56
                    MyBeam.Espacement = 0.75
                    nCell = 10
                Else
                    MyBeam.PorteeH = 6
                    MyBeam.HauteurExt = 0.6
                    MyBeam.HauteurOri = 0.75
                    MyBeam.Diametre = 0.45
                    MyBeam.Espacement = 0.5535
                    nCell = 10
                End If
                MyBeam.lSymetric = True

                ' The chord heights must be split before Pente is computed, because the slope
                ' formulas below read HMembInfOri and HMembInfExt. The split also depends on the
                ' ConfigurationHV set by the first overload.
                MiseAJour_HMembrurePoutreHauteurVariable(MyBeam)

                Select Case MyBeam.ConfigurationHV
                    Case 0  'Axe Neutre Horinzontal
                        MyBeam.Pente = 0.0
                    Case 1  'Semelle Inf Horizontale
                        ' For example, the non-symbolic geometry with the lower flange horizontal
                        ' gives chords 0.3749 and 0.2999. Pente is then (0.2999 − 0.3749)/6 ≈
                        ' −0.0125.
                        MyBeam.Pente = (MyBeam.HMembInfExt - MyBeam.HMembInfOri) / MyBeam.PorteeH
                    Case 2  'Semelle Sup Horinzontale
                        MyBeam.Pente = -(MyBeam.HMembInfExt - MyBeam.HMembInfOri) / MyBeam.PorteeH
                End Select

                MyBeam.Ouvertures.Clear()
                For i = 1 To nCell
                    MyBeam.AjouterOuverture(MyBeam.Diametre, (MyBeam.PorteeH - MyBeam.Espacement * nCell) / 2 + (i - 0.5) * MyBeam.Espacement)
                Next

                MyBeam.MaintienLateral.InitialiseMaintiens(MyBeam.PorteeH, MyBeam.AnglePoutreCourbe, MyBeam.Type = 4)

            Case 3
                MyBeam.SectionSup.Gamme = "IPE"
                MyBeam.SectionSup.Etiquette = "IPE 600"
                If OptionsDataBase.lNewBase Then
                    MyBeam.SectionSup.TransfertFromNewBase(FileACB.SectionsNew, MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK1)
                Else
                    MyBeam.SectionSup.TransfertFromCatalogue(MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK)
                End If
                MyBeam.SectionInf.Gamme = "IPE"
                MyBeam.SectionInf.Etiquette = "IPE 600"
                If OptionsDataBase.lNewBase Then
                    MyBeam.SectionInf.TransfertFromNewBase(FileACB.SectionsNew, MyBeam.SectionInf.Gamme, MyBeam.SectionInf.Etiquette, lImportOK2)
                Else
                    MyBeam.SectionInf.TransfertFromCatalogue(MyBeam.SectionInf.Gamme, MyBeam.SectionInf.Etiquette, lImportOK)
                End If
                If lSymbolic Then
                    MyBeam.PorteeH = 8
                    MyBeam.HauteurExt = 1.1
                    MyBeam.HauteurOri = 0.8
                    MyBeam.Diametre = 0.58
                    MyBeam.Espacement = 0.75
                    nCell = 10
                Else
                    MyBeam.PorteeH = 10
                    MyBeam.HauteurExt = 0.75
                    MyBeam.HauteurOri = 0.6
                    MyBeam.Diametre = 0.45
                    MyBeam.Espacement = 0.5535
                    nCell = 18
                End If
                MyBeam.lSymetric = True

                MiseAJour_HMembrurePoutreHauteurVariable(MyBeam)
                ' The double-slope template always uses a horizontal lower flange, whatever
                ' orientation was requested.
                MyBeam.ConfigurationHV = 1 'Semelle inférieure horinzontale
                Select Case MyBeam.ConfigurationHV
                    Case 0  'Axe Neutre Horinzontal
                        MyBeam.Pente = 0.0
                    Case 1  'Semelle Inf Horizontale
                        ' The slope is measured over half the span. For example, the non-symbolic
                        ' chords 0.2999 and 0.3749 over 5 give Pente ≈ 0.015.
                        MyBeam.Pente = (MyBeam.HMembInfExt - MyBeam.HMembInfOri) / (MyBeam.PorteeH / 2)
                    Case 2  'Semelle Sup Horinzontale
                        MyBeam.Pente = -(MyBeam.HMembInfExt - MyBeam.HMembInfOri) / (MyBeam.PorteeH / 2)
                End Select

                MyBeam.Ouvertures.Clear()
                For i = 1 To nCell
                    MyBeam.AjouterOuverture(MyBeam.Diametre, (MyBeam.PorteeH - MyBeam.Espacement * nCell) / 2 + (i - 0.5) * MyBeam.Espacement)
                Next
                MyBeam.MaintienLateral.InitialiseMaintiens(MyBeam.PorteeH, MyBeam.AnglePoutreCourbe, MyBeam.Type = 4)

            Case 4
                MyBeam.SectionSup.Gamme = "IPE"
                MyBeam.SectionSup.Etiquette = "IPE 330"
                If OptionsDataBase.lNewBase Then
                    MyBeam.SectionSup.TransfertFromNewBase(FileACB.SectionsNew, MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK1)
                Else
                    MyBeam.SectionSup.TransfertFromCatalogue(MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK)
                End If
                MyBeam.SectionInf.Gamme = "IPE"
                MyBeam.SectionInf.Etiquette = "IPE 330"
                If OptionsDataBase.lNewBase Then
                    MyBeam.SectionInf.TransfertFromNewBase(FileACB.SectionsNew, MyBeam.SectionInf.Gamme, MyBeam.SectionInf.Etiquette, lImportOK2)
                Else
                    MyBeam.SectionInf.TransfertFromCatalogue(MyBeam.SectionInf.Gamme, MyBeam.SectionInf.Etiquette, lImportOK)
                End If

                MyBeam.PorteeH = 6.5
                MyBeam.HauteurExt = 0.5
                MyBeam.HauteurOri = 0.5
                MyBeam.Diametre = 0.4
                MyBeam.Espacement = 0.55
                MyBeam.HMembInfOri = MyBeam.HauteurOri / 2
                MyBeam.HMembInfExt = MyBeam.HauteurExt / 2
                MyBeam.HMembSupOri = MyBeam.HMembInfOri
                MyBeam.HMembSupExt = MyBeam.HMembInfExt
                ' Curved template: the grade is set on the old-style Acier object of both
                ' sections.
                MyBeam.SectionSup.Acier.Nuance = "S460"
                MyBeam.SectionInf.Acier.Nuance = "S460"

                nCell = CInt(Math.Floor(MyBeam.PorteeH / MyBeam.Espacement))
                MyBeam.Ouvertures.Clear()
                ' The radius is 28, or 8 for the symbolic view. The openings are then laid out
                ' along the arc rather than along the chord.
                MyBeam.RayCourbe = 28.0
                If lSymbolic Then MyBeam.RayCourbe = 8.0

                '*** Calcul de X dans le repère local tel que les ouvertures sont 
                'x = i-n/2 puis x = x*Espacement

                Dx = MyBeam.Espacement / MyBeam.RayCourbe

                ' Dx = Espacement / RayCourbe, and positions are centred on zero. For example,
                ' 0.55/28 ≈ 0.01964 with 11 cells gives x = (i − 6)·Dx, from −0.0982 to +0.0982
                ' with 0 at the middle cell.
                For i = 1 To nCell
                    x = -nCell * Dx / 2 + (i - 0.5) * Dx
                    MyBeam.AjouterOuverture(MyBeam.Diametre, x)
                Next
                MyBeam.MaintienLateral.InitialiseMaintiens(MyBeam.PorteeH, MyBeam.AnglePoutreCourbe, MyBeam.Type = 4)

                MyBeam.lSymetric = True

                ' Run after the openings and radius are set, since it reads the finished curved
                ' geometry; a new-database beam runs it again once its steels are set, below.
                MyBeam.MAJ_RayonMinimalCourbure()

            Case 5

                If lSmartBeam Then
                    MyBeam.SectionSup.Gamme = "IPE"
                    MyBeam.SectionSup.Etiquette = "IPE 600"
                    If OptionsDataBase.lNewBase Then
                        MyBeam.SectionSup.TransfertFromNewBase(FileACB.SectionsNew, MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK1)
                    Else
                        MyBeam.SectionSup.TransfertFromCatalogue(MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK)
                    End If
                    MyBeam.Diametre = MyBeam.SectionSup.DiametreMaxiSmartBeam() * 4 / 5
                    MyBeam.Espacement = MyBeam.Diametre * 1.25    'ancien 1.15
                    MyBeam.HauteurOri = MyBeam.SectionSup.Ht
                    MyBeam.HauteurExt = MyBeam.SectionSup.Ht
                    MyBeam.SectionInf.TransfertFrom(MyBeam.SectionSup)
                Else
                    MyBeam.SectionSup.Gamme = "IPE"
                    MyBeam.SectionSup.Etiquette = "IPE 330"
                    If OptionsDataBase.lNewBase Then
                        MyBeam.SectionSup.TransfertFromNewBase(FileACB.SectionsNew, MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK1)
                    Else
                        MyBeam.SectionSup.TransfertFromCatalogue(MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK)
                    End If
                    MyBeam.SectionInf.Gamme = "IPE"
                    MyBeam.SectionInf.Etiquette = "IPE 330"
                    If OptionsDataBase.lNewBase Then
                        MyBeam.SectionInf.TransfertFromNewBase(FileACB.SectionsNew, MyBeam.SectionInf.Gamme, MyBeam.SectionInf.Etiquette, lImportOK2)
                    Else
                        MyBeam.SectionInf.TransfertFromCatalogue(MyBeam.SectionInf.Gamme, MyBeam.SectionInf.Etiquette, lImportOK)
                    End If
                    MyBeam.Diametre = 0.4
                    MyBeam.Espacement = 0.55
                    MyBeam.HauteurExt = 0.5
                    MyBeam.HauteurOri = 0.5
                End If


                MyBeam.HMembInfOri = MyBeam.HauteurOri / 2
                MyBeam.HMembInfExt = MyBeam.HauteurExt / 2
                MyBeam.HMembSupOri = MyBeam.HMembInfOri
                MyBeam.HMembSupExt = MyBeam.HMembInfExt

                ' The span is set after the profile branch and before the cell count. Both
                ' SmartBeam and fixed layouts then use 6.5.
                MyBeam.PorteeH = 6.5
                nCell = CInt(Math.Floor(MyBeam.PorteeH / MyBeam.Espacement))
                MyBeam.Ouvertures.Clear()
                For i = 1 To nCell
                    MyBeam.AjouterOuverture(MyBeam.Diametre, (MyBeam.PorteeH - MyBeam.Espacement * nCell) / 2 + (i - 0.5) * MyBeam.Espacement)
                Next
                MyBeam.MaintienLateral.InitialiseMaintiens(MyBeam.PorteeH, MyBeam.AnglePoutreCourbe, MyBeam.Type = 4)

                MyBeam.Dalle.Epaisseur = 0.12!
                MyBeam.Dalle.InitialiseZones(1, MyBeam.PorteeH)
                MyBeam.Dalle.ZonEspacement(0) = 0.2!
                MyBeam.Dalle.ZonEspacement(1) = 0.2!
                MyBeam.Dalle.ZonEspacement(2) = 0.2!
                MyBeam.Dalle.ZonNbRows(0) = 1
                MyBeam.Dalle.ZonNbRows(1) = 1
                MyBeam.Dalle.ZonNbRows(2) = 1
                MyBeam.Dalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.GoujonSoude
                MyBeam.Dalle.Connecteur.Etiquette = ""
                MyBeam.Dalle.Bac.lCustom = False
                InitialiseBacDefaut(MyBeam.Dalle)

        End Select

        ' Self-weight is recomputed once the sections and openings of the template are final.
        MyBeam.MAJ_PoidsPropre()

        ' This block tests the beam's own lNewBase flag, not OptionsDataBase.lNewBase used in the
        ' cases above. It reloads both sections from the new section file.
        If MyBeam.lNewBase Then
            MyBeam.SectionSup.TransfertFromNewBase(FileACB.SectionsNew, MyBeam.SectionSup.Gamme, MyBeam.SectionSup.Etiquette, lImportOK1)
            MyBeam.SectionInf.TransfertFromNewBase(FileACB.SectionsNew, MyBeam.SectionInf.Gamme, MyBeam.SectionInf.Etiquette, lImportOK2)
        End If

        If MyBeam.lNewBase Then
            MyBeam.SectionSup.AssocieAcierCompatible(FileACB.SteelsNew, FileACB.SectionsNew, lImportOK1)
            ' When no compatible steel is found for a section, its new-base steel is given fy 235
            ' and fu 400.
            If Not lImportOK1 Then MyBeam.SectionSup.AcierNew.ImposeFyFu(235, 400)
            MyBeam.SectionInf.AssocieAcierCompatible(FileACB.SteelsNew, FileACB.SectionsNew, lImportOK2)
            If Not lImportOK2 Then MyBeam.SectionInf.AcierNew.ImposeFyFu(235, 400)
            ' The minimum radius of a curved beam reads the fy of these steels.
            MyBeam.MAJ_RayonMinimalCourbure()
        End If
    End Sub

    ''' <summary>
    ''' Routine de mise à jour de la hauteur des membrures de poutre à hauteur variable
    ''' </summary>
    Public Sub MiseAJour_HMembrurePoutreHauteurVariable(ByRef MyBeam As Cls_Beam)
        ' Splits each end height into lower and upper chord heights so that the sloped flange
        ' stays consistent with the chosen orientation. Only types 2 and 3 are handled.
        Dim Pente, Alpha, CosAlpha As Double

        Select Case MyBeam.Type
            Case 2
                ' Type 2 slopes over the whole span. Type 3 slopes over half the span, because it
                ' rises towards mid-span.
                Pente = (MyBeam.HauteurExt - MyBeam.HauteurOri) / MyBeam.PorteeH
                Alpha = Math.Atan(Pente)
                CosAlpha = Math.Cos(Alpha)
                Select Case MyBeam.ConfigurationHV
                    Case Cls_Beam.Enu_ConfigurationHVariable.AxeNeutreHorinzontal
                        ' With a horizontal neutral axis, only the lower chords are written. The
                        ' upper chord heights keep their previous values.
                        MyBeam.HMembInfOri = MyBeam.HauteurOri / 2
                        MyBeam.HMembInfExt = MyBeam.HauteurExt / 2
                    Case Cls_Beam.Enu_ConfigurationHVariable.SemelleInfHorizontale
                        ' H/(1 + 1/cos α) makes the lower chord cos α times the upper one. For
                        ' example, H 0.75 and a slope of −0.025 give 0.3749 below and 0.3751
                        ' above.
                        MyBeam.HMembInfOri = MyBeam.HauteurOri / (1 + 1 / CosAlpha)
                        MyBeam.HMembSupOri = MyBeam.HauteurOri - MyBeam.HMembInfOri
                        MyBeam.HMembInfExt = MyBeam.HauteurExt / (1 + 1 / CosAlpha)
                        MyBeam.HMembSupExt = MyBeam.HauteurExt - MyBeam.HMembInfExt
                    Case Cls_Beam.Enu_ConfigurationHVariable.SemelleSupHorizontale
                        ' The extra division by cos α reverses the ratio: the upper chord becomes
                        ' cos α times the lower one.
                        MyBeam.HMembInfOri = MyBeam.HauteurOri / (1 + 1 / CosAlpha) / CosAlpha
                        MyBeam.HMembSupOri = MyBeam.HauteurOri - MyBeam.HMembInfOri
                        MyBeam.HMembInfExt = MyBeam.HauteurExt / (1 + 1 / CosAlpha) / CosAlpha
                        MyBeam.HMembSupExt = MyBeam.HauteurExt - MyBeam.HMembInfExt
                End Select

            Case 3
                ' Type 3 always uses the horizontal-lower-flange split, without reading
                ' ConfigurationHV.
                Pente = (MyBeam.HauteurExt - MyBeam.HauteurOri) / (MyBeam.PorteeH / 2)
                Alpha = Math.Atan(Pente)
                CosAlpha = Math.Cos(Alpha)
                MyBeam.HMembInfOri = MyBeam.HauteurOri / (1 + 1 / CosAlpha)
                MyBeam.HMembSupOri = MyBeam.HauteurOri - MyBeam.HMembInfOri
                MyBeam.HMembInfExt = MyBeam.HauteurExt / (1 + 1 / CosAlpha)
                MyBeam.HMembSupExt = MyBeam.HauteurExt - MyBeam.HMembInfExt
        End Select
    End Sub
    ''' <summary>
    ''' calcul de la masse d'une poutre
    ''' </summary>
    ''' <returns>Masse de la poutre</returns>
    Public Function MassePoutre(ByVal TypeB As Short, ByVal Longueur As Double, ByVal Diametre As Double, ByVal nbOuv As Integer, ByVal Entraxe As Double, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal HtGauche As Double, ByVal HtDroite As Double, ByVal HmInfG As Double, ByVal HmInfD As Double, ByVal RhoAcier As Double) As Double
        ' Only TypeB 1 is computed: two tees over the full length minus the openings. Any other
        ' type returns 0.
        Dim AireT As Double
        Dim Volume As Double
        Dim Rayon2 As Single
        Dim Masse As Double = 0

        Select Case TypeB
            Case 1
                ' Each tee's area comes from its section at the chord height measured from the
                ' left end.
                AireT = SectionSup.AireSectionTe(HtGauche - HmInfG) + SectionInf.AireSectionTe(HmInfG)
                Volume = AireT * Longueur    'cumul par tranche
                Masse = Volume * RhoAcier
                ' Rayon2 is one hole's steel volume: the disc area times the mean web thickness.
                ' For example, D 0.4 and Tw 0.0075 give about 9.42e-4, which with RhoAcier 7850
                ' removes about 7.4 per opening.
                Rayon2 = Math.PI * ((Diametre / 2) ^ 2) * (SectionSup.Tw + SectionInf.Tw) / 2
                Masse = Masse - nbOuv * Rayon2 * RhoAcier

        End Select
        Return Masse

    End Function

    ''' <summary>
    ''' Copies from tabPoutres(iPoutreEnCours) only the type, orientation, slope, span, section
    ''' dimensions, heights, lower chords and openings. Spacing, upper chords, slab, loads and steel
    ''' stay as they were on MyBeam.
    ''' </summary>
    Public Sub CopiePoutreEnCours(ByRef MyBeam As Cls_Beam)
        MyBeam.Type = tabPoutres(iPoutreEnCours).Type
        MyBeam.ConfigurationHV = tabPoutres(iPoutreEnCours).ConfigurationHV
        MyBeam.Pente = tabPoutres(iPoutreEnCours).Pente

        MyBeam.PorteeH = tabPoutres(iPoutreEnCours).PorteeH

        MyBeam.SectionSup.Ht = tabPoutres(iPoutreEnCours).SectionSup.Ht
        MyBeam.SectionSup.Tf = tabPoutres(iPoutreEnCours).SectionSup.Tf
        MyBeam.SectionSup.Tw = tabPoutres(iPoutreEnCours).SectionSup.Tw
        MyBeam.SectionSup.Rc = tabPoutres(iPoutreEnCours).SectionSup.Rc
        MyBeam.SectionSup.Bf = tabPoutres(iPoutreEnCours).SectionSup.Bf

        MyBeam.SectionInf.Ht = tabPoutres(iPoutreEnCours).SectionInf.Ht
        MyBeam.SectionInf.Tf = tabPoutres(iPoutreEnCours).SectionInf.Tf
        MyBeam.SectionInf.Tw = tabPoutres(iPoutreEnCours).SectionInf.Tw
        MyBeam.SectionInf.Rc = tabPoutres(iPoutreEnCours).SectionInf.Rc
        MyBeam.SectionInf.Bf = tabPoutres(iPoutreEnCours).SectionInf.Bf

        MyBeam.Diametre = tabPoutres(iPoutreEnCours).Diametre
        MyBeam.HauteurExt = tabPoutres(iPoutreEnCours).HauteurExt
        MyBeam.HauteurOri = tabPoutres(iPoutreEnCours).HauteurOri
        MyBeam.HMembInfExt = tabPoutres(iPoutreEnCours).HMembInfExt
        MyBeam.HMembInfOri = tabPoutres(iPoutreEnCours).HMembInfOri

        Dim i As Integer
        ' Each AjouterOuverture call must add exactly one opening at the end of the emptied list,
        ' because the properties that follow are written through the same index i.
        MyBeam.Ouvertures.Clear()
        For i = 0 To tabPoutres(iPoutreEnCours).Ouvertures.Count - 1
            MyBeam.AjouterOuverture(tabPoutres(iPoutreEnCours).Ouvertures(i).Diametre, tabPoutres(iPoutreEnCours).Ouvertures(i).xPos)
            MyBeam.Ouvertures(i).Remplissage = tabPoutres(iPoutreEnCours).Ouvertures(i).Remplissage
            MyBeam.Ouvertures(i).Shape = tabPoutres(iPoutreEnCours).Ouvertures(i).Shape
            MyBeam.Ouvertures(i).tRing = tabPoutres(iPoutreEnCours).Ouvertures(i).tRing
            MyBeam.Ouvertures(i).bRing = tabPoutres(iPoutreEnCours).Ouvertures(i).bRing
            MyBeam.Ouvertures(i).Entraxe = tabPoutres(iPoutreEnCours).Ouvertures(i).Entraxe
        Next
    End Sub

    ''' <summary>
    ''' Cellular height from the two tee heights plus a quarter of each cut chord. For example, both
    ''' heights 0.33, D 0.4, wMontant 0.15 and no cuts give 0.33 + 0.5·√0.1375 ≈ 0.5154. A web post
    ''' wider than D − 2·cut makes the root NaN.
    ''' </summary>
    Public Function HauteurPoutreCellulaire(ByVal htSup As Double, ByVal htInf As Double, ByVal Diametre As Double, ByVal wMontant As Double, ByVal CutTraitSup As Double, ByVal CutTraitInf As Double) As Double
        'cf 7.2.4 / 7.2.4.8
        HauteurPoutreCellulaire = (htSup + htInf) / 2 + 0.25 * Math.Sqrt((Diametre - 2 * CutTraitSup) ^ 2 - wMontant ^ 2) + 0.25 * Math.Sqrt((Diametre - 2 * CutTraitInf) ^ 2 - wMontant ^ 2)
    End Function

    ''' <summary>
    ''' Narrows the diameter range so that the cellular height over diameter stays within the
    ''' LimitesACB ratios. An upper diameter that already satisfies the minimum ratio is kept as it
    ''' is.
    ''' </summary>
    Public Sub ExtremaCritereSept(ByVal htSup As Double, ByVal htInf As Double, ByVal DiaBS As Double, ByVal DiaBI As Double, ByRef DiaMax As Double, ByRef DiaMin As Double)
        Dim A, B, C, WMontMini As Double
        Dim HaG As Double

        ' The minimum post width is the larger of (ALPHAMINI − 1)·DiaBS and WMONTANTMINI.
        WMontMini = Math.Max((ALPHAMINI - 1) * DiaBS, WMONTANTMINI)
        '*** Valeur de la hauteur pour diamètre supérieur
        HaG = HauteurPoutreCellulaire(htSup, htInf, DiaBS, WMontMini, DecoupeB, DecoupeB)
        If HaG / DiaBS < LimitesACB.ValCrit7HtsurA0MINI Then
            '*** Cas ou il est nécessaire de chercher des diamètres plus faibles
            B = DiaBS
            A = DiaBI
            ' Bisection between DiaBI and DiaBS, until the bracket is narrower than 0.0001. A
            ' midpoint that breaks the minimum ratio becomes the new upper end.
            Do While B - A > 0.0001
                C = (B + A) / 2
                ' The web post width is recomputed from DiaBS on every pass, not from the trial
                ' diameter C.
                WMontMini = Math.Max((ALPHAMINI - 1) * DiaBS, WMONTANTMINI)
                HaG = HauteurPoutreCellulaire(htSup, htInf, C, WMontMini, DecoupeB, DecoupeB)
                If HaG / C < LimitesACB.ValCrit7HtsurA0MINI Then
                    B = C
                Else
                    A = C
                End If
            Loop
            ' The last midpoint is returned, which may sit just on either side of the limit within
            ' 0.0001.
            DiaMax = C
        Else
            DiaMax = DiaBS
        End If

        ' The lower bound is the larger of DiaBI and the sum of the two section heights divided by
        ' twice the maximum ratio. For example, a ratio of 1.5 and two 0.33 sections give 0.66/3 =
        ' 0.22.
        DiaMin = Math.Max(DiaBI, (htSup + htInf) / (2 * LimitesACB.ValCrit7HtsurA0MAXI))

    End Sub

    Public Sub DiametresEnveloppes(ByVal MyBeam As Cls_Beam, ByRef DiaMax As Double, ByRef DiaMin As Double)
        '*** Ajouter ici les mises à jour des limites de diamètres en lien avec 
        'Option de variation max de hauteur H max / H min <= A0
        DiaMax = MyBeam.SectionSup.DiametreMax(tabPoutres(iPoutreEnCours).Type, ALPHAMINI)
        ' The type used for the limits comes from tabPoutres(iPoutreEnCours), not from MyBeam. The
        ' minimum diameter comes from the lower section only.
        DiaMin = MyBeam.SectionInf.DiametreMin(tabPoutres(iPoutreEnCours).Type, ALPHAMINI)

        ' The maximum is the smaller of what each section allows.
        DiaMax = Math.Min(DiaMax, MyBeam.SectionInf.DiametreMax(tabPoutres(iPoutreEnCours).Type, ALPHAMINI))

        If LimitesACB.lCritere_Ht_Sur_A0 Then
            ' DiaMax and DiaMin are passed both as values and as outputs. VB copies the ByVal
            ' arguments at the call, so the bisection starts from the bounds computed above.
            ExtremaCritereSept(MyBeam.SectionSup.Ht, MyBeam.SectionInf.Ht, DiaMax, DiaMin, DiaMax, DiaMin)
        End If
    End Sub
    ''' <summary>
    ''' Tries the localized word plus 1, 2, 3 and so on until the candidate matches no BeamID,
    ''' ignoring case and surrounding spaces. For example, with "Beam 1" and "beam 2" present it
    ''' returns "Beam 3". With no beams it returns "… 1".
    ''' </summary>
    Public Function GetTitleForNewBeam() As String
        Dim iBeam, i As Integer
        Dim lCont1, lCont2 As Boolean

        GetTitleForNewBeam = ""
        iBeam = 1
        lCont1 = False
        Do While Not lCont1
            GetTitleForNewBeam = BlocCourant("BEAM") & " " & iBeam.ToString
            i = -1
            lCont2 = False
            ' The inner loop stops at the first match. The outer loop then tries the next number.
            Do While i < tabPoutres.Count - 1 And Not lCont2
                i = i + 1
                lCont2 = GetTitleForNewBeam.ToUpper = tabPoutres(i).BeamID.ToUpper.Trim
            Loop
            lCont1 = Not lCont2
            iBeam = iBeam + 1
        Loop
    End Function
    ''' <summary>
    ''' Mise à jour des libellés de chargements dans les langues différentes du bureau d'étude (mise en route ACB)
    ''' </summary>
    Public Sub MAJLanguesPoutresEnCours()
        Dim MyBeam As Cls_Beam

        ' Applies the current language to every open beam's load titles.
        For Each MyBeam In tabPoutres
            MAJLanguesPoutre(MyBeam)
        Next

    End Sub
    ''' <summary>
    ''' Mise à jour des libellés de chargements dans les langues différentes du bureau d'étude (changement de projet)
    ''' </summary>
    Public Sub MAJLanguesPoutre(ByVal MyBeam As Cls_Beam)
        Dim nCharges As Integer

        ' The permanent load title is always replaced. Live loads 1 and 2 keep any title the user
        ' typed, so at least three loadings are expected.
        MyBeam.Chargements(0).Titre = BlocCourant("PERMANENTL")
        If Not MyBeam.Chargements(1).lTitreUser Then _
            MyBeam.Chargements(1).Titre = BlocCourant("LIVELOAD") & " 1"
        If Not MyBeam.Chargements(2).lTitreUser Then _
            MyBeam.Chargements(2).Titre = BlocCourant("LIVELOAD") & " 2"

        nCharges = MyBeam.Chargements.Count
        ' Index 3 is retitled only when there are exactly four loadings, and index 4 only when
        ' there are exactly five. With five loadings, index 3 keeps its title.
        If nCharges = 4 Then
            MyBeam.Chargements(3).Titre = BlocCourant("CONSTRUCTIONL")
        End If
        If nCharges = 5 Then
            MyBeam.Chargements(4).Titre = BlocCourant("SELFWEIGHT")
        End If

    End Sub
    'Calcul des surfaces de peinture d'une poutre
    Public Sub SurfacePeinture(ByVal MyBeam As Cls_Beam, ByRef Surface As Double, ByRef SurfaceSSup As Double)
        Dim SSemInf, SSemSup, SCintreInf, SCintreSup, SAmeInf, SAmeSup As Double
        Dim LTotSInf, LTotSSup, LgCintreInf, LgCintreSup, LgAmeInf, LgAmeSup As Double
        Dim Angle, kCintre, AlphaInf, AlphaAxe, AlphaSup As Double
        Dim LgRing, TwAverage, Length, Height As Double
        Dim Portee As Double
        Dim LId As Integer

        ' Surface adds the outer faces of both tees, fillets and webs, then adjusts for each
        ' opening. SurfaceSSup is the top face of the upper flange alone. Types not listed get
        ' only the opening terms.
        Portee = MyBeam.PorteeH
        Surface = 0 : SurfaceSSup = 0

        Select Case MyBeam.Type
            Case 1, 5, 8, 9   'poutre droite
                '*** Semelle Inférieure
                LTotSInf = 2 * (MyBeam.SectionInf.Bf + MyBeam.SectionInf.Tf) - 2 * MyBeam.SectionInf.Rc - MyBeam.SectionInf.Tw
                ' The flange outline excludes the web thickness and the two fillet lengths. For
                ' example, Bf 0.16, Tf 0.0115, Rc 0.018 and Tw 0.0075 give 0.343 − 0.036 − 0.0075
                ' = 0.2995 per unit length.
                SSemInf = LTotSInf * Portee

                '*** Semelle Supérieure
                LTotSSup = 2 * (MyBeam.SectionSup.Bf + MyBeam.SectionSup.Tf) - 2 * MyBeam.SectionSup.Rc - MyBeam.SectionSup.Tw
                SSemSup = LTotSSup * Portee
                ' Only the flange width counts here: the top face of the upper flange.
                SurfaceSSup = MyBeam.SectionSup.Bf * Portee

                '*** Semelle Cintre Inférieure
                LgCintreInf = Math.PI * MyBeam.SectionInf.Rc
                ' The two quarter-circle fillets of one tee together measure π·Rc.
                SCintreInf = LgCintreInf * Portee

                '*** Semelle Cintre Supérieure
                LgCintreSup = Math.PI * MyBeam.SectionSup.Rc
                SCintreSup = LgCintreSup * Portee

                '*** Ame (2 fois)
                LgAmeInf = 2 * (MyBeam.HMembInfOri - MyBeam.SectionInf.Tf - MyBeam.SectionInf.Rc)   '2 ameInf
                ' Each web height excludes the flange and the fillet, and is doubled for the two
                ' faces.
                SAmeInf = LgAmeInf * Portee  '2 ame Inf
                LgAmeSup = 2 * (MyBeam.HMembSupOri - MyBeam.SectionSup.Tf - MyBeam.SectionSup.Rc)
                SAmeSup = LgAmeSup * Portee  '2 ames Sup
                '*** Total
                Surface = SSemInf + SCintreInf + SAmeInf + SAmeSup + SCintreSup + SSemSup

            Case 4  '3 ouv Angle

                Angle = MyBeam.AnglePoutreCourbe
                ' kCintre offsets the fillet strip's radius by a fixed multiple of Rc on the
                ' curved beam.
                kCintre = 0.22336793894575213

                '*** Semelle Inférieure
                LTotSInf = 2 * (MyBeam.SectionInf.Bf + MyBeam.SectionInf.Tf) - 2 * MyBeam.SectionInf.Rc - MyBeam.SectionInf.Tw
                ' On the curved beam, each strip's length is the angle times its own radius. The
                ' lower flange sits inside the radius and the upper flange outside it.
                SSemInf = LTotSInf * Angle * (MyBeam.RayCourbe - MyBeam.HMembInfOri + MyBeam.SectionInf.Tf / 2)

                '*** Semelle Supérieure
                LTotSSup = 2 * (MyBeam.SectionSup.Bf + MyBeam.SectionSup.Tf) - 2 * MyBeam.SectionSup.Rc - MyBeam.SectionSup.Tw
                SSemSup = LTotSSup * Angle * (MyBeam.RayCourbe + MyBeam.HMembSupOri - MyBeam.SectionSup.Tf / 2)
                ' The top face is taken at the full upper chord height from the radius.
                SurfaceSSup = MyBeam.SectionSup.Bf * Angle * (MyBeam.RayCourbe + MyBeam.HMembSupOri)

                '*** Semelle Cintre Inférieure
                LgCintreInf = Math.PI * MyBeam.SectionInf.Rc
                SCintreInf = LgCintreInf * Angle * (MyBeam.RayCourbe - MyBeam.HMembInfOri + MyBeam.SectionInf.Tf + kCintre * MyBeam.SectionInf.Rc)

                '*** Semelle Cintre Supérieure
                LgCintreSup = Math.PI * MyBeam.SectionSup.Rc
                SCintreSup = LgCintreSup * Angle * (MyBeam.RayCourbe + MyBeam.HMembSupOri - MyBeam.SectionSup.Tf - kCintre * MyBeam.SectionSup.Rc)

                '*** Ame Inférieure 
                LgAmeInf = 2 * (MyBeam.HMembInfOri - MyBeam.SectionInf.Tf - MyBeam.SectionInf.Rc)   '2 ameInf
                SAmeInf = LgAmeInf * Angle * (MyBeam.RayCourbe - (MyBeam.HMembInfOri - MyBeam.SectionInf.Tf - MyBeam.SectionInf.Rc) / 2)

                '*** Ame Supérieure 
                LgAmeSup = 2 * (MyBeam.HMembSupOri - MyBeam.SectionSup.Tf - MyBeam.SectionSup.Rc)
                SAmeSup = LgAmeSup * Angle * (MyBeam.RayCourbe + (MyBeam.HMembSupOri - MyBeam.SectionSup.Tf - MyBeam.SectionSup.Rc) / 2)

                Surface = SSemInf + SCintreInf + SAmeInf + SAmeSup + SCintreSup + SSemSup

            Case 2, 3   '3 ouvertures hauteur variable

                AlphaInf = MyBeam.AlphaSemelleInf
                AlphaAxe = MyBeam.AlphaAxeNeutre
                AlphaSup = MyBeam.AlphaSemelleSup

                '*** Semelle Inférieure
                LTotSInf = 2 * (MyBeam.SectionInf.Bf + MyBeam.SectionInf.Tf) - 2 * MyBeam.SectionInf.Rc - MyBeam.SectionInf.Tw
                ' On sloped beams, lengths are divided by the cosine of each part's own slope: the
                ' lower flange, the upper flange and the neutral axis for the webs.
                SSemInf = LTotSInf * Portee / Math.Cos(AlphaInf)

                '*** Semelle Supérieure
                LTotSSup = 2 * (MyBeam.SectionSup.Bf + MyBeam.SectionSup.Tf) - 2 * MyBeam.SectionSup.Rc - MyBeam.SectionSup.Tw
                SSemSup = LTotSSup * Portee / Math.Cos(AlphaSup)
                SurfaceSSup = MyBeam.SectionSup.Bf * Portee / Math.Cos(AlphaSup)

                '*** Semelle Cintre Inférieure
                LgCintreInf = Math.PI * MyBeam.SectionInf.Rc
                SCintreInf = LgCintreInf * Portee / Math.Cos(AlphaInf)

                '*** Semelle Cintre Supérieure
                LgCintreSup = Math.PI * MyBeam.SectionSup.Rc
                SCintreSup = LgCintreSup * Portee / Math.Cos(AlphaSup)

                '*** Ame (2 fois)
                LgAmeInf = MyBeam.HMembInfOri + MyBeam.HMembInfExt - 2 * MyBeam.SectionInf.Tf - 2 * MyBeam.SectionInf.Rc
                ' HMembInfOri + HMembInfExt minus twice the flange and fillet equals twice the
                ' mean web height. It covers both faces over a web that tapers.
                SAmeInf = LgAmeInf * Portee / Math.Cos(AlphaAxe)  '2 ame Inf
                LgAmeSup = MyBeam.HMembSupOri + MyBeam.HMembSupExt - 2 * MyBeam.SectionSup.Tf - 2 * MyBeam.SectionSup.Rc
                SAmeSup = LgAmeSup * Portee / Math.Cos(AlphaAxe)  '2 ames Sup
                '*** Total
                Surface = SSemInf + SCintreInf + SAmeInf + SAmeSup + SCintreSup + SSemSup

        End Select

        ' Opening rims use the mean web thickness of the two sections.
        TwAverage = (MyBeam.SectionInf.Tw + MyBeam.SectionSup.Tw) / 2

        For LId = 0 To MyBeam.Ouvertures.Count - 1
            Select Case MyBeam.Ouvertures(LId).Shape
                Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                    Select Case MyBeam.Ouvertures(LId).Remplissage
                        Case Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
                            ' An open cell adds 2π·D·TwAverage of rim and removes the two disc
                            ' faces 2π(D/2)². Closed cells change nothing.
                            Surface = Surface + (2 * Math.PI * TwAverage * MyBeam.Ouvertures(LId).Diametre - 2 * Math.PI * ((MyBeam.Ouvertures(LId).Diametre / 2) ^ 2))
                        Case Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
                            '*** Ligne horizontale + arcs de Raidisseur + Ligne de Raidissement
                            LgRing = Math.PI * MyBeam.Ouvertures(LId).Diametre * (MyBeam.RingWidth - TwAverage) + _
                                (Math.PI / 2) * (2 * MyBeam.Ouvertures(LId).Diametre - MyBeam.RingEp) * MyBeam.RingEp + _
                                Math.PI * (MyBeam.Ouvertures(LId).Diametre - 2 * MyBeam.RingEp) * MyBeam.RingWidth
                            ' A stiffened cell adds the ring strip terms and removes the discs of
                            ' diameter D − 2·RingEp.
                            Surface = Surface + (LgRing - (2 * Math.PI * (MyBeam.Ouvertures(LId).Diametre - 2 * MyBeam.RingEp) ^ 2) / 4)
                    End Select

                Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                    Height = MyBeam.Ouvertures(LId).Hauteur
                    Length = MyBeam.Ouvertures(LId).Largeur

                    ' A rectangle adds its perimeter times the upper web thickness and removes
                    ' both faces of H × L.
                    Surface = Surface + (2 * (Height + Length) * MyBeam.SectionSup.Tw - 2 * Height * Length)

            End Select
        Next

    End Sub

    ''' <summary>
    ''' True only when geometry and steel match. For user sections the dimensions are compared
    ''' within 1e-5; for catalogue sections the range and label are compared. A user section never
    ''' matches a catalogue one.
    ''' </summary>
    Public Function SontProfilsIndentiques(ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal lNewBase As Boolean) As Boolean
        Dim eps As Double
        Dim lIdentiques As Boolean

        eps = 0.00001
        '*** Comparaison de l'identité de sections 1 et 2 (cf TestConcordanceSectionsPoutre)
        If SectionSup.lUser Then
            If SectionInf.lUser Then
                lIdentiques = Math.Abs(SectionSup.Ht - SectionInf.Ht) < eps And Math.Abs(SectionSup.Bf - SectionInf.Bf) < eps And _
                Math.Abs(SectionSup.Tf - SectionInf.Tf) < eps _
                And Math.Abs(SectionSup.Tw - SectionInf.Tw) < eps And Math.Abs(SectionSup.Rc - SectionInf.Rc) < eps
            Else
                lIdentiques = False
            End If
        ElseIf SectionInf.lUser Then
            lIdentiques = False
        Else    'Comparaison des fichiers catalogue (rapide, cohérente avec les calculs ACB)
            ' For catalogue profiles, equal Gamme and Etiquette is enough, without comparing
            ' dimensions.
            lIdentiques = SectionSup.Gamme = SectionInf.Gamme And SectionSup.Etiquette = SectionInf.Etiquette
        End If

        'Identité de l'acier nominal si profil identique
        If lIdentiques Then
            ' Steel is compared only when the profiles match. The lNewBase argument chooses
            ' between AcierNew and Acier.
            If lNewBase Then
                If SectionSup.AcierNew.lUser Then
                    If SectionInf.AcierNew.lUser Then
                        ' With imposed steel on both sides, only the imposed fy is compared, and
                        ' exactly.
                        lIdentiques = SectionSup.AcierNew.FyImpose = SectionInf.AcierNew.FyImpose
                    Else
                        lIdentiques = False
                    End If
                ElseIf SectionInf.AcierNew.lUser Then
                    lIdentiques = False
                Else
                    ' Catalogue steels must share grade, quality and Reduction.
                    lIdentiques = SectionSup.AcierNew.Nuance = SectionInf.AcierNew.Nuance And SectionSup.AcierNew.Qualite = SectionInf.AcierNew.Qualite And _
                    SectionSup.AcierNew.Reduction = SectionInf.AcierNew.Reduction
                End If
            Else
                If SectionSup.Acier.lFyImpose Then
                    If SectionInf.Acier.lFyImpose Then
                        lIdentiques = SectionSup.Acier.Fy = SectionInf.Acier.Fy
                    Else
                        lIdentiques = False
                    End If
                ElseIf SectionInf.Acier.lFyImpose Then
                    lIdentiques = False
                Else
                    lIdentiques = SectionSup.Acier.Nuance = SectionInf.Acier.Nuance
                End If
            End If
        End If
        Return lIdentiques
    End Function

    ''' <summary>
    ''' User steels match when their imposed fy differ by at most 0.01. Catalogue steels must share
    ''' grade, quality and product norm. A user steel never matches a catalogue one.
    ''' </summary>
    Public Function AciersIdentiques(ByVal Acier1 As Cls_SteelNew, ByVal Acier2 As Cls_SteelNew) As Boolean
        Dim lOk As Boolean
        Dim EpsFy As Single

        lOk = True
        EpsFy = 0.01
        If Acier1.lUser Then
            If Not Acier2.lUser Then
                lOk = False
            ElseIf Math.Abs(Acier1.FyImpose - Acier2.FyImpose) > EpsFy Then
                lOk = False
            End If
        ElseIf Acier2.lUser Then
            lOk = False
        ElseIf Acier1.Nuance = Acier2.Nuance Then
            If Acier1.Qualite = Acier2.Qualite Then
                If Not Acier1.NormeProduit = Acier2.NormeProduit Then lOk = False
            Else
                lOk = False
            End If
        Else
            lOk = False
        End If
        Return lOk
    End Function

    ''' <summary>
    ''' Old-style steels: imposed fy within 0.01, or the same grade with the same lHiStar flag (Xor
    ''' detects a difference).
    ''' </summary>
    Public Function AciersIdentiques(ByVal Acier1 As Cls_Acier, ByVal Acier2 As Cls_Acier) As Boolean
        Dim lOk As Boolean = True
        Dim EpsFy As Single

        EpsFy = 0.01
        If Acier1.lFyImpose Then
            If Not Acier2.lFyImpose Then
                lOk = False
            ElseIf Math.Abs(Acier1.Fy - Acier2.Fy) > EpsFy Then
                lOk = False
            End If
        ElseIf Acier2.lFyImpose Then
            lOk = False
        ElseIf Acier1.Nuance = Acier2.Nuance Then
            If Acier1.lHiStar Xor Acier2.lHiStar Then lOk = False
        Else
            lOk = False
        End If

        Return lOk
    End Function

    ''' <summary>
    ''' Always switches the slab to the deck type. If the deck list is empty, the deck is only
    ''' marked as not from the database and no geometry is copied.
    ''' </summary>
    Public Sub InitialiseBacDefaut(ByRef MyDalle As cls_Dalle)
        Dim iBac As Integer
        Dim lTrouve As Boolean
        Dim ListeBac As New List(Of Cls_Bac)

        MyDalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac
        GetDataBaseBacs(ListeBac)

        If ListeBac.Count = 0 Then
            MyDalle.Bac.lBase = False
        Else
            MyDalle.Bac.lBase = True

            'Recherche du bac dans la base
            iBac = -1 : lTrouve = False
            Do While Not lTrouve And iBac < ListeBac.Count - 1
                iBac += 1
                ' The first deck whose trimmed, upper-cased label contains BACDEFAUT wins.
                ' Official decks are loaded before personal ones, so an official match takes
                ' precedence.
                lTrouve = ListeBac(iBac).Etiquette.Trim.ToUpper.Contains(BACDEFAUT.ToUpper.Trim)
            Loop

            'Si non trouvé
            If Not lTrouve Then iBac = 0

            ' If no label matches, index 0 is used: the first deck of the official file.
            MyDalle.Bac.TransfertGeoBac(ListeBac(iBac))
        End If
    End Sub

    ''' <summary>
    ''' Keyed by Etiquette, so an identical label in the personal file throws on Add.
    ''' </summary>
    Public Sub GetDataBaseBacs(ByVal DictBac As Dictionary(Of String, Cls_Bac))
        Dim ListeBac As New List(Of Cls_Bac)
        Dim ig As Integer

        GetDataBaseBacs(ListeBac)

        DictBac.Clear()
        For ig = 0 To ListeBac.Count - 1
            DictBac.Add(ListeBac(ig).Etiquette, ListeBac(ig))
        Next

    End Sub

    Public Sub GetDataBaseBacs(ByRef ListeBac As List(Of Cls_Bac))
        Dim lCustom As Boolean

        ' The list is rebuilt in full: official decks with lCustom False, then the personal file's
        ' decks with lCustom True, when that file exists.
        ListeBac.Clear()

        '*** Bacs Officiels : lcustom - False
        lCustom = False
        RecupereBacsFromFile(FileACB.Bacs, lCustom, ListeBac)

        '*** Bacs Perso Customer
        If My.Computer.FileSystem.FileExists(FileACB.BacsPerso) Then
            lCustom = True
            RecupereBacsFromFile(FileACB.BacsPerso, lCustom, ListeBac)
        End If
    End Sub
    ''' <summary>
    ''' The first file line is skipped. Each later line is "label,fields" with lengths in
    ''' millimetres. A line with no comma makes Substring(0, -1) throw.
    ''' </summary>
    Private Sub RecupereBacsFromFile(ByVal FileBac As String, ByVal lCustom As Boolean, ByRef ListeBac As List(Of Cls_Bac))
        Dim MyLinesOfFile As New cls_LinesOfFile(FileBac, True)
        Dim iLig, iSep As Integer
        Dim DecomposeLine() As String
        Dim nWords, i As Integer
        Dim LigneCourante, MyLabel As String
        Dim eBac, htBac, h1Bac, b1Bac, b2Bac, UserPLoad, b1MaxiDecoup, b2MaxiDecoup As Double

        Dim k As Double = 0.001  'facteur multiplicatif :longueur en mètre
        For iLig = 1 To MyLinesOfFile.LineNumber - 1
            '*** lecture de chaque ligne texte
            iSep = MyLinesOfFile.Lines(iLig).IndexOf(",")

            '***Etiquette du Bac 
            MyLabel = MyLinesOfFile.Lines(iLig).Substring(0, iSep)
            LigneCourante = MyLinesOfFile.Lines(iLig).Substring(iSep + 1)

            Call Mod_AccesFichiers.DecomposeLine(LigneCourante, MyConst.SEPARATEURS_1, DecomposeLine, nWords)

            If nWords > 0 Then
                ' The file order is b1, b2, height, thickness. The constructor below takes b1, b2,
                ' thickness, height, so the order differs between the two.
                b1Bac = TraiteReal(DecomposeLine(1)) * k
                b2Bac = TraiteReal(DecomposeLine(2)) * k
                htBac = TraiteReal(DecomposeLine(3)) * k
                eBac = TraiteReal(DecomposeLine(4)) * k
                i = 5
                ' With the new deck format, an extra height field shifts the remaining columns by
                ' one. Otherwise hrs is 0.
                If OptionsLogiciel.lNewBaseBacs Then
                    h1Bac = CDbl(TraiteReal(DecomposeLine(i))) * k
                    i = i + 1
                Else
                    h1Bac = 0
                End If

                ' The field after the geometry is scaled to metres and stored in t. The two cut
                ' limits that follow are kept unscaled.
                UserPLoad = TraiteReal(DecomposeLine(i)) * k
                b1MaxiDecoup = TraiteReal(DecomposeLine(i + 1))
                b2MaxiDecoup = TraiteReal(DecomposeLine(i + 2))

                ListeBac.Add(New Cls_Bac(MyLabel, b1Bac, b2Bac, eBac, htBac, b1MaxiDecoup, b2MaxiDecoup, lCustom))
                ListeBac(ListeBac.Count - 1).t = UserPLoad
                ListeBac(ListeBac.Count - 1).hrs = h1Bac

            End If
        Next
    End Sub

    ''' <summary>
    ''' renvoie la liste des goujons Studs et Hilti dans une collection
    ''' </summary>
    ''' <param name="ListeStud">Liste de connecteurs, false</param>
    Public Sub GetDataBaseStuds(ByRef ListeStud As List(Of Cls_Connecteur), ByVal lHilti As Boolean)
        ListeStud.Clear()

        ' lHilti selects the chemical-connector files, otherwise the headed studs. In both cases
        ' official entries come first, then the optional personal file.
        If lHilti Then
            RecupereHiltiFromFile(FileACB.Hilti, False, ListeStud)
            If My.Computer.FileSystem.FileExists(FileACB.HiltiPerso) Then
                RecupereHiltiFromFile(FileACB.HiltiPerso, True, ListeStud)
            End If
        Else
            RecupereStudsFromFile(FileACB.Studs, False, ListeStud)
            If My.Computer.FileSystem.FileExists(FileACB.StudsPerso) Then
                RecupereStudsFromFile(FileACB.StudsPerso, True, ListeStud)
            End If
        End If
    End Sub

    Private Sub RecupereHiltiFromFile(ByVal FileStud As String, ByVal lCustom As Boolean, ByRef ListeStud As List(Of Cls_Connecteur))
        Dim CleStud As String
        Dim iLig, iSep As Integer
        Dim LigneCourante As String
        Dim MyDiam As Double
        Dim lErreurLecture As Boolean = False
        Dim MyLinesOfFile As New cls_LinesOfFile(FileStud, True)
        Dim DecomposeLine() As String
        Dim nWords As Integer
        Dim HilChainPhi3, HilChainWidth4, HilChainLength5 As Double
        ' Diameter values are scaled from millimetres to metres, while the other four fields are
        ' multiplied by 1000.
        Dim k As Double = 0.001  'facteur multiplicatif :longueur en mètre
        Dim kHL As Double = 1000  'facteur multiplicatif :longueur en mm

        ' The loop runs from the second line to Lines.Count − 1. A line whose comma is missing or
        ' first (an empty label) is skipped, and a single warning naming the file is shown after
        ' the loop.
        For iLig = 1 To MyLinesOfFile.Lines.Count - 1
            '*** lecture de chaque ligne texte
            iSep = MyLinesOfFile.Lines(iLig).IndexOf(",")
            If iSep > 0 Then

                '***Etiquette du connecteur 
                CleStud = MyLinesOfFile.Lines(iLig).Substring(0, iSep)
                LigneCourante = MyLinesOfFile.Lines(iLig).Substring(iSep + 1)

                Call Mod_AccesFichiers.DecomposeLine(LigneCourante, MyConst.SEPARATEURS_1, DecomposeLine, nWords)

                '*** diamètre connecteur
                MyDiam = TraiteReal(DecomposeLine(1)) * k
                HilChainPhi3 = TraiteReal(DecomposeLine(2)) * kHL
                HilChainWidth4 = TraiteReal(DecomposeLine(3)) * kHL
                HilChainLength5 = TraiteReal(DecomposeLine(4)) * kHL
                ' The fifth field is passed straight into the constructor with the same ×1000
                ' scaling.
                ListeStud.Add(New Cls_Connecteur(CleStud, MyDiam, HilChainPhi3, HilChainWidth4, HilChainLength5, TraiteReal(DecomposeLine(5)) * kHL))
                ListeStud(ListeStud.Count - 1).lCustom = lCustom   'Bacs officiels en avant
            Else : lErreurLecture = True
            End If
        Next

        '*** Avertissement de l'utilisateur
        If lErreurLecture Then UserWarning(RemplaceDollar(BlocMessage("PBFMT"), FileStud))
    End Sub

    Private Sub RecupereStudsFromFile(ByVal FileStud As String, ByVal lCustom As Boolean, ByRef ListeStud As List(Of Cls_Connecteur))
        Dim CleStud As String
        Dim iLig, iSep As Integer
        Dim Diam As Single
        Dim lErreurLecture As Boolean = False
        Dim MyLinesOfFile As New cls_LinesOfFile(FileStud, True)
        Dim DecomposeLine() As String
        Dim nWords As Integer
        Dim HeadDiam, fu, Htot, l1, l2, l3 As Single

        For iLig = 1 To MyLinesOfFile.Lines.Count - 1
            '*** lecture de chaque ligne texte
            iSep = MyLinesOfFile.Lines(iLig).IndexOf(",")

            ' Diam is reset to ARRONDI for every line and used as the mm-to-m factor for the first
            ' four fields.
            Diam = ARRONDI
            If iSep > 0 Then

                '***Etiquette du connecteur 
                CleStud = MyLinesOfFile.Lines(iLig).Substring(0, iSep)
                Dim LigneCourante As String = MyLinesOfFile.Lines(iLig).Substring(iSep + 1)

                Call Mod_AccesFichiers.DecomposeLine(LigneCourante, MyConst.SEPARATEURS_1, DecomposeLine, nWords)

                '*** diamètre connecteur
                HeadDiam = CSng(TraiteReal(DecomposeLine(1))) * Diam
                Htot = CSng(TraiteReal(DecomposeLine(2))) * Diam
                l1 = CSng(TraiteReal(DecomposeLine(3))) * Diam
                fu = CSng(TraiteReal(DecomposeLine(4))) * Diam
                ' The fifth and sixth fields are passed unscaled.
                l2 = CSng(TraiteReal(DecomposeLine(5)))
                l3 = CSng(TraiteReal(DecomposeLine(6)))
                ' The seven-argument constructor is for headed studs, distinct from the
                ' six-argument one used for chemical connectors.
                ListeStud.Add(New Cls_Connecteur(CleStud, HeadDiam, Htot, l1, fu, l2, l3))
                ListeStud(ListeStud.Count - 1).lCustom = lCustom   'Bacs officiels en avant

            Else : lErreurLecture = True
            End If
        Next

        '*** Avertissement de l'utilisateur
        If lErreurLecture Then UserWarning(RemplaceDollar(BlocMessage("PBFMT"), FileStud))
    End Sub

    Public Sub CompleteChaine(ByRef Chaine As String, ByVal Motif As String, ByVal Longueur As Integer)
        Dim lCpt As Integer

        ' Pads with the first character of Motif up to Longueur. A string already that long is
        ' left unchanged, and an empty Motif throws.
        For lCpt = 1 To Longueur - Chaine.Length
            Chaine = Chaine & Motif.Substring(0, 1)

        Next
    End Sub

    Public Sub PositionneDansChaine(ByRef Chaine As String, ByVal iPos As Integer, ByVal APlacer As String)

        ' Pads to iPos characters before appending, so APlacer starts at index iPos. For example,
        ' "AB", 5, "X" gives "AB   X". A longer string gets APlacer appended at its end, with
        ' nothing cut.
        If Chaine.Length < iPos Then
            'Complétion de la chaine par vide jusqu'à la longueur souhaitée
            CompleteChaine(Chaine, " ", iPos)
        End If

        'Ajout de la phrase
        Chaine = Chaine & APlacer

    End Sub

    ' --------------------------------------------------
    ' Sub ProjectionReactionDansRepereLocal
    ' --------------------------------------------------
    Public Sub ProjectionReactionDansRepereLocal(ByVal lDoublePente As Boolean, ByVal RvG As Double, ByVal RvD As Double, ByVal RhG As Double, ByVal RhD As Double, ByVal CosA As Double, ByVal SinA As Double, ByRef rxG As Double, ByRef ryG As Double, ByRef rxD As Double, ByRef ryD As Double)
        ' Rotates the vertical and horizontal reactions into the beam's axes by the slope angle.
        ' For example, with CosA 1 and SinA 0, rx equals Rh and ry equals Rv.
        rxG = RvG * SinA + RhG * CosA
        ryG = RvG * CosA - RhG * SinA

        ' On a double slope the right end slopes the other way, so the sine terms change sign
        ' there.
        If lDoublePente Then
            rxD = -RvD * SinA + RhD * CosA
            ryD = RvD * CosA + RhD * SinA
        Else
            rxD = RvD * SinA + RhD * CosA
            ryD = RvD * CosA - RhD * SinA
        End If
    End Sub
    '------------------------------------------------------
    '*** Affichage d'un formulaire avec position parent ou bien screen
    '------------------------------------------------------
    Public Sub AfficheSousFenetre(ByVal MyFrm As Form)
        If InfoACB.lCenterParent Then
            MyFrm.StartPosition = FormStartPosition.CenterParent
        Else
            MyFrm.StartPosition = FormStartPosition.CenterScreen
        End If

        ' The form is modal and is disposed on return, so the caller cannot show the same instance
        ' again.
        ' The main window is named as owner: Mono centres on the parent only with an explicit
        ' owner (Windows takes the active window, which is the main window for every caller).
        MyFrm.ShowDialog(Frm_LorlaZo)
        MyFrm.Dispose()
    End Sub
    ''' <summary>
    ''' Interpole
    ''' </summary>
    ''' <param name="F1">valeur de la fonction en X1</param>
    ''' <param name="F2">valeur de la fonction en X2</param>
    ''' <param name="X1">borne basse</param>
    ''' <param name="X2">borne haute</param>
    ''' <param name="xX">abscisse d'interrogation</param>
    ''' <returns>valeur de la fonction en xX</returns>
    Public Function InterpoleLineaire(ByVal F1 As Double, ByVal F2 As Double, _
    ByVal X1 As Double, ByVal X2 As Double, ByVal xX As Double) As Double
        ' Straight-line interpolation, which also extrapolates outside X1..X2. For example, 10 and
        ' 20 at 0 and 2 give 12.5 at 0.5. Equal X1 and X2 divide by zero.
        Return F1 + (F2 - F1) / (X2 - X1) * (xX - X1)
    End Function

    Public Sub SwitchValeurs(ByRef Valeur1 As Single, ByRef Valeur2 As Single)
        Dim Vi As Single
        Vi = Valeur1 : Valeur1 = Valeur2 : Valeur2 = Vi
    End Sub

    '------------------------------------------------------
    '*** Import- Export
    '------------------------------------------------------
    Public Sub ImportBeamCLB(ByRef MyBeam As Cls_Beam, ByVal FileName As String, ByRef lOK As Boolean)
        ' Reads a fixed-order text beam file line by line, advancing iLine by known gaps. Lengths
        ' arrive in centimetres, and a version number decides which blocks exist. Any exception
        ' ends in one failure warning. On success, lOK is True and the collected notes are shown.
        Dim MyLinesOfFile As New cls_LinesOfFile(FileName, True)
        Dim lMessageStud As Boolean = False
        Dim MesgStud As String = ""
        Dim iLine, Dum, iExt As Integer
        Dim VersionFichier As Single
        Dim NL() As String, Nw As Integer
        Dim MStud, StrDum As String
        Dim Tempo As Double
        Dim nCell, iCell, iZon, nSect, iSect, LD As Integer
        Dim CutTraitSup3, CutTraitInf4 As Single
        Dim FactPostB As Single
        Dim AlphaMInf, TMInf As Double
        Dim Xpos, xCumul, DX As Double
        Dim lImportExcelOk As Boolean
        Dim choixHS, NumberOfDes, iCharge, iBar, iComb, nVar, iCoeff, nLignes As Integer
        Dim xDebut, xFin, ChargeDebut, ChargeFin, ValForce, Moment, ValCrit As Single
        Dim Coef1, Coef2, Coef3 As Double
        Dim iPas, iBas As Integer
        Dim lPreDalle, lRuleComb As Boolean
        Dim LigneCourante As String

        lOK = False
        ' iLine starts at −1 because every read first increments it.
        iLine = -1
        ' Dividing by FactPostB converts the file's centimetres to metres. For example, 650
        ' becomes 6.5.
        FactPostB = 100    'passage cm --> m

        Try
            '*** Version et Societé
            iLine = iLine + 1
            LigneCourante = MyLinesOfFile.Lines(iLine)
            ' A first line carrying one of the banner strings marks a versioned file, and the
            ' company moves to the next line. Otherwise VersionFichier stays 0, so every version test
            ' below takes the oldest layout.
            If LigneCourante.IndexOf("GARLEDOR Cellular Beams") > -1 Or LigneCourante.IndexOf("JALNEREN Cellular Beams") > -1 _
            Or LigneCourante.IndexOf("PriroNor Cellular Beams") > -1 Then
                '*** Version positive : prise en compte de la postérieure
                Dum = LigneCourante.IndexOf(" - v")
                ' Substring(Dum + 4) skips the four characters " - v". For example, "… - v2.5"
                ' gives VersionFichier 2.5.
                VersionFichier = CSng(TraiteReal(LigneCourante.Substring(Dum + 4)))
                iLine = iLine + 1
                MyBeam.Societe = MyLinesOfFile.Lines(iLine)
            Else
                Dum = -1
                MyBeam.Societe = MyLinesOfFile.Lines(iLine)
            End If

            '*** Projet
            iLine = iLine + 1
            MyBeam.Projet = MyLinesOfFile.Lines(iLine)

            '*** Commentaire
            iLine = iLine + 1
            MyBeam.Commentaire = MyLinesOfFile.Lines(iLine)

            '*** Identificateur de poutre
            iLine = iLine + 1 : MyBeam.BeamID = MyLinesOfFile.Lines(iLine)
            ' An empty identifier falls back to the file name, with ".CLB" removed whatever its
            ' case.
            If MyBeam.BeamID = "" Then
                MyBeam.BeamID = NomFichierSeul(FileName)
                iExt = MyBeam.BeamID.ToUpper.IndexOf(".CLB")
                If iExt > -1 Then
                    MyBeam.BeamID = MyBeam.BeamID.Substring(0, iExt)
                End If
            End If


            '*** Utilisateur
            iLine = iLine + 1 : MyBeam.Utilisateur = MyLinesOfFile.Lines(iLine)

            '*** Gammes de sécurité
            iLine = iLine + 3
            ' Three lines are skipped before the safety factors, and two more before GammaC and
            ' GammaV.
            MyBeam.Gamma.GammaGSup = CDbl(TraiteReal(MyLinesOfFile.Lines(iLine).Trim))
            iLine = iLine + 1 : MyBeam.Gamma.GammaQ = CDbl(TraiteReal(MyLinesOfFile.Lines(iLine).Trim))
            iLine = iLine + 1 : MyBeam.Gamma.GammaM0 = CDbl(TraiteReal(MyLinesOfFile.Lines(iLine).Trim))
            iLine = iLine + 1 : MyBeam.Gamma.GammaM1 = CDbl(TraiteReal(MyLinesOfFile.Lines(iLine).Trim))
            iLine = iLine + 2 : MyBeam.Gamma.GammaC = CDbl(TraiteReal(MyLinesOfFile.Lines(iLine).Trim))
            iLine = iLine + 2 : MyBeam.Gamma.GammaV = CDbl(TraiteReal(MyLinesOfFile.Lines(iLine).Trim))

            '*** Longueurs fondamentales
            iLine = iLine + 1 : MyBeam.PorteeH = CSng(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) / FactPostB
            MyBeam.lEdgeBeam = False
            ' The file stores half of each available length, hence the ×2.
            iLine = iLine + 1 : MyBeam.sLDispo(0) = CSng(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) / FactPostB * 2
            iLine = iLine + 1 : MyBeam.sLDispo(1) = CSng(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) / FactPostB * 2

            iLine = iLine + 1
            ' The diameter goes through SingleFromString rather than CSng.
            MyBeam.Diametre = SingleFromString(MyLinesOfFile.Lines(iLine).Trim) / FactPostB
            iLine = iLine + 1
            AlphaMInf = CDbl(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) / FactPostB
            ' The spacing is the diameter plus the web post width read on this line.
            MyBeam.Espacement = MyBeam.Diametre + AlphaMInf
            iLine = iLine + 1
            TMInf = CDbl(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) / FactPostB
            iLine = iLine + 1
            Tempo = CDbl(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) / FactPostB
            ' Both end heights receive the same value, because these files describe uniform beams.
            MyBeam.HauteurOri = Tempo
            MyBeam.HauteurExt = Tempo

            '*** Lecture du nombre d'ouverture puis itération
            iLine = iLine + 1 : nCell = CInt(TraiteReal(MyLinesOfFile.Lines(iLine)))
            MyBeam.Ouvertures.Clear()
            For iCell = 0 To nCell - 1
                ' Openings start one edge distance plus a radius from the left end. For example,
                ' TMInf 0.2, D 0.4 and spacing 0.55 give 0.4, 0.95, 1.5 and so on.
                Xpos = TMInf + MyBeam.Diametre / 2 + iCell * MyBeam.Espacement
                MyBeam.AjouterOuverture(MyBeam.Diametre, Xpos)
            Next

            ' Files at version 2.09 or below have no cut-type line. Later files read it, and any
            ' code other than 0 or 1 leaves Decoupe unchanged.
            If VersionFichier <= 2.09 Then
                '*** Cas des vieilles poutres : toujours Poutrelle ACB.
                MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB
            Else

                iLine = iLine + 1
                Dum = CInt(TraiteReal(MyLinesOfFile.Lines(iLine).Trim))
                Select Case Dum
                    Case 0
                        MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB
                    Case 1
                        '*** Smartbeam
                        MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam
                End Select

            End If

            If nCell > 0 Then
                '*** Ouvertures creuses / Cellules Raidies
                For iCell = 0 To nCell - 1
                    iLine = iLine + 1
                    ' One fill code per opening: 0 open, 1 closed, 2 stiffened. Any other code
                    ' keeps the opening's default fill.
                    Dum = CInt(TraiteReal(MyLinesOfFile.Lines(iLine).Trim))
                    Select Case Dum
                        Case 0
                            MyBeam.Ouvertures(iCell).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
                        Case 1
                            MyBeam.Ouvertures(iCell).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
                        Case 2
                            MyBeam.Ouvertures(iCell).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE

                    End Select
                Next
            End If
            '*** Lecture des données épaisseur disque et rayon
            iLine = iLine + 1 : MyBeam.RingWidth = CSng(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) / FactPostB
            iLine = iLine + 1 : MyBeam.RingEp = CSng(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) / FactPostB

            '*** Type de poutre / dalle
            iLine = iLine + 1 : Dum = CInt(TraiteReal(MyLinesOfFile.Lines(iLine)))
            ' Code 0 makes a composite slab beam (type 5), code 1 a plain beam (type 1). Any other
            ' code keeps MyBeam.Type.
            Select Case Dum
                Case 0 : MyBeam.Type = 5
                Case 1 : MyBeam.Type = 1
            End Select

            If MyBeam.Type = 5 Then
                '*** Dalle

                'Type de dalle (0 pleine 1 avec bac)
                iLine = iLine + 1
                ' One line holds three fields: the slab kind (0 solid, 1 with deck), the deck
                ' direction (0 longitudinal, 1 perpendicular) and the propping flag.
                Call Mod_AccesFichiers.DecomposeLine(MyLinesOfFile.Lines(iLine), MyConst.SEPARATEURS_1, NL, Nw)
                NumberOfDes = CInt(TraiteReal(NL(1)))
                Select Case NumberOfDes
                    Case 0 : MyBeam.Dalle.dType = cls_Dalle.Enu_TypeDalle.DallePleine
                    Case 1 : MyBeam.Dalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac
                End Select
                choixHS = CInt(TraiteReal(NL(2)))

                Select Case choixHS
                    Case 0 : MyBeam.Dalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Longitudinal
                    Case 1 : MyBeam.Dalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Perpendiculaire
                End Select

                Dum = CInt(TraiteReal(NL(3)))
                ' Propping is True only for the value −1.
                MyBeam.Dalle.lEtaiement = Dum = -1


                'Epaisseur de béton hors Bac acier
                iLine = iLine + 1 : MyBeam.Dalle.Epaisseur = CDbl(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) / FactPostB
                'portée maxi du bac
                iLine = iLine + 1 : MyBeam.Dalle.sLMax(0) = CDbl(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) / FactPostB
                iLine = iLine + 1 : MyBeam.Dalle.sLMax(1) = CDbl(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) / FactPostB

                'Classe béton
                iLine = iLine + 2 : MyBeam.Dalle.Beton.Classe = MyLinesOfFile.Lines(iLine).Trim
                ' The concrete class is a raw string. The density and shrinkage lines are
                ' converted without Trim.
                iLine = iLine + 1 : MyBeam.Dalle.Beton.Densite = CDbl(TraiteReal(MyLinesOfFile.Lines(iLine)))
                iLine = iLine + 1 : MyBeam.Dalle.Beton.Retrait = CDbl(TraiteReal(MyLinesOfFile.Lines(iLine)))
                'caractéristiques de connecteur
                iLine = iLine + 2 : MyBeam.Dalle.Connecteur.Etiquette = MyLinesOfFile.Lines(iLine)   'Stud definition
                ' Connectors whose label contains the upper-case marker tested here take the
                ' chemical-connector branch. Their per-connector data is read, then refreshed from
                ' the catalogue by label.
                If MyBeam.Dalle.Connecteur.Etiquette.IndexOf("HILTI") > -1 Then
                    MyBeam.Dalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI
                    iLine = iLine + 1 : MyBeam.Dalle.Connecteur.Htot = CDbl(TraiteReal(MyLinesOfFile.Lines(iLine))) / FactPostB
                    iLine = iLine + 1 : Call Mod_AccesFichiers.DecomposeLine(MyLinesOfFile.Lines(iLine), MyConst.SEPARATEURS_1, NL, Nw)

                    ' The four resistance values are multiplied by 10 to reach the program's
                    ' units.
                    MyBeam.Dalle.Connecteur.PHiltiRd(0) = CDbl(TraiteReal(NL(1))) * 10.0
                    MyBeam.Dalle.Connecteur.PHiltiRd(1) = CDbl(TraiteReal(NL(2))) * 10.0
                    MyBeam.Dalle.Connecteur.PHiltiRd(2) = CDbl(TraiteReal(NL(3))) * 10.0
                    MyBeam.Dalle.Connecteur.PHiltiRd(3) = CDbl(TraiteReal(NL(4))) * 10.0

                    ' On a catalogue miss, a note naming the label and the file is queued. The
                    ' label is then cleared, and the imported values are left on the connector.
                    MAJ_BeamHilti(MyBeam, MyBeam.Dalle.Connecteur.Etiquette, lImportExcelOk)

                    If Not lImportExcelOk Then
                        MStud = RemplaceDollar(BlocMessage("STUDIMPORTPB"), MyBeam.Dalle.Connecteur.Etiquette)
                        MStud = RemplaceDollar(MStud, NomFichierSeul(FileName))
                        MStud = MStud & vbCr & BlocMessage("CHANGESTUD")
                        If lMessageStud Then
                            MesgStud += vbCr & MStud
                        Else
                            lMessageStud = True
                            MesgStud = MStud
                        End If
                        MyBeam.Dalle.Connecteur.Etiquette = ""
                    End If
                Else
                    '*** connecteur de dalle (goujon)
                    MyBeam.Dalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.GoujonSoude
                    ' Welded stud: diameter and height in centimetres, and two strengths divided
                    ' by 10, before the catalogue lookup overwrites them when the label is found.
                    iLine = iLine + 1 : Call Mod_AccesFichiers.DecomposeLine(MyLinesOfFile.Lines(iLine), MyConst.SEPARATEURS_1, NL, Nw)

                    MyBeam.Dalle.Connecteur.PhiTige = CSng(TraiteReal(NL(1))) / FactPostB
                    MyBeam.Dalle.Connecteur.Htot = CSng(TraiteReal(NL(2))) / FactPostB
                    MyBeam.Dalle.Connecteur.fy = CSng(TraiteReal(NL(3))) / 10
                    MyBeam.Dalle.Connecteur.fu = CSng(TraiteReal(NL(4))) / 10

                    MAJ_BeamStud(MyBeam.Dalle.Connecteur, MyBeam.Dalle.Connecteur.Etiquette, lImportExcelOk)

                    If Not lImportExcelOk Then
                        MStud = RemplaceDollar(BlocMessage("STUDIMPORTPB"), MyBeam.Dalle.Connecteur.Etiquette)
                        MStud = RemplaceDollar(MStud, NomFichierSeul(FileName))
                        MStud = MStud & vbCr & BlocMessage("CHANGESTUD")
                        If lMessageStud Then
                            MesgStud += vbCr & MStud
                        Else
                            lMessageStud = True
                            MesgStud = MStud
                        End If
                        MyBeam.Dalle.Connecteur.Etiquette = ""
                    End If

                End If
                'Nombre de zones dalle
                iLine = iLine + 1 : Dum = CInt(TraiteReal(MyLinesOfFile.Lines(iLine).Trim))
                ' Three zone lines are always read, whatever nZones says.
                MyBeam.Dalle.nZones = Dum

                For iZon = 1 To 3

                    'ligne \t     x_Nzon\t u_ZoneLengthNzon\t  u_ConnectorSpacingNzon
                    iLine = iLine + 1 : LigneCourante = MyLinesOfFile.Lines(iLine).Trim
                    If MyBeam.Dalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI Then
                        ' For chemical connectors, the text before the comma gives the zone
                        ' orientation: "L" or "T". A comma in first position means longitudinal. A
                        ' line with no comma throws, and the import fails.
                        Dum = MyLinesOfFile.Lines(iLine).IndexOf(",")
                        If Dum = 0 Then
                            MyBeam.Dalle.ZonOrientationHilti(iZon - 1) = cls_Dalle.Enu_OrientationHilti.Longitudinal
                        Else
                            StrDum = MyLinesOfFile.Lines(iLine).Substring(0, Dum).Trim
                            Select Case StrDum.ToUpper
                                Case "L" : MyBeam.Dalle.ZonOrientationHilti(iZon - 1) = cls_Dalle.Enu_OrientationHilti.Longitudinal
                                Case "T" : MyBeam.Dalle.ZonOrientationHilti(iZon - 1) = cls_Dalle.Enu_OrientationHilti.Transverse
                            End Select
                        End If
                        ' Parsing resumes after the comma on the untrimmed line.
                        LigneCourante = MyLinesOfFile.Lines(iLine).Substring(Dum + 1)
                    End If

                    Call Mod_AccesFichiers.DecomposeLine(LigneCourante, MyConst.SEPARATEURS_1, NL, Nw)

                    'ligne \t u_ZoneLengthNzon\t  u_ConnectorSpacingNzon
                    MyBeam.Dalle.ZonLongueur(iZon - 1) = CSng(TraiteReal(NL(1))) / FactPostB
                    MyBeam.Dalle.ZonEspacement(iZon - 1) = CSng(TraiteReal(NL(2))) / FactPostB
                    MyBeam.Dalle.ZonNbRows(iZon - 1) = CInt(TraiteReal(NL(3)))
                Next


                If MyBeam.Dalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac Then
                    iLine = iLine + 2 : MyBeam.Dalle.Bac.Etiquette = MyLinesOfFile.Lines(iLine).Trim
                    iLine = iLine + 1 : Call Mod_AccesFichiers.DecomposeLine(MyLinesOfFile.Lines(iLine).Trim, MyConst.SEPARATEURS_1, NL, Nw)

                    ' Deck width, width, thickness and height are read in the file's field order.
                    MyBeam.Dalle.Bac.b1 = CSng(TraiteReal(NL(1))) / FactPostB
                    MyBeam.Dalle.Bac.b2 = CSng(TraiteReal(NL(2))) / FactPostB
                    MyBeam.Dalle.Bac.e = CSng(TraiteReal(NL(3))) / FactPostB
                    MyBeam.Dalle.Bac.h = CSng(TraiteReal(NL(4))) / FactPostB

                    'Nombre de vis par Bac dans la zone
                    For iZon = 0 To 2
                        ' Subtracting 1 mm keeps an exact multiple from flooring one step down.
                        ' For example, spacing 0.3 with deck 0.15 gives 0.3/0.149 = 2.01, so 2.
                        MyBeam.Dalle.ZonPasStudBac(iZon) = CInt(Math.Floor(MyBeam.Dalle.ZonEspacement(iZon) / (MyBeam.Dalle.Bac.e - 0.001!)))
                    Next

                Else
                    ' Solid slab: a zero value means no precast layer. Otherwise the value becomes
                    ' the precast layer thickness.
                    iLine = iLine + 1 : ValCrit = CSng(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) / FactPostB
                    If ValCrit = 0 Then
                        MyBeam.Dalle.lPreDalle = False
                    Else
                        MyBeam.Dalle.lPreDalle = True
                        MyBeam.Dalle.EpPreDalle = ValCrit
                    End If
                End If

            End If

            '*** Profils
            iLine = iLine + 2 : MyBeam.SectionSup.Gamme = MyLinesOfFile.Lines(iLine)
            ' The range name "HE" becomes "HE+HL", and listed labels get spaces around "x", so
            ' that both match the current catalogue.
            ImportConversionGamme(MyBeam.SectionSup.Gamme)
            iLine = iLine + 1 : MyBeam.SectionSup.Etiquette = MyLinesOfFile.Lines(iLine)
            ImportConversionEtiquetteProfile(MyBeam.SectionSup.Etiquette)
            iLine = iLine + 1 : MyBeam.SectionSup.Acier.Nuance = MyLinesOfFile.Lines(iLine)
            MyBeam.SectionSup.Acier.lFyImpose = False
            iLine = iLine + 1 : Dum = CInt(TraiteReal(MyLinesOfFile.Lines(iLine)))
            ' The steel is never imposed on import. lHiStar is True when the code is 0.
            MyBeam.SectionSup.Acier.lHiStar = Dum = 0

            iLine = iLine + 1 : Call Mod_AccesFichiers.DecomposeLine(MyLinesOfFile.Lines(iLine), MyConst.SEPARATEURS_1, NL, Nw)
            ' Fields 1 to 5 are height, flange width, flange thickness, web thickness and root
            ' radius, all in centimetres.
            MyBeam.SectionSup.Ht = CDbl(TraiteReal(NL(1))) / FactPostB
            MyBeam.SectionSup.Bf = CDbl(TraiteReal(NL(2))) / FactPostB
            MyBeam.SectionSup.Tf = CDbl(TraiteReal(NL(3))) / FactPostB
            MyBeam.SectionSup.Tw = CDbl(TraiteReal(NL(4))) / FactPostB
            MyBeam.SectionSup.Rc = CDbl(TraiteReal(NL(5))) / FactPostB

            ' Files after version 1.19 carry a sixth field, the cut depth. It is used to place the
            ' chord height, so Decoupe must already be known here. Older files leave the chord
            ' heights unset by this routine.
            If VersionFichier > 1.19 Then
                'Ajout du paramètre d'entrée par l'utilisateur dans le fichier de transport

                CutTraitSup3 = CSng(TraiteReal(NL(6))) / FactPostB
                If MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB Then
                    ' The chord is half the section height plus a quarter of the cut opening's
                    ' chord. For example, Ht 0.33, D 0.4, no cut and a post of 0.15 give 0.165 +
                    ' 0.3708/4 ≈ 0.2577.
                    MyBeam.HMembSupOri = MyBeam.SectionSup.Ht / 2.0 + Math.Sqrt((MyBeam.Diametre - 2 * CutTraitSup3) ^ 2 - AlphaMInf ^ 2) / 4
                    MyBeam.HMembSupExt = MyBeam.HMembSupOri
                ElseIf MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam Then
                    MyBeam.HMembSupOri = MyBeam.SectionSup.Ht / 2.0
                    MyBeam.HMembSupExt = MyBeam.HMembSupOri
                End If
            End If

            iLine = iLine + 2 : MyBeam.SectionInf.Gamme = MyLinesOfFile.Lines(iLine)
            ImportConversionGamme(MyBeam.SectionInf.Gamme)
            iLine = iLine + 1 : MyBeam.SectionInf.Etiquette = MyLinesOfFile.Lines(iLine)
            ImportConversionEtiquetteProfile(MyBeam.SectionInf.Etiquette)
            iLine = iLine + 1 : MyBeam.SectionInf.Acier.Nuance = MyLinesOfFile.Lines(iLine)
            MyBeam.SectionInf.Acier.lFyImpose = False
            iLine = iLine + 1 : Dum = CInt(TraiteReal(MyLinesOfFile.Lines(iLine)))
            MyBeam.SectionInf.Acier.lHiStar = Dum = 0

            iLine = iLine + 1 : Call Mod_AccesFichiers.DecomposeLine(MyLinesOfFile.Lines(iLine), MyConst.SEPARATEURS_1, NL, Nw)
            MyBeam.SectionInf.Ht = CDbl(TraiteReal(NL(1))) / FactPostB
            MyBeam.SectionInf.Bf = CDbl(TraiteReal(NL(2))) / FactPostB
            MyBeam.SectionInf.Tf = CDbl(TraiteReal(NL(3))) / FactPostB
            MyBeam.SectionInf.Tw = CDbl(TraiteReal(NL(4))) / FactPostB
            MyBeam.SectionInf.Rc = CDbl(TraiteReal(NL(5))) / FactPostB

            If VersionFichier > 1.19 Then
                'Ajout du paramètre d'entrée par l'utilisateur dans le fichier de transport
                CutTraitInf4 = CSng(TraiteReal(NL(6))) / FactPostB
                If MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB Then
                    MyBeam.HMembInfOri = MyBeam.SectionInf.Ht / 2.0 + Math.Sqrt((MyBeam.Diametre - 2 * CutTraitInf4) ^ 2 - AlphaMInf ^ 2) / 4
                    MyBeam.HMembInfExt = MyBeam.HMembInfOri
                ElseIf MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam Then
                    MyBeam.HMembInfOri = MyBeam.SectionInf.Ht / 2.0
                    MyBeam.HMembInfExt = MyBeam.HMembInfOri
                End If
            End If

            '*** Position verticale des ouvertures
            For LD = 0 To MyBeam.Ouvertures.Count - 1
                ' Every opening's vertical position is set to the lower chord height at the
                ' origin.
                MyBeam.Ouvertures(LD).yPos = MyBeam.HMembInfOri
            Next

            '*** Maintien Latéral
            iLine = iLine + 2 : Dum = CInt(TraiteReal(MyLinesOfFile.Lines(iLine)))
            ' A value of −1 means continuous restraint.
            MyBeam.MaintienLateral.lContinu = Dum = -1


            ' nSect includes both ends, which are always restrained on both flanges at 0 and at
            ' the span. A count of 0 makes the first index write throw.
            iLine = iLine + 1 : nSect = CInt(TraiteReal(MyLinesOfFile.Lines(iLine)))
            MyBeam.MaintienLateral.nbSectMaintenues = nSect
            ReDim MyBeam.MaintienLateral.xSections(nSect - 1)
            ReDim MyBeam.MaintienLateral.MaintienSection(nSect - 1)
            MyBeam.MaintienLateral.xSections(0) = 0.0
            MyBeam.MaintienLateral.xSections(nSect - 1) = MyBeam.PorteeH
            MyBeam.MaintienLateral.MaintienSection(0) = Cls_MaintienLateral.Enu_MaintienSection.Both
            MyBeam.MaintienLateral.MaintienSection(nSect - 1) = Cls_MaintienLateral.Enu_MaintienSection.Both
            xCumul = 0.0
            iLine = iLine + 3
            For iSect = 1 To nSect - 2
                ' Intermediate positions are cumulative fractions of the span. For example, span 8
                ' with fractions 0.25 and 0.25 gives sections at 2 and 4.
                iLine = iLine + 1 : DX = CDbl(TraiteReal(MyLinesOfFile.Lines(iLine))) * MyBeam.PorteeH
                xCumul = xCumul + DX
                MyBeam.MaintienLateral.xSections(iSect) = xCumul
                iLine = iLine + 1 : Dum = CInt(TraiteReal(MyLinesOfFile.Lines(iLine)))
                ' −1 restrains the lower flange, 0 both, 1 the upper. Any other code keeps the
                ' array's default.
                Select Case Dum
                    Case -1 : MyBeam.MaintienLateral.MaintienSection(iSect) = Cls_MaintienLateral.Enu_MaintienSection.Inf
                    Case 0 : MyBeam.MaintienLateral.MaintienSection(iSect) = Cls_MaintienLateral.Enu_MaintienSection.Both
                    Case 1 : MyBeam.MaintienLateral.MaintienSection(iSect) = Cls_MaintienLateral.Enu_MaintienSection.Sup
                End Select

            Next


            'Lecture paramètres charges
            If VersionFichier < 2.4 Then

            Else
                ' An unpropped slab beam has two extra construction blocks before the three normal
                ' ones. Other beams read only the three blocks.
                If MyBeam.Type = 5 And Not MyBeam.Dalle.lEtaiement Then
                    iBas = -1
                Else
                    iBas = 1
                End If

                ' Load data exists only from version 2.4. The first four loadings are emptied
                ' before the blocks are read.
                For iCharge = 0 To 3
                    'VidageTableaux chargements
                    MyBeam.Chargements(iCharge).DistributedLoads.Clear()
                    MyBeam.Chargements(iCharge).PonctualLoads.Clear()
                    MyBeam.Chargements(iCharge).EndMoments(0) = 0
                    MyBeam.Chargements(iCharge).EndMoments(1) = 0
                    MyBeam.Chargements(iCharge).EndNormal = 0
                    MyBeam.Chargements(iCharge).SurfacicF = 0
                Next

                'Ajout semelle supérieure
                MyBeam.Chargements(0).DistributedLoads.Add(New Cls_ForceRepartie(0, 0, 0, 0))
                'MAJ charge due au poids propre dans le cas dalle module la remontée de bac acier
                MyBeam.MAJ_PoidsPropre()

                ' Blocks −1 and 0 both go to loading 3 and accumulate. Blocks 1 to 3 go to
                ' loadings 0 to 2.
                For iPas = iBas To 3
                    Select Case iPas
                        Case -1, 0 : iBar = 3
                        Case 1, 2, 3 : iBar = iPas - 1
                    End Select
                    ' Block 1 is where the precast equivalent load appears for slab beams.
                    lPreDalle = iPas = 1

                    'Charges surfaciques
                    iLine = iLine + 2 : nLignes = CInt(TraiteReal(MyLinesOfFile.Lines(iLine).Trim))
                    For LD = 1 To nLignes
                        iLine = iLine + 1
                        If MyBeam.Type = 5 And lPreDalle And LD = 1 Then
                            '*** cas de preDalle Uniforme, on récupère la valeur de charge équivalente
                            MyBeam.Dalle.lAutoPP = False
                            ' Surface values are multiplied by 10·100·100. The first surface line
                            ' of block 1 on a slab beam is stored as the equivalent load and turns
                            ' off the automatic self-weight.
                            MyBeam.Dalle.EquivalentQ = CSng(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) * 10 * FactPostB * FactPostB
                        Else
                            MyBeam.Chargements(iBar).SurfacicF += CSng(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) * 10 * FactPostB * FactPostB
                        End If
                    Next

                    'Charges réparties
                    iLine = iLine + 1 : nLignes = CInt(TraiteReal(MyLinesOfFile.Lines(iLine).Trim))
                    For LD = 1 To nLignes

                        iLine = iLine + 1
                        Call Mod_AccesFichiers.DecomposeLine(MyLinesOfFile.Lines(iLine).Trim, MyConst.SEPARATEURS_1, NL, Nw)
                        'hauteurs et charges (distributed loads) : nl(1) et nl(3) sont des longueurs, nl(2), nl(4) sont des forces par unité de longueur
                        xDebut = CSng(TraiteReal(NL(1))) / FactPostB
                        ' Distributed loads take positions in centimetres, with values multiplied
                        ' by 10·100.
                        ChargeDebut = CSng(TraiteReal(NL(2))) * 10 * FactPostB
                        xFin = CSng(TraiteReal(NL(3))) / FactPostB
                        ChargeFin = CSng(TraiteReal(NL(4))) * 10 * FactPostB
                        'Si première ligne preDalle et objet preDalle: on ajoute pas la charge dans les charges réparties
                        If (Not lPreDalle) Or (lPreDalle And LD > 1) Then
                            ' A load is kept only if it is nonzero, spans a nonzero length and the
                            ' loading holds fewer than 4. For loading 0 that count includes the
                            ' empty entry added before the blocks.
                            If (Math.Abs(ChargeDebut) > 0 Or Math.Abs(ChargeFin) > 0) And Not xDebut = xFin AndAlso MyBeam.Chargements(iBar).DistributedLoads.Count <> 4 Then
                                MyBeam.Chargements(iBar).DistributedLoads.Add(New Cls_ForceRepartie(ChargeDebut, ChargeFin, xDebut, xFin))
                            End If
                        End If

                    Next

                    'Charges ponctuelles
                    iLine = iLine + 1 : nLignes = CInt(TraiteReal(MyLinesOfFile.Lines(iLine).Trim))
                    For LD = 1 To nLignes
                        iLine = iLine + 1
                        Call Mod_AccesFichiers.DecomposeLine(MyLinesOfFile.Lines(iLine).Trim, MyConst.SEPARATEURS_1, NL, Nw)
                        xDebut = CSng(TraiteReal(NL(1))) / FactPostB
                        ValForce = CSng(TraiteReal(NL(2))) * 10
                        ' Point loads are multiplied by 10, kept only when nonzero, and capped at
                        ' 8 per loading.
                        If Math.Abs(ValForce) > 0 AndAlso MyBeam.Chargements(iBar).PonctualLoads.Count < 8 Then
                            MyBeam.Chargements(iBar).PonctualLoads.Add(New Cls_Force(ValForce, xDebut))
                        End If

                    Next

                    'Moments
                    iLine = iLine + 1 : Moment = CSng(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) / FactPostB
                    iLine = iLine + 1 : Moment = CSng(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) / FactPostB
                    iLine = iLine + 1

                    ' The file layout has four moment lines here. Only the last two are stored as
                    ' end moments, each multiplied by 10 and divided by 100.
                    Moment = CSng(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) * 10 / FactPostB
                    MyBeam.Chargements(iBar).EndMoments(0) = Moment
                    iLine = iLine + 1
                    Moment = CSng(TraiteReal(MyLinesOfFile.Lines(iLine).Trim)) * 10 / FactPostB
                    MyBeam.Chargements(iBar).EndMoments(1) = Moment
                Next

            End If 'lecture charges

            'Combinaisons ELU utilisateur
            nVar = MyBeam.NombreCombinaisonsELU

            ' All user combination flags are cleared before reading, so rules left from the
            ' template do not survive.
            For iCoeff = 0 To nVar - 1
                MyBeam.lCombELURules(iCoeff) = False
            Next

            ' User rules fill slots from index 4 upward.
            iComb = 4
            'Coefficients à appliquer par défaut à tous les chargements pour chaque combinaison
            iLine = iLine + 2 : NumberOfDes = CInt(TraiteReal(MyLinesOfFile.Lines(iLine).Trim))
            For iCharge = 1 To NumberOfDes
                iLine = iLine + 1
                Call Mod_AccesFichiers.DecomposeLine(MyLinesOfFile.Lines(iLine), MyConst.SEPARATEURS_1, NL, Nw)
                ' Only lines whose first field is "−1" define a rule. Other lines are skipped
                ' without using a slot.
                If NL(1) = "-1" Then
                    lRuleComb = True
                Else
                    lRuleComb = False
                End If

                If lRuleComb Then
                    ' Rules beyond the beam's capacity are dropped with a note, once per extra
                    ' line.
                    If iComb > nVar - 1 Then
                        If lMessageStud Then
                            MesgStud += vbCr & BlocMessage("IMPORTCELU")
                        Else
                            lMessageStud = True
                            MesgStud = BlocMessage("IMPORTCELU")
                        End If
                    Else
                        Coef1 = CDbl(TraiteReal(NL(2)))
                        Coef2 = CDbl(TraiteReal(NL(3)))
                        Coef3 = CDbl(TraiteReal(NL(4)))

                        MyBeam.lCombELURules(iComb) = True

                        ' The whole coefficient row is zeroed, then its first three entries are
                        ' set from the file.
                        For LD = 0 To MyBeam.CoefCombELU(iComb).Count - 1
                            MyBeam.CoefCombELU(iComb)(LD) = 0.0
                        Next
                        MyBeam.CoefCombELU(iComb)(0) = Coef1
                        MyBeam.CoefCombELU(iComb)(1) = Coef2
                        MyBeam.CoefCombELU(iComb)(2) = Coef3

                    End If
                    iComb = iComb + 1
                End If

            Next

            'Combinaisons ELS utilisateur
            nVar = MyBeam.NombreCombinaisonsELS

            For iCoeff = 0 To nVar - 1
                MyBeam.lCombELSRules(iCoeff) = False
            Next
            ' Service combinations follow the same slot rules as the ultimate ones.
            iComb = 4

            iLine = iLine + 2 : NumberOfDes = CInt(TraiteReal(MyLinesOfFile.Lines(iLine).Trim))
            For iCharge = 1 To NumberOfDes
                iLine = iLine + 1
                Call Mod_AccesFichiers.DecomposeLine(MyLinesOfFile.Lines(iLine), MyConst.SEPARATEURS_1, NL, Nw)
                If NL(1) = "-1" Then
                    lRuleComb = True
                Else
                    lRuleComb = False
                End If

                If lRuleComb Then
                    If iComb > nVar - 1 Then
                        If lMessageStud Then
                            MesgStud += vbCr & BlocMessage("IMPORTCELS")
                        Else
                            lMessageStud = True
                            MesgStud = BlocMessage("IMPORTCELS")
                        End If
                    Else
                        Coef1 = CDbl(TraiteReal(NL(2)))
                        Coef2 = CDbl(TraiteReal(NL(3)))
                        Coef3 = CDbl(TraiteReal(NL(4)))

                        MyBeam.lCombELSRules(iComb) = True

                        For LD = 0 To MyBeam.CoefCombELS(iComb).Count - 1
                            MyBeam.CoefCombELS(iComb)(LD) = 0.0
                        Next
                        MyBeam.CoefCombELS(iComb)(0) = Coef1
                        MyBeam.CoefCombELS(iComb)(1) = Coef2
                        MyBeam.CoefCombELS(iComb)(2) = Coef3

                    End If
                    iComb = iComb + 1
                End If

            Next

            ' Slab beams always get the extra import note.
            If MyBeam.Type = 5 Then
                If lMessageStud Then
                    MesgStud += vbCr & BlocMessage("IMPORTCONS")
                Else
                    lMessageStud = True
                    MesgStud = BlocMessage("IMPORTCONS")
                End If
            End If

            lOK = True
            MyBeam.NouvellePoutre = False
            MyBeam.DonneesSauvees = False
            ' The file name keeps its stem and replaces the last three characters: "beam.clb"
            ' becomes "beam.acb".
            MyBeam.FileName = FileName.Substring(0, FileName.Length - 3) & "acb"

            'Mise à jour de la pente de la poutre
            MyBeam.InitialisePente()
            ' Run after all fields are read, in this order: slope, then self-weight, then
            ' curvature limit, then titles and catalogue matching.
            MyBeam.MAJ_PoidsPropre()
            MyBeam.MAJ_RayonMinimalCourbure()
            MAJLanguesPoutre(MyBeam)

            '***Interprétation de l'étiquette de section
            TraitementSections(MyBeam)

        Catch ex As Exception
            ' Any exception, including reads past the end of the file, lands here. lOK becomes
            ' False and the accumulated notes are not shown.
            lOK = False : UserWarning(BlocMessage("IMPORTFAILED"))
        End Try

        If lOK Then
            If lMessageStud Then
                UserWarning(BlocMessage("IMPORTOK") & vbCr & vbCr & MesgStud)
            Else
                UserWarning(BlocMessage("IMPORTOK"))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only the exact range name "HE" is renamed.
    ''' </summary>
    Private Sub ImportConversionGamme(ByRef Gamme As String)
        If Gamme = "HE" Then Gamme = "HE+HL"
    End Sub
    Private Sub ImportConversionEtiquetteProfile(ByRef Etiquette As String)

        Dim PosX, Trouve As Integer
        Dim SveEtiquette As String
        SveEtiquette = Etiquette

        Trouve = 0
        Select Case Etiquette
            Case "IPE 750x137", "IPE 750x147", "IPE 750x173", "IPE 750x196",
            "HE 1000x249", "HE 1000x393", "HE 1000x415", "HE 1000x438", "HE 1000x494", "HE 1000x584",
            "HL 1000x483", "HL 1000x539", "HL 1000x554", "HL 1000x591", "HL 1000x642", "HL 1000x748",
            "HL 920x342", "HL 920x365", "HL 920x387", "HL 920x417", "HL 920x446", "HL 920x488", "HL 920x534", "HL 920x585", "HL 920x653"
                Trouve = 1
        End Select

        If Trouve = 1 Then
            PosX = InStr(Etiquette, "x")
            ' PosX is 1-based. For example, "IPE 750x137" gives "IPE 750" + " x " + "137".
            Etiquette = SveEtiquette.Substring(0, PosX - 1) + " x " + SveEtiquette.Substring(PosX)
        End If

    End Sub

    ''' <summary>
    ''' Checks both profiles against Catalogue, or the new profile database for a beam that uses it.
    ''' Unmatched ones are turned into user sections, and one warning covers the case.
    ''' </summary>
    Private Sub TraitementSections(ByRef MyBeam As Cls_Beam)
        Dim lImportOk1, lImportOk2 As Boolean
        Dim MessageProfil As String

        TraitementUneSection(MyBeam.SectionSup, MyBeam.lNewBase, lImportOk1)
        TraitementUneSection(MyBeam.SectionInf, MyBeam.lNewBase, lImportOk2)

        ' When both fail with the same label, a single-profile message is used. When both fail
        ' with different labels, a two-profile message is used. When one fails, only its label is
        ' named.
        If Not (lImportOk1 And lImportOk2) Then
            'Affichage d'un message d'avertissement
            If Not (lImportOk1 Xor lImportOk2) Then
                If MyBeam.SectionSup.Etiquette = MyBeam.SectionInf.Etiquette Then
                    MessageProfil = RemplaceDollar(BlocMessage("PROFIL"), MyBeam.SectionSup.Etiquette)
                    MessageProfil = RemplaceDollar(MessageProfil, VersionACB.Titre)
                    MessageProfil = MessageProfil & vbCr & BlocMessage("PROFILCHANGED")
                Else
                    MessageProfil = RemplaceDollar(BlocMessage("PROFILS"), MyBeam.SectionSup.Etiquette)
                    MessageProfil = RemplaceDollar(MessageProfil, MyBeam.SectionInf.Etiquette)
                    MessageProfil = RemplaceDollar(MessageProfil, VersionACB.Titre)
                    MessageProfil = MessageProfil & vbCr & BlocMessage("PROFILSCHANGED")
                End If
            Else
                If Not lImportOk1 Then
                    MessageProfil = RemplaceDollar(BlocMessage("PROFIL"), MyBeam.SectionSup.Etiquette)
                Else
                    MessageProfil = RemplaceDollar(BlocMessage("PROFIL"), MyBeam.SectionInf.Etiquette)
                End If
                MessageProfil = RemplaceDollar(MessageProfil, VersionACB.Titre)
                MessageProfil = MessageProfil & vbCr & BlocMessage("PROFILCHANGED")
            End If

            ' Non-expert users also get the PROFILEXPERT text.
            If InfoACB.lExpert Then
                UserWarning(MessageProfil)
            Else
                UserWarning(MessageProfil & vbCr & BlocMessage("PROFILEXPERT"))
            End If

        End If

    End Sub
    ''' <summary>
    ''' lOK stays True for user sections, which are never looked up.
    ''' </summary>
    Private Sub TraitementUneSection(ByVal MySection As Cls_Section, ByVal lNewBase As Boolean, ByRef lOK As Boolean)
        Dim GammeCible, EtiquetteCible As String
        Dim lAcierOK As Boolean

        lOK = True
        If Not MySection.lUser Then
            GammeCible = MySection.Gamme : EtiquetteCible = MySection.Etiquette
            ' A found entry copies indCMD and IndHI from Catalogue. A missing range or label makes
            ' the section a user section, keeping its imported dimensions.
            If lNewBase Then
                ' A beam of the new database is saved and calculated with it: the profile is read
                ' there and takes the file's grade among the steels compatible with it. A grade
                ' not found there leaves AcierNew as it was; a missing profile gets the file
                ' grade's strengths as a user steel.
                MySection.TransfertFromNewBase(FileACB.SectionsNew, GammeCible, EtiquetteCible, lOK)
                If lOK Then
                    MySection.AssocieAcierCompatible(FileACB.SteelsNew, FileACB.SectionsNew, True, MySection.Acier.Nuance, lAcierOK)
                Else
                    MySection.lUser = True
                    MySection.AcierNew.ImposeFyFu(MySection.LimiteFy(False), MySection.LimiteFuOld())
                End If
            ElseIf Catalogue.ContainsKey(GammeCible) Then
                If Catalogue(GammeCible).ContainsKey(EtiquetteCible) Then
                    MySection.indCMD = Catalogue(GammeCible)(EtiquetteCible).indCMD
                    MySection.IndHI = Catalogue(GammeCible)(EtiquetteCible).IndHI
                Else
                    lOK = False : MySection.lUser = True
                End If
            Else
                lOK = False : MySection.lUser = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Relative test with tolerance ARRONDI. It returns True when B is not more than 0.1 % below A.
    ''' For example, A 100 with B 99.95 gives True, while B 99 gives False.
    ''' </summary>
    Public Function AInferieurStrictementB(ByVal ValA As Single, ByVal ValB As Single) As Boolean
        Dim kk As Double

        ' Two zeros give False.
        If ValA = 0.0F And ValB = 0.0F Then   '0>0 = faux
            AInferieurStrictementB = False
        ElseIf ValA <> 0.0F Then
            ' For negative A the ratio's inequality flips. For example, A −100 with B −99.95 gives
            ' True, while B −101 gives False.
            kk = ValB / ValA - 1
            If ValA > 0.0F Then
                AInferieurStrictementB = kk > -ARRONDI
            Else
                AInferieurStrictementB = kk < ARRONDI
            End If
        Else
            ' With A zero, the ratio is −1. The result is True for positive B and False for
            ' negative B.
            kk = ValA / ValB - 1
            If ValB > 0.0F Then
                AInferieurStrictementB = kk < ARRONDI
            Else
                AInferieurStrictementB = kk > -ARRONDI
            End If
        End If
    End Function

    Public Function ValeurMaxTableauDouble(ByVal MyTable() As Double) As Double
        Dim i, j As Integer
        Dim ValMax As Double

        i = MyTable.GetUpperBound(0)
        ' An empty array has upper bound −1 and returns 0.
        If i >= 0 Then
            ValMax = MyTable(0)
            For j = 0 To i
                ValMax = Math.Max(ValMax, MyTable(j))
            Next
        End If

        Return ValMax

    End Function
    ''' <summary>
    ''' True for a high-yield grade (HLE): a yield strength of 420 MPa or more in the grade name, e.g.
    ''' S420, S460, HISTAR 420 or HISTAR 460.
    ''' </summary>
    Public Function IsAcierHLE(ByVal Nuance As String) As Boolean
        Dim Fy As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(If(Nuance, ""), "\d{3,}")
        Return Fy.Success AndAlso CInt(Fy.Value) >= 420
    End Function
End Module
