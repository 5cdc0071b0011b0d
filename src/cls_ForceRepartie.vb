''' <summary>
''' Distributed load from xPos1 to xPos2, with ForceQ1 at the start and ForceQ2 at the end, so it
''' can be trapezoidal.
''' </summary>
Public Class Cls_ForceRepartie
    Enum Enu_Orientation
        Normale = 0
        Verticale = 1
        Projetee = 2
    End Enum

    Public ForceQ1, ForceQ2, xPos1, xPos2 As Double
    Public Type As Enu_Orientation = Enu_Orientation.Normale
    Private ColorDeg As Color = Color.Cornsilk

    Public Sub New(ByVal ForceQ1 As Double, ByVal ForceQ2 As Double, ByVal x1 As Double, ByVal x2 As Double)
        Me.ForceQ1 = ForceQ1
        xPos1 = x1
        Me.ForceQ2 = ForceQ2
        xPos2 = x2
    End Sub
    Public Sub Draw(ByRef MyGr As Drawing.Graphics, ByRef ParAff As strAffichage, ByVal xPos1 As Double, ByVal xPos2 As Double, ByVal yForce As Double, ByVal Couleur As Color, ByVal kMult As Double, ByVal dCarac As Double, ByVal lLegende As Boolean)
        Dim eSep As Double
        Dim F1, F2 As Double
        Dim MyGradBrush As Drawing.Drawing2D.LinearGradientBrush
        ' The vertical gradient runs at mid-length, from 2.5 dCarac above the taller scaled
        ' intensity down to yForce. Draw's xPos1 and xPos2 parameters hide the fields.
        Dim pDef As New System.Drawing.PointF(CSng(xEcran(ParAff, (xPos1 + xPos2) / 2.0)), CSng(yEcran(ParAff, yForce + 2.5 * dCarac + kMult * Math.Max(ForceQ1, ForceQ2))))
        Dim p2 As New System.Drawing.PointF(CSng(xEcran(ParAff, (xPos1 + xPos2) / 2.0)), CSng(yEcran(ParAff, yForce)))
        MyGradBrush = New System.Drawing.Drawing2D.LinearGradientBrush(pDef, p2, ColorDeg, Couleur)

        F1 = kMult * ForceQ1
        F2 = kMult * ForceQ2
        ' Both intensities are scaled by kMult with no minimum length, unlike Cls_Force.
        AddFlecheRepPlein(MyGr, MyGradBrush, xPos1, yForce, xPos2, yForce, F1, F2, dCarac, dCarac, 2 * dCarac, ParAff, True)

        MyGradBrush.Dispose()
    End Sub

End Class
