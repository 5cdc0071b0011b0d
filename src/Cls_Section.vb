Imports System.Drawing.Drawing2D

''' <summary>
''' Holds one rolled I-section: height Ht, flange width Bf, flange thickness Tf, web thickness Tw
''' and radius Rc. It also holds two steel descriptions, Acier for the older steel data and AcierNew
''' for the binary database. Methods that read steel branch on OptionsDataBase.lNewBase or on a flag
''' passed in, so whichever steel object that mode selects must be the one kept current. The
''' geometry feeds the GDI+ drawings, the opening limits and the section properties below.
''' </summary>
Public Class Cls_Section

    ''' <summary>
    ''' Series key: TransfertFromCatalogue uses it as the outer key of Catalogue, and
    ''' SaveSectionInLines writes it as Serial.
    ''' </summary>
    Public Gamme As String
    ''' <summary>
    ''' Profile label: the inner key of Catalogue, written as Profile and drawn beside the section
    ''' unless lUser is set.
    ''' </summary>
    Public Etiquette As String
    Public Ht As Double
    Public Bf As Double
    Public Tf As Double
    Public Tw As Double
    Public Rc As Double
    Public IndHI As Integer
    Public indCMD As Integer
    Public Acier As Cls_Acier
    ''' <summary>
    ''' True for a section typed in by the user. Only then does DimensionsOK check the proportions,
    ''' the drawings leave out Etiquette, and SaveSectionInLines adds UserDef = 1.
    ''' </summary>
    Public lUser As Boolean
    Public AcierNew As Cls_SteelNew
    Public DeliveryConditions() As Dictionary(Of String, String)
    ''' <summary>
    ''' Availability flags per standard. EstDispoSuivantNorm reads them at position
    ''' AcierNew.iTabStandart, where a value above zero means available, and they are passed to the
    ''' steel compatibility test. Every constructor gives the array one element, so the copy loops
    ''' can call GetUpperBound(0) without meeting Nothing.
    ''' </summary>
    Public iStandard() As Integer

    ''' <summary>
    ''' Both steel objects are always created, so drawing and limit code can read either one without
    ''' a null check.
    ''' </summary>
    Public Sub New()
        Me.Acier = New Cls_Acier
        Me.lUser = False
        Me.AcierNew = New Cls_SteelNew
        ReDim Me.iStandard(0)
    End Sub

    ''' <summary>
    ''' Fills the geometry from catalogue values; both steels keep their defaults.
    ''' </summary>
    Public Sub New(ByVal Gamme As String, _
                   ByVal Etiquette As String, _
                   ByVal Ht As Double, _
                   ByVal Bf As Double, _
                   ByVal Tf As Double, _
                   ByVal Tw As Double, _
                   ByVal Rc As Double, _
                   ByVal indHI As Integer, _
                   ByVal indCMD As Integer)

        Me.Acier = New Cls_Acier
        Me.lUser = False
        Me.AcierNew = New Cls_SteelNew
        Me.Gamme = Gamme
        Me.Etiquette = Etiquette
        Me.Ht = Ht
        Me.Bf = Bf
        Me.Tf = Tf
        Me.Tw = Tw
        Me.Rc = Rc
        Me.IndHI = indHI
        Me.indCMD = indCMD
        ReDim Me.iStandard(0)
    End Sub

    ''' <summary>
    ''' Same as the previous constructor, but the grade name goes to the older Acier only; AcierNew
    ''' keeps its default grade.
    ''' </summary>
    Public Sub New(ByVal Gamme As String, _
                   ByVal Etiquette As String, _
                   ByVal Ht As Double, _
                   ByVal Bf As Double, _
                   ByVal Tf As Double, _
                   ByVal Tw As Double, _
                   ByVal Rc As Double, _
                   ByVal indHI As Integer, _
                   ByVal indCMD As Integer, _
                   ByVal Nuance As String)

        Me.Acier = New Cls_Acier
        Me.lUser = False
        Me.AcierNew = New Cls_SteelNew
        Me.Gamme = Gamme
        Me.Etiquette = Etiquette
        Me.Ht = Ht
        Me.Bf = Bf
        Me.Tf = Tf
        Me.Tw = Tw
        Me.Rc = Rc
        Me.IndHI = indHI
        Me.indCMD = indCMD
        Me.Acier.Nuance = Nuance
        ReDim Me.iStandard(0)
    End Sub

#Region "Transfert des variables de profil"

    ''' <summary>
    ''' Copy constructor. It copies both steel objects whatever the database mode, whereas
    ''' TransfertFrom copies only the active one.
    ''' </summary>
    Public Sub New(ByVal MySection As Cls_Section)
        Me.Acier = New Cls_Acier
        Me.lUser = False
        Me.AcierNew = New Cls_SteelNew
        Me.Bf = MySection.Bf
        Me.Tf = MySection.Tf
        Me.Ht = MySection.Ht
        Me.Tw = MySection.Tw
        Me.Rc = MySection.Rc
        Me.Etiquette = MySection.Etiquette
        Me.Gamme = MySection.Gamme
        Me.lUser = MySection.lUser
        Me.IndHI = MySection.IndHI
        Me.indCMD = MySection.indCMD
        Me.Acier.TransfertFrom(MySection.Acier)
        Me.AcierNew.TransfertFrom(MySection.AcierNew)
        ' iStandard is copied element by element into a new array, so later edits to one section's
        ' flags do not reach the other. A source whose upper bound is -1 leaves the one-element
        ' default made above.
        Dim Max As Integer = MySection.iStandard.GetUpperBound(0)
        If Max >= 0 Then
            ReDim Me.iStandard(Max)
            For i As Integer = 0 To Max
                Me.iStandard(i) = MySection.iStandard(i)
            Next
        End If

    End Sub

#End Region

#Region "Dessin du plat en Te"

    ''' <summary>
    ''' Draws one T half of the section: the flange plus a web stub hTe long, filled with a
    ''' gradient, then dimension arrows for Rc, Tw, Bf and Tf and a short label block. Coordinates
    ''' are section lengths with y = 0 at mid-height of the full profile, and ParAff maps them to
    ''' pixels. The grade text comes from the Acier argument, not from Me.Acier.
    ''' </summary>
    Public Sub DrawTe(ByRef MyGr As Graphics, _
                       ByRef Img As PictureBox, _
                       ByRef ParAff As strAffichage, _
                       ByVal lEfface As Boolean, _
                       ByVal lTop As Boolean, _
                       ByVal hTe As Single, _
                       ByVal sDecalF As Single, _
                       ByRef Acier As Cls_Acier)

        'Done 30/08/2013
        'Dessine un Te à partir des données Ht, Tf...
        Dim Polyg(17) As Single
        Dim Poly(17) As Single
        Dim nb As Integer
        ' Polyg holds x and Poly holds y. Point 0 is the cut end of the web at x = Tw/2, y = Ht/2
        ' - hTe; with Ht = 400 and hTe = 100 the stub starts at y = 100.
        Polyg(0) = Tw / 2
        Poly(0) = Me.Ht / 2 - hTe
        nb = 18
        Dim SegmentAngle#
        SegmentAngle = Math.PI / 5
        ' Points 1 to 6 lie on a circle of radius Rc centred at (Tw/2 + Rc, Ht/2 - Tf - Rc), at
        ' angles pi, 4pi/5 down to 0 in steps of pi/5. At pi/2 the circle touches the flange inner
        ' face y = Ht/2 - Tf.
        For i As Integer = 1 To 6
            Polyg(i) = Tw / 2 + Rc * (1 + CSng(Math.Cos(System.Math.PI - (i - 1) * SegmentAngle)))
            Poly(i) = Me.Ht / 2 - Tf - Rc + Rc * CSng(Math.Sin(System.Math.PI - (i - 1) * SegmentAngle))
        Next
        ' Points 7 and 8 are the flange tip, first at the inner face and then at the outer face.
        Polyg(7) = Me.Bf / 2
        Poly(7) = Me.Ht / 2 - Tf
        Polyg(8) = Me.Bf / 2
        Poly(8) = Me.Ht / 2
        ' Points 9 to 17 mirror points 8 down to 0 about x = 0: point 9 copies 8 and point 17
        ' copies 0. The 18-point outline therefore runs round the whole T and ends at the left
        ' side of the web cut.
        For i As Integer = 9 To 17
            Polyg(i) = -Polyg(17 - i)
            Poly(i) = Poly(17 - i)
        Next
        ' A bottom T reuses the same outline reflected about y = 0. The variable signe below
        ' applies the same reflection to every dimension.
        If lTop = False Then
            For i As Integer = 0 To 17
                Poly(i) = -Poly(i)
            Next
        End If
        ' Both gradient brushes run from the origin to the point whose x is the client height and
        ' whose y is the client width of Img. Only the brush matching lTop fills the outline, but
        ' both are disposed at the end.
        Dim MyBrushSup As LinearGradientBrush = New LinearGradientBrush(New PointF(0, 0), New PointF(Img.ClientRectangle.Height, Img.ClientRectangle.Width), Color.DarkGray, Mod_Declarations.ColorBeamSup.Couleur)
        Dim MyBrushInf As LinearGradientBrush = New LinearGradientBrush(New PointF(0, 0), New PointF(Img.ClientRectangle.Height, Img.ClientRectangle.Width), Color.DarkGray, Mod_Declarations.ColorBeamInf.Couleur)
        Dim MyFont As Font = New Font("Arial", 8)
        If lTop = True Then
            Mod_OutilsGraph.RemplirZone(MyGr, MyBrushSup, Polyg, Poly, nb, ParAff, True)
        Else
            Mod_OutilsGraph.RemplirZone(MyGr, MyBrushInf, Polyg, Poly, nb, ParAff, True)
        End If

        'Cotations
        Dim signe As Single
        If lTop = True Then
            signe = 1
        Else
            signe = -1
        End If
        Dim MyColor As Color = Color.Black
        Dim MyPen As Pen = New Pen(MyColor)
        Dim MyBrush As SolidBrush = New SolidBrush(MyColor)

        Dim Decalx As Single
        Dim Decaly As Single
        Dim sTxt As String
        Dim w As Single
        ' MeasureString returns text sizes in pixels. Dividing by ParAff.CRed turns them into
        ' offsets that can be added to model coordinates and that scale with the view.
        Dim W1 As Single = MyGr.MeasureString("i", MyFont).Width / ParAff.CRed
        Dim H1 As Single = MyGr.MeasureString("X", MyFont).Height / ParAff.CRed
        Dim Sq2 As Single = Math.Sqrt(2)
        ' ratioRc = 1 - sqrt(2)/2, about 0.293, puts the arrow tail on the Rc circle at 135
        ' degrees from its centre; the head lies 1.25*Rc from the web face and from the flange
        ' inner face. With Rc = 20 the tail is 5.86 and the head 25 from each of those faces.
        Dim ratioRc As Single = 1 - Sq2 / 2
        Dim xRc! = Tw / 2 + 1.25 * Rc
        Dim yRc! = signe * (Me.Ht / 2 - Tf - 1.25 * Rc)
        ' Lengths are divided by kUnitLongueur for the display unit chosen by indUnitDimensions,
        ' then formatted with that unit's pattern.
        sTxt = Format(Rc / kUnitLongueur(indUnitDimensions), fmtUnitLongueur(indUnitDimensions))
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, Tw / 2 + Rc * ratioRc, signe * (Me.Ht / 2 - Tf - Rc * ratioRc), xRc, yRc, ParAff, True, False)
        If lTop = True Then
            Mod_OutilsGraph.AddTexte(MyGr, MyBrush, sTxt, MyFont, xRc, yRc - 0.1 * H1, ParAff, HorizontalAlignment.Center, VerticalAlignement.Top)
        Else
            Mod_OutilsGraph.AddTexte(MyGr, MyBrush, sTxt, MyFont, xRc, yRc + 0.1 * H1, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
        End If
        'Cotation de l'épaisseur de l'âme Tw
        xRc = Tw / 2
        ' The Tw dimension sits at the smaller of 3*Tw and Ht/4 - Tf - Rc above mid-height. With
        ' Tw = 10, Ht = 400, Tf = 15 and Rc = 20 that is min(30, 65) = 30. Two arrows point
        ' outward from the web faces, and the value is written to the right of the longer one.
        yRc = signe * Math.Min(Tw * 3, Me.Ht / 4 - Tf - Rc)
        Dim LongueurFleche As Object = Tw * 2
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, -xRc, yRc, -xRc - LongueurFleche, yRc, ParAff, True, False)
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, xRc, yRc, xRc + LongueurFleche * 1.2, yRc, ParAff, True, False)
        Mod_OutilsGraph.AddTexte(MyGr, MyBrush, Format(Tw / kUnitLongueur(indUnitDimensions), fmtUnitLongueur(indUnitDimensions)), MyFont, xRc + LongueurFleche * 1.2 + W1, yRc, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)

        'Cotation de la largeur Bf
        yRc = signe * (Me.Ht / 2 + sDecalF)
        ' The two Bf arrows run inward from the flange tips and stop at plus or minus 0.55 of the
        ' text width, leaving a gap where the value is centred. A label 40 wide leaves the arrows
        ' ending at plus or minus 22.
        sTxt = Format(Me.Bf / kUnitLongueur(indUnitDimensions), fmtUnitLongueur(indUnitDimensions))
        w = MyGr.MeasureString(sTxt, MyFont).Width / ParAff.CRed
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, -Me.Bf / 2, yRc, -w * 0.55, yRc, ParAff, True, False)
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, Me.Bf / 2, yRc, w * 0.55, yRc, ParAff, True, False)
        Mod_OutilsGraph.AddTexte(MyGr, MyBrush, sTxt, MyFont, 0, yRc, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)

        'Cotation de l'épaisseur Tf
        xRc = Me.Bf / 2 - (Me.Bf - Tw - 2 * Me.Rc) / 8
        ' The Tf arrows stand one eighth of the flange outstand in from the tip. With Bf = 200, Tw
        ' = 10 and Rc = 20 that is 100 - 150/8 = 81.25. One arrow sits outside the outer face and
        ' one outside the inner face, and a short leader carries the value sideways.
        yRc = signe * Me.Ht / 2
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, xRc, yRc, xRc, yRc + signe * sDecalF * 2 / 3, ParAff, True, False)
        yRc = yRc - signe * Me.Tf
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, xRc, yRc, xRc, yRc - signe * sDecalF, ParAff, True, False)
        yRc = yRc - signe * sDecalF
        Mod_OutilsGraph.AddLigne(MyGr, MyPen, xRc, yRc, xRc + sDecalF, yRc, ParAff)
        sTxt = Format(Tf / kUnitLongueur(indUnitDimensions), fmtUnitLongueur(indUnitDimensions))
        Mod_OutilsGraph.AddTexte(MyGr, MyBrush, sTxt, MyFont, xRc + sDecalF * 2 / 3 + W1, yRc, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)

        'Dessin du profil utilisé
        Decalx = (ParAff.XpMin - ParAff.uOri / ParAff.CRed + ParAff.XpMin) / 2
        ' The label block starts at x = XpMin - uOri/(2*CRed) and at 1.6 text heights above
        ' signe*(Ht/4 - Tf/2 - Rc/2). Each further line moves down 1.1 text heights.
        Decaly = signe * (Me.Ht / 4 - Me.Tf / 2 - Me.Rc / 2) + 3.2 * H1 / 2
        Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, Me.Etiquette, MyFont, Decalx, Decaly, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
        Decaly = Decaly - H1 * 1.1
        Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, "ht = " + Format(Ht / kUnitLongueur(indUnitDimensions), fmtUnitLongueur(indUnitDimensions)), MyFont, Decalx, Decaly, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
        Decaly = Decaly - H1 * 1.1
        If Acier.lFyImpose = False Then
            sTxt = Acier.Nuance
        Else
            sTxt = "fy = " & Format(Acier.Fy, "0.") & " MPa"
        End If
        Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, sTxt, MyFont, Decalx, Decaly, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)

        'Validations et fermeture
        MyPen.Dispose()
        MyBrushSup.Dispose()
        MyBrushInf.Dispose()
        MyFont.Dispose()
        MyBrush.Dispose()

    End Sub

    ''' <summary>
    ''' Second T drawing. It is sized by sHI and sWI instead of a PictureBox, and spaced by
    ''' ecartBorde instead of sDecalF. Values are formatted with GetStringNoUnit, lNewAcier chooses
    ''' between AcierNew and Acier, and the label block ends with the mass per metre.
    ''' </summary>
    Public Sub DrawTe(ByRef MyGr As Graphics, _
                        ByVal sHI As Single, _
                        ByVal sWI As Single, _
                        ByRef ParAff As strAffichage, _
                        ByVal lTop As Boolean, _
                        ByVal hTe As Single, _
                        ByVal sDecalF As Single, _
                        ByVal strHISTAR As String, _
                        ByVal lNewAcier As Boolean)

        'Done 05/01/2014
        Dim ecartBorde# = Me.Rc * 1.25
        ' ecartBorde sets the arrow lengths and offsets of the Tw, Bf and Tf dimensions, so the
        ' annotation scales with the section; with Rc = 20 it is 25.
        If Me.Rc > 0.25 * Me.Tf Then
            ecartBorde# = Me.Rc * 1.25
        Else
            ecartBorde# = Me.Tf * 0.75
        End If

        'Dessine un Te à partir des données Ht, Tf...
        Dim Polyg(17) As Single
        Dim Poly(17) As Single
        Dim nb As Integer
        Polyg(0) = Tw / 2
        Poly(0) = Me.Ht / 2 - hTe
        nb = 18
        Dim SegmentAngle#
        SegmentAngle = Math.PI / 5
        For i As Integer = 1 To 6
            Polyg(i) = Tw / 2 + Rc * (1 + CSng(Math.Cos(System.Math.PI - (i - 1) * SegmentAngle)))
            Poly(i) = Me.Ht / 2 - Tf - Rc + Rc * CSng(Math.Sin(System.Math.PI - (i - 1) * SegmentAngle))
        Next
        Polyg(7) = Me.Bf / 2
        Poly(7) = Me.Ht / 2 - Tf
        Polyg(8) = Me.Bf / 2
        Poly(8) = Me.Ht / 2
        For i As Integer = 9 To 17
            Polyg(i) = -Polyg(17 - i)
            Poly(i) = Poly(17 - i)
        Next
        If lTop = False Then
            For i As Integer = 0 To 17
                Poly(i) = -Poly(i)
            Next
        End If

        Dim MyBrushSup As LinearGradientBrush = New LinearGradientBrush(New PointF(0, 0), _
                                                                        New PointF(sHI, sWI), _
                                                                        Color.DarkGray, _
                                                                        Mod_Declarations.ColorBeamSup.Couleur)
        Dim MyBrushInf As LinearGradientBrush = New LinearGradientBrush(New PointF(0, 0), _
                                                                        New PointF(sHI, sWI), _
                                                                        System.Drawing.Color.DarkGray, _
                                                                        Mod_Declarations.ColorBeamInf.Couleur)
        Dim MyFont As Font = New Font("Arial", 8)
        If lTop = True Then
            Mod_OutilsGraph.RemplirZone(MyGr, MyBrushSup, Polyg, Poly, nb, ParAff, True)
        Else
            Mod_OutilsGraph.RemplirZone(MyGr, MyBrushInf, Polyg, Poly, nb, ParAff, True)
        End If

        'Cotations
        Dim signe As Single
        If lTop = True Then
            signe = 1
        Else
            signe = -1
        End If
        Dim MyColor As Color = Color.Black
        Dim MyPen As Pen = New Pen(MyColor)
        Dim MyBrush As SolidBrush = New SolidBrush(MyColor)

        Dim W1 As Single = MyGr.MeasureString("i", MyFont).Width / ParAff.CRed
        Dim H1 As Single = MyGr.MeasureString("X", MyFont).Height / ParAff.CRed
        Dim Sq2 As Single = Math.Sqrt(2)
        Dim ratioRc As Single = 1 - Sq2 / 2
        Dim xRc As Single = Tw / 2 + 1.25 * Rc
        Dim yRc As Single = signe * (Me.Ht / 2 - Tf - 1.25 * Rc)
        Dim sTxt = Mod_Outils.GetStringNoUnit(Rc, Enu_TypeVariable.Dimension)
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, _
                                Tw / 2 + Rc * ratioRc, _
                                signe * (Me.Ht / 2 - Tf - Rc * ratioRc), _
                                xRc, _
                                yRc, _
                                ParAff, True, False)

        If lTop = True Then
            Mod_OutilsGraph.AddTexte(MyGr, MyBrush, sTxt, MyFont, xRc, yRc - 0.1 * H1, ParAff, HorizontalAlignment.Center, VerticalAlignement.Top)
        Else
            Mod_OutilsGraph.AddTexte(MyGr, MyBrush, sTxt, MyFont, xRc, yRc + 0.1 * H1, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
        End If

        xRc = Tw / 2
        ' The Tw dimension sits 30% of the way from the web cut end up to a point 1.25*Rc below
        ' the flange. With Ht = 400, hTe = 100, Tf = 15 and Rc = 20, the cut end is at 100 and the
        ' upper point at 160, so y = 118.
        yRc = signe * (Ht / 2 - hTe + 0.3 * (Ht / 2 - Tf - 1.25 * Rc - (Ht / 2 - hTe)))
        Dim LongueurFleche As Double = ecartBorde
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, -xRc, yRc, -xRc - LongueurFleche, yRc, ParAff, True, False)
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, xRc, yRc, xRc + LongueurFleche * 1.2, yRc, ParAff, True, False)
        sTxt = GetStringNoUnit(Tw, Enu_TypeVariable.Dimension)
        Mod_OutilsGraph.AddTexte(MyGr, MyBrush, sTxt, MyFont, xRc + LongueurFleche * 1.2 + W1, yRc, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)

        'Cotation de la largeur Bf
        yRc = signe * (Me.Ht / 2 + sDecalF)
        ' This overwrites the line above, so the Bf dimension stands 1.25*ecartBorde outside the
        ' flange face: 31.25 when Rc = 20.
        yRc = signe * (Ht / 2 + ecartBorde * 1.25)
        sTxt = GetStringNoUnit(Bf, Enu_TypeVariable.Dimension)
        Dim w As Single = MyGr.MeasureString(sTxt, MyFont).Width / ParAff.CRed
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, -Me.Bf / 2, yRc, -w * 0.55, yRc, ParAff, True, False)
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, Me.Bf / 2, yRc, w * 0.55, yRc, ParAff, True, False)
        Mod_OutilsGraph.AddTexte(MyGr, MyBrush, sTxt, MyFont, 0, yRc, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)

        'Cotation de l'épaisseur Tf
        xRc = Me.Bf / 2 - (Me.Bf - Tw - 2 * Me.Rc) / 8
        yRc = signe * Me.Ht / 2
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, xRc, yRc, xRc, yRc + signe * ecartBorde, ParAff, True, False)
        yRc = yRc - signe * Me.Tf
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, xRc, yRc, xRc, yRc - signe * ecartBorde, ParAff, True, False)
        sTxt = GetStringNoUnit(Tf, Enu_TypeVariable.Dimension)
        ' The Tf value is written past the inner-face arrow. It is top-aligned for a top T and
        ' bottom-aligned for a bottom T, so the text grows away from the flange.
        If lTop = True Then
            Mod_OutilsGraph.AddTexte(MyGr, MyBrush, sTxt, MyFont, xRc, yRc - signe * ecartBorde, ParAff, HorizontalAlignment.Center, VerticalAlignement.Top)
        Else
            Mod_OutilsGraph.AddTexte(MyGr, MyBrush, sTxt, MyFont, xRc, yRc - signe * ecartBorde, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
        End If

        'Dessin du profil utilisé
        Dim Decalx As Single = (ParAff.XpMin - ParAff.uOri / ParAff.CRed + ParAff.XpMin) / 2
        Dim Decaly As Single = signe * (Me.Ht / 4 - Me.Tf / 2 - Me.Rc / 2) + 3.2 * H1 / 2

        ' For a user-defined section the label line is skipped and the block starts with Ht.
        If Me.lUser = False Then
            Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, Me.Etiquette, MyFont, Decalx, Decaly, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            Decaly = Decaly - H1 * 1.1
        End If

        Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, "Ht = " + Format(Ht / kUnitLongueur(indUnitDimensions), fmtUnitLongueur(indUnitDimensions)), MyFont, Decalx, Decaly, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
        Decaly = Decaly - H1 * 1.1

        ' For a user-imposed steel only fy is shown. Otherwise grade and quality are shown, then
        ' fy read at the thicker of Tf and Tw, for example at 15 when Tf = 15 and Tw = 10. The
        ' older steel shows either its imposed fy or its grade, plus strHISTAR in blue when
        ' lHiStar is set.
        If lNewAcier Then
            If AcierNew.lUser Then
                sTxt = "fy = " & Format(AcierNew.FyImpose, "0.") & " MPa"
                Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, sTxt, MyFont, Decalx, Decaly, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            Else
                sTxt = AcierNew.Nuance & " - " & AcierNew.Qualite
                Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, sTxt, MyFont, Decalx, Decaly, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
                Decaly = Decaly - H1 * 1.1
                sTxt = "fy = " & Format(AcierNew.LimiteFy(Math.Max(Tf, Tw)), "0.") & " MPa"
                Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, sTxt, MyFont, Decalx, Decaly, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            End If
        Else
            If Me.Acier.lFyImpose = True Then
                sTxt = "fy = " & Format(Me.Acier.Fy, "0.") & " MPa"
            Else
                sTxt = Me.Acier.Nuance
            End If
            Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, sTxt, MyFont, Decalx, Decaly, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            Decaly = Decaly - H1 * 1.1
            If Me.Acier.lHiStar Then
                Mod_OutilsGraph.AddTexte(MyGr, Brushes.Blue, strHISTAR, MyFont, _
                                         Decalx, Decaly, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            End If
        End If
        Decaly = Decaly - H1 * 1.1
        ' Mass per metre of the whole profile: RHOACIER times AireProfile, shown with one decimal.
        Dim Lineique As Double = MasseLineiqueProfile
        sTxt = "g = " & Format(Lineique, "0.0") & " kg/m"
        Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, sTxt, MyFont, Decalx, Decaly, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)

        'Validations et fermeture
        MyPen.Dispose()
        MyBrushSup.Dispose()
        MyBrushInf.Dispose()
        MyFont.Dispose()
        MyBrush.Dispose()

    End Sub

    Public Sub DrawSectionNue(ByRef MyGr As Graphics, _
                           ByVal MyBrush As Brush, _
                           ByRef ParAff As strAffichage, _
                           ByVal lRemplissage As Boolean)

        Dim Polyg(35) As Single
        Dim Poly(35) As Single
        Dim nb As Integer
        nb = 36
        Polyg(0) = Tw / 2
        Poly(0) = 0

        Dim SegmentAngle#
        SegmentAngle = Math.PI / 5
        For i As Integer = 1 To 6
            Polyg(i) = Tw / 2 + Rc * (1 + CSng(Math.Cos(System.Math.PI - (i - 1) * SegmentAngle)))
            Poly(i) = Me.Ht / 2 - Tf - Rc + Rc * CSng(Math.Sin(System.Math.PI - (i - 1) * SegmentAngle))
        Next
        Polyg(7) = Me.Bf / 2
        Poly(7) = Me.Ht / 2 - Tf
        Polyg(8) = Me.Bf / 2
        Poly(8) = Me.Ht / 2
        For i As Integer = 9 To 17
            Polyg(i) = -Polyg(17 - i)
            Poly(i) = Poly(17 - i)
        Next
        For i As Integer = 18 To 35
            Polyg(i) = Polyg(35 - i)
            Poly(i) = -Poly(35 - i)
        Next
        If lRemplissage Then
            Mod_OutilsGraph.RemplirZone(MyGr, MyBrush, Polyg, Poly, nb, ParAff, True)
        Else
            Mod_OutilsGraph.ContourZone(MyGr, Pens.Black, Polyg, Poly, nb, ParAff)
        End If
    End Sub

    Public Sub DrawSection(ByRef MyGr As Graphics, _
                               ByVal sHI As Single, _
                               ByVal sWI As Single, _
                               ByRef ParAff As strAffichage, _
                               ByVal sDecalF As Single, _
                               ByVal strHISTAR As String)
        Dim MyBrush As LinearGradientBrush = New LinearGradientBrush(New PointF(0, 0), New PointF(sHI, sWI), Color.DarkGray, Mod_Declarations.ColorBeamSup.Couleur)
        Dim MyFont As Font = New Font("Arial", 8)

        'Dessine un I à partir des données Ht, Tf...
        Me.DrawSectionNue(MyGr, MyBrush, ParAff, True)

        Dim signe! = 1
        Dim MyColor As Color = Color.Black
        Dim MyPen As Pen = New Pen(MyColor)
        Dim MyBrushN As SolidBrush = New SolidBrush(MyColor)

        Dim W1 As Single = MyGr.MeasureString("i", MyFont).Width / ParAff.CRed
        Dim H1 As Single = MyGr.MeasureString("X", MyFont).Height / ParAff.CRed
        Dim Sq2 As Single = Math.Sqrt(2)
        Dim ratioRc As Single = 1 - Sq2 / 2
        Dim xRc As Single = Tw / 2 + 1.25 * Rc
        Dim yRc As Single = signe * (Me.Ht / 2 - Tf - 1.25 * Rc)
        Dim sTxt = Format(Rc / kUnitLongueur(indUnitDimensions), fmtUnitLongueur(indUnitDimensions))
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, Tw / 2 + Rc * ratioRc, signe * (Me.Ht / 2 - Tf - Rc * ratioRc), xRc, yRc, ParAff, True, False)
        Mod_OutilsGraph.AddTexte(MyGr, MyBrushN, sTxt, MyFont, xRc, yRc - 0.1 * H1, ParAff, HorizontalAlignment.Center, VerticalAlignement.Top)


        xRc = Tw / 2
        yRc = signe * Math.Min(Tw * 3, Me.Ht / 4 - Tf - Rc)
        Dim LongueurFleche As Object = Tw * 2
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, -xRc, yRc, -xRc - LongueurFleche, yRc, ParAff, True, False)
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, xRc, yRc, xRc + LongueurFleche * 1.2, yRc, ParAff, True, False)
        Mod_OutilsGraph.AddTexte(MyGr, MyBrushN, Format(Tw / kUnitLongueur(indUnitDimensions), fmtUnitLongueur(indUnitDimensions)), MyFont, xRc + LongueurFleche * 1.2 + W1, yRc, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)

        'Cotation de la hauteur Ht
        xRc = -Me.Bf / 2 - sDecalF
        sTxt = GetStringNoUnit(Ht, Enu_TypeVariable.Dimension)
        ' The Ht dimension is vertical, so the gap left for its text uses the text height. The
        ' arrows run from plus or minus 0.55 of that height out to plus or minus Ht/2, on a line
        ' sDecalF to the left of the flange tips.
        Dim w As Single = MyGr.MeasureString(sTxt, MyFont).Height / ParAff.CRed
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, xRc, w * 0.55, xRc, Ht / 2, ParAff, False, True)
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, xRc, -w * 0.55, xRc, -Ht / 2, ParAff, False, True)
        Mod_OutilsGraph.AddTexte(MyGr, MyBrushN, sTxt, MyFont, xRc, 0, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)

        'Cotation de la largeur Bf
        yRc = signe * (Me.Ht / 2 + sDecalF)
        sTxt = Format(Me.Bf / kUnitLongueur(indUnitDimensions), fmtUnitLongueur(indUnitDimensions))
        w = MyGr.MeasureString(sTxt, MyFont).Width / ParAff.CRed
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, -Me.Bf / 2, yRc, -w * 0.55, yRc, ParAff, True, False)
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, Me.Bf / 2, yRc, w * 0.55, yRc, ParAff, True, False)
        Mod_OutilsGraph.AddTexte(MyGr, MyBrushN, sTxt, MyFont, 0, yRc, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)

        'Cotation de l'épaisseur Tf
        xRc = Me.Bf / 2 - (Me.Bf - Tw - 2 * Me.Rc) / 8
        yRc = signe * Me.Ht / 2
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, xRc, yRc, xRc, yRc + signe * sDecalF * 2 / 3, ParAff, True, False)
        yRc = yRc - signe * Me.Tf
        Mod_OutilsGraph.AddFleche(MyGr, MyPen, xRc, yRc, xRc, yRc - signe * sDecalF, ParAff, True, False)
        yRc = yRc - signe * sDecalF
        Mod_OutilsGraph.AddLigne(MyGr, MyPen, xRc, yRc, xRc + sDecalF, yRc, ParAff)
        sTxt = GetStringNoUnit(Tf, Enu_TypeVariable.Dimension)
        Mod_OutilsGraph.AddTexte(MyGr, MyBrushN, sTxt, MyFont, xRc + sDecalF + W1, yRc, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)

        'Dessin du profil utilisé
        xRc = (ParAff.XpMin - ParAff.uOri / ParAff.CRed + ParAff.XpMin) / 2
        xRc = Me.Bf / 2
        ' Only the last assignments to xRc and yRc count. The label block starts at mid-height,
        ' Max(Bf/4, Tw) to the right of the axis: 50 for Bf = 200 and Tw = 10.
        xRc = Math.Max(Me.Bf / 4, Me.Tw)
        yRc = signe * (0) + 3.2 * H1 / 2
        yRc = 0
        If lUser = False Then
            Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, Me.Etiquette, MyFont, xRc, yRc, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            yRc = yRc - H1 * 1.1
        End If
        ' With the binary database, a user steel is shown as fy and fu in the pressure unit and a
        ' database steel as grade and quality. With the older data, the imposed fy or the grade is
        ' shown, followed by strHISTAR in blue when lHiStar is set.
        If OptionsDataBase.lNewBase Then
            If AcierNew.lUser Then
                sTxt = "fy = " & GetStringInUnit(AcierNew.FyImpose, Enu_TypeVariable.Pression, 3, 0, True)
                Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, sTxt, MyFont, xRc, yRc, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
                yRc = yRc - H1 * 1.1

                sTxt = "fu = " & GetStringInUnit(AcierNew.FuImpose, Enu_TypeVariable.Pression, 3, 0, True)
                Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, sTxt, MyFont, xRc, yRc, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            Else
                sTxt = AcierNew.Nuance & " - " & AcierNew.Qualite
                Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, sTxt, MyFont, xRc, yRc, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)

            End If
        Else
            If Me.Acier.lFyImpose = True Then
                sTxt = "fy = " & Format(Me.Acier.Fy, "0.") & " MPa"
            Else
                sTxt = Me.Acier.Nuance
            End If
            Mod_OutilsGraph.AddTexte(MyGr, Brushes.Black, sTxt, MyFont, xRc, yRc, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            yRc = yRc - H1 * 1.1
            If Me.Acier.lHiStar Then
                Mod_OutilsGraph.AddTexte(MyGr, Brushes.Blue, strHISTAR, MyFont, _
                                         xRc, yRc, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            End If
        End If

        'Validations et fermeture
        MyPen.Dispose()
        MyBrush.Dispose()
        MyFont.Dispose()
        MyBrushN.Dispose()

    End Sub

    ''' <summary>
    ''' Draws a length of beam cut into two toothed halves. Each half has six semicircular cut-outs
    ''' of diameter Diametre at spacing wMontant + Diametre, and the lower half is shifted by half a
    ''' spacing and reflected. The method builds its own ParAff from the PictureBox. Here Poly holds
    ''' x and Polyg holds y, the reverse of the other drawing methods.
    ''' </summary>
    Public Sub DrawDecoupePoutrelle(ByRef MyGr As Graphics, _
                                     ByVal Img As PictureBox, _
                                     ByVal Diametre As Single, _
                                     ByVal wMontant As Single, _
                                     ByVal hMembrure As Single, _
                                     ByVal lSup As Boolean, _
                                     ByVal lSym As Boolean, _
                                     ByVal lDrawLeg As Boolean)

        'Remplace DrawDecoupe
        'Générateur diamétral de la matière à partir d'un décalage
        Dim dHX As Single = 2 * hMembrure - Ht                  'C'est la hauteur HX au place de ht
        ' dHX = 2*hMembrure - Ht puts the cut-out centres at y = -dHX/2; with Ht = 400 and
        ' hMembrure = 250, dHX = 100 and the centres lie at y = -50. ecartMont is the centre
        ' spacing: 400 for Diametre = 300 and wMontant = 100.
        Dim ecartMont As Single = wMontant + Diametre
        Dim stepAngle As Single = 10 * Math.PI / 180            'angle d'incrément
        Dim alpha!
        Dim k As Integer
        Dim nbMont As Integer       'Compteur de montants affichés
        Dim nb As Integer           'Nbre de points pour dessin du polygone
        Dim ParAff As strAffichage

        'Paramètres d'affichage
        Dim wImg As Single = Img.ClientRectangle.Width
        Dim hImg As Single = Img.ClientRectangle.Height
        Dim xMax As Single
        ' The view spans plus or minus Ht/2 vertically. Horizontally it spans 1.5*Ht/2 times the
        ' image's width-to-height ratio, so the picture is not distorted.
        Dim xMin As Single = -wImg / hImg * Ht / 2 * 1.5
        xMax = wImg / hImg * Ht / 2 * 1.5
        Dim yMax As Single = Ht / 2
        Dim yMin As Single = -yMax
        Mod_OutilsGraph.ParametresAffichage(ParAff, xMin, yMin, xMax - xMin, yMax - yMin, wImg, hImg)

        nbMont = 6                  'Nbre de montants affichés
        ' 19 points per cut-out plus 4 closing points gives 6*19 + 4 = 118.
        nb = CInt(nbMont * 19 + 4)  'On affiche les points de l'axe neutre
        Dim Poly(0 To nb - 1) As Single
        Dim Polyg(0 To nb - 1) As Single
        ' The first cut-out goes from 180 to 0 degrees in 10-degree steps: a semicircle bulging
        ' upward from y = -dHX/2. Its centre is at -nbMont*ecartMont/2 + ecartMont/2, so six
        ' cut-outs spaced 400 apart have centres at -1000, -600, -200, 200, 600 and 1000.
        For k = 0 To 18 'Carcasse de montant central.
            alpha = CSng(Math.PI - k * stepAngle)
            Poly(k) = CSng(-nbMont * ecartMont / 2 + ecartMont / 2 + Diametre / 2 * Math.Cos(alpha))
            Polyg(k) = CSng(-dHX / 2 + Diametre / 2 * Math.Sin(alpha))
        Next
        For i As Integer = 1 To nbMont - 1    'Autres montants
            For k = 0 To 18
                Poly(i * 19 + k) = Poly(k) + i * ecartMont
                Polyg(i * 19 + k) = Polyg(k)
            Next
        Next
        'Batonnet central
        k = nbMont * 19
        ' Four points close the shape along the top face y = Ht/2, between x = plus and minus
        ' nbMont*ecartMont/2. The filled area is therefore the upper tee, from the cut line to the
        ' flange.
        Poly(k + 0) = nbMont * ecartMont / 2
        Polyg(k + 0) = -dHX / 2
        Poly(k + 1) = nbMont * ecartMont / 2
        Polyg(k + 1) = Ht / 2
        Poly(k + 2) = -nbMont * ecartMont / 2
        Polyg(k + 2) = Ht / 2
        Poly(k + 3) = -nbMont * ecartMont / 2
        Polyg(k + 3) = -dHX / 2

        Dim MyBrushSup As LinearGradientBrush
        ' The upper half takes the top colour when lSup or lSym is set, and the bottom colour
        ' otherwise.
        If (lSup Or lSym) Then
            MyBrushSup = New LinearGradientBrush(New PointF(0, 0), New PointF(Img.ClientRectangle.Height, Img.ClientRectangle.Width), Color.DarkGray, Mod_Declarations.ColorBeamSup.Couleur)
        Else
            MyBrushSup = New LinearGradientBrush(New PointF(0, 0), New PointF(Img.ClientRectangle.Height, Img.ClientRectangle.Width), Color.DarkGray, Mod_Declarations.ColorBeamInf.Couleur)
        End If

        Dim MyFont As Font = New Font("Arial", 8)
        Mod_OutilsGraph.RemplirZone(MyGr, MyBrushSup, Poly, Polyg, nb, ParAff, True)
        ' A solid line marks the flange inner face, and the dotted pen draws a line Rc further
        ' into the web.
        Mod_OutilsGraph.AddLigne(MyGr, nbMont * ecartMont / 2, Ht / 2 - Tf, -nbMont * ecartMont / 2, Ht / 2 - Tf, ParAff)
        Dim MyPen As Pen = New Pen(Color.Black)
        MyPen.DashStyle = Drawing2D.DashStyle.Dot
        Dim Yrc! = Ht / 2 - Tf - Rc
        Mod_OutilsGraph.AddLigne(MyGr, MyPen, nbMont * ecartMont / 2, Yrc, -nbMont * ecartMont / 2, Yrc, ParAff)

        ' Shifting every point by half a spacing and negating y turns the upper outline into the
        ' lower one. Its cut-outs then face down and fall between those of the upper half.
        For k = 0 To nb - 1
            Poly(k) = Poly(k) + ecartMont / 2
            Polyg(k) = -Polyg(k)
        Next
        Dim MyBrushInf As LinearGradientBrush
        ' The lower half takes the top colour only when lSup is set without lSym.
        If (lSup = True And lSym = False) Then
            MyBrushInf = New LinearGradientBrush(New PointF(0, 0), New PointF(Img.ClientRectangle.Height, Img.ClientRectangle.Width), Color.DarkGray, Mod_Declarations.ColorBeamSup.Couleur)
        Else
            MyBrushInf = New LinearGradientBrush(New PointF(0, 0), New PointF(Img.ClientRectangle.Height, Img.ClientRectangle.Width), Color.DarkGray, Mod_Declarations.ColorBeamInf.Couleur)
        End If
        Mod_OutilsGraph.RemplirZone(MyGr, MyBrushInf, Poly, Polyg, nb, ParAff, True)
        Mod_OutilsGraph.AddLigne(MyGr, nbMont * ecartMont / 2, -Ht / 2 + Tf, -nbMont * ecartMont / 2, -Ht / 2 + Tf, ParAff)
        Yrc = -(Ht / 2 - Tf - Rc)
        Mod_OutilsGraph.AddLigne(MyGr, MyPen, nbMont * ecartMont / 2, Yrc, -nbMont * ecartMont / 2, Yrc, ParAff)
        Mod_OutilsGraph.AddLigne(MyGr, -wMontant / 2, -dHX / 2, wMontant / 2, -dHX / 2, ParAff)


        'Validations et fermeture
        MyFont.Dispose()
        MyBrushSup.Dispose()
        MyBrushInf.Dispose()
        MyPen.Dispose()

    End Sub

#End Region

#Region "Dessin de la section - Catalogue"

    ''' <summary>
    ''' Same drawing as DrawSection, but the dimension named by type ("Rc", "Tw", "Ht", "Bf" or
    ''' "Tf") is drawn with a red pen of doubled width. Type "Cata" also adds a list of the five
    ''' dimensions in a larger font. The gradient is anchored at (xLeft, yTop), so it follows where
    ''' the picture is placed.
    ''' </summary>
    Public Sub DrawSectionCatalogue(ByRef MyGr As Graphics, _
                                    ByVal sHI As Single, _
                                    ByVal sWI As Single, _
                                    ByRef ParAff As strAffichage, _
                                    ByVal sDecalF As Single, _
                                    ByVal strHISTAR As String, _
                                    ByVal type As String, _
                                    ByVal xLeft!, ByVal yTop!)


        Dim MyBrush As LinearGradientBrush = New LinearGradientBrush(New PointF(xLeft, yTop), New PointF(sWI + xLeft, sHI + yTop), Color.DarkGray, Mod_Declarations.ColorBeamSup.Couleur)
        Dim MyFont As Font = New Font("Arial", 8)

        'Dessine un I à partir des données Ht, Tf...
        Me.DrawSectionNue(MyGr, MyBrush, ParAff, True)

        'Cotations
        Dim signe As Single = 1
        Dim MyColor As Color = Color.Black
        Dim MyPen As Pen = New Pen(MyColor)
        Dim MyBrushN As SolidBrush = New SolidBrush(MyColor)
        Dim MyColorRed As Color = Color.Red
        Dim MyPenRed As Pen = New Pen(MyColorRed)
        Dim MyBrushRed As SolidBrush = New SolidBrush(MyColorRed)
        MyPenRed.Width = MyPenRed.Width * 2
        Dim W1 As Single = MyGr.MeasureString("i", MyFont).Width / ParAff.CRed
        Dim H1 As Single = MyGr.MeasureString("X", MyFont).Height / ParAff.CRed
        Dim Sq2 As Single = Math.Sqrt(2)
        Dim ratioRc As Single = 1 - Sq2 / 2

        Dim xRc As Single = Tw / 2 + 1.25 * Rc
        Dim yRc As Single = signe * (Me.Ht / 2 - Tf - 1.25 * Rc)
        Dim sTxt = Mod_Outils.GetStringNoUnit(Rc, Enu_TypeVariable.Dimension)
        ' Unlike DrawSection, the Rc arrow here is mirrored to the left of the web, with
        ' right-aligned text.
        If type = "Rc" Then
            Mod_OutilsGraph.AddFleche(MyGr, MyPenRed, _
                                -(Tw / 2 + Rc * ratioRc), _
                                signe * (Me.Ht / 2 - Tf - Rc * ratioRc), _
                                             -xRc, yRc, ParAff, True, False)
            Mod_OutilsGraph.AddTexte(MyGr, MyBrushRed, sTxt, MyFont, -xRc, yRc - 0.1 * H1, ParAff, HorizontalAlignment.Right, VerticalAlignement.Top)
        Else
            Mod_OutilsGraph.AddFleche(MyGr, MyPen, _
                                -(Tw / 2 + Rc * ratioRc), _
                                signe * (Me.Ht / 2 - Tf - Rc * ratioRc), _
                                             -xRc, yRc, ParAff, True, False)
            Mod_OutilsGraph.AddTexte(MyGr, MyBrushN, sTxt, MyFont, -xRc, yRc - 0.1 * H1, ParAff, HorizontalAlignment.Right, VerticalAlignement.Top)
        End If

        xRc = Tw / 2
        yRc = signe * Math.Min(Tw * 3, Me.Ht / 4 - Tf - Rc)
        Dim LongueurFleche As Object = Tw * 2
        sTxt = Mod_Outils.GetStringNoUnit(Tw, Enu_TypeVariable.Dimension)
        If type = "Tw" Then
            Mod_OutilsGraph.AddFleche(MyGr, MyPenRed, -xRc, yRc, -xRc - LongueurFleche, yRc, ParAff, True, False)
            Mod_OutilsGraph.AddFleche(MyGr, MyPenRed, xRc, yRc, xRc + LongueurFleche * 1.2, yRc, ParAff, True, False)
            Mod_OutilsGraph.AddTexte(MyGr, MyBrushRed, sTxt, MyFont, xRc + LongueurFleche * 1.2 + W1, yRc, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
        Else
            Mod_OutilsGraph.AddFleche(MyGr, MyPen, -xRc, yRc, -xRc - LongueurFleche, yRc, ParAff, True, False)
            Mod_OutilsGraph.AddFleche(MyGr, MyPen, xRc, yRc, xRc + LongueurFleche * 1.2, yRc, ParAff, True, False)
            Mod_OutilsGraph.AddTexte(MyGr, MyBrushN, sTxt, MyFont, xRc + LongueurFleche * 1.2 + W1, yRc, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
        End If

        'Cotation de la hauteur Ht
        xRc = -Me.Bf / 2 - sDecalF
        sTxt = GetStringNoUnit(Ht, Enu_TypeVariable.Dimension)
        Dim w As Single = MyGr.MeasureString(sTxt, MyFont).Height / ParAff.CRed
        If type = "Ht" Then
            Mod_OutilsGraph.AddFleche(MyGr, MyPenRed, xRc, w * 0.55, xRc, Ht / 2, ParAff, False, True)
            Mod_OutilsGraph.AddFleche(MyGr, MyPenRed, xRc, -w * 0.55, xRc, -Ht / 2, ParAff, False, True)
            Mod_OutilsGraph.AddTexte(MyGr, MyBrushRed, sTxt, MyFont, xRc, 0, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)
        Else
            Mod_OutilsGraph.AddFleche(MyGr, MyPen, xRc, w * 0.55, xRc, Ht / 2, ParAff, False, True)
            Mod_OutilsGraph.AddFleche(MyGr, MyPen, xRc, -w * 0.55, xRc, -Ht / 2, ParAff, False, True)
            Mod_OutilsGraph.AddTexte(MyGr, MyBrushN, sTxt, MyFont, xRc, 0, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)
        End If

        'Cotation de la largeur Bf
        yRc = signe * (Me.Ht / 2 + sDecalF)
        sTxt = Format(Me.Bf / kUnitLongueur(indUnitDimensions), fmtUnitLongueur(indUnitDimensions))
        w = MyGr.MeasureString(sTxt, MyFont).Width / ParAff.CRed
        If type = "Bf" Then
            Mod_OutilsGraph.AddFleche(MyGr, MyPenRed, -Me.Bf / 2, yRc, -w * 0.55, yRc, ParAff, True, False)
            Mod_OutilsGraph.AddFleche(MyGr, MyPenRed, Me.Bf / 2, yRc, w * 0.55, yRc, ParAff, True, False)
            Mod_OutilsGraph.AddTexte(MyGr, MyBrushRed, sTxt, MyFont, 0, yRc, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)
        Else
            Mod_OutilsGraph.AddFleche(MyGr, MyPen, -Me.Bf / 2, yRc, -w * 0.55, yRc, ParAff, True, False)
            Mod_OutilsGraph.AddFleche(MyGr, MyPen, Me.Bf / 2, yRc, w * 0.55, yRc, ParAff, True, False)
            Mod_OutilsGraph.AddTexte(MyGr, MyBrushN, sTxt, MyFont, 0, yRc, ParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)
        End If

        'Cotation de l'épaisseur Tf
        sTxt = GetStringNoUnit(Tf, Enu_TypeVariable.Dimension)
        xRc = Me.Bf / 2 - (Me.Bf - Tw - 2 * Me.Rc) / 8
        yRc = signe * Me.Ht / 2
        If type = "Tf" Then
            Mod_OutilsGraph.AddFleche(MyGr, MyPenRed, xRc, yRc, xRc, yRc + signe * sDecalF * 2 / 3, ParAff, True, False)
        Else
            Mod_OutilsGraph.AddFleche(MyGr, MyPen, xRc, yRc, xRc, yRc + signe * sDecalF * 2 / 3, ParAff, True, False)
        End If
        yRc = yRc - signe * Me.Tf
        If type = "Tf" Then
            Mod_OutilsGraph.AddFleche(MyGr, MyPenRed, xRc, yRc, xRc, yRc - signe * sDecalF, ParAff, True, False)
        Else
            Mod_OutilsGraph.AddFleche(MyGr, MyPen, xRc, yRc, xRc, yRc - signe * sDecalF, ParAff, True, False)
        End If
        yRc = yRc - signe * sDecalF
        If type = "Tf" Then
            Mod_OutilsGraph.AddLigne(MyGr, MyPenRed, xRc, yRc, xRc + sDecalF, yRc, ParAff)
        Else
            Mod_OutilsGraph.AddLigne(MyGr, MyPen, xRc, yRc, xRc + sDecalF, yRc, ParAff)
        End If
        If type = "Tf" Then
            Mod_OutilsGraph.AddTexte(MyGr, MyBrushRed, sTxt, MyFont, xRc + sDecalF + W1, yRc, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
        Else
            Mod_OutilsGraph.AddTexte(MyGr, MyBrushN, sTxt, MyFont, xRc + sDecalF + W1, yRc, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
        End If
        ' The five lines sit at 2, 1, 0, -1 and -2 text heights around mid-height, to the right of
        ' the Tf leader.
        If type = "Cata" Then
            Dim myfont1 As Font = New Font("Arial", 10)
            Mod_OutilsGraph.AddTexte(MyGr, MyBrushN, "ht : " & GetStringInUnit(Ht, Enu_TypeVariable.DimensionNDC, 4, 1, True), myfont1, xRc + 2 * sDecalF + W1, 0 + 2 * H1, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            Mod_OutilsGraph.AddTexte(MyGr, MyBrushN, "bf : " & GetStringInUnit(Bf, Enu_TypeVariable.DimensionNDC, 4, 1, True), myfont1, xRc + 2 * sDecalF + W1, 0 + H1, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            Mod_OutilsGraph.AddTexte(MyGr, MyBrushN, "tf : " & GetStringInUnit(Tf, Enu_TypeVariable.DimensionNDC, 4, 1, True), myfont1, xRc + 2 * sDecalF + W1, 0, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            Mod_OutilsGraph.AddTexte(MyGr, MyBrushN, "tw : " & GetStringInUnit(Tw, Enu_TypeVariable.DimensionNDC, 4, 1, True), myfont1, xRc + 2 * sDecalF + W1, 0 - H1, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            Mod_OutilsGraph.AddTexte(MyGr, MyBrushN, "rc : " & GetStringInUnit(Rc, Enu_TypeVariable.DimensionNDC, 4, 1, True), myfont1, xRc + 2 * sDecalF + W1, 0 - 2 * H1, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            myfont1.Dispose()
        End If

        MyPen.Dispose()
        MyBrush.Dispose()
        MyFont.Dispose()
        MyBrushN.Dispose()
        MyPenRed.Dispose()
        MyBrushRed.Dispose()

    End Sub

#End Region

    ''' <summary>
    ''' Fills one T outline positioned by z0 instead of by Ht/2: the web cut end is at z0 and the
    ''' flange outer face at z0 + hTe. With lTop False the whole outline, z0 included, is reflected,
    ''' so z0 = 50 and hTe = 150 put the face at -200.
    ''' </summary>
    Public Sub DrawTeInSection(ByRef MyGr As Graphics, _
                                ByVal MyBrush As Brush, _
                                ByRef MyParAff As strAffichage, _
                                ByVal lTop As Boolean, _
                                ByVal hTe As Single, _
                                ByVal z0 As Single)

        Dim Polyg(17) As Single
        Dim Poly(17) As Single
        Dim nb As Integer
        nb = 18
        Polyg(0) = Tw / 2
        Poly(0) = z0

        Dim SegmentAngle#
        SegmentAngle = Math.PI / 5
        For i As Integer = 1 To 6
            Polyg(i) = Tw / 2 + Rc * (1 + CSng(Math.Cos(System.Math.PI - (i - 1) * SegmentAngle)))
            Poly(i) = z0 + hTe - Tf - Rc + Rc * CSng(Math.Sin(System.Math.PI - (i - 1) * SegmentAngle))
        Next
        Polyg(7) = Me.Bf / 2
        Poly(7) = z0 + hTe - Tf
        Polyg(8) = Me.Bf / 2
        Poly(8) = z0 + hTe
        For i As Integer = 9 To 17
            Polyg(i) = -Polyg(17 - i)
            Poly(i) = Poly(17 - i)
        Next
        If lTop = False Then
            For i As Integer = 0 To 17
                Poly(i) = -Poly(i)
            Next
        End If
        Mod_OutilsGraph.RemplirZone(MyGr, MyBrush, Polyg, Poly, nb, MyParAff, True)

    End Sub

    ''' <summary>
    ''' Appends one BLOCK of keyword = value lines followed by an empty line. A symmetric block
    ''' carries only its flag. Otherwise the block holds the series, the label and the five
    ''' dimensions with four decimals, written through Format, which uses the current culture's
    ''' decimal separator.
    ''' </summary>
    Public Sub SaveSectionInLines(ByRef Lines As List(Of String), ByVal BlocName As String, ByVal lSymetric As Boolean)
        Dim DecimalFormat = "0.0000"
        Lines.Add("BLOCK " & BlocName)
        If lSymetric Then
            Lines.Add("   Symetric  = 1")
        Else
            If Me.lUser = True Then
                Lines.Add("   UserDef   = 1")
            End If
            Lines.Add("   Serial    = " & Me.Gamme)
            Lines.Add("   Profile   = " & Me.Etiquette)
            Lines.Add("   Ht        = " & Format(Me.Ht, DecimalFormat))
            Lines.Add("   Bf        = " & Format(Me.Bf, DecimalFormat))
            Lines.Add("   Tf        = " & Format(Me.Tf, DecimalFormat))
            Lines.Add("   Tw        = " & Format(Me.Tw, DecimalFormat))
            Lines.Add("   Rc        = " & Format(Me.Rc, DecimalFormat))
        End If
        Lines.Add("")
    End Sub

#Region "Traitement des découpes"

    ''' <summary>
    ''' Largest opening left once both flanges, both radii and twice the larger of DecoupeA and
    ''' DecoupeB are taken from Ht. With Ht = 400, Tf = 15, Rc = 20, DecoupeA = 10 and DecoupeB = 15
    ''' it gives 400 - 70 - 30 = 300.
    ''' </summary>
    Public Function DiametreMaxiSmartBeam() As Double
        'Done - 03/10/2013 -
        Return Ht - 2 * (Tf + Rc) - 2 * Math.Max(Mod_Declarations.DecoupeA, Mod_Declarations.DecoupeB)
    End Function

    ''' <summary>
    ''' Upper limit on opening diameter. For cellular and lattice beams it takes the larger root of
    ''' a*D^2 + b*D + c = 0, built from Ht, the flange offset (the same max as ParametreDecoupeK),
    ''' DecoupeB and Alpha. DiamMaxi starts at 0 for other types, and the caps below use Math.Min,
    ''' so those types get at most 0. The result is capped by ValCrit90TW*Tw when that criterion is
    ''' on, then by DIAMETREMAXI.
    ''' </summary>
    Public Function DiametreMax(ByVal TypePoutre As Short, ByVal Alpha As Double) As Double
        'Done - 03/10/2013
        Dim Delta As Double
        Dim DiamMaxi As Double
        Select Case TypePoutre
            Case BeamConst.POUTREDROITE To BeamConst.SMARTBEAMMIXTE
                Dim MaxDecoupeA_Ctreillis = Math.Max(Mod_Declarations.DecoupeC + Tf, _
                                                     Mod_Declarations.DecoupeA + Rc + Tf)
                Dim DecoupeB_Ctreillis = Mod_Declarations.DecoupeB
                If Ht <= 2 * MaxDecoupeA_Ctreillis Then
                    MessageBox.Show("Problème - découpe impossible")
                End If
                Dim a_Ctreillis = -3 - (Alpha - 1) ^ 2
                Dim B_Ctreillis = 4 * (2 * Ht - 4 * MaxDecoupeA_Ctreillis - DecoupeB_Ctreillis)
                Dim C_Ctreillis = 4 * DecoupeB_Ctreillis ^ 2 - (4 * MaxDecoupeA_Ctreillis - 2 * Ht) ^ 2
                Delta = B_Ctreillis ^ 2 - 4 * a_Ctreillis * C_Ctreillis
                If Delta <= 0 Then
                    GestionErreursACB("Cls_Section", "DiametreMax", _
                                      "Delta < 0 - découpe impossible - " & _
                                      "Modifier les paramètres de découpe")
                    If Delta < 0 Then Return 0
                End If
                DiamMaxi = Math.Max( _
                                (-B_Ctreillis - Math.Sqrt(Delta)) / (2 * a_Ctreillis), _
                                (-B_Ctreillis + Math.Sqrt(Delta)) / (2 * a_Ctreillis))
                ' (Alpha - 1)*DiamMaxi is compared with WMONTANTMINI. When it falls short, the
                ' root is recomputed with the Alpha term removed from a and WMONTANTMINI^2
                ' subtracted from c.
                If (Alpha - 1) * DiamMaxi < WMONTANTMINI Then
                    'On teste w0=WMONTANTMINI au lieu de 0.5 * bf
                    a_Ctreillis = -3
                    B_Ctreillis = 4 * (2 * Ht - 4 * MaxDecoupeA_Ctreillis - DecoupeB_Ctreillis)
                    C_Ctreillis = 4 * DecoupeB_Ctreillis ^ 2 - (4 * MaxDecoupeA_Ctreillis - 2 * Ht) ^ 2
                    C_Ctreillis = C_Ctreillis - WMONTANTMINI ^ 2
                    Delta = B_Ctreillis ^ 2 - 4 * a_Ctreillis * C_Ctreillis
                    If Delta < 0 Then Return 0
                    DiamMaxi = Math.Max( _
                                    (-B_Ctreillis - Math.Sqrt(Delta)) / (2 * a_Ctreillis), _
                                    (-B_Ctreillis + Math.Sqrt(Delta)) / (2 * a_Ctreillis))
                End If
        End Select
        If LimitesACB.lCritere_90_Tw Then
            'Ajout - 17/02/2014
            DiamMaxi = Math.Min(DiamMaxi, LimitesACB.ValCrit90TW * Tw)
        End If
        'Ajout ACB 2.0
        DiamMaxi = Math.Min(DiamMaxi, DIAMETREMAXI)
        Return DiamMaxi
    End Function

    ''' <summary>
    ''' Lower limit on opening diameter. It starts from a floor, the largest of DIAMETREMINI,
    ''' WMONTANTMINI/(ALPHAMAXI - 1) and WMONTANTMINI + 2*DecoupeB. For cellular and lattice beams
    ''' it also takes the smaller root of the quadratic used in DiametreMax. The asymmetric beam
    ''' case is empty, so only the floor applies to it.
    ''' </summary>
    Public Function DiametreMin(ByVal TypePoutre As Short, ByVal Alpha As Double) As Double
        'Done - 03/10/2013
        Dim Delta As Double
        Dim DiamMini As Double
        Dim MacroDiametreMin As Double
        MacroDiametreMin = Math.Max(DIAMETREMINI, WMONTANTMINI / (ALPHAMAXI - 1))
        MacroDiametreMin = Math.Max(MacroDiametreMin, WMONTANTMINI + 2 * DecoupeB)
        Select Case TypePoutre
            Case BeamConst.POUTREDROITE To BeamConst.SMARTBEAMMIXTE
                Dim MaxDecoupeA_Ctreillis = Math.Max(Mod_Declarations.DecoupeC + Tf, _
                                                     Mod_Declarations.DecoupeA + Rc + Tf)
                Dim DecoupeB_Ctreillis As Double = Mod_Declarations.DecoupeB
                If Ht <= 2 * MaxDecoupeA_Ctreillis Then
                    MessageBox.Show("Problème - découpe impossible")
                End If
                Dim a_Ctreillis = -3 - (Alpha - 1) ^ 2
                Dim B_Ctreillis = 4 * (2 * Ht - 4 * MaxDecoupeA_Ctreillis - DecoupeB_Ctreillis)
                Dim C_Ctreillis = 4 * DecoupeB_Ctreillis ^ 2 - (4 * MaxDecoupeA_Ctreillis - 2 * Ht) ^ 2
                Delta = B_Ctreillis ^ 2 - 4 * a_Ctreillis * C_Ctreillis
                If Delta <= 0 Then
                    MessageBox.Show("Delta < 0 - découpe impossible")
                End If
                DiamMini = Math.Min( _
                                (-B_Ctreillis - Math.Sqrt(Delta)) / (2 * a_Ctreillis), _
                                (-B_Ctreillis + Math.Sqrt(Delta)) / (2 * a_Ctreillis))
                If Delta < 0 Then DiamMini = 0
                ' A smaller root below Ht minus twice the flange offset is set to 0, so it cannot
                ' raise the limit. With Ht = 400 and an offset of 45 that threshold is 310.
                Dim DiamLimite As Double = Ht - 2 * MaxDecoupeA_Ctreillis
                If DiamMini < DiamLimite Then
                    DiamMini = 0
                End If
                ' When the Ht/A0 criterion is on, D must be at least Ht/ValCrit7HtsurA0MAXI.
                If LimitesACB.lCritere_Ht_Sur_A0 Then
                    DiamMini = Math.Max(DiamMini, Ht / LimitesACB.ValCrit7HtsurA0MAXI)
                End If
        End Select
        DiamMini = Math.Max(DiamMini, MacroDiametreMin)
        Return DiamMini
    End Function

    ''' <summary>
    ''' Flange-tee height of a cellular beam after the cut, from diameter D, post width w and cut
    ''' offset d: Ht/2 + sqrt((D - 2d)^2 - w^2)/4. With D = 300, d = 20 and w = 100: 260^2 - 100^2 =
    ''' 57600, its root is 240, so the result is Ht/2 + 60. A negative radicand returns -1, a
    ''' near-zero one returns Ht/2, and other beam types return 0.
    ''' </summary>
    Public Function HMembrureDecoupe(ByVal TypePoutre As Short, ByVal wMontant As Double, ByVal Diametre As Double, ByVal dDecoupe As Double) As Double
        'Done - 03/10/2013
        Dim hM As Single
        Dim Delta As Single
        Select Case TypePoutre
            Case BeamConst.POUTREDROITE To BeamConst.SMARTBEAMMIXTE
                Delta = (Diametre - 2 * dDecoupe) ^ 2 - wMontant ^ 2
                If Math.Abs(Delta) < 0.0000000001! Then
                    hM = Ht / 2
                ElseIf Delta < 0 Then
                    hM = -1
                Else
                    hM = Ht / 2 + Math.Sqrt((Diametre - 2 * dDecoupe) ^ 2 - wMontant ^ 2) / 4
                End If
            Case Else
        End Select
        Return hM
    End Function

    ''' <summary>
    ''' Smallest tee height that keeps the opening Decoupe clear: of the flange and radius under
    ''' criterion "A", of the flange only under "C". With D = 300, Decoupe = 10, Rc = 20 and Tf =
    ''' 15, "A" gives 195 and "C" gives 175.
    ''' </summary>
    Public Function HMembrureMiniDecoupe(ByVal Critere As String, _
                                          ByVal Decoupe As Double, _
                                          ByVal Diametre As Double) As Double
        'Done - 10/10/2013
        Select Case Critere
            Case "A"
                Return (Diametre / 2 + Decoupe + Rc + Tf)
            Case "C"
                Return (Diametre / 2) + Decoupe + Tf
        End Select
    End Function

    ''' <summary>
    ''' Inverse of HMembrureDecoupe: returns the cut offset that yields tee height HMembrure. With
    ''' Ht = 400, HMembrure = 260, w = 100 and D = 300: Ht - 2H = -120, sqrt(10000 + 57600) = 260,
    ''' and the offset is (300 - 260)/2 = 20, matching the example there.
    ''' </summary>
    Public Function TraitDecoupe(ByVal HMembrure As Double, _
                                  ByVal wMontant As Double, _
                                  ByVal Diametre As Double) As Double
        'Done - 03/10/2013 - Proc validée
        TraitDecoupe = (Diametre - Math.Sqrt(wMontant ^ 2 + 4 * (Ht - 2 * HMembrure) ^ 2)) / 2
    End Function

    Public Sub LimitesVarationsTraitDecoupe(ByVal Diametre#, _
                                             ByVal wMontant#, _
                                              ByVal RatioH#, _
                                             ByVal lSup As Boolean, _
                                             ByRef BorneInf#, _
                                              ByRef BorneSup#)

        'Done 16/11/2013
        'Proc interne pour vérifier que le trait de découpe est valide (pas de
        'dépassement de l'âme ou des ailes

        Dim Bmini# = Mod_Declarations.DecoupeB
        ' Bmaxi starts at half the gap between diameter and post width: 100 for D = 300 and w =
        ' 100. Each active criterion below can only lower it, and the Ht/A0 criterion can raise
        ' Bmini above DecoupeB.
        Dim Bmaxi# = Diametre / 2 - wMontant / 2
        Dim B#
        Dim H1# = HMembrureMiniDecoupe("A", Mod_Declarations.DecoupeA, Diametre)
        ' The flange-clearance criteria bind only when the required tee height exceeds Ht/2. With
        ' Ht = 350, D = 300, w = 100, DecoupeA = 10, Rc = 20 and Tf = 15: H1 = 195 and the offset
        ' is (300 - sqrt(10000 + 6400))/2, about 86, so Bmaxi becomes 86.
        If H1 > Ht / 2 Then
            B = TraitDecoupe(H1, wMontant, Diametre)
            Bmaxi = Math.Min(Bmaxi, B)
        End If

        Dim H2# = HMembrureMiniDecoupe("C", Mod_Declarations.DecoupeC, Diametre)
        If H2 > Ht / 2 Then
            B = TraitDecoupe(H2, wMontant, Diametre)
            Bmaxi = Math.Min(Bmaxi, B)
        End If

        'Ajout ACB 2.0
        If LimitesACB.lCritere_Ht_Sur_A0 Then
            'Le facteur K = 1+Ratio pour le moment supérieur 
            'alors que pour le moment inférieur on a (1+ratio)/ratio>>>1+1/ratio
            Dim K#
            ' With RatioH = 0.5, K is 1.5 on the upper side and 3 on the lower. The upper bound is
            ' checked against K/2*Ht, and the lower bound is read at a tee height of
            ' ValCrit7HtsurA0MAXI*D/K.
            If lSup Then
                K = 1 + RatioH
            Else
                K = (1 + RatioH) / RatioH
            End If
            If LimitesACB.ValCrit7HtsurA0MINI * Diametre > (K / 2) * Ht Then
                B = TraitDecoupe(LimitesACB.ValCrit7HtsurA0MINI * Diametre / 2, wMontant, Diametre)
                Bmaxi = Math.Min(Bmaxi, B)
            End If

            'Définition de la borne inférieure pour respecter le critère
            B = TraitDecoupe(LimitesACB.ValCrit7HtsurA0MAXI * Diametre / K, wMontant, Diametre)
            Bmini = Math.Max(Bmini, B)
        End If
        BorneInf = Bmini
        BorneSup = Bmaxi
    End Sub

#End Region

    ''' <summary>
    ''' Copies geometry, labels and flags, then only the steel of the active database mode.
    ''' iStandard is copied only with the binary database, where the availability check reads it.
    ''' </summary>
    Public Sub TransfertFrom(ByVal MySection As Cls_Section)
        Me.Bf = MySection.Bf
        Me.Tf = MySection.Tf
        Me.Ht = MySection.Ht
        Me.Tw = MySection.Tw
        Me.Rc = MySection.Rc
        Me.Etiquette = MySection.Etiquette
        Me.Gamme = MySection.Gamme
        Me.lUser = MySection.lUser
        Me.IndHI = MySection.IndHI
        Me.indCMD = MySection.indCMD
        If OptionsDataBase.lNewBase Then
            Me.AcierNew.TransfertFrom(MySection.AcierNew)
            Dim Max As Integer = MySection.iStandard.GetUpperBound(0)
            If Max >= 0 Then
                ReDim Me.iStandard(Max)
                For i As Integer = 0 To Max
                    Me.iStandard(i) = MySection.iStandard(i)
                Next
            End If
        Else
            Me.Acier.TransfertFrom(MySection.Acier)
        End If
    End Sub

    ''' <summary>
    ''' Same copy, but each field is compared before it is overwritten, while the old value is still
    ''' there. This method only ever sets lModifP to True, so callers must start it at False.
    ''' lModifA is handed on to the steel copy.
    ''' </summary>
    Public Sub TransfertFrom(ByVal MySection As Cls_Section, ByRef lModifP As Boolean, ByRef lModifA As Boolean)
        'Cas 1)  les profils ne sont pas identiques
        If Me.Bf <> MySection.Bf Then lModifP = True
        Me.Bf = MySection.Bf
        If Me.Tf <> MySection.Tf Then lModifP = True
        Me.Tf = MySection.Tf
        If Me.Ht <> MySection.Ht Then lModifP = True
        Me.Ht = MySection.Ht
        If Me.Tw <> MySection.Tw Then lModifP = True
        Me.Tw = MySection.Tw
        If Me.Rc <> MySection.Rc Then lModifP = True
        Me.Rc = MySection.Rc
        If Me.Etiquette <> MySection.Etiquette Then lModifP = True
        Me.Etiquette = MySection.Etiquette
        If Me.Gamme <> MySection.Gamme Then lModifP = True
        Me.Gamme = MySection.Gamme
        If Me.lUser <> MySection.lUser Then lModifP = True
        Me.lUser = MySection.lUser
        If Me.IndHI <> MySection.IndHI Then lModifP = True
        Me.IndHI = MySection.IndHI
        If Me.indCMD <> MySection.indCMD Then lModifP = True
        Me.indCMD = MySection.indCMD
        If OptionsDataBase.lNewBase Then
            Me.AcierNew.TransfertFrom(MySection.AcierNew, lModifA)
            Dim Max As Integer = MySection.iStandard.GetUpperBound(0)
            If Max >= 0 Then
                ReDim Me.iStandard(Max)
                For i As Integer = 0 To Max
                    Me.iStandard(i) = MySection.iStandard(i)
                Next
            End If
        Else
            Me.Acier.TransfertFrom(MySection.Acier, lModifA)
        End If
    End Sub

    ''' <summary>
    ''' Loads one profile from the binary file BaseFile. On success it replaces the five dimensions
    ''' and iStandard; Gamme, Etiquette and the two indexes stay as they were. On failure the
    ''' section is left unchanged.
    ''' </summary>
    Public Sub TransfertFromNewBase(ByVal BaseFile As String, ByVal Gamme As String, ByVal Profile As String, ByRef lOK As Boolean)
        Dim HH, valBf As Double
        Dim IsSte() As Integer
        Dim valTf, valTw, valRc As Double
        RecupereProfileNewBase(BaseFile, Gamme, Profile, lOK, HH, valBf, valTf, valTw, valRc, IsSte)
        If lOK Then
            Me.Ht = HH
            Me.Bf = valBf
            Me.Tf = valTf
            Me.Tw = valTw
            Me.Rc = valRc
            Dim Max As Integer = IsSte.GetUpperBound(0)
            If Max >= 0 Then
                ReDim Me.iStandard(Max)
                For i As Integer = 0 To Max
                    Me.iStandard(i) = IsSte(i)
                Next
            End If

        End If
    End Sub

    ''' <summary>
    ''' Looks a profile up in the two-level Catalogue dictionary. Both keys are checked first, so a
    ''' missing series or label sets lOK False instead of throwing KeyNotFoundException. The
    ''' parameters shadow the fields of the same name, and neither field is assigned here.
    ''' </summary>
    Public Sub TransfertFromCatalogue(ByVal Gamme As String, ByVal Etiquette As String, ByRef lOK As Boolean)
        Dim lExist As Boolean = False
        If Catalogue.ContainsKey(Gamme) Then
            If Catalogue(Gamme).ContainsKey(Etiquette) Then
                lExist = True
            End If
        End If
        If lExist Then
            Me.Ht = Catalogue(Gamme)(Etiquette).Ht
            Me.Bf = Catalogue(Gamme)(Etiquette).Bf
            Me.Tf = Catalogue(Gamme)(Etiquette).Tf
            Me.Tw = Catalogue(Gamme)(Etiquette).Tw
            Me.Rc = Catalogue(Gamme)(Etiquette).Rc
            Me.IndHI = Catalogue(Gamme)(Etiquette).IndHI
            Me.indCMD = Catalogue(Gamme)(Etiquette).indCMD
        End If
        lOK = lExist
    End Sub

    ''' <summary>
    ''' Only user sections are checked: the flange must be wider than Tw + 2*Rc and the height
    ''' greater than 2*(Tf + Rc). With Tw = 10, Rc = 20 and Tf = 15, Bf must exceed 50 and Ht must
    ''' exceed 70. Catalogue sections always pass.
    ''' </summary>
    Public Function DimensionsOK() As Boolean
        Dim Valid As Boolean = True
        If Me.lUser Then
            If Me.Bf <= Me.Tw + 2 * Me.Rc Then Valid = False
            If Me.Ht <= 2 * (Tf + Rc) Then Valid = False
        End If
        Return Valid
    End Function

    ''' <summary>
    ''' Compares the five dimensions as exact Double values; labels and steel are ignored.
    ''' </summary>
    Public Function EstIdentiqueASection(ByVal MySection As Cls_Section) As Boolean
        Dim lIdent As Boolean = True
        If Ht <> MySection.Ht Then lIdent = False
        If Bf <> MySection.Bf Then lIdent = False
        If Tf <> MySection.Tf Then lIdent = False
        If Tw <> MySection.Tw Then lIdent = False
        If Rc <> MySection.Rc Then lIdent = False
        Return lIdent
    End Function

    Public Function EstDispoSuivantNorm() As Boolean
        'Vérifie si le profil est disponible suivant la norme sélectionnée
        Dim lExist As Boolean = True
        ' iTabStandart must already be set, as AssocieAcierCompatible does, and must lie within
        ' the bounds of iStandard.
        Dim iTabSt As Short = Me.AcierNew.iTabStandart
        lExist = Me.iStandard(iTabSt) > 0
        Return lExist
    End Function

    Public Function EstDansLaCourbeDeReduction() As Boolean
        'Vérifie si le profil est valide suivant la courbe de réduction sélectionnée
        Dim lExist As Boolean = True
        Dim tMax# = Math.Max(Me.Tw, Me.Tf)
        Dim tMin# = Math.Min(Me.Tw, Me.Tf)
        lExist = True
        ' The thinnest plate must reach the thickness of the first range, and the thickest must
        ' not exceed EpMax, each with a 0.1% tolerance. With EpMax = 40, a thickness of 40.03
        ' passes and 40.05 fails. Plages must hold at least one range.
        If tMin < Me.AcierNew.Plages(0).Ep * 0.999 Then
            lExist = False
        End If
        If tMax > Me.AcierNew.EpMax * 1.001 Then
            lExist = False
        End If
        Return lExist
    End Function

#Region "Caractéristique d'une section en Te"

    ''' <summary>
    ''' Flange plus fillet term plus web stub. With Bf = 200, Tf = 15, Rc = 20, Tw = 10 and HTe =
    ''' 100 it gives 3000 + 171.7 + 850 = 4021.7. The fillet term is half the one in AireProfile.
    ''' </summary>
    Public Function AireSectionTe(ByVal HTe As Double) As Double
        'Done 10/09/2013
        Return Me.Bf * Me.Tf + Me.Rc ^ 2 * 0.8584073464102069 / 2 + (HTe - Me.Tf) * Me.Tw
    End Function

    ''' <summary>
    ''' Shear area of a tee: the web from mid-flange down, an Rc by Tf strip, and the fillet term.
    ''' With HMembrure = 100, Tf = 15, Tw = 10 and Rc = 20 it gives 925 + 300 + 171.7 = 1396.7.
    ''' </summary>
    Public Function AireCisailleeTe(ByVal HMembrure As Double) As Double
        'Done 09/09/2013
        Return (HMembrure - Me.Tf / 2) * Me.Tw + Me.Rc * Me.Tf + 0.42920367320510344 * Me.Rc ^ 2
    End Function

    ''' <summary>
    ''' Properties of a tee measured from the flange outer face, with an optional plate Br by Tr
    ''' beyond the web end. Areas and first moments are summed to get ZG, then each part's own
    ''' inertia plus A*(z - ZG)^2 is added. With the values used for AireSectionTe and no plate, the
    ''' total area is 4021.7 and ZG is about 18.6. A Br or Tr of 0 adds nothing.
    ''' </summary>
    Public Sub CaracteristiquesTe(ByVal hTe As Double, _
                                   ByVal Br As Double, _
                               ByVal Tr As Double, _
                               ByRef InertieTe As Double, _
                               ByRef AireTe As Double, _
                               ByRef zGTe As Double)

        Dim NbEl = 4
        Dim Ai(NbEl - 1) As Double
        Dim Ici(NbEl - 1) As Double
        Dim InerTe As Double
        Dim Az As Double
        Dim ZG As Double
        Dim z As Double
        Dim Zi(NbEl - 1) As Double
        '*****
        Ai(0) = Me.Bf * Me.Tf
        Zi(0) = Me.Tf / 2
        Ici(0) = Me.Bf * Me.Tf ^ 3 / 12
        '*****
        Ai(1) = 0.42920367320510344 * Me.Rc ^ 2
        Zi(1) = Me.Tf + 0.22336793894575213 * Me.Rc
        Ici(1) = 0.0151 * Me.Rc ^ 4
        '*****
        Ai(2) = (hTe - Me.Tf) * Me.Tw
        Zi(2) = Me.Tf + (hTe - Me.Tf) / 2
        Ici(2) = (hTe - Me.Tf) ^ 3 * Me.Tw / 12
        '*****
        Ai(3) = Br * Tr
        Zi(3) = hTe + Tr / 2
        Ici(3) = Br * Tr ^ 3 / 12
        ' Calcul des aires SAi = A et ZGi
        Az = 0
        z = 0
        For i As Integer = 0 To Ai.GetUpperBound(0)
            Az = Az + Ai(i)
            z = z + Ai(i) * Zi(i)
        Next
        ZG = z / Az
        'Calcul de l'inertie Izi
        InerTe = 0
        For i As Integer = 0 To Ai.GetUpperBound(0)
            InerTe = InerTe + (Ici(i) + Ai(i) * (Zi(i) - ZG) ^ 2)
        Next
        AireTe = Az
        InertieTe = InerTe
        zGTe = ZG
    End Sub

    ''' <summary>
    ''' Same calculation along a section inclined Phi degrees. The depth is hMembrure/cos(Phi) minus
    ''' D/2, the flange thickness is Tf/cos(Phi), and there is no plate. Phi = 0 with hMembrure =
    ''' 250 and D = 300 gives a depth of 100; Phi = 60 gives 350 and a flange thickness of 30. The
    ''' depth is returned through hTe.
    ''' </summary>
    Public Sub CaracteristiquesTeIncline(ByVal hMembrure As Double, _
                                           ByVal Diametre As Double, _
                                           ByVal Phi As Double, _
                                           ByRef hTe As Double, _
                                           ByRef InertieTe As Double, _
                                           ByRef AireTe As Double, _
                                           ByRef AireTeV As Double, _
                                           ByRef zGTe As Double, _
                                           ByRef FacteurForme As Double)

        Dim NbEl = 3
        Dim Ai(NbEl - 1) As Double
        Dim Ici(NbEl - 1) As Double
        Dim InerTe As Double
        Dim Az As Double
        Dim ZG As Double
        Dim z As Double
        Dim Zi(NbEl - 1) As Double
        Dim sCos As Double
        Dim dTF As Double
        Dim hTePerp As Double
        '*****
        sCos = Math.Cos(Phi * System.Math.PI / 180)
        hTePerp = hMembrure / sCos - Diametre / 2
        dTF = Me.Tf / sCos
        Ai(0) = Me.Bf * dTF
        Zi(0) = dTF / 2
        Ici(0) = Me.Bf * dTF ^ 3 / 12
        '*****
        Ai(1) = 0.42920367320510344 * Me.Rc ^ 2
        Zi(1) = dTF + 0.22336793894575213 * Me.Rc
        Ici(1) = 0.0151 * Me.Rc ^ 4
        '*****
        Ai(2) = (hTePerp - dTF) * Me.Tw
        Zi(2) = dTF + (hTePerp - dTF) / 2
        Ici(2) = (hTePerp - dTF) ^ 3 * Me.Tw / 12
        '*****
        'Calcul des aires SAi = A et ZGi
        Az = 0
        z = 0
        For i As Integer = 0 To 2
            Az = Az + Ai(i)
            z = z + Ai(i) * Zi(i)
        Next
        ZG = z / Az
        'Calcul de l'inertie Izi
        InerTe = 0
        For i As Integer = 0 To 2
            InerTe = InerTe + (Ici(i) + Ai(i) * (Zi(i) - ZG) ^ 2)
        Next
        AireTe = Az
        InertieTe = InerTe
        zGTe = ZG
        ' AireTeV counts the web, the fillet term and half of a dTF-deep strip Tw + 2*Rc wide.
        ' With dTF = 15, Tw = 10 and Rc = 20 that strip adds 375.
        AireTeV = (hTePerp - dTF) * Me.Tw + 0.42920367320510344 * Me.Rc ^ 2 + (dTF) * (Me.Tw + 2 * Me.Rc) / 2
        hTe = hTePerp
        FacteurForme = (((hTePerp + Me.Bf - Me.Rc) * 2 + 1.1415926535897931 * Me.Rc) / AireTe)
    End Sub

    ''' <summary>
    ''' Plastic moment of a tee plus a plate bR by tR, each part with its own strength. The four
    ''' axial capacities Fyi are compared as running sums from the flange side to find the part
    ''' holding the plastic neutral axis ZZGG, measured from the flange outer face. The moment is
    ''' then the sum of each part's force times its lever arm to ZZGG.
    ''' </summary>
    Public Function MomentPlastiqueTe(ByVal hMembrure As Double, _
                                       ByVal bR As Double, _
                                       ByVal tR As Double, _
                                       ByVal FyF As Double, _
                                       ByVal FyW As Double, _
                                       ByVal FyR As Double) As Double


        'Etabli le 22/11/2013
        'Formule inversée
        Dim NbEl = 4
        Dim Ai(NbEl - 1) As Double
        Dim Fyi(NbEl - 1) As Double
        Dim Zi(NbEl - 1) As Double
        Dim ZZGG As Double
        Dim Pliant As Double
        Dim Mply As Double

        '*****
        Pliant = 0.22336793894575213            'Zs = tf+pliant * rc
        Ai(0) = Me.Tf * Me.Bf
        Fyi(0) = Ai(0) * FyF
        Zi(0) = Me.Tf / 2
        '*****
        Ai(1) = 0.8584073464102069 * Me.Rc ^ 2 / 2 + Me.Rc * Me.Tw
        Fyi(1) = Ai(1) * FyW
        If Me.Rc = 0 Then
            Zi(1) = Me.Tf
        Else
            Zi(1) = Me.Tf + (Pliant * Me.Rc * 0.8584073464102069 * Me.Rc ^ 2 / 2 + Me.Rc / 2 * Me.Rc * Me.Tw) / Ai(1)
        End If
        '*****
        Ai(2) = (hMembrure - Me.Tf - Me.Rc) * Me.Tw
        Fyi(2) = Ai(2) * FyW
        Zi(2) = Me.Tf + Me.Rc + (hMembrure - Me.Tf - Me.Rc) / 2
        '*****
        Ai(3) = bR * tR
        Fyi(3) = Ai(3) * FyR
        Zi(3) = hMembrure + tR / 2

        ' Calcul du moment plastique -  Procédure organigramme - ACB
        If Fyi(0) >= Fyi(1) + Fyi(2) + Fyi(3) Then
            'L'axe neutre est dans l'aile supérieure
            ZZGG = (Fyi(0) + Fyi(1) + Fyi(2) + Fyi(3)) / (2 * Me.Bf * FyF)
            Mply = ZZGG * Me.Bf * FyF * ZZGG / 2 + _
                    (Me.Tf - ZZGG) * Me.Bf * FyF * (Me.Tf - ZZGG) / 2 + _
                    Fyi(1) * (Zi(1) - ZZGG) + _
                    Fyi(2) * (Zi(2) - ZZGG) + _
                    Fyi(3) * (Zi(3) - ZZGG)
        ElseIf Fyi(0) + Fyi(1) > Fyi(2) + Fyi(3) Then
            'L'axe est dans les congés
            Dim ThetaMinus0#
            Dim ThetaMinusThetaPlus#
            Dim phiMinus0#
            Dim Nacier#
            ThetaMinus0 = 90
            ThetaMinusThetaPlus = 0
            Nacier = 0.42920367320510344 * Me.Rc ^ 2 + Me.Rc * Me.Tw
            Dim NurFyWR As Double
            ' Target share of the fillet zone's force on the flange side. With Fyi = 600, 200, 500
            ' and 0 this is (700 - 600)/400 = 0.25.
            NurFyWR = (Fyi(1) + Fyi(2) + Fyi(3) - Fyi(0)) / (2 * Fyi(1))
            Dim a As Integer
            Dim section_Dyn As Double
            ' Bisects the angle between 0 and 90 degrees ten times, keeping the half in which the
            ' share section_Dyn/Nacier crosses the target. The last interval is 90/1024, about
            ' 0.09 degrees wide. The last midpoint tried sets the axis at Tf + Rc*(1 - cos).
            For a = 1 To 10
                phiMinus0 = (ThetaMinus0 + ThetaMinusThetaPlus) / 2
                phiMinus0 = phiMinus0 * Math.PI / 180
                section_Dyn = Me.Rc ^ 2 * _
                    (2 - phiMinus0 + Math.Cos(phiMinus0) * (Math.Sin(phiMinus0) - 2)) + _
                    Me.Tw * Me.Rc * (1 - Math.Cos(phiMinus0))
                If section_Dyn / Nacier > NurFyWR Then
                    ThetaMinus0 = (ThetaMinus0 + ThetaMinusThetaPlus) / 2
                Else
                    ThetaMinusThetaPlus = (ThetaMinus0 + ThetaMinusThetaPlus) / 2
                End If
            Next
            'Zacier = Tf + Rc(1-Cos(PhiMinus0))
            ZZGG = Me.Tf + Me.Rc * (1 - Math.Cos(phiMinus0))
            Mply = Fyi(0) * (ZZGG - Zi(0)) + (section_Dyn) * FyW * Me.Rc * (1 - Math.Cos(phiMinus0)) / 2 + (Nacier - section_Dyn) * FyW * Me.Rc * Math.Cos(phiMinus0) / 2 + Fyi(2) * (Zi(2) - ZZGG) + Fyi(3) * (Zi(3) - ZZGG)
        ElseIf Fyi(0) + Fyi(1) + Fyi(2) > Fyi(3) Then
            'L'axe est dans l'âme
            ZZGG = Me.Tf + Me.Rc + (Fyi(2) + Fyi(3) - Fyi(0) - Fyi(1)) / (2 * Me.Tw * FyW)
            Mply = Fyi(0) * (ZZGG - Zi(0)) + _
                    Fyi(1) * (ZZGG - Zi(1)) + _
                    (ZZGG - Me.Tf - Me.Rc) * Me.Tw * FyW * (ZZGG - Me.Tf - Me.Rc) / 2 + _
                    (hMembrure - ZZGG) * Me.Tw * FyW * (hMembrure - ZZGG) / 2 + _
                    Fyi(3) * (Zi(3) - ZZGG)
        Else
            'L'axe est dans le plat
            Dim deltaYG#
            ' Here the axis lies in the plate. deltaYG is the fraction of tR on the flange side:
            ' with Fyi(3) = 1000 and the other three summing to 600 it is 0.2, so ZZGG lies 4 into
            ' a plate 20 thick.
            deltaYG = (Fyi(3) - Fyi(0) - Fyi(1) - Fyi(2)) / (2 * Fyi(3))
            ZZGG = hMembrure + deltaYG * tR
            Mply = Fyi(0) * (ZZGG - Zi(0)) + _
                    Fyi(1) * (ZZGG - Zi(1)) + _
                    Fyi(2) * (ZZGG - Zi(2)) + _
                    (ZZGG - hMembrure) * bR * FyR * (ZZGG - hMembrure) / 2 + _
                    (hMembrure + tR - ZZGG) * bR * FyR * (hMembrure + tR - ZZGG) / 2
        End If
        Return Mply * 10 ^ 6
    End Function

#End Region

    ''' <summary>
    ''' The same flange offset used as MaxDecoupeA_Ctreillis in the diameter limits. With DecoupeC =
    ''' 10, DecoupeA = 10, Tf = 15 and Rc = 20 it is max(25, 45) = 45.
    ''' </summary>
    Public ReadOnly Property ParametreDecoupeK() As Double
        Get
            Return Math.Max(Mod_Declarations.DecoupeC + Tf, _
                               Mod_Declarations.DecoupeA + Tf + Rc)
        End Get
    End Property

    ''' <summary>
    ''' Yield strength is read at Tf and at Tw, and the smaller of the two values governs.
    ''' </summary>
    Public Function LimiteFy(ByVal lNewBase As Boolean) As Double
        'Done 12/02/2009
        'Implémentation du calcul des limites d'élasticité
        Dim kF, kW As Double
        If lNewBase Then
            kF = Me.AcierNew.LimiteFy(Tf)
            kW = Me.AcierNew.LimiteFy(Tw)
        Else
            kF = Me.Acier.LimiteFy(Mod_Declarations.NormeAcier, Tf)
            kW = Me.Acier.LimiteFy(Mod_Declarations.NormeAcier, Tw)
        End If
        Return Math.Min(kF, kW)
    End Function

    ''' <summary>
    ''' Always uses the older Acier and NormeAcier, whatever the database mode.
    ''' </summary>
    Public Function LimiteFuOld() As Double
        'Done 12/02/2009
        'Implémentation du calcul des limites de rupture
        Dim kF, kW As Double
        kF = Me.Acier.LimiteFu(Mod_Declarations.NormeAcier, Tf)
        kW = Me.Acier.LimiteFu(Mod_Declarations.NormeAcier, Tw)
        Return Math.Min(kF, kW)
    End Function

    ''' <summary>
    ''' Same rule as LimiteFy, applied to ultimate strength.
    ''' </summary>
    Public Function LimiteFu(ByVal lNewBase As Boolean) As Double
        Dim kF, kW As Double
        If lNewBase Then
            kF = Me.AcierNew.LimiteFu(Tf)
            kW = Me.AcierNew.LimiteFu(Tw)
        Else
            kF = Me.Acier.LimiteFu(Mod_Declarations.NormeAcier, Tf)
            kW = Me.Acier.LimiteFu(Mod_Declarations.NormeAcier, Tw)
        End If
        Return Math.Min(kF, kW)
    End Function

    Public Function BetaWGorge(ByVal lNewBase As Boolean) As Double
        If lNewBase Then
            Return AcierNew.BetaWGorge
        Else
            Return Acier.BetaWGorge
        End If
    End Function

#Region "Caractéristiques du profil"

    Public ReadOnly Property AireCisaillementProfile() As Double
        Get
            ' Web over Ht - Tf, two Rc by Tf strips and the fillet term. Ht = 400, Tf = 15, Tw =
            ' 10 and Rc = 20 give 3850 + 600 + 343.4 = 4793.4.
            Dim Aire = (Me.Ht - Me.Tf) * Me.Tw + 2 * Me.Rc * Me.Tf + 0.8584073464102069 * Me.Rc ^ 2
            Return Aire
        End Get
    End Property

    Public ReadOnly Property AireProfile() As Double
        Get
            ' Web between the flanges, both flanges and the fillet term. The same values give 3700
            ' + 6000 + 343.4 = 10043.4.
            Dim Aire = (Me.Ht - 2 * Me.Tf) * Me.Tw + 0.8584073464102069 * Me.Rc ^ 2 + 2 * Me.Bf * Me.Tf
            Return Aire
        End Get
    End Property

    ''' <summary>
    ''' Five parts symmetric about mid-height, so the centroid is at z = 0 and each part adds its
    ''' own inertia plus A*z^2. The fillets at each flange are lumped into one part.
    ''' </summary>
    Public ReadOnly Property InertieYYProfile() As Double
        Get
            Dim NbEl = 5
            Dim Ai(NbEl - 1) As Double
            Dim Ici(NbEl - 1) As Double
            Dim InerZZ As Double = 0
            Dim Zi(NbEl - 1) As Double
            'On considère un axe central (z=0)
            '*****
            Ai(0) = Me.Bf * Me.Tf
            Zi(0) = (Me.Ht - Me.Tf) / 2
            Ici(0) = Me.Bf * Me.Tf ^ 3 / 12
            '*****
            Ai(1) = 0.8584073464102069 * Me.Rc ^ 2 / 2
            Zi(1) = Me.Ht / 2 - Me.Tf - 0.22336793894575213 * Me.Rc
            Ici(1) = 0.0151 * Me.Rc ^ 4
            '*****
            Ai(2) = (Me.Ht - 2 * Me.Tf) * Me.Tw
            Zi(2) = 0
            Ici(2) = (Me.Ht - 2 * Me.Tf) ^ 3 * Me.Tw / 12
            '*****
            Ai(3) = Ai(1)
            Zi(3) = -Zi(1)
            Ici(3) = Ici(1)
            Ai(4) = Ai(0)
            Zi(4) = -Zi(0)
            Ici(4) = Ici(0)

            For i As Integer = 0 To NbEl - 1
                InerZZ = InerZZ + (Ici(i) + Ai(i) * (Zi(i)) ^ 2)
            Next
            Return InerZZ
        End Get
    End Property

    Public ReadOnly Property ModuleElastiqueYYProfile() As Double
        Get
            ' Dividing by Ht/2, the distance to the outer flange face, gives the elastic modulus.
            Return Me.InertieYYProfile / (Me.Ht / 2)
        End Get
    End Property

    ''' <summary>
    ''' First moment of the upper half about mid-height, doubled: flange, fillet pair and half web,
    ''' each area times its lever arm. The fillet lever arm uses COEFZGCONGES.
    ''' </summary>
    Public ReadOnly Property ModulePlastiqueYYProfile() As Double
        Get
            'Calcul des modules plastiques du profil
            Dim Ai() As Double = {Me.Bf * Me.Tf, _
                               0.8584073464102069 * Me.Rc ^ 2 / 2, _
                                (Me.Ht / 2 - Me.Tf) * Me.Tw}
            Dim Zi() As Double = {Me.Ht / 2 - Me.Tf / 2, _
                                    Me.Ht / 2 - Me.Tf - Mod_Declarations.COEFZGCONGES * Me.Rc, _
                                    (Me.Ht / 2 - Me.Tf) / 2}
            Dim Sum1 As Double = 0
            For i As Integer = 0 To 2
                Sum1 = Sum1 + Ai(i) * Zi(i)
            Next
            Return 2 * Sum1
        End Get
    End Property

    Public ReadOnly Property MasseLineiqueProfile() As Double
        Get
            Return RHOACIER * Me.AireProfile
        End Get
    End Property

    ''' <summary>
    ''' Same five parts about the web axis y = 0. The flanges add Bf^3*Tf/12, the web adds (Ht -
    ''' 2*Tf)*Tw^3/12, and each fillet group sits at plus or minus (Tw/2 + its offset times Rc).
    ''' </summary>
    Public Function InertieZZProfile() As Double
        Dim NbEl = 5
        Dim Ai(NbEl - 1) As Double
        Dim Ici(NbEl - 1) As Double
        Dim InerZZ As Double = 0
        Dim Zi(NbEl - 1) As Double
        'On considère un axe central (y=0)
        '*****
        Ai(0) = Me.Bf * Me.Tf
        Zi(0) = 0
        Ici(0) = Me.Bf ^ 3 * Me.Tf / 12
        '*****
        Ai(1) = 0.8584073464102069 * Me.Rc ^ 2 / 2
        Zi(1) = Me.Tw / 2 + 0.22336793894575213 * Me.Rc
        Ici(1) = 0.0151 * Me.Rc ^ 4
        '*****
        Ai(2) = (Me.Ht - 2 * Me.Tf) * Me.Tw
        Zi(2) = 0
        Ici(2) = (Me.Ht - 2 * Me.Tf) * Me.Tw ^ 3 / 12
        Ai(3) = Ai(1)
        Zi(3) = -Zi(1)
        Ici(3) = Ici(1)
        Ai(4) = Ai(0)
        Zi(4) = -Zi(0)
        Ici(4) = Ici(0)

        For i As Integer = 0 To NbEl - 1
            InerZZ = InerZZ + (Ici(i) + Ai(i) * (Zi(i)) ^ 2)
        Next
        Return InerZZ
    End Function

    Public ReadOnly Property ModuleElastiqueZZProfile() As Double
        Get
            Return InertieZZProfile() / (Me.Bf / 2)
        End Get
    End Property

    Public ReadOnly Property RayonGirationZZProfile() As Double
        Get
            Return Math.Sqrt(InertieZZProfile() / AireProfile())
        End Get
    End Property

    ''' <summary>
    ''' Quarter-section first moments about the web axis, doubled: half of each flange at Bf/4, a
    ''' fillet pair, and a quarter of the web area at Tw/4.
    ''' </summary>
    Public ReadOnly Property ModulePlastiqueZZProfile() As Double
        Get
            'Calcul des modules plastiques du profil
            Dim Ai() As Double = {2 * Me.Bf * Me.Tf / 2, _
                               0.8584073464102069 * Me.Rc ^ 2 / 2, _
                                (Me.Ht / 2 - Me.Tf) * Me.Tw / 2}
            Dim Zi() As Double = {Me.Bf / 4, _
                                  Me.Tw / 2 + Mod_Declarations.COEFZGCONGES * Me.Rc, _
                                   Me.Tw / 4}
            Dim Sum1 As Double = 0
            For i As Integer = 0 To 2
                Sum1 = Sum1 + Ai(i) * Zi(i)
            Next
            Return 2 * Sum1
        End Get
    End Property

    Public ReadOnly Property InertieTorsionProfile() As Double
        Get
            Dim dc As Double
            Dim IT As Double
            'Formule Guide AISC 1-99 page 6-116
            dc = ((Me.Rc + Me.Tw / 2) ^ 2 + (Me.Rc + Me.Tf) ^ 2 - Me.Rc ^ 2) / (2 * Me.Rc + Me.Tf)
            ' Torsion constant built from thin plates, with the flange length reduced by 0.63*Tf,
            ' plus a junction term that grows with dc, the fillet-region size computed above. It
            ' needs Tf and 2*Rc + Tf to be nonzero.
            IT = 2 * (Me.Bf - 0.63 * Me.Tf) * Me.Tf ^ 3 / 3 + _
                   (Me.Ht - 2 * Me.Tf) * Me.Tw ^ 3 / 3 + _
                   2 * (Me.Tw / Me.Tf) * (0.145 + 0.1 * Me.Rc / Me.Tf) * dc ^ 4
            Return IT
        End Get
    End Property

    Public Function RayonGirationY() As Double
        Return Math.Sqrt(InertieYYProfile() / AireProfile())
    End Function

#End Region

    ''' <summary>
    ''' Picks a steel for the section from the binary steel base. ExtraireAciersCompatibles lists
    ''' every compatible grade, quality and reduction curve; the scan looks first for GRADEDEFAULT
    ''' and otherwise takes the first entry; with lImposedGrade it looks for MyGrade only. On
    ''' success AcierNew receives the names, EpMax, iBase, iStandart, iTabStandart and the
    ''' thickness ranges of that curve. If nothing is found, AcierNew is left as it was.
    ''' </summary>
    Public Sub AssocieAcierCompatible(ByVal FileSteels As String, _
                                      ByVal FileProfiles As String, _
                                      ByVal lImposedGrade As Boolean, _
                                      ByVal MyGrade As String, _
                                      ByRef lTrouve As Boolean)
        'Done - 06/03/2015
        'Procédure pour associer un acier compatible au profil

        'Recherche pour affecter une nuance acier au profil.
        '--- 1) --- Extraire la liste des couples Grade, Reduction compatibles
        '--- 2) - On recherche d'abord la nuance par défaut
        '--- 3) - Si on n'en trouve pas, on prend la première nuance compatible
        '--- 4) - On affecte la section à la nuance trouvée.

        Dim ListAciers As List(Of strucAcierLocal) = New List(Of strucAcierLocal)

        'Recherche des Grades acier compatibles avec le profil
        Dim MySteels As strucBaseAciers
        ExtraireAciersCompatibles(FileSteels, FileProfiles, ListAciers, MySteels)

        'On teste d'abord la nuance imposée, sinon la nuance par défaut
        Dim iAcier As Integer
        AnalyseAciersListe(ListAciers, True, If(lImposedGrade, MyGrade, GRADEDEFAULT), lTrouve, iAcier)

        'On recherche un profil sur TOUTE la base des nuances d'acier (pas de nuance imposée)
        If Not lTrouve And Not lImposedGrade Then
            AnalyseAciersListe(ListAciers, False, "", lTrouve, iAcier)
        End If

        'On récupère les données
        If lTrouve Then

            'On associe la section à la nuance d'acier trouvée.
            AcierNew.Nuance = ListAciers(iAcier).Nuance
            AcierNew.Qualite = ListAciers(iAcier).Qualite
            AcierNew.Reduction = ListAciers(iAcier).Reduc
            AcierNew.EpMax = MySteels.Grades(ListAciers(iAcier).Nuance). _
                                            Qualites(ListAciers(iAcier).Qualite). _
                                            ReductionCurv(ListAciers(iAcier).Reduc). _
                                            EpMax
            'Création le 17/03/2017
            AcierNew.iBase = MySteels.Grades(ListAciers(iAcier).Nuance). _
                                            Qualites(ListAciers(iAcier).Qualite). _
                                            ReductionCurv(ListAciers(iAcier).Reduc). _
                                            iBase
            'Ajout le 07/02/2015
            AcierNew.iStandart = MySteels.Grades(ListAciers(iAcier).Nuance). _
                Qualites(ListAciers(iAcier).Qualite). _
                ReductionCurv(ListAciers(iAcier).Reduc). _
                StIndex
            'On récupère les données
            Dim pp As Short = MySteels.IndexStd.IndexOf(MySteels.Grades(AcierNew.Nuance). _
                                                            Qualites(AcierNew.Qualite). _
                                                            ReductionCurv(AcierNew.Reduction). _
                                                            StIndex)
            ' iTabStandart is the position of the curve's standard index within IndexStd, which is
            ' the position EstDispoSuivantNorm reads in iStandard. IndexOf gives -1 when the index
            ' is absent.
            AcierNew.iTabStandart = pp
            If pp > -1 Then AcierNew.NormeProduit = MySteels.NormeStd(pp)

            'Construction des Plages Acier associées
            AcierNew.Plages.Clear()
            ' Plages is cleared and refilled so it holds exactly the ranges of the chosen curve;
            ' EstDansLaCourbeDeReduction reads its first entry.
            For i As Integer = 0 To MySteels.Grades(ListAciers(iAcier).Nuance). _
                                            Qualites(ListAciers(iAcier).Qualite). _
                                            ReductionCurv(ListAciers(iAcier).Reduc).Plages.Count - 1

                AcierNew.Plages.Add(MySteels.Grades(ListAciers(iAcier).Nuance). _
                                         Qualites(ListAciers(iAcier).Qualite). _
                                         ReductionCurv(ListAciers(iAcier).Reduc).Plages(i))
            Next

        End If
    End Sub

    ''' <summary>
    ''' One candidate steel. lAvailable records whether the steel is offered for the current
    ''' standard, and drives the filter in ExtraireAciersCompatibles.
    ''' </summary>
    Public Structure strucAcierLocal
        Dim Nuance As String
        Dim Qualite As String
        Dim Reduc As String
        Dim lAvailable As Boolean
    End Structure

    ''' <summary>
    ''' Linear scan from index 0. With a grade imposed it compares trimmed, upper-cased names;
    ''' otherwise the first entry matches. An empty list leaves iAcier at -1. A list with no match
    ''' leaves iAcier on the last entry with lTrouve False, so callers must test lTrouve before
    ''' indexing.
    ''' </summary>
    Private Sub AnalyseAciersListe(ByVal MySteels As List(Of strucAcierLocal), _
                             ByVal lImposedGrade As Boolean, _
                             ByVal MyGrade As String, _
                             ByRef lTrouve As Boolean, _
                             ByRef iAcier As Integer)

        'Objectif : Rechercher un acier pour associer à la section considérée
        '   - Si une nuance est imposée, on recherche la première entrée de cette nuance
        '   - Sinon, on prend la première entrée de la liste

        iAcier = -1
        lTrouve = False
        While Not lTrouve And iAcier < MySteels.Count - 1
            iAcier = iAcier + 1
            If lImposedGrade Then
                lTrouve = MySteels(iAcier).Nuance.Trim.ToUpper = MyGrade.ToUpper.Trim
            Else
                lTrouve = True
            End If
        End While

    End Sub

    ''' <summary>
    ''' The list is passed ByVal, but it is a reference type, so Clear and Add change the caller's
    ''' list. SteelBase comes back through ByRef.
    ''' </summary>
    Private Sub ExtraireAciersCompatibles(ByVal FileSteels As String, _
                                          ByVal FileProfiles As String, _
                                          ByVal MySteels As List(Of strucAcierLocal), _
                                          ByRef SteelBase As strucBaseAciers)

        'Etablie le 15/01/2011
        'Objectif - Remplir la liste des aciers correspondant à une section hors norme
        'pour une section donnée

        'Variables utilisées
        Dim tsw#
        Dim TabCorresp As Dictionary(Of Short, Short)
        Dim ListAcVides As List(Of strucAcierLocal) = New List(Of strucAcierLocal)
        Dim nbSteels As Integer = 0

        '********************
        'Chargement de la BASEC
        '********************
        InitialiseBaseAciers(FileSteels, 10, SteelBase)
        ' Compatibility is judged at the thicker of flange and web.
        tsw = Math.Max(Tf, Tw)

        'Tableau permet le passage de l'indice standard de la classe vers l'indice standard du tableau
        GetTabCorrespondanceIndiceStandart(FileProfiles, TabCorresp)

        'PROCEDURE  - 04/12/2013
        '*****
        ' - On teste d'abord que les aciers sont disponibles
        '   Encore compatible avec la norme en cours - si norme nulle, pas de test de disponibilité
        ' - on teste compatibilité
        '******************************************************
        'Pour tout Grade, Qualite, Reduction, faire
        '   - Création de la liste des aciers compatibles
        'Fin
        '   - Recherche du nombre d'aciers dispo hors norme
        'Si on n'a pas de choix, tous les aciers de la liste sont conservés, sinon,
        '     on conserve seulement les aciers disponibles hors normes s'ils existent
        MySteels.Clear()
        ListAcVides.Clear()
        'Construction de la liste des aciers compatibles ----------------------------
        Dim MyAcier As strucAcierLocal
        ' Every grade, quality and reduction curve is tested. Compatible ones go into ListAcVides,
        ' and nbSteels counts how many of them are also available. MyAcier is a structure, so each
        ' Add stores a copy and later edits of the variable do not change entries already added.
        For Each Mygd In SteelBase.Grades
            For Each MyQu In Mygd.Value.Qualites
                For Each myRed In MyQu.Value.ReductionCurv
                    Dim lAvailable As Boolean
                    Dim lSteelCompat As Boolean = _
                        SteelIsToCompatibleToProfile(tsw, _
                                                    iStandard, _
                                                    SteelBase, _
                                                    TabCorresp, _
                                                    Mygd.Key, _
                                                    MyQu.Key, _
                                                    myRed.Key, _
                                                    OptionsDataBase.ChoiceSteel, _
                                                    lAvailable)
                    If lSteelCompat Then
                        'Ici , ajout de l'acier dans la liste
                        MyAcier.Nuance = Mygd.Key
                        MyAcier.Qualite = MyQu.Key
                        MyAcier.Reduc = myRed.Key
                        MyAcier.lAvailable = lAvailable
                        ListAcVides.Add(MyAcier)
                        If lAvailable Then nbSteels = nbSteels + 1
                    End If
                Next
            Next
        Next
        'Choix des aciers - Une nuance ou aucun acier disponible --> tous Ok
        'Plusieurs aciers compatibles possibles
        For i As Integer = 0 To ListAcVides.Count - 1
            ' With BaseIfNoStandardSteel, unavailable steels are kept only when none are
            ' available; any other choice keeps every compatible steel. Three compatible steels
            ' with one available keep only that one; with none available, all three stay.
            Dim lSteelValid As Boolean
            If Not ListAcVides(i).lAvailable Then
                If OptionsDataBase.ChoiceSteel = EnuChoiceAcier.BaseIfNoStandardSteel Then
                    lSteelValid = (nbSteels = 0)
                Else
                    lSteelValid = True
                End If
            Else
                lSteelValid = True
            End If
            If lSteelValid Then MySteels.Add(ListAcVides(i))
        Next
    End Sub

    ''' <summary>
    ''' No grade imposed: the default grade if compatible, otherwise the first compatible steel.
    ''' </summary>
    Public Sub AssocieAcierCompatible(ByVal FileSteels As String, ByVal FileProfiles As String, ByRef lTrouve As Boolean)
        AssocieAcierCompatible(FileSteels, FileProfiles, False, "", lTrouve)
    End Sub

End Class
