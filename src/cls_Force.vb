''' <summary>
''' Point load drawn as a filled arrow at xPos. Force is scaled by kMult into a drawing length.
''' </summary>
Public Class Cls_Force
    Enum Enu_Orientation
        Normale = 0
        Verticale = 1
    End Enum


    Public Force, xPos As Double
    Public Type As Enu_Orientation = Enu_Orientation.Verticale
    ''' <summary>
    ''' Light start colour of the gradient, which runs to the caller's colour along the arrow.
    ''' </summary>
    Private ColorDeg As Color = Color.Cornsilk

    Public Sub New(ByVal Force As Double, ByVal xPos As Double)
        Type = Enu_Orientation.Verticale
        Me.Force = Force
        Me.xPos = xPos
    End Sub
    Public Sub Draw(ByRef MyGr As Drawing.Graphics, ByRef ParAff As strAffichage, _
                    ByVal yForce As Double, ByVal Couleur As Color, ByVal kMult As Double, _
                    ByVal dCarac As Double, ByVal lLegende As Boolean)
        Dim eSep As Double
        Dim MyGradBrush As Drawing.Drawing2D.LinearGradientBrush
        ' The gradient spans from 0.9 × xPos at the arrow's top to 1.1 × xPos at its tip.
        Dim p1 As New System.Drawing.PointF(xEcran(ParAff, 0.9F * xPos), yEcran(ParAff, yForce + kMult * Force))
        Dim pDef As Drawing.PointF = p1
        Dim p2 As New System.Drawing.PointF(xEcran(ParAff, 1.1F * xPos), yEcran(ParAff, yForce))
        MyGradBrush = New System.Drawing.Drawing2D.LinearGradientBrush(pDef, p2, ColorDeg, Couleur)

        eSep = kMult * Force
        ' A load whose scaled length exceeds 1.25 dCarac is drawn to scale with a full-size head.
        ' Smaller loads get a fixed 1.25 dCarac arrow with a half-size head so they stay visible.
        ' Example: dCarac 0.1 and a scaled length of 0.05 draw a 0.125 arrow.
        If Math.Abs(eSep) > dCarac * 1.25 Then
            AddFlechePlein(MyGr, MyGradBrush, xPos, yForce, kMult * Force, dCarac, dCarac, 2 * dCarac, ParAff, True, False)
        Else
            AddFlechePlein(MyGr, MyGradBrush, xPos, yForce, dCarac * 1.25, dCarac / 2.0, dCarac / 2.0, dCarac, ParAff, True, False)
        End If
        If lLegende Then
            Dim LegendeAddOn As String
            Dim MyBrush As New SolidBrush(Couleur)
            LegendeAddOn = GetString(Force, Enu_TypeVariable.Force)
            AddTexte(MyGr, MyBrush, LegendeAddOn, MyFontNormal, xPos + dCarac, yForce + kMult * Force / 2, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            MyBrush.Dispose()
        End If
        MyGradBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Same arrow at a caller-given xPos, which hides the field. The gradient spans xPos ± dCarac.
    ''' With lLegende, the formatted force is written to the right of the arrow at half its scaled
    ''' height.
    ''' </summary>
    Public Sub Draw(ByRef MyGr As Drawing.Graphics, ByRef ParAff As strAffichage, _
                    ByVal xPos As Double, ByVal yForce As Double, ByVal Couleur As Color, _
                    ByVal kMult As Double, ByVal dCarac As Double, ByVal lLegende As Boolean)
        Dim eSep As Double
        Dim MyGradBrush As Drawing.Drawing2D.LinearGradientBrush
        Dim p1 As New System.Drawing.PointF(xEcran(ParAff, xPos - dCarac), yEcran(ParAff, yForce + kMult * Force))
        Dim pDef As Drawing.PointF = p1
        Dim p2 As New System.Drawing.PointF(xEcran(ParAff, xPos + dCarac), yEcran(ParAff, yForce))
        MyGradBrush = New System.Drawing.Drawing2D.LinearGradientBrush(pDef, p2, ColorDeg, Couleur)

        eSep = kMult * Force
        If Math.Abs(eSep) > dCarac * 1.25 Then
            AddFlechePlein(MyGr, MyGradBrush, xPos, yForce, kMult * Force, dCarac, dCarac, 2 * dCarac, ParAff, True, False)
        Else
            AddFlechePlein(MyGr, MyGradBrush, xPos, yForce, dCarac * 1.25, dCarac / 2.0, dCarac / 2.0, dCarac, ParAff, True, False)
        End If

        If lLegende Then
            Dim LegendeAddOn As String
            Dim MyBrush As New SolidBrush(Couleur)
            LegendeAddOn = GetString(Force, Enu_TypeVariable.Force)
            AddTexte(MyGr, MyBrush, LegendeAddOn, MyFontNormal, xPos + dCarac, yForce + kMult * Force / 2, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            MyBrush.Dispose()
        End If
        ' Brushes hold GDI+ resources, so both are disposed after drawing.
        MyGradBrush.Dispose()
    End Sub
End Class
