#Region "Imports"
Imports System.Drawing.Drawing2D
#End Region

Friend Module Mod_OutilsGraph

#Region "Graphique"

    Public Enum VerticalAlignement As Integer
        Bottom = 0
        Middle = 1
        Top = 2
    End Enum

    Public ParAff As strAffichage

    Public Function LongueurChaine(ByVal MyGr As System.Drawing.Graphics, ByVal Symbol As String, ByVal Indice As String, ByVal lGrec As Boolean, ByVal FontNormal As System.Drawing.Font, ByVal FontSymbol As System.Drawing.Font, ByVal FontIndice As System.Drawing.Font) As Single
        If lGrec Then
            Return MyGr.MeasureString(Symbol, FontSymbol).Width + MyGr.MeasureString(Indice, FontIndice).Width
        End If
        Return MyGr.MeasureString(Symbol, FontNormal).Width + MyGr.MeasureString(Indice, FontIndice).Width
    End Function

    Public Sub AddRectanglePleinRayon(ByRef MyGr As System.Drawing.Graphics, ByVal MyBrush As System.Drawing.Brush, ByVal MyPen As System.Drawing.Pen, ByVal xo As Double, ByVal yo As Double, ByVal xe As Double, ByVal ye As Double, ByVal Rayon As Double, ByVal ParAff As strAffichage, ByVal lRemplissage As Boolean, ByVal lContour As Boolean)
        Dim AlphaTmp As Double
        Dim AngleTmp As Double
        Dim i As Integer
        Dim R As Single
        Dim xmin, xmax, ymin, ymax As Single
        Dim ListX As New System.Collections.Generic.List(Of Single)
        Dim xCent, yCent As Single
        Dim ListY As New System.Collections.Generic.List(Of Single)

        xmin = CSng(Math.Min(xo, xe))
        xmax = CSng(Math.Max(xo, xe))
        ymax = CSng(Math.Max(yo, ye))
        ymin = CSng(Math.Min(yo, ye))
        R = CSng(Rayon)
        AngleTmp = 15.0 * Math.PI / 180 '15° en radians

        'Pas de rayon -> rectangle ordinaire
        If Rayon = 0 Then
            AddRectanglePlein(MyGr, MyBrush, MyPen, xo, yo, xe, ye, ParAff, lRemplissage, lContour)
        Else
            ListX.Add(xmin + R)
            ListY.Add(ymax)
            ListX.Add(xmax - R)
            ListY.Add(ymax)
            'xmax, ymax -> PI/2 à 0°
            xCent = xmax - R
            yCent = ymax - R
            For i = 1 To 5
                AlphaTmp = Math.PI / 2.0 - i * AngleTmp
                ListX.Add(xCent + R * CSng(Math.Cos(AlphaTmp)))
                ListY.Add(yCent + R * CSng(Math.Sin(AlphaTmp)))
            Next
            ListX.Add(xmax)
            ListY.Add(ymax - R)
            ListX.Add(xmax)
            ListY.Add(ymin + R)
            'xmax, ymin -> 0 à -PI/2
            xCent = xmax - R
            yCent = ymin + R
            For i = 1 To 5
                AlphaTmp = -i * AngleTmp
                ListX.Add(xCent + R * CSng(Math.Cos(AlphaTmp)))
                ListY.Add(yCent + R * CSng(Math.Sin(AlphaTmp)))
            Next
            ListX.Add(xmax - R)
            ListY.Add(ymin)
            ListX.Add(xmin + R)
            ListY.Add(ymin)
            'xmin, ymin -> -PI/2 à -PI
            xCent = xmin + R
            yCent = ymin + R
            For i = 1 To 5
                AlphaTmp = -Math.PI / 2.0 - i * AngleTmp
                ListX.Add(xCent + R * CSng(Math.Cos(AlphaTmp)))
                ListY.Add(yCent + R * CSng(Math.Sin(AlphaTmp)))
            Next
            ListX.Add(xmin)
            ListY.Add(ymin + R)
            ListX.Add(xmin)
            ListY.Add(ymax - R)
            'xmin, ymax -> PI à PI/2
            xCent = xmin + R
            yCent = ymax - R
            For i = 1 To 5
                AlphaTmp = Math.PI - i * AngleTmp
                ListX.Add(xCent + R * CSng(Math.Cos(AlphaTmp)))
                ListY.Add(yCent + R * CSng(Math.Sin(AlphaTmp)))
            Next
            ListX.Add(ListX(0))
            ListY.Add(ListY(0))
            TraiteZone(MyGr, MyBrush, MyPen, ListX, ListY, ParAff, lContour, lRemplissage)
        End If
    End Sub

    Public Sub AddRectanglePlein(ByRef MyGr As System.Drawing.Graphics, ByVal Color As System.Drawing.Color, ByVal xo As Double, ByVal yo As Double, ByVal xe As Double, ByVal ye As Double, ByVal ParAff As strAffichage, Optional ByVal lContour As Boolean = True)
        Dim MyBrush As New System.Drawing.SolidBrush(Color)
        AddRectanglePlein(MyGr, MyBrush, System.Drawing.Pens.Black, xo, yo, xe, ye, ParAff, True, lContour)
        MyBrush.Dispose()
    End Sub

    Public Sub AddRectanglePlein(ByRef MyGr As System.Drawing.Graphics, ByVal MyBrush As System.Drawing.Brush, ByVal MyPen As System.Drawing.Pen, ByVal xo As Double, ByVal yo As Double, ByVal xe As Double, ByVal ye As Double, ByVal ParAff As strAffichage, Optional ByVal lRemplissage As Boolean = True, Optional ByVal lContour As Boolean = True)
        Dim xmaxEc As Single
        Dim xmin As Single = xEcran(ParAff, xo)
        xmaxEc = xEcran(ParAff, xe)
        Dim ymaxEc As Single
        Dim ymin As Single = yEcran(ParAff, yo)
        ymaxEc = yEcran(ParAff, ye)
        If lRemplissage Then
            MyGr.FillRectangle(MyBrush, Math.Min(xmin, xmaxEc), Math.Min(ymin, ymaxEc), Math.Abs(xmaxEc - xmin), Math.Abs(ymaxEc - ymin))
        End If
        If lContour Then
            MyGr.DrawRectangle(MyPen, Math.Min(xmin, xmaxEc), Math.Min(ymin, ymaxEc), Math.Abs(xmaxEc - xmin), Math.Abs(ymaxEc - ymin))
        End If
    End Sub

    ''' <summary>
    ''' Dessin d'un rectangle dont les coordonnées sont données en coordonnées univers
    ''' </summary>
    ''' <param name="ParAff">Paramètres d'affichage (zoom, délacement, ...)</param>
    Public Sub AddRectangle(ByRef MyGr As System.Drawing.Graphics, ByVal MyPen As System.Drawing.Pen, ByVal xo As Double, ByVal yo As Double, ByVal xe As Double, ByVal ye As Double, ByVal ParAff As strAffichage)
        Dim xmaxEc As Single
        Dim xmin As Single = xEcran(ParAff, xo)
        xmaxEc = xEcran(ParAff, xe)
        Dim ymaxEc As Single
        Dim ymin As Single = yEcran(ParAff, yo)
        ymaxEc = yEcran(ParAff, ye)
        MyGr.DrawRectangle(MyPen, Math.Min(xmin, xmaxEc), Math.Min(ymin, ymaxEc), Math.Abs(xmaxEc - xmin), Math.Abs(ymaxEc - ymin))
    End Sub

    ''' <summary>
    ''' Dessin d'un rectangle plein tourné
    ''' </summary>
    ''' <param name="MyGr">Surface de dessin</param>
    ''' <param name="MyBrush">Stylo semi-transparent pour le remplissage</param>
    ''' <param name="MyPen">Stylo de contour</param>
    ''' <param name="xC">Abscisse en coordonnées univers du centre du rectangle (mm)</param>
    ''' <param name="yC">Ordonnée en coordonnées univers du centre du rectangle (mm)</param>
    ''' <param name="Cote">Longueur du «côté» du carré</param>
    ''' <param name="Angle">Angle du carré par rapport à l'horizontale (rad>0 sens trigo)</param>
    ''' <param name="ParAff">Paramètres d'affichage (zoom, décalages)</param>
    ''' <param name="lRemplissage">Indique si le rectangle doit être remplis</param>
    ''' <param name="lContour">Indique si le contour doit être tracé</param>
    Public Sub AddRectanglePleinTourne(ByRef MyGr As System.Drawing.Graphics, ByVal MyBrush As System.Drawing.Brush, ByVal MyPen As System.Drawing.Pen, ByVal xC As Double, ByVal yC As Double, ByVal Cote As Double, ByVal Angle As Double, ByVal ParAff As strAffichage, Optional ByVal lRemplissage As Boolean = True, Optional ByVal lContour As Boolean = True)
        Dim c1 As Double = Cote * Math.Cos(Angle)
        Dim s1 As Double = Cote * Math.Sin(Angle)
        Dim xG As Double = xC + c1 - s1
        Dim yG As Double = yC - s1 - c1
        Dim xH As Double = xC + c1 + s1
        Dim yH As Double = yC - s1 + c1
        Dim xD As Double = xC - c1 + s1
        Dim yD As Double = yC + s1 + c1
        Dim xB As Double = xC - c1 - s1
        Dim yB As Double = yC + s1 - c1

        AddQuadrilaterePlein(MyGr, MyBrush, xG, yG, xH, yH, xD, yD, xB, yB, ParAff, lContour)
    End Sub

    Public Sub AddQuadrilaterePlein(ByRef MyGr As System.Drawing.Graphics, ByVal Color As System.Drawing.Color, ByVal xo As Double, ByVal yo As Double, ByVal xe As Double, ByVal ye As Double, ByVal ParAff As strAffichage)
        Dim MyBrush As New System.Drawing.SolidBrush(Color)
        MyBrush.Dispose()
    End Sub

    Public Sub AddQuadrilaterePlein(ByRef MyGr As System.Drawing.Graphics, ByVal MyBrush As System.Drawing.Brush, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal x3 As Double, ByVal y3 As Double, ByVal x4 As Double, ByVal y4 As Double, ByVal ParAff As strAffichage, Optional ByVal lContour As Boolean = True)
        Dim MyPoints(3) As System.Drawing.Point

        ' Point 1
        MyPoints(0).X = CInt(xEcran(ParAff, x1))
        MyPoints(0).Y = CInt(yEcran(ParAff, y1))
        ' Point 2
        MyPoints(1).X = CInt(xEcran(ParAff, x2))
        MyPoints(1).Y = CInt(yEcran(ParAff, y2))
        ' Point 3
        MyPoints(2).X = CInt(xEcran(ParAff, x3))
        MyPoints(2).Y = CInt(yEcran(ParAff, y3))
        ' Point 4
        MyPoints(3).X = CInt(xEcran(ParAff, x4))
        MyPoints(3).Y = CInt(yEcran(ParAff, y4))

        MyGr.FillPolygon(MyBrush, MyPoints)
        If lContour Then
            MyGr.DrawPolygon(System.Drawing.Pens.Black, MyPoints)
        End If
    End Sub

    ''' <summary>
    ''' Dessin d'un quadrilatère
    ''' </summary>
    ''' <param name="ParAff">Paramètres d'affichage (zoom, délacement, ...)</param>
    Public Sub AddQuadrilatere(ByRef MyGr As System.Drawing.Graphics, ByVal MyPen As System.Drawing.Pen, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal x3 As Double, ByVal y3 As Double, ByVal x4 As Double, ByVal y4 As Double, ByVal ParAff As strAffichage)
        Dim MyPoints(3) As System.Drawing.Point

        ' Point 1
        MyPoints(0).X = CInt(xEcran(ParAff, x1))
        MyPoints(0).Y = CInt(yEcran(ParAff, y1))
        ' Point 2
        MyPoints(1).X = CInt(xEcran(ParAff, x2))
        MyPoints(1).Y = CInt(yEcran(ParAff, y2))
        ' Point 3
        MyPoints(2).X = CInt(xEcran(ParAff, x3))
        MyPoints(2).Y = CInt(yEcran(ParAff, y3))
        ' Point 4
        MyPoints(3).X = CInt(xEcran(ParAff, x4))
        MyPoints(3).Y = CInt(yEcran(ParAff, y4))

        MyGr.DrawPolygon(MyPen, MyPoints)
    End Sub

    Public Sub AddTexte(ByRef MyGr As System.Drawing.Graphics, ByVal MyPenBrush As System.Drawing.Brush, ByVal Chaine As String, ByVal MyFont As System.Drawing.Font, ByVal xo As Double, ByVal yo As Double, ByVal ParAff As strAffichage, ByVal HAlign As System.Windows.Forms.HorizontalAlignment, ByVal VAlign As VerticalAlignement)
        AddTexte(MyGr, MyPenBrush, Chaine, MyFont, xo, yo, ParAff, HAlign, VAlign, False, System.Drawing.Pens.Black)
    End Sub

    Public Sub AddTexte(ByRef MyGr As System.Drawing.Graphics, ByVal MyPenBrush As System.Drawing.Brush, ByVal Chaine As String, ByVal MyFont As System.Drawing.Font, ByVal xo As Double, ByVal yo As Double, ByVal ParAff As strAffichage, ByVal HAlign As System.Windows.Forms.HorizontalAlignment, ByVal VAlign As VerticalAlignement, ByVal lEntoure As Boolean, ByVal MyPen As System.Drawing.Pen)
        AddTexte(MyGr, MyPenBrush, Chaine, MyFont, xo, yo, ParAff, HAlign, VAlign, lEntoure, MyPen, False, 0, 0)
    End Sub

    Public Sub AddTexte(ByRef MyGr As System.Drawing.Graphics, ByVal MyPenBrush As System.Drawing.Brush, ByVal Chaine As String, ByVal MyFont As System.Drawing.Font, ByVal xo As Double, ByVal yo As Double, ByVal ParAff As strAffichage, ByVal HAlign As System.Windows.Forms.HorizontalAlignment, ByVal VAlign As VerticalAlignement, ByVal lEntoure As Boolean, ByVal MyPen As System.Drawing.Pen, ByVal lContrainteX As Boolean, ByVal xGauche As Single, ByVal xDroite As Single)
        Dim x0, y0, xEG As Single
        x0 = xEcran(ParAff, xo)
        y0 = yEcran(ParAff, yo)
        Dim MyStringSize As System.Drawing.SizeF = MyGr.MeasureString(Chaine, MyFont)

        Dim W2 As Single = 0
        Dim H2 As Single = 0

        Select Case HAlign
            Case System.Windows.Forms.HorizontalAlignment.Center
                W2 = MyStringSize.Width / 2
            Case System.Windows.Forms.HorizontalAlignment.Left
                W2 = 0
            Case System.Windows.Forms.HorizontalAlignment.Right
                W2 = MyStringSize.Width
        End Select
        Select Case VAlign
            Case VerticalAlignement.Bottom
                H2 = MyStringSize.Height
            Case VerticalAlignement.Middle
                H2 = MyStringSize.Height / 2
            Case VerticalAlignement.Top
                H2 = 0
        End Select

        xEG = x0 - W2 - 2
        ' Translation verticale si la longueur du texte dépasse ce qui est dispo
        If lContrainteX AndAlso (xEG < xEcran(ParAff, xGauche) Or xEG + MyStringSize.Width > xEcran(ParAff, xDroite) + 2) Then
            H2 = H2 + MyStringSize.Height
        End If

        If lEntoure Then
            MyGr.DrawRectangle(MyPen, x0 - W2 - 2, y0 - H2, MyStringSize.Width + 4, MyStringSize.Height)
        End If
        MyGr.DrawString(Chaine, MyFont, MyPenBrush, x0 - W2, y0 - H2)
    End Sub

    Public Sub AddTexteFond(ByRef MyGr As System.Drawing.Graphics, ByVal MyPenBrush As System.Drawing.Brush, ByVal Chaine As String, ByVal MyFont As System.Drawing.Font, ByVal xo As Single, ByVal yo As Single, ByVal ParAff As strAffichage, ByVal HAlign As System.Windows.Forms.HorizontalAlignment, ByVal VAlign As VerticalAlignement, ByVal MyBrushFond As System.Drawing.Brush, ByVal MyPen As System.Drawing.Pen)
        Dim x0, y0 As Single
        x0 = xEcran(ParAff, xo)
        y0 = yEcran(ParAff, yo)
        Dim MyStringSize As System.Drawing.SizeF = MyGr.MeasureString(Chaine, MyFont)

        Dim W2 As Single = 0
        Dim H2 As Single = 0

        Select Case HAlign
            Case System.Windows.Forms.HorizontalAlignment.Center
                W2 = MyStringSize.Width / 2
            Case System.Windows.Forms.HorizontalAlignment.Left
                W2 = 0
            Case System.Windows.Forms.HorizontalAlignment.Right
                W2 = MyStringSize.Width
        End Select
        Select Case VAlign
            Case VerticalAlignement.Bottom
                H2 = MyStringSize.Height
            Case VerticalAlignement.Middle
                H2 = MyStringSize.Height / 2
            Case VerticalAlignement.Top
                H2 = 0
        End Select

        MyGr.FillRectangle(MyBrushFond, x0 - W2 - 2, y0 - H2, MyStringSize.Width + 4, MyStringSize.Height)
        MyGr.DrawRectangle(MyPen, x0 - W2 - 2, y0 - H2, MyStringSize.Width + 4, MyStringSize.Height)

        MyGr.DrawString(Chaine, MyFont, MyPenBrush, x0 - W2, y0 - H2)
    End Sub

    Public Sub AddTexteVertical(ByRef MyGr As System.Drawing.Graphics, ByVal MyPenBrush As System.Drawing.Brush, ByVal Chaine As String, ByVal MyFont As System.Drawing.Font, ByVal xo As Double, ByVal yo As Double, ByVal ParAff As strAffichage, ByVal HAlign As System.Windows.Forms.HorizontalAlignment, ByVal VAlign As VerticalAlignement)
        Dim x0, y0 As Single
        x0 = xEcran(ParAff, xo)
        y0 = yEcran(ParAff, yo)
        Dim MyStringSize As System.Drawing.SizeF = MyGr.MeasureString(Chaine, MyFont)

        Dim W2 As Single = 0
        Dim H2 As Single = 0
        Select Case HAlign
            Case System.Windows.Forms.HorizontalAlignment.Center
                W2 = MyStringSize.Width / 2
            Case System.Windows.Forms.HorizontalAlignment.Left
                W2 = 0
            Case System.Windows.Forms.HorizontalAlignment.Right
                W2 = MyStringSize.Width
        End Select
        Select Case VAlign
            Case VerticalAlignement.Bottom
                H2 = 0
            Case VerticalAlignement.Middle
                H2 = MyStringSize.Height / 2
            Case VerticalAlignement.Top
                H2 = MyStringSize.Height
        End Select

        Dim Etat As System.Drawing.Drawing2D.GraphicsState = MyGr.Save()
        MyGr.TranslateTransform(x0 - H2 + MyStringSize.Height, y0 - W2)
        MyGr.RotateTransform(90)
        MyGr.DrawString(Chaine, MyFont, MyPenBrush, 0, 0)
        MyGr.Restore(Etat)
    End Sub

    ''' <summary>
    ''' Dessin d'une ligne dont les coordonnées sont données
    ''' </summary>
    ''' <param name="ParAff">Paramètres d'affichage (zoom, délacement, ...)</param>
    Public Sub AddLigne(ByRef MyGr As System.Drawing.Graphics, ByVal xo As Double, ByVal yo As Double, ByVal xe As Double, ByVal ye As Double, ByVal ParAff As strAffichage)
        Dim xmaxEc As Single
        Dim xmin As Single = xEcran(ParAff, xo)
        xmaxEc = xEcran(ParAff, xe)
        Dim ymaxEc As Single
        Dim ymin As Single = yEcran(ParAff, yo)
        ymaxEc = yEcran(ParAff, ye)
        MyGr.DrawLine(System.Drawing.Pens.Black, xmin, ymin, xmaxEc, ymaxEc)
    End Sub

    ''' <summary>
    ''' Dessin d'une ligne dont les coordonnées sont données
    ''' </summary>
    ''' <param name="ParAff">Paramètres d'affichage (zoom, délacement, ...)</param>
    Public Sub AddLigne(ByRef MyGr As System.Drawing.Graphics, ByRef MyPen As System.Drawing.Pen, ByVal xo As Double, ByVal yo As Double, ByVal xe As Double, ByVal ye As Double, ByVal ParAff As strAffichage)
        Dim xmaxEc As Single
        Dim xmin As Single = xEcran(ParAff, xo)
        xmaxEc = xEcran(ParAff, xe)
        Dim ymaxEc As Single
        Dim ymin As Single = yEcran(ParAff, yo)
        ymaxEc = yEcran(ParAff, ye)
        MyGr.DrawLine(MyPen, xmin, ymin, xmaxEc, ymaxEc)
    End Sub

    ''' <summary>
    ''' Donne les coordonnées des points formant un «polygone» élémentaire
    ''' pour le dessin d'un cercle tronqué (pour la visualisation des coupes HVariable)
    ''' </summary>
    ''' <param name="xC">Abscisse du centre du cercle</param>
    ''' <param name="yC">Ordonnée du centre du cercle</param>
    ''' <param name="xCoupe">Abscisse de la ligne de coupe</param>
    ''' <param name="lGauche">Indique si la chaise nette est située à gauche</param>
    ''' <param name="nbPts">Nombre de points de discrétisation (>= 5)</param>
    ''' <param name="xPts">Tableaux des abscisses des noeuds</param>
    ''' <param name="yPts">Tableaux des ordonnées des noeuds</param>
    ''' <remarks>Noeuds numérotés à partir de 0 --> nbPts</remarks>
    Public Sub GetCercleTronque(ByVal xC As Double, ByVal yC As Double, ByVal Diametre As Double, ByVal xCoupe As Double, ByVal lGauche As Boolean, ByRef nbPts As Integer, ByRef xPts() As Single, ByRef yPts() As Single)
        Dim Rayon As Double = Diametre / 2.0
        Dim DAlphaRad As Double = Math.PI * (1.0 / 180.0) '1° en rd
        Dim Deb As Double
        Dim AlphaDeb, DAlpha, AlphaFin As Double
        Dim i As Integer

        If Math.Abs(xCoupe - xC) > Rayon Then
            'Cercle complet
            AlphaFin = 2.0 * Math.PI
            nbPts = Math.Max(5, CInt(Math.Floor(AlphaFin / (5.0 * DAlphaRad))) + 1)
            '
            ReDim xPts(nbPts)
            ReDim yPts(nbPts)
            '
            AlphaDeb = 0
            DAlpha = AlphaFin / nbPts
            '
            For i = 0 To nbPts
                xPts(i) = CSng(xC + Rayon * Math.Cos(i * DAlpha + AlphaDeb))
                yPts(i) = CSng(yC + Rayon * Math.Sin(i * DAlpha + AlphaDeb))
            Next
        Else
            'Cercle tronqué
            AlphaDeb = Math.Acos((xCoupe - xC) / Rayon)
            Deb = -AlphaDeb
            If lGauche Then
                AlphaFin = 2.0 * AlphaDeb
            Else
                AlphaFin = 2.0 * (Math.PI - AlphaDeb)
            End If
            nbPts = Math.Max(5, CInt(Math.Floor(AlphaFin / (5.0 * DAlphaRad))) + 1)
            '
            ReDim xPts(nbPts)
            ReDim yPts(nbPts)
            '
            DAlpha = AlphaFin / nbPts
            '
            If lGauche Then
                DAlpha = -DAlpha
            End If

            For i = 0 To nbPts
                xPts(i) = CSng(xC + Rayon * Math.Cos(i * DAlpha + AlphaDeb))
                yPts(i) = CSng(yC + Rayon * Math.Sin(i * DAlpha + AlphaDeb))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Dessin d'un cercle plein tronqué si nécessaire
    ''' </summary>
    Public Sub AddCercleTronque(ByVal MyGr As System.Drawing.Graphics, ByVal MyBrush As System.Drawing.Brush, ByVal MyHatch As System.Drawing.Brush, ByVal xC As Double, ByVal yC As Double, ByVal Diametre As Double, ByVal xCoupe As Double, ByVal lGauche As Boolean, ByVal MyParAff As strAffichage)
        Dim Rayon As Double = Diametre / 2.0
        Dim lTest As Boolean
        Dim nbPts As Integer

        If Math.Abs(xCoupe - xC) > Rayon Then
            lTest = False
            If lGauche Then
                lTest = xCoupe < xC
            Else
                lTest = xCoupe > xC
            End If

            If lTest Then
                AddCerclePlein(MyGr, MyBrush, xC, yC, Diametre, MyParAff, True)
                AddCerclePlein(MyGr, MyHatch, xC, yC, Diametre, MyParAff, False)
            End If
        Else
            Dim xPts(0) As Single
            Dim yPts(0) As Single
            GetCercleTronque(xC, yC, Diametre, xCoupe, lGauche, nbPts, xPts, yPts)
            RemplirZone(MyGr, MyBrush, xPts, yPts, nbPts + 1, MyParAff, True)
            RemplirZone(MyGr, MyHatch, xPts, yPts, nbPts + 1, MyParAff, True)
        End If
    End Sub

    ''' <summary>
    ''' Donne les coordonnéees des noeuds du polygone formant le cercle
    ''' ainsi que la chaise nette. Prise en compte de la courbure de 
    ''' la poutre ou le panneau.
    ''' </summary>
    ''' <param name="AlphaC">Coordonnée angulaire du «centre» de la cellule (rd)</param>
    ''' <param name="RCourbure">Rayon de courbure par rapport à l'origine du repère</param>
    ''' <param name="Diametre">Diamètre de la cellule hexagonale</param>
    ''' <param name="AlphaCoupe">Angle correspondant à la coupe nette</param>
    ''' <param name="lGauche">Indique si la chaise correspond au bord gauche</param>
    ''' <param name="nbPts">Nombre de points (>= 5)</param>
    ''' <param name="xPts">Tableau des abscisses</param>
    ''' <param name="yPts">Tableau des ordonnées</param>
    Public Sub GetCercleTronqueCourbe(ByVal AlphaC As Double, ByVal RCourbure As Double, ByVal Diametre As Double, ByVal AlphaCoupe As Double, ByVal lGauche As Boolean, ByRef nbPts As Integer, ByRef xPts() As Single, ByRef yPts() As Single)
        Dim Rayon As Double
        Rayon = Diametre / 2.0
        Dim AlphaDeb, AlphaFin, Deb As Double
        Dim DAlphaRad As Double = Math.PI * (1.0 / 180.0) '1° en rd
        Dim DAlpha As Double
        Dim i As Integer
        Dim xcc, ycc, xcp, ycp As Double

        xcc = RCourbure * Math.Sin(AlphaC)
        ycc = RCourbure * Math.Cos(AlphaC)
        xcp = RCourbure * Math.Sin(AlphaCoupe)
        ycp = RCourbure * Math.Cos(AlphaCoupe)

        Dim xp As Double = (xcp - xcc) * Math.Cos(AlphaC) - (ycp - ycc) * Math.Sin(AlphaC)
        Dim yp As Double = (xcp - xcc) * Math.Sin(AlphaC) + (ycp - ycc) * Math.Cos(AlphaC)

        If xp ^ 2 + yp ^ 2 > Rayon ^ 2 Then
            Dim lTest As Boolean = False

            If lGauche Then
                lTest = AlphaC > AlphaCoupe
            Else
                lTest = AlphaC < AlphaCoupe
            End If
            If lTest Then
                'Cellule entière
                AlphaDeb = 0.0
                AlphaFin = 2.0 * Math.PI
                nbPts = Math.Max(5, CInt(Math.Floor(AlphaFin / (5.0 * DAlphaRad))) + 1)

                '
                ReDim xPts(nbPts)
                ReDim yPts(nbPts)
                '
                DAlpha = AlphaFin / nbPts
                '
                For i = 0 To nbPts
                    xPts(i) = CSng(xcc + Rayon * Math.Cos(i * DAlpha))
                    yPts(i) = CSng(ycc + Rayon * Math.Sin(i * DAlpha))
                Next
            End If
        Else
            AlphaDeb = Math.Acos(xp / Rayon)
            Deb = -AlphaDeb
            If lGauche Then
                AlphaFin = 2.0 * AlphaDeb
            Else
                AlphaFin = 2.0 * (Math.PI - AlphaDeb)
            End If
            nbPts = Math.Max(5, CInt(Math.Floor(AlphaFin / (5.0 * DAlphaRad))) + 1)
            '
            ReDim xPts(nbPts)
            ReDim yPts(nbPts)
            '
            DAlpha = AlphaFin / nbPts
            '
            If lGauche Then
                DAlpha = -DAlpha
            End If

            For i = 0 To nbPts
                xPts(i) = CSng(xcc + Rayon * Math.Cos(i * DAlpha + AlphaDeb - AlphaC))
                yPts(i) = CSng(ycc + Rayon * Math.Sin(i * DAlpha + AlphaDeb - AlphaC))
            Next
        End If
    End Sub

    Public Sub AddCercleTronqueCourbe(ByVal MyGr As System.Drawing.Graphics, ByVal MyBrush As System.Drawing.Brush, ByVal MyHatch As System.Drawing.Brush, ByVal AlphaC As Double, ByVal RCourbure As Double, ByVal Diametre As Double, ByVal AlphaCoupe As Double, ByVal lGauche As Boolean, ByVal MyParAff As strAffichage)
        Dim nbPts As Integer
        Dim Rayon, DAlpha, xcc, ycc, xcp, ycp As Double
        Dim xPts(0) As Single
        Dim yPts(0) As Single

        Rayon = Diametre / 2.0
        DAlpha = Math.PI / 180.0

        xcc = RCourbure * Math.Sin(AlphaC)
        ycc = RCourbure * Math.Cos(AlphaC)
        xcp = RCourbure * Math.Sin(AlphaCoupe)
        ycp = RCourbure * Math.Cos(AlphaCoupe)

        Dim xp As Double = (xcp - xcc) * Math.Cos(AlphaC) - (ycp - ycc) * Math.Sin(AlphaC)
        Dim yp As Double = (xcp - xcc) * Math.Sin(AlphaC) + (ycp - ycc) * Math.Cos(AlphaC)

        If xp ^ 2 + yp ^ 2 > Rayon ^ 2 Then
            'Test si le bord est complet ou partiellement recouvert par le cercle
            Dim lTest As Boolean = False
            If lGauche Then
                lTest = AlphaC > AlphaCoupe
            Else
                lTest = AlphaC < AlphaCoupe
            End If
            If lTest Then
                AddCerclePlein(MyGr, MyBrush, xcc, ycc, Diametre, MyParAff, True)
                AddCerclePlein(MyGr, MyHatch, xcc, ycc, Diametre, MyParAff, False)
            End If
        Else
            GetCercleTronqueCourbe(AlphaC, RCourbure, Diametre, AlphaCoupe, lGauche, nbPts, xPts, yPts)
            RemplirZone(MyGr, MyBrush, xPts, yPts, nbPts + 1, MyParAff, True)
            RemplirZone(MyGr, MyHatch, xPts, yPts, nbPts + 1, MyParAff, True)
        End If
    End Sub

    Public Sub AddCerclePlein(ByRef MyGr As System.Drawing.Graphics, ByVal MyBrush As System.Drawing.Brush, ByVal xC As Double, ByVal yC As Double, ByVal Diametre As Double, ByVal ParAff As strAffichage, ByVal lContour As Boolean, ByVal MyPen As System.Drawing.Pen)
        Dim Deq As Single
        Dim xmin As Single = xEcran(ParAff, xC)
        Dim ymin As Single = yEcran(ParAff, yC)
        Deq = CSng(ParAff.CRed * Diametre)
        MyGr.FillEllipse(MyBrush, xmin - Deq / 2, ymin - Deq / 2, Deq, Deq)
        If lContour Then
            MyGr.DrawEllipse(MyPen, xmin - Deq / 2, ymin - Deq / 2, Deq, Deq)
        End If
    End Sub

    ''' <summary>
    ''' Dessin d'un cercle plein dont les coordonnées sont données en unité
    ''' Univers standard
    ''' </summary>
    ''' <param name="MyBrush">Brosse du remplissage</param>
    ''' <param name="ParAff">Paramètres d'affichage (zoom, délacement, ...)</param>
    Public Sub AddCerclePlein(ByRef MyGr As System.Drawing.Graphics, ByVal MyBrush As System.Drawing.Brush, ByVal xC As Double, ByVal yC As Double, ByVal Diametre As Double, ByVal ParAff As strAffichage, Optional ByVal lContour As Boolean = True)
        AddCerclePlein(MyGr, MyBrush, xC, yC, Diametre, ParAff, lContour, System.Drawing.Pens.Black)
    End Sub

    ''' <summary>
    ''' Dessin d'un cercle dont les coordonnées sont données
    ''' </summary>
    ''' <param name="xC">Abscisse du centre du cercle</param>
    ''' <param name="yC">Coordonnée du centre du cercle</param>
    ''' <param name="ParAff">Paramètres d'affichage (zoom, délacement, ...)</param>
    Public Sub AddCercle(ByRef MyGr As System.Drawing.Graphics, ByVal MyPen As System.Drawing.Pen, ByVal xC As Double, ByVal yC As Double, ByVal Diametre As Double, ByVal ParAff As strAffichage)
        Dim Deq As Single
        Dim xmin As Single = xEcran(ParAff, xC)
        Dim ymin As Single = yEcran(ParAff, yC)
        Deq = CSng(ParAff.CRed * Diametre)
        MyGr.DrawEllipse(MyPen, xmin - Deq / 2, ymin - Deq / 2, Deq, Deq)
    End Sub

    ''' <summary>
    ''' Dessin d'un trou oblong entièrement plein
    ''' </summary>
    ''' <param name="MyBrush">Brosse semi-transparente pour le remplissage</param>
    ''' <param name="ParAff">Paramètres d'affichage (zoom, délacement, ...)</param>
    ''' <param name="lContour">Indique si le contour doit être tracé</param>
    Public Sub AddTrouOblongPlein(ByRef MyGr As System.Drawing.Graphics, ByVal MyBrush As System.Drawing.Brush, ByVal xC As Double, ByVal yC As Double, ByVal Diametre As Double, ByVal Entraxe As Double, ByVal ParAff As strAffichage, ByVal lContour As Boolean)
        Dim AlphaDeb, DAlpha As Double
        Dim lDessinAxe As Boolean
        Dim nbPts, nbDiv As Integer
        Dim i As Integer
        Dim xPts(0) As Single
        Dim yPts(0) As Single

        nbDiv = 36
        nbPts = nbDiv + 2
        ReDim xPts(nbDiv + 1)
        ReDim yPts(nbDiv + 1)

        DAlpha = 2.0 * System.Math.PI / nbDiv

        For i = 0 To CInt(nbDiv / 2)
            AlphaDeb = -System.Math.PI / 2 + i * DAlpha
            xPts(i) = CSng(xC + Entraxe + (Diametre / 2) * CSng(System.Math.Cos(AlphaDeb)))
            yPts(i) = CSng(yC + (Diametre / 2) * CSng(System.Math.Sin(AlphaDeb)))

            AlphaDeb = 3 * System.Math.PI / 2 - i * DAlpha
            xPts(nbDiv + 1 - i) = CSng(xC + Diametre / 2 * System.Math.Cos(AlphaDeb))
            yPts(nbDiv + 1 - i) = CSng(yC + Diametre / 2 * System.Math.Sin(AlphaDeb))
        Next

        RemplirZone(MyGr, MyBrush, xPts, yPts, nbPts, ParAff, True)

        lDessinAxe = True
        If lDessinAxe Then
            Dim MyPen2 As New System.Drawing.Pen(System.Drawing.Color.Black)
            MyPen2.DashStyle = DashStyle.Dot
            AddArc(MyGr, MyPen2, xC, yC, -90, 180, Diametre / 2, ParAff)
            AddArc(MyGr, MyPen2, xC + Entraxe, yC, 90, 180, Diametre / 2, ParAff)
        End If
    End Sub

    ''' <summary>
    ''' Dessin d'une cotation Horizontale
    ''' </summary>
    ''' <param name="ParAff">Paramètres d'affichage (zoom, délacement, ...)</param>
    ''' <param name="xOri">Abscisse du point d'origine de la cote</param>
    ''' <param name="xExt">Abscisse du point d'extrémité de la cote</param>
    ''' <param name="yOri">Ordonnée du point d'origine de la cote</param>
    ''' <param name="yExt">Ordonnée du point d'extrémité de la cote</param>
    ''' <param name="yCote">Ordonnée de la ligne de cote (système univers standard)</param>
    Public Sub AddCotationH(ByRef MyGr As System.Drawing.Graphics, ByRef ParAff As strAffichage, ByVal xOri As Double, ByVal xExt As Double, ByVal yOri As Double, ByVal yExt As Double, ByVal yCote As Double)
        Dim strCote As String
        strCote = Mod_Outils.GetStringInUnit(Math.Abs(xExt - xOri), Mod_Declarations.Enu_TypeVariable.Longueur, 4, 3, True)
        'Ligne verticale Origine
        AddLigne(MyGr, Mod_Declarations.MyPenCotation, xOri, yOri, xOri, yCote, ParAff)
        'Ligne verticale Extrémité
        AddLigne(MyGr, Mod_Declarations.MyPenCotation, xExt, yExt, xExt, yCote, ParAff)
        'Ligne centrale
        AddFleche(MyGr, Mod_Declarations.MyPenCotation, xOri, yCote, xExt, yCote, ParAff, True, True)
        'Texte
        AddTexte(MyGr, Mod_Declarations.MyPenBrushCotation, strCote, Mod_Declarations.MyFontCotation, (xOri + xExt) / 2, yCote, ParAff, System.Windows.Forms.HorizontalAlignment.Center, VerticalAlignement.Bottom, True, Mod_Declarations.MyPenCotation)
    End Sub

    ''' <summary>
    ''' Ajout d'une cotation suivant un axe horizontal
    ''' </summary>
    ''' <param name="ParAff">Paramètres d'affichage (zoom, délacement, ...)</param>
    ''' <param name="xOri">Abscisse du point d'origine de la cote</param>
    ''' <param name="xExt">Abscisse du point d'extrémité de la cote</param>
    ''' <param name="yOri">Ordonnée du point d'origine de la cote</param>
    ''' <param name="yExt">Ordonnée du point d'extrémité de la cote</param>
    ''' <param name="yCote">Ordonnée de la ligne de cote (système univers standard)</param>
    Public Sub AddCotationHFond(ByRef MyGr As System.Drawing.Graphics, ByRef ParAff As strAffichage, ByVal xOri As Single, ByVal xExt As Single, ByVal yOri As Single, ByVal yExt As Single, ByVal yCote As Single, ByVal MyBrushFond As System.Drawing.Brush, Optional ByVal lFond As Boolean = True)
        Dim strCote As String
        strCote = Mod_Outils.GetStringInUnit(Math.Abs(xExt - xOri), Mod_Declarations.Enu_TypeVariable.Longueur, 4, 3, True)
        'Ligne verticale Origine
        AddLigne(MyGr, Mod_Declarations.MyPenCotation, xOri, yOri, xOri, yCote, ParAff)
        'Ligne verticale Extrémité
        AddLigne(MyGr, Mod_Declarations.MyPenCotation, xExt, yExt, xExt, yCote, ParAff)
        'Ligne centrale
        AddFleche(MyGr, Mod_Declarations.MyPenCotation, xOri, yCote, xExt, yCote, ParAff, True, True)
        'Texte
        If lFond Then
            AddTexteFond(MyGr, Mod_Declarations.MyPenBrushCotation, strCote, Mod_Declarations.MyFontCotation, (xOri + xExt) / 2, yCote, ParAff, System.Windows.Forms.HorizontalAlignment.Center, VerticalAlignement.Bottom, MyBrushFond, Mod_Declarations.MyPenCotation)
        Else
            AddTexte(MyGr, Mod_Declarations.MyPenBrushCotation, strCote, Mod_Declarations.MyFontCotation, (xOri + xExt) / 2, yCote, ParAff, System.Windows.Forms.HorizontalAlignment.Center, VerticalAlignement.Bottom, True, Mod_Declarations.MyPenCotation)
        End If
    End Sub

    ''' <summary>
    ''' Dessin d'une flèche pleine
    ''' </summary>
    ''' <param name="MyGr">Surface de dessin</param>
    ''' <param name="MyBrush">Brosse semi-tranparente pleine</param>
    ''' <param name="xP">Abscisse du point calculée</param>
    ''' <param name="yP">Ordonnée du point calculée</param>
    ''' <param name="Ht">Hauteur du segment</param>
    ''' <param name="Epb">Epaisseur du segment</param>
    ''' <param name="HPointe">Hauteur de la pointe de flèche</param>
    ''' <param name="EpPointe">Epaisseur de la pointe de flèche</param>
    ''' <param name="ParAff">Paramètres d'affichage (zoom, décalage)</param>
    ''' <param name="lContour">Indique si le contour est tracé</param>
    Public Sub AddFlechePlein(ByRef MyGr As System.Drawing.Graphics, ByVal MyBrush As System.Drawing.Brush, ByVal xP As Double, ByVal yP As Double, ByVal Ht As Double, ByVal Epb As Double, ByVal HPointe As Double, ByVal EpPointe As Double, ByRef ParAff As strAffichage, ByVal lContour As Boolean, ByVal lAxe As Boolean)
        Dim xAxe, yAxe As Single
        Dim xAH, yAH As Single
        Dim MyPoints(6) As System.Drawing.Point

        MyPoints(0).X = CInt(xEcran(ParAff, xP))
        MyPoints(0).Y = CInt(yEcran(ParAff, yP))
        MyPoints(1).X = CInt(xEcran(ParAff, xP + EpPointe / 2))
        MyPoints(1).Y = CInt(yEcran(ParAff, yP + HPointe))
        MyPoints(2).X = CInt(xEcran(ParAff, xP + Epb / 2))
        MyPoints(2).Y = CInt(yEcran(ParAff, yP + HPointe))
        MyPoints(3).X = CInt(xEcran(ParAff, xP + Epb / 2))
        MyPoints(3).Y = CInt(yEcran(ParAff, yP + Ht))
        MyPoints(4).X = CInt(xEcran(ParAff, xP - Epb / 2))
        MyPoints(4).Y = CInt(yEcran(ParAff, yP + Ht))
        MyPoints(5).X = CInt(xEcran(ParAff, xP - Epb / 2))
        MyPoints(5).Y = CInt(yEcran(ParAff, yP + HPointe))
        MyPoints(6).X = CInt(xEcran(ParAff, xP - EpPointe / 2))
        MyPoints(6).Y = CInt(yEcran(ParAff, yP + HPointe))

        MyGr.FillPolygon(MyBrush, MyPoints)
        If lContour Then
            MyGr.DrawPolygon(System.Drawing.Pens.Black, MyPoints)
        End If
        If lAxe Then
            xAH = xEcran(ParAff, xP)
            xAxe = xAH
            yAH = yEcran(ParAff, yP)
            yAxe = yEcran(ParAff, yP + Ht)
            MyGr.DrawLine(System.Drawing.Pens.Red, xAH, yAH, xAxe, yAxe)
        End If
    End Sub

    Public Sub AddFlecheCourbe(ByRef MyGr As System.Drawing.Graphics, ByVal MyBrush As System.Drawing.Brush, ByVal xP As Double, ByVal yP As Double, ByVal AlphaO As Double, ByVal AlphaE As Double, ByVal RayInt As Double, ByVal Epb As Double, ByVal HPointe As Double, ByVal EpPointe As Double, ByRef ParAff As strAffichage, ByVal lContour As Boolean, ByVal lRemplissage As Boolean)
        '
        Dim pY, pYB, xa, ya, xb, yb, l, DeltaAlpha, RayExt, SA2 As Double
        Dim MyPoints(18) As System.Drawing.Point
        Dim i As Integer
        Dim AngleTmp As Double

        DeltaAlpha = (AlphaE - AlphaO) / 7
        RayExt = RayInt + Epb

        'Coordonnées des points formant le contour
        For i = 0 To 7
            MyPoints(i).X = CInt(xEcran(ParAff, xP + RayInt * Math.Cos(AlphaO + i * DeltaAlpha)))
            MyPoints(i).Y = CInt(yEcran(ParAff, yP + RayInt * Math.Sin(AlphaO + i * DeltaAlpha)))
            MyPoints(i + 8).X = CInt(xEcran(ParAff, xP + RayExt * Math.Cos(AlphaE - i * DeltaAlpha)))
            MyPoints(i + 8).Y = CInt(yEcran(ParAff, yP + RayExt * Math.Sin(AlphaE - i * DeltaAlpha)))
        Next

        'Point de la moitié du plat
        SA2 = (EpPointe - Epb) / 2.0
        xa = xEcran(ParAff, xP + (RayExt + SA2) * Math.Cos(AlphaO))
        xb = xEcran(ParAff, xP + (RayInt - SA2) * Math.Cos(AlphaO))
        ya = yEcran(ParAff, yP + (RayExt + SA2) * Math.Sin(AlphaO))
        yb = yEcran(ParAff, yP + (RayInt - SA2) * Math.Sin(AlphaO))

        MyPoints(16).X = CInt(xa)
        MyPoints(16).Y = CInt(ya)
        MyPoints(18).X = CInt(xb)
        MyPoints(18).Y = CInt(yb)

        pY = xb - xa
        pYB = yb - ya
        l = Math.Sqrt(pY ^ 2 + pYB ^ 2)

        AngleTmp = 1.0
        If AlphaE < AlphaO Then
            AngleTmp = -1.0
        End If

        MyPoints(17).X = CInt(xa + pY / 2 + AngleTmp * pYB / l * HPointe * ParAff.CRed)
        MyPoints(17).Y = CInt(ya + pYB / 2 - AngleTmp * pY / l * HPointe * ParAff.CRed)

        If lRemplissage Then
            MyGr.FillPolygon(MyBrush, MyPoints)
        End If
        If lContour Then
            MyGr.DrawPolygon(System.Drawing.Pens.Black, MyPoints)
        End If
    End Sub

    Public Sub AddFlecheGeneral(ByRef MyGr As System.Drawing.Graphics, ByVal MyBrush As System.Drawing.Brush, ByVal xP As Single, ByVal yP As Single, ByVal Ht As Single, ByVal Epb As Single, ByVal HPointe As Single, ByVal EpPointe As Single, ByVal AlphaF As Single, ByRef ParAff As strAffichage, ByVal lContour As Boolean, ByVal lRemplissage As Boolean, ByVal lAxe As Boolean)
        Dim xAxe, yAxe As Single
        Dim xAH, yAH As Single
        Dim MyPoints(6) As System.Drawing.Point
        Dim i As Integer
        Dim xa, ya As Single
        Dim cosA, sinA As Single

        MyPoints(0).X = CInt(xEcran(ParAff, xP))
        MyPoints(0).Y = CInt(yEcran(ParAff, yP))
        MyPoints(1).X = CInt(xEcran(ParAff, xP + EpPointe / 2))
        MyPoints(1).Y = CInt(yEcran(ParAff, yP + HPointe))
        MyPoints(2).X = CInt(xEcran(ParAff, xP + Epb / 2))
        MyPoints(2).Y = CInt(yEcran(ParAff, yP + HPointe))
        MyPoints(3).X = CInt(xEcran(ParAff, xP + Epb / 2))
        MyPoints(3).Y = CInt(yEcran(ParAff, yP + Ht))
        MyPoints(4).X = CInt(xEcran(ParAff, xP - Epb / 2))
        MyPoints(4).Y = CInt(yEcran(ParAff, yP + Ht))
        MyPoints(5).X = CInt(xEcran(ParAff, xP - Epb / 2))
        MyPoints(5).Y = CInt(yEcran(ParAff, yP + HPointe))
        MyPoints(6).X = CInt(xEcran(ParAff, xP - EpPointe / 2))
        MyPoints(6).Y = CInt(yEcran(ParAff, yP + HPointe))

        If AlphaF <> 0 Then
            cosA = CSng(System.Math.Cos(AlphaF))
            sinA = CSng(System.Math.Sin(AlphaF))

            For i = 1 To 6
                xa = MyPoints(0).X + (MyPoints(i).X - MyPoints(0).X) * cosA - (MyPoints(i).Y - MyPoints(0).Y) * sinA
                ya = MyPoints(0).Y + (MyPoints(i).X - MyPoints(0).X) * sinA + (MyPoints(i).Y - MyPoints(0).Y) * cosA
                MyPoints(i).X = CInt(xa)
                MyPoints(i).Y = CInt(ya)
            Next
        End If

        If lRemplissage Then
            MyGr.FillPolygon(MyBrush, MyPoints)
        End If
        If lContour Then
            MyGr.DrawPolygon(System.Drawing.Pens.Black, MyPoints)
        End If
        If lAxe Then
            xAH = xEcran(ParAff, xP)
            xAxe = xAH
            yAH = yEcran(ParAff, yP)
            yAxe = yEcran(ParAff, yP + Ht)
            MyGr.DrawLine(System.Drawing.Pens.Red, xAH, yAH, xAxe, yAxe)
        End If
    End Sub

    ''' <summary>
    ''' Dessin d'une flèche de report de longueur
    ''' </summary>
    Public Sub AddFlecheRepPlein(ByRef MyGr As System.Drawing.Graphics, ByVal MyBrush As System.Drawing.Brush, ByVal xP1 As Double, ByVal yP1 As Double, ByVal xP2 As Double, ByVal yP2 As Double, ByVal Ht1 As Double, ByVal Ht2 As Double, ByVal Epb As Double, ByVal HPointe As Double, ByVal EpPointe As Double, ByRef ParAff As strAffichage, ByVal lContour As Boolean)
        Dim hO, hE As Double
        Dim n, nbPts, i As Integer
        Dim xPF, aPente, bBord As Double
        Dim xPts() As Single
        Dim xP, yP As Double
        Dim yPts() As Single
        Dim xC, yC, yPF As Double

        If xP2 >= xP1 Then
            xP = xP1
            hO = Ht1
            yP = yP1
            xPF = xP2
            hE = Ht2
            yPF = yP2
        Else
            xP = xP2
            hO = Ht2
            yP = yP2
            xPF = xP1
            hE = Ht1
            yPF = yP1
        End If
        n = CInt(Math.Floor((xPF - xP) / (4 * Epb)))
        nbPts = n * 7 + 2
        ReDim xPts(nbPts - 1)
        ReDim yPts(nbPts - 1)
        aPente = (yPF + hE - yP - hO) / (xPF - xP)
        bBord = yPF + hE - aPente * xP

        For i = 1 To n
            Dim indice As Integer

            indice = (i - 1) * 7
            xC = xP + (i - 1) * (xPF - xP) / (n - 1)
            yC = yP + (yPF - yP) / (xPF - xP) * (xC - xP)

            xPts(0 + indice) = CSng(xC - Epb / 2)
            yPts(0 + indice) = CSng(aPente * xPts(0 + indice) + bBord)

            xPts(1 + indice) = CSng(xC - Epb / 2)
            yPts(1 + indice) = CSng(yC + HPointe)

            xPts(2 + indice) = CSng(xC - EpPointe / 2)
            yPts(2 + indice) = CSng(yC + HPointe)

            xPts(3 + indice) = CSng(xC)
            yPts(3 + indice) = CSng(yC)

            xPts(4 + indice) = CSng(xC + EpPointe / 2)
            yPts(4 + indice) = CSng(yC + HPointe)

            xPts(5 + indice) = CSng(xC + Epb / 2)
            yPts(5 + indice) = CSng(yC + HPointe)

            xPts(6 + indice) = CSng(xC + Epb / 2)
            yPts(6 + indice) = CSng(aPente * xPts(6 + indice) + bBord)
        Next

        xPts((nbPts - 1) - 1) = xPts((nbPts - 1) - 2)
        yPts((nbPts - 1) - 1) = yPts((nbPts - 1) - 2) + CSng(Epb)
        xPts(nbPts - 1) = xPts(0)
        yPts(nbPts - 1) = yPts(0) + CSng(Epb)

        RemplirZone(MyGr, MyBrush, xPts, yPts, nbPts, ParAff, lContour)
    End Sub

    ''' <summary>
    ''' Dessin d'une flèche simple ou double
    ''' </summary>
    ''' <param name="MyPen">Stylo pour le trait principal et les pointes de flèches</param>
    ''' <param name="ParAff">Paramètres d'affichage (zoom, délacement, ...)</param>
    Public Sub AddFleche(ByRef MyGr As System.Drawing.Graphics, ByVal MyPen As System.Drawing.Pen, ByVal xo As Double, ByVal yo As Double, ByVal xe As Double, ByVal ye As Double, ByRef ParAff As strAffichage, ByVal lOrigine As Boolean, ByVal lExtremite As Boolean)
        'Dessine une fléche dont les coordonnées dans le système Univers sont (xo, yo) et (xe, ye)
        Dim A0 As Double
        Dim u2dp, UN1, P, SPM, k, L As Single
        Dim XA1, YA1 As Double
        Dim ux, u2d, uxp, uyp As Single
        Dim xAOEcran, yAOEcran, xAEEcran, yAEEcran As Single

        'Transformation du système d'axes
        xAOEcran = xEcran(ParAff, xo)
        yAOEcran = yEcran(ParAff, yo)
        xAEEcran = xEcran(ParAff, xe)
        yAEEcran = yEcran(ParAff, ye)

        MyGr.DrawLine(MyPen, xAOEcran, yAOEcran, xAEEcran, yAEEcran)

        'Longueur du segment haut
        L = CSng(Math.Sqrt((xAEEcran - xAOEcran) ^ 2 + (yAEEcran - yAOEcran) ^ 2))

        'Produit scalaire pour voir si H et M sont confondus
        SPM = (xAEEcran - xAOEcran) * (1.967F - xAOEcran) + (yAEEcran - yAOEcran) * (1.17F - yAOEcran)

        'Si H et M confondus, remontée à l'origine du dessin
        If L = 0 Then
            Return
        End If

        'Composantes dans le sens de la flèche
        ux = (xAEEcran - xAOEcran) / L
        u2d = (yAEEcran - yAOEcran) / L

        'Composantes dans le sens normal à la flèche
        uxp = CSng((1.967 - xAOEcran) - SPM / L ^ 2 * (xAEEcran - xAOEcran))
        uyp = CSng((1.17 - yAOEcran) - SPM / L ^ 2 * (yAEEcran - yAOEcran))

        'Composantes unitaires selon les flèches
        UN1 = CSng(Math.Sqrt(uxp ^ 2 + uyp ^ 2))
        uxp = uxp / UN1
        uyp = uyp / UN1
        P = 0.45F
        k = 5

        A0 = System.Math.Pow(1 / (1 + P ^ 2), 0.5)
        XA1 = k * A0 * (-ux + P * uxp)
        YA1 = k * A0 * (-u2d + P * uyp)

        u2dp = 1

        If lExtremite Then
            MyGr.DrawLine(MyPen, xAEEcran, yAEEcran, xAEEcran + u2dp * CSng(XA1), yAEEcran + u2dp * CSng(YA1))
        End If
        If lOrigine Then
            MyGr.DrawLine(MyPen, xAOEcran, yAOEcran, xAOEcran - u2dp * CSng(XA1), yAOEcran - u2dp * CSng(YA1))
        End If

        XA1 = -k * A0 * (ux + P * uxp)
        YA1 = -k * A0 * (u2d + P * uyp)

        If lExtremite Then
            MyGr.DrawLine(MyPen, xAEEcran, yAEEcran, xAEEcran + u2dp * CSng(XA1), yAEEcran + u2dp * CSng(YA1))
        End If
        If lOrigine Then
            MyGr.DrawLine(MyPen, xAOEcran, yAOEcran, xAOEcran - u2dp * CSng(XA1), yAOEcran - u2dp * CSng(YA1))
        End If
    End Sub

    ''' <summary>
    ''' Dessin d'une flèche suivant un arc de cercle
    ''' </summary>
    ''' <param name="MyGr">Surface de dessin</param>
    ''' <param name="MyPen">Stylo à utiliser pour dessiner la flèche</param>
    ''' <param name="Rayon">Rayon de l'arc de cercle</param>
    ''' <param name="AlphaO">Angle de départ (rd) - Négatif si sens horaire</param>
    ''' <param name="AlphaE">Angle de fin (rd) - Négatif si sens horaire</param>
    ''' <param name="lOrigine">Indique si la pointe de flèche est dessinée au point de départ de l'arc</param>
    ''' <param name="lExtremite">Indique si la pointe de flèche est dessinée au point d'arrivée de l'arc</param>
    ''' <param name="ParAff">Paramètres d'affichage (zoom, décalage)</param>
    Public Sub AddFlecheArc(ByVal MyGr As System.Drawing.Graphics, ByVal MyPen As System.Drawing.Pen, ByVal xC As Single, ByVal yC As Single, ByVal Rayon As Single, ByVal AlphaO As Single, ByVal AlphaE As Single, Optional ByVal lOrigine As Boolean = True, Optional ByVal lExtremite As Boolean = True, Optional ByVal ParAff As strAffichage = Nothing)
        Dim Nb As Integer
        Dim AngleTmp As Single
        Dim DeltaAngle As Single
        Dim i As Integer
        Dim xAOEcran, yAOEcran, xAEEcran, yAEEcran, xPrimaire, yPrimaire As Single
        Dim SN1M, L, u2dp, uxp, uyp, ux, u2d, UN1, P, k, A0 As Single
        Dim Coef, XA1, YA1 As Double

        'Détermination du nombre de division en fonction dela longueur d'arc
        Nb = Math.Max(CInt((AlphaE - AlphaO) / (1 * Math.PI / 180)), 1)
        '
        DeltaAngle = (AlphaE - AlphaO) / Nb
        '
        xAOEcran = xEcran(ParAff, XCoordPlan(Rayon, AlphaO))
        yAOEcran = yEcran(ParAff, YCoordPlan(Rayon, AlphaO))

        For i = 1 To Nb
            AngleTmp = AlphaO + i * DeltaAngle
            'Tracé du polygone secondaire
            xAEEcran = xEcran(ParAff, XCoordPlan(Rayon, AngleTmp))
            yAEEcran = yEcran(ParAff, YCoordPlan(Rayon, AngleTmp))
            '
            MyGr.DrawLine(MyPen, xAOEcran, yAOEcran, xAEEcran, yAEEcran)
            '
            xAOEcran = xAEEcran
            yAOEcran = yAEEcran
        Next
        'Seconde partie (reprise par symétrie de la première)
        If AlphaE > AlphaO Then
            u2dp = 1
        Else
            u2dp = -1
        End If
        A0 = CSng(0.5 * Math.PI / 180) '0,5°
        P = 0.45F
        k = 5

        'Tracé des flèches d'indication des origines et extrémités des du segment
        If lOrigine Then
            xAOEcran = xEcran(ParAff, XCoordPlan(Rayon, AlphaO))
            yAOEcran = yEcran(ParAff, YCoordPlan(Rayon, AlphaO))

            xPrimaire = xEcran(ParAff, XCoordPlan(Rayon, AlphaO + u2dp * A0))
            yPrimaire = yEcran(ParAff, YCoordPlan(Rayon, AlphaO + u2dp * A0))

            SN1M = (xPrimaire - xAOEcran) * (1.967F - xAOEcran) + (yPrimaire - yAOEcran) * (1.17F - yAOEcran)
            L = CSng(Math.Sqrt((xPrimaire - xAOEcran) ^ 2 + (yPrimaire - yAOEcran) ^ 2))
            ux = (xPrimaire - xAOEcran) / L
            u2d = (yPrimaire - yAOEcran) / L
            uxp = CSng((1.967 - xAOEcran) - SN1M / L ^ 2 * (xPrimaire - xAOEcran))
            uyp = CSng((1.17 - yAOEcran) - SN1M / L ^ 2 * (yPrimaire - yAOEcran))
            UN1 = CSng(Math.Sqrt(uxp ^ 2 + uyp ^ 2))
            uxp = uxp / UN1
            uyp = uyp / UN1
            Coef = Math.Pow(1 / (1 + P ^ 2), 0.5)
            XA1 = k * Coef * (-ux + P * uxp)
            YA1 = k * Coef * (-u2d + P * uyp)

            MyGr.DrawLine(MyPen, xAOEcran, yAOEcran, xAOEcran - 1 * CSng(XA1), yAOEcran - u2dp * CSng(YA1))
            XA1 = -k * Coef * (ux + P * uxp)
            YA1 = -k * Coef * (u2d + P * uyp)
            MyGr.DrawLine(MyPen, xAOEcran, yAOEcran, xAOEcran - 1 * CSng(XA1), yAOEcran - u2dp * CSng(YA1))
        End If

        If lExtremite Then
            xAEEcran = xEcran(ParAff, XCoordPlan(Rayon, AlphaE))
            yAEEcran = yEcran(ParAff, YCoordPlan(Rayon, AlphaE))

            xPrimaire = xEcran(ParAff, XCoordPlan(Rayon, AlphaE - u2dp * A0))
            yPrimaire = yEcran(ParAff, YCoordPlan(Rayon, AlphaE - u2dp * A0))

            SN1M = (xPrimaire - xAEEcran) * (1.967F - xAEEcran) + (yPrimaire - yAEEcran) * (1.17F - yAEEcran)
            L = CSng(Math.Sqrt((xPrimaire - xAEEcran) ^ 2 + (yPrimaire - yAEEcran) ^ 2))
            ux = (xPrimaire - xAEEcran) / L
            u2d = (yPrimaire - yAEEcran) / L
            uxp = CSng((1.967 - xAEEcran) - SN1M / L ^ 2 * (xPrimaire - xAEEcran))
            uyp = CSng((1.17 - yAEEcran) - SN1M / L ^ 2 * (yPrimaire - yAEEcran))
            UN1 = CSng(Math.Sqrt(uxp ^ 2 + uyp ^ 2))
            uxp = uxp / UN1
            uyp = uyp / UN1
            Coef = Math.Pow(1 / (1 + P ^ 2), 0.5)
            XA1 = k * Coef * (-ux + P * uxp)
            YA1 = k * Coef * (-u2d + P * uyp)

            MyGr.DrawLine(MyPen, xAEEcran, yAEEcran, xAEEcran - 1 * CSng(XA1), yAEEcran - u2dp * CSng(YA1))
            XA1 = -k * Coef * (ux + P * uxp)
            YA1 = -k * Coef * (u2d + P * uyp)
            MyGr.DrawLine(MyPen, xAEEcran, yAEEcran, xAEEcran - 1 * CSng(XA1), yAEEcran - u2dp * CSng(YA1))
        End If
    End Sub

    ''' <summary>
    ''' Dessin d'un arc plein entre 2 rayons
    ''' </summary>
    ''' <param name="MyBrush">Brosse semi-transparente</param>
    ''' <param name="AlphaR">Angle d'ouverture de l'arc</param>
    ''' <param name="ParAff">Paramètres d'affichage (zoom, délacement, ...)</param>
    ''' <param name="lContour">Indique si le contour doit être tracé</param>
    ''' <param name="nDiv">Nombre de divisions de l'angle alpha (minimum 1)</param>
    Public Sub AddArcPlein(ByRef MyGr As System.Drawing.Graphics, ByVal MyBrush As System.Drawing.Brush, ByVal xC As Double, ByVal yC As Double, ByVal AlphaR As Double, ByVal RayonInt As Double, ByVal RayonExt As Double, ByRef ParAff As strAffichage, Optional ByVal lContour As Boolean = True, Optional ByVal nDiv As Integer = 20)
        Dim AngleTmp As Double
        Dim MyPoints(2 * nDiv - 1) As System.Drawing.PointF
        Dim i As Integer

        For i = 0 To nDiv - 1
            AngleTmp = (Math.PI + AlphaR) / 2.0 - AlphaR * i / (nDiv - 1)
            MyPoints(i).X = xEcran(ParAff, xC + RayonInt * Math.Cos(AngleTmp))
            MyPoints(i).Y = yEcran(ParAff, yC + RayonInt * Math.Sin(AngleTmp))
            MyPoints(2 * nDiv - 1 - i).X = xEcran(ParAff, xC + RayonExt * Math.Cos(AngleTmp))
            MyPoints(2 * nDiv - 1 - i).Y = yEcran(ParAff, yC + RayonExt * Math.Sin(AngleTmp))
        Next
        MyGr.FillPolygon(MyBrush, MyPoints)
        If lContour Then
            MyGr.DrawPolygon(System.Drawing.Pens.Black, MyPoints)
        End If
    End Sub

    Public Sub AddArc(ByRef MyGr As System.Drawing.Graphics, ByVal xC As Double, ByVal yC As Double, ByVal AlphaR As Double, ByVal Rayon As Double, ByVal ParAff As strAffichage, ByVal nDiv As Integer)
        Dim AngleTmp As Double
        Dim MyPoints(nDiv - 1) As System.Drawing.PointF
        Dim i As Integer

        For i = 0 To nDiv - 1
            AngleTmp = (Math.PI + AlphaR) / 2 - AlphaR * i / (nDiv - 1)
            MyPoints(i).X = xEcran(ParAff, xC + Rayon * Math.Cos(AngleTmp))
            MyPoints(i).Y = yEcran(ParAff, yC + Rayon * Math.Sin(AngleTmp))
        Next
        MyGr.DrawCurve(System.Drawing.Pens.Black, MyPoints)
    End Sub

    ''' <summary>
    ''' Dessin d'un arc «régulier» suivant le plan X-Y
    ''' </summary>
    ''' <param name="MyGr">Surface de dessin</param>
    ''' <param name="MyPen">Stylo à utiliser</param>
    ''' <param name="xC">Abscisse de l'origine de l'arc</param>
    ''' <param name="yC">Ordonnée de l'origine de l'arc</param>
    ''' <param name="AlphaR">Ouverture de l'arc (rd)</param>
    ''' <param name="Rayon">Rayon de l'arc</param>
    ''' <param name="ParAff">Paramètres d'affichage (zoom, décalage)</param>
    ''' <param name="nDiv">Nombre de divisions pour la construction du polygone formant l'arc (>= 1)</param>
    Public Sub AddArc(ByRef MyGr As System.Drawing.Graphics, ByVal MyPen As System.Drawing.Pen, ByVal xC As Double, ByVal yC As Double, ByVal AlphaR As Double, ByVal Rayon As Double, ByVal ParAff As strAffichage, ByVal nDiv As Integer)
        Dim AngleTmp, DeltaR As Double
        Dim MyPoints(nDiv - 1) As System.Drawing.PointF
        Dim i As Integer

        DeltaR = AlphaR / (nDiv - 1)

        For i = 0 To nDiv - 1
            AngleTmp = (Math.PI + AlphaR) / 2 - DeltaR * i
            MyPoints(i).X = xEcran(ParAff, xC + Rayon * Math.Cos(AngleTmp))
            MyPoints(i).Y = yEcran(ParAff, yC + Rayon * Math.Sin(AngleTmp))
        Next
        MyGr.DrawCurve(MyPen, MyPoints)
    End Sub

    Public Sub AddArc(ByRef MyGr As System.Drawing.Graphics, ByVal MyPen As System.Drawing.Pen, ByVal xC As Double, ByVal yC As Double, ByVal AlphaIRad As Double, ByVal AlphaORad As Double, ByVal Rayon As Double, ByVal ParAff As strAffichage)
        Dim Deq As Single
        Dim xmin As Single = xEcran(ParAff, xC)
        Dim ymin As Single = yEcran(ParAff, yC)
        Deq = CSng(Rayon * ParAff.CRed)
        MyGr.DrawArc(MyPen, xmin - Deq, ymin + Deq, 2 * Deq, 2 * Deq, CSng(AlphaIRad * 180.0 / Math.PI) + 90, CSng(AlphaORad * 180.0 / Math.PI) + 90)
    End Sub

    Public Sub AddArcDessinVertical(ByRef MyGr As System.Drawing.Graphics, ByVal MyPen As System.Drawing.Pen, ByVal xC As Double, ByVal yC As Double, ByVal AlphaO As Double, ByVal AlphaE As Double, ByVal Rayon As Double, ByVal MyParAff As strAffichage, ByVal nDiv As Integer)
        Dim Alpha0, AtotRad, DalphaRad As Double
        Dim MyPoints(nDiv - 1) As System.Drawing.PointF
        Dim i As Integer

        AtotRad = AlphaE - AlphaO
        DalphaRad = AtotRad / (nDiv - 1)
        Alpha0 = AlphaO

        For i = 0 To nDiv - 1
            MyPoints(i).X = xEcran(MyParAff, xC + Rayon * Math.Cos(Alpha0))
            MyPoints(i).Y = yEcran(MyParAff, yC + Rayon * Math.Sin(Alpha0))
            Alpha0 += DalphaRad
        Next

        MyGr.DrawCurve(MyPen, MyPoints)
    End Sub

    ''' <summary>
    ''' Remplissage d'une zone définie par un contour quelconque en unités
    ''' univers standard
    ''' </summary>
    ''' <param name="MyBrush">Brosse du remplissage</param>
    ''' <param name="xPts">Tableau des abscisses univers standard des sommets du contour</param>
    ''' <param name="yPts">Tableau des ordonnées univers standard des sommets du contour</param>
    ''' <param name="nbPts">Nombre de sommets du contour (égal à la dimension des tableaux)</param>
    ''' <param name="parAff">Paramètres d'affichage (zoom, délacement, ...)</param>
    Public Sub RemplirZone(ByVal MyGr As System.Drawing.Graphics, ByVal MyBrush As System.Drawing.Brush, ByVal xPts() As Single, ByVal yPts() As Single, ByVal nbPts As Integer, ByVal parAff As strAffichage, ByVal lContour As Boolean)
        Dim MyPoints(nbPts - 1) As System.Drawing.PointF
        Dim i As Integer
        For i = 0 To nbPts - 1
            MyPoints(i).X = xEcran(parAff, xPts(i))
            MyPoints(i).Y = yEcran(parAff, yPts(i))
        Next
        MyGr.FillPolygon(MyBrush, MyPoints)
        If lContour Then
            MyGr.DrawPolygon(System.Drawing.Pens.Black, MyPoints)
        End If
    End Sub

    Public Sub TraiteZone(ByVal MyGr As System.Drawing.Graphics, ByVal MyBrush As System.Drawing.Brush, ByVal MyPen As System.Drawing.Pen, ByVal xPts As System.Collections.Generic.List(Of Single), ByVal yPts As System.Collections.Generic.List(Of Single), ByVal parAff As strAffichage, ByVal lContour As Boolean, ByVal lRemplissage As Boolean)
        Dim MyPoints(xPts.Count - 1) As System.Drawing.PointF
        Dim i As Integer
        For i = 0 To xPts.Count - 1
            MyPoints(i).X = xEcran(parAff, xPts(i))
            MyPoints(i).Y = yEcran(parAff, yPts(i))
        Next
        If lRemplissage Then
            MyGr.FillPolygon(MyBrush, MyPoints)
        End If
        If lContour Then
            MyGr.DrawPolygon(MyPen, MyPoints)
        End If
    End Sub

    Public Sub ContourZone(ByVal MyGr As System.Drawing.Graphics, ByVal MyPen As System.Drawing.Pen, ByVal xPts() As Single, ByVal yPts() As Single, ByVal nbPts As Integer, ByVal parAff As strAffichage)
        Dim MyPoints(nbPts - 1) As System.Drawing.PointF
        Dim i As Integer
        For i = 0 To nbPts - 1
            MyPoints(i).X = xEcran(parAff, xPts(i))
            MyPoints(i).Y = yEcran(parAff, yPts(i))
        Next
        MyGr.DrawPolygon(MyPen, MyPoints)
    End Sub

    ''' <summary>
    ''' Calcul de la coordonnée X à l'«Ecran» en fonction de la coordonnée univers
    ''' </summary>
    ''' <param name="ParAff">Paramètres de l'affchage système</param>
    ''' <param name="xReel">Abscisse réelle</param>
    ''' <returns>Coordonnée de l'abscisse à l'écran</returns>
    ''' <remarks>xEcran = OrigineEcranX + Coeff de Transformation * (xMiseAL'echelle - OrigineUnivers</remarks>
    Public Function xEcran(ByVal ParAff As strAffichage, ByVal xReel As Double) As Single
        Return CSng(ParAff.uOri + ParAff.CRed * (xReel - ParAff.XpMin))
    End Function

    ''' <summary>
    ''' Calcul de la coordonnée Y à l'«Ecran» en fonction de la coordonnée univers
    ''' </summary>
    ''' <param name="ParAff">Paramètres de l'affchage système</param>
    ''' <param name="yReel">Ordonnée réelle</param>
    ''' <returns>Coordonnée de l'ordonnée à l'écran</returns>
    ''' <remarks>yEcran = OrigineEcranY - Coeff de Transformation * (yMiseAL'echelle - OrigineUnivers</remarks>
    Public Function yEcran(ByVal ParAff As strAffichage, ByVal yReel As Double) As Single
        Return CSng(ParAff.vOri - ParAff.CRed * (yReel - ParAff.YpMin))
    End Function

    Public Function xUnivers(ByVal ParAff As strAffichage, ByVal xSouris As Double) As Double
        Return ParAff.XpMin + (xSouris - ParAff.uOri) / ParAff.CRed
    End Function

    Public Function yUnivers(ByVal ParAff As strAffichage, ByVal yEcran As Double) As Double
        Return ParAff.YpMin - (yEcran - ParAff.vOri) / ParAff.CRed
    End Function

    Public Sub CoordonneesPolaires(ByRef xReel As Double, ByRef yReel As Double)
        Dim rho As Double
        rho = Math.Sqrt(xReel * xReel + yReel * yReel)
        xReel = Math.Atan(xReel / yReel)
        yReel = rho
    End Sub

    Public Function AlphaPolaire(ByVal xReel As Double, ByVal yReel As Double) As Double
        Return Math.Atan(xReel / yReel)
    End Function

    Public Function XCoordPlan(ByVal Rayon As Double, ByVal Angle As Double) As Double
        Return Rayon * System.Math.Sin(Angle)
    End Function

    Public Function YCoordPlan(ByVal Rayon As Double, ByVal Angle As Double) As Double
        Return Rayon * System.Math.Cos(Angle)
    End Function

    Public Function GetParametresAffichage(ByVal xOri As Double, ByVal yOri As Double, ByVal xLarg As Double, ByVal yHaut As Double, ByVal sWI As Double, ByVal sHI As Double) As strAffichage
        Dim ParAff As strAffichage
        Dim kX, kY As Double

        ParAff.XpMin = xOri
        ParAff.YpMin = yOri
        If xLarg = 0 Then
            kX = 1
        Else
            kX = sWI / xLarg
        End If
        If yHaut = 0 Then
            kY = 1
        Else
            kY = sHI / yHaut
        End If
        ParAff.CRed = ConstantesDessin3D.RAPPORTCADRE * Math.Min(kX, kY)

        ParAff.uOri = (sWI - ParAff.CRed * xLarg) / 2

        ParAff.vOri = (sHI + ParAff.CRed * yHaut) / 2

        Return ParAff
    End Function

    Public Function GetParametresAffichage(ByVal xOri As Double, ByVal yOri As Double, ByVal xLarg As Double, ByVal yHaut As Double, ByVal sWI As Double, ByVal sHI As Double, ByVal iZoom As Integer, ByVal kCentrageX As Double, ByVal kCentrageY As Double) As strAffichage
        Dim ParAff As strAffichage
        Dim kX, kY, CRedZoom As Double

        CRedZoom = 1 / ConstantesDessin3D.RAPPORTCADRE * 1.1F

        ParAff.XpMin = xOri
        ParAff.YpMin = yOri

        If xLarg = 0 Then
            kX = 1
        Else
            kX = sWI / xLarg
        End If
        If yHaut = 0 Then
            kY = 1
        Else
            kY = sHI / yHaut
        End If
        ParAff.CRed = ConstantesDessin3D.RAPPORTCADRE * Math.Min(kX, kY) * CSng(Math.Pow(CRedZoom, iZoom))

        ParAff.uOri = (1 - ConstantesDessin3D.RAPPORTCADRE) * sWI / 2 + kCentrageX * (ConstantesDessin3D.RAPPORTCADRE * sWI - ParAff.CRed * xLarg)

        ParAff.vOri = (1 + ConstantesDessin3D.RAPPORTCADRE) * sHI / 2 - kCentrageY * (ConstantesDessin3D.RAPPORTCADRE * sHI - ParAff.CRed * yHaut)

        Return ParAff
    End Function

    ''' <summary>
    ''' Dessin de la trace de découpe de la poutre à hauteur variable
    ''' </summary>
    ''' <param name="MyGr">Surface de dessin</param>
    ''' <param name="sWI">Largeur de la zone de dessin</param>
    ''' <param name="sHI">Hauteur de la zone de dessin</param>
    ''' <param name="MyBeam">Poutre à découper</param>
    Public Sub DrawDecoupeHVariable(ByVal MyGr As System.Drawing.Graphics, ByVal sWI As Single, ByVal sHI As Single, ByVal MyBeam As Cls_Beam)
        Dim BetaI, BetaN, BetaS, AlphaR, hOS, hES, LRef As Double
        Dim nbOuv As Integer
        Dim hMin, LambdaS As Double
        Dim lAAjuster As Boolean
        Dim sUN, sW0, W0tmp, Entraxe, LInitial, Hmaxtot, xDecal, LambdaI, sUS As Double
        Dim A0() As Double
        Dim Cles() As Double
        Dim Clei() As Double
        Dim Pts(,) As Double
        Dim PtsInf(,) As Double
        Dim Entraxemin, ep As Double

        Mod_SolutionsDecoupeHVariable.ParametresDecoupePoutreHVariable(MyBeam, BetaI, BetaN, BetaS, AlphaR, hOS, hES, LRef, nbOuv, hMin, LambdaS, lAAjuster, sUN, sW0, W0tmp, Entraxe, LInitial, Hmaxtot, xDecal, LambdaI, sUS, A0, Cles, Clei, Pts, PtsInf, Entraxemin, ep)

        Dim Xini, yIni, xmax, Ymax As Double
        Dim MyParAff As strAffichage
        Xini = 0.0
        yIni = 0.0
        xmax = LInitial
        Ymax = MyBeam.SectionSup.Ht
        MyParAff = GetParametresAffichage(Xini, yIni, xmax - Xini, Ymax - yIni, sWI, sHI)
        'Trace initiale
        DrawTraceInitial(MyGr, MyParAff, MyBeam.SectionSup.Ht, LInitial + xDecal)
        'Membrure supérieure
        DrawMembrureSup(MyGr, MyParAff, sWI, MyBeam.SectionSup.Ht, hOS, hES, BetaN, sUN, sW0, nbOuv, Entraxe, A0, LRef, LInitial, True)
        'Membrure inférieure
        DrawMembrureInf(MyGr, MyParAff, sWI, MyBeam.SectionSup.Ht, hOS, hES, BetaN, BetaI, sUN, sW0, nbOuv, Entraxe, A0, LRef, LInitial, xDecal, False, True)

        'chaise nette
        If xDecal > 0 Then
            DrawMembrureInf(MyGr, MyParAff, sWI, MyBeam.SectionSup.Ht, hOS, hES, BetaN, BetaI, sUN, sW0, nbOuv, Entraxe, A0, LRef, LInitial, 0, True, True)
        End If
    End Sub

    Public Sub DrawMembrureSup(ByVal MyGr As System.Drawing.Graphics, ByVal MyParAff As strAffichage, ByVal sWI As Single, ByVal Ht As Double, ByVal hOS As Double, ByVal hES As Double, ByVal BetaN As Double, ByVal sUN As Double, ByVal sW0 As Double, ByVal nbOuv As Integer, ByVal Entraxe As Double, ByVal A0() As Double, ByVal LRef As Double, ByVal LInitial As Double, ByVal lPoutre As Boolean)
        Dim Tetaa, DeltaAlphaRad As Double
        Dim i, Iangle As Integer
        Dim xC, yC As Single
        Dim AngleTmp As Double
        sWI = xEcran(MyParAff, LRef)
        Dim selectBrush As System.Drawing.Drawing2D.LinearGradientBrush
        Dim myPen As New System.Drawing.Pen(System.Drawing.Color.Black)

        Dim p1 As System.Drawing.PointF
        Dim p2 As System.Drawing.PointF
        p1 = New System.Drawing.PointF(0, 0)
        p2 = New System.Drawing.PointF(sWI, sWI)
        If lPoutre Then
            selectBrush = New System.Drawing.Drawing2D.LinearGradientBrush(p1, p2, System.Drawing.Color.DarkGray, Mod_Declarations.ColorBeamSup.Couleur)
        Else
            selectBrush = New System.Drawing.Drawing2D.LinearGradientBrush(p1, p2, System.Drawing.Color.DarkGray, System.Drawing.Color.Gray)
        End If
        Dim xPan As New System.Collections.Generic.List(Of Single)
        Dim yPan As New System.Collections.Generic.List(Of Single)

        Dim sA, cA As Double
        cA = Math.Cos(BetaN)
        sA = Math.Sin(BetaN)
        DeltaAlphaRad = 9 * System.Math.PI / 180 'En radians: pas des secteurs circulaires
        'Trace initiale
        xPan.Add(0.0F) : yPan.Add(CSng(Ht))
        xPan.Add(0.0F) : yPan.Add(CSng(Ht - hOS))
        'noeuds sur l'arc
        For i = 1 To nbOuv
            xC = CSng((sUN + (i - 1) * Entraxe) * cA)
            yC = CSng((Ht - hOS) + (sUN + (i - 1) * Entraxe) * sA)
            AngleTmp = A0(i - 1) / 2
            For Iangle = 1 To 21
                Tetaa = (BetaN + Math.PI) - (Iangle - 1) * DeltaAlphaRad
                xPan.Add(CSng(xC + AngleTmp * Math.Cos(Tetaa)))
                yPan.Add(CSng(yC + AngleTmp * Math.Sin(Tetaa)))
            Next
        Next
        xPan.Add(CSng(LRef)) : yPan.Add(CSng(Ht - hES))
        xPan.Add(CSng(LRef)) : yPan.Add(CSng(Ht))

        TraiteZone(MyGr, selectBrush, myPen, xPan, yPan, MyParAff, True, True)

        selectBrush.Dispose()
        myPen.Dispose()
    End Sub

    Public Sub DrawMembrureInf(ByVal MyGr As System.Drawing.Graphics, ByVal MyParAff As strAffichage, ByVal sWI As Single, ByVal Ht As Double,
        ByVal hOS As Double, ByVal hES As Double, ByVal BetaN As Double, ByVal BetaI As Double, ByVal sUN As Double, ByVal sW0 As Double, ByVal nbOuv As Integer, ByVal Entraxe As Double, ByVal A0() As Double,
        ByVal LRef As Double, ByVal LInitial As Double, ByVal xDecal As Double, ByVal lTrace As Boolean, ByVal lPoutre As Boolean)

        Dim Tetaa, DeltaAlphaRad As Double
        Dim i, Iangle As Integer
        Dim xC, yC As Single
        Dim AngleTmp As Double
        Dim xi, yi As Single
        Dim selectBrush As System.Drawing.Drawing2D.LinearGradientBrush
        Dim p1, p2 As System.Drawing.PointF

        Dim myPen As System.Drawing.Pen

        If lPoutre Then
            p1 = New System.Drawing.PointF(0, 0)
            p2 = New System.Drawing.PointF(sWI, sWI)
            selectBrush = New System.Drawing.Drawing2D.LinearGradientBrush(p1, p2, System.Drawing.Color.DarkGray, Mod_Declarations.ColorBeamInf.Couleur)
        Else
            p2 = New System.Drawing.PointF(0, 0)
            p1 = New System.Drawing.PointF(sWI, sWI)
            selectBrush = New System.Drawing.Drawing2D.LinearGradientBrush(p2, p1, System.Drawing.Color.DarkGray, System.Drawing.Color.Gray)
        End If
        If lTrace Then
            myPen = New System.Drawing.Pen(System.Drawing.Color.Goldenrod, 0.7F)
            myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Else
            myPen = New System.Drawing.Pen(System.Drawing.Color.Black)
        End If
        Dim xPan As New System.Collections.Generic.List(Of Single)
        Dim yPan As New System.Collections.Generic.List(Of Single)

        Dim sA, cA As Double
        cA = Math.Cos(BetaN)
        sA = Math.Sin(BetaN)

        DeltaAlphaRad = 9 * System.Math.PI / 180 'En radians: pas des secteurs circulaires

        'Trace initiale
        xPan.Add(CSng(LInitial + xDecal)) : yPan.Add(0.0F)
        xi = CSng(LInitial - hOS * Math.Sin(BetaI) + xDecal) : yi = CSng(hOS * Math.Cos(BetaI))
        xPan.Add(xi) : yPan.Add(yi)
        'noeuds sur l'arc
        For i = 1 To nbOuv
            xC = CSng(xi - (sUN + (i - 1) * Entraxe) * cA)
            yC = CSng(yi - (sUN + (i - 1) * Entraxe) * sA)
            AngleTmp = A0(i - 1) / 2

            For Iangle = 1 To 21
                Tetaa = BetaN - (Iangle - 1) * DeltaAlphaRad
                xPan.Add(CSng(xC + AngleTmp * Math.Cos(Tetaa)))
                yPan.Add(CSng(yC + AngleTmp * Math.Sin(Tetaa)))
            Next
        Next

        xPan.Add(CSng(LInitial - LRef / Math.Cos(BetaI) - hES * Math.Sin(BetaI) + xDecal)) : yPan.Add(CSng(hES * Math.Cos(BetaI)))
        xPan.Add(CSng(LInitial - LRef / Math.Cos(BetaI) + xDecal)) : yPan.Add(0.0F)
        TraiteZone(MyGr, selectBrush, myPen, xPan, yPan, MyParAff, True, Not lTrace)

        selectBrush.Dispose()
        myPen.Dispose()
    End Sub

    Public Sub DrawTraceInitial(ByVal MyGr As System.Drawing.Graphics, ByVal MyParAff As strAffichage, ByVal Ht As Double, ByVal LInitial As Double)
        Dim Brush As New System.Drawing.SolidBrush(System.Drawing.Color.Gray)
        Dim Pen As New System.Drawing.Pen(System.Drawing.Color.Black, 0.5F)
        Pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        AddRectanglePlein(MyGr, Brush, Pen, 0, 0, LInitial, Ht, MyParAff, True, True)
        Brush.Dispose()
        Pen.Dispose()
    End Sub

    ''' <summary>
    ''' Dessin de la trace de découpe de la poutre situées dans les cellules dans la poutre à hauteur constante 
    ''' sans couture ouverte et sans jarret
    ''' </summary>
    ''' <param name="MyGr">Surface de dessin</param>
    ''' <param name="sWi">Largeur de la zone de dessin</param>
    ''' <param name="sHI">Hauteur de la zone de dessin</param>
    ''' <param name="MyBeam">Poutre à découper</param>
    Public Sub DrawUneDecoupe(ByVal MyGr As System.Drawing.Graphics, ByVal sWi As Single, ByVal sHI As Single, ByVal MyBeam As Cls_Beam)
        Dim A0() As Double
        Dim Hmaxsec, OSup, AnglePesanteur, sUS, LDroite, LGauche, LMilieu, LInitial, Cle, Lambda, Ecart As Double
        Dim EntraxeMin, LBx, An, Bn, lSec, ecSec, LMin As Double
        Dim iE As Integer
        Dim MyParAff As strAffichage
        Dim NbOuv As Integer = MyBeam.Ouvertures.Count
        Dim LStart, LFin As Double
        Dim Xini, yIni, xmax, Ymax As Double
        Dim i As Integer

        Mod_SolutionsDecoupeHConstante.ParametresDecoupePoutreHConstante(MyBeam, True, Hmaxsec, OSup, AnglePesanteur, sUS, LDroite, LGauche, LMilieu, LInitial, Cle, Lambda, Ecart, EntraxeMin, LBx, An, Bn, lSec, ecSec, LMin, iE)
        '
        ReDim A0(NbOuv - 1)
        For i = 0 To NbOuv - 1
            A0(i) = Hmaxsec
        Next

        Xini = 0.0
        yIni = 0.0
        xmax = LInitial
        Ymax = MyBeam.SectionSup.Ht
        MyParAff = GetParametresAffichage(Xini, yIni, xmax - Xini, Ymax - yIni, sWi, sHI)
        'Trace initiale
        DrawTraceInitial(MyGr, MyParAff, MyBeam.SectionSup.Ht, LInitial)

        If iE = 0 Then
            LStart = LDroite
            LFin = LGauche
        Else
            LFin = LMilieu
            LStart = LFin + Hmaxsec / 2
        End If
        DrawMembrureSup(MyGr, MyParAff, sWi, MyBeam.SectionSup.Ht, Cle, Cle, 0.0, LStart, LFin, NbOuv, OSup, A0, MyBeam.PorteeH, LInitial, True)
        DrawMembrureInf(MyGr, MyParAff, sWi, MyBeam.SectionSup.Ht, Cle, Cle, 0.0, 0.0, LStart, LFin, NbOuv, OSup, A0, MyBeam.PorteeH, LInitial, Ecart, False, True)
    End Sub

    ''' <summary>
    ''' Dessin de la trace de découpe de la poutre dans les cellules dans la poutre à hauteur constante 
    ''' sans couture ouverte et sans jarret
    ''' </summary>
    ''' <param name="MyGr">Surface de dessin</param>
    ''' <param name="sWi">Largeur de la zone de dessin</param>
    ''' <param name="sHI">Hauteur de la zone de dessin</param>
    ''' <param name="MyBeam">Poutre à découper</param>
    Public Sub DrawDeuxDecoupe(ByVal MyGr As System.Drawing.Graphics, ByVal sWi As Single, ByVal sHI As Single, ByVal MyBeam As Cls_Beam)
        Dim A0() As Double
        Dim HmaxSec, OSup, AnglePesanteur, sUS, LDroite, LGauche, LMilieu As Double
        Dim LInitialS, CleS, LambdaS, EcartS, EntraxeMinS, LBxS, AnS, BnS, lSecS, ecSecS, LMinS As Double
        Dim LInitialI, CleI, LambdaI, EcartI, EntraxeMinI, LBxI, AnI, BnI, lSecI, ecSecI, LMinI As Double
        Dim iES, iEI As Integer
        Dim MyParAffSup, MyParAffInf As strAffichage
        Dim NbOuv As Integer = MyBeam.Ouvertures.Count
        Dim LSTart, LFin, Xini, yIni, xmax, Ymax As Double
        Dim i As Integer

        'Déterminatin des paramètres du demi-élement supérieur
        Mod_SolutionsDecoupeHConstante.ParametresDecoupePoutreHConstante(MyBeam, True, HmaxSec, OSup, AnglePesanteur, sUS, LDroite, LGauche, LMilieu, LInitialS, CleS, LambdaS, EcartS, EntraxeMinS, LBxS, AnS, BnS, lSecS, ecSecS, LMinS, iES)

        'Déterminatin des paramètres du demi-élement inférieur
        Mod_SolutionsDecoupeHConstante.ParametresDecoupePoutreHConstante(MyBeam, False, HmaxSec, OSup, AnglePesanteur, sUS, LDroite, LGauche, LMilieu, LInitialI, CleI, LambdaI, EcartI, EntraxeMinI, LBxI, AnI, BnI, lSecI, ecSecI, LMinI, iEI)

        ReDim A0(NbOuv - 1)
        For i = 0 To NbOuv - 1
            A0(i) = HmaxSec
        Next

        Xini = 0.0
        yIni = 0.0
        xmax = System.Math.Max(LInitialS, LInitialI)
        Ymax = System.Math.Max(MyBeam.SectionSup.Ht, MyBeam.SectionInf.Ht)
        MyParAffSup = GetParametresAffichage(Xini, yIni, xmax - Xini, Ymax - yIni, sWi, sHI / 2)
        MyParAffInf = GetParametresAffichage(Xini, yIni, xmax - Xini, Ymax - yIni, sWi, sHI / 2)
        MyParAffInf.vOri = MyParAffInf.vOri + sHI / 2
        'Trace initiale
        DrawTraceInitial(MyGr, MyParAffSup, MyBeam.SectionSup.Ht, LInitialS)

        If iES = 0 Then
            LSTart = LDroite
            LFin = LGauche
        Else
            LFin = LMilieu
            LSTart = LFin + HmaxSec / 2
        End If
        'Membrure supérieure
        DrawMembrureSup(MyGr, MyParAffSup, sWi, MyBeam.SectionSup.Ht, CleS, CleS, 0.0, LSTart, LFin, NbOuv, OSup, A0, MyBeam.PorteeH, LInitialS, True)
        DrawMembrureInf(MyGr, MyParAffSup, sWi, MyBeam.SectionSup.Ht, CleS, CleS, 0.0, 0.0, LSTart, LFin, NbOuv, OSup, A0, MyBeam.PorteeH, LInitialS - EcartS, EcartS, False, False)

        DrawTraceInitial(MyGr, MyParAffInf, MyBeam.SectionInf.Ht, LInitialI)
        If iEI = 0 Then
            LSTart = LDroite
            LFin = LGauche
        Else
            LFin = LMilieu
            LSTart = LFin + HmaxSec / 2
        End If

        'Membrure supérieure
        DrawMembrureSup(MyGr, MyParAffInf, sWi, MyBeam.SectionInf.Ht, CleI, CleI, 0.0, LSTart, LFin, NbOuv, OSup, A0, MyBeam.PorteeH, LInitialS, False)
        DrawMembrureInf(MyGr, MyParAffInf, sWi, MyBeam.SectionInf.Ht, CleI, CleI, 0.0, 0.0, LSTart, LFin, NbOuv, OSup, A0, MyBeam.PorteeH, LInitialI - EcartI, EcartI, False, True)
    End Sub

    ''' <summary>
    ''' Calcul des limites d'affichage suivant les dimensions du cadre graphique à l'écran (longueurs
    ''' en Univers)
    ''' </summary>
    ''' <param name="ParAff">Paramètres d'affichage (système)</param>
    ''' <param name="xPtGauche">Abscisse du point gauche du cadre à dessiner(mm)</param>
    ''' <param name="yPtHaut">Ordonnée du point haut du cadre à dessiner (mm)</param>
    ''' <param name="xLarg">Largeur du cadre à dessiner (mm)</param>
    ''' <param name="yHaut">Hauteur du cadre à dessiner (mm)</param>
    ''' <param name="sWI">Largeur de la fenêtre à l'écran et suivant X (pixels)</param>
    ''' <param name="sHI">Hauteur de la fenêtre à l'écran et suivant Y (pixels)</param>
    Public Sub ParametresAffichage(ByRef ParAff As strAffichage, ByVal xPtGauche As Double, ByVal yPtHaut As Double, ByVal xLarg As Double, ByVal yHaut As Double, ByVal sWI As Single, ByVal sHI As Single)
        Dim kX, kY As Double

        ParAff.XpMin = xPtGauche
        ParAff.YpMin = yPtHaut
        If xLarg = 0 Then
            kX = 1
        Else
            kX = sWI / xLarg
        End If
        If yHaut = 0 Then
            kY = 1
        Else
            kY = sHI / yHaut
        End If
        If kX < kY Then
            ParAff.CRed = ConstantesDessin3D.RAPPORTCADRE * kX
        Else
            ParAff.CRed = ConstantesDessin3D.RAPPORTCADRE * kY
        End If

        ParAff.uOri = (sWI - ParAff.CRed * xLarg) / 2

        ParAff.vOri = (sHI + ParAff.CRed * yHaut) / 2
    End Sub

    ''' <summary>
    ''' Calcul des limites d'affichage suivant les dimensions du cadre graphique à l'écran (longueurs
    ''' en Univers)
    ''' </summary>
    ''' <param name="ParAff">Paramètres d'affichage (système)</param>
    ''' <param name="xPtGauche">Abscisse du point gauche du cadre à dessiner(mm)</param>
    ''' <param name="yPtHaut">Ordonnée du point haut du cadre à dessiner (mm)</param>
    ''' <param name="xLarg">Largeur du cadre à dessiner (mm)</param>
    ''' <param name="yHaut">Hauteur du cadre à dessiner (mm)</param>
    ''' <param name="sWI">Largeur de la fenêtre à l'écran et suivant X (pixels)</param>
    ''' <param name="sHI">Hauteur de la fenêtre à l'écran et suivant Y (pixels)</param>
    Public Sub ParametresAffichage(ByRef ParAff As strAffichage, ByVal xPtGauche As Double, ByVal yPtHaut As Double, ByVal xLarg As Double, ByVal yHaut As Double, ByVal sWI As Single, ByVal sHI As Single, ByVal xLeft As Double, ByVal yTop As Double)
        Dim kX, kY As Double

        ParAff.XpMin = xPtGauche
        ParAff.YpMin = yPtHaut
        If xLarg = 0 Then
            kX = 1
        Else
            kX = sWI / xLarg
        End If
        If yHaut = 0 Then
            kY = 1
        Else
            kY = sHI / yHaut
        End If
        If kX < kY Then
            ParAff.CRed = ConstantesDessin3D.RAPPORTCADRE * kX
        Else
            ParAff.CRed = ConstantesDessin3D.RAPPORTCADRE * kY
        End If

        ' xleft= zone gauche disponible
        'ytop= zone haute disponbile
        ParAff.uOri = xLeft + (sWI - ParAff.CRed * xLarg) / 2

        ParAff.vOri = yTop + (sHI + ParAff.CRed * yHaut) / 2
    End Sub

    ''' <summary>
    ''' Imprime le Logo dans une zone donnée avec la version du logiciel
    ''' </summary>
    Public Sub DrawLogoLogiciel(ByVal MyGr As System.Drawing.Graphics, ByVal lOmbre As Boolean, ByVal TailleT As Integer, ByVal TailleV As Integer, ByVal xPos As Single, ByVal yPos As Single, ByVal HAlign As System.Windows.Forms.HorizontalAlignment)
        Dim strTexte As String
        Dim largeurA, hauteurA, hauteurV As Single
        Dim MyBrushOrange, MyBrushGris, MyBrushGrisFonce As System.Drawing.SolidBrush
        MyBrushOrange = New System.Drawing.SolidBrush(Mod_Declarations.OrangeAM)
        MyBrushGrisFonce = New System.Drawing.SolidBrush(Mod_Declarations.GrisFonceAM)
        MyBrushGris = New System.Drawing.SolidBrush(Mod_Declarations.GrisFonceAM)

        strTexte = "ACB+"
        Dim LogoFont As New System.Drawing.Font("Arial", TailleT, System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Bold)
        Dim FontVersion As New System.Drawing.Font("Arial", TailleV, System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Bold)
        largeurA = MyGr.MeasureString(strTexte.Substring(0, 1), LogoFont).Width
        hauteurA = MyGr.MeasureString(strTexte, LogoFont).Height
        Dim Decal As Single = MyGr.MeasureString("x", LogoFont).Width * 0.45F
        hauteurV = MyGr.MeasureString("x", FontVersion).Height * 0.25F

        Dim LongueurTexte As Single
        Dim xDeb As Single
        LongueurTexte = MyGr.MeasureString(strTexte, LogoFont).Width
        Select Case HAlign
            Case System.Windows.Forms.HorizontalAlignment.Center
                xDeb = xPos - LongueurTexte / 2
            Case System.Windows.Forms.HorizontalAlignment.Left
                xDeb = xPos
            Case System.Windows.Forms.HorizontalAlignment.Right
                xDeb = xPos - LongueurTexte
        End Select
        If lOmbre Then
            MyGr.DrawString(strTexte.Substring(0, 1), LogoFont, System.Drawing.Brushes.LightGray, xDeb + 1, yPos + 1)
            MyGr.DrawString(strTexte.Substring(1), LogoFont, System.Drawing.Brushes.LightGray, xDeb + largeurA - Decal + 1, yPos + 1)
        End If
        MyGr.DrawString(strTexte.Substring(0, 1), LogoFont, MyBrushOrange, xDeb, yPos)
        MyGr.DrawString(strTexte.Substring(1), LogoFont, MyBrushGrisFonce, xDeb + largeurA - Decal, yPos)

        Dim yTmp As Single = yPos + 1 + hauteurA + hauteurV
        LongueurTexte = MyGr.MeasureString(Mod_Declarations.VersionACB.Titre, FontVersion).Width
        Select Case HAlign
            Case System.Windows.Forms.HorizontalAlignment.Center
                xDeb = xPos - LongueurTexte / 2
            Case System.Windows.Forms.HorizontalAlignment.Left
                xDeb = xPos
            Case System.Windows.Forms.HorizontalAlignment.Right
                xDeb = xPos - LongueurTexte
        End Select
        If lOmbre Then
            MyGr.DrawString(Mod_Declarations.VersionACB.Titre, FontVersion, System.Drawing.Brushes.LightGray, xDeb + 1, yTmp + 1)
        End If
        MyGr.DrawString(Mod_Declarations.VersionACB.Titre, FontVersion, MyBrushGris, xDeb, yTmp)

        MyBrushOrange.Dispose()
        MyBrushGrisFonce.Dispose()
        MyBrushGris.Dispose()
    End Sub

    Public Sub DrawLogoLogiciel(ByVal MyGr As System.Drawing.Graphics, ByVal lOmbre As Boolean, ByVal TailleT As Integer, ByVal TailleV As Integer, ByVal xPos As Single, ByVal yPos As Single, ByVal PetitLogo As Boolean, ByVal largeurDispo As Single, ByVal HAlign As System.Windows.Forms.HorizontalAlignment)
        Dim strTexte As String
        Dim largeurA, hauteurA, hauteurV, tailleLogoT, tailleLogoV As Single
        Dim MyBrushOrange, MyBrushGris, MyBrushGrisFonce As System.Drawing.SolidBrush
        MyBrushOrange = New System.Drawing.SolidBrush(Mod_Declarations.OrangeAM)
        MyBrushGrisFonce = New System.Drawing.SolidBrush(Mod_Declarations.GrisFonceAM)
        MyBrushGris = New System.Drawing.SolidBrush(Mod_Declarations.GrisFonceAM)

        strTexte = "ACB+"
        Dim LogoFont As New System.Drawing.Font("Arial", TailleT, System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Bold)
        Dim FontVersion As New System.Drawing.Font("Arial", TailleV, System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Bold)
        largeurA = MyGr.MeasureString(strTexte.Substring(0, 1), LogoFont).Width
        hauteurA = MyGr.MeasureString(strTexte, LogoFont).Height
        Dim Decal As Single = MyGr.MeasureString("x", LogoFont).Width * 0.45F
        hauteurV = MyGr.MeasureString("x", FontVersion).Height * 0.25F

        Dim LongueurTexte As Single
        Dim xDeb As Single
        LongueurTexte = MyGr.MeasureString(strTexte, LogoFont).Width
        Select Case HAlign
            Case System.Windows.Forms.HorizontalAlignment.Center
                xDeb = xPos - LongueurTexte / 2
            Case System.Windows.Forms.HorizontalAlignment.Left
                xDeb = xPos
            Case System.Windows.Forms.HorizontalAlignment.Right
                xDeb = xPos - LongueurTexte
        End Select
        If PetitLogo Then
            tailleLogoT = largeurDispo / 20
            tailleLogoV = largeurDispo / 20
        Else
            tailleLogoT = largeurDispo / 2
        End If
        ' On affiche seulement le numéro de version
        LongueurTexte = MyGr.MeasureString(Application.ProductVersion, FontVersion).Width
        xDeb = xPos - LongueurTexte / 2
        MyGr.DrawString(Application.ProductVersion, FontVersion, MyBrushGris, xDeb, yPos + tailleLogoV)

        MyBrushGris.Dispose()
    End Sub

    Public Sub DrawOuvertureEnDup(ByVal MyGr As System.Drawing.Graphics, ByVal MyOpen As Cls_Ouverture, ByVal MyParAff As strAffichage)
        Dim myPen As System.Drawing.Pen
        Dim selectBrush As System.Drawing.Drawing2D.LinearGradientBrush = Nothing
        Dim selectColor As System.Drawing.Color
        Dim xC, yC, Diametre As Double

        myPen = New System.Drawing.Pen(System.Drawing.Color.DarkGray)
        xC = MyOpen.xPos
        yC = MyOpen.yPos
        selectColor = System.Drawing.Color.LightGray

        'calcul du rayon max
        Select Case MyOpen.Shape
            Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                Diametre = MyOpen.Diametre / 2.0
                Dim ptO3 As System.Drawing.PointF
                Dim ptE3 As System.Drawing.PointF
                ptO3 = New System.Drawing.PointF(xEcran(MyParAff, xC - Diametre), yEcran(MyParAff, yC + Diametre))
                ptE3 = New System.Drawing.PointF(xEcran(MyParAff, xC + Diametre), yEcran(MyParAff, yC - Diametre))
                selectBrush = New System.Drawing.Drawing2D.LinearGradientBrush(ptO3, ptE3, selectColor, System.Drawing.Color.Gray)
            Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                Dim ptE2 As System.Drawing.PointF
                Dim ptO2 As System.Drawing.PointF
                ptE2 = New System.Drawing.PointF(xEcran(MyParAff, xC - MyOpen.Largeur / 2), yEcran(MyParAff, yC + MyOpen.Hauteur / 2))
                ptO2 = New System.Drawing.PointF(xEcran(MyParAff, xC + MyOpen.Largeur / 2), yEcran(MyParAff, yC - MyOpen.Hauteur / 2))
                selectBrush = New System.Drawing.Drawing2D.LinearGradientBrush(ptE2, ptO2, selectColor, System.Drawing.Color.Gray)
        End Select

        Select Case MyOpen.Shape
            Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                Select Case MyOpen.Remplissage
                    Case Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
                        'Version 3D
                        AddCerclePlein(MyGr, selectBrush, xC, yC, MyOpen.Diametre, MyParAff, True, myPen)
                End Select
            Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                AddRectanglePlein(MyGr, selectBrush, System.Drawing.Pens.Black, xC - MyOpen.Largeur / 2, yC + MyOpen.Hauteur / 2, xC + MyOpen.Largeur / 2, yC - MyOpen.Hauteur / 2, MyParAff, True, True)
        End Select
    End Sub

    Public Sub DrawOuvertureSouris(ByVal MyGr As System.Drawing.Graphics, ByVal lCourbe As Boolean, ByVal MyOpen As Cls_Ouverture, ByVal Indice As Integer, ByVal RingEp As Double, ByVal lSelected As Boolean, ByVal MyFont As System.Drawing.Font, ByVal MyParAff As strAffichage)
        DrawOuvertureSouris(MyGr, lCourbe, MyOpen, MyOpen.xPos, Indice, RingEp, lSelected, MyFont, MyParAff)
    End Sub

    Public Sub DrawOuvertureSouris(ByVal MyGr As System.Drawing.Graphics, ByVal lCourbe As Boolean, ByVal MyOpen As Cls_Ouverture, ByVal xImpo As Double, ByVal Indice As Integer, ByVal RingEp As Double, ByVal lSelected As Boolean, ByVal MyFont As System.Drawing.Font, ByVal MyParAff As strAffichage)
        Dim selectBrush As System.Drawing.Drawing2D.LinearGradientBrush = Nothing
        Dim selectColor As System.Drawing.Color
        Dim Diametre, xC, yC As Double

        If lCourbe Then
            xC = MyOpen.yPos * System.Math.Sin(MyOpen.xPos)
            yC = MyOpen.yPos * System.Math.Cos(MyOpen.xPos)
        Else
            xC = xImpo
            yC = MyOpen.yPos
        End If
        If lSelected Then
            selectColor = System.Drawing.Color.Red
        Else
            selectColor = System.Drawing.Color.Yellow
        End If
        'calcul du rayon max
        Select Case MyOpen.Shape
            Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                Diametre = MyOpen.Diametre / 2.0
                Dim ptO3 As System.Drawing.PointF
                Dim ptE3 As System.Drawing.PointF
                ptO3 = New System.Drawing.PointF(xEcran(MyParAff, xC - Diametre), yEcran(MyParAff, yC + Diametre))
                ptE3 = New System.Drawing.PointF(xEcran(MyParAff, xC + Diametre), yEcran(MyParAff, yC - Diametre))
                selectBrush = New System.Drawing.Drawing2D.LinearGradientBrush(ptO3, ptE3, selectColor, Mod_Declarations.ColorSelectedCell.Couleur)
            Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                Dim ptE2 As System.Drawing.PointF
                Dim ptO2 As System.Drawing.PointF
                ptE2 = New System.Drawing.PointF(xEcran(MyParAff, xC - MyOpen.Largeur / 2), yEcran(MyParAff, yC + MyOpen.Hauteur / 2))
                ptO2 = New System.Drawing.PointF(xEcran(MyParAff, xC + MyOpen.Largeur / 2), yEcran(MyParAff, yC - MyOpen.Hauteur / 2))
                selectBrush = New System.Drawing.Drawing2D.LinearGradientBrush(ptE2, ptO2, selectColor, Mod_Declarations.ColorSelectedCell.Couleur)
        End Select

        Select Case MyOpen.Shape
            Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                Select Case MyOpen.Remplissage
                    Case Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
                        AddCerclePlein(MyGr, selectBrush, xC, yC, 0.9F * MyOpen.Diametre, MyParAff, True)
                    Case Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
                        Dim MyHatch As New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, System.Drawing.Color.Black, System.Drawing.Color.Transparent)
                        AddCerclePlein(MyGr, selectBrush, xC, yC, 0.9F * MyOpen.Diametre, MyParAff, False)
                        AddCerclePlein(MyGr, MyHatch, xC, yC, 0.9F * MyOpen.Diametre, MyParAff, True)
                        MyHatch.Dispose()
                    Case Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
                        AddCerclePlein(MyGr, selectBrush, xC, yC, MyOpen.Diametre, MyParAff, True)
                        Dim MyBrushBlanc2 As New System.Drawing.SolidBrush(System.Drawing.Color.White)
                        AddCerclePlein(MyGr, MyBrushBlanc2, xC, yC, MyOpen.Diametre - 2 * RingEp, MyParAff, True)
                        MyBrushBlanc2.Dispose()
                        AddCerclePlein(MyGr, selectBrush, xC, yC, 0.9F * (MyOpen.Diametre - 2 * RingEp), MyParAff, True)
                End Select
                AddTexte(MyGr, System.Drawing.Brushes.White, Format(Indice, "0"), MyFont, xC, yC - 3 * MyOpen.Diametre / 8, MyParAff, System.Windows.Forms.HorizontalAlignment.Center, VerticalAlignement.Bottom)
            Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                AddRectanglePlein(MyGr, selectBrush, System.Drawing.Pens.Black, xC - 0.9F * MyOpen.Largeur / 2, yC + 0.9F * MyOpen.Hauteur / 2, xC + 0.9F * MyOpen.Largeur / 2, yC - 0.9F * MyOpen.Hauteur / 2, MyParAff, True, True)
                AddTexte(MyGr, System.Drawing.Brushes.White, Format(Indice, "0"), MyFont, xC, yC - MyOpen.Hauteur * 3 / 8, MyParAff, System.Windows.Forms.HorizontalAlignment.Center, VerticalAlignement.Bottom)
        End Select

        selectBrush.Dispose()
    End Sub

    Public Sub DrawOuvertureSourisOLD(ByVal MyGr As System.Drawing.Graphics, ByVal lCourbe As Boolean, ByVal Diametre As Double, ByVal xPos As Double, ByVal yPos As Double, ByVal Indice As Integer, ByVal Shape As Cls_Ouverture.Enu_Shape, ByVal Remplissage As Cls_Ouverture.Enu_Remplissage, ByVal RingEp As Double, ByVal lSelected As Boolean, ByVal MyFont As System.Drawing.Font, ByVal MyParAff As strAffichage)
        Dim selectBrush As System.Drawing.Drawing2D.LinearGradientBrush
        Dim Rayon As Single
        Dim xC, yC As Double

        If lCourbe Then
            xC = yPos * System.Math.Sin(xPos)
            yC = yPos * System.Math.Cos(xPos)
        Else
            xC = xPos
            yC = yPos
        End If
        Rayon = CSng(Diametre / 2.0)
        If lSelected Then
            Dim ptO As System.Drawing.PointF
            Dim ptE As System.Drawing.PointF
            ptO = New System.Drawing.PointF(xEcran(MyParAff, xC - Rayon), yEcran(MyParAff, yC + Rayon))
            ptE = New System.Drawing.PointF(xEcran(MyParAff, xC + Rayon), yEcran(MyParAff, yC - Rayon))
            selectBrush = New System.Drawing.Drawing2D.LinearGradientBrush(ptO, ptE, System.Drawing.Color.Red, Mod_Declarations.ColorSelectedCell.Couleur)
        Else
            Dim ptO As System.Drawing.PointF
            Dim ptE As System.Drawing.PointF
            ptO = New System.Drawing.PointF(xEcran(MyParAff, xC - Rayon), yEcran(MyParAff, yC + Rayon))
            ptE = New System.Drawing.PointF(xEcran(MyParAff, xC + Rayon), yEcran(MyParAff, yC - Rayon))
            selectBrush = New System.Drawing.Drawing2D.LinearGradientBrush(ptO, ptE, System.Drawing.Color.Yellow, Mod_Declarations.ColorSelectedCell.Couleur)
        End If

        Select Case Shape
            Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                Select Case Remplissage
                    Case Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
                        AddCerclePlein(MyGr, selectBrush, xC, yC, 0.9F * Diametre, MyParAff, True)
                    Case Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
                        Dim MyHatch As New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, System.Drawing.Color.Black, System.Drawing.Color.Transparent)
                        AddCerclePlein(MyGr, selectBrush, xC, yC, 0.9F * Diametre, MyParAff, False)
                        AddCerclePlein(MyGr, MyHatch, xC, yC, 0.9F * Diametre, MyParAff, True)
                        MyHatch.Dispose()
                    Case Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
                        AddCerclePlein(MyGr, selectBrush, xC, yC, Diametre, MyParAff, True)
                        Dim MyBrushBlanc As New System.Drawing.SolidBrush(System.Drawing.Color.White)
                        AddCerclePlein(MyGr, MyBrushBlanc, xC, yC, Diametre - 2 * RingEp, MyParAff, True)
                        MyBrushBlanc.Dispose()
                        AddCerclePlein(MyGr, selectBrush, xC, yC, 0.9F * (Diametre - 2 * RingEp), MyParAff, True)
                End Select
        End Select
        AddTexte(MyGr, System.Drawing.Brushes.White, Format(Indice, "0"), MyFont, xC, yC - 3 * Diametre / 8, MyParAff, System.Windows.Forms.HorizontalAlignment.Center, VerticalAlignement.Bottom)
        selectBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Cette fonction permet l'écriture d'un Symbole avec un indice 
    ''' </summary>
    ''' <param name="MyGr">Objet graphique sur lequel on dessine</param>
    ''' <param name="BrushEcrire">Brosse pour l'écriture</param>
    ''' <param name="Symbol">Symbole</param>
    ''' <param name="Indice">Indice</param>
    ''' <param name="xPen">Position X du stylo</param>
    ''' <param name="yPen">Position Y du stylo</param>
    ''' <param name="yDecal">Décalage en Y de l'indice par rapport à la bonne ligne</param>
    ''' <param name="lGrec">Si vrai le symbole est écrit avec la font Symbol sionon font Arial</param>
    Public Sub DrawSymbol(ByVal MyGr As System.Drawing.Graphics, ByVal BrushEcrire As System.Drawing.Brush, ByVal Symbol As String, ByVal Indice As String, ByVal xPen As Single, ByVal yPen As Single, ByVal yDecal As Single, ByVal lGrec As Boolean, ByVal Alignement As Enu_Alignement, ByVal FontNormal As System.Drawing.Font, ByVal FontSymbol As System.Drawing.Font, ByVal FontIndice As System.Drawing.Font, ByVal kAdjust As Single)
        Dim xDeb As Single
        Dim L As Single

        L = LongueurChaine(MyGr, Symbol, Indice, lGrec, FontNormal, FontSymbol, FontIndice)
        Select Case Alignement
            Case Enu_Alignement.Gauche
                xDeb = xPen
            Case Enu_Alignement.Droite
                xDeb = xPen - L
            Case Enu_Alignement.Centre
                xDeb = xPen - L / 2
        End Select

        If lGrec Then
            MyGr.DrawString(Symbol, FontSymbol, BrushEcrire, xDeb, yPen)
            xDeb = xDeb + MyGr.MeasureString(Symbol, FontSymbol).Width - kAdjust * MyGr.MeasureString(" ", FontSymbol).Width
        Else
            MyGr.DrawString(Symbol, FontNormal, BrushEcrire, xDeb, yPen)
            xDeb = xDeb + MyGr.MeasureString(Symbol, FontNormal).Width - kAdjust * MyGr.MeasureString(" ", FontNormal).Width
        End If
        MyGr.DrawString(Indice, FontIndice, BrushEcrire, xDeb, yPen + yDecal)
    End Sub
#End Region
End Module
