'Position de l'épaisseur de largeur effective
Public Class Bordures
    Public Const Aucun As Integer = 0
    Public Const Gauche As Integer = 1
    Public Const Haut As Integer = 2
    Public Const Droite As Integer = 4
    Public Const Bas As Integer = 8
    ''' <summary>
    ''' Each side is a separate bit, so sides combine with Or; Tous is 1 + 2 + 4 + 8 = 15.
    ''' </summary>
    Public Const Tous As Integer = 15
End Class
