''' <summary>
''' Lines of a text file: the whole file, or one block of it (the lines after the header #BLOC up
''' to #ENDBLOC or an empty line), read through the routines of Mod_AccesFichiers.
''' </summary>
Public Class cls_LinesOfFile

    Public Lines As New List(Of String)

    'Lit tout le fichier ; lSansVides retire les lignes vides
    Public Sub New(ByVal FileName As String, ByVal lSansVides As Boolean)
        Recupere2File(FileName, Lines)
        If lSansVides Then Lines.RemoveAll(Function(l) l Is Nothing OrElse l.Trim = "")
    End Sub

    'Lit seulement le bloc Bloc du fichier
    Public Sub New(ByVal FileName As String, ByVal Bloc As String)
        LireFile(FileName, Bloc)
    End Sub

    Public ReadOnly Property LineNumber() As Integer
        Get
            Return Lines.Count
        End Get
    End Property

    Public Sub LireFile(ByVal FileName As String, ByVal Bloc As String)
        RecupereBlocFile(FileName, Bloc, Lines)
    End Sub

    'Remplit le dictionnaire avec les lignes CLE = texte du bloc lu
    Public Sub CreationBloc(ByRef Dico As Dictionary(Of String, String))
        If Dico Is Nothing Then Dico = New Dictionary(Of String, String)
        Dico.Clear()
        For Each Ligne As String In Lines
            Dim Pos As Integer = Ligne.IndexOf("="c)
            If Pos > 0 Then Dico(Ligne.Substring(0, Pos).Trim) = Ligne.Substring(Pos + 1).Trim
        Next
    End Sub

End Class
