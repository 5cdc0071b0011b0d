''' <summary>
''' Edits the cutting distances a, b and c, the curvature factor, the end-post cutting choice and
''' the wizard choice. Values are held in shared fields of Frm_OptionsCAL in internal length units,
''' and each text box shows its value divided by kUnitLongueur(indUnitDimensions).
''' </summary>
Public Class Frm_OptionsCal_Cutting

#Region "Declaration des variables propres"
    ''' <summary>
    ''' True while the form writes to its own controls. The TextChanged handlers exit at once while
    ''' it is set, so text filled in by code is never parsed as user input.
    ''' </summary>
    Private lBuild As Boolean
#End Region

#Region "Declaration de constantes"
    ''' <summary>
    ''' Key passed to Frm_OptionsCAL.BlocLangues to fetch this page's captions.
    ''' </summary>
    Private Const BALISE As String = "OPTCALCUTTING"
    ''' <summary>
    ''' PARAMIN and PARAMAX bound a, b and c in internal units. Before the check while typing they
    ''' are divided by the unit factor, so they match the displayed number.
    ''' </summary>
    Private Const PARAMIN As Single = 0.0
    Private Const PARAMAX As Single = 0.1
    ''' <summary>
    ''' Only a lower bound exists for the curvature factor; its check passes False for the upper
    ''' limit.
    ''' </summary>
    Private Const KRAYONMIN As Double = 0.0
#End Region

#Region "Evènements de la fenêtre"
    Private Sub Frm_OptionsCAL_Cutting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Raised before InitialiseFenetre fills the text boxes, and cleared only after it, so the
        ' TextChanged handlers stay silent during setup.
        lBuild = True

        GestionLangue(Frm_OptionsCAL.BlocLangues(BALISE))

        InitialiseFenetre()

        lBuild = False
    End Sub

    Private Sub InitialiseFenetre()
        ' Panel1 is placed by the parent options form, so this page's layout depends on that call.
        Frm_OptionsCAL.PositionnePanelFille(Panel1)

        img_Expert.Visible = InfoACB.lExpert

        etq_UnitA.Text = tabUnitLongueur(indUnitDimensions)
        etq_UnitB.Text = tabUnitLongueur(indUnitDimensions)
        etq_UnitC.Text = tabUnitLongueur(indUnitDimensions)

        cmd_RetablirDefaut.Visible = InfoACB.lExpert

        ' Non-experts get read-only boxes painted ColorFixe.Couleur; experts keep the designer's
        ' default colour.
        If InfoACB.lExpert Then
            txt_ParametreA.ReadOnly = False
            txt_ParametreB.ReadOnly = False
            txt_ParametreC.ReadOnly = False
            txt_kRayon.ReadOnly = False
        Else
            txt_ParametreA.ReadOnly = True
            txt_ParametreB.ReadOnly = True
            txt_ParametreC.ReadOnly = True
            txt_kRayon.ReadOnly = True

            txt_ParametreA.BackColor = ColorFixe.Couleur
            txt_ParametreB.BackColor = ColorFixe.Couleur
            txt_ParametreC.BackColor = ColorFixe.Couleur
            txt_kRayon.BackColor = ColorFixe.Couleur
        End If

        ' Stored length divided by the unit factor, then formatted with that unit's pattern. If
        ' the factor were 0.001, a stored 0.01 would show as 10 in that pattern.
        txt_ParametreA.Text = Format(Frm_OptionsCAL.LocalDecoupeA / kUnitLongueur(indUnitDimensions), _
                                    fmtUnitLongueur(indUnitDimensions))

        txt_ParametreB.Text = Format(Frm_OptionsCAL.LocalDecoupeB / kUnitLongueur(indUnitDimensions), _
                                    fmtUnitLongueur(indUnitDimensions))

        txt_ParametreC.Text = Format(Frm_OptionsCAL.LocalDecoupeC / kUnitLongueur(indUnitDimensions), _
                                    fmtUnitLongueur(indUnitDimensions))

        ' The curvature factor has no unit, so it is shown as stored with two decimals.
        txt_kRayon.Text = Format(Frm_OptionsCAL.LocalkRayonElastique, "0.00")

        chk_DecoupeMontantExtremite.Checked = lDecoupeEndPost
        ' Attached only for non-experts. Every toggle is undone by ChangeCheckedInterdit, which
        ' leaves the box locked without greying it out.
        If InfoACB.lExpert = False Then AddHandler chk_DecoupeMontantExtremite.CheckedChanged, AddressOf ChangeCheckedInterdit
        PreparationErrorProviders()

        ' Exactly one radio button is checked, which mirrors lOptimisationAssistant.
        If lOptimisationAssistant Then
            opt_Optimisation.Checked = True
        Else
            opt_NonOptimisation.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Each key used here must be present in MyBloc, because indexing a Dictionary with a missing
    ''' key throws. The a/b/c suffixes and the "x " prefix are added in code, not taken from the
    ''' language block.
    ''' </summary>
    Private Sub GestionLangue(ByVal MyBloc As Dictionary(Of String, String))
        etq_Parametres.Text = MyBloc("PARAMETERS")
        etq_ParametreA.Text = MyBloc("PARAMETREA") & " : a ="
        etq_ParametreB.Text = MyBloc("PARAMETREB") & " : b ="
        etq_ParametreC.Text = MyBloc("PARAMETREC") & " : c ="
        chk_DecoupeMontantExtremite.Text = MyBloc("ENDPOST")
        cmd_RetablirDefaut.Text = MyBloc("RETABLIR")
        etq_ParamW.Text = MyBloc("WIZARD")
        opt_Optimisation.Text = MyBloc("OPTIMIZED")
        opt_NonOptimisation.Text = MyBloc("NONOPTIMIZED")
        etq_ParamC.Text = MyBloc("CURVEDBEAM")
        etq_RayonMini.Text = MyBloc("MINIR")
        etq_RayonElastique.Text = "x " & MyBloc("ELASTICR")
    End Sub

    Private Sub MAJLangueFenetre()
        Dim BlocLangues As Dictionary(Of String, String) = Frm_OptionsCAL.BlocLangues(BALISE)
        GestionLangue(BlocLangues)
    End Sub

    ''' <summary>
    ''' Runs PrepareErreurTextBox with False for the four validated boxes; InitialiseFenetre calls
    ''' it after the boxes are filled.
    ''' </summary>
    Public Sub PreparationErrorProviders()
        PrepareErreurTextBox(Err_ParametreA, txt_ParametreA, False)
        PrepareErreurTextBox(Err_ParametreB, txt_ParametreB, False)
        PrepareErreurTextBox(Err_ParametreC, txt_ParametreC, False)
        PrepareErreurTextBox(Err_kRayon, txt_kRayon, False)
    End Sub

    Private Sub chk_DecoupeMontantExtremite_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_DecoupeMontantExtremite.CheckedChanged
        If lBuild Then Exit Sub

        Frm_OptionsCAL.Local_lDecoupeEndPost = chk_DecoupeMontantExtremite.Checked
    End Sub

    Private Sub opt_Optimisation_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles opt_Optimisation.CheckedChanged, opt_NonOptimisation.CheckedChanged
        If lBuild Then Exit Sub

        Frm_OptionsCAL.Local_lOptimisationAssistant = opt_Optimisation.Checked
    End Sub

    ''' <summary>
    ''' Sets the checkbox back to lDecoupeEndPost. That write raises CheckedChanged again, but the
    ''' value now matches, so the second pass changes nothing.
    ''' </summary>
    Private Sub ChangeCheckedInterdit(ByVal sender As Object, ByVal e As EventArgs)
        chk_DecoupeMontantExtremite.Checked = lDecoupeEndPost
    End Sub

    ''' <summary>
    ''' Restores a, b and c to their default internal values and redisplays them in the current
    ''' unit. lBuild stays True throughout, so the text writes skip ChangeSaisie, and colours and
    ''' error icons are reset here by hand instead.
    ''' </summary>
    Private Sub cmd_RetablirDefaut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_RetablirDefaut.Click
        lBuild = True

        Frm_OptionsCAL.LocalDecoupeA = 0.01
        Frm_OptionsCAL.LocalDecoupeB = 0.008
        Frm_OptionsCAL.LocalDecoupeC = 0.03

        txt_ParametreA.Text = Format(Frm_OptionsCAL.LocalDecoupeA / kUnitLongueur(indUnitDimensions), _
                                fmtUnitLongueur(indUnitDimensions))

        txt_ParametreB.Text = Format(Frm_OptionsCAL.LocalDecoupeB / kUnitLongueur(indUnitDimensions), _
                                    fmtUnitLongueur(indUnitDimensions))

        txt_ParametreC.Text = Format(Frm_OptionsCAL.LocalDecoupeC / kUnitLongueur(indUnitDimensions), _
                                    fmtUnitLongueur(indUnitDimensions))

        txt_ParametreA.ForeColor = ColorOK.Couleur
        txt_ParametreB.ForeColor = ColorOK.Couleur
        txt_ParametreC.ForeColor = ColorOK.Couleur

        Err_ParametreA.SetError(txt_ParametreA, "")
        Err_ParametreB.SetError(txt_ParametreB, "")
        Err_ParametreC.SetError(txt_ParametreC, "")

        Frm_OptionsCAL.LocalkRayonElastique = 1.1
        txt_kRayon.Text = Format(Frm_OptionsCAL.LocalkRayonElastique, "0.00")
        txt_kRayon.ForeColor = ColorOK.Couleur
        Err_kRayon.SetError(txt_kRayon, "")

        ' After the boxes are refilled, the full check decides whether the page is marked valid
        ' again. If any box still fails, SaisieOKF1 and FenetreErreur(0) are left as they were.
        If ValideSaisie() Then
            Frm_OptionsCAL.SaisieOKF1 = True
            Frm_OptionsCAL.FenetreErreur(0) = 0
        End If

        ' Setting Checked to False while lBuild is True still raises CheckedChanged, which reverts
        ' the box when the ChangeCheckedInterdit handler is attached.
        Frm_OptionsCAL.Local_lDecoupeEndPost = False
        chk_DecoupeMontantExtremite.Checked = False

        lBuild = False
    End Sub

    ''' <summary>
    ''' Pressing Enter on the form or on any listed text box or radio button ends up in
    ''' FermerFenetre.
    ''' </summary>
    Private Sub Frm_OptionsCAL_CalculScope2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        GestionKeyEnter(e.KeyCode)
    End Sub

    Private Sub MyTxtBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_kRayon.KeyDown, txt_ParametreC.KeyDown, _
                                                                                                txt_ParametreB.KeyDown, txt_ParametreA.KeyDown, _
                                                                                                opt_Optimisation.KeyDown, opt_NonOptimisation.KeyDown
        GestionKeyEnter(e.KeyCode)
    End Sub

    Private Sub GestionKeyEnter(ByVal KeyCode As Windows.Forms.Keys)
        If KeyCode = Keys.Enter Then Frm_OptionsCAL.FermerFenetre()
    End Sub
#End Region

#Region "Contrôle de la saisie longueurs de découpe"
    ''' <summary>
    ''' Shared TextChanged handler for a, b and c. It parses the text against the unit-converted
    ''' bounds and stores the value back in internal units only if it passes.
    ''' </summary>
    Private Sub ChangeSaisie(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ParametreC.TextChanged, txt_ParametreB.TextChanged, txt_ParametreA.TextChanged
        If lBuild Then Exit Sub

        Dim lValideSaisie As Boolean
        Dim valeur As Double

        'Validation numérique de la saisie
        Select Case ValideSaisieTextBox(sender, True, PARAMIN / kUnitLongueur(indUnitDimensions), _
                                        True, PARAMAX / kUnitLongueur(indUnitDimensions), valeur)
            ' A non-zero result means the text failed. The field is coloured as an error, slot 0
            ' of FenetreErreur is set to 1, and the stored value is left unchanged.
            Case Is <> 0
                sender.ForeColor = ColorError.Couleur
                Frm_OptionsCAL.SaisieOKF1 = ValideSaisie()
                Frm_OptionsCAL.FenetreErreur(0) = 1
                lValideSaisie = False
            Case Else
                sender.ForeColor = ColorOK.Couleur
                lValideSaisie = True
        End Select

        ' The edited box is identified by its Name. Its error icon is cleared here even when the
        ' value was rejected, so the colour set above is what still flags it.
        Select Case sender.name
            Case txt_ParametreA.Name
                Err_ParametreA.SetError(txt_ParametreA, "")
                ' The value is converted back from the display unit. If the factor were 0.001,
                ' typing 12 would store 0.012.
                If lValideSaisie Then Frm_OptionsCAL.LocalDecoupeA = valeur * kUnitLongueur(indUnitDimensions)
            Case txt_ParametreB.Name
                Err_ParametreB.SetError(txt_ParametreB, "")
                If lValideSaisie Then Frm_OptionsCAL.LocalDecoupeB = valeur * kUnitLongueur(indUnitDimensions)
            Case txt_ParametreC.Name
                Err_ParametreC.SetError(txt_ParametreC, "")
                If lValideSaisie Then Frm_OptionsCAL.LocalDecoupeC = valeur * kUnitLongueur(indUnitDimensions)
        End Select

        ' Only a full pass over every box clears the page error. Fixing one box while another is
        ' still bad leaves FenetreErreur(0) at 1.
        If ValideSaisie() Then
            Frm_OptionsCAL.SaisieOKF1 = True
            Frm_OptionsCAL.FenetreErreur(0) = 0
        End If
    End Sub

    ''' <summary>
    ''' Same flow as ChangeSaisie, but the value is stored unconverted because the factor has no
    ''' unit, and only KRAYONMIN bounds it.
    ''' </summary>
    Private Sub ChangeSaisie_kRayon_(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_kRayon.TextChanged
        If lBuild Then Exit Sub

        Dim valeur As Double

        'Validation numérique de la saisie
        Select Case ValideSaisieTextBox(sender, True, KRAYONMIN, _
                                        False, 0, valeur)
            Case Is <> 0
                sender.ForeColor = ColorError.Couleur
                Frm_OptionsCAL.SaisieOKF1 = ValideSaisie()
                Frm_OptionsCAL.FenetreErreur(0) = 1
            Case Else
                sender.ForeColor = ColorOK.Couleur
                Frm_OptionsCAL.LocalkRayonElastique = valeur
        End Select

        Err_kRayon.SetError(txt_kRayon, "")

        'Validation de la saisie complète
        If ValideSaisie() Then
            Frm_OptionsCAL.SaisieOKF1 = True
            Frm_OptionsCAL.FenetreErreur(0) = 0
        End If
    End Sub

    ''' <summary>
    ''' Returns True at once for non-experts, since their boxes are read-only. For experts it ANDs
    ''' the result from each GestionErreurTextBox call, so one bad box makes the whole result False.
    ''' </summary>
    Private Function ValideSaisie() As Boolean
        Dim lSaisieOK As Boolean
        Dim Param As Single

        ValideSaisie = True
        If InfoACB.lExpert Then
            GestionErreurTextBox(txt_ParametreA, _
                                 Err_ParametreA, _
                                 PARAMIN, True, _
                                 PARAMAX, True, _
                                 kUnitLongueur(indUnitDimensions), _
                                 lSaisieOK, _
                                 "a", _
                                 BlocMessage("ERRVALEUR"), _
                                 BlocMessage("ERRVALNUM"), _
                                 BlocMessage("ERRVALHLIM"), _
                                 tabUnitLongueur(indUnitDimensions), _
                                 Param)
            ' The first result is assigned, and each later call is ANDed with the running value.
            ValideSaisie = lSaisieOK

            GestionErreurTextBox(txt_ParametreB, _
                                 Err_ParametreB, _
                                 PARAMIN, True, _
                                 PARAMAX, True, _
                                 kUnitLongueur(indUnitDimensions), _
                                 lSaisieOK, _
                                 "b", _
                                 BlocMessage("ERRVALEUR"), _
                                 BlocMessage("ERRVALNUM"), _
                                 BlocMessage("ERRVALHLIM"), _
                                 tabUnitLongueur(indUnitDimensions), _
                                 Param)
            ValideSaisie = ValideSaisie And lSaisieOK

            GestionErreurTextBox(txt_ParametreC, _
                                 Err_ParametreC, _
                                 PARAMIN, True, _
                                 PARAMAX, True, _
                                 kUnitLongueur(indUnitDimensions), _
                                 lSaisieOK, _
                                 "c", _
                                 BlocMessage("ERRVALEUR"), _
                                 BlocMessage("ERRVALNUM"), _
                                 BlocMessage("ERRVALHLIM"), _
                                 tabUnitLongueur(indUnitDimensions), _
                                 Param)
            ValideSaisie = ValideSaisie And lSaisieOK

            ' The curvature factor is checked with a factor of 1.0 and no unit label, so its text
            ' is compared as typed.
            GestionErreurTextBox(txt_kRayon, _
                                 Err_kRayon, _
                                 0.0, True, _
                                 0, False, _
                                 1.0, _
                                 lSaisieOK, _
                                 "kRadius", _
                                 BlocMessage("ERRVALEUR"), _
                                 BlocMessage("ERRVALNUM"), _
                                 BlocMessage("ERRVALHLIM"), _
                                 "", _
                                 Param)
            ValideSaisie = ValideSaisie And lSaisieOK
        End If
    End Function
#End Region

End Class
