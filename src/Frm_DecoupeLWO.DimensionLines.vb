Partial Public Class Frm_DecoupeLWO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws every dimension for one opening: its distances to both ends of the span, its width or
    ''' diameter, its height when rectangular, a shape label and the eccentricity mark. Each label
    ''' area is added to ZoneCotes, which WhereIsTheMouse tests for clicks on labels. Positions come
    ''' from XAffichageOuverture, so while an opening is hovered or dragged its dimensions follow
    ''' xNew instead of the stored xPos.
    ''' </summary>
    Private Sub DrawInfoOuverture(ByVal MyGr As Graphics, ByVal Indice As Integer)
        Dim sValeur As String

        Dim MARGEX As Single
        Dim lgStr As Single, lgHT As Single
        Dim Epaisseur As Single
        Dim Excentricite As Double
        Dim InfoCote As enu_InfoCote
        'prep stockage zone coté
        Dim StrZone As struc_ZoneCote

        'Orientation X-Y / on considere que le texte se poisitonne par rapport à son centre
        'debut et fin cote ouverture
        'haut caisson
        Dim yDeb As Single, yfin As Single
        Dim xDeb As Single, xFin As Single

        ' Both position dimensions hang from y = 0 and differ only in their far end. AddCoteFond
        ' measures |xExt - xOri|, so an opening shown at 2500 gives 2500 to the left support. With
        ' PorteeH = 8000 it gives 5500 to the right support.
        yfin = 0
        yDeb = 0
        xDeb = 0
        xFin = Me.XAffichageOuverture(Indice)
        Me.AddCoteFond(MyGr, MyParAff, enu_Orientation.Horizontal, xFin, xDeb, yfin, yDeb, yCoteEntraxes _
                       , MyBrushFond, True, True, enu_InfoCote.OuvPositionAGauche, Indice, False,,)
        xDeb = CSng(Me.MyBeam.PorteeH)
        Me.AddCoteFond(MyGr, MyParAff, enu_Orientation.Horizontal, xFin, xDeb, yfin, yDeb, yCoteEntraxes _
                       , MyBrushFond, True, True, enu_InfoCote.OuvPositionADroite, Indice, False,,)

        '----------------------------------------------------------------------------------
        'choix cote de 1 : distance entre cotés
        '----------------------------------------------------------------------------------
        xDeb = CSng(Me.XAffichageOuverture(Indice) - Me.MyOuv(Indice).Largeur / 2.0#)
        ' The width dimension spans centre ± half width. For example, centre 2500 and Largeur 600
        ' give 2200..2800 and the label 600.
        xFin = CSng(Me.XAffichageOuverture(Indice) + Me.MyOuv(Indice).Largeur / 2.0#)
        ' A circle's extension lines start at its centre height and are labelled as a diameter. A
        ' rectangle's start at its top edge and are labelled as a width. The InfoCote chosen here
        ' is stored with the label zone, so IndiceZoneCoteLargeurOuv must search for the same
        ' kind.
        Select Case Me.MyOuv(Indice).Shape
            Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                yfin = CSng(Me.MyOuv(Indice).yPos)
                InfoCote = enu_InfoCote.OuvDiametre
            Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                yfin = CSng(Me.MyOuv(Indice).yPos + Me.MyOuv(Indice).Hauteur / 2.0#)
                InfoCote = enu_InfoCote.OuvLargeur
        End Select
        ' Both anchors share one height, so both extension lines run the same length up to
        ' yCoteMontants.
        yDeb = yfin

        Me.AddCoteFond(MyGr, MyParAff, enu_Orientation.Horizontal, xDeb, xFin, yfin, yDeb, yCoteMontants _
                       , MyBrushFond, True, True, InfoCote, Indice, False)

        '----------------------------------------------------------------------------------
        'choix cote de 2 : haut caisson
        '----------------------------------------------------------------------------------
        If Me.MyOuv(Indice).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE Then
            ' The height dimension sits 3/8 of the width left of the centre, so it does not cross
            ' the label drawn at the centre. Centre 2500 and width 600 give x = 2275. Anchors are
            ' the bottom and top edges, the level is the centre height, and AddCoteFond measures
            ' |yExt - yOri| = Hauteur.
            xDeb = CSng(Me.XAffichageOuverture(Indice) - Me.MyOuv(Indice).Largeur * 3.0# / 8.0#)
            xFin = xDeb
            yfin = CSng(Me.MyOuv(Indice).yPos - Me.MyOuv(Indice).Hauteur / 2.0#)
            yDeb = CSng(Me.MyOuv(Indice).yPos + Me.MyOuv(Indice).Hauteur / 2.0#)
            Me.AddCoteFond(MyGr, MyParAff, enu_Orientation.Vertical, xFin, xDeb, yfin, yDeb, Me.MyOuv(Indice).yPos _
                           , MyBrushFond, True, True, enu_InfoCote.OuvHauteur, Indice, False)
        End If

        '----------------------------------------------------------------------------------
        'texte shape en bas automatique
        '----------------------------------------------------------------------------------
        Select Case Me.MyOuv(Indice).Shape
            ' Any other shape leaves sValeur unassigned before it is drawn and measured below.
            Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                sValeur = str_Circular
            Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                sValeur = str_Rectangular
        End Select

        ' The label is centred on the right edge, 40 % of the height below the centre. yPos 300
        ' and Hauteur 400 give 300 - 160 = 140. This uses Hauteur for circles as well.
        xFin = CSng(Me.XAffichageOuverture(Indice) + Me.MyOuv(Indice).Largeur / 2.0#)
        yDeb = CSng(Me.MyOuv(Indice).yPos - Me.MyOuv(Indice).Hauteur / 2.0# * 0.8)
        Call AddTexteFond(MyGr, MyPenBrushCotation, sValeur, MyFontCotation, xFin, yDeb _
                          , MyParAff, HorizontalAlignment.Center, VerticalAlignement.Middle _
                          , MyBrushFond, MyPenCotation)

        '------------------------------------------------------------------------
        'stocker l'info texte en plan
        '------------------------------------------------------------------------
        lgStr = CSng(MyGr.MeasureString(sValeur, MyFontCotation).Width / MyParAff.CRed)
        lgHT = CSng(MyGr.MeasureString(sValeur, MyFontCotation).Height / MyParAff.CRed)
        With StrZone
            .Info = enu_InfoCote.OuvShape
            .Valeur = sValeur
            .xLeft = xFin - lgStr / 2.0
            .xRight = xFin + lgStr / 2.0
            .yBottom = yDeb - lgHT / 2.0
            .yTop = yDeb + lgHT / 2.0
            .Indice = Indice
        End With
        ' Every entry appended here stays in ZoneCotes in drawing order. IsSurZone tests entries
        ' by position, and IndiceZoneCoteLargeurOuv returns that position.
        ZoneCotes.Add(StrZone)


        'valeur excentrement en haut droit
        '----------------------------------------------
        Epaisseur = lgHT
        ' The tick length is the smaller of a fifth of the upper section height and an eighth of
        ' the opening width. Ht 500 gives 100 and width 600 gives 75, so the ticks are 75 long.
        MARGEX = CSng(Math.Min(Me.MyBeam.SectionSup.Ht / 5, Me.MyOuv(Indice).Largeur / 8.0#))

        ' One tick marks mid-height of the upper section at Ht / 2, just right of the opening's
        ' right edge. A second tick is offset from it by the eccentricity, and the value is
        ' written left-aligned from the tick's outer end.
        Excentricite = Me.MyOuv(Indice).Excentrement(Me.MyBeam.SectionSup.Ht / 2.0#)
        xFin = CSng(Me.XAffichageOuverture(Indice) + Me.MyOuv(Indice).Largeur / 2.0# + MARGEX)
        yfin = CSng(Me.MyBeam.SectionSup.Ht / 2.0#)
        Call AddLigne(MyGr, MyPenCotation, xFin, yfin, xFin - MARGEX, yfin, MyParAff)

        yfin = CSng(yfin + Excentricite)
        sValeur = PrepareStringInUnitLocal(Excentricite)
        Call AddLigne(MyGr, MyPenCotation, xFin, yfin, xFin - MARGEX, yfin, MyParAff)
        Call AddTexteFond(MyGr, MyPenBrushCotation, sValeur, MyFontCotation, xFin, yfin _
                          , MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle _
                          , MyBrushFond, MyPenCotation)
        '----------------------------------------------
        'stockage info texte excentrement
        '----------------------------------------------
        lgStr = CSng(MyGr.MeasureString(sValeur, MyFontCotation).Width / MyParAff.CRed)
        ' StrZone is reused from the shape label, so every field is overwritten. The zone starts
        ' at xFin because the text is left-aligned there, and it reuses lgHT from the shape label
        ' as its height.
        With StrZone
            .Info = enu_InfoCote.OuvExcentricite
            .Valeur = sValeur
            .xLeft = xFin
            .xRight = xFin + lgStr
            .yBottom = yfin - lgHT / 2.0
            .yTop = yfin + lgHT / 2.0
            .Indice = Indice
        End With
        ZoneCotes.Add(StrZone)

    End Sub 'DrawInfoOuverture

    ''' <summary>
    ''' Draws the chain of centre-to-centre spacings, the two end distances to the supports and the
    ''' overall span. tabPos gives opening indices in chain order and needs at least nbOuv entries.
    ''' Consecutive entries are measured against each other, so the loop draws nothing when there
    ''' are fewer than two openings.
    ''' </summary>
    Private Sub DrawCotesEntraxes(ByVal MyGr As Graphics, ByVal lEditable As Boolean, ByVal tabPos() As Integer)

        Dim hauteurTexte As Single, LgOuv_1 As Single, LgOuv_2 As Single, xCoteSec As Single
        Dim yCoteSec As Single
        Dim i As Integer

        yCoteSec = 0
        xCoteSec = 0
        For i = 0 To nbOuv - 2
            LgOuv_1 = CSng(Me.XAffichageOuverture(tabPos(i)))
            LgOuv_2 = CSng(Me.XAffichageOuverture(tabPos(i + 1)))
            Call AddCoteFond(MyGr, MyParAff, enu_Orientation.Horizontal, LgOuv_1, LgOuv_2, xCoteSec,
                             yCoteSec, Me.yCoteEntraxes, MyBrushFond, True)
        Next
        ' Only these end distances can become editable label zones. They are stored with indices 0
        ' and nbOuv - 1, which are chain positions, not the tabPos entries used for their
        ' coordinates.
        If nbOuv > 0 Then
            LgOuv_1 = 0.0#
            LgOuv_2 = CSng(Me.XAffichageOuverture(tabPos(0)))
            Call AddCoteFond(MyGr, MyParAff, enu_Orientation.Horizontal, LgOuv_1, LgOuv_2, xCoteSec,
                             yCoteSec, Me.yCoteEntraxes, MyBrushFond, True, lEditable, enu_InfoCote.OuvPositionAGauche,
                             0, False)
            LgOuv_1 = CSng(Me.XAffichageOuverture(tabPos(nbOuv - 1)))
            LgOuv_2 = CSng(Me.MyBeam.PorteeH)
            Call AddCoteFond(MyGr, MyParAff, enu_Orientation.Horizontal, LgOuv_1, LgOuv_2, xCoteSec,
                             yCoteSec, Me.yCoteEntraxes, MyBrushFond, True, lEditable, enu_InfoCote.OuvPositionADroite,
                             nbOuv - 1, False)
        End If

        '------------------------------------------------------------------------
        'stockage cote
        '------------------------------------------------------------------------
        hauteurTexte = CSng(MyGr.MeasureString("X", MyFontCotation).Height / MyParAff.CRed)
        ' The overall span sits 1.5 text heights below the spacing chain so that the two rows of
        ' labels do not overlap. A 20-unit text height lowers it by 30.
        LgOuv_1 = 0.0#
        LgOuv_2 = CSng(Me.MyBeam.PorteeH)
        Call AddCoteFond(MyGr, MyParAff, enu_Orientation.Horizontal, LgOuv_1, LgOuv_2, xCoteSec, yCoteSec _
                        , CSng(Me.yCoteEntraxes - 1.5 * hauteurTexte), MyBrushFond, True)

    End Sub 'DrawCotesEntraxes

    ''' <summary>
    ''' Draws the width or diameter of every opening and the height of each rectangular one, using
    ''' the same geometry as DrawInfoOuverture. Whether their label zones are stored depends on
    ''' lEditable. These zones must exist before DrawCotesMontants runs if its gap labels are to be
    ''' constrained.
    ''' </summary>
    Private Sub DrawCotesDimensions(ByVal MyGr As Graphics, ByVal lEditable As Boolean)
        Dim xDeb As Single, xFin As Single
        Dim i As Integer
        Dim yDeb As Single, yfin As Single
        Dim InfoCote As enu_InfoCote

        '----------------------------------------------------------------------------------
        'cotation largeur ouverture
        '----------------------------------------------------------------------------------
        For i = 0 To nbOuv - 1
            xDeb = CSng(Me.XAffichageOuverture(i) - Me.MyOuv(i).Largeur / 2.0#)
            xFin = CSng(Me.XAffichageOuverture(i) + Me.MyOuv(i).Largeur / 2.0#)
            Select Case Me.MyOuv(i).Shape
                Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                    yfin = CSng(Me.MyOuv(i).yPos)
                    InfoCote = enu_InfoCote.OuvDiametre
                Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                    yfin = CSng(Me.MyOuv(i).yPos + Me.MyOuv(i).Hauteur / 2.0#)
                    InfoCote = enu_InfoCote.OuvLargeur
            End Select
            yDeb = yfin

            Me.AddCoteFond(MyGr, MyParAff, enu_Orientation.Horizontal, xDeb, xFin, yfin, yDeb, yCoteMontants _
                           , MyBrushFond, True, lEditable, InfoCote, i, False)
        Next

        '----------------------------------------------------------------------------------
        'cotation hauteur ouverture
        '----------------------------------------------------------------------------------
        For i = 0 To nbOuv - 1
            If Me.MyOuv(i).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE Then
                xDeb = CSng(Me.XAffichageOuverture(i) - Me.MyOuv(i).Largeur * 3.0# / 8.0#)
                xFin = xDeb
                yfin = CSng(Me.MyOuv(i).yPos - Me.MyOuv(i).Hauteur / 2.0#)
                yDeb = CSng(Me.MyOuv(i).yPos + Me.MyOuv(i).Hauteur / 2.0#)
                Me.AddCoteFond(MyGr, MyParAff, enu_Orientation.Vertical, xDeb, xFin, yfin, yDeb, Me.MyOuv(i).yPos _
                               , MyBrushFond, True, lEditable, enu_InfoCote.OuvHauteur, i, False)
            End If
        Next

    End Sub 'DrawCotesDimensions


    ''' <summary>
    ''' Draws the clear gaps between opening edges at the beam's HauteurOri level: support to first
    ''' opening, last opening to support, then each inner gap. A first opening at 1000 with width
    ''' 600 gives a left gap of 700.
    ''' </summary>
    Private Sub DrawCotesMontants(ByVal MyGr As Graphics, ByVal tabPos() As Integer)
        Dim LgOuv_1 As Single, LgOuv_2 As Single, yCoteMont As Single
        Dim i As Integer

        ' With no openings, tabPos(0) and MyOuv(tabPos(0)) below would have nothing to read.
        If nbOuv = 0 Then Return

        yCoteMont = CSng(Me.MyBeam.HauteurOri)

        LgOuv_1 = 0.0#
        LgOuv_2 = CSng(Me.XAffichageOuverture(tabPos(0)) - Me.MyOuv(tabPos(0)).Largeur / 2.0#)
        Call AddCoteFond(MyGr, MyParAff, enu_Orientation.Horizontal, LgOuv_1, LgOuv_2, Me.MyBeam.HauteurOri,
                         yCoteMont, yCoteMontants, MyBrushFond, True)
        LgOuv_1 = CSng(Me.XAffichageOuverture(tabPos(nbOuv - 1)) + Me.MyOuv(tabPos(nbOuv - 1)).Largeur / 2.0#)
        LgOuv_2 = CSng(Me.MyBeam.PorteeH)
        Call AddCoteFond(MyGr, MyParAff, enu_Orientation.Horizontal, LgOuv_1, LgOuv_2, Me.MyBeam.HauteurOri,
                         yCoteMont, yCoteMontants, MyBrushFond, True)
        For i = 0 To nbOuv - 2
            LgOuv_1 = CSng(Me.XAffichageOuverture(tabPos(i)) + Me.MyOuv(tabPos(i)).Largeur / 2.0#)
            LgOuv_2 = CSng(Me.XAffichageOuverture(tabPos(i + 1)) - Me.MyOuv(tabPos(i + 1)).Largeur / 2.0#)
            ' Inner gaps pass their chain position i, which AddCoteFondGestionCA uses to find the
            ' width labels on both sides of the gap.
            Call AddCoteFondGestionCA(MyGr, MyParAff, enu_Orientation.Horizontal, LgOuv_1, LgOuv_2, Me.MyBeam.HauteurOri,
                             yCoteMont, yCoteMontants, MyBrushFond, True, i)
        Next

    End Sub 'DrawCotesMontants

    ''' <summary>
    ''' Draws a gap dimension whose label is kept between the width labels of openings iPost and
    ''' iPost + 1. Their zones' xRight and xLeft are passed as horizontal bounds to the constrained
    ''' text path. If either zone is absent from ZoneCotes, for instance because the width
    ''' dimensions were drawn without zones, it falls back to the plain dimension.
    ''' </summary>
    Private Sub AddCoteFondGestionCA(ByRef MyGr As Graphics, ByRef ParAffLoc As strAffichage _
                               , ByVal Orientation As enu_Orientation, ByVal xOri As Single, ByVal xExt As Single, ByVal yOri As Single _
                               , ByVal yExt As Single, ByVal yCote As Single, ByVal MyBrushFond As Brush, ByVal lFond As Boolean _
                               , ByVal iPost As Integer)
        Dim iGauche As Integer, iDroite As Integer

        iGauche = Me.IndiceZoneCoteLargeurOuv(iPost)
        iDroite = IndiceZoneCoteLargeurOuv(iPost + 1)
        If iDroite >= 0 And iGauche >= 0 Then
            ' gestion contraine
            Call AddCoteFond(MyGr, ParAffLoc, Orientation, xOri, xExt, yOri, yExt, yCote, MyBrushFond, lFond, False _
                            , enu_InfoCote.Vide, 0, True, Me.ZoneCotes(iGauche).xRight, Me.ZoneCotes(iDroite).xLeft)
        Else
            Call AddCoteFond(MyGr, ParAffLoc, Orientation, xOri, xExt, yOri, yExt, yCote, MyBrushFond, lFond)
        End If

    End Sub 'AddCoteFondGestionCA

    ''' <summary>
    ''' Returns the position in ZoneCotes of the first width or diameter label stored for opening
    ''' iOuv, or -1. It returns -1 when iOuv is not below nbOuv, when the list is empty, or when no
    ''' entry matches. The kind searched for follows the opening's shape, matching what the drawing
    ''' routines stored.
    ''' </summary>
    Private Function IndiceZoneCoteLargeurOuv(ByVal iOuv As Integer) As Integer
        Dim InfoLargeurOuv As enu_InfoCote
        Dim lFind As Boolean
        Dim i, lgZone As Integer

        If iOuv < Me.nbOuv Then
            'info larg ouv
            If Me.MyOuv(iOuv).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE Then
                InfoLargeurOuv = enu_InfoCote.OuvDiametre
            Else
                InfoLargeurOuv = enu_InfoCote.OuvLargeur
            End If

            'recherche zone cote correspondante
            lgZone = Me.ZoneCotes.Count
            i = -1
            lFind = False
            ' i starts at -1 and is incremented before each test, so on exit it is the first
            ' matching position. When nothing matches, i is the last position and lFind is False.
            While i < lgZone - 1 And Not (lFind)
                i += 1
                lFind = Me.ZoneCotes(i).Indice = iOuv And Me.ZoneCotes(i).Info = InfoLargeurOuv
            End While

            If lFind = False Then
                ' non trouvé
                Return -1
            Else
                Return i
            End If
        Else
            Return -1
        End If

    End Function 'IndiceZoneCoteLargeurOuv

    ''' <summary>
    ''' Shorthand for a plain dimension: no label zone, InfoCote Vide and no horizontal constraint
    ''' on the text.
    ''' </summary>
    Private Sub AddCoteFond(ByRef MyGr As Graphics, ByRef ParAffLoc As strAffichage, ByVal Orientation As enu_Orientation _
                            , ByVal xOri As Single, ByVal xExt As Single, ByVal yOri As Single _
                            , ByVal yExt As Single, ByVal yCote As Single, ByVal MyBrushFond As Brush, ByVal lFond As Boolean)
        Call AddCoteFond(MyGr, ParAffLoc, Orientation, xOri, xExt, yOri, yExt, yCote, MyBrushFond, lFond, False _
                        , enu_InfoCote.Vide, 0, False)
    End Sub 'AddCoteFond

    ''' <summary>
    ''' Draws one dimension: an extension line from each anchor (xOri, yOri) and (xExt, yExt) to
    ''' level yCote, a double arrow along yCote and the value label centred between them. When
    ''' lZoneCote is set, it also records the label's area in ZoneCotes with InfoCote and IndCote,
    ''' so a click can find the label later.
    ''' </summary>
    Private Sub AddCoteFond(ByRef MyGr As Graphics, ByRef ParAffLoc As strAffichage, ByVal Orientation As enu_Orientation _
                             , ByVal xOri As Single, ByVal xExt As Single, ByVal yOri As Single _
                             , ByVal yExt As Single, ByVal yCote As Single, ByVal MyBrushFond As Brush, ByVal lFond As Boolean _
                             , ByVal lZoneCote As Boolean, _
                             ByVal InfoCote As enu_InfoCote, ByVal IndCote As Integer, ByVal lContrainteX As Boolean, _
                             Optional ByVal xGauche As Single = 0.0!, Optional ByVal xDroite As Single = 0.0!)
        Dim Valeur As Double
        Dim sValeur As String
        Dim hauteur As Single, Largeur As Single

        ''----------------------------------------------------------------------
        ''Attention : ici xOri est en unite latine
        ''----------------------------------------------------------------------
        Select Case Orientation
            ' General measures the straight distance between the anchors: (0, 0) to (3, 4) gives
            ' 5. Horizontal and Vertical take the absolute difference along one axis, so the order
            ' of the anchors does not matter.
            Case enu_Orientation.General
                'valleur / ref Op nul
                Valeur = Math.Sqrt((xExt - xOri) ^ 2.0# + (yExt - yOri) ^ 2.0#)
            Case enu_Orientation.Horizontal
                Valeur = Math.Abs(xExt - xOri)
            Case enu_Orientation.Vertical
                Valeur = Math.Abs(yExt - yOri)
        End Select
        '-------------------------------------
        'ligne de cote / maintenant on se place en unite concue (Me.UniteLongueur)
        sValeur = PrepareStringInUnitLocal(Valeur)
        Call AddLigne(MyGr, MyPenCotation, xOri, yOri, xOri, yCote, ParAffLoc)
        Call AddLigne(MyGr, MyPenCotation, xExt, yExt, xExt, yCote, ParAffLoc)
        Call AddFleche(MyGr, MyPenCotation, xOri, yCote, xExt, yCote, ParAffLoc, True, True)

        'create la zone de cote  'Attention si lFond <> lZoneCote : risque de bug
        lFond = lZoneCote

        '----------------------------------------------------------------------------
        'Attention ParAffLoc peut changer suivant proc
        '----------------------------------------------------------------------------
        If lFond Then
            ' After the assignment above, the text style depends only on lZoneCote. Zone labels
            ' get a background, while the others go through AddTexte, which alone receives
            ' lContrainteX and the xGauche/xDroite bounds.
            Call AddTexteFond(MyGr, MyPenBrushCotation, sValeur, MyFontCotation, (xOri + xExt) / 2 _
                              , yCote, ParAffLoc, HorizontalAlignment.Center, VerticalAlignement.Bottom _
                              , MyBrushFond, MyPenCotation)
        Else
            Call AddTexte(MyGr, MyPenBrushCotation, sValeur, MyFontCotation, (xOri + xExt) / 2 _
                             , yCote, ParAffLoc, HorizontalAlignment.Center, VerticalAlignement.Bottom, False _
                             , MyPenCotation, lContrainteX, xGauche, xDroite)
        End If

        '-------------------------------------
        'determiner la zone de text connaisssant la position 'centrale'
        '-------------------------------------
        If lZoneCote Then

            Dim xCoteOri As Double, Margin As Single
            Dim StrZone As struc_ZoneCote

            ' The zone is centred on the midpoint and measured with MyFont, converted to drawing
            ' units through CRed. It runs from a margin below yCote to one text height plus the
            ' margin above it, matching bottom-aligned text. A height of 20 gives a margin of 2
            ' and a band from yCote - 2 to yCote + 22.
            xCoteOri = (xOri + xExt) / 2.0#
            hauteur = CSng(MyGr.MeasureString(sValeur, MyFont).Height / MyParAff.CRed)
            Largeur = CSng(MyGr.MeasureString(sValeur, MyFont).Width / MyParAff.CRed)
            Margin = CSng(hauteur * 0.1)

            With StrZone
                .xLeft = CSng(xCoteOri - Largeur / 2.0#)
                .xRight = CSng(xCoteOri + Largeur / 2.0#)
                .yBottom = CSng(yCote - Margin)
                .yTop = CSng(yCote + hauteur + Margin)
                .Info = InfoCote
                .Valeur = sValeur
                .Indice = IndCote

            End With

            'mise a jour zone cote
            Me.ZoneCotes.Add(StrZone)
        End If

    End Sub 'AddCoteFond

    ''' <summary>
    ''' Recuperer la chaine formatee en unite local , Param  en unité de db
    ''' </summary>
    ''' <param name="Valeur">Valeur en db</param>
    ''' <returns>format str</returns>
    ''' <remarks></remarks>
    Private Function PrepareStringInUnitLocal(ByVal Valeur As Double) As String

        ' Converts a length by dividing it by the factor kUnitLongueur(indUnitLocal), so changing
        ' indUnitLocal changes every label on the next repaint. With a factor of 10, 2500 becomes
        ' 250. GetFormatSignificatif then picks the format string for that converted value.
        Dim ValeurUnitLocale As Double, ValueStrFormat As String
        Dim sFormat As String

        'valeur en unite cote
        ValeurUnitLocale = Valeur / kUnitLongueur(Me.indUnitLocal)
        'format significatif
        sFormat = GetFormatSignificatif(ValeurUnitLocale, 4, 1)
        'formatage
        ValueStrFormat = Format(ValeurUnitLocale, sFormat)

        'restitution
        Return ValueStrFormat

    End Function 'PrepareStringInUnitLocal

    ''' <summary>
    ''' Drives hover and drag. While an opening is being dragged, it computes the constrained
    ''' position xNew and repaints, so the dimensions follow the pointer. Otherwise it finds what
    ''' lies under the pointer and repaints only when that changes.
    ''' </summary>
    Private Sub img_Main_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles img_Dessin.MouseMove

        'infos position souris
        Me.xSouris = e.X
        Me.ySouris = e.Y

        ' lDropOuv is set by MouseDown on an opening and cleared by MouseUp, so this branch runs
        ' only between the two.
        If lDropOuv Then
            'droag en cours

            'cacul nouvelle position ouverture
            Dim lOK As Boolean
            xNew = NouvelleXSection(Me.xSouris, Me.ySouris, lOK)

            'gestion cellule selectionnee
            Dim lReDraw As Boolean
            ' The threshold is one hundredth of the span, so PorteeH 8000 gives 80. Beyond that, a
            ' selection that does not contain the dragged opening is dropped.
            lReDraw = Math.Abs(xNew - Me.MyOuv(Me.iCellMouseMove).xPos) > MyBeam.PorteeH / 100
            If lReDraw And Me.SelectedCells.Count > 0 Then
                If Not Me.SelectedCells.Contains(Me.iCellMouseMove) Then
                    Me.SelectedCells.Clear()
                End If
            End If

            'redessin
            Me.img_Dessin.Invalidate()

            'affichage gestion des info
            Me.etq_Espion.Text = "Move " & xNew & " Ouverture no " & iCellMouseMove
            ' NouvelleXSection clears lOK when it had to clamp or push the position out of a gap.
            ' The cursor then shows that the opening will not land where the pointer is.
            If lOK Then
                Me.img_Dessin.Cursor = MyCursor
            Else
                Me.img_Dessin.Cursor = MyCursorI
            End If

        Else
            'recherche icone
            WhereIsTheMouse()

            'insertion nouvelle section
            If iCellMouseMove > -1 Then
                ' Resetting xNew to the hovered opening's stored xPos makes XAffichageOuverture
                ' draw it where it already is until a drag starts.
                Me.xNew = CSng(Me.MyOuv(iCellMouseMove).xPos)
            End If


            'rafraichissement que si necessaire
            If Me.iCellMouseMove <> Me.iCellMouseMovePrev Then
                ' Not applies to the comparison before And. So PositionsMaxiOuverture runs for a
                ' newly hovered opening only when it is a real opening (index > -1) that differs
                ' from IndiceSeg.
                If Not Me.iCellMouseMove = Me.IndiceSeg And Me.iCellMouseMove > -1 Then
                    Me.PositionsMaxiOuverture(Me.iCellMouseMove)
                End If

                Me.img_Dessin.Invalidate()
                Me.iCellMouseMovePrev = Me.iCellMouseMove
            End If
            If iZoneCoteMMove <> iZoneCoteMMovePrev Then
                Me.iZoneCoteMMovePrev = Me.iZoneCoteMMove
            End If

            'affichage gestion des info
            If Me.iCellMouseMove >= 0 Then
                Me.etq_Espion.Text = "Ouverture " + Me.iCellMouseMove.ToString
                Me.img_Dessin.Cursor = Cursors.Hand
            ElseIf Me.iZoneCoteMMove >= 0 Then
                Me.etq_Espion.Text = "Zone " + Me.iZoneCoteMMove.ToString
                Me.img_Dessin.Cursor = Cursors.Hand
            Else
                Me.etq_Espion.Text = ""
                Me.img_Dessin.Cursor = Cursors.Default
            End If
        End If

    End Sub 'mouse move


    ''' <summary>
    ''' Turns the pointer's horizontal pixel offset since the drag began into a new opening
    ''' position. It then optionally snaps to the grid and to singular points, and finally forces
    ''' the result into the allowed segments xPosOuv. Row 0 of xPosOuv holds segment starts and row
    ''' 1 holds segment ends, in increasing order. lOK reports whether the result stayed where the
    ''' pointer put it.
    ''' </summary>
    Private Function NouvelleXSection(ByVal xSouris As Single, ByVal ySouris As Single, ByRef lOK As Boolean) As Single
        'recup nouvelle x 
        Dim xNew As Single
        Dim TolPosSegment As Double

        ' The offset is divided by CRed to get drawing units. For example, xPos 2500, a 50-pixel
        ' move and CRed 0.1 give 3000.
        xNew = CSng(Me.MyOuv(iCellMouseMove).xPos + (xSouris - Me.xInitial) / Me.MyParAff.CRed)
        If Me.lRegle Then
            ' Grid snapping rounds to the nearest multiple of xRegle: with xRegle 100, 3040
            ' becomes 3000.
            xNew = xRegle * CSng(Math.Round(xNew / xRegle))
        End If

        'alimentation affichage data
        If Me.lSingulier Then
            Dim iPt As Short
            iPt = -1
            lAttraction = False
            ' The first singular point closer than dAttraction wins and sets lAttraction, even if
            ' a later point is nearer.
            While iPt < nbPoints - 1 And Not (lAttraction)
                iPt += 1
                lAttraction = Math.Abs(Me.xPoints(iPt) - xNew) < Me.dAttraction
                If lAttraction Then
                    xNew = CSng(Me.xPoints(iPt))
                End If
            End While
        End If

        lOK = True

        TolPosSegment = 0

        If NbSegPosOuv > 0 Then

            ' Positions outside the outermost segments are clamped to them, which cancels any
            ' singular-point attraction.
            If xNew < Me.xPosOuv(0, 0) Then
                xNew = Me.xPosOuv(0, 0)
                Me.lAttraction = False
                lOK = False
            ElseIf xNew > Me.xPosOuv(1, NbSegPosOuv - 1) Then
                xNew = Me.xPosOuv(1, NbSegPosOuv - 1)
                Me.lAttraction = False
                lOK = False
            Else
                'recherche segment position possible
                Dim iseg As Integer, lTrouve As Boolean

                lTrouve = False
                iseg = -1
                While iseg < NbSegPosOuv - 1 And Not (lTrouve)
                    iseg += 1
                    ' A tolerance of 0.0001 keeps positions sitting exactly on a segment end from
                    ' being treated as falling in a gap.
                    lTrouve = xNew >= Me.xPosOuv(0, iseg) - 0.0001! And xNew <= Me.xPosOuv(1, iseg) + 0.0001!
                End While
                If lTrouve Then
                    iLastSeg = iseg
                Else
                    'pas trouve, recherche trou
                    lOK = False
                    lTrouve = False
                    iseg = -1
                    While iseg < NbSegPosOuv - 2 And Not (lTrouve)
                        iseg += 1
                        lTrouve = xNew > Me.xPosOuv(1, iseg) And xNew < xPosOuv(0, iseg + 1)
                    End While
                    If lTrouve Then
                        'on choisit fenetre + proche : gauche ou droite
                        Dim GaucheSeg As Double, DroiteSeg As Double
                        ' In a gap, the position moves to the nearer segment end. With segments
                        ' [0, 1000] and [1500, 3000], 1300 is 300 from the left end and 200 from
                        ' the right end, so it becomes 1500. Equal distances keep the left end.
                        GaucheSeg = xNew - Me.xPosOuv(1, iseg)
                        DroiteSeg = xPosOuv(0, iseg + 1) - xNew
                        If GaucheSeg > DroiteSeg Then
                            xNew = Me.xPosOuv(0, iseg + 1)
                        Else
                            xNew = Me.xPosOuv(1, iseg)
                        End If
                    Else
                        MsgBox("bug")
                    End If
                End If
            End If

        Else
            Me.etq_Espion.Text = "Bug MouseMove"
        End If

        ' When NbSegPosOuv is 0, the snapped position is returned without bounds and lOK stays
        ' True.
        Return xNew

    End Function

    ''' <summary>
    ''' Quelle cellule la souris survole t'elle
    ''' </summary>
    ''' <remarks>le resultat est stocke dans icellulesouris</remarks>
    Private Sub WhereIsTheMouse()
        ' Converts the pointer to world coordinates, then looks for a label zone first and only
        ' then for an opening. A label therefore wins over an opening lying under it. The first
        ' match in list order wins. Exceptions are caught and ignored, leaving the indices as far
        ' as they were set.
        If lBuild Then Exit Sub

        ' MouseMove refreshes xReel and yReel here, and IsSurZone and IsSurOuverture compare them
        ' in drawing units.
        Me.xReel = CSng(xUnivers(MyParAff, Me.xSouris))
        Me.yReel = CSng(yUnivers(MyParAff, Me.ySouris))

        'recherche icone

        Dim i As Integer, j As Integer
        Dim lFind As Boolean
        Dim NbZones As Integer

        i = -1
        NbZones = Me.ZoneCotes.Count()
        j = -1
        lFind = False
        Try
            While j < NbZones - 1 And Not (lFind)
                j = j + 1
                lFind = IsSurZone(j, Me.xReel, Me.yReel)
            End While

            ' A zone hit clears iCellMouseMove, so MouseDown and the drag logic never act on an
            ' opening at the same time.
            If lFind Then
                'une zone selectionnee
                Me.iZoneCoteMMove = j
                Me.iCellMouseMove = -1
            End If


            If Not (lFind) Then
                Me.iZoneCoteMMove = -1

                While i < Me.nbOuv - 1 And Not (lFind)
                    i += 1
                    lFind = IsSurOuverture(i, Me.xReel, Me.yReel)
                End While
                'particularité : arrete a ','premiere vrai'

                'vrai trouvé stoper le bordel et maj affichage
                If lFind Then
                    Me.iCellMouseMove = i
                Else
                    Me.iCellMouseMove = -1
                End If
            End If


        Catch ex As Exception
        End Try

    End Sub 'WhereIsTheMouse

    ''' <summary>
    ''' Uses strict inequalities, so a pointer exactly on a zone's border does not count as inside
    ''' it.
    ''' </summary>
    Private Function IsSurZone(ByVal Indice As Integer, ByVal xReel As Single, ByVal yReel As Single) As Boolean
        Dim StrZone As struc_ZoneCote
        Dim PrecisionSouris As Single

        StrZone = Me.ZoneCotes(Indice)
        IsSurZone = StrZone.xLeft < xReel And Me.ZoneCotes(Indice).xRight > xReel _
            And Me.ZoneCotes(Indice).yBottom - PrecisionSouris < yReel And _
            Me.ZoneCotes(Indice).yTop + PrecisionSouris > yReel

    End Function

    ''' <summary>
    ''' Tests the stored xPos, not the displayed xNew. A circle compares the squared distance with
    ''' Diametre² / 4, which avoids a square root. With diameter 400, a point 150 off on both axes
    ''' gives 45000 &gt; 40000 and is outside. Other shapes return False.
    ''' </summary>
    Private Function IsSurOuverture(ByVal Indice As Integer, ByVal xReel As Single, ByVal yReel As Single) As Boolean
        Dim RelDistX As Double

        Select Case Me.MyOuv(Indice).Shape
            Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                RelDistX = (xReel - Me.MyOuv(Indice).xPos) ^ 2.0# + (yReel - Me.MyOuv(Indice).yPos) ^ 2.0#
                Return RelDistX <= Me.MyOuv(Indice).Diametre ^ 2.0# / 4.0#
            Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                Return Math.Abs(xReel - Me.MyOuv(Indice).xPos) < MyOuv(Indice).Largeur / 2.0# _
                    And Math.Abs(yReel - Me.MyOuv(Indice).yPos) < MyOuv(Indice).Hauteur / 2.0#
        End Select
    End Function

    ''' <summary>
    ''' Cancels any pending duplication and commits an open dimension edit before acting on the
    ''' click. A label click opens that label for editing, and Ctrl-click toggles an opening in the
    ''' multi-selection. A plain click on an opening starts a drag from pixel xInitial, and a click
    ''' on empty space clears the selection.
    ''' </summary>
    Private Sub img_Dessin_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles img_Dessin.MouseDown

        'annule parametre dupplication et panneau ouvert
        Call AnnuleParametreDup()
        Call FermerPanDup()
        'si mode cotiation --> MAJ cote
        If Me.lEdit Then Call GestionSaisieCotation(True)
        If Me.iZoneCoteMMove > -1 Then
            Me.iZoneCoteEnSaisie = Me.iZoneCoteMMove
            Me.GererAffichageZoneSaisie()
            Me.etq_Spy.Text = " "
        ElseIf Me.iCellMouseMove > -1 Then

            ' Ctrl-click never starts a drag, so lDropOuv stays False and MouseUp does nothing for
            ' it.
            If My.Computer.Keyboard.CtrlKeyDown Then
                If SelectedCells.Contains(Me.iCellMouseMove) Then
                    SelectedCells.Remove(Me.iCellMouseMove)
                Else
                    Me.SelectedCells.Add(Me.iCellMouseMove)
                End If
                Call img_Dessin.Invalidate()
                Call MAJ_ZonesDupplication()
                Call MAJ_ToolbarSelectedOuv()
                Me.etq_Spy.Text = " "
            Else
                If Not (lDropOuv) Then
                    lDropOuv = True
                    xInitial = e.X
                    Me.img_Dessin.Cursor = MyCursorI
                    ' PositionsMaxiOuverture runs before any MouseMove in drag mode, so
                    ' NouvelleXSection finds NbSegPosOuv and xPosOuv for this opening. The status
                    ' text then shows the outermost allowed positions.
                    Me.PositionsMaxiOuverture(Me.iCellMouseMove)
                    Me.img_Dessin.Invalidate()
                    If NbSegPosOuv > 0 Then
                        Me.etq_Espion.Text = " Ouverture no " & Me.iCellMouseMove & " xmin = " & _
                            xPosOuv(0, 0) & "  / xmax = " & Me.xPosOuv(1, NbSegPosOuv - 1)
                    Else
                        Me.etq_Espion.Text = " Ouverture no " & Me.iCellMouseMove
                    End If
                    Call MAJ_ToolbarSelectedOuv()
                End If
            End If
        Else
            Me.etq_Spy.Text = " "
            If SelectedCells.Count > 0 Then
                SelectedCells.Clear()
                Call MAJ_ToolbarSelectedOuv()
                Call img_Dessin.Invalidate()
            End If
        End If

    End Sub 'MOUSEDOWN

    ''' <summary>
    ''' Enables toolbar buttons from the selection count: single-opening actions need exactly one
    ''' selected opening. Repeating a duplication also needs that the last action was a duplication
    ''' and that ValidePosition returns 0 for the last duplicate's position plus DeltaDup. For
    ''' example, a duplicate at 3000 with DeltaDup 800 tests 3800.
    ''' </summary>
    Private Sub MAJ_ToolbarSelectedOuv()

        Me.ToolStrip_Modify.Enabled = SelectedCells.Count = 1
        Me.ToolStrip_Supprime.Enabled = SelectedCells.Count >= 1
        Me.ToolStrip_SelectPrevious.Enabled = SelectedCells.Count = 1
        Me.ToolStrip_SelectNext.Enabled = SelectedCells.Count = 1
        Me.ToolStrip_Unselect.Enabled = SelectedCells.Count > 0
        Me.ToolStrip_SelectLast.Enabled = nbOuv > 0
        Me.ToolStrip_SelectFirst.Enabled = nbOuv > 0

        Me.ToolStrip_DupplicateD.Enabled = SelectedCells.Count = 1 And lPosDupD
        Me.ToolStrip_DupplicateG.Enabled = SelectedCells.Count = 1 And lPosDupG

        If SelectedCells.Count = 1 And (lPosDupD Or lPosDupG) Then

            If lJustDup Then
                If ValidePosition(CSng(Me.MyOuv(Me.iCellLastDup).xPos + Me.DeltaDup), Me.NbSegPosDup, xPosDup) = 0 Then
                    Me.ToolStrip_RepeterDup.Enabled = True
                Else
                    Me.ToolStrip_RepeterDup.Enabled = False
                End If
            Else
                Me.ToolStrip_RepeterDup.Enabled = False
            End If

        Else
            Me.ToolStrip_RepeterDup.Enabled = False
        End If

    End Sub 'MAJ_ToolbarSelectedOuv

    ''' <summary>
    ''' With exactly one selected opening, PositionsMaxiDupplique is run for it. Otherwise
    ''' NbSegPosOuv is reset to 0.
    ''' </summary>
    Private Sub MAJ_ZonesDupplication()
        If Me.SelectedCells.Count = 1 Then
            PositionsMaxiDupplique(Me.SelectedCells(0))
        Else
            NbSegPosOuv = 0
        End If
    End Sub

    Private Sub img_Dessin_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles img_Dessin.MouseUp
        Dim lShift As Boolean

        ' Only a drag begun by MouseDown is handled, and lDropOuv is cleared first so later
        ' MouseMove events return to hover mode.
        If lDropOuv Then
            lDropOuv = False
            'recuperation deplacement 
            lShift = Math.Abs(MyOuv(iCellMouseMove).xPos - xNew) > 0.001
            If lShift Then
                'update nouvelle valeur puis ranking
                MyOuv(iCellMouseMove).xPos = xNew
                ClasserOuvertures()

                'reinit zone interverrouillage
                NbSegPosOuv = 0

                'update valeurs dupplication
                MAJ_ZonesDupplication()
                Call MAJ_ToolbarSelectedOuv()
                ' When the moved opening is the last duplicate, DeltaDup becomes its new distance
                ' from the original. An original at 2000 and a duplicate moved to 3000 give 1000,
                ' which the repeat-duplication button then uses.
                If iCellMouseMove = iCellLastDup Then
                    DeltaDup = CSng(MyOuv(iCellMouseMove).xPos - MyOuv(iCellOriDup).xPos)
                End If

                'reinit conflits
                InitialiseConflits()
                img_Dessin.Invalidate()
            Else
                'gestion selection
                If SelectedCells.Contains(iCellMouseMove) Then
                    SelectedCells.Remove(iCellMouseMove)
                    Call MAJ_ToolbarSelectedOuv()
                Else
                    If SelectedCells.Count = 0 Then
                        SelectedCells.Add(iCellMouseMove)
                        MAJ_ZonesDupplication()
                        Call MAJ_ToolbarSelectedOuv()
                    Else
                        SelectedCells.Clear()
                        SelectedCells.Add(iCellMouseMove)
                        MAJ_ZonesDupplication()
                    End If
                End If

                Call MAJ_ToolbarSelectedOuv()

            End If
            img_Dessin.Cursor = Cursors.Hand

        End If

    End Sub 'MOUSEUP
    ''' <summary>
    ''' X en fonction des ouvertures et &O2 mobile
    ''' </summary>
    ''' <param name="Indice"></param>
    ''' <returns></returns>
    ''' <remarks>à verifier les valeurs possibles</remarks>
    Private Function XAffichageOuverture(ByVal Indice As Integer) As Double

        ' The hovered or dragged opening is shown at xNew. Hover sets xNew to the opening's own
        ' xPos, so it moves on screen only during a drag.
        If Indice = iCellMouseMove Then
            Return xNew
        Else
            Return MyOuv(Indice).xPos
        End If

    End Function 'XAffichageOuverture

    Private Sub MAJ_ParametreRechercheSouris()
        ' Tolerances fixed in pixels are turned into drawing units by dividing by CRed. With CRed
        ' 0.5, dAttraction becomes 20 units. They must be recomputed whenever CRed changes, or
        ' snapping would keep the old pixel size.
        MARGEMIN = 10 / Me.MyParAff.CRed
        SphereAttractX = 11 / MyParAff.CRed
        SphereAttractY = 11 / MyParAff.CRed
        dAttraction = 10 / MyParAff.CRed
    End Sub


    Private Sub ToolStrip_CmbSingulier_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip_CmbSingulier.SelectedIndexChanged
        Dim lUpdateAffichage As Boolean

        ' The combo index selects a value in tabSingular. The singular points, which
        ' NouvelleXSection snaps to, are rebuilt only when that value actually changes.
        lUpdateAffichage = Me.nbSingular <> Me.tabSingular(Me.ToolStrip_CmbSingulier.SelectedIndex)

        'nouvelle valeur
        nbSingular = Me.tabSingular(Me.ToolStrip_CmbSingulier.SelectedIndex)

        'recalcul positionsinguliers
        If lUpdateAffichage Then
            Me.InitialisePointsSinguliers()
            img_Dessin.Invalidate()
        End If

    End Sub

    Private Sub ToolStrip_CmbUnites_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip_CmbUnites.SelectedIndexChanged
        Dim lUpdateAffichage As Boolean

        ' indUnitLocal is read by PrepareStringInUnitLocal, so the repaint redraws every label in
        ' the new unit.
        lUpdateAffichage = indUnitLocal <> Me.ToolStrip_CmbUnites.SelectedIndex
        Me.indUnitLocal = CShort(Me.ToolStrip_CmbUnites.SelectedIndex)

        If lUpdateAffichage Then
            img_Dessin.Invalidate()
        End If

    End Sub

    Private Sub Frm_DecoupeLWO_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' A new client size needs a repaint and moves the unit and input panels. The
        ' dimension-text position is updated only while a dimension is being edited.
        Me.img_Dessin.Invalidate()
        PositionInfoUnites()
        PositionInfoSaisie()
        If lEdit Then PositionneTexteCotation()
    End Sub
End Class
