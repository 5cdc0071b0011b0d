Partial Public Class Frm_Dalle
    Inherits System.Windows.Forms.Form

#Region " Constantes - variables privees"

    ''' <summary>
    ''' Every limit here is in SI units; the handlers divide it by the current unit factor before
    ''' comparing it with the typed value, which is in display units.
    ''' </summary>

#End Region

#Region " Controles "

#End Region

#Region " Caracteristiques beton de la dalle et Onduline "

    ''' <summary>
    ''' Draws one zone's Hilti pattern in the picture box that raised Paint: a centred rectangle
    ''' with two grey discs inside it, laid out along the orientation stored for that zone.
    ''' </summary>
    Private Sub GestionPaintOrientationHilti(ByVal sender As Object, ByVal e As PaintEventArgs) Handles img_OrientHilti_1.Paint, img_OrientHilti_2.Paint, img_OrientHilti_3.Paint
        Dim iZone As Integer
        Dim fScale As Single

        'dessiner la zone concernee par le picturebox 'sender'
        iZone = Val(sender.name.substring(sender.name.length - 1))

        Dim fLargeur As Single = sender.clientrectangle.width
        Dim fHauteur As Single = sender.clientrectangle.height

        Dim iNbCote As Integer
        iNbCote = 3
        Dim fDimension As Single
        fDimension = fHauteur / iNbCote


        Dim cOrangePastel As New System.Drawing.SolidBrush(Color.DarkOrange)
        Dim cGris As New System.Drawing.SolidBrush(Color.Gray)

        Dim fxLarg, fyLarg As Single

        ' The zone index is the last character of the control name minus one, so img_OrientHilti_2
        ' reads ZonOrientationHilti(1).
        Select Case MyDalle.ZonOrientationHilti(iZone - 1)
            ' With a height of 60 px, fDimension is 20. Longitudinal gives a centred 40 x 20
            ' rectangle, and the disc centres sit 10 px either side horizontally with no vertical
            ' offset. Transverse swaps the two, giving a 20 x 40 rectangle with the discs 10 px
            ' above and below the centre.
            Case cls_Dalle.Enu_OrientationHilti.Longitudinal
                fxLarg = 1
                fyLarg = 1 / 2
            Case cls_Dalle.Enu_OrientationHilti.Transverse
                fxLarg = 1 / 2
                fyLarg = 1
            Case Else

        End Select

        'dessiner la zone d'envergure : fxLarg * fDimension x fyLarg * fDimension
        e.Graphics.FillRectangle(cOrangePastel, fLargeur / 2 - fxLarg * fDimension, fHauteur / 2 - fyLarg * fDimension _
                                 , 2 * fxLarg * fDimension, 2 * fyLarg * fDimension)
        'perimetre
        e.Graphics.DrawRectangle(Pens.Black, fLargeur / 2 - fxLarg * fDimension, fHauteur / 2 - fyLarg * fDimension _
                                 , 2 * fxLarg * fDimension, 2 * fyLarg * fDimension)

        ' The disc diameter is half of fDimension, which is 10 px in the 60 px example.
        fScale = fDimension / 2

        'dessiner 2 elements
        e.Graphics.FillEllipse(cGris, fLargeur / 2 - (fxLarg - 0.5F) * fDimension - fScale / 2, fHauteur / 2 - (fyLarg - 0.5F) * fDimension - fScale / 2 _
                               , fScale, fScale)
        e.Graphics.FillEllipse(cGris, fLargeur / 2 + (fxLarg - 0.5F) * fDimension - fScale / 2, fHauteur / 2 + (fyLarg - 0.5F) * fDimension - fScale / 2 _
                         , fScale, fScale)

        e.Graphics.DrawEllipse(Pens.Black, fLargeur / 2 - (fxLarg - 0.5F) * fDimension - fScale / 2, fHauteur / 2 - (fyLarg - 0.5F) * fDimension - fScale / 2 _
                               , fScale, fScale)
        e.Graphics.DrawEllipse(Pens.Black, fLargeur / 2 + (fxLarg - 0.5F) * fDimension - fScale / 2, fHauteur / 2 + (fyLarg - 0.5F) * fDimension - fScale / 2 _
                               , fScale, fScale)

        ' The brushes are created on every paint, so they are disposed here to release their GDI
        ' handles.
        cOrangePastel.Dispose()
        cGris.Dispose()

    End Sub

    ''' <summary>
    ''' Validates one of the two yield strengths against the range 0 to FYMAX, expressed in the
    ''' current pressure unit, and stores it back in MPa. txt_FyS feeds RebarFy and txt_FyP feeds
    ''' the deck's fy.
    ''' </summary>
    Private Sub txt_Fy_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_FyS.TextChanged, txt_FyP.TextChanged
        Dim BornSup, BornInf, ValSaisie As Double, Cancel As Boolean

        Dim kx As Double

        'recuperer les bornes limites
        kx = kUnitPression(indUnitPression)

        BornInf = 0 / kx 'MPa
        BornSup = FYMAX / kx 'MPa

        ' Returns True when the text is rejected and hands back the parsed number in ValSaisie.
        ' The Boolean before each bound turns that bound's check on or off.
        Cancel = ValideSaisieTextbox(sender, True, BornInf, True, BornSup, ValSaisie)
        If Cancel Then
            sender.ForeColor = ColorError
        Else
            sender.ForeColor = ColorOK

            With MyDalle
                Select Case sender.name
                    Case txt_FyS.Name
                        'zone Extreme
                        .RebarFy = ValSaisie * kx
                    Case txt_FyP.Name
                        'section Bac
                        .Bac.fy = ValSaisie * kx

                End Select
            End With
        End If

        ' The error icon is cleared on every keystroke, whether or not the value was accepted;
        ' only the text colour reflects the result.
        Select Case sender.name
            Case txt_FyS.Name
                'zone Extreme
                Err_FyS.SetError(txt_FyS, "")
            Case txt_FyP.Name
                'section Bac
                Err_FyP.SetError(txt_FyP, "")

        End Select

    End Sub

    ''' <summary>
    ''' Accepts a slab thickness from 1 mm to EPMAX in display units. For example, with a factor of
    ''' 0.01 the allowed range is 0.1 to 1000. An accepted value is stored in metres and echoed on
    ''' the deck drawing label.
    ''' </summary>
    Private Sub txt_Epaisseur_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Epaisseur.TextChanged
        Dim BornSup, BornInf, ValSaisie As Double, Cancel As Boolean

        'recuperer les bornes limites (m)
        BornInf = 0.001 / kUnitLongueur(indUnitDimensions)
        BornSup = EPMAX / kUnitLongueur(indUnitDimensions)

        Cancel = ValideSaisieTextbox(sender, True, BornInf, True, BornSup, ValSaisie)
        If Cancel Then
            sender.ForeColor = ColorError
        Else
            sender.ForeColor = ColorOK
            MyDalle.Epaisseur = ValSaisie * kUnitLongueur(indUnitDimensions)
            ' The label shows the typed value in the display unit format, not the converted value.
            etq_EpDalleDessinBac.Text = "E = " & Format(ValSaisie, fmtUnitLongueur(indUnitDimensions)) & " " & tabUnitLongueur(indUnitDimensions)
        End If

        Select Case sender.name
            Case txt_Epaisseur.Name
                'Dalle par bac
                Err_EpDalle.SetError(txt_Epaisseur, "")
            Case Else


        End Select


    End Sub

    ''' <summary>
    ''' Precast slab thickness uses the same 1 mm to EPMAX range as the main slab thickness and is
    ''' stored in metres in EpPreDalle.
    ''' </summary>
    Private Sub txt_EpPredalle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Predalle.TextChanged
        Dim BornSup, BornInf, ValSaisie As Double, Cancel As Boolean

        'recuperer les bornes limites
        BornInf = 0.001 / kUnitLongueur(indUnitDimensions)
        BornSup = EPMAX / kUnitLongueur(indUnitDimensions)

        Cancel = ValideSaisieTextbox(sender, True, BornInf, True, BornSup, ValSaisie)
        If Cancel Then
            sender.ForeColor = ColorError
        Else
            sender.ForeColor = ColorOK
            MyDalle.EpPreDalle = ValSaisie * kUnitLongueur(indUnitDimensions)
        End If

        Select Case sender.name
            Case txt_Predalle.Name
                'Dalle par bac
                err_EpPredalle.SetError(txt_Predalle, "")
            Case Else


        End Select


    End Sub

    ''' <summary>
    ''' Handles all five deck dimensions. Each bound is taken from the values already stored in
    ''' MyDalle.Bac or MyDalle, so what a box will accept depends on the entries made before it.
    ''' </summary>
    Private Sub BacDimChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_b1.TextChanged, txt_b2.TextChanged, txt_e.TextChanged, txt_h.TextChanged, txt_hpg.TextChanged

        Dim Cancel As Boolean, ValSaisie As Double

        'recuperer les bornes limites (m)
        Dim BornInf As Double
        Dim sBornSup As Boolean
        Dim BornSup As Double

        BornInf = 0.001 / kUnitLongueur(indUnitDimensions)
        Select Case sender.name
            Case txt_e.Name
                ' The rib pitch e must be at least the smaller of b1 and b2 and has no upper
                ' bound.
                BornInf = Math.Min(MyDalle.Bac.b1, MyDalle.Bac.b2) / kUnitLongueur(indUnitDimensions)

                sBornSup = False

            Case txt_h.Name
                sBornSup = True
                ' The deck height cannot exceed the current slab thickness.
                BornSup = MyDalle.Epaisseur / kUnitLongueur(indUnitDimensions)

            Case txt_hpg.Name
                ' hpg is a total height between h and 1.2 h. With h = 0.06 m in a metre display,
                ' the accepted range is 0.06 to 0.072.
                BornInf = MyDalle.Bac.h / kUnitLongueur(indUnitDimensions)

                sBornSup = True
                BornSup = 1.2 * BornInf

            Case txt_b1.Name
                sBornSup = True
                ' Each rib width b1 or b2 is capped by the pitch e, which mirrors the lower bound
                ' placed on e.
                BornSup = MyDalle.Bac.e / kUnitLongueur(indUnitDimensions)

            Case txt_b2.Name
                sBornSup = True
                BornSup = MyDalle.Bac.e / kUnitLongueur(indUnitDimensions)

            Case Else

        End Select

        Cancel = ValideSaisieTextbox(sender, True, BornInf, sBornSup, BornSup, ValSaisie)
        If Cancel Then
            sender.ForeColor = ColorError
        Else
            With MyDalle.Bac
                Select Case sender.name
                    Case txt_e.Name
                        .e = ValSaisie * kUnitLongueur(indUnitDimensions)
                    Case txt_h.Name
                        .h = ValSaisie * kUnitLongueur(indUnitDimensions)

                    Case txt_hpg.Name
                        ' Only the part above h is kept. A total of 0.07 m with h = 0.06 m stores
                        ' Hrs = 0.01, rounded to four decimals to remove floating-point residue.
                        .Hrs = Math.Round(ValSaisie * kUnitLongueur(indUnitDimensions) - .h, 4)

                    Case txt_b1.Name
                        .b1 = ValSaisie * kUnitLongueur(indUnitDimensions)
                    Case txt_b2.Name
                        .b2 = ValSaisie * kUnitLongueur(indUnitDimensions)
                    Case Else

                End Select
            End With

            sender.ForeColor = ColorOK
            ' The deck drawing is repainted only when a value is accepted.
            img_Bac.Invalidate()
        End If

        Select Case sender.name
            Case txt_e.Name
                Err_BacE.SetError(txt_e, "")
            Case txt_h.Name
                Err_BacH.SetError(txt_h, "")
            Case txt_hpg.Name
                Err_BacHpg.SetError(txt_hpg, "")
            Case txt_b1.Name
                Err_BacB1.SetError(txt_b1, "")
            Case txt_b2.Name
                Err_BacB2.SetError(txt_b2, "")

        End Select

    End Sub

    ''' <summary>
    ''' Validation and colouring are delegated to ControleDensiteSaisie, which returns the parsed
    ''' density through its ByRef argument before it is written to the concrete.
    ''' </summary>
    Private Sub txt_Densite_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Densite.TextChanged
        Dim ValSaisie As Single

        ControleDensiteSaisie(ValSaisie)

        Select Case sender.name
            Case txt_Densite.Name
                'Matériaux section Bac
                Err_DensiteBeton.SetError(txt_Densite, "")
                MyDalle.Beton.Densite = ValSaisie
            Case Else


        End Select

    End Sub

    ''' <summary>
    ''' The density range depends on the lightweight-concrete box: lightweight allows
    ''' DensiteLegerMin to 2000 kg/m3 and normal allows 2000 to DENSITEMAX, so 2000 is accepted in
    ''' both modes. The check always targets txt_Densite, whoever calls it.
    ''' </summary>
    Private Sub ControleDensiteSaisie(ByRef Valeur As Single)

        Dim BorneInf As Double
        Dim BorneSup As Double

        If chk_BetonLeger.Checked Then
            'En beton leger: jusqu'a 2000 kg/m3
            BorneSup = 2000
            BorneInf = DensiteLegerMin
        Else
            BorneSup = DENSITEMAX  '(kg/m3)
            BorneInf = 2000
        End If

        Dim Cancel As Boolean
        Cancel = ValideSaisieTextbox(txt_Densite, True, BorneInf, True, BorneSup, Valeur)

        If Cancel Then
            txt_Densite.ForeColor = ColorError
        Else
            txt_Densite.ForeColor = ColorOK
        End If

    End Sub

    ''' <summary>
    ''' Shrinkage is checked against RETRAITMIN to RETRAITMAX microstrain with no unit conversion,
    ''' since the bounds are used exactly as declared.
    ''' </summary>
    Private Sub txt_Retrait_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Retrait.TextChanged
        Dim BornSup, BornInf, ValSaisie As Double, Cancel As Boolean

        'recuperer les bornes limites (μdef)
        BornInf = RETRAITMIN
        BornSup = RETRAITMAX

        Cancel = ValideSaisieTextbox(sender, True, BornInf, True, BornSup, ValSaisie)
        If Cancel Then
            sender.ForeColor = ColorError
        Else
            sender.ForeColor = ColorOK
        End If

        Select Case sender.name
            Case txt_Retrait.Name
                'Matériaux section Bac
                Err_RetraitBeton.SetError(txt_Retrait, "")
                MyDalle.Beton.Retrait = ValSaisie
            Case Else


        End Select

    End Sub

    ''' <summary>
    ''' Sets VariableBac from the focused box's name and repaints the deck picture. txt_hpg is not
    ''' wired to this handler, so focusing it leaves VariableBac unchanged.
    ''' </summary>
    Private Sub EnterVariableBac(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_e.Enter, txt_h.Enter, txt_b2.Enter, txt_b1.Enter

        Select Case sender.name
            Case "txt_b1"
                VariableBac = Cls_Bac.Enu_VariablesBac.b1
            Case "txt_b2"
                VariableBac = Cls_Bac.Enu_VariablesBac.b2
            Case "txt_h"
                VariableBac = Cls_Bac.Enu_VariablesBac.h
            Case "txt_e"
                VariableBac = Cls_Bac.Enu_VariablesBac.e
            Case Else

        End Select

        img_Bac.Invalidate()

    End Sub

    ''' <summary>
    ''' Resets VariableBac to Aucune on leaving the box and repaints, so the focus state is cleared
    ''' before the next box's Enter sets it again.
    ''' </summary>
    Private Sub LeaveVariableBac(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_e.Leave, txt_h.Leave, txt_b2.Leave, txt_b1.Leave

        VariableBac = Cls_Bac.Enu_VariablesBac.Aucune

        img_Bac.Invalidate()

    End Sub

    ''' <summary>
    ''' Adds a connector zone, up to three. The zones are reinitialised over the current beam's
    ''' span, the zone controls are rebuilt with lBuildZ raised, and then the buttons, the length
    ''' box lock and the Hilti pictures are refreshed from the new count.
    ''' </summary>
    Private Sub cmd_Ajouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Ajouter.Click
        Dim lZoneHilti As Boolean

        If MyDalle.nZones >= 3 Then Exit Sub

        MyDalle.nZones += 1
        MyDalle.InitialiseZones(MyDalle.nZones, tabPoutres(iPoutreEnCours).PorteeH)
        lBuildZ = True
        AfficherZones()
        img_Semelle.Invalidate()

        cmd_Ajouter.Enabled = MyDalle.nZones < 3
        cmd_Supprimer.Enabled = MyDalle.nZones > 1
        ' With a single zone, its length is not edited in box 0, which is made read-only.
        tabTxt_ZonLongueur(0).ReadOnly = MyDalle.nZones = 1

        ' The orientation pictures appear only for Hilti connectors, one per existing zone. With
        ' two zones, pictures 1 and 2 are shown and picture 3 is hidden.
        lZoneHilti = MyDalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI
        img_OrientHilti_1.Visible = lZoneHilti
        img_OrientHilti_2.Visible = lZoneHilti And MyDalle.nZones > 1
        img_OrientHilti_3.Visible = lZoneHilti And MyDalle.nZones > 2

        lBuildZ = False

    End Sub

    ''' <summary>
    ''' Removes the last zone, down to a minimum of one, then refreshes the layout the same way
    ''' cmd_Ajouter_Click does.
    ''' </summary>
    Private Sub cmd_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Supprimer.Click
        Dim lZoneHilti As Boolean

        If MyDalle.nZones <= 1 Then Exit Sub

        MyDalle.nZones -= 1
        MyDalle.InitialiseZones(MyDalle.nZones, tabPoutres(iPoutreEnCours).PorteeH)
        lBuildZ = True
        AfficherZones()
        img_Semelle.Invalidate()

        cmd_Ajouter.Enabled = MyDalle.nZones < 3
        cmd_Supprimer.Enabled = MyDalle.nZones > 1
        tabTxt_ZonLongueur(0).ReadOnly = MyDalle.nZones = 1

        lZoneHilti = MyDalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI
        img_OrientHilti_1.Visible = lZoneHilti
        img_OrientHilti_2.Visible = lZoneHilti And MyDalle.nZones > 1
        img_OrientHilti_3.Visible = lZoneHilti And MyDalle.nZones > 2

        lBuildZ = False

    End Sub

    ''' <summary>
    ''' Validates a zone's connector spacing between five stem diameters and ZONESPACINGMAX. A stem
    ''' diameter of 0.019 m gives 0.095 to 0.8 m. The spacing is skipped entirely while lBuildZ is
    ''' set.
    ''' </summary>
    Private Sub EspacementZoneChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim BornSup, BornInf, ValSaisie As Double, Cancel As Boolean
        Dim iZone As Integer

        If lBuildZ Then Exit Sub


        'recuperer les bornes limites (m)
        BornInf = MyDalle.Connecteur.PhiTige * 5 / kUnitLongueur(indUnitDimensions)
        BornSup = ZONESPACINGMAX / kUnitLongueur(indUnitDimensions)

        ' The zone index is read with Val from the name's fourth character onward, so the name
        ' must have its number at that position. Val returns 0 when no digit starts there.
        iZone = Val(sender.name.substring(3))
        Cancel = ValideSaisieTextbox(sender, True, BornInf, True, BornSup, ValSaisie)
        If Cancel Then
            sender.ForeColor = ColorError
        Else
            sender.ForeColor = ColorOK
            MyDalle.ZonEspacement(iZone) = ValSaisie * kUnitLongueur(indUnitDimensions)
            img_Semelle.Invalidate()
        End If


    End Sub

    ''' <summary>
    ''' Validates a zone length between 0 and the beam's span PorteeH, both in the length unit, and
    ''' stores it in metres. Skipped while lBuildZ is set, like EspacementZoneChanged.
    ''' </summary>
    Private Sub LongueurZoneChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ValSaisie As Double, Cancel As Boolean
        Dim iZone As Integer

        If lBuildZ Then Exit Sub

        iZone = Val(sender.name.substring(3))
        Cancel = ValideSaisieTextbox(sender, True, 0, True, tabPoutres(iPoutreEnCours).PorteeH / kUnitLongueur(indUnitLongueur), ValSaisie)
        If Cancel Then
            sender.ForeColor = ColorError
        Else
            sender.ForeColor = ColorOK
            MyDalle.ZonLongueur(iZone) = ValSaisie * kUnitLongueur(indUnitLongueur)
            img_Semelle.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' The zone index is the number after the first underscore in the combo's name. Selected index
    ''' 0 stores one row, so the stored row count is always the list position plus one.
    ''' </summary>
    Private Sub GestionNbRowsChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim iZone As Integer, ss As String

        ss = sender.name
        iZone = Val(ss.Substring(ss.IndexOf("_") + 1))

        MyDalle.ZonNbRows(iZone) = sender.selectedindex + 1
        img_Semelle.Invalidate()

    End Sub

    ''' <summary>
    ''' Stores a stud pitch code per zone using the same name parsing and the same plus-one offset
    ''' as GestionNbRowsChanged.
    ''' </summary>
    Private Sub GestionPasStudChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim iZone As Integer, ss As String

        ss = sender.name
        iZone = Val(ss.Substring(ss.IndexOf("_") + 1))

        MyDalle.ZonPasStudBac(iZone) = sender.selectedindex + 1
        img_Semelle.Invalidate()

    End Sub

    ''' <summary>
    ''' Each click swaps the zone between Longitudinal and Transverse. An orientation that is
    ''' neither is left as it is.
    ''' </summary>
    Private Sub GestionChangeOrientationHilti(ByVal sender As Object, ByVal e As System.EventArgs) Handles img_OrientHilti_1.Click, img_OrientHilti_2.Click, img_OrientHilti_3.Click
        'changer l'orientation du motif hilti dans la zone concernee
        Dim iZone As Integer

        iZone = Val(sender.name.substring(sender.name.length - 1))
        Select Case MyDalle.ZonOrientationHilti(iZone - 1)
            Case cls_Dalle.Enu_OrientationHilti.Longitudinal
                MyDalle.ZonOrientationHilti(iZone - 1) = cls_Dalle.Enu_OrientationHilti.Transverse
            Case cls_Dalle.Enu_OrientationHilti.Transverse
                MyDalle.ZonOrientationHilti(iZone - 1) = cls_Dalle.Enu_OrientationHilti.Longitudinal
            Case Else

        End Select

        ' Only the clicked picture is repainted, followed by the sole plate drawing that also
        ' shows the pattern.
        Select Case iZone
            Case 1
                img_OrientHilti_1.Invalidate()
            Case 2
                img_OrientHilti_2.Invalidate()
            Case 3
                img_OrientHilti_3.Invalidate()
        End Select

        img_Semelle.Invalidate()

    End Sub

    ''' <summary>
    ''' Selecting the whole text on entry lets a new value replace the old one as soon as the user
    ''' starts typing.
    ''' </summary>
    Private Sub GestionEnterTextBox(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.selectall()
    End Sub

    Private Sub GestionExitTextBox(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.HideSelection = True
    End Sub

#End Region

End Class
