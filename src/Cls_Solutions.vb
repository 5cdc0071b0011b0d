Public Class Cls_Solutions
    ' proprietes: valables sur l'ensemble des solutions
    Public nbOuvertures As Integer
    Public Diametre As Double
    Public wMontant As Double
    Public CutTop As Double
    Public CutBot As Double
    Public HMembSup As Double
    Public HMembInf As Double
    Public HTotale As Double

    Public Sub New(ByVal Diametre As Double, ByVal wMontant As Double, ByVal nbOuv As Integer, _
                    ByVal HMembSup As Double, ByVal HMembInf As Double)

        Me.Diametre = Diametre
        Me.wMontant = wMontant
        nbOuvertures = nbOuv
        Me.HMembInf = HMembInf
        Me.HMembSup = HMembSup
        ' HTotale is set once from the two heights, so HMembSup 300 and HMembInf 250 give 550;
        ' later edits to either height leave it as it was, and CutTop and CutBot start at zero.
        HTotale = HMembSup + HMembInf

    End Sub
End Class
