Module Mod_AccesFichiers


    ''' <summary>
    ''' Fills Lines with every line of the file, in order, clearing whatever the list held before; a
    ''' read error is reported through GestionErreursACB instead of being thrown.
    ''' </summary>
    Public Sub Recupere2File(ByVal FileName As String, ByRef Lines As List(Of String))

        Dim ligne As String
        Lines.Clear()

        Dim WarantyStream As System.IO.StreamReader = Nothing
        Try
            WarantyStream = My.Computer.FileSystem.OpenTextFileReader(FileName)
            ' At end of file ReadLine returns Nothing, and this loop adds that Nothing to the list
            ' before it stops, so the list always ends with one extra entry.
            Do
                ligne = WarantyStream.ReadLine
                Lines.Add(ligne)
            Loop Until ligne Is Nothing
        Catch
            GestionErreursACB("cls_LinesOfFile", "RecupereFile", "Erreur de lecture du fichier " & FileName)
        Finally
            ' This removal drops the trailing Nothing added by the loop, which is why it runs in
            ' Finally after reading.
            If Lines.Count > 0 AndAlso Lines(Lines.Count - 1) Is Nothing Then Lines.RemoveAt(Lines.Count - 1) 'On vire automatiquement la dernière ligne qui est vide
            If WarantyStream IsNot Nothing Then WarantyStream.Close()
        End Try

    End Sub


    Public Sub RecupereFile(ByVal FileName As String, ByRef Lines As List(Of String))

        Lines.Clear()
        Try
            ' File number 10 is also used by RecupereBlocFile, so these two routines must not have
            ' a file open at the same time.
            FileOpen(10, FileName, OpenMode.Input)
            Dim ligne As String

            ' EOF is tested before each read, so no trailing entry is added and nothing has to be
            ' removed afterwards.
            Do While Not EOF(10)
                ligne = LineInput(10)
                Lines.Add(ligne)
            Loop

        Catch
            GestionErreursACB("cls_LinesOfFile", "RecupereFile", "Erreur de lecture du fichier " & FileName)

        Finally
            FileClose(10)

        End Try

    End Sub
    Public Sub RecupereFileStream(ByVal FileName As String, ByRef Lines As List(Of String))
        Dim ligne As String
        Lines.Clear()
        Try
            ' Same end-of-file handling as Recupere2File, but the reader is disposed by Using even
            ' when an exception leaves the block.
            Using sr As New System.IO.StreamReader(FileName)
                Do
                    ligne = sr.ReadLine
                    Lines.Add(ligne)
                Loop Until ligne Is Nothing
                sr.Close()
            End Using

        Catch
            GestionErreursACB("cls_LinesOfFile", "RecupereFile", "Erreur de lecture du fichier " & FileName)

        Finally
            If Lines.Count > 0 AndAlso Lines(Lines.Count - 1) Is Nothing Then Lines.RemoveAt(Lines.Count - 1) 'On vire automatiquement la dernière ligne qui est vide

        End Try
    End Sub


    Public Sub EcrireFile(ByVal FileName As String, ByRef Lines As List(Of String))

        Dim StreamOut As System.IO.StreamWriter = Nothing

        Try
            ' False means the file is overwritten rather than appended to, and every entry of
            ' Lines becomes one line of text.
            StreamOut = My.Computer.FileSystem.OpenTextFileWriter(FileName, False)
            For i = 0 To Lines.Count - 1
                StreamOut.WriteLine(Lines(i))
            Next i
        Catch
            System.Windows.Forms.MessageBox.Show("Erreur Lecture Fichier " & FileName)
        Finally
            If StreamOut IsNot Nothing Then StreamOut.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Collects only the lines of the first block whose header matches BlocName, comparing both in
    ''' upper case with spaces trimmed; for example, BlocName " [Modem] " matches a line "[modem]".
    ''' </summary>
    Public Sub RecupereBlocFile(ByVal FileName As String, ByVal BlocName As String, ByRef Lines As List(Of String))

        Dim PasDebut As Boolean = False
        Dim ligne As String
        Dim fini As Boolean = False
        Dim bloc As String = BlocName.ToUpper.Trim
        Lines.Clear()

        Try
            FileOpen(10, FileName, OpenMode.Input)
            ' Reading stops as soon as the block has ended, so later blocks with the same name are
            ' never read.
            Do While Not (EOF(10) Or fini)
                ligne = LineInput(10)
                If PasDebut Then  'On est dedans, on recupere et on s'arrete si c'est une fin de bloc
                    ' The block ends at a line equal to "#ENDBLOC" in any case or at an empty
                    ' line, and neither line is kept; if the file ends first, the lines gathered
                    ' so far remain.
                    If ligne.ToUpper = "#ENDBLOC" Or ligne = "" Then
                        PasDebut = False
                        fini = True
                    Else
                        Lines.Add(ligne)
                    End If

                ElseIf ligne.ToUpper.Trim = bloc.Trim Then
                    PasDebut = True

                End If
            Loop

        Catch
            System.Windows.Forms.MessageBox.Show("Erreur Lecture Fichier " & FileName)
        Finally
            FileClose(10)

        End Try
    End Sub

    ''' <summary>
    ''' Splits Line on single characters and returns the pieces in Words from index 1, leaving index
    ''' 0 unused; for example, "a;bc;;d" with separator ";" gives Words(1)="a", Words(2)="bc",
    ''' Words(3)="d" and nbWords=3.
    ''' </summary>
    Public Sub DecomposeLine(ByVal Line As String, ByRef Separateurs() As String, _
                             ByRef Words() As String, ByRef nbWords As Integer)

        Dim j As Integer
        Dim debut As Integer = 0
        Dim taille As Integer = 0
        Dim separ As Boolean
        Dim mot As String

        nbWords = 0
        For i = 0 To Line.Length - 1
            mot = Line.Substring(i, 1)
            ' Separateurs must hold at least one element, and a separator longer than one
            ' character can never equal the one-character piece being tested.
            separ = (mot = Separateurs(0))
            j = -1
            While (j < Separateurs.GetUpperBound(0)) And (Not (separ))
                j = j + 1
                separ = (mot = Separateurs(j))
            End While
            If separ Then
                'On ajoute le morceau qui vient d'etre identifie
                If taille > 0 Then
                    'Oui y'a qqch a ajouter
                    AddWord(Line.Substring(debut, taille), Words, nbWords)
                    taille = 0
                End If
                ' Runs of separators give no empty words, because a word is added only when taille
                ' is above zero.
                debut = i + 1
            Else
                taille = taille + 1
            End If
        Next i
        'Check de la fin de la ligne maintenant
        If taille > 0 Then
            AddWord(Line.Substring(debut, taille), Words, nbWords)
        End If
    End Sub
    ''' <summary>
    ''' The first word resizes Words to two slots, dropping any earlier content, and each later word
    ''' grows the array by one; if no word is found, Words is left as the caller passed it.
    ''' </summary>
    Public Sub AddWord(ByVal NewWord As String, ByRef Words() As String, ByRef nbWords As Integer)
        If nbWords = 0 Then
            nbWords = 1
            ReDim Words(1)
            Words(1) = NewWord
        Else
            nbWords = nbWords + 1
            ReDim Preserve Words(nbWords)
            Words(nbWords) = NewWord
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the BimTemp folder from the archive: the whole file is read into FileBrut for the
    ''' data, and file number 12 is used to read the header with 1-based positions.
    ''' </summary>
    Public Sub DecompresseBIM(ByRef NomFichierBIM As String)
        Dim i, j As Integer
        Dim Sauter As Boolean
        Dim Debut, Longueur As Integer
        Dim NomFich As String
        Dim FileContent As Byte()
        Dim FileBrut As Byte()

        If My.Computer.FileSystem.FileExists(NomFichierBIM) Then

            Dim BIMVersion As Int16
            Dim BIMNbrFichier As Int16
            Dim currentFichier As Integer
            SupprimeBIM(RepACB.BimTemp)
            My.Computer.FileSystem.CreateDirectory(RepACB.BimTemp)
            FileBrut = My.Computer.FileSystem.ReadAllBytes(NomFichierBIM)
            FileOpen(12, NomFichierBIM, OpenMode.Binary)
            Try

            'Lecture du N° de version
            FileGet(12, BIMVersion, 1)
            'Lecture du nombre de fichiers
            FileGet(12, BIMNbrFichier, 3)
            Sauter = False
            ' Each directory entry is 40 bytes starting at byte 20, with a 30-character name, then
            ' a length at +30 and an offset at +34; entry 3, for example, starts at 100, so its
            ' length is read at 130 and its offset at 134.
            For currentFichier = 1 To BIMNbrFichier
                'On calcule l'adresse du nom de fichier courant
                Debut = 20 + (currentFichier - 1) * 40
                'On prend le nom de fichier
                NomFich = FileGetString(12, Debut, 30)
                'On prend la longueur
                FileGet(12, Longueur, Debut + 30)
                'On prend le decalage
                FileGet(12, j, Debut + 34)
                ' Entries with a blank name are skipped, so none of their bytes are copied.
                If Len(NomFich.Trim) > 0 Then
                    Try
                        ReDim FileContent(Longueur - 1)
                        ' The stored offset is 1-based while FileBrut is indexed from 0, so one is
                        ' subtracted before copying.
                        j = j - 1
                        'on extrait le fichier
                        For i = 0 To Longueur - 1
                            FileContent(i) = FileBrut(j + i)
                        Next i

                        'ecriture du fichier
                        Dim DossierBase As String = System.IO.Path.GetFullPath(RepACB.BimTemp & "\")
                        Dim CheminCible As String = System.IO.Path.GetFullPath(RepACB.BimTemp & "\" & NomFich.Trim)
                        ' A file is written only when its full path stays inside the BimTemp
                        ' folder, so a name that points outside that folder is skipped.
                        If CheminCible.StartsWith(DossierBase, StringComparison.OrdinalIgnoreCase) Then
                            My.Computer.FileSystem.WriteAllBytes(CheminCible, FileContent, False)
                        End If

                    Catch ex As System.Exception
                    End Try

                End If
            Next currentFichier
            Finally
                FileClose(12)
            End Try

        End If ' File Exists

    End Sub
    ''' <summary>
    ''' The argument is not used: the BimTemp folder is always the one deleted, together with its
    ''' contents, and any error is ignored.
    ''' </summary>
    Public Sub SupprimeBIM(ByRef NomFichierBIM As String)

        Try
            If My.Computer.FileSystem.DirectoryExists(RepACB.BimTemp) Then
                My.Computer.FileSystem.DeleteDirectory(RepACB.BimTemp, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
            Exit Sub

        Catch ex As Exception
        End Try

    End Sub
    Public Sub SupprimeLNG()
        Dim Files() As String

        ' Deletes every .LNG file in the Config folder; an error here is not caught and reaches
        ' the caller.
        Files = System.IO.Directory.GetFiles(RepACB.Config, "*.LNG")
        For i = 0 To Files.GetUpperBound(0)
            System.IO.File.Delete(Files(i))
        Next i

    End Sub

    ''' <summary>
    ''' Builds the string one character at a time, reading each from position Address plus j, so
    ''' Longueur reads give Longueur characters, padding included.
    ''' </summary>
    Public Function FileGetString(ByVal FileAccess As Integer, ByVal Address As Long, ByVal Longueur As Integer) As String
        Dim s As String = ""
        Dim c As Char
        For j As Long = 0 To Longueur - 1
            FileGet(FileAccess, c, Address + j)
            s += c
        Next
        FileGetString = s
    End Function
    ''' <summary>
    ''' Chemin écrit avec des "\" rendu au séparateur du système (Image.FromFile le passe tel quel).
    ''' </summary>
    Public Function CheminLocal(ByVal Chemin As String) As String
        Return Chemin.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

End Module
