Imports System.Math

Partial Public Class Frm_Dalle
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fraction of half the flange width used by DrawBacContinuity as the half-gap when the deck is
    ''' split over the beam. With Bf = 0.2 the gap runs from -0.08 to 0.08.
    ''' </summary>

#Region "Gestion Autres options"

#Region "Pré-dalle"
    Private Sub chk_Predalle_CheckedChanged(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) Handles chk_Predalle.CheckedChanged
        ' Both flags are set from the same checkbox, so the form copy and MyDalle.lPreDalle cannot
        ' diverge here. DrawDallePleine reads the MyDalle copy.
        lPreDalle = chk_Predalle.Checked
        MyDalle.lPreDalle = chk_Predalle.Checked
        ' The pre-slab thickness input and its labels are shown only while the option is on.
        ' Hiding them does not clear the value already typed.
        etq_Predalle.Visible = lPreDalle
        etq_UnitPredalle.Visible = lPreDalle
        etq_PreSlab.Visible = lPreDalle
        txt_Predalle.Visible = lPreDalle
    End Sub
#End Region

#Region "Beton léger"
    Private Sub chk_BetonLeger_CheckedChanged(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) Handles chk_BetonLeger.CheckedChanged
        MyDalle.Beton.lBetonLeger = chk_BetonLeger.Checked
        ' The class list is rebuilt for the new concrete kind. The previous selection is restored
        ' by position, not by name, so the same row index is chosen in the new list.
        Dim iMem As Integer = cmb_Classe.SelectedIndex
        RemplirClasseBeton(MyDalle.Beton.lBetonLeger)
        cmb_Classe.SelectedIndex = iMem
        ' Re-run after the class list changes, because lBetonLeger has just flipped.
        Call ControleDensiteSaisie(0)
    End Sub
#End Region

#End Region

#Region "Studs"

    Public Sub MAJ_Goujon()

        ' Fills the stud boxes from MyDalle.Connecteur, so it must run after Connecteur has been
        ' replaced.
        txt_StudH.Text = GetStringNoUnit(MyDalle.Connecteur.Htot, Enu_TypeVariable.Dimension)
        txt_StudPhi.Text = GetStringNoUnit(MyDalle.Connecteur.PhiTige, Enu_TypeVariable.Dimension)
        txt_StudFy.Text = GetStringNoUnit(MyDalle.Connecteur.fy, Enu_TypeVariable.Pression)
        txt_StudFu.Text = GetStringNoUnit(MyDalle.Connecteur.fu, Enu_TypeVariable.Pression)
        ' Flags a stud whose total height is equal to or greater than the slab thickness. Equality
        ' already counts as an error.
        If MyDalle.Connecteur.Htot >= MyDalle.Epaisseur Then
            txt_StudH.ForeColor = ColorError
        Else
            txt_StudH.ForeColor = ColorOK
        End If
        ' Welded studs have no orientation, so the orientation box and all three zone orientation
        ' images are hidden.
        txt_OrientationHilti.Visible = False
        img_OrientHilti_1.Visible = False
        img_OrientHilti_2.Visible = False
        img_OrientHilti_3.Visible = False

    End Sub

    Public Sub MAJ_Hilti()

        txt_HiltiHt.Text = GetStringNoUnit(MyDalle.Connecteur.Htot, Enu_TypeVariable.Dimension)
        ' PHiltiRd holds four values. Indices 2 and 3 are shown for lightweight concrete and
        ' indices 0 and 1 otherwise, so changing chk_BetonLeger only takes effect in these boxes
        ' on the next call.
        If MyDalle.Beton.lBetonLeger Then
            txt_HiltiPRd1.Text = GetStringNoUnit(MyDalle.Connecteur.PHiltiRd(2), Enu_TypeVariable.Force)
            txt_HiltiPRd2.Text = GetStringNoUnit(MyDalle.Connecteur.PHiltiRd(3), Enu_TypeVariable.Force)
        Else
            txt_HiltiPRd1.Text = GetStringNoUnit(MyDalle.Connecteur.PHiltiRd(0), Enu_TypeVariable.Force)
            txt_HiltiPRd2.Text = GetStringNoUnit(MyDalle.Connecteur.PHiltiRd(1), Enu_TypeVariable.Force)
        End If
        ' Same height rule as for studs: height equal to or above the slab thickness is shown in
        ' the error colour.
        If MyDalle.Connecteur.Htot >= MyDalle.Epaisseur Then
            txt_HiltiHt.ForeColor = ColorError
        Else
            txt_HiltiHt.ForeColor = ColorOK
        End If
        txt_OrientationHilti.Visible = True
        ' One orientation image per zone. The first is always shown and the others only when
        ' MyDalle has more than one or two zones, so at most three zones are represented.
        img_OrientHilti_1.Visible = True
        img_OrientHilti_2.Visible = MyDalle.nZones > 1
        img_OrientHilti_3.Visible = MyDalle.nZones > 2

    End Sub

    Private Sub cmb_Stud_SelectedIndexChanged(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) Handles cmb_Stud.SelectedIndexChanged
        If lBuild Then Exit Sub

        ' Replaces the whole connector object with the catalogue entry for the selected text. Any
        ' value previously held by MyDalle.Connecteur is dropped.
        MyDalle.Connecteur = ListeGoujon(cmb_Stud.Text)
        Call MAJ_Goujon()

        ' Forces img_Stud_Paint to redraw with the new connector height.
        img_Stud.Invalidate()  'Refresh Picture

    End Sub

    Private Sub cmb_Hilti_SelectedIndexChanged(ByVal sender As System.Object, _
                                               ByVal e As System.EventArgs) Handles cmb_Hilti.SelectedIndexChanged
        If lBuild Then Exit Sub

        ' Same replacement as for studs, but from the nailed connector catalogue.
        MyDalle.Connecteur = ListeHilti(cmb_Hilti.Text)
        Call MAJ_Hilti()

        img_Stud.Invalidate()  'Refresh Picture

    End Sub

    ''' <summary>
    ''' Handles both radio buttons. Switching from one to the other raises CheckedChanged twice, but
    ''' both calls read opt_Hilti.Checked, so they end in the same state.
    ''' </summary>
    Private Sub GestionStudChanged(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles opt_Hilti.CheckedChanged, opt_Goujons.CheckedChanged

        Dim Vald As Boolean = opt_Hilti.Checked

        ' Vald is read before this guard but is only used after it, so during building nothing is
        ' changed.
        If lBuild Then Exit Sub

        ' Only the group matching the chosen connector kind stays visible: the nailed group when
        ' opt_Hilti is checked, the stud dimensions group otherwise.
        grp_Hilti.Visible = Vald
        grp_DimensionsStud.Visible = Not (Vald)

        If Vald Then
            MyDalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI
            MyDalle.Connecteur.Etiquette = cmb_Hilti.Text
            ' The object read from the catalogue becomes MyDalle.Connecteur, so the Type and
            ' Etiquette values set just above belong to the object being replaced.
            MyDalle.Connecteur = ListeHilti(cmb_Hilti.Text)
            Call MAJ_Hilti()
        Else
            MyDalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.GoujonSoude
            MyDalle.Connecteur.Etiquette = cmb_Stud.Text
            MyDalle.Connecteur = ListeGoujon(cmb_Stud.Text)
            Call MAJ_Goujon()
        End If
        ' The connector picture depends on the connector kind, so it is redrawn after every
        ' switch.
        img_Stud.Invalidate()  'Refresh Picture

        ' The first argument is True only for a slab on a steel deck with the deck perpendicular
        ' and welded studs chosen. Any other combination passes False.
        RemplirCmbNbRows(MyDalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac _
                            And MyDalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Perpendiculaire _
                            And MyDalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.GoujonSoude, True)

    End Sub
#End Region

#Region "Armature anti-fissuration"
    Private Sub chk_ArmaBac_CheckedChanged(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) Handles chk_ArmaBac.CheckedChanged
        ' Stores the deck continuity flag on the deck itself. DrawBacContinuity reads it back
        ' through MyDalle.Bac to choose a continuous or split deck.
        MyDalle.Bac.lBacContinuSurApp = chk_ArmaBac.Checked
        img_Rebar.Invalidate()  'Refresh Picture
    End Sub
#End Region

#Region "Bac acier - dalle"
    Private Sub img_Bac_Paint(ByVal sender As System.Object, _
                               ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Bac.Paint

        Dim ParAff As strAffichage

        ' Nothing is drawn unless the steel deck slab option is selected, so the picture stays
        ' blank for the other slab types.
        If Not opt_DalleBac.Checked Then Exit Sub
        MyDalle.Bac.DrawStyle(e.Graphics, _
                              img_Bac.ClientRectangle.Width, _
                              img_Bac.ClientRectangle.Height, _
                              0, _
                              0, _
                              MyDalle.Epaisseur, _
                              VariableBac, _
                              3, True, True, False, ParAff, _
                              False, 0, 0)

    End Sub
#End Region

#Region "Studs"

    Private Sub img_Stud_Paint(ByVal sender As System.Object, _
                               ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Stud.Paint

        Dim SlabThickness As Single
        Dim ParAff As strAffichage

        ' For a deck slab the deck draws the section, and SlabThickness takes the deck's e value.
        ' Otherwise a plain slab is drawn.
        If opt_DalleBac.Checked Then
            MyDalle.Bac.DrawStyle(e.Graphics, _
                                  img_Stud.ClientRectangle.Width, _
                                  img_Stud.ClientRectangle.Height, _
                                  0, _
                                  0, _
                                  MyDalle.Epaisseur, _
                                  VariableBac, _
                                  1, _
                                  False, True, False, ParAff, _
                                  True, 0.02, MyDalle.Connecteur.Htot)
            ' Value handed to Connecteur.DrawStyle as the slab thickness for the deck case.
            SlabThickness = MyDalle.Bac.e
        Else
            ' ParAff is passed ByRef, so it comes back holding the scale set by DrawDallePleine.
            ' The connector drawing below then uses that same scale.
            Call DrawDallePleine(e.Graphics, _
                                 img_Stud, _
                                 MyDalle.Epaisseur, _
                                 MyDalle.Connecteur.Htot, ParAff)
            ' Twice the thickness equals LargPourPar, the width DrawDallePleine gives the plain
            ' slab rectangle.
            SlabThickness = MyDalle.Epaisseur * 2
        End If
        MyDalle.Connecteur.DrawStyle(e.Graphics, SlabThickness, ParAff)

    End Sub

#End Region

#Region "Armature anti-fissuration"

    Private Sub img_Rebar_Paint(ByVal sender As System.Object, _
                                ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Rebar.Paint

        ' Reads the current beam tabPoutres(iPoutreEnCours). Its Ouvertures array must hold at
        ' least one element, because the first opening's diameter is used.
        DrawBacContinuity(e.Graphics, img_Rebar.ClientRectangle.Width, img_Rebar.ClientRectangle.Height, _
                          0, 0, MyDalle.Epaisseur, MyDalle.Bac, _
                          tabPoutres(iPoutreEnCours).HMembSupExt, _
                          tabPoutres(iPoutreEnCours).Ouvertures(0).Diametre, _
                          tabPoutres(iPoutreEnCours).SectionSup.Bf, _
                          tabPoutres(iPoutreEnCours).SectionSup.Tf, _
                          tabPoutres(iPoutreEnCours).SectionSup.Tw, _
                          tabPoutres(iPoutreEnCours).SectionSup.Rc)

    End Sub

    ''' <summary>
    ''' Draws a side section across the beam: the slab, then the deck either continuous or split at
    ''' the beam, then the top tee of the steel beam with its web-to-flange fillets. Steel is drawn
    ''' below y = 0 and concrete above it.
    ''' </summary>
    Private Sub DrawBacContinuity(ByRef myGr As Drawing.Graphics, _
                                  ByVal sWi As Single, _
                                  ByVal sHi As Single, _
                                  ByVal xLeft As Single, _
                                  ByVal yTop As Single, _
                                  ByVal EpDalle As Double, _
                                  ByVal MyBac As Cls_Bac, _
                                  ByVal hMembS As Double, _
                                  ByVal Diam As Double, _
                                  ByVal Bf As Double, _
                                  ByVal Tf As Double, _
                                  ByVal Tw As Double, _
                                  ByVal Rc As Double)

        Dim penHachure As Pen
        Dim penContour As Pen
        Dim BrushDalle As System.Drawing.Drawing2D.LinearGradientBrush
        Dim BrushBac As System.Drawing.Drawing2D.LinearGradientBrush
        Dim BrushPoutre As System.Drawing.Drawing2D.LinearGradientBrush
        Dim nPts As Integer
        Dim Angle As Double
        Dim H As Double
        Dim zzx As Single
        Dim zzy As Single

        Dim xDebP As Double
        Dim xFinP As Double
        Dim yDebP As Double
        Dim yfinP As Double
        Dim PoutreXBx() As Single
        Dim PoutreYBy() As Single

        Dim i As Integer

#Region "paramétrage"

        Dim ptA1 As New PointF(xLeft, yTop)
        ' Each gradient brush runs diagonally across a square of side sWi starting at the top-left
        ' corner.
        Dim ptA2 As New PointF(xLeft + sWi, yTop + sWi)
        BrushPoutre = New System.Drawing.Drawing2D.LinearGradientBrush(ptA1, ptA2, Drawing.Color.DarkGray, ColorBeamSup.Couleur)
        ptA1 = New PointF(xLeft, yTop)
        ptA2 = New PointF(xLeft + sWi, yTop + sWi)
        BrushDalle = New System.Drawing.Drawing2D.LinearGradientBrush(ptA1, ptA2, Drawing.Color.LightGray, Drawing.Color.DarkGray)
        ptA1 = New PointF(xLeft, yTop)
        ptA2 = New PointF(xLeft + sWi, yTop + sWi)
        BrushBac = New System.Drawing.Drawing2D.LinearGradientBrush(ptA1, ptA2, Drawing.Color.WhiteSmoke, Drawing.Color.LightGray)

        penContour = New Pen(Color.Black)
        penHachure = New Pen(Color.Black)
        penHachure.DashPattern = New Single() {2.0F, 2.0F}

        PoutreXBx = Nothing
        PoutreYBy = Nothing
        ' Depth below the flange top at which the drawn web stops: the member height minus half
        ' the opening diameter.
        Angle = hMembS - Diam / 2

        'Coordonnées de la vue de côté: X=Longitudinal, Y=Height 
        xDebP = -1.5 * Bf
        xFinP = 1.5 * Bf
        yDebP = -1.5 * Bf
        yfinP = EpDalle

        'Parametres affichage en coordonnees pixels (échelle du dessin)
        ParametresAffichage(ParAff, xDebP, yDebP, (xFinP - xDebP), (yfinP - yDebP), sWi, sHi, xLeft, yTop)

#End Region

#Region "Dessin dalle"

        'Outline lines interior of the slab
        nPts = 4
        ' The four corners of the slab rectangle. Indices 0 and 1 lie on y = 0 and indices 2 and 3
        ' on the slab top.
        ReDim PoutreXBx(nPts - 1)
        ReDim PoutreYBy(nPts - 1)

        PoutreXBx(0) = -1.5 * Bf
        PoutreYBy(0) = 0
        PoutreXBx(1) = 1.5 * Bf
        PoutreYBy(1) = 0
        PoutreXBx(2) = PoutreXBx(1)
        PoutreYBy(2) = EpDalle
        PoutreXBx(3) = PoutreXBx(0)
        PoutreYBy(3) = PoutreYBy(2)

        RemplirZone(myGr, BrushDalle, PoutreXBx, PoutreYBy, nPts, ParAff, False)

        AddLigne(myGr, penContour, CSng(-1.5 * Bf), CSng(EpDalle), CSng(1.5 * Bf), CSng(EpDalle), ParAff)

#End Region

#Region "Bac d'acier"

        ' The same rectangle is reused with its top lowered to the deck height, so the deck is
        ' drawn over the bottom of the slab.
        PoutreYBy(2) = MyBac.h
        PoutreYBy(3) = PoutreYBy(2)
        ' A continuous deck is one band across the whole view with a solid underside and a dashed
        ' top.
        If MyBac.lBacContinuSurApp Then
            'Full streght
            RemplirZone(myGr, BrushBac, PoutreXBx, PoutreYBy, nPts, ParAff, False)
            AddLigne(myGr, penContour, PoutreXBx(0), PoutreYBy(0), PoutreXBx(1), PoutreYBy(1), ParAff)
            AddLigne(myGr, penHachure, PoutreXBx(2), PoutreYBy(2), PoutreXBx(3), PoutreYBy(3), ParAff)
        Else
            'splited
            'First part
            PoutreXBx(1) = -Bf / 2 * ZONESPACINGMAX
            PoutreXBx(2) = PoutreXBx(1)
            RemplirZone(myGr, BrushBac, PoutreXBx, PoutreYBy, nPts, ParAff, False)
            AddLigne(myGr, penHachure, PoutreXBx(2), PoutreYBy(2), PoutreXBx(3), PoutreYBy(3), ParAff)
            AddLigne(myGr, penHachure, PoutreXBx(1), PoutreYBy(1), PoutreXBx(2), PoutreYBy(2), ParAff)
            AddLigne(myGr, penContour, PoutreXBx(0), PoutreYBy(0), PoutreXBx(1), PoutreYBy(1), ParAff)
            ' Shifts all four corners, so the right piece keeps the left piece's shape and height.
            For i = 0 To nPts - 1
                PoutreXBx(i) = PoutreXBx(i) + 1.9 * Bf
            Next
            RemplirZone(myGr, BrushBac, PoutreXBx, PoutreYBy, nPts, ParAff, False)
            AddLigne(myGr, penHachure, PoutreXBx(2), PoutreYBy(2), PoutreXBx(3), PoutreYBy(3), ParAff)
            ' Dashes the inner end of the right piece (point 0 to point 3), matching the dashed
            ' inner end drawn for the left piece.
            AddLigne(myGr, penHachure, PoutreXBx(0), PoutreYBy(0), PoutreXBx(3), PoutreYBy(3), ParAff)
            AddLigne(myGr, penContour, PoutreXBx(0), PoutreYBy(0), PoutreXBx(1), PoutreYBy(1), ParAff)
        End If
        ' Dashed vertical ends mark that the slab continues past the view.
        AddLigne(myGr, penHachure, CSng(-1.5 * Bf), 0, CSng(-1.5 * Bf), CSng(EpDalle), ParAff)
        AddLigne(myGr, penHachure, CSng(1.5 * Bf), 0, CSng(1.5 * Bf), CSng(EpDalle), ParAff)

#End Region

#Region "Poutre"

        ' 28-point outline of the top tee. Points 0 to 13 trace the left half from the web bottom,
        ' up through the fillet, to the flange edge. Points 14 to 27 mirror them in reverse about
        ' x = 0, so the path stays closed.
        nPts = 28
        ReDim PoutreXBx(27)
        ReDim PoutreYBy(27)

        zzy = 1

        PoutreXBx(0) = -Tw / 2
        PoutreYBy(0) = -Angle
        PoutreXBx(1) = -Tw / 2
        PoutreYBy(1) = -Tf - Rc
        ' The fillet centre sits at (-Tw/2 - Rc, -Tf - Rc). At angle 0 the arc would coincide with
        ' point 1 on the web. At i = 10 (90 degrees) it reaches (-Tw/2 - Rc, -Tf), the underside
        ' of the flange.
        zzx = PoutreXBx(1) - CSng(Rc)
        zzy = PoutreYBy(1)
        For i = 1 To 10
            H = i * PI / 20
            PoutreXBx(1 + i) = zzx + CSng(Rc * Cos(H))
            PoutreYBy(1 + i) = zzy + CSng(Rc * Sin(H))
        Next
        PoutreXBx(12) = -Bf / 2
        PoutreYBy(12) = -Tf
        PoutreXBx(13) = -Bf / 2
        PoutreYBy(13) = 0
        For i = 0 To 13
            ' Mirroring in reverse order keeps the points in sequence around the outline: point 14
            ' is the right flange top and point 27 is the right web bottom.
            PoutreXBx(14 + i) = -PoutreXBx(13 - i)
            PoutreYBy(14 + i) = PoutreYBy(13 - i)
        Next

        RemplirZone(myGr, BrushPoutre, PoutreXBx, PoutreYBy, nPts, ParAff, False)

        For i = 0 To nPts - 2
            AddLigne(myGr, penContour, PoutreXBx(i), PoutreYBy(i), PoutreXBx(i + 1), PoutreYBy(i + 1), ParAff)
        Next

        ' Closes the outline across the web bottom at y = -Angle.
        AddLigne(myGr, penContour, PoutreXBx(0), PoutreYBy(0), PoutreXBx(nPts - 1), PoutreYBy(nPts - 1), ParAff)

        'Physic notional limit
        AddLigne(myGr, penContour, CSng(-Tw / 2), CSng(-Angle), CSng(-Tw / 2), CSng(-Diam / 2), ParAff)
        AddLigne(myGr, penContour, CSng(Tw / 2), CSng(-Angle), CSng(Tw / 2), CSng(-Diam / 2), ParAff)
        AddLigne(myGr, penHachure, CSng(-Bf), CSng(-Diam / 2), CSng(Bf), CSng(-Diam / 2), ParAff)
#End Region

        ' All brushes and pens created here are disposed before returning. None are kept by the
        ' form.
        BrushPoutre.Dispose()
        BrushDalle.Dispose()
        BrushBac.Dispose()
        penContour.Dispose()
        penHachure.Dispose()

    End Sub

    ''' <summary>
    ''' Draws a plain slab over a thin beam band. Its scale is left in ParAff for the caller, and it
    ''' reads the pre-slab flag and thickness from MyDalle.
    ''' </summary>
    Public Sub DrawDallePleine(ByVal myGr As Drawing.Graphics, _
                               ByVal Img As PictureBox, _
                               ByVal epDalle As Single, _
                               ByVal hMax As Single, _
                               ByRef ParAff As strAffichage)

        Dim viA As Single
        Dim vjA As Single
        Dim sWI As Single
        Dim sHI As Single
        Dim ColorContour As Color
        Dim ColorCote As Color
        Dim BrushDalle As System.Drawing.Drawing2D.LinearGradientBrush
        Dim BrushPreDalle As System.Drawing.Drawing2D.LinearGradientBrush
        Dim BrushBeam As System.Drawing.Drawing2D.LinearGradientBrush 'scaled plate
        Dim penContour As Pen
        Dim penCote As Pen
        Dim HachureDalle As SolidBrush
        Dim HachureCote As SolidBrush
        Dim GCEpaisseur As Single
        Dim MaxEpP As Single 'max pour Paramaff
        Dim LargPourPar As Single 'max pour Paramaff

        sWI = Img.ClientRectangle.Width
        sHI = Img.ClientRectangle.Height
        ColorContour = Color.Black
        ColorCote = Color.Red

        Dim ptA1 As New PointF(0, 0)
        Dim ptA2 As New PointF(sWI, sWI)
        BrushDalle = New System.Drawing.Drawing2D.LinearGradientBrush(ptA1, _
                                                                      ptA2, _
                                                                      Drawing.Color.LightGray, _
                                                                      ColorDalle.Couleur)
        Dim ptB1 As New PointF(0, 0)
        Dim ptB2 As New PointF(sWI, sWI)
        BrushPreDalle = New System.Drawing.Drawing2D.LinearGradientBrush(ptB1, _
                                                                         ptB2, _
                                                                         Drawing.Color.LightGray, _
                                                                         ColorPreDalle.Couleur)
        Dim ptC1 As New PointF(0, 0)
        Dim ptC2 As New PointF(sWI, sWI)
        BrushBeam = New System.Drawing.Drawing2D.LinearGradientBrush(ptC1, _
                                                                     ptC2, _
                                                                     Drawing.Color.DarkGray, _
                                                                     ColorBeamSup.Couleur)
        HachureDalle = New SolidBrush(ColorContour)
        HachureCote = New SolidBrush(ColorCote)

        penContour = New Pen(ColorContour)
        penCote = New Pen(ColorCote)

        'Axe
        GCEpaisseur = 0.02

        'Coordonnées de la vue de côté: X=Longitudinal, Y=Height 
        viA = 0
        vjA = -GCEpaisseur

        ' The slab is drawn twice as wide as it is thick. The height covers whichever is larger,
        ' the slab or hMax, so a connector taller than the slab still fits. With epDalle 0.12 and
        ' hMax 0.15 the view is 0.24 wide and 0.17 high, from -0.02.
        LargPourPar = 2 * epDalle
        MaxEpP = Max(epDalle, hMax)

        'Parametres affichage en coordonnees pixels (échelle du dessin)
        ParametresAffichage(ParAff, viA, vjA, LargPourPar - viA, MaxEpP - vjA, sWI, sHI)

        ' With a pre-slab, the lower rectangle runs from 0 to EpPreDalle and the cast slab from
        ' EpPreDalle to epDalle. The pre-slab is therefore inside the total thickness, not added
        ' to it.
        If MyDalle.lPreDalle Then
            'pre-slab
            AddRectanglePlein(myGr, _
                              BrushPreDalle, _
                              Pens.Black, 0, 0, _
                              LargPourPar, MyDalle.EpPreDalle, ParAff, True, False)
            'slab
            AddRectanglePlein(myGr, _
                              BrushDalle, _
                              Pens.Black, 0, MyDalle.EpPreDalle, _
                              LargPourPar, epDalle, ParAff, True, False)
            AddLigne(myGr, penContour, 0, MyDalle.EpPreDalle, LargPourPar, MyDalle.EpPreDalle, ParAff)
        Else
            'Slab
            AddRectanglePlein(myGr, _
                              BrushDalle, _
                              Pens.Black, 0, 0, _
                              LargPourPar, epDalle, ParAff, True, False)
        End If
        'beam axe
        AddRectanglePlein(myGr, _
                          BrushBeam, _
                          Pens.Black, 0, 0, LargPourPar, -GCEpaisseur, ParAff, True, False)

        ' Outlines are redrawn on top of the fills at the slab bottom, the slab top and the band
        ' bottom.
        AddLigne(myGr, penContour, 0, 0, LargPourPar, 0, ParAff)
        AddLigne(myGr, penContour, 0, epDalle, LargPourPar, epDalle, ParAff)
        AddLigne(myGr, penContour, 0, -GCEpaisseur, LargPourPar, -GCEpaisseur, ParAff)

        BrushPreDalle.Dispose()
        BrushDalle.Dispose()
        BrushBeam.Dispose()
        HachureDalle.Dispose()
        penContour.Dispose()
        HachureCote.Dispose()
        penCote.Dispose()

    End Sub

#End Region

#Region "Semelle"

    Private Sub img_Semelle_Paint(ByVal sender As System.Object, _
                                  ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Semelle.Paint
        'Beam Studs

        DrawSemelle(e.Graphics, img_Semelle.ClientRectangle.Width, img_Semelle.ClientRectangle.Height)

    End Sub


    ''' <summary>
    ''' Plan view of the beam flange along the span. It shows zone lengths below the strip,
    ''' connector marks inside it, and count dimensions above it. It also refreshes zone connection
    ''' data in MyDalle and the total count label.
    ''' </summary>
    Private Sub DrawSemelle(ByVal MyGr As Drawing.Graphics, _
                            ByVal sWI As Single, _
                            ByVal sHI As Single)

        Dim Cot As Single
        Dim txt As String
        Dim H As Single
        Dim eAme As Single
        Dim ValDistRef As Double
        Dim Esp As Double
        Dim EspRow As Double
        Dim Decal As Double
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim xConnecteur As Double
        Dim BrushBeamSup As System.Drawing.Drawing2D.LinearGradientBrush
        Dim PenStud As Pen
        Dim ParAff As strAffichage
        Dim PenCotation As Pen
        Dim yRangees() As Single
        Dim HachureDalle As SolidBrush
        Dim BrushConnector As SolidBrush
        Dim Xx As Single
        Dim Yy As Single
        Dim Zz As Single
        Dim xMin As Single
        Dim xMax As Single
        Dim NbConnecteursFile() As Integer
        Dim HauteurTexte As Single
        Dim CoefL As Single
        Dim CoefT As Single

#Region "Beam Section"

        Dim ptA1 As New PointF(0, 0)
        Dim ptA2 As New PointF(sWI, sHI)
        BrushBeamSup = New System.Drawing.Drawing2D.LinearGradientBrush(ptA1, ptA2, Drawing.Color.DarkGray, ColorBeamSup.Couleur)
        PenStud = New Pen(Color.Black)

        Cot = 1.5 * tabPoutres(iPoutreEnCours).SectionSup.Bf

        ' The strip is drawn one tenth of the span deep, with margins of 0.45 of that depth above
        ' and below for dimensions. With a span of 10 the strip is 1 deep and the view runs from y
        ' = -0.45 to 1.45.
        H = 0.1 * tabPoutres(iPoutreEnCours).PorteeH
        Cot = 0.45 * H

        Yy = -Cot
        Zz = H + Cot

        xMin = 0
        xMax = tabPoutres(iPoutreEnCours).PorteeH
        txt = "X"
        ' The height of one line of dimension text is taken off the drawing height. The origin is
        ' then moved by half of it, leaving room for labels at both edges.
        HauteurTexte = MyGr.MeasureString(txt, MyFontCotation).Height
        ParametresAffichage(ParAff, xMin, Yy, xMax - xMin, Zz - Yy, sWI, sHI - HauteurTexte)
        ParAff.vOri = ParAff.vOri + HauteurTexte / 2

        'Surface pleine
        AddRectanglePlein(MyGr, _
                          BrushBeamSup, _
                          PenStud, 0, 0, _
                          tabPoutres(iPoutreEnCours).PorteeH, H, ParAff, True, True)

#End Region

#Region "Cotations longitudinales"

        ' Zone length arrows run end to end from x = 0, so the zones are laid out consecutively
        ' from the beam start. Tick marks extend a quarter margin each side at every zone
        ' boundary.
        eAme = 0
        Xx = -Cot
        For i = 0 To MyDalle.nZones - 1

            AddFleche(MyGr, MyPenCotation, eAme, Xx, eAme + MyDalle.ZonLongueur(i), Xx, ParAff, True, True)

            txt = GetStringNoUnit(MyDalle.ZonLongueur(i), Enu_TypeVariable.Longueur)
            AddTexte(MyGr, _
                     MyPenBrushCotation, txt, MyFontCotation, _
                     eAme + MyDalle.ZonLongueur(i) / 2, Xx, ParAff, _
                     HorizontalAlignment.Center, VerticalAlignement.Bottom)

            AddLigne(MyGr, MyPenCotation, eAme, Xx + 0.25 * Cot, eAme, Xx - 0.25 * Cot, ParAff)
            eAme = eAme + MyDalle.ZonLongueur(i)

        Next
        ' Closing tick at the end of the last zone.
        AddLigne(MyGr, MyPenCotation, eAme, Xx + 0.25 * Cot, eAme, Xx - 0.25 * Cot, ParAff)

        eAme = 0
        ' White separators are drawn only at inner zone boundaries, from 10 to 90 percent of the
        ' strip depth.
        For i = 0 To MyDalle.nZones - 2

            eAme = eAme + MyDalle.ZonLongueur(i)
            AddLigne(MyGr, Pens.White, _
                     eAme, 0.1 * H, _
                     eAme, 0.9 * H, ParAff)
        Next

#End Region

        'Actualisation de la connexion des ZONES ADJACENTES
        MyDalle.MAJConnexionZones(tabPoutres(iPoutreEnCours).PorteeH)

#Region "Connecteurs"

        'Type de connecteurs
        HachureDalle = New SolidBrush(Color.BlanchedAlmond)
        ' Connector mark size is one twelfth of the strip depth. NbConnecteursFile and yRangees hold three
        ' entries, so this loop handles at most three zones and three rows per zone.
        ValDistRef = H / 12
        ReDim NbConnecteursFile(2)
        ReDim yRangees(2)
        eAme = 0
        For i = 0 To MyDalle.nZones - 1 'balayage shearbox
            eAme = eAme + MyDalle.ZonLongueur(i)
            ' Stud positions use this per-zone offset directly as the x of the first connector.
            ' The running eAme is not added to it.
            Decal = MyDalle.ZonPosZeroStud(i)

            'distance inter-connecteur sur une ligne (ou File), il s'agit de la longueur
            Esp = MyDalle.EspacementFiles(i)

            'Nombre de connecteur par file
            NbConnecteursFile(i) = MyDalle.ZoneNbFilesEntier(i)

            'Discrétisation des files dans le sens trans
            'Discrétisation de la zone transversalement avec un centre de zone à h/2
            EspRow = H / (2 * MyDalle.ZonNbRows(i))
            For j = 1 To MyDalle.ZonNbRows(i)
                yRangees(j - 1) = EspRow + (j - 1) * H / MyDalle.ZonNbRows(i)
            Next

            Select Case MyDalle.Connecteur.Type
                Case Cls_Connecteur.enu_TypeGoujons.GoujonSoude
                    ' Each connector in a line sits at offset plus (k - 1) times the spacing. With
                    ' offset 0.1, spacing 0.2 and 3 connectors the positions are 0.1, 0.3 and 0.5.
                    For k = 1 To NbConnecteursFile(i)
                        'Position des stubs dans une même zone
                        xConnecteur = Decal + (k - 1) * Esp
                        'Rangée de stubs
                        For j = 0 To MyDalle.ZonNbRows(i) - 1
                            AddCerclePlein(MyGr, _
                                           HachureDalle, _
                                           xConnecteur, _
                                           yRangees(j), _
                                           ValDistRef, _
                                           ParAff, _
                                           True)
                        Next
                    Next

                Case Cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI
                    ' A nailed connector is drawn as a rectangle twice as long as it is wide.
                    ' Longitudinal orientation puts the long side along the span and transverse
                    ' orientation across it.
                    Select Case MyDalle.ZonOrientationHilti(i)
                        Case cls_Dalle.Enu_OrientationHilti.Longitudinal
                            CoefL = 1
                            CoefT = 1 / 2
                        Case cls_Dalle.Enu_OrientationHilti.Transverse
                            CoefL = 1 / 2
                            CoefT = 1
                    End Select
                    For k = 1 To NbConnecteursFile(i)
                        xConnecteur = Decal + (k - 1) * Esp
                        'Rangée de stubs
                        For j = 0 To MyDalle.ZonNbRows(i) - 1
                            AddRectanglePlein(MyGr, _
                                              HachureDalle, _
                                              PenStud, _
                                              xConnecteur - CoefL * ValDistRef, _
                                              yRangees(j) - CoefT * ValDistRef, _
                                              xConnecteur + CoefL * ValDistRef, _
                                              yRangees(j) + CoefT * ValDistRef, _
                                              ParAff, True, True)
                        Next
                    Next
            End Select
        Next

        PenCotation = New Pen(ColorStud)
        BrushConnector = New SolidBrush(ColorStud)

        'Cote de la connexion totale ds sens longitudinal.
        Xx = 0.85 * Cot + H
        eAme = 0
        For i = 0 To MyDalle.nZones - 1
            AddFleche(MyGr, PenCotation, eAme, Xx, eAme + MyDalle.ZonLongueur(i), Xx, ParAff, False, False)
            ' Label per zone is the number of connectors per line times the number of rows. For
            ' example, 12 per line in 2 rows gives "24" followed by strStud.
            txt = Format(NbConnecteursFile(i) * MyDalle.ZonNbRows(i), "0") & strStud
            AddTexte(MyGr, _
                     BrushConnector, txt, MyFontCotation, eAme + MyDalle.ZonLongueur(i) / 2, _
                     Xx, ParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

            AddLigne(MyGr, PenCotation, eAme, Xx + 0.25 * Cot, eAme, Xx - 0.25 * Cot, ParAff)
            eAme = eAme + MyDalle.ZonLongueur(i)
        Next
        AddLigne(MyGr, PenCotation, eAme, Xx + 0.25 * Cot, eAme, Xx - 0.25 * Cot, ParAff)

        ' The total label is refreshed on every repaint of this picture, so it follows any zone
        ' change that triggers a redraw.
        MAJ_TotalConnection()

        PenStud.Dispose()
        BrushBeamSup.Dispose()
        HachureDalle.Dispose()
        BrushConnector.Dispose()
        PenCotation.Dispose()

#End Region

    End Sub

#End Region

    Private Sub MAJ_TotalConnection()
        ' The total shown comes from MyDalle.NombreTotalConnecteurs, not from adding up the
        ' per-zone labels drawn above, and is formatted with no decimals.
        etq_Somme.Text = Format(MyDalle.NombreTotalConnecteurs, "0") & strStud
    End Sub

End Class
