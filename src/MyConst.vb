''' <summary>
''' Shared values for the whole program. MODECALCUL and MODEDESIGN are Shared fields rather than
''' constants, so other code can change them at run time.
''' </summary>
Public Class MyConst

    Public Shared REPTRAVAIL As String

    'Adresse des services web (export BIM, mises à jour), clé URLSERVICES du fichier INI ; par défaut cette machine, où répond stubs/services.py
    Public Shared URLSERVICESWEB As String = "http://127.0.0.1:8765/"

    Public Const NFACCES As Integer = 10
    Public Const NFBINFI As Integer = 11
    Public Const NFBIM As Integer = 12

    'Modes
    Public Shared MODECALCUL As Integer = 0
    Public Shared MODEDESIGN As Integer = 1

    'Native
    Public Shared SEPARATEURS_1 As String() = {" ", "=", ";"}

    'SEPARATEUR DECIMAL
    Public Shared SEPDECIMAL As String = Mid(Format(1.1, "0.0"), 2, 1)

    Public Shared SEPARATEURS_NDC As String() = {" "}

End Class
