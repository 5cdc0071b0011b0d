Option Strict On
Option Explicit On
Imports System.Drawing.Drawing2D, System.Windows.Forms

Public Class Cls_Bac

#Region "Declarations"
    ''' <summary>
    ''' RATIOB1R and RATIOB2R are fractions of the gap e - b2 used by PrepareContourDalleBacRaidi:
    ''' RATIOB1R sizes b2E and RATIOB2R sizes b1E, so e = 0.15 and b2 = 0.05 give a gap of 0.1, b2E
    ''' = 0.02 and b1E = 0.025.
    ''' </summary>
    Private Const RATIOB1R As Double = 0.2
    Private Const RATIOB2R As Double = 0.25

'DECLARATIONS DES CONSTANTES ET VARIABLES

    Public Enum Enu_SensPorteur
        Perpendiculaire
        Longitudinal
    End Enum

    ''' <summary>
    ''' Selects which dimension DrawStyle draws with the red pen and brush; every other dimension is
    ''' drawn in blue, and hpg is drawn only when the deck has a stiffener.
    ''' </summary>
    Public Enum Enu_VariablesBac
        Aucune
        b1
        b2
        h
        hpg
        e
    End Enum

    ''' <summary>
    ''' Label that DrawStyle writes as a title when lTitre is set, and that TransfertFrom compares.
    ''' </summary>
    Public Etiquette As String
    ''' <summary>
    ''' b1 is the rib width at y = 0 and b2 its width at y = h, both centred in each pitch e of the
    ''' drawn profile.
    ''' </summary>
    Public b1 As Double
    Public b2 As Double
    Public e As Double
    Public h As Double
    ''' <summary>
    ''' Extra height added on top of h. Above 0.001 it makes the deck stiffened, so drawing switches
    ''' to the eight-point-per-rib contour that peaks at Hauteur_Hpg.
    ''' </summary>
    Public hrs As Double
    Public SensPorteur As Enu_SensPorteur = Enu_SensPorteur.Perpendiculaire
    Public lBase As Boolean = False
    ''' <summary>
    ''' No constructor sets t, so it keeps this default unless DefinirBac or a transfer method
    ''' changes it; SurfDeveloppee scales linearly with it.
    ''' </summary>
    Public t As Double = 0.001
    Public fy As Double = 350
    Public M As Double = 0
    Public lBacPreperce As Boolean = False
    Public lBacContinuSurApp As Boolean = False
    ''' <summary>
    ''' TransfertBac copies this flag, but TransfertFrom neither compares nor copies it.
    ''' </summary>
    Public lCustom As Boolean = False
#End Region

#Region "Fonctions"
#Region "New"
    ''' <summary>
    ''' Default geometry passes DimensionsOK, since e = 0.15 is at least b1 + 0.0001 = 0.0801, and
    ''' hrs = 0 leaves the deck without a stiffener.
    ''' </summary>
    Public Sub New()
        b1 = 0.08
        b2 = 0.05
        e = 0.15
        h = 0.05
        hrs = 0
    End Sub

    ''' <summary>
    ''' The arguments come in the order h then e; t, fy and M keep their field defaults.
    ''' </summary>
    Public Sub New(ByVal Etiquette As String, ByVal b1 As Double, ByVal b2 As Double, ByVal h As Double, ByVal e As Double)
        Me.Etiquette = Etiquette
        Me.b1 = b1
        Me.b2 = b2
        Me.h = h
        Me.e = e
        hrs = 0
    End Sub

    Public Sub New(ByVal Etiquette As String, ByVal b1 As Double, ByVal b2 As Double, ByVal h As Double, ByVal e As Double, ByVal M As Double, ByVal fy As Double, ByVal lCustom As Boolean)
        Me.Etiquette = Etiquette
        Me.b1 = b1
        Me.b2 = b2
        Me.h = h
        Me.e = e
        Me.M = M
        Me.fy = fy
        Me.lCustom = lCustom
        hrs = 0
    End Sub
#End Region

#Region "DrawStyle"
    ''' <summary>
    ''' Works in model units with x along the deck from the left edge of the first rib and y upward
    ''' from the rib base. Extents are computed first and handed with the pixel box to
    ''' ParametresAffichage, and every later drawing call takes the same ParAff. So the extents must
    ''' be final before the contour, arrows, title and flange are drawn.
    ''' </summary>
    Public Sub DrawStyle(ByRef myGr As Graphics, ByVal sWi As Single, ByVal sHi As Single, ByVal xLeft As Single, ByVal yTop As Single, ByVal EpDalle As Double, ByRef VariableBac As Enu_VariablesBac, ByVal nbOndes As Integer, ByVal lCotation As Boolean, ByVal lCotEpTot As Boolean, ByVal lTitre As Boolean, ByRef ParAff As strAffichage, ByVal lMemb As Boolean, ByVal tfSup As Double, ByVal hMax As Double)
        Dim couleurCotes = Color.Blue
        Dim couleurVariable = Color.Red
        Dim InitDalle As New PointF(xLeft, yTop)
        Dim FinDalle As New PointF(xLeft + sWi, yTop + sWi)
        Dim DegGradDalle As New LinearGradientBrush(InitDalle, FinDalle, Color.LightGray, Color.DarkGray)
        Dim BrushCotes As New SolidBrush(couleurCotes)
        Dim BrushVariable As New SolidBrush(couleurVariable)
        Dim PenCotes As New Pen(couleurCotes)
        Dim PenVariable As New Pen(couleurVariable)
        Dim xPts As Single() = Nothing, yPts As Single() = Nothing
        Dim ii As Integer
        Dim lRaid As Boolean
        Dim NbPts As Integer
        Dim eFleche, eTexte, xMaxDessin, yMaxDessin, xMinDessin, yMinDessin As Double
        lRaid = HasRaidisseurSup
        ' Arrow offset is the smaller of a fifth of the slab thickness and half the rib height;
        ' EpDalle = 0.12 and h = 0.05 give eFleche = 0.024 and eTexte = 0.0048.
        eFleche = Math.Min(EpDalle / 5, h / 2)
        eTexte = eFleche / 5

        xMinDessin = 0
        xMaxDessin = nbOndes * e
        If lMemb Then
            yMinDessin = -tfSup
        Else
            yMinDessin = 0
        End If
        ' The b1 and e arrows sit at y = -eFleche with their text below them, so twice that offset
        ' is reserved under the drawing.
        If lCotation Then yMinDessin = yMinDessin - 2 * eFleche
        ' The total-thickness arrow is placed eFleche right of the deck end, so the right extent
        ' grows to make room for it.
        If lCotation And lCotEpTot Then xMaxDessin = xMaxDessin + 2 * eFleche

        yMaxDessin = Math.Max(EpDalle, hMax)
        If lTitre Then
            ' Keeps room for the title, which is drawn at 1.1 EpDalle and aligned on its bottom.
            yMaxDessin = yMaxDessin + 2 * EpDalle / 10
        End If

        ParametresAffichage(ParAff, xMinDessin, yMinDessin, xMaxDessin - xMinDessin, yMaxDessin - yMinDessin, sWi, sHi, xLeft, yTop)
        If lRaid Then
            PrepareContourDalleBacRaidi(nbOndes, EpDalle, xPts, yPts, NbPts)
        Else
            PrepareContourDalleBacSimple(nbOndes, EpDalle, xPts, yPts, NbPts)
        End If
        ' The contour arrays form a closed polygon: the deck profile, then the right side, the
        ' slab top and back to the start.
        RemplirZone(myGr, DegGradDalle, xPts, yPts, NbPts, ParAff, False)
        ' Outlines only the profile segments, stopping at the point (nbOndes*e, h or hpg); the
        ' slab's vertical sides are not stroked, and its top edge is drawn on the next line.
        For ii = 0 To NbPts - 4
            AddLigne(myGr, xPts(ii), yPts(ii), xPts(ii + 1), yPts(ii + 1), ParAff)
        Next
        AddLigne(myGr, 0, EpDalle, nbOndes * e, EpDalle, ParAff)

        If lCotation Then
            Dim MyFontPetit As New Font("Arial", 8)
            '------------------------------
            'Cotes "b1"
            If VariableBac = Enu_VariablesBac.b1 Then
                ' The b1 and b2 arrows are centred at 3e/2, the middle of the second rib.
                AddFleche(myGr, PenVariable, 3 * e / 2 - b1 / 2, -eFleche, 3 * e / 2 + b1 / 2, -eFleche, ParAff, True, True)
                AddTexte(myGr, BrushVariable, "b1", MyFontNormal, 3 * e / 2, -eFleche - eTexte, ParAff, HorizontalAlignment.Center, VerticalAlignement.Top)
            Else
                AddFleche(myGr, PenCotes, 3 * e / 2 - b1 / 2, -eFleche, 3 * e / 2 + b1 / 2, -eFleche, ParAff, True, True)
                AddTexte(myGr, BrushCotes, "b1", MyFontNormal, 3 * e / 2, -eFleche - eTexte, ParAff, HorizontalAlignment.Center, VerticalAlignement.Top)
            End If
            'Cotes "b2"
            If VariableBac = Enu_VariablesBac.b2 Then
                AddFleche(myGr, PenVariable, 3 * e / 2 - b2 / 2, h + eFleche, 3 * e / 2 + b2 / 2, h + eFleche, ParAff, True, True)
                AddTexte(myGr, BrushVariable, "b2", MyFontNormal, 3 * e / 2, h + eFleche + eTexte, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
            Else
                AddFleche(myGr, PenCotes, 3 * e / 2 - b2 / 2, h + eFleche, 3 * e / 2 + b2 / 2, h + eFleche, ParAff, True, True)
                AddTexte(myGr, BrushCotes, "b2", MyFontNormal, 3 * e / 2, h + eFleche + eTexte, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
            End If
            'Cote "h"
            If VariableBac = Enu_VariablesBac.h Then
                ' The h arrow stands eFleche to the right of the first rib's wider edge, so it
                ' clears both b1 and b2.
                AddFleche(myGr, PenVariable, e / 2 + Math.Max(b1, b2) / 2 + eFleche, 0, e / 2 + Math.Max(b1, b2) / 2 + eFleche, h, ParAff, True, True)
                AddTexte(myGr, BrushVariable, "h", MyFontNormal, e / 2 + Math.Max(b1, b2) / 2 + eFleche + eTexte, h / 2, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            Else
                AddFleche(myGr, PenCotes, e / 2 + Math.Max(b1, b2) / 2 + eFleche, 0, e / 2 + Math.Max(b1, b2) / 2 + eFleche, h, ParAff, True, True)
                AddTexte(myGr, BrushCotes, "h", MyFontNormal, e / 2 + Math.Max(b1, b2) / 2 + eFleche + eTexte, h / 2, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            End If
            'Cote "hpg"
            If lRaid Then
                ' The hpg arrow goes at x = 2e, where a stiffener peak sits between two pitches.
                ' With two ribs or fewer it moves to x = 0, the left edge, which also starts at
                ' height hpg.
                Dim hpg As Double = Hauteur_Hpg
                Dim exFleche As Double = 2 * e
                If nbOndes <= 2 Then exFleche = 0
                If VariableBac = Enu_VariablesBac.hpg Then
                    AddFleche(myGr, PenVariable, exFleche, 0, exFleche, hpg, ParAff, True, True)
                    AddTexte(myGr, BrushVariable, "hpg", MyFontNormal, exFleche + eTexte, hpg / 2, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
                Else
                    AddFleche(myGr, PenCotes, exFleche, 0, exFleche, hpg, ParAff, True, True)
                    AddTexte(myGr, BrushCotes, "hpg", MyFontNormal, exFleche + eTexte, hpg / 2, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
                End If
            End If
            'Cote "e"
            If VariableBac = Enu_VariablesBac.e Then
                ' The e arrow spans the first pitch at the same level as the b1 arrow.
                AddFleche(myGr, PenVariable, 0, -eFleche, e, -eFleche, ParAff, True, True)
                AddTexte(myGr, BrushVariable, "e", MyFontNormal, e / 2, -eFleche - eTexte, ParAff, HorizontalAlignment.Center, VerticalAlignement.Top)
            Else
                AddFleche(myGr, PenCotes, 0, -eFleche, e, -eFleche, ParAff, True, True)
                AddTexte(myGr, BrushCotes, "e", MyFontNormal, e / 2, -eFleche - eTexte, ParAff, HorizontalAlignment.Center, VerticalAlignement.Top)
            End If

            'Cote"EpTot"
            If lCotEpTot Then
                AddFleche(myGr, PenCotes, nbOndes * e + eFleche, 0, nbOndes * e + eFleche, EpDalle, ParAff, True, True)
                AddTexte(myGr, BrushCotes, "E", MyFontNormal, nbOndes * e + eFleche, EpDalle / 2, ParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            End If
            MyFontPetit.Dispose()
        End If

        If lTitre Then
            ' The title is centred over the full drawn width, inside the height reserved above.
            AddTexte(myGr, BrushCotes, Etiquette, MyFontNormal, nbOndes * e / 2, EpDalle * 11 / 10, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
        End If

        ' The flange is filled from y = 0 down to -tfSup under the whole width, which matches the
        ' bottom extent set earlier for lMemb.
        If lMemb Then
            'Memb
            Dim InitMemb As New PointF(xLeft, yTop)
            Dim FinMemb As New PointF(xLeft + sWi, yTop + sWi)
            Dim GradMemb As New LinearGradientBrush(InitMemb, FinMemb, Color.DarkGray, Color.DarkBlue)
            AddRectanglePlein(myGr, GradMemb, Pens.Black, 0, 0, nbOndes * e, -tfSup, ParAff, True, False)
            AddLigne(myGr, 0, 0, nbOndes * e, 0, ParAff)
            AddLigne(myGr, 0, -tfSup, nbOndes * e, -tfSup, ParAff)
            GradMemb.Dispose()
        End If

        DegGradDalle.Dispose()
        BrushCotes.Dispose()
        PenCotes.Dispose()
        BrushVariable.Dispose()
        PenVariable.Dispose()
    End Sub

    ''' <summary>
    ''' The outline starts at (0, h) and has four points per rib: top-left at width b2, bottom-left
    ''' at width b1, bottom-right and top-right. Three closing points then go to the slab top. For
    ''' example e = 0.15, b1 = 0.08, b2 = 0.05, h = 0.05 and one rib give x = 0, 0.05, 0.035, 0.115,
    ''' 0.1, 0.15, 0.15, 0.
    ''' </summary>
    Private Sub PrepareContourDalleBacSimple(ByVal nbOndes As Integer, ByVal EpDalle As Double, ByRef xPts As Single(), ByRef yPts As Single(), ByRef nbPts As Integer)
        Dim exOnde As Double
        Dim iOnde As Integer
        xPts = New Single(nbOndes * 4 + 3) {}
        yPts = New Single(nbOndes * 4 + 3) {}
        ' The arrays have upper bound 4n+3, so there are 4n+4 points, and nbPts tells the caller
        ' how many to fill and stroke.
        nbPts = nbOndes * 4 + 4
        xPts(0) = 0
        yPts(0) = 0
        For iOnde = 1 To nbOndes
            exOnde = (iOnde - 1) * e
            xPts((iOnde - 1) * 4 + 1) = CType(exOnde + e / 2 - b2 / 2, Single)
            yPts((iOnde - 1) * 4 + 1) = CType(h, Single)
            xPts((iOnde - 1) * 4 + 2) = CType(exOnde + e / 2 - b1 / 2, Single)
            yPts((iOnde - 1) * 4 + 2) = CType(0, Single)
            xPts((iOnde - 1) * 4 + 3) = CType(exOnde + e / 2 + b1 / 2, Single)
            yPts((iOnde - 1) * 4 + 3) = CType(0, Single)
            xPts((iOnde - 1) * 4 + 4) = CType(exOnde + e / 2 + b2 / 2, Single)
            yPts((iOnde - 1) * 4 + 4) = CType(h, Single)
        Next
        ' Point 0 ends at (0, h), the level of the deck top, so the fill and outline start there.
        xPts(0) = CType(0, Single)
        yPts(0) = CType(h, Single)
        xPts(nbOndes * 4 + 1) = CType(nbOndes * e, Single)
        yPts(nbOndes * 4 + 1) = CType(h, Single)
        xPts(nbOndes * 4 + 2) = CType(nbOndes * e, Single)
        yPts(nbOndes * 4 + 2) = CType(EpDalle, Single)
        xPts(nbOndes * 4 + 3) = CType(0, Single)
        yPts(nbOndes * 4 + 3) = CType(EpDalle, Single)
    End Sub

    ''' <summary>
    ''' Each pitch has eight points: a half stiffener rising to hpg at the left, the trough going
    ''' down to y = 0, and a half stiffener at the right. Adjacent pitches therefore join into one
    ''' stiffener of top width b1E centred on their shared edge. With e = 0.15, b2 = 0.05 and hpg =
    ''' 0.06, the first pitch starts at (0.0125, 0.06), (0.01, 0.05) and ends at (0.14, 0.05),
    ''' (0.1375, 0.06).
    ''' </summary>
    Private Sub PrepareContourDalleBacRaidi(ByVal nbOndes As Integer, ByVal EpDalle As Double, ByRef xPts As Single(), ByRef yPts As Single(), ByRef nbPts As Integer)
        Dim exOnde, b2E, baze2E As Double
        Dim iOnde As Integer
        Dim hpg As Double = Hauteur_Hpg
        xPts = New Single(nbOndes * 8 + 3) {}
        yPts = New Single(nbOndes * 8 + 3) {}
        nbPts = nbOndes * 8 + 4
        baze2E = e - b2
        b2E = RATIOB1R * baze2E
        Dim b1E = RATIOB2R * baze2E
        xPts(0) = CType(0, Single)
        yPts(0) = CType(hpg, Single)
        For iOnde = 1 To nbOndes
            exOnde = (iOnde - 1) * e
            xPts((iOnde - 1) * 8 + 1) = CType(exOnde + b1E / 2, Single)
            yPts((iOnde - 1) * 8 + 1) = CType(hpg, Single)
            xPts((iOnde - 1) * 8 + 2) = CType(exOnde + b2E / 2, Single)
            yPts((iOnde - 1) * 8 + 2) = CType(h, Single)
            xPts((iOnde - 1) * 8 + 3) = CType(exOnde + e / 2 - b2 / 2, Single)
            yPts((iOnde - 1) * 8 + 3) = CType(h, Single)
            xPts((iOnde - 1) * 8 + 4) = CType(exOnde + e / 2 - b1 / 2, Single)
            yPts((iOnde - 1) * 8 + 4) = CType(0, Single)
            xPts((iOnde - 1) * 8 + 5) = CType(exOnde + e / 2 + b1 / 2, Single)
            yPts((iOnde - 1) * 8 + 5) = CType(0, Single)
            xPts((iOnde - 1) * 8 + 6) = CType(exOnde + e / 2 + b2 / 2, Single)
            yPts((iOnde - 1) * 8 + 6) = CType(h, Single)
            xPts((iOnde - 1) * 8 + 7) = CType(exOnde + e - b2E / 2, Single)
            yPts((iOnde - 1) * 8 + 7) = CType(h, Single)
            xPts((iOnde - 1) * 8 + 8) = CType(exOnde + e - b1E / 2, Single)
            yPts((iOnde - 1) * 8 + 8) = CType(hpg, Single)
        Next
        xPts(nbOndes * 8 + 1) = CType(nbOndes * e, Single)
        yPts(nbOndes * 8 + 1) = CType(hpg, Single)
        xPts(nbOndes * 8 + 2) = CType(nbOndes * e, Single)
        yPts(nbOndes * 8 + 2) = CType(EpDalle, Single)
        xPts(nbOndes * 8 + 3) = CType(0, Single)
        yPts(nbOndes * 8 + 3) = CType(EpDalle, Single)
    End Sub
#End Region

#Region "Utiliaires"
    ''' <summary>
    ''' Sets the label, widths, thickness and pitch; h, hrs, fy and M are left unchanged.
    ''' </summary>
    Public Sub DefinirBac(ByVal Etiquette As String, ByVal b1 As Double, ByVal b2 As Double, ByVal t As Double, ByVal e As Double)
        Me.Etiquette = Etiquette
        Me.b1 = b1
        Me.b2 = b2
        Me.t = t
        Me.e = e
    End Sub

    ''' <summary>
    ''' Rejects any of b1, b2, h or e below 0.0001. It also requires the pitch to exceed both widths
    ''' by at least 0.0001, so e = 0.08 with b1 = 0.08 fails. hrs and t are not checked.
    ''' </summary>
    Public Function DimensionsOK() As Boolean
        DimensionsOK = True
        If b1 < 0.0001 Or b2 < 0.0001 Or h < 0.0001 Or e < 0.0001 Then
            DimensionsOK = False
        Else
            If e < (b1 + 0.0001) Or e < (b2 + 0.0001) Then DimensionsOK = False
        End If
    End Function

    ''' <summary>
    ''' Copies the geometry, label, t, fy and M, but not SensPorteur or the boolean flags.
    ''' </summary>
    Public Sub TransfertGeoBac(ByVal MyBac As Cls_Bac)
        b1 = MyBac.b1
        b2 = MyBac.b2
        h = MyBac.h
        hrs = MyBac.hrs
        e = MyBac.e
        Etiquette = MyBac.Etiquette
        t = MyBac.t
        fy = MyBac.fy
        M = MyBac.M
    End Sub

    ''' <summary>
    ''' Copies every field, including SensPorteur and all flags.
    ''' </summary>
    Public Sub TransfertBac(ByVal MyBac As Cls_Bac)
        b1 = MyBac.b1
        b2 = MyBac.b2
        h = MyBac.h
        hrs = MyBac.hrs
        e = MyBac.e
        Etiquette = MyBac.Etiquette
        t = MyBac.t
        fy = MyBac.fy
        M = MyBac.M
        SensPorteur = MyBac.SensPorteur
        lBase = MyBac.lBase
        lBacPreperce = MyBac.lBacPreperce
        lCustom = MyBac.lCustom
        lBacContinuSurApp = MyBac.lBacContinuSurApp
    End Sub

    ''' <summary>
    ''' Sets lModif if any compared field differs by exact equality, then copies them all. Doubles
    ''' that differ only by rounding still count as a change.
    ''' </summary>
    Public Sub TransfertFrom(ByVal MyBac As Cls_Bac, ByRef lModif As Boolean)
        lModif = False
        If b1 <> MyBac.b1 Then lModif = True
        If b2 <> MyBac.b2 Then lModif = True
        If h <> MyBac.h Then lModif = True
        If hrs <> MyBac.hrs Then lModif = True
        If e <> MyBac.e Then lModif = True
        If Etiquette <> MyBac.Etiquette Then lModif = True
        If t <> MyBac.t Then lModif = True
        If fy <> MyBac.fy Then lModif = True
        If M <> MyBac.M Then lModif = True
        If SensPorteur <> MyBac.SensPorteur Then lModif = True
        If lBase <> MyBac.lBase Then lModif = True
        If lBacPreperce <> MyBac.lBacPreperce Then lModif = True
        If lBacContinuSurApp <> MyBac.lBacContinuSurApp Then lModif = True
        b1 = MyBac.b1
        b2 = MyBac.b2
        h = MyBac.h
        hrs = MyBac.hrs
        e = MyBac.e
        Etiquette = MyBac.Etiquette
        t = MyBac.t
        fy = MyBac.fy
        M = MyBac.M
        SensPorteur = MyBac.SensPorteur
        lBase = MyBac.lBase
        lBacPreperce = MyBac.lBacPreperce
        lBacContinuSurApp = MyBac.lBacContinuSurApp
    End Sub

    ''' <summary>
    ''' Fits whole pitches into the beam length less one rib base and centres them. Longueur = 1.0,
    ''' b1 = 0.08 and e = 0.15 give floor(6.13) = 6 pitches and xRef = (1 - 0.9) / 2 = 0.05. A
    ''' length shorter than b1 gives a negative NbPas.
    ''' </summary>
    Public Sub PositionnementSurPoutre(ByVal Longueur As Double, ByRef NbPas As Integer, ByRef xRef As Double)
        NbPas = CInt(Math.Floor((Longueur - b1) / e))
        xRef = (Longueur - NbPas * e) / 2
    End Sub
#End Region

#Region "Proprietes"
    ''' <summary>
    ''' Height of the stiffener peak; it equals h when hrs = 0.
    ''' </summary>
    Public ReadOnly Property Hauteur_Hpg As Double
        Get
            Hauteur_Hpg = h + hrs
        End Get
    End Property

    Public ReadOnly Property HasRaidisseurSup As Boolean
        Get
            ' hrs values up to 0.001 count as no stiffener, for drawing as well as for the hpg
            ' dimension.
            HasRaidisseurSup = hrs > 0.001
        End Get
    End Property

    Public ReadOnly Property SurfDeveloppee As Double
        Get
            ' Per pitch, it sums the flat length e - b2, the base b1 and two sloped webs, each
            ' sqrt(((b1-b2)/2)^2 + h^2), then multiplies by t/e. Defaults give 0.001/0.15 × (0.15
            ' + 0.03 + 0.1044) ≈ 0.0019. hrs is not included.
            SurfDeveloppee = t / e * (e + b1 - b2 + ((b1 - b2) ^ 2 + 4 * h ^ 2) ^ 0.5)
        End Get
    End Property
#End Region
#End Region

End Class
