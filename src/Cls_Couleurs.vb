Public Class Cls_Couleurs

    Public Couleur As System.Drawing.Color

    ''' <summary>
    ''' Holds the colour given at construction; nothing here changes it.
    ''' </summary>
    Public Sub New(ByVal MyColor As System.Drawing.Color)
        Couleur = MyColor
    End Sub
End Class
