''' <summary>
''' The recent-files list of the File menu: at most nMax paths, the newest first, kept in a
''' binary file (the count, then each path).
''' </summary>
Public Class Cls_RememberOpenFile

    Public Class ListeFichiers
        Public NomFichier As New List(Of String)
    End Class

    Public MaListe As New ListeFichiers
    Private nMax As Integer

    Public Sub New(ByVal nMax As Integer)
        Me.nMax = nMax
    End Sub

    'Relit la liste ; un fichier absent ou illisible donne une liste vide
    Public Sub Initialise(ByVal File As String)
        MaListe.NomFichier.Clear()
        If Not System.IO.File.Exists(File) Then Exit Sub
        Try
            Using Lecteur As New System.IO.BinaryReader(System.IO.File.OpenRead(File))
                Dim n As Integer = Lecteur.ReadInt32
                For i As Integer = 1 To Math.Min(n, nMax)
                    MaListe.NomFichier.Add(Lecteur.ReadString)
                Next
            End Using
        Catch ex As Exception
            MaListe.NomFichier.Clear()
        End Try
    End Sub

    Public Sub AddFile(ByVal File As String)
        MaListe.NomFichier.RemoveAll(Function(f) String.Equals(f, File, StringComparison.OrdinalIgnoreCase))
        MaListe.NomFichier.Insert(0, File)
        If MaListe.NomFichier.Count > nMax Then MaListe.NomFichier.RemoveRange(nMax, MaListe.NomFichier.Count - nMax)
    End Sub

    Public Sub StockeInBinFile(ByVal File As String)
        Try
            Using Ecrivain As New System.IO.BinaryWriter(System.IO.File.Create(File))
                Ecrivain.Write(MaListe.NomFichier.Count)
                For Each Nom As String In MaListe.NomFichier
                    Ecrivain.Write(Nom)
                Next
            End Using
        Catch ex As Exception
            GestionErreursACB("Cls_RememberOpenFile", "StockeInBinFile", ex.Message)
        End Try
    End Sub

End Class
