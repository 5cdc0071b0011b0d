''' <summary>
''' Page of the calculation-options window: each text box is parsed and range-checked as it changes,
''' valid values are written straight into the parent form's Local fields, and the parent's
''' SaisieOKF2 flag and FenetreErreur(1) entry follow whether the whole page is currently valid.
''' </summary>
Public Class Frm_OptionsCAL_CalculScope

    ' Nom de la balise xml contenant le menu de la fenêtre, dans le fichier de langues
    Const BALISE As String = "OPTCALSCOPE"

    ' Evite que le textchange du texte ne définisse une valeur erronée
    Dim lBuild As Boolean

    ''' <summary>
    ''' Message shown on both fields of a min/max pair when the maximum is not greater than the
    ''' minimum; filled by GestionLangue with " :" appended.
    ''' </summary>
    Dim strErrValMin As String

    ' Constante à respecter
    Const WMONTBSUP As Single = 1
    ''' <summary>
    ''' Web-post width bounds, 0.001 to 1, in the stored length unit; ModificationTextBox divides
    ''' them by the display-unit factor before checking typed text.
    ''' </summary>
    Const WMONTBINF As Single = 1 / 1000
    ''' <summary>
    ''' Alpha bounds shared by both the minimum and maximum alpha fields, so each field is checked
    ''' against 1.01 to 1.99 on its own and their order is checked separately in ValideSaisie.
    ''' </summary>
    Const ALPHABSUP As Single = 1.99
    Const ALPHABINF As Single = 1.01
    Const CRIT90BSUP As Single = 200
    Const CRIT90BINF As Single = 10
    ''' <summary>
    ''' Bounds for both Ht / a0 fields, 1.1 to 10.
    ''' </summary>
    Const CRIT7BINF As Single = 1.1
    Const CRIT7BSUP As Single = 10
    Const NBMIN As Integer = 2
    Const NBMAX As Integer = 10
    ''' <summary>
    ''' Upper bound for web slenderness; the lower bound actually applied in ModificationTextBox and
    ''' ValideSaisie is CRIT90BINF, i.e. 10.
    ''' </summary>
    Const ELANCEMENTMAX As Single = 1000
    Const ELANCEMENTMIN As Single = 10

    Private Sub Frm_OptionsCAL_Cutting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' lBuild stays True while the language texts and initial values are loaded, so the
        ' TextChanged events raised by those assignments return early instead of validating and
        ' writing back to the parent.
        lBuild = True
        GestionLangue(Frm_OptionsCAL.BlocLangues(BALISE))
        Call InitialiseFenetre()
        lBuild = False
    End Sub
    Private Sub InitialiseFenetre()

        ' The parent options window places this page's Panel1 inside itself; the form itself has
        ' no border.
        Call Frm_OptionsCAL.PositionnePanelFille(Panel1)
        'Palette visible que pour le mode Expert
        ' ---------------------------------------
        img_Expert.Visible = InfoAcb.lExpert
        img_Expert.BringToFront()
        ' ---------------------------------------
        cmd_RetablirDefaut.Visible = InfoAcb.lExpert
        ' Valeurs paramétrées
        txt_LargeurMontant.Text = GetStringNoUnit(Frm_OptionsCAL.LocalWMONTANTMINI, Enu_TypeVariable.Dimension)
        ' Alpha and ratio values are shown with two decimals and slenderness with one, so a stored
        ' 1.075 appears as "1.08" until the user edits the field.
        txt_AlphaMin.Text = Format(Frm_OptionsCAL.LocalALPHAMINI, "0.00")
        txt_AlphaMax.Text = Format(Frm_OptionsCAL.LocalALPHAMAXI, "0.00")
        txt_Critere90Tw.Text = Format(Frm_OptionsCAL.LocalVALCRIT90TW, "0.00")
        txt_CritMin.Text = Format(Frm_OptionsCAL.LocalVALCRIT7MINI, "0.00")
        txt_CritMax.Text = Format(Frm_OptionsCAL.LocalVALCRIT7MAXI, "0.00")
        txt_ElancementAme.Text = Format(Frm_OptionsCAL.LocalELANCEMENTAME, "0.0")
        chk_Critere90tw.Checked = Frm_OptionsCAL.LocallCritere_90_Tw
        chk_CritereHtSurA0.Checked = Frm_OptionsCAL.LocallCritere_Ht_Sur_A0
        chk_ElancementAme.Checked = Frm_OptionsCAL.LocallCritere_ElancementAme
        ' Unités
        etq_UnitLargeurMontant.Text = tabUnitLongueur(indUnitDimensions)
        ' Contrôles activés en lecture seulement en mode expert
        ' -----------------------------------------------------
        txt_AlphaMax.ReadOnly = Not InfoAcb.lExpert
        txt_AlphaMin.ReadOnly = Not InfoAcb.lExpert
        txt_Critere90Tw.ReadOnly = Not InfoAcb.lExpert
        txt_CritMax.ReadOnly = Not InfoAcb.lExpert
        txt_CritMin.ReadOnly = Not InfoAcb.lExpert
        txt_LargeurMontant.ReadOnly = Not InfoAcb.lExpert
        txt_ElancementAme.ReadOnly = Not InfoAcb.lExpert
        ' Idem couleur de fond et suppression épaisseur
        img_Expert.Visible = InfoAcb.lExpert
        ' In non-expert mode the fields are read-only and get the fixed-value background so they
        ' look distinct from editable ones.
        If Not InfoAcb.lExpert Then
            txt_AlphaMax.BackColor = ColorFixe.Couleur
            txt_AlphaMin.BackColor = ColorFixe.Couleur
            txt_Critere90Tw.BackColor = ColorFixe.Couleur
            txt_CritMax.BackColor = ColorFixe.Couleur
            txt_CritMin.BackColor = ColorFixe.Couleur
            txt_LargeurMontant.BackColor = ColorFixe.Couleur
            txt_ElancementAme.BackColor = ColorFixe.Couleur
        End If
        ' Contrôles des choix cryitéres activés en mode expert seulement 
        ' -------------------------------------------------------------
        If Not InfoAcb.lExpert Then
            ' Non-expert users cannot clear these criteria: UnCheckedInterdit re-checks the box.
            ' The Handles-wired handler for the same box runs first, so the parent briefly
            ' receives False and then True when the box is re-checked.
            AddHandler chk_Critere90tw.CheckedChanged, AddressOf UnCheckedInterdit
            AddHandler chk_CritereHtSurA0.CheckedChanged, AddressOf UnCheckedInterdit
            AddHandler chk_ElancementAme.CheckedChanged, AddressOf UnCheckedInterdit
        End If
        ' Préparation gestion des erreurs
        ' -------------------------------
        If InfoAcb.lExpert Then
            ' Error providers are prepared only in expert mode, the only mode where the fields can
            ' be edited.
            PrepareErreurTextBox(Err_LargeurMontant, txt_LargeurMontant, False)
            PrepareErreurTextBox(err_AlphaMini, txt_AlphaMin, True)
            PrepareErreurTextBox(err_AlphaMaxi, txt_AlphaMax, False)
            PrepareErreurTextBox(err_Critere90Tw, txt_Critere90Tw, False)
            PrepareErreurTextBox(Err_CritMin, txt_CritMin, True)
            PrepareErreurTextBox(Err_CritMax, txt_CritMax, False)
            PrepareErreurTextBox(Err_ElancementAme, txt_ElancementAme, False)
        End If
    End Sub
    Private Sub GestionLangue(ByVal MyBloc As Dictionary(Of String, String))
        Try
            ' Any missing key raises inside the Try; the texts assigned before it are kept and the
            ' rest stay at their designer values.
            Me.Text = MyBloc("TITLE")
            etq_Parametres.Text = MyBloc("GRPLIMIT")
            cmd_RetablirDefaut.Text = MyBloc("RETABLIR")
            chk_wMini.Text = MyBloc("WEBPOSTWIDTH") & " :"
            chk_RatioAlpha.Text = MyBloc("RATIO") & " :"
            chk_Critere90tw.Text = MyBloc("RATIO90TW") & " :"
            chk_CritereHtSurA0.Text = MyBloc("RATIOHTSURA0") & " :"
            chk_ElancementAme.Text = MyBloc("WEBSLENDERNESS") & " :"
            strErrValMin = MyBloc("ERRVALMIN") & " :"
        Catch ex As Exception
            Call GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try
    End Sub
    Private Sub MAJLangueFenetre()
        Dim BlocMyLangue As Dictionary(Of String, String) = Frm_OptionsCAL.BlocLangues(BALISE)
        GestionLangue(BlocMyLangue)
    End Sub
    ''' <summary>
    ''' Always forces the sender back to checked. Setting True raises CheckedChanged again, but that
    ''' second call finds the box already checked, so it does not recurse further. The w and alpha
    ''' boxes are wired here permanently, so they can never be cleared.
    ''' </summary>
    Private Sub UnCheckedInterdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_RatioAlpha.CheckedChanged, chk_wMini.CheckedChanged
        sender.checked = True
    End Sub
    ''' <summary>
    ''' Each criterion checkbox writes its state straight into the matching parent flag, so there is
    ''' no separate apply step.
    ''' </summary>
    Private Sub chk_ElancementAme_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_ElancementAme.CheckedChanged
        Frm_OptionsCAL.LocallCritere_ElancementAme = chk_ElancementAme.Checked
    End Sub
    Private Sub chk_CritereHtSurA0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_CritereHtSurA0.CheckedChanged
        Frm_OptionsCAL.LocallCritere_Ht_Sur_A0 = chk_CritereHtSurA0.Checked
    End Sub
    Private Sub chk_Critere90tw_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Critere90tw.CheckedChanged
        Frm_OptionsCAL.LocallCritere_90_Tw = chk_Critere90tw.Checked
    End Sub
    Private Sub Frm_OptionsCAL_CalculScope2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Call GestionKeyEnter(e.KeyCode)
    End Sub
    Private Sub MyTxtBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_LargeurMontant.KeyDown, txt_AlphaMin.KeyDown, txt_AlphaMax.KeyDown, txt_Critere90Tw.KeyDown, txt_CritMin.KeyDown, txt_CritMax.KeyDown, txt_ElancementAme.KeyDown
        Call GestionKeyEnter(e.KeyCode)
    End Sub
    ''' <summary>
    ''' Enter pressed in any of the value boxes (or reaching the form's KeyDown) closes the whole
    ''' options window through the parent, not just this page.
    ''' </summary>
    Private Sub GestionKeyEnter(ByVal KeyCode As System.Windows.Forms.Keys)
        If KeyCode = Keys.Enter Then
            Call Frm_OptionsCAL.FermerFenetre()
        End If
    End Sub
    ''' <summary>
    ''' Writing the default texts fires ModificationTextBox, but only for fields whose text actually
    ''' changes. The explicit assignments to the parent values below make sure the defaults are
    ''' stored even when a field already showed the default text.
    ''' </summary>
    Private Sub cmd_RetablirDefaut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_RetablirDefaut.Click
        ' Valeurs paramétrées
        txt_LargeurMontant.Text = GetStringNoUnit(0.05, Enu_TypeVariable.Dimension)
        txt_AlphaMin.Text = Format(1.08, "0.00")
        txt_AlphaMax.Text = Format(1.75, "0.00")
        txt_Critere90Tw.Text = Format(90.0, "0.00")
        txt_CritMin.Text = Format(1.25, "0.00")
        txt_CritMax.Text = Format(4.0, "0.00")
        txt_ElancementAme.Text = Format(124.0, "0.0")
        ' Valeurs des limites   
        Frm_OptionsCAL.LocalALPHAMINI = 1.08
        Frm_OptionsCAL.LocalALPHAMAXI = 1.75
        Frm_OptionsCAL.LocalWMONTANTMINI = 0.05
        Frm_OptionsCAL.LocalVALCRIT90TW = 90.0
        Frm_OptionsCAL.LocalVALCRIT7MINI = 1.25
        Frm_OptionsCAL.LocalVALCRIT7MAXI = 4.0
        Frm_OptionsCAL.LocalELANCEMENTAME = 124.0
        ' Clears all error icons before revalidating, so stale messages from earlier entries do
        ' not survive the reset.
        err_AlphaMini.SetError(txt_AlphaMin, "")
        err_AlphaMaxi.SetError(txt_AlphaMax, "")
        Err_LargeurMontant.SetError(txt_LargeurMontant, "")
        err_Critere90Tw.SetError(txt_Critere90Tw, "")
        Err_CritMax.SetError(txt_CritMax, "")
        Err_CritMin.SetError(txt_CritMin, "")
        Err_ElancementAme.SetError(txt_ElancementAme, "")
        ' Validation runs before the checkboxes are re-checked, so a criterion that is unchecked
        ' at this point has its field skipped in this pass.
        If ValideSaisie() Then
            Frm_OptionsCAL.SaisieOKF2 = True
            Frm_OptionsCAL.FenetreErreur(1) = 0
        End If
        ' Re-checking raises the CheckedChanged handlers, which push True into the parent
        ' criterion flags.
        chk_Critere90tw.Checked = True
        chk_CritereHtSurA0.Checked = True
        chk_RatioAlpha.Checked = True
        chk_wMini.Checked = True
        chk_ElancementAme.Checked = True
    End Sub
    ''' <summary>
    ''' Shared TextChanged handler: it picks bounds for the edited box, validates it, colours it,
    ''' stores a valid value in the parent, and then re-evaluates the whole page.
    ''' </summary>
    Private Sub ModificationTextBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_LargeurMontant.TextChanged, txt_AlphaMax.TextChanged, txt_AlphaMin.TextChanged, txt_Critere90Tw.TextChanged, txt_CritMin.TextChanged, txt_CritMax.TextChanged, txt_ElancementAme.TextChanged
        Dim fValEntree As Single
        Dim fValMax, fValMin As Single
        Dim fValStd As Single
        ' Skipped while the page is loading so the initial values are not re-validated and written
        ' back.
        If lBuild Then Exit Sub
        ' Late-bound Name of the sender is matched against each box's Name to choose that field's
        ' bounds.
        Select Case sender.name
            Case txt_AlphaMin.Name
                fValMin = ALPHABINF
                fValMax = ALPHABSUP
                ' For a min/max pair, both icons are cleared, because a pair error set by
                ' ValideSaisie marks both fields, and fixing either one may resolve it.
                err_AlphaMini.SetError(txt_AlphaMin, "")
                err_AlphaMaxi.SetError(txt_AlphaMax, "")
            Case txt_AlphaMax.Name
                fValMin = ALPHABINF
                fValMax = ALPHABSUP
                err_AlphaMini.SetError(txt_AlphaMin, "")
                err_AlphaMaxi.SetError(txt_AlphaMax, "")
            Case txt_LargeurMontant.Name
                fValMin = (WMONTBINF / kUnitLongueur(indUnitDimensions))
                fValMax = (WMONTBSUP / kUnitLongueur(indUnitDimensions))
                Err_LargeurMontant.SetError(txt_LargeurMontant, "")
            Case txt_Critere90Tw.Name
                fValMin = CRIT90BINF
                fValMax = CRIT90BSUP
                err_Critere90Tw.SetError(txt_Critere90Tw, "")
            Case txt_CritMin.Name
                fValMin = CRIT7BINF
                fValMax = CRIT7BSUP
                Err_CritMax.SetError(txt_CritMax, "")
                Err_CritMin.SetError(txt_CritMin, "")
            Case txt_CritMax.Name
                fValMin = CRIT7BINF
                fValMax = CRIT7BSUP
                Err_CritMin.SetError(txt_CritMin, "")
                Err_CritMax.SetError(txt_CritMax, "")
            Case txt_ElancementAme.Name
                ' Web slenderness is accepted from 10 to 1000.
                fValMin = CRIT90BINF
                fValMax = ELANCEMENTMAX
                Err_ElancementAme.SetError(txt_ElancementAme, "")
        End Select
        ' Validation de la saisie
        ' -----------------------
        If ValideSaisieTextBox(sender, True, fValMin, True, fValMax, fValEntree) <> 0 Then
            ' On rejection the parent value is not touched and keeps the last valid entry, while
            ' the whole-page result and FenetreErreur(1) = 2 are recorded.
            sender.ForeColor = ColorError.Couleur
            Frm_OptionsCAL.SaisieOKF2 = ValideSaisie()
            Frm_OptionsCAL.FenetreErreur(1) = 2
        Else
            sender.ForeColor = ColorOK.Couleur
            Select Case sender.name
                Case txt_AlphaMin.Name
                    Frm_OptionsCAL.LocalALPHAMINI = fValEntree
                Case txt_AlphaMax.Name
                    Frm_OptionsCAL.LocalALPHAMAXI = fValEntree
                Case txt_LargeurMontant.Name
                    Frm_OptionsCAL.LocalWMONTANTMINI = (fValEntree * kUnitLongueur(indUnitDimensions))
                Case txt_Critere90Tw.Name
                    Frm_OptionsCAL.LocalVALCRIT90TW = fValEntree
                Case txt_CritMin.Name
                    Frm_OptionsCAL.LocalVALCRIT7MINI = fValEntree
                Case txt_CritMax.Name
                    Frm_OptionsCAL.LocalVALCRIT7MAXI = fValEntree
                Case txt_ElancementAme.Name
                    Frm_OptionsCAL.LocalELANCEMENTAME = fValEntree
            End Select
            ' Only a fully valid page clears the flag; if another field is still wrong, the
            ' parent is marked as in error.
            If ValideSaisie() Then
                Frm_OptionsCAL.SaisieOKF2 = True
                Frm_OptionsCAL.FenetreErreur(1) = 0
            Else
                Frm_OptionsCAL.SaisieOKF2 = False
                Frm_OptionsCAL.FenetreErreur(1) = 2
            End If
        End If
    End Sub
    ''' <summary>
    ''' Revalidates every enabled field through GestionErreurTextBox, which sets each field's error
    ''' icon and its lOK. The results are ANDed together, so one bad field makes the page invalid.
    ''' Width is checked in stored units with the display factor, and the other fields use a factor
    ''' of 1.
    ''' </summary>
    Private Function ValideSaisie() As Boolean
        Dim ValalphaMini As Single
        Dim ValalphaMaxi As Single
        Dim lOK As Boolean
        Dim lValide As Boolean = True
        Dim fVal As Single
        If chk_wMini.Checked Then
            GestionErreurTextBox(txt_LargeurMontant, Err_LargeurMontant, WMONTBINF, _
                    True, WMONTBSUP, True, kUnitLongueur(indUnitDimensions), lOK, "w_min", _
                    BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), _
                    tabUnitLongueur(indUnitDimensions), fVal)
            lValide = lValide And lOK
        End If
        If chk_RatioAlpha.Checked Then
            GestionErreurTextBox(txt_AlphaMin, err_AlphaMini, ALPHABINF, _
                    True, ALPHABSUP, True, 1, lOK, "Alpha", _
                    BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), _
                    "", ValalphaMini)
            lValide = lValide And lOK
            GestionErreurTextBox(txt_AlphaMax, err_AlphaMaxi, ALPHABINF, _
                   True, ALPHABSUP, True, 1, lOK, "Alpha", _
                   BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), _
                   "", ValalphaMaxi)
            lValide = lValide And lOK
            ' lValide already includes the width result, so an invalid width also skips this
            ' ordering check.
            If lValide Then
                ' Equal values are rejected too: min 1.50 with max 1.50 flags both alpha fields
                ' with strErrValMin.
                If ValalphaMaxi <= ValalphaMini Then
                    lValide = False
                    err_AlphaMini.SetError(txt_AlphaMin, strErrValMin)
                    err_AlphaMaxi.SetError(txt_AlphaMax, strErrValMin)
                End If
            End If
        End If
        If chk_Critere90tw.Checked Then
            GestionErreurTextBox(txt_Critere90Tw, err_Critere90Tw, CRIT90BINF, _
                    True, CRIT90BSUP, True, 1, lOK, "(a0 / tw) max", _
                    BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), _
                    "", fVal)
            lValide = lValide And lOK
        End If
        ' ValalphaMini and ValalphaMaxi are reused here to hold the Ht / a0 minimum and maximum
        ' for the same ordering test.
        If chk_CritereHtSurA0.Checked Then
            ' Min
            GestionErreurTextBox(txt_CritMin, Err_CritMin, CRIT7BINF, _
                    True, CRIT7BSUP, True, 1, lOK, "(ht / a0) min", _
                    BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), _
                    "", ValalphaMini)
            lValide = lValide And lOK
            'Max
            GestionErreurTextBox(txt_CritMax, Err_CritMax, CRIT7BINF, _
                   True, CRIT7BSUP, True, 1, lOK, "(ht / a0) max", _
                   BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), _
                   "", ValalphaMaxi)
            lValide = lValide And lOK
            If lValide Then
                If ValalphaMaxi <= ValalphaMini Then
                    lValide = False
                    Err_CritMin.SetError(txt_CritMin, strErrValMin)
                    Err_CritMax.SetError(txt_CritMax, strErrValMin)
                End If
            End If
        End If
        ' Web slenderness is validated whether or not its checkbox is ticked, with bounds 10 to
        ' 1000.
        GestionErreurTextBox(txt_ElancementAme, Err_ElancementAme, CRIT90BINF, _
                    True, ELANCEMENTMAX, True, 1, lOK, "web slenderness", _
                    BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), _
                    "", fVal)
        lValide = lValide And lOK
        Return lValide
    End Function
End Class
