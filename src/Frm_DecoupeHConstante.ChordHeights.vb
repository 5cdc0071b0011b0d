Option Explicit On
Imports System.Drawing.Graphics

Partial Public Class Frm_DecoupeHConstante
    Inherits System.Windows.Forms.Form

    '--Rq. Cette classe force HextOri = HextExt
    '  sinon la section intermediaire (passant par H/2) reste E/2
    'Il faudrait avoir une structure de section complexe pour le gerer

    ' Three variables MUST BE global to the code of this form. 

    '= toutes les variables utilisees = X noms OU X longueurs
    Private Enum Enu_Variables
        Portee
        Diametre
        Entraxe
        Alpha
        MontantOrigine
        MontantExtremite
        Montant
        Hauteur
    End Enum

    '*****************************************
    'Modif du 16/04/09
    'Les textbox correspondant au spacing, montant et Alpha sont en pouce donc une correction est apportée 
    Private Sub SpacingChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt_WAlpha.TextChanged, txt_WMontant.TextChanged, txt_WSpacing.TextChanged
        ' While lBuild is set, text written by code is not validated or applied.
        If lBuild Then Exit Sub

        Dim Valeurtemp As Double, minimum As Double, maximum As Double
        ' Each limit is turned from internal units into display units so it can be compared with
        ' the typed text.
        Select Case sender.name
            Case txt_WSpacing.Name
                minimum = EMINI / kUnitLongueur(indUnitDimensions)
                maximum = EMAXI / kUnitLongueur(indUnitDimensions)

            Case txt_WMontant.Name
                minimum = WMONTANTMINI / kUnitLongueur(indUnitDimensions)
                ' The upper bound for the post width is the product of the largest diameter and
                ' the largest angle.
                maximum = DIAMETREMAXI * ALPHAMAXI / kUnitLongueur(indUnitDimensions)

            Case txt_WAlpha.Name
                minimum = ALPHAMINI
                maximum = ALPHAMAXI ' radians

        End Select

        ' A nonzero result marks the box in the error colour and leaves every stored value
        ' unchanged.
        Dim msg As Integer = ValideSaisieTextBox(sender, True, minimum, True, maximum, Valeurtemp)
        If msg <> 0 Then
            sender.ForeColor = ColorError.Couleur
            Exit Sub
        End If

        'More states than OK/NOK ? 
        sender.forecolor = ColorOK.Couleur

        ' Every accepted value clears the displayed solutions through EffaceWSolutions, since they
        ' no longer match the input.
        Select Case sender.name
            Case txt_WAlpha.Name
                SpacingImpose = Valeurtemp
                AlphaImpose = Valeurtemp
                EffaceWSolutions()

            Case txt_WMontant.Name
                ' Typed values are multiplied back by the unit factor, so stored values are always
                ' in internal units.
                SpacingImpose = Valeurtemp * kUnitLongueur(indUnitDimensions)
                wMontantImpose = SpacingImpose
                EffaceWSolutions()
                'calcul du rayon et de wMontant associe pour que Alpha soit compris entre ALPHAMINI et ALPHAMAXI

            Case txt_WSpacing.Name
                SpacingImpose = Valeurtemp * kUnitLongueur(indUnitDimensions)
                EntraxeImpose = SpacingImpose
                EffaceWSolutions()

        End Select
    End Sub

    Private Sub txt_WRayon_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_WRayon.TextChanged
        If lBuild Then Exit Sub
        ' The lower bound is the larger of one internal length unit and half the span, in display
        ' units; this box uses indUnitLongueur while the others use indUnitDimensions.
        Dim minimum As Double = Math.Max(1, MyBeam.PorteeH / 2) / kUnitLongueur(indUnitLongueur)
        Dim maximum As Double = 0

        Dim Valeurtemp As Double
        Dim msg As Integer = ValideSaisieTextBox(sender, True, minimum, False, maximum, Valeurtemp)
        If msg <> 0 Then
            sender.ForeColor = ColorError.Couleur
            Exit Sub
        End If
        'More states than OK/NOK ? 
        sender.forecolor = ColorOK.Couleur

        Select Case sender.name
            Case txt_WRayon.Name
                RCourbure = Valeurtemp * kUnitLongueur(indUnitLongueur)

                ' Arc length for a chord equal to the span: with R = 10 and PorteeH = 10,
                ' Asin(0.5) = π/6 and LongueurD = 20·π/6 ≈ 10.47; Math.Asin returns NaN once
                ' PorteeH exceeds 2R.
                LongueurD = RCourbure * 2 * Math.Asin(MyBeam.PorteeH / (2 * RCourbure))
                MyBeam.RayCourbe = RCourbure
                EffaceWSolutions()
        End Select
    End Sub

    ''' <summary>
    ''' On focus, shows the allowed range for the chord being edited, with the bounds formatted in
    ''' the display unit.
    ''' </summary>
    Private Sub EntreeSHauteurMembures(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt_SHMembInf.Enter, txt_SHMembSup.Enter

        Dim msg As String
        Select Case sender.name
            Case txt_SHMembSup.Name
                msg = GetStringInUnit(hMSupMin, Enu_TypeVariable.Dimension, 4, 3, False) & " <= Hm,sup <= " & _
                    GetStringInUnit(hMSupMax, Enu_TypeVariable.Dimension, 4, 3, True)
                etq_SExtremaH.Text = msg
                etq_SExtremaH.Visible = True

            Case txt_SHMembInf.Name
                ' In symmetric mode the lower chord follows the upper one, so no range is shown
                ' for it.
                If lSymetric Then Exit Sub
                msg = GetStringInUnit(hMInfMin, Enu_TypeVariable.Dimension, 4, 3, False) & " <= Hm,inf <= " & _
                    GetStringInUnit(hMInfMax, Enu_TypeVariable.Dimension, 4, 3, True)
                etq_SExtremaH.Text = msg
                etq_SExtremaH.Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' The parameter hides the form's MyBeam field, so the limits come from whichever beam is
    ''' passed in.
    ''' </summary>
    Private Sub ExtremaHauteurMembrures(ByVal MyBeam As Cls_Beam)
        hMSupMax = MyBeam.SectionSup.HMembrureDecoupe(1, MyBeam.Espacement - MyBeam.Diametre, MyBeam.Diametre, DecoupeB)
        hMInfMax = MyBeam.SectionInf.HMembrureDecoupe(1, MyBeam.Espacement - MyBeam.Diametre, MyBeam.Diametre, DecoupeB)
        ' The lower bound is the larger of half the section height and K plus half the opening
        ' diameter; with Ht 300, K 100 and diameter 250 it gives max(150, 225) = 225.
        hMSupMin = Math.Max(MyBeam.SectionSup.Ht / 2, MyBeam.SectionSup.ParametreDecoupeK + MyBeam.Diametre / 2)
        hMInfMin = Math.Max(MyBeam.SectionInf.Ht / 2, MyBeam.SectionInf.ParametreDecoupeK + MyBeam.Diametre / 2)
    End Sub
    Private Sub LeaveSaisieHauteurMembrure(ByVal sender As Object, ByVal e As System.EventArgs) _
       Handles txt_SHMembInf.Leave, txt_SHMembSup.Leave
        etq_SExtremaH.Visible = False
    End Sub
    Private Sub ChangeSaisieHauteurMembrure(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txt_SHMembInf.TextChanged, txt_SHMembSup.TextChanged
        If lBuild Then Exit Sub

        Dim Valeurtemp As Double, minimum As Double, maximum As Double
        Select Case sender.name
            Case txt_SHMembSup.Name
                minimum = hMSupMin / kUnitLongueur(indUnitDimensions)
                maximum = hMSupMax / kUnitLongueur(indUnitDimensions)

            Case txt_SHMembInf.Name
                minimum = hMInfMin / kUnitLongueur(indUnitDimensions)
                maximum = hMInfMax / kUnitLongueur(indUnitDimensions)
        End Select

        ' Both bounds are checked against the ranges last computed by ExtremaHauteurMembrures.
        Dim msg As Integer = ValideSaisieTextBox(sender, True, minimum, True, maximum, Valeurtemp)
        If msg <> 0 Then
            sender.ForeColor = ColorError.Couleur
            Exit Sub
        End If
        'More states than OK/NOK ? 
        sender.forecolor = ColorOK.Couleur

        Select Case sender.name
            Case txt_SHMembSup.Name
                MyBeam.HMembSupOri = Valeurtemp * kUnitLongueur(indUnitDimensions)
                ' Origin and end heights are always kept equal, so the beam keeps a constant
                ' height along its length.
                MyBeam.HMembSupExt = MyBeam.HMembSupOri
                If lSymetric Then
                    MyBeam.HMembInfExt = MyBeam.HMembSupExt
                    MyBeam.HMembInfOri = MyBeam.HMembSupOri
                    ' Assigning this text raises TextChanged on the lower box, which runs this
                    ' handler again and validates the copy against the lower chord range.
                    txt_SHMembInf.Text = txt_SHMembSup.Text
                End If
                ' Total height is the sum of both chord heights, recomputed after either chord
                ' changes.
                MyBeam.HauteurOri = MyBeam.HMembInfOri + MyBeam.HMembSupOri
                MyBeam.HauteurExt = MyBeam.HMembInfExt + MyBeam.HMembSupExt
                txt_SHauteur.Text = GetStringInUnit(MyBeam.HauteurOri, Enu_TypeVariable.Dimension, 4, 3, False)

            Case txt_SHMembInf.Name
                MyBeam.HMembInfOri = Valeurtemp * kUnitLongueur(indUnitDimensions)
                MyBeam.HMembInfExt = MyBeam.HMembInfOri
                MyBeam.HauteurOri = MyBeam.HMembInfOri + MyBeam.HMembSupOri
                MyBeam.HauteurExt = MyBeam.HMembInfExt + MyBeam.HMembSupExt
                txt_SHauteur.Text = GetStringInUnit(MyBeam.HauteurOri, Enu_TypeVariable.Dimension, 4, 3, False)
        End Select
        ' The picture is repainted and the solution display refreshed only after every beam field
        ' has been updated.
        img_Main.Invalidate()
        AfficherMyBeamSolution()
    End Sub
End Class
