Partial Public Class Frm_DecoupeLWO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Identifies which dimension an edit zone controls; Vide marks a zone that edits nothing.
    ''' </summary>
    Private Enum enu_InfoCote
        OuvPositionAGauche
        OuvPositionADroite
        OuvLargeur
        OuvHauteur
        OuvDiametre
        OuvShape
        OuvExcentricite
        Vide

    End Enum

    Private Enum enu_Orientation
        Horizontal
        Vertical
        General

    End Enum

    ''' <summary>
    ''' One clickable dimension zone, given as a rectangle in drawing coordinates, with what it
    ''' edits, its displayed text and its numeric value.
    ''' </summary>
    Private Structure struc_ZoneCote
        Public xLeft As Single, xRight As Single, yBottom As Single, yTop As Single
        Public Info As enu_InfoCote
        Public Valeur As String
        Public xValeur As Double
        Public Indice As Integer

    End Structure

    '®PositionneTexteCotation================================================================================
    Private Sub PositionneTexteCotation()
        'Positionnement du textebox pour la cotation
        Me.txt_Cotation.Left = xEcran(MyParAff, Me.ZoneCotes(iZoneCoteMMove).xLeft)
        ' The text box's top-left corner comes from the zone's xLeft and yBottom, passed through
        ' xEcran and yEcran with MyParAff.
        Me.txt_Cotation.Top = yEcran(MyParAff, Me.ZoneCotes(iZoneCoteMMove).yBottom)

    End Sub

    ''' <summary>
    ''' Only DoubleSided longitudinal stiffening selects the stiffened ratios; the offset is the
    ''' opening's yPos measured from HMembInfOri.
    ''' </summary>
    Private Sub EnveloppesLargeur(ByVal Indice As Integer, ByRef ValMin As Double, ByRef ValMax As Double)
        Dim lRaidi As Boolean = MyOuv(Indice).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
        EnveloppesLargeur(MyOuv(Indice).Hauteur, MyOuv(Indice).yPos - MyBeam.HMembInfOri, MyOuv(Indice).xPos, lRaidi, ValMin, ValMax)
    End Sub
    ''' <summary>
    ''' For a beam type other than the two handled, Ratio keeps its default of 0, so ValMax comes
    ''' out 0.
    ''' </summary>
    Private Sub EnveloppesLargeur(ByVal Hauteur As Double, ByVal Excentrement As Double, ByVal xPosition As Double, ByVal lRaidi As Boolean, ByRef ValMin As Double, ByRef ValMax As Double)
        Dim HTe As Double
        Dim Ratio As Double


        If lRaidi Then
            Select Case MyBeam.Type
                Case Cls_Beam.Enu_TypeBeam.LWOAcier
                    Ratio = Me.RatioLSURHACIERRAIDI

                Case Cls_Beam.Enu_TypeBeam.LWOMixte
                    Ratio = Me.RatioLSURHMIXTERAIDI

            End Select

        Else
            Select Case MyBeam.Type
                Case Cls_Beam.Enu_TypeBeam.LWOAcier
                    Ratio = Me.RatioLSURHACIER

                Case Cls_Beam.Enu_TypeBeam.LWOMixte
                    Ratio = Me.RatioLSURHMIXTE

            End Select
        End If


        ' With no height yet, the largest allowed height for a zero width is used instead; for
        ' example a height of 300 and a ratio of 2 give a maximum width of 600.
        If Hauteur = 0 Then
            EnveloppesHauteur(Excentrement, MyBeam.SectionSup, 0, ValMin, HTe)

            ValMax = HTe * Ratio
        Else
            ValMax = Hauteur * Ratio
        End If
        ' Overwrites the ValMin that EnveloppesHauteur wrote, so the minimum width is always
        ' HauteurOUVMIN.
        ValMin = Me.HauteurOUVMIN

    End Sub
    ''' <summary>
    ''' The offset comes from the opening's Excentrement method here, whereas the width and diameter
    ''' overloads subtract HMembInfOri from yPos themselves.
    ''' </summary>
    Private Sub EnveloppesHauteur(ByVal Indice As Integer, ByRef ValMin As Double, ByRef ValMax As Double)
        EnveloppesHauteur(MyOuv(Indice).Excentrement(MyBeam.HMembInfOri), MyBeam.SectionSup, MyOuv(Indice).Largeur, ValMin, ValMax)
    End Sub
    Private Sub EnveloppesHauteur(ByVal Excentrement As Double, ByVal MySection As Cls_Section, ByVal Largeur As Double, ByRef ValMin As Double, ByRef ValMax As Double)
        'Rem: Criteres epaisseur minimale non implementes
        Dim HTe As Double = MySection.Ht
        Dim Ratio As Double

        Select Case MyBeam.Type
            Case Cls_Beam.Enu_TypeBeam.LWOAcier
                Ratio = Me.RatioLSURHACIER

            Case Cls_Beam.Enu_TypeBeam.LWOMixte
                Ratio = Me.RatioLSURHMIXTE

        End Select

        ' The minimum height keeps the width-to-height ratio; for example a width of 600 and a
        ' ratio of 2 require at least 300, unless HauteurOUVMIN is larger.
        ValMin = System.Math.Max(Me.HauteurOUVMIN, Largeur / Ratio)

        Dim DistanceMINEntreVoileEtPevb As Double
        DistanceMINEntreVoileEtPevb = System.Math.Max(MySection.Rc + DistanceMINCONGE, DistanceMINSEMELLE)

        ' HTe becomes the depth each tee above and below the opening must keep: the larger of a
        ' width-based limit and a section-height-based limit.
        HTe = System.Math.Max(Largeur / LimitesLWO.RatioHTeSurARectMin, HTe * LimitesLWO.RatioHTeSurHRectMin)

        If LimitesLWO.lAlsoApplyRect Then

            ' When lAlsoApplyRect is set, each tee must also be at least the flange thickness plus
            ' the fillet or flange clearance.
            HTe = System.Math.Max(HTe, MySection.Tf + DistanceMINEntreVoileEtPevb)

        End If

        ' Example: with HauteurOri 600, HTe 120 and a ratio cap above 360, ValMax is 360; an
        ' offset of 20 then lowers it to 320.
        ValMax = System.Math.Min(LimitesLWO.RatioMaxAsurHRectangulaire * MyBeam.HauteurOri, MyBeam.HauteurOri - 2 * HTe)

        ValMax = ValMax - 2 * System.Math.Abs(Excentrement)
    End Sub
    Private Sub EnveloppesDiametre(ByVal Indice As Integer, ByRef ValMin As Double, ByRef ValMax As Double)
        Dim Excentrement As Double = MyOuv(Indice).yPos - MyBeam.HMembInfOri
        EnveloppesDiametre(Excentrement, MyOuv(Indice).xPos, ValMin, ValMax)
    End Sub
    Private Sub EnveloppesDiametre(ByVal Excentrement As Double, ByVal xPosition As Double, ByRef ValMin As Double, ByRef ValMax As Double)
        ValMin = Me.HauteurOUVMIN

        Dim DistanceMINEntreVoileEtPevb As Double
        DistanceMINEntreVoileEtPevb = System.Math.Max(MyBeam.SectionSup.Rc + DistanceMINCONGE, DistanceMINSEMELLE)


        ' Example: height 600, offset 10, Tf 15 and clearance 20 give 600 − 20 − 70 = 510, which
        ' is then capped by RatioMaxAsurHCirculaire times the height.
        ValMax = MyBeam.HauteurOri - 2 * System.Math.Abs(Excentrement) - 2 * (MyBeam.SectionSup.Tf + DistanceMINEntreVoileEtPevb)
        ValMax = System.Math.Min(LimitesLWO.RatioMaxAsurHCirculaire * MyBeam.HauteurOri, ValMax)

    End Sub
    ''' <summary>
    ''' Gives the allowed range of the centre's x. The first and last openings are bounded by the
    ''' minimum end post plus half of Diametre. Openings in between are bounded by their neighbours'
    ''' xPos and the minimum centre spacing.
    ''' </summary>
    Private Sub EnveloppePosition(ByVal Indice As Integer, ByVal lLeft As Boolean, ByRef ValMin As Double, ByRef ValMax As Double)

        'Minimum
        If Indice = 0 Then
            ValMin = LargeurMinMontantExtLoc(Indice) + MyOuv(Indice).Diametre / 2
        Else
            ValMin = MyOuv(Indice - 1).xPos + EntraxeMinInterOuv(Indice - 1, Indice)
        End If

        'Maximum
        If Indice = nbOuv - 1 Then
            ValMax = MyBeam.PorteeH - (LargeurMinMontantExtLoc(Indice) + MyOuv(Indice).Diametre / 2)
        Else
            ValMax = MyOuv(Indice + 1).xPos - EntraxeMinInterOuv(Indice, Indice + 1)
        End If

        ' Measured from the right end instead, the range is mirrored: with PorteeH 6000 and a
        ' range of 500 to 2000, the result is 4000 to 5500.
        If lLeft = False Then
            Dim ValMin2 As Double = MyBeam.PorteeH - ValMax
            ValMax = MyBeam.PorteeH - ValMin
            ValMin = ValMin2
        End If

    End Sub
    Private Sub EnveloppeExcentrement(ByVal Indice As Integer, ByRef ValMin As Double, ByRef ValMax As Double)

        Dim lCircular As Boolean = MyOuv(Indice).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
        Dim HT As Double = MyOuv(Indice).Hauteur
        Dim LARGE As Double = MyOuv(Indice).Largeur

        EnveloppeExcentrement(lCircular, HT, LARGE, ValMin, ValMax)

    End Sub
    ''' <summary>
    ''' Gives the largest vertical offset of the centre; the range is symmetric, and it is empty
    ''' when ValMax comes out negative.
    ''' </summary>
    Private Sub EnveloppeExcentrement(ByVal lCircular As Boolean, ByVal Hauteur As Double, ByVal Largeur As Double, ByRef ValMin As Double, ByRef ValMax As Double)

        If lCircular Then
            If Hauteur = 0 Then
                ValMax = (MyBeam.HauteurOri - Me.HauteurOUVMIN) / 2 - System.Math.Max(MyBeam.SectionSup.Rc + DistanceMINCONGE, DistanceMINSEMELLE) - MyBeam.SectionSup.Tf
            Else
                ' Example: height 600, opening 300, clearance 20 and Tf 15 give 150 − 20 − 15 =
                ' 115, so the range is −115 to 115.
                ValMax = (MyBeam.HauteurOri - Hauteur) / 2 - System.Math.Max(MyBeam.SectionSup.Rc + DistanceMINCONGE, DistanceMINSEMELLE) - MyBeam.SectionSup.Tf
            End If

        Else

            ' For a rectangle, the tee left by the offset must be at least the width (or
            ' HauteurOUVMIN) divided by RatioHTeSurARectMin.
            ValMax = (MyBeam.HauteurOri - System.Math.Max(HauteurOUVMIN, Hauteur)) / 2 - System.Math.Max(Largeur, HauteurOUVMIN) / LimitesLWO.RatioHTeSurARectMin

            If LimitesLWO.lAlsoApplyRect Then
                ValMax = System.Math.Min(ValMax, (MyBeam.HauteurOri - Hauteur) / 2 - System.Math.Max(MyBeam.SectionSup.Rc + DistanceMINCONGE, DistanceMINSEMELLE) - MyBeam.SectionSup.Tf)
            End If

        End If

        ValMin = -ValMax

    End Sub

    '®GestionEnterTextBox================================================================================
    Private Sub GestionEnterTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Cotation.Enter
        ' sender is late-bound as Object. Keeping the selection visible and selecting all the text
        ' lets a typed value replace the old one.
        sender.HideSelection = False
        sender.selectall()

    End Sub
    '®GestionExitTextBox================================================================================
    Private Sub GestionExitTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Cotation.Leave
        sender.HideSelection = True

    End Sub
    '®img_SpecialBtn================================================================================
    Private Sub img_SpecialBtn_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_SpecialBtn.Paint
        RePaintSpecialBtn(e.Graphics, img_SpecialBtn.ClientRectangle.Size.Width, img_SpecialBtn.ClientRectangle.Size.Height, lMouseOnSpcBtn, lShowHelp)
    End Sub

    ''' <summary>
    ''' The parameters shadow the sWI and sHI fields. The background and raised bevel are drawn only
    ''' while hovered or while help is shown.
    ''' </summary>
    Private Sub RePaintSpecialBtn(ByVal MyGr As System.Drawing.Graphics, ByVal sWI As Single, ByVal sHI As Single, ByVal lMouseOn As Boolean, ByVal lHelpIsShown As Boolean)
        Dim ColorBorderArrow As Color = Color.DarkGray
        Dim PenArrow As New Pen(ColorBorderArrow, 2)
        Dim PenBorderLight As New System.Drawing.Pen(Color.White, 1)
        Dim PenBorderDark As New System.Drawing.Pen(Color.LightSlateGray, 1)
        Dim xTopLeft As New PointF(0, sHI)
        Dim xBottomRight As New PointF(sWI, sHI)

        ' Both gradient colours are the same, so the fill is a plain LightGray.
        Dim BrushBackGround As New System.Drawing.Drawing2D.LinearGradientBrush(xTopLeft, xBottomRight, Color.LightGray, Color.LightGray)
        Dim fPercentArrowYCoord As Single = 1 / 3 'derniere ligne bouton: DarkGray
        '1ere ligne: Selon Help, LightGray
        Dim fPercentArrowXCoord As Single = 1 / 4
        Dim yLittleArrowFirstLine As Single
        Dim yLittleArrowLastLine As Single

        If lMouseOn Or lHelpIsShown Then
            MyGr.FillRectangle(BrushBackGround, 0, 0, sWI, sHI)
            MyGr.DrawLine(PenBorderLight, 0, 0, sWI, 0)
            MyGr.DrawLine(PenBorderLight, 0, 0, 0, sHI)

            MyGr.DrawLine(PenBorderDark, sWI - 1, sHI - 1, sWI - 1, 1)
            MyGr.DrawLine(PenBorderDark, sWI - 1, sHI - 1, 1, sHI - 1)
        End If

        ' With help hidden, the chevron runs from one third of the height at the sides down to two
        ' thirds at the centre, pointing down; with help shown it points up.
        If lHelpIsShown = False Then
            yLittleArrowLastLine = 1 - fPercentArrowYCoord
            yLittleArrowFirstLine = fPercentArrowYCoord
        Else
            yLittleArrowFirstLine = 1 - fPercentArrowYCoord
            yLittleArrowLastLine = fPercentArrowYCoord
        End If

        MyGr.DrawLine(PenArrow, sWI * fPercentArrowXCoord, sHI * yLittleArrowFirstLine, sWI / 2, sHI * yLittleArrowLastLine)
        MyGr.DrawLine(PenArrow, sWI * (1 - fPercentArrowXCoord), sHI * yLittleArrowFirstLine, sWI / 2, sHI * yLittleArrowLastLine)

        ' Pens and brush are created on each paint and disposed here.
        BrushBackGround.Dispose()
        PenArrow.Dispose()
        PenBorderLight.Dispose()
        PenBorderDark.Dispose()


    End Sub

    Private Sub img_SpecialBtn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles img_SpecialBtn.MouseEnter
        lMouseOnSpcBtn = True
        ' Invalidate makes the Paint handler redraw with the new hover state.
        img_SpecialBtn.Invalidate()
    End Sub
    Private Sub img_SpecialBtn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles img_SpecialBtn.MouseLeave
        lMouseOnSpcBtn = False
        img_SpecialBtn.Invalidate()
    End Sub

    Private Sub img_SpecialBtn_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles img_SpecialBtn.MouseClick
        ShowHelp()
        ' Repaints so that the chevron flips with the new help state.
        img_SpecialBtn.Invalidate()
    End Sub

    ''' <summary>
    ''' The panel is moved only when it is shown, so that its right edge lines up with the button's
    ''' right edge just below it.
    ''' </summary>
    Private Sub ShowHelp()
        lShowHelp = Not (lShowHelp)
        Pan_Help.Visible = lShowHelp
        If Me.lShowHelp Then
            Pan_Help.Left = Me.img_SpecialBtn.Left + Me.img_SpecialBtn.Width - Me.Pan_Help.Width
            Pan_Help.Top = Me.img_SpecialBtn.Top + Me.img_SpecialBtn.Height
        End If
    End Sub

    '®AjouteNouvelleOuverture========================================================================
    Private Sub AjouteNouvelleOuverture(ByVal lCirculaire As Boolean)
        ' Default size from the section height: Ht 400 gives a height of 240, a width of 360 and a
        ' diameter of 240. The first constructor argument is the diameter or the width, depending
        ' on shape.
        Dim HaOuv As Double = 0.6 * MyBeam.SectionSup.Ht
        Dim LaOuv As Double
        Dim Diam As Double

        LaOuv = 1.5 * HaOuv
        Diam = HaOuv

        Dim MyOuvL As New Cls_Ouverture(If(lCirculaire, Diam, LaOuv), HaOuv, 0, 0)

        If lCirculaire Then
            MyOuvL.Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
        Else
            MyOuvL.Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
        End If

        ' The new opening starts centred on the beam height, with no offset.
        MyOuvL.yPos = MyBeam.HauteurOri / 2

        Dim lTrouve As Boolean
        Dim xPos As Double
        CherchePositionOuvertureLWO(MyBeam, MyOuv, nbOuv, MyOuvL, lTrouve, xPos)

        ' If no free segment exists, nothing is added and MyOuv and nbOuv stay unchanged.
        If lTrouve Then
            MyOuvL.xPos = xPos
            nbOuv += 1
            ReDim Preserve MyOuv(nbOuv - 1)
            MyOuv(nbOuv - 1) = MyOuvL
            ClasserOuvertures()
        End If

    End Sub

    ''' <summary>
    ''' Segments are built from left to right, so the start of the first one is the leftmost legal
    ''' centre.
    ''' </summary>
    Private Sub CherchePositionOuvertureLWO(ByVal MyBeamR As Cls_Beam, ByVal TabOuv() As Cls_Ouverture, ByVal NbOuv As Integer, ByVal MyOuvL As Cls_Ouverture, ByRef lTrouve As Boolean, ByRef xPos As Double)

        Dim iNbSeg As Integer
        Dim xTabPos(,) As Double

        ChercheToutesPositionsPossiblesOuverturesLWO(MyBeamR, TabOuv, NbOuv, MyOuvL, iNbSeg, xTabPos)
        lTrouve = iNbSeg > 0

        'Pas besoin de verifier les positions des autres ouvertures

        'Placer l'ouverture "gracieusement"
        'Prise du xPos potentiel courant le plus a gauche
        If lTrouve Then
            xPos = xTabPos(0, 0)
        Else
            xPos = 0
        End If

    End Sub

    ''' <summary>
    ''' Collects the free intervals for the centre of MyOuvL: xPos(0,k) is the start and xPos(1,k)
    ''' the end of segment k. When NbSeg stays 0, xPos is never resized.
    ''' </summary>
    Private Sub ChercheToutesPositionsPossiblesOuverturesLWO(ByVal MyBeamR As Cls_Beam, ByVal TabOuv() As Cls_Ouverture, ByVal NbOuv As Integer, ByVal MyOuvL As Cls_Ouverture, ByRef NbSeg As Integer, ByRef xPos(,) As Double)

        'Attention, xPos est l'xPos de la forme initiale du montant

        Dim EntraxeMontant(1) As Double
        Dim LargeurMin As Double
        Dim lEpaisseurOuvTest As Boolean

        Dim lCircular As Boolean = MyOuvL.Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE

        LargeurMin = LargeurMinMontantExt(lCircular, MyOuvL.Largeur, MyOuvL.Hauteur)

        ' The centre must stay at least the end-post width plus half the opening width from either
        ' support.
        Dim xPosOrigine As Double = LargeurMin + MyOuvL.Largeur / 2
        lEpaisseurOuvTest = (MyBeamR.Type = Cls_Beam.Enu_TypeBeam.LWOMixte)
        '
        'Y a t il un intervalle libre avant la premiere ouverture ?
        '   entraxe min entre les ouvertures est calculee par rapport a MyOuvL
        '
        NbSeg = 0

        '=========================================================================================================
        'Si la poutre ne contient pas d'ouverture, l'abscisse du centre de l'ouverture sera largeurmin distant de l'appui gauche ou droit
        '=========================================================================================================

        If NbOuv = 0 Then

            ' Segments run along the second dimension because ReDim Preserve can only grow the
            ' last one. Example: span 6000 and xPosOrigine 500 give one segment from 500 to 5500.
            ReDim xPos(1, 0)

            xPos(0, 0) = xPosOrigine
            xPos(1, 0) = MyBeam.PorteeH - xPosOrigine

            NbSeg = 1

        Else

            ' EntraxeMontant(1) holds the spacing to the current opening and EntraxeMontant(0)
            ' holds the spacing to the previous one, rolled forward each loop.
            EntraxeMontant(1) = EntraxeMontantIntermediaireMin(TabOuv(0), MyOuvL, MyBeamR.HauteurOri / 2, lEpaisseurOuvTest)




            If TabOuv(0).xPos - EntraxeMontant(1) >= xPosOrigine Then

                ReDim xPos(1, 0)
                NbSeg = 1

                xPos(0, 0) = xPosOrigine
                xPos(1, 0) = TabOuv(0).xPos - EntraxeMontant(1)

            End If

            For i As Integer = 1 To NbOuv - 1
                EntraxeMontant(0) = EntraxeMontant(1)
                EntraxeMontant(1) = EntraxeMontantIntermediaireMin(TabOuv(i), MyOuvL, MyBeamR.HauteurOri / 2, lEpaisseurOuvTest)


                ' A gap counts only if both spacings fit: neighbours at 1000 and 3000 with
                ' spacings of 600 and 700 leave a segment from 1600 to 2300.
                If TabOuv(i).xPos - EntraxeMontant(1) >= TabOuv(i - 1).xPos + EntraxeMontant(0) Then
                    NbSeg += 1
                    ReDim Preserve xPos(1, NbSeg - 1)
                    xPos(0, NbSeg - 1) = TabOuv(i - 1).xPos + EntraxeMontant(0)
                    xPos(1, NbSeg - 1) = TabOuv(i).xPos - EntraxeMontant(1)
                End If
            Next

            'Head. dernier
            If TabOuv(NbOuv - 1).xPos + EntraxeMontant(1) + xPosOrigine <= MyBeam.PorteeH Then
                ' After the loop, EntraxeMontant(1) belongs to the last opening, or to TabOuv(0)
                ' when there is only one. A tail segment exists only if the end-post margin still
                ' fits after it.
                NbSeg += 1
                ReDim Preserve xPos(1, NbSeg - 1)
                xPos(0, NbSeg - 1) = TabOuv(NbOuv - 1).xPos + EntraxeMontant(1)
                xPos(1, NbSeg - 1) = MyBeam.PorteeH - xPosOrigine
            End If

        End If


    End Sub

End Class
