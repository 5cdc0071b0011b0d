Public Class cls_TablesMV
    Public lELU As Boolean = True
    Public NbPos As Integer = 0
    Public xPos As Double()
    Public M As Double()
    ''' <summary>
    ''' V has two indices, while xPos and M have one.
    ''' </summary>
    Public V As Double(,)
    Public qEdSup As Double
    Public NormalF As Double
End Class
