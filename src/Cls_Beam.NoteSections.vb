Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Drawing.Drawing2D
Imports LorlaZo.Mod_Enumeration
Imports System.Windows.Forms
Imports System.Drawing
Imports LorlaZo.Mod_NoteDeCalcul
Imports LorlaZo.Mod_RC
Imports LorlaZo.FrmPrincipale.mdlCourbe
Imports LorlaZo.Mod_Declarations
Imports LorlaZo.Mod_Constantes
Imports LorlaZo.Mod_Enu_EC2
Partial Public Class Cls_Beam

    ''' <summary>
    ''' Draws the section labels of a curved beam, where xSec values are used as angles in radians:
    ''' each section's labels, frame and arrow sit on a radius inside the arc at that angle, and
    ''' only sections with angles between AlphaO and AlphaE are drawn.
    ''' </summary>
    Private Sub DrawNDC_SectionsCalculPoutreCourbe(ByVal MyGr As Graphics, ByRef MyParAff As strAffichage, ByVal MyPen As Pen, ByVal MyPenCotation As Pen, ByVal MyPenDot As Pen, ByVal MyFont As Font,
ByVal dRef As Double, ByVal iOuvD As Integer, ByVal iOuvF As Integer, ByVal AlphaO As Double, ByVal AlphaE As Double)

        Dim Alpha As Double
        Dim ha, hb As Double
        Dim HCota As Double
        Dim i As Integer
        Dim sTex(2) As String
        Dim YP, XP, HT, WT, WTMax, YR, YR2, ht0, WP, SinAlpha As Double
        Dim XR, XR2 As Double
        Dim xsc, cosAlpha, XV, WX, YV As Double
        Dim hr As Double = RayCourbe - HMembInfOri - dRef * 10.0#
        Dim x, y, hh As Double
        Dim indice, NP, iVertical As Integer
        Dim Offset As Double
        Dim lg0, DebP As Double
        Dim TypeP, nom, unit As String

        DebP = 0.0#
        NP = 0

        ' Half of this angle is added to xSec, so s is the arc length measured from the angle
        ' -Alpha/2.
        Alpha = AnglePoutreCourbe
        iVertical = 0

        ' Widest expected label, estimated from the last section's number and position; it is
        ' compared with the smallest spacing to decide on staggering.
        WTMax = Math.Max(MyGr.MeasureString(BlocNDC!SECTIONNO & " " & nSec, MyFont).Width,
        MyGr.MeasureString("x = " & GetStringNoUnit(xSec(nSec - 1), Enu_TypeVariable.Dimension), MyFont).Width)

        ' Smallest gap between consecutive sections; indexing xSec(1) means nSec must be at least
        ' 2.
        ha = Me.xSec(1) - xSec(0)
        For i = 1 To Me.nSec - 2

            ha = min(ha, xSec(i + 1) - xSec(i))
        Next i
        ' Turns the smallest angle gap into an arc length at radius hr, then into drawing units
        ' with a 1.1 margin, e.g. arc length 0.5 with CRed 100 gives about 45.5; if the widest
        ' label is 60, labels are staggered.
        hb = MyParAff.CRed * ha * hr / 1.1F
        If hb < WTMax Then iVertical = 1

        ' The title sits at the start angle AlphaO, 10 dRef inside the arc, before the radius
        ' moves to 12 dRef for the section labels.
        YP = hr * Math.Sin(AlphaO)
        XP = hr * Math.Cos(AlphaO)
        AddTexteVertical(MyGr, Brushes.Black, BlocNDC!SECTIONS.ToUpper, MyFont, XP, -YP, MyParAff,
                   HorizontalAlignment.Left, Mod_OutilsGraph.VerticalAlignement.Bottom)

        hr = RayCourbe - HMembInfOri - dRef * 12.0#
        ' Height of one text line converted back to model units; it spaces the three label lines
        ' away from the arrow tip.
        HCota = MyGr.MeasureString("X", MyFont).Height / MyParAff.CRed
        For i = 0 To nSec - 1
            If (xSec(i)) >= AlphaO And (xSec(i)) <= AlphaE Then

                sTex(0) = BlocNDC!SECTIONNO & " " & i + 1
                ' Converts the angle into an arc length, e.g. xSec = 0.1 and Alpha = 0.4 give s =
                ' 0.3 × RayCourbe.
                sTex(1) = "s = " & GetStringNoUnit((xSec(i) + Alpha / 2) * RayCourbe, Enu_TypeVariable.Dimension)
                Select Case tSec(i)
                    Case Enu_TypeSection.Autre
                        sTex(2) = ""
                    Case Enu_TypeSection.Culee
                        sTex(2) = BlocNDC!END
                    Case Enu_TypeSection.Montant
                        sTex(2) = BlocNDC!POST
                    Case Enu_TypeSection.Ouverture
                        sTex(2) = BlocNDC!CELL
                End Select

                xsc = Math.Cos(xSec(i))
                SinAlpha = Math.Sin(xSec(i))
                YP = hr * SinAlpha
                XP = hr * xsc

                WT = 0.0#
                For indice = 0 To 2

                    WT = Math.Max(WT, MyGr.MeasureString(sTex(indice), MyFont).Width)
                    'Est ou non vertical
                    XR = XP - (indice + 4.0# * NP) * dRef - HCota
                    ' Each of the three lines steps inward by dRef, and by another 4 dRef on
                    ' staggered sections, so labels of alternating sections do not overlap.
                    AddTexteVertical(MyGr, Brushes.Black, sTex(indice), MyFont, XR, -YP, MyParAff,
                        HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Bottom)

                Next indice
                ' Half-width of the frame, from the widest of the three lines just measured.
                WP = WT / 2.0# / MyParAff.CRed

                'Plot line =Section ref
                YR = YP - WP
                ' The frame is drawn with edges parallel to the X and Y axes rather than turned
                ' with the section angle; it is 3 dRef deep and shifted by DebP on staggered
                ' sections.
                YR2 = YP + WP
                XR = XP - DebP
                XR2 = XR
                AddLigne(MyGr, MyPen, XR, -YR, XR2, -YR2, MyParAff)

                YR = YP - WP
                YR2 = YP - WP
                XR = XP - DebP
                XR2 = XR - 3.0# * dRef
                AddLigne(MyGr, MyPen, XR, -YR, XR2, -YR2, MyParAff)

                YR = YP + WP
                YR2 = YP + WP
                AddLigne(MyGr, MyPen, XR, -YR, XR2, -YR2, MyParAff)

                YR = YP - WP
                YR2 = YP + WP
                XR = XP - DebP - 3.0# * dRef
                XR2 = XR
                AddLigne(MyGr, MyPen, XR, -YR, XR2, -YR2, MyParAff)

                ' Arrow tip lies dRef outside the label radius, pointing from the label toward the
                ' beam.
                YR2 = (hr + dRef) * SinAlpha
                XR2 = (hr + dRef) * xsc

                AddFleche(MyGr, MyPenCotation, XP, -YP, XR2, -YR2, MyParAff, False, True)


                ' A staggered frame is pushed inward, so a leader line links it back to the label
                ' radius.
                If NP > 0 Then

                    XR = XP - DebP
                    AddLigne(MyGr, MyPenCotation, XR, -YP, XP, -YP, MyParAff)

                End If

                ' Toggles NP between 0 and 1 for each drawn section when staggering is on, and
                ' keeps it at 0 otherwise; sections outside the range do not toggle it.
                NP = (1 - NP) * iVertical
                ' DebP follows NP for the next section: 0, 4 dRef, 0, and so on.
                DebP = CDbl(4.0 * NP) * dRef
            End If

        Next i

    End Sub

    ''' <summary>
    ''' Same layout for a straight beam: the first coordinate is the depth of the label column, and
    ''' the position along the beam is passed negated as the second coordinate; only sections with
    ''' xSec between xO and xE are drawn.
    ''' </summary>
    Private Sub DrawNdC_SectionsCalcul(ByVal MyGr As Graphics, ByRef MyParAff As strAffichage, ByVal MyPen As Pen, ByVal MyPenCotation As Pen, ByVal MyPenDot As Pen, ByVal MyFont As Font,
ByVal hPoutre As Double, ByVal dRef As Double, ByVal xO As Double, ByVal xE As Double)

        Dim ha, hb As Double
        Dim HCota As Double
        Dim i As Integer
        Dim sTex(2) As String
        Dim YR, YR2, YP, XP, HT, WT, WTMax, ht0, WP As Double
        Dim xsc, YV As Double
        Dim hr As Double = -dRef * 10.0#
        Dim indice, NP, iVertical As Integer
        Dim Offset As Double
        Dim lg0, DebP As Double
        Dim TypeP, nom, unit As String

        Dim DebA() As Double

        DebP = 0.0#
        NP = 0

        ReDim DebA(2)


        iVertical = 0

        WTMax = Math.Max(MyGr.MeasureString(BlocNDC!SECTIONNO & " " & nSec, MyFont).Width,
        MyGr.MeasureString("x = " & GetStringNoUnit(xSec(nSec - 1), Enu_TypeVariable.Dimension), MyFont).Width)

        ' As in the curved case, at least two sections are needed; the smallest gap decides
        ' staggering.
        ha = xSec(1) - xSec(0)
        For i = 1 To Me.nSec - 2

            ha = min(ha, xSec(i + 1) - xSec(i))
        Next i
        hb = MyParAff.CRed * ha / 1.1F
        If hb < WTMax Then iVertical = 1
        ' Title at -10 dRef, aligned with the start position xO.
        AddTexteVertical(MyGr, Brushes.Black, BlocNDC!SECTIONS.ToUpper, MyFont, hr, -xO, MyParAff,
                   HorizontalAlignment.Left, Mod_OutilsGraph.VerticalAlignement.Bottom)

        hr = -12.0# * dRef
        HCota = MyGr.MeasureString("X", MyFont).Height / MyParAff.CRed
        For i = 0 To Me.nSec - 1
            If (xSec(i)) >= xO And (xSec(i)) <= xE Then

                sTex(0) = BlocNDC!SECTIONNO & " " & i + 1
                sTex(1) = "x = " & GetStringNoUnit((xSec(i)), Enu_TypeVariable.Dimension)
                Select Case tSec(i)
                    Case Enu_TypeSection.Autre
                        sTex(2) = ""
                    Case Enu_TypeSection.Culee
                        sTex(2) = BlocNDC!END
                    Case Enu_TypeSection.Montant
                        sTex(2) = BlocNDC!POST
                    Case Enu_TypeSection.Ouverture
                        sTex(2) = BlocNDC!CELL
                End Select

                WT = 0.0#
                For indice = 0 To 2

                    ' Lines step by dRef, and by another 3 dRef on staggered sections.
                    WT = Math.Max(WT, MyGr.MeasureString(sTex(indice), MyFont).Width)

                    'Est ou non vertical
                    AddTexteVertical(MyGr, Brushes.Black, sTex(indice), MyFont, hr - (indice + 3 * NP) * dRef, -xSec(i),
                        MyParAff, HorizontalAlignment.Center, Mod_OutilsGraph.VerticalAlignement.Bottom)

                Next indice
                WP = WT / 2.0# / MyParAff.CRed

                ' The frame runs from HCota above the label radius to 2 dRef below it and is
                ' shifted by DebP.
                AddLigne(MyGr, MyPen, hr + HCota - DebP, WP - xSec(i), hr + HCota - DebP, -WP - xSec(i), MyParAff)

                AddLigne(MyGr, MyPen, hr - 2.0# * dRef - DebP, WP - xSec(i), hr - 2.0# * dRef - DebP, -WP - xSec(i), MyParAff)
                AddLigne(MyGr, MyPen, hr + HCota - DebP, -WP - xSec(i), hr - 2.0# * dRef - DebP, -WP - xSec(i), MyParAff)
                AddLigne(MyGr, MyPen, hr + HCota - DebP, WP - xSec(i), hr - 2.0# * dRef - DebP, WP - xSec(i), MyParAff)

                ' The arrow starts at the frame edge, so on staggered sections it also spans the 3
                ' dRef offset and no separate leader line is needed.
                AddFleche(MyGr, MyPenCotation, hr + HCota - DebP, -xSec(i), hr + HCota + dRef, -xSec(i), MyParAff, False, True)



                ' Same alternation as the curved case, with a 3 dRef step.
                NP = (1 - NP) * iVertical
                DebP = CDbl(3 * NP) * dRef
            End If

        Next i

    End Sub


End Class
