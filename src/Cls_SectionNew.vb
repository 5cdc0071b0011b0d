''' <summary>
''' Holds an I-section's range, label and dimensions; the constructor sets only range and label and
''' turns lSoft on, leaving every dimension at zero.
''' </summary>
Public Class Cls_SectionNew

    Public Gamme As String
    Public Etiquette As String
    Public Ht As Double
    Public Bf As Double
    Public Tf As Double
    Public Tw As Double
    Public Rc As Double
    Public IndDeliv() As Int16
    Public IndStandart() As Int16
    Public lSoft As Boolean

    Public Sub New(ByVal MyGamme As String, ByVal MyLabel As String)
        Gamme = MyGamme
        Etiquette = MyLabel
        lSoft = True
    End Sub
End Class
