Option Explicit On

Public Class Cls_Ouverture
    Public Shape As Enu_Shape = Enu_Shape.OUVERTURECIRCULAIRE
    Public Diametre As Double
    Private pHauteur As Double
    Private pLargeur As Double
    Public Remplissage As Enu_Remplissage = Enu_Remplissage.CELLULEOUVERTE
    Public xPos As Double
    Public yPos As Double
    ''' <summary>
    ''' Ring thickness. A ring-stiffened circle is drawn with an inner disk of diameter Diametre - 2
    ''' * tRing.
    ''' </summary>
    Public tRing As Double = 0.035
    Public bRing As Double = 0.125
    ''' <summary>
    ''' For an oblong opening, the distance from the left circle centre at xPos to the right circle
    ''' centre. The drawing and the second number label use it.
    ''' </summary>
    Public Entraxe As Double
    Public RaidissageLongi As Enu_RaidissageLongi = Enu_RaidissageLongi.NonRaidie
    Public lRaidissageVertical As Boolean = False
    'les raidisseurs
    Public Raidisseur As struc_Raidisseur

    ''' <summary>
    ''' Circular opening at a given position. Width and height both start equal to the diameter.
    ''' </summary>
    Public Sub New(ByVal Diametre As Double, ByVal xPos As Double, ByVal yPos As Double)
        Shape = Enu_Shape.OUVERTURECIRCULAIRE
        Me.Diametre = Diametre
        Me.xPos = xPos
        Me.yPos = yPos
        pHauteur = Diametre
        pLargeur = Diametre
        Raidisseur.lDefault = True
    End Sub

    ''' <summary>
    ''' Shape and fill are chosen by the caller and no position is given, so xPos and yPos stay 0.
    ''' </summary>
    Public Sub New(ByVal Shape As Enu_Shape, ByVal Diametre As Double, ByVal Remplissage As Enu_Remplissage)
        Me.Shape = Shape
        Me.Diametre = Diametre
        Me.Remplissage = Remplissage
        pHauteur = Diametre
        pLargeur = Diametre
        Raidisseur.lDefault = True
    End Sub

    ''' <summary>
    ''' Rectangular opening. Diametre also takes the height, so any code reading Diametre gets the
    ''' rectangle height.
    ''' </summary>
    Public Sub New(ByVal Largeur As Double, ByVal Hauteur As Double, ByVal xPos As Double, ByVal yPos As Double)
        Shape = Enu_Shape.OUVERTURERECTANGULAIRE
        Me.xPos = xPos
        Me.yPos = yPos
        pHauteur = Hauteur
        pLargeur = Largeur
        Diametre = Hauteur
        Raidisseur.lDefault = True
    End Sub


    Public Sub DrawFilled(ByRef MyGr As Graphics, ByVal ParAff As strAffichage, _
                                             ByVal lCourbe As Boolean, _
                                             ByVal lSelected As Boolean, _
                                             ByVal lNum As Boolean, _
                                             ByVal Number As Integer, _
                                             ByRef MyFont As Font)

        ' Draws at the opening's own xPos through the overload below.
        DrawFilled(MyGr, ParAff, xPos, lCourbe, lSelected, lNum, Number, MyFont)
    End Sub

    ''' <summary>
    ''' xImpo replaces xPos as the horizontal position for straight beams only; curved beams ignore
    ''' it. Colours come from the shared ColorSelectedCell, ColorOuverture, ColorFilled and
    ''' ColorRing, and world coordinates go to screen through xEcran and yEcran with ParAff.
    ''' </summary>
    Public Sub DrawFilled(ByRef MyGr As Graphics, ByVal ParAff As strAffichage, ByVal xImpo As Double, _
                                             ByVal lCourbe As Boolean, _
                                             ByVal lSelected As Boolean, _
                                             ByVal lNum As Boolean, _
                                             ByVal Number As Integer, _
                                             ByRef MyFont As Font)

        Dim MyBrush As Brush = Nothing
        Dim xOuv As Double                              'positions de l'ouverture
        Dim yOuv As Double
        Dim Pt1 As PointF
        Dim Pt2 As PointF
        Dim MyHatchBrush As Drawing2D.HatchBrush
        Dim MyRegBrush As SolidBrush

        'calcul des positions de l'ouverture
        If lCourbe Then
            ' On a curved beam xPos is an angle measured from vertical and yPos a radius,
            ' converted to Cartesian coordinates. Example: angle 0 and radius 2 give (0, 2).
            xOuv = Math.Sin(xPos) * yPos
            yOuv = Math.Cos(xPos) * yPos
        Else
            xOuv = xImpo
            yOuv = yPos
        End If

        ' Selection overrides fill. A selected opening gets a yellow-to-selected gradient.
        ' Otherwise open and ring-stiffened openings get a whitesmoke gradient, and closed ones a
        ' solid colour.
        Select Case Shape
            Case Enu_Shape.OUVERTURERECTANGULAIRE
                'Gradient
                If lSelected Then
                    ' The gradient runs from the top-left corner to the bottom-right corner, both
                    ' in screen coordinates.
                    Pt1 = New PointF(xEcran(ParAff, xOuv - Largeur / 2), yEcran(ParAff, yOuv + Hauteur / 2))
                    Pt2 = New PointF(xEcran(ParAff, xOuv + Largeur / 2), yEcran(ParAff, yOuv - Hauteur / 2))
                    MyBrush = New Drawing2D.LinearGradientBrush(Pt1, Pt2, System.Drawing.Color.Yellow, ColorSelectedCell.Couleur)
                Else
                    If Remplissage <> Enu_Remplissage.CELLULEFERMEE Then
                        Pt1 = New PointF(xEcran(ParAff, xOuv - Largeur / 2), yEcran(ParAff, yOuv + Hauteur / 2))
                        Pt2 = New PointF(xEcran(ParAff, xOuv + Largeur / 2), yEcran(ParAff, yOuv - Hauteur / 2))
                        MyBrush = New Drawing2D.LinearGradientBrush(Pt1, Pt2, System.Drawing.Color.WhiteSmoke, ColorOuverture.Couleur)

                    Else
                        MyBrush = New SolidBrush(ColorFilled.Couleur)
                    End If
                End If

                'Contour
                AddRectanglePleinRayon(MyGr, MyBrush, Pens.Black, xOuv - Largeur / 2, yOuv + Hauteur / 2, xOuv + Largeur / 2, yOuv - Hauteur / 2, 0.025, ParAff, True, True)
                ' The number sits a quarter of the height below the centre.
                If lNum Then
                    AddTexte(MyGr, System.Drawing.Brushes.Black, CStr(Number), MyFont, xOuv, yOuv - Hauteur / 4, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)
                End If

            Case Enu_Shape.OUVERTURECIRCULAIRE
                'Gradient
                If lSelected Then
                    Pt1 = New PointF(xEcran(ParAff, xOuv - Diametre / 2), yEcran(ParAff, yOuv + Diametre / 2))
                    Pt2 = New PointF(xEcran(ParAff, xOuv + Diametre / 2), yEcran(ParAff, yOuv - Diametre / 2))
                    MyBrush = New Drawing2D.LinearGradientBrush(Pt1, Pt2, System.Drawing.Color.Yellow, ColorSelectedCell.Couleur)
                Else
                    If Remplissage <> Enu_Remplissage.CELLULEFERMEE Then
                        Pt1 = New PointF(xEcran(ParAff, xOuv - Diametre / 2), yEcran(ParAff, yOuv + Diametre / 2))
                        Pt2 = New PointF(xEcran(ParAff, xOuv + Diametre / 2), yEcran(ParAff, yOuv - Diametre / 2))
                        MyBrush = New Drawing2D.LinearGradientBrush(Pt1, Pt2, System.Drawing.Color.WhiteSmoke, ColorOuverture.Couleur)
                    Else
                        MyBrush = New SolidBrush(ColorFilled.Couleur)
                    End If
                End If

                'Physique
                Select Case Remplissage                                 '9.6: ajout de la cellule fermée rayée
                    ' A closed cell is a solid disk with a diagonal hatch drawn over the same
                    ' circle.
                    Case Enu_Remplissage.CELLULEFERMEE
                        MyHatchBrush = New Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.Transparent)
                        AddCerclePlein(MyGr, MyBrush, xOuv, yOuv, Diametre, ParAff, False)
                        AddCerclePlein(MyGr, MyHatchBrush, xOuv, yOuv, Diametre, ParAff, True)
                        MyHatchBrush.Dispose()
                    Case Enu_Remplissage.CELLULEOUVERTE
                        AddCerclePlein(MyGr, MyBrush, xOuv, yOuv, Diametre, ParAff, True)
                    ' Full disk in ring colour, then an inner disk with the opening brush, leaving
                    ' a visible annulus tRing wide. With Diametre 0.5 and tRing 0.035 the inner
                    ' disk is 0.43.
                    Case Enu_Remplissage.CELLULERAIDIE
                        MyRegBrush = New SolidBrush(ColorRing.Couleur)
                        AddCerclePlein(MyGr, MyRegBrush, xOuv, yOuv, Diametre, ParAff, True)
                        AddCerclePlein(MyGr, MyBrush, xOuv, yOuv, Diametre - 2 * tRing, ParAff, True)
                        MyRegBrush.Dispose()
                End Select
                If lNum Then
                    AddTexte(MyGr, System.Drawing.Brushes.Black, CStr(Number), MyFont, xOuv, yOuv - Diametre / 4, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)
                End If
                MyBrush.Dispose()
            ' When not selected, an oblong is always solid ColorOuverture, whatever Remplissage
            ' holds.
            Case Enu_Shape.OUVERTUREOBLONGUE

                'Gradient
                If lSelected Then
                    Pt1 = New PointF(xEcran(ParAff, xOuv - Diametre / 2), yEcran(ParAff, yOuv + Diametre / 2))
                    Pt2 = New PointF(xEcran(ParAff, xOuv + Entraxe + Diametre / 2), yEcran(ParAff, yOuv - Diametre / 2))
                    MyBrush = New Drawing2D.LinearGradientBrush(Pt1, Pt2, System.Drawing.Color.Yellow, ColorSelectedCell.Couleur)
                Else
                    MyBrush = New SolidBrush(ColorOuverture.Couleur)
                End If
                AddTrouOblongPlein(MyGr, MyBrush, xOuv, yOuv, Diametre, Entraxe, ParAff, True)
                MyBrush.Dispose()

                ' Two labels, Number and Number + 1, at the two circle centres. An oblong
                ' therefore uses two numbers in the caller's numbering.
                If lNum Then
                    AddTexte(MyGr, System.Drawing.Brushes.Black, CStr(Number), MyFont, xOuv, yOuv - Diametre / 4, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)
                    AddTexte(MyGr, System.Drawing.Brushes.Black, CStr(Number + 1), MyFont, xOuv + Entraxe, yOuv - Diametre / 4, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)
                End If
        End Select
        If MyBrush IsNot Nothing Then MyBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Highlight variant. It draws at xPos and the caller's yCentre with no curved conversion,
    ''' using a red-to-selected gradient and sizes shrunk by CoeffDilatation. Only circular and
    ''' oblong shapes produce any drawing.
    ''' </summary>
    Public Sub TouchedDrawFilled(ByRef MyGr As Graphics, ByVal ParAff As strAffichage, _
                                             ByVal yCentre As Single, _
                                             ByVal lNum As Boolean, _
                                             ByVal Number As Integer, _
                                             ByRef MyFont As Font)
        Dim MyBrush As Brush
        Dim Pt1 As PointF
        Dim Pt2 As PointF
        Dim MyNewBrush As Drawing2D.HatchBrush
        Dim CoeffDilatation As Single = 0.9

        Select Case Shape
            Case Enu_Shape.OUVERTURECIRCULAIRE
                Pt1 = New PointF(xEcran(ParAff, xPos - Diametre / 2), yEcran(ParAff, yCentre + Diametre / 2))
                Pt2 = New PointF(xEcran(ParAff, xPos + Diametre / 2), yEcran(ParAff, yCentre - Diametre / 2))
                MyBrush = New Drawing2D.LinearGradientBrush(Pt1, Pt2, System.Drawing.Color.Red, ColorSelectedCell.Couleur)
                Select Case Remplissage      '9.6: ajout de la cellule fermée rayée
                    Case Enu_Remplissage.CELLULEFERMEE
                        MyNewBrush = New Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.Transparent)
                        AddCerclePlein(MyGr, MyBrush, xPos, yCentre, CoeffDilatation * Diametre, ParAff, False)
                        AddCerclePlein(MyGr, MyNewBrush, xPos, yCentre, CoeffDilatation * Diametre, ParAff, True)
                        MyNewBrush.Dispose()
                    Case Enu_Remplissage.CELLULEOUVERTE
                        AddCerclePlein(MyGr, MyBrush, xPos, yCentre, CoeffDilatation * Diametre, ParAff, True)
                    Case Enu_Remplissage.CELLULERAIDIE
                        ' Only the inner disk is drawn, scaled. With Diametre 0.5 and tRing 0.035
                        ' that is 0.9 × 0.43 = 0.387.
                        AddCerclePlein(MyGr, MyBrush, xPos, yCentre, CoeffDilatation * (Diametre - 2 * tRing), ParAff, True)
                End Select

                If lNum Then
                    AddTexte(MyGr, System.Drawing.Brushes.Black, CStr(Number), MyFont, xPos, yCentre - Diametre / 4, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)
                End If
                MyBrush.Dispose()
            Case Enu_Shape.OUVERTUREOBLONGUE
                ' The point names are swapped compared with DrawFilled, but the gradient still
                ' runs from the left end's top to the right end's bottom.
                Pt2 = New PointF(xEcran(ParAff, xPos - Diametre / 2), yEcran(ParAff, yCentre + Diametre / 2))
                Pt1 = New PointF(xEcran(ParAff, xPos + Entraxe + Diametre / 2), yEcran(ParAff, yCentre - Diametre / 2))
                MyBrush = New Drawing2D.LinearGradientBrush(Pt2, Pt1, System.Drawing.Color.Red, ColorSelectedCell.Couleur)
                AddTrouOblongPlein(MyGr, MyBrush, xPos, yCentre, CoeffDilatation * Diametre, Entraxe, ParAff, True)
                MyBrush.Dispose()
                If lNum Then
                    AddTexte(MyGr, System.Drawing.Brushes.Black, CStr(Number), MyFont, xPos, yCentre - Diametre / 4, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)
                    AddTexte(MyGr, System.Drawing.Brushes.Black, CStr(Number + 1), MyFont, xPos + Entraxe, yCentre - Diametre / 4, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' A constant 0.025, the same value DrawFilled passes literally as the corner radius for
    ''' rectangles.
    ''' </summary>
    Public ReadOnly Property RayonDessin() As Double
        Get
            Return 0.025
        End Get
    End Property

    Public Enum Enu_Remplissage
        CELLULEOUVERTE = 0
        CELLULEFERMEE = 1
        CELLULERAIDIE = 2
    End Enum

    Public Enum Enu_Shape
        OUVERTURECIRCULAIRE = 0
        OUVERTUREOBLONGUE = 1
        OUVERTUREOBLONGUEAGAUCHE = 2
        OUVERTURERECTANGULAIRE = 3
    End Enum

    Public Enum Enu_RaidissageLongi
        NonRaidie = 0
        SingleSided = 1
        DoubleSided = 2
    End Enum

    ''' <summary>
    ''' Signed vertical offset from yRef, positive when the opening lies above it. Example: yPos 0.4
    ''' and yRef 0.3 give 0.1.
    ''' </summary>
    Public Function Excentrement(ByVal yRef As Double) As Double
        Return Me.yPos - yRef
    End Function

    ''' <summary>
    ''' For a circle, width maps to Diametre, so setting Largeur also changes Hauteur. A rectangle
    ''' uses its own field. The setter ignores other shapes.
    ''' </summary>
    Public Property Largeur() As Double
        Get
            Select Case Shape
                Case Enu_Shape.OUVERTURECIRCULAIRE
                    Return Me.Diametre
                Case Enu_Shape.OUVERTURERECTANGULAIRE
                    Return pLargeur
                Case Enu_Shape.OUVERTUREOBLONGUE, Enu_Shape.OUVERTUREOBLONGUEAGAUCHE
            End Select
        End Get
        Set(ByVal value As Double)
            Select Case Shape
                Case Enu_Shape.OUVERTURECIRCULAIRE
                    Me.Diametre = value
                Case Enu_Shape.OUVERTURERECTANGULAIRE
                    pLargeur = value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Mirrors Largeur: a circle shares Diametre, a rectangle keeps pHauteur.
    ''' </summary>
    Public Property Hauteur() As Double
        Get
            Select Case Shape
                Case Enu_Shape.OUVERTURECIRCULAIRE
                    Return Me.Diametre
                Case Enu_Shape.OUVERTURERECTANGULAIRE
                    Return pHauteur
                Case Enu_Shape.OUVERTUREOBLONGUE, Enu_Shape.OUVERTUREOBLONGUEAGAUCHE
            End Select
        End Get
        Set(ByVal value As Double)
            Select Case Shape
                Case Enu_Shape.OUVERTURECIRCULAIRE
                    Me.Diametre = value
                Case Enu_Shape.OUVERTURERECTANGULAIRE
                    pHauteur = value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' For a circle, 0.7 times the diameter (0.5 gives 0.35). For a rectangle, its full width.
    ''' </summary>
    Public ReadOnly Property LargeurEffective() As Double
        Get
            Select Case Shape
                Case Enu_Shape.OUVERTURECIRCULAIRE
                    Return Me.Diametre * 0.7
                Case Enu_Shape.OUVERTURERECTANGULAIRE
                    Return pLargeur
                Case Enu_Shape.OUVERTUREOBLONGUE, Enu_Shape.OUVERTUREOBLONGUEAGAUCHE
            End Select
        End Get
    End Property

    ''' <summary>
    ''' For a circle, 0.45 times the diameter (0.5 gives 0.225). For a rectangle, its full width.
    ''' </summary>
    Public ReadOnly Property LargeurEquivalente() As Double
        Get
            Select Case Shape
                Case Enu_Shape.OUVERTURECIRCULAIRE
                    Return Me.Diametre * 0.45
                Case Enu_Shape.OUVERTURERECTANGULAIRE
                    Return pLargeur
                Case Enu_Shape.OUVERTUREOBLONGUE, Enu_Shape.OUVERTUREOBLONGUEAGAUCHE
            End Select
        End Get
    End Property

    ''' <summary>
    ''' For a circle, 0.9 times the diameter (0.5 gives 0.45). For a rectangle, its full height.
    ''' </summary>
    Public ReadOnly Property HauteurEquivalente() As Double
        Get
            Select Case Shape
                Case Enu_Shape.OUVERTURECIRCULAIRE
                    Return 0.9 * Me.Diametre
                Case Enu_Shape.OUVERTURERECTANGULAIRE
                    Return pHauteur
                Case Enu_Shape.OUVERTUREOBLONGUE, Enu_Shape.OUVERTUREOBLONGUEAGAUCHE
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Shape is copied first because the Largeur and Hauteur setters route by Shape. For a circle,
    ''' Diametre is then written three times with the same value. For a rectangle, Diametre takes
    ''' the source height and the setters fill pLargeur and pHauteur.
    ''' </summary>
    Public Sub TransfertFrom(ByVal MyOuv As Cls_Ouverture)

        Shape = MyOuv.Shape
        Remplissage = MyOuv.Remplissage
        RaidissageLongi = MyOuv.RaidissageLongi
        lRaidissageVertical = MyOuv.lRaidissageVertical
        Raidisseur = MyOuv.Raidisseur

        xPos = MyOuv.xPos
        yPos = MyOuv.yPos
        Diametre = MyOuv.Diametre
        Largeur = MyOuv.Largeur
        Hauteur = MyOuv.Hauteur
        Entraxe = MyOuv.Entraxe
        tRing = MyOuv.tRing
        bRing = MyOuv.bRing
    End Sub
End Class
