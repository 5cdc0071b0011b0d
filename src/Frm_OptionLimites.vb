Public Class Frm_OptionLimites
    'Block message error
    Private strErrValMin As String

    'Constante
    Private Const WMONTBSUP As Single = 1
    Private Const WMONTBINF As Single = 0.001
    Private Const ALPHABSUP As Single = 1.99
    Private Const ALPHABINF As Single = 1.01
    Private Const CRIT90BSUP As Single = 200
    Private Const CRIT90BINF As Single = 10
    Private Const CRIT7BINF As Single = 1.1
    Private Const CRIT7BSUP As Single = 10
    Private Const NBMIN As Integer = 2
    Private Const NBMAX As Integer = 10
    Private Const ELANCEMENTMAX As Single = 1000
    Private Const ELANCEMENTMIN As Single = 10

    Dim lExpert As Boolean = InfoACB.lExpert

#Region "Routines d'initialisation"
    ''' <summary>
    ''' Runs when the form loads. The captions and the error text are loaded before the values are
    ''' filled in, so strErrValMin is ready before any validation can run.
    ''' </summary>
    Private Sub Frm_Limites_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GestionLangue()
        InitialisationFenetre()
    End Sub

    ''' <summary>
    ''' Reads the "#FRMLIMITES" block of the language file into a key/text dictionary and copies the
    ''' entries into the captions. Any missing key makes the Dictionary indexer throw
    ''' KeyNotFoundException. That skips every later caption (those keep their designer text) and
    ''' reports the problem through GestionErreursACB.
    ''' </summary>
    Public Sub GestionLangue()

        Dim FichLang As New cls_LinesOfFile(FileACB.Langue, "#FRMLIMITES")
        Dim BlocMsg As New Dictionary(Of String, String)

        FichLang.CreationBloc(BlocMsg)

        Try
            Me.Text = BlocMsg("TITLE")
            ' Non-expert users only view the limits, so their validate button reads as a close
            ' command and cmd_Valider_Click just closes the form for them.
            If InfoACB.lExpert Then
                cmd_Valider.Text = BlocMsg("OK")
            Else
                cmd_Valider.Text = BlocMsg("CLOSE")
            End If
            cmd_Annuler.Text = BlocMsg("CANCEL")

            grp_Limites.Text = BlocMsg("GRPLIMIT")
            cmd_RetablirDefaut.Text = BlocMsg("RETABLIR")
            chk_wMini.Text = BlocMsg("WEBPOSTWIDTH") & " :"
            chk_RatioAlpha.Text = BlocMsg("RATIO") & " :"
            chk_Critere90tw.Text = BlocMsg("RATIO90TW") & " :"
            chk_CritereHtSurA0.Text = BlocMsg("RATIOHTSURA0") & " :"
            chk_ElancementAme.Text = BlocMsg("WEBSLENDERNESS") & " :"

            grp_Ouvertures.Text = BlocMsg("OPENINGS")
            etq_NombreMiniOuvertures.Text = BlocMsg("NBMINICELLS")
            etq_PourcentOuverturesRebouchees.Text = BlocMsg("FILLEDOPEN")
            cmd_RetablirOuverturesDefaut.Text = BlocMsg("RETABLIR")

            grp_Section.Text = BlocMsg("GRPSECTION")
            chk_AireSemelles.Text = BlocMsg("RATIOFLANGEAREA")
            chk_HauteurProfiles.Text = BlocMsg("PROFILHEIGHT")
            chk_RatioHauteurProfiles.Text = BlocMsg("RATIOPROHEIGHT")
            cmd_RetablirDefautCrossSection.Text = BlocMsg("RETABLIR")

            grp_PoutreCourbe.Text = BlocMsg("GRPCURVEDBEAM")
            etq_DistanceMaintienL.Text = BlocMsg("CBSPACING") & " :"
            etq_CriterePoutreCourbe.Text = BlocMsg("CBCRITERIA")
            cmd_RetablirDefautPoutreCourbe.Text = BlocMsg("RETABLIR")
            ' Loaded last, so a missing caption key earlier in the block leaves this message unset
            ' for the min/max order checks in ValideSaisie.
            strErrValMin = BlocMsg("ERRVALMIN")
        Catch ex As Exception
            GestionErreursACB(Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try
    End Sub

    ''' <summary>
    ''' Fills every box from the current global limits, shows units, and then applies the
    ''' expert/non-expert split. Non-experts get read-only boxes in the fixed colour, no reset or
    ''' cancel buttons, and checkboxes they cannot untick. Experts get their error providers
    ''' prepared.
    ''' </summary>
    Public Sub InitialisationFenetre()
        Icon = Frm_LorlaZo.Icon

        HelpProvider.HelpNamespace = FileACB.Help

        ' The cancel button already closes with DialogResult.Cancel by design. Non-experts only
        ' see the validate button, which closes without saving for them.
        cmd_Annuler.Visible = lExpert
        cmd_RetablirDefautCrossSection.Visible = lExpert
        cmd_RetablirDefaut.Visible = lExpert
        cmd_RetablirOuverturesDefaut.Visible = lExpert
        cmd_RetablirDefautPoutreCourbe.Visible = lExpert

        ' Dimension values are turned into text by GetStringNoUnit in the current display unit.
        ' The unit label is set separately below, from the same indUnitDimensions index.
        txt_LargeurMontant.Text = GetStringNoUnit(WMONTANTMINI, Enu_TypeVariable.Dimension)
        txt_AlphaMin.Text = Format(ALPHAMINI, "0.00")
        txt_AlphaMax.Text = Format(ALPHAMAXI, "0.00")
        txt_Critere90Tw.Text = Format(LimitesACB.ValCrit90TW, "0.00")
        txt_CritMin.Text = Format(LimitesACB.ValCrit7HtsurA0MINI, "0.00")
        txt_CritMax.Text = Format(LimitesACB.ValCrit7HtsurA0MAXI, "0.00")
        txt_ElancementAme.Text = Format(LimitesACB.ElancementAme, "0.0")

        txt_NbMiniOuv.Text = Format(LimitesACB.NombreOuverturesMini, "0")
        ' The stored filled-opening limit is a fraction and the box shows a percentage. For
        ' example, 0.25 is displayed as "25.0", and TransfertSaisie divides by 100 on the way
        ' back.
        txt_PourcentOuvRebou.Text = Format(LimitesACB.RatioOuverturesReboucheesMAXI * 100, "0.0")

        txt_HauteurProfiles.Text = GetStringNoUnit(LimitesACB.HauteurProfileMINI, Enu_TypeVariable.Dimension)
        txt_AireSemelles.Text = Format(LimitesACB.RatioAireSemellesMAXI, "0.00")
        txt_RatioHauteurProfiles.Text = Format(LimitesACB.RatioHauteurProfileMAXI, "0.00")

        chk_Critere90tw.Checked = LimitesACB.lCritere_90_Tw
        chk_CritereHtSurA0.Checked = LimitesACB.lCritere_Ht_Sur_A0
        chk_HauteurProfiles.Checked = LimitesACB.lCritere_HauteurProfile
        chk_AireSemelles.Checked = LimitesACB.lCritere_RatioAireSemelles
        chk_RatioHauteurProfiles.Checked = LimitesACB.lCritere_RatioHauteurProfile
        chk_ElancementAme.Checked = LimitesACB.lCritere_ElancementAme

        ' The stored curved-beam value is the inverse of what is shown. A RatioLTBCourbe of 0.25
        ' displays as "4.00", and TransfertSaisie stores 1 / value again.
        txt_CriterePoutreCourbe.Text = Format(1 / LimitesACB.RatioLTBCourbe, "0.00")

        etq_UnitLargeurMontant.Text = tabUnitLongueur(indUnitDimensions)
        etq_UnitHauteurProfiles.Text = tabUnitLongueur(indUnitDimensions)

        ' Verrouillage sous environnement destkop
        txt_AireSemelles.ReadOnly = Not lExpert
        txt_AlphaMax.ReadOnly = Not lExpert
        txt_AlphaMin.ReadOnly = Not lExpert
        txt_Critere90Tw.ReadOnly = Not lExpert
        txt_CritMax.ReadOnly = Not lExpert
        txt_CritMin.ReadOnly = Not lExpert
        txt_NbMiniOuv.ReadOnly = Not lExpert
        txt_HauteurProfiles.ReadOnly = Not lExpert
        txt_LargeurMontant.ReadOnly = Not lExpert
        txt_RatioHauteurProfiles.ReadOnly = Not lExpert
        txt_ElancementAme.ReadOnly = Not lExpert
        txt_PourcentOuvRebou.ReadOnly = Not lExpert

        img_Expert.Visible = lExpert
        txt_CriterePoutreCourbe.ReadOnly = Not lExpert

        ' Only non-experts get the fixed background colour. Experts keep the default colour, so
        ' the ForeColor set by the TextChanged handlers stays readable.
        If Not lExpert Then
            txt_AireSemelles.BackColor = ColorFixe.Couleur
            txt_AlphaMax.BackColor = ColorFixe.Couleur
            txt_AlphaMin.BackColor = ColorFixe.Couleur
            txt_Critere90Tw.BackColor = ColorFixe.Couleur
            txt_CritMax.BackColor = ColorFixe.Couleur
            txt_CritMin.BackColor = ColorFixe.Couleur
            txt_NbMiniOuv.BackColor = ColorFixe.Couleur
            txt_HauteurProfiles.BackColor = ColorFixe.Couleur
            txt_LargeurMontant.BackColor = ColorFixe.Couleur
            txt_RatioHauteurProfiles.BackColor = ColorFixe.Couleur
            txt_ElancementAme.BackColor = ColorFixe.Couleur
            txt_PourcentOuvRebou.BackColor = ColorFixe.Couleur

            txt_CriterePoutreCourbe.BackColor = ColorFixe.Couleur
        End If

        ' mode destkop
        If Not lExpert Then
            AddHandler chk_AireSemelles.CheckedChanged, AddressOf UnCheckedInterdit
            AddHandler chk_Critere90tw.CheckedChanged, AddressOf UnCheckedInterdit
            AddHandler chk_CritereHtSurA0.CheckedChanged, AddressOf UnCheckedInterdit
            AddHandler chk_HauteurProfiles.CheckedChanged, AddressOf UnCheckedInterdit
            AddHandler chk_RatioHauteurProfiles.CheckedChanged, AddressOf UnCheckedInterdit
            AddHandler chk_ElancementAme.CheckedChanged, AddressOf UnCheckedInterdit
        End If

        ' signalement erreur de saisie
        If lExpert Then
            PreparationErrorProviders()
        End If
    End Sub

    ''' <summary>
    ''' Attaches each error provider to its text box through PrepareErreurTextBox. The boolean is
    ''' True only for the lower box of the two min/max pairs (alpha and Ht/a0). Only experts reach
    ''' this, because only they can edit.
    ''' </summary>
    Public Sub PreparationErrorProviders()
        PrepareErreurTextBox(Err_LargeurMontant, txt_LargeurMontant, False)
        PrepareErreurTextBox(err_AlphaMini, txt_AlphaMin, True)
        PrepareErreurTextBox(err_AlphaMaxi, txt_AlphaMax, False)
        PrepareErreurTextBox(err_Critere90Tw, txt_Critere90Tw, False)
        PrepareErreurTextBox(Err_CritMin, txt_CritMin, True)
        PrepareErreurTextBox(Err_CritMax, txt_CritMax, False)
        PrepareErreurTextBox(Err_ElancementAme, txt_ElancementAme, False)
        PrepareErreurTextBox(Err_RatioOuvRebouchees, txt_PourcentOuvRebou, False)
        PrepareErreurTextBox(Err_NbMiniOuv, txt_NbMiniOuv, False)
        PrepareErreurTextBox(Err_HauteurProfile, txt_HauteurProfiles, False)
        PrepareErreurTextBox(Err_AireSemelles, txt_AireSemelles, False)
        PrepareErreurTextBox(Err_RatioHauteur, txt_RatioHauteurProfiles, False)
        PrepareErreurTextBox(Err_PoutreCourbe, txt_CriterePoutreCourbe, False)
    End Sub
#End Region

#Region "Routines de réinitialisation à la valeur par défaut"
    ''' <summary>
    ''' Restores the opening defaults as text only: four openings and 25 percent. Nothing reaches
    ''' LimitesACB until cmd_Valider_Click validates and transfers.
    ''' </summary>
    Private Sub cmd_OuverturesDefaut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_RetablirOuverturesDefaut.Click
        txt_NbMiniOuv.Text = Format(4, "0")
        txt_PourcentOuvRebou.Text = Format(25.0, "0.")
    End Sub
    ''' <summary>
    ''' Restores the main limits group and ticks all its criteria. The width default 0.05 goes
    ''' through GetStringNoUnit, so it shows in the current display unit. The slenderness box is
    ''' refilled from the currently stored LimitesACB value, not from a literal.
    ''' </summary>
    Private Sub cmd_RetablirDefaut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_RetablirDefaut.Click
        txt_LargeurMontant.Text = GetStringNoUnit(0.05, Enu_TypeVariable.Dimension)
        txt_AlphaMin.Text = Format(1.08, "0.00")
        txt_AlphaMax.Text = Format(1.75, "0.00")
        txt_Critere90Tw.Text = Format(90.0, "0.00")
        txt_CritMin.Text = Format(1.25, "0.00")
        txt_CritMax.Text = Format(4.0, "0.00")
        txt_ElancementAme.Text = Format(LimitesACB.ElancementAme, "0.0")
        chk_Critere90tw.Checked = True
        chk_CritereHtSurA0.Checked = True
        chk_RatioAlpha.Checked = True
        chk_wMini.Checked = True
        chk_ElancementAme.Checked = True
    End Sub
    ''' <summary>
    ''' Restores the cross-section defaults as text: profile height 0.14 (converted for display),
    ''' flange-area ratio 4.5 and height ratio 10. It also ticks the three section criteria.
    ''' </summary>
    Private Sub cmd_RetablirDefautCrossSection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_RetablirDefautCrossSection.Click
        txt_HauteurProfiles.Text = GetStringNoUnit(0.14, Enu_TypeVariable.Dimension)
        txt_AireSemelles.Text = Format(4.5, "0.00")
        txt_RatioHauteurProfiles.Text = Format(10.0, "0.00")

        chk_AireSemelles.Checked = True
        chk_HauteurProfiles.Checked = True
        chk_RatioHauteurProfiles.Checked = True
    End Sub
    Private Sub cmd_RetablirDefautPoutreCourbe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_RetablirDefautPoutreCourbe.Click
        ' The curved-beam default is shown inverted, just as at load time, so RATIOLTBCOURBEDEFAUT
        ' is displayed as 1 / RATIOLTBCOURBEDEFAUT.
        txt_CriterePoutreCourbe.Text = Format(1 / RATIOLTBCOURBEDEFAUT, "0.00")
    End Sub
#End Region

#Region "Routines de gestion d'affichage"
    ''' <summary>
    ''' Puts the box back to ticked whenever it changes. Setting True on a box that is already
    ''' ticked raises no further event, so this does not loop. Through the Handles clause it always
    ''' applies to the alpha and width boxes. For non-experts it is also added to six more boxes at
    ''' load, which lets them tick a criterion but never untick it.
    ''' </summary>
    Private Sub UnCheckedInterdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_RatioAlpha.CheckedChanged, chk_wMini.CheckedChanged
        'l'utilisation d'un checkbox interdit
        sender.checked = True
    End Sub

    ''' <summary>
    ''' Live feedback while typing. For the edited box, it picks the allowed range, clears the
    ''' matching error icon left by the last validation, and colours the text by the result of
    ''' ValideSaisieTextBox. It chooses the case by comparing the late-bound sender name with each
    ''' control's Name.
    ''' </summary>
    Private Sub ModificationTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_CritMax.TextChanged, txt_ElancementAme.TextChanged, _
            txt_NbMiniOuv.TextChanged, txt_CritMin.TextChanged, txt_AlphaMax.TextChanged, _
            txt_AlphaMin.TextChanged, txt_LargeurMontant.TextChanged, txt_Critere90Tw.TextChanged, txt_PourcentOuvRebou.TextChanged
        Dim _Single As Single
        'Variable de stockage des valeurs mini et maxi à appliquer en mm
        Dim fValMaxi As Single
        Dim fValMini As Single

        Select Case sender.name
            Case txt_AlphaMin.Name
                fValMini = ALPHABINF
                fValMaxi = ALPHABSUP
                err_AlphaMini.SetError(txt_AlphaMin, "")
            Case txt_AlphaMax.Name
                fValMini = ALPHABINF
                fValMaxi = ALPHABSUP
                err_AlphaMaxi.SetError(txt_AlphaMax, "")
            Case txt_LargeurMontant.Name
                ' The width bounds are kept in stored units and the box shows the display unit.
                ' Dividing by kUnitLongueur converts them. If kUnitLongueur were 0.001, the range
                ' 0.001..1 would become 1..1000 in the box.
                fValMini = WMONTBINF / kUnitLongueur(indUnitDimensions)
                fValMaxi = WMONTBSUP / kUnitLongueur(indUnitDimensions)
                Err_LargeurMontant.SetError(txt_LargeurMontant, "")
            Case txt_Critere90Tw.Name
                fValMini = CRIT90BINF
                fValMaxi = CRIT90BSUP
                err_Critere90Tw.SetError(txt_Critere90Tw, "")
            Case txt_CritMin.Name
                fValMini = CRIT7BINF
                fValMaxi = CRIT7BSUP
                Err_CritMin.SetError(txt_CritMin, "")
            Case txt_CritMax.Name
                fValMini = CRIT7BINF
                fValMaxi = CRIT7BSUP
                Err_CritMax.SetError(txt_CritMax, "")
            Case txt_NbMiniOuv.Name
                fValMini = NBMIN
                fValMaxi = NBMAX
                Err_NbMiniOuv.SetError(txt_NbMiniOuv, "")
            Case txt_ElancementAme.Name
                fValMini = ELANCEMENTMIN
                fValMaxi = ELANCEMENTMAX
                Err_ElancementAme.SetError(txt_ElancementAme, "")
            Case txt_PourcentOuvRebou.Name
                fValMini = 0
                fValMaxi = 100
                Err_RatioOuvRebouchees.SetError(txt_PourcentOuvRebou, "")
        End Select

        ' Both bounds are passed as active here. A non-zero return code means the text is out of
        ' range or not numeric. The parsed value in _Single is not used; only the colour changes.
        Dim iCodeErreur As Integer = ValideSaisieTextBox(sender, True, fValMini, True, fValMaxi, _Single)
        If iCodeErreur <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.ForeColor = ColorOK.Couleur
        End If
    End Sub

    ''' <summary>
    ''' Profile height is checked with a lower bound of 0 and no upper bound. The unit conversion
    ''' used elsewhere for this box is not applied in this live check.
    ''' </summary>
    Private Sub txt_HauteurProfiles_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_HauteurProfiles.TextChanged
        Dim _Single As Single

        Dim iCodeErreur As Integer = ValideSaisieTextBox(sender, True, 0, False, 0, _Single)
        If iCodeErreur <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.ForeColor = ColorOK.Couleur
        End If
        Err_HauteurProfile.SetError(txt_HauteurProfiles, "")
    End Sub
    ''' <summary>
    ''' The flange-area ratio has a lower bound of 1 and no upper bound, the same rule ValideSaisie
    ''' applies on submit.
    ''' </summary>
    Private Sub txt_AireSemelles_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_AireSemelles.TextChanged
        Dim _Single As Single

        Dim iCodeErreur As Integer = ValideSaisieTextBox(sender, True, 1, False, 0, _Single)
        If iCodeErreur <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.ForeColor = ColorOK.Couleur
        End If
        Err_AireSemelles.SetError(txt_AireSemelles, "")
    End Sub
    Private Sub txt_RatioHauteurProfiles_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_RatioHauteurProfiles.TextChanged
        Dim _Single As Single

        Dim iCodeErreur As Integer = ValideSaisieTextBox(sender, True, 1, False, 0, _Single)
        If iCodeErreur <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.ForeColor = ColorOK.Couleur
        End If
        Err_RatioHauteur.SetError(txt_RatioHauteurProfiles, "")
    End Sub
    ''' <summary>
    ''' The curved-beam value has a lower bound of 1 and no upper bound. It is later inverted in
    ''' TransfertSaisie, so the stored value stays at or below 1.
    ''' </summary>
    Private Sub txt_CriterePoutreCourbe_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_CriterePoutreCourbe.TextChanged
        Dim _Single As Single

        Dim iCodeErreur As Integer = ValideSaisieTextBox(sender, True, 1, False, 0, _Single)
        If iCodeErreur <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.ForeColor = ColorOK.Couleur
        End If
        Err_PoutreCourbe.SetError(txt_CriterePoutreCourbe, "")
    End Sub

#End Region

#Region "Routines de gestion de la saisie"
    ''' <summary>
    ''' For experts, the global limits are written only when every checked field passes
    ''' ValideSaisie; otherwise the form stays open with its error icons shown. Non-experts always
    ''' close without writing anything.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        If lExpert Then
            If ValideSaisie() Then
                TransfertSaisie()
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs every applicable field through GestionErreurTextBox and ANDs each field's result into
    ''' lValid. Because of that AND, all error icons are refreshed in one pass instead of stopping
    ''' at the first failure. Criteria whose checkbox is unticked are skipped. The opening count,
    ''' slenderness, filled-percentage and curved-beam fields are checked regardless of any
    ''' checkbox.
    ''' </summary>
    Private Function ValideSaisie() As Boolean
        Dim _Single As Single
        Dim fmini As Single
        Dim fmaxi As Single

        Dim lValid As Boolean
        Dim lValidLoc As Boolean

        lValid = True

        'gestion de wmini:
        If chk_wMini.Checked Then
            ' The width bounds are given in stored units with kUnitLongueur as the factor, and the
            ' display unit is passed for the message. This is unlike the live check, which divides
            ' the bounds beforehand.
            GestionErreurTextBox(txt_LargeurMontant, Err_LargeurMontant, WMONTBINF, True, WMONTBSUP, True, kUnitLongueur(indUnitDimensions), lValidLoc, "w_min", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), _Single)
            lValid = lValid And lValidLoc
        End If
        'gestion de alphamini/alphamaxi
        If chk_RatioAlpha.Checked Then
            GestionErreurTextBox(txt_AlphaMin, err_AlphaMini, ALPHABINF, True, ALPHABSUP, True, 1, lValidLoc, "Alpha", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), "", fmini)
            lValid = lValid And lValidLoc

            GestionErreurTextBox(txt_AlphaMax, err_AlphaMaxi, ALPHABINF, True, ALPHABSUP, True, 1, lValidLoc, "Alpha", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), "", fmaxi)
            lValid = lValid And lValidLoc

            ' The order check runs only while lValid is still True. An error in any earlier field,
            ' such as the width, therefore skips it. Equal values are rejected as well: a minimum
            ' of 1.50 with a maximum of 1.50 fails.
            If lValid Then
                If fmaxi <= fmini Then
                    lValid = False
                    err_AlphaMini.SetError(txt_AlphaMin, strErrValMin)
                    err_AlphaMaxi.SetError(txt_AlphaMax, strErrValMin)
                End If
            End If
        End If
        'gestion du critere90tw
        If chk_Critere90tw.Checked Then
            ' Same range as the CRIT90BINF and CRIT90BSUP constants used by the live check,
            ' written here as literals.
            GestionErreurTextBox(txt_Critere90Tw, err_Critere90Tw, 10, True, 200, True, 1, lValidLoc, "(a0 / tw) max", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), "", _Single)
            lValid = lValid And lValidLoc
        End If

        'gestion du ratio Ht/a0
        If chk_CritereHtSurA0.Checked Then
            ' fmini and fmaxi receive the parsed Ht/a0 values here, replacing the alpha values
            ' they may hold from the block above.
            GestionErreurTextBox(txt_CritMin, Err_CritMin, CRIT7BINF, True, 10, True, 1, lValidLoc, "(ht / a0) min", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), "", fmini)
            lValid = lValid And lValidLoc

            GestionErreurTextBox(txt_CritMax, Err_CritMax, CRIT7BINF, True, 10, True, 1, lValidLoc, "(ht / a0) max", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), "", fmaxi)
            lValid = lValid And lValidLoc

            ' Same rule as for alpha: the maximum must be strictly greater than the minimum, and
            ' the check runs only while no earlier field has failed.
            If lValid Then
                If fmaxi <= fmini Then
                    lValid = False
                    Err_CritMin.SetError(txt_CritMin, strErrValMin)
                    Err_CritMax.SetError(txt_CritMax, strErrValMin)
                End If
            End If
        End If

        'gestion du nombre d'ouvertures mini
        GestionErreurTextBox(txt_NbMiniOuv, Err_NbMiniOuv, NBMIN, True, NBMAX, True, 1, lValidLoc, "n min", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), "", _Single)
        lValid = lValid And lValidLoc

        'gestion du critère ame élancée
        GestionErreurTextBox(txt_ElancementAme, Err_ElancementAme, ELANCEMENTMIN, True, ELANCEMENTMAX, True, 1, lValidLoc, "web slenderness", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), "", _Single)
        lValid = lValid And lValidLoc
        'gestion du % d'ouvertures refermées
        GestionErreurTextBox(txt_PourcentOuvRebou, Err_RatioOuvRebouchees, 0, True, 100, True, 1, lValidLoc, "percentage", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), "", _Single)
        lValid = lValid And lValidLoc

        'gestion du critere hauteur profile 366
        If chk_HauteurProfiles.Checked Then
            ' A zero upper bound paired with False passes no upper limit, leaving only the lower
            ' bound of 0 in stored units.
            GestionErreurTextBox(txt_HauteurProfiles, Err_HauteurProfile, 0, True, 0, False, kUnitLongueur(indUnitDimensions), lValidLoc, "ht min", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), _Single)
            lValid = lValid And lValidLoc
        End If
        'gestion du critere aire flange 367
        If chk_AireSemelles.Checked Then
            GestionErreurTextBox(txt_AireSemelles, Err_AireSemelles, 1, True, 0, False, 1, lValidLoc, "(Afmax/Afmin) max", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), "", _Single)
            lValid = lValid And lValidLoc
        End If
        'Gestion du critere Ratio de hauteur de profils 365
        If chk_RatioHauteurProfiles.Checked Then
            GestionErreurTextBox(txt_RatioHauteurProfiles, Err_RatioHauteur, 1, True, 0, False, 1, lValidLoc, "(htmax/htmin) max", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), "", _Single)
            lValid = lValid And lValidLoc
        End If

        'Gestion du critère poutre courbe 453
        GestionErreurTextBox(txt_CriterePoutreCourbe, Err_PoutreCourbe, 1, True, 0, False, 1, lValidLoc, "(Spacing/Rise) min", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), "", _Single)
        lValid = lValid And lValidLoc
        ValideSaisie = lValid
    End Function

    ''' <summary>
    ''' Writes the validated text back to the global limits; it must only run after ValideSaisie
    ''' succeeds. An unticked criterion only clears its flag and keeps its previous numeric limit.
    ''' The slenderness value, opening count, filled ratio and curved-beam value are always saved.
    ''' </summary>
    Private Sub TransfertSaisie()
        ' Converts the displayed width back to stored units by multiplying by kUnitLongueur, the
        ' inverse of the division used for display bounds.
        If chk_wMini.Checked Then WMONTANTMINI = CSng(TraiteReal(txt_LargeurMontant.Text)) * kUnitLongueur(indUnitDimensions)
        If chk_RatioAlpha.Checked Then
            ALPHAMINI = TraiteReal(txt_AlphaMin.Text)
            ALPHAMAXI = TraiteReal(txt_AlphaMax.Text)
        End If

        If chk_Critere90tw.Checked Then
            LimitesACB.lCritere_90_Tw = True
            LimitesACB.ValCrit90TW = TraiteReal(txt_Critere90Tw.Text)
        Else
            LimitesACB.lCritere_90_Tw = False
        End If

        If chk_CritereHtSurA0.Checked Then
            LimitesACB.lCritere_Ht_Sur_A0 = True
            LimitesACB.ValCrit7HtsurA0MINI = TraiteReal(txt_CritMin.Text)
            LimitesACB.ValCrit7HtsurA0MAXI = TraiteReal(txt_CritMax.Text)
        Else
            LimitesACB.lCritere_Ht_Sur_A0 = False
        End If

        LimitesACB.ElancementAme = TraiteReal(txt_ElancementAme.Text)
        LimitesACB.lCritere_ElancementAme = chk_ElancementAme.Checked


        ' Math.Floor drops any fraction of the typed count. For example, "4.9" is stored as 4.
        LimitesACB.NombreOuverturesMini = Math.Floor(CSng(TraiteReal(txt_NbMiniOuv.Text)))
        ' The typed percentage is stored as a fraction: 30 becomes 0.3.
        LimitesACB.RatioOuverturesReboucheesMAXI = CSng(TraiteReal(txt_PourcentOuvRebou.Text)) / 100

        If chk_HauteurProfiles.Checked Then
            LimitesACB.lCritere_HauteurProfile = True
            LimitesACB.HauteurProfileMINI = CSng(TraiteReal(txt_HauteurProfiles.Text)) * kUnitLongueur(indUnitDimensions)
        Else
            LimitesACB.lCritere_HauteurProfile = False
        End If
        If chk_AireSemelles.Checked Then
            LimitesACB.lCritere_RatioAireSemelles = True
            LimitesACB.RatioAireSemellesMAXI = TraiteReal(txt_AireSemelles.Text)
        Else
            LimitesACB.lCritere_RatioAireSemelles = False
        End If
        If chk_RatioHauteurProfiles.Checked Then
            LimitesACB.lCritere_RatioHauteurProfile = True
            LimitesACB.RatioHauteurProfileMAXI = TraiteReal(txt_RatioHauteurProfiles.Text)
        Else
            LimitesACB.lCritere_RatioHauteurProfile = False
        End If
        ' The stored value is the inverse of the typed one: entering 5 stores 0.2.
        LimitesACB.RatioLTBCourbe = 1 / TraiteReal(txt_CriterePoutreCourbe.Text)
    End Sub

    ''' <summary>
    ''' Selects the whole content when one of the listed boxes gains focus, so typing replaces the
    ''' old value instead of appending to it.
    ''' </summary>
    Private Sub GestionEnterTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_CritMax.Enter, _
            txt_NbMiniOuv.Enter, txt_CritMin.Enter, txt_AlphaMax.Enter, _
            txt_AlphaMin.Enter, txt_LargeurMontant.Enter, txt_Critere90Tw.Enter, txt_AireSemelles.Enter, txt_RatioHauteurProfiles.Enter, _
            txt_HauteurProfiles.Enter
        sender.selectall()
    End Sub
#End Region

End Class
