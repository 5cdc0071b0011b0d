Imports System.Math
Partial Public Class Frm_Charges
    Inherits System.Windows.Forms.Form

#Region "Déclaration des objets"
#End Region

#Region "Variables locales"

#End Region

#Region "Mise à jour CL Poids propre"
    Private Sub MAJ_ChargeLineicPP()
        If tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente And tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreCourbe Then
            Exit Sub
        End If
        ' The steel mass is divided by the horizontal span PorteeH to get a mass per length, so a
        ' span of zero gives an infinite or NaN load rather than an exception.
        Dim MasseAcierCalcul As Single = tabPoutres(iPoutreEnCours).MasseAcierPP
        Dim ChargeLineicF As Single
        Dim PorteeF As Single = tabPoutres(iPoutreEnCours).PorteeH
        Dim LargeurChargement As Single = tabPoutres(iPoutreEnCours).LargeurSurfacicLoad

        If lAutoPP Then
            ' Every term is a mass per length, and the sum is multiplied by G once. For example,
            ' 300 of steel over a span of 6 gives 50, and slab 120 plus deck 10 gives (50 + 120 +
            ' 10) * G.
            ChargeLineicF = (MasseAcierCalcul / PorteeF + tabPoutres(iPoutreEnCours).Dalle.GetMasseLineic(LargeurChargement) + tabPoutres(iPoutreEnCours).Dalle.GetMasseLineicBac(LargeurChargement)) * G
        Else
            ' Only the steel term is multiplied by G here. The slab contribution is EquivalentQ
            ' times the loaded width, added as it stands.
            ChargeLineicF = (MasseAcierCalcul / PorteeF * G + tabPoutres(iPoutreEnCours).Dalle.EquivalentQ * tabPoutres(iPoutreEnCours).LargeurSurfacicLoad)
        End If
        ' The same value goes to ForceQ1 and ForceQ2. MyCharges(iCasPP) must already hold at least
        ' one distributed load, or the index fails.
        MyCharges(iCasPP).DistributedLoads(0).ForceQ1 = ChargeLineicF
        MyCharges(iCasPP).DistributedLoads(0).ForceQ2 = ChargeLineicF
    End Sub
#End Region

#Region "Gestion des entrées sur les case à cocher"
    Private Sub GestionEnterChargesP(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The late-bound call selects the field's whole text, so typing replaces the old value.
        sender.selectall
        ' Focusing a point-load field passes True; GestionEnterChargesD passes False.
        ActivateForcePorL(True)
    End Sub
    Private Sub GestionEnterChargesD(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sender.selectall
        ActivateForcePorL(False)
    End Sub

    Private Sub GestionEnterTextBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        txt_GSymbole.Enter, txt_GTitre.Enter, _
        txt_Q1Symbole.Enter, txt_Q1Titre.Enter, txt_Q2Symbole.Enter, txt_Q2Titre.Enter, _
        txt_QCSymbole.Enter, txt_QcTitre.Enter, _
        txt_ChargeFS.Enter, txt_MaGauche.Enter, txt_MaDroite.Enter, txt_NGauche.Enter
        sender.selectall
        ' The name is compared as a late-bound Object. Fields outside the four category pairs,
        ' such as txt_ChargeFS or txt_NGauche, match no branch and only get their text selected.
        Dim strControlName As Object = sender.name

        ' Each pair of symbol and title fields checks its category's radio button, so focusing
        ' either field selects that category.
        If strControlName = txt_GSymbole.Name OrElse strControlName = txt_GTitre.Name Then
            opt_G.Checked = True
        ElseIf strControlName = txt_Q1Symbole.Name OrElse strControlName = txt_Q1Titre.Name Then
            opt_Q1.Checked = True
        ElseIf strControlName = txt_Q2Symbole.Name OrElse strControlName = txt_Q2Titre.Name Then
            opt_Q2.Checked = True
        ElseIf strControlName = txt_QCSymbole.Name OrElse strControlName = txt_QcTitre.Name Then
            opt_Qc.Checked = True
        End If
    End Sub
    Private Sub GestionExitTextBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
         txt_GSymbole.Leave, txt_GTitre.Leave, _
        txt_Q1Symbole.Leave, txt_Q1Titre.Leave, txt_Q2Symbole.Leave, txt_Q2Titre.Leave, _
        txt_QCSymbole.Leave, txt_QcTitre.Leave, _
        txt_ChargeFS.Leave, txt_MaGauche.Leave, txt_MaDroite.Leave, txt_NGauche.Leave
    End Sub
#End Region

#Region "Affichage du message d'avertissement"
    Private Sub GestionAfficheWarning(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
       img_Warning.MouseEnter, img_WarningForces.MouseEnter
        Dim x As Single
        Dim y As Single
        Dim newX As Single
        Dim newY As Single
        Dim maxW As Single
        Dim wordW As Single
        Dim spaceW As Single
        Dim EcartW As Single
        Dim LigneW As Single
        ' Only img_Warning and img_WarningForces are handled. Any other sender leaves the text
        ' unchanged and newX and newY at zero.
        Dim strControlName As String = sender.name

        Dim gr As Graphics = etq_WarningMain.CreateGraphics()
        Dim NbLines As Integer = 0
        If strControlName = img_Warning.Name Then
            etq_WarningMain.Text = strWarnNormalF
            ' The icon's position is relative to its group box, so the group's offset is added to
            ' get form coordinates just right of the icon.
            newX = img_Warning.Left + img_Warning.Width + grp_NExtremites.Left
            newY = img_Warning.Top + grp_NExtremites.Top
        ElseIf strControlName = img_WarningForces.Name Then
            etq_WarningMain.Text = strWarnPonctualF
            newX = img_WarningForces.Left + img_WarningForces.Width + grp_FPonctuelles.Left
            newY = img_WarningForces.Top + grp_FPonctuelles.Top
        End If

        Dim Temp() As String = Split(etq_WarningMain.Text, " ")
        'Agrandissement de l'étiquette en fonction du texte !
        maxW = etq_WarningMain.Width 'Largeur max de l'étiquette
        LigneW = 0
        spaceW = gr.MeasureString(" ", etq_WarningMain.Font).Width 'Largeur d'un espace (interlettre par défaut)
        NbLines = 1
        For i = 0 To UBound(Temp)
            wordW = gr.MeasureString(Temp(i), etq_WarningMain.Font).Width 'Largeur du mot à placer
            If LigneW > 0 Then
                EcartW = spaceW
            Else
                EcartW = 0
            End If

            If LigneW + EcartW + wordW > maxW Then
                NbLines = NbLines + 1
                LigneW = wordW
            Else
                LigneW += EcartW + wordW
            End If
        Next
        gr.Dispose()
        ' The height grows by 13 per counted line plus 7, so two lines give 33.
        y = (13 * NbLines + 7)
        ' The panel is resized around the label, keeping the label's top offset and adding
        ' etq_Warning.Top below it.
        pan_Warning.Height = etq_WarningMain.Top + y + etq_Warning.Top
        etq_WarningMain.Height = y

        x = newX
        y = newY

        ' If the panel would pass the form's bottom, it is pulled up to end at the form's height.
        ' If it would also pass the right edge, it moves to the left of the icon.
        If (y + pan_Warning.Height > Me.ClientSize.Height) Then
            y = Me.ClientSize.Height - pan_Warning.Height
            If x + pan_Warning.Width > Me.Width Then
                x = newX - img_Warning.Width - pan_Warning.Width
            End If
        ElseIf x + pan_Warning.Width > Me.Width Then
            ' If only the right edge overflows, the panel is placed below the icon and ends at the
            ' icon's right edge, provided that still fits vertically. Otherwise it moves to the
            ' icon's left.
            If ((y + pan_Warning.Height + img_Warning.Height) <= Me.ClientSize.Height) Then
                x = newX - pan_Warning.Width
                y = y + img_Warning.Height
            Else
                x = newX - img_Warning.Width - pan_Warning.Width
            End If
        End If

        pan_Warning.Left = x
        pan_Warning.Top = y

        pan_Warning.Visible = True
    End Sub
    Private Sub GestionCacheWarning(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
         img_Warning.MouseLeave, img_WarningForces.MouseLeave
        pan_Warning.Visible = False
    End Sub
#End Region

    ''' <summary>
    ''' The values are fixed at 0, 1 and 2 so they convert to and from Integer unchanged.
    ''' </summary>
    Private Enum Enu_TypeFleche As Integer
        ChargePonctuelle = 0
        ChargeLineique = 1
        EffortNormal = 2
    End Enum

    Public Structure strucAffFleche
        Public x0 As Single
        Public y0 As Single
        Public nx As Single
        Public ny As Single
        Public a As Single
        Public b As Single
        Public c As Single
        Public Norme As Single
    End Structure
End Class
