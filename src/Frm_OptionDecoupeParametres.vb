''' <summary>
''' Lets the user view and, in expert mode only, edit the three minimum cut distances a, b and c,
''' the end-post cut flag, the elastic radius factor and the wizard optimisation choice. Load runs
''' GestionLangue and then InitialisationFenetre, which copies the global values into the text boxes
''' and the LocalA, LocalB and LocalC fields. TextChanged handlers recheck each box on every
''' keystroke and keep the last valid value. On Valider, ValideSaisie runs the full checks with
''' error messages, TransfertSaisie writes the local values back to the globals, and each beam's
''' minimum curvature radius is refreshed when the factor changed.
''' </summary>
Public Class Frm_OptionDecoupeParametres

    '=============================================================================
    'OptionDecoupeParametres.vb
    '
    '   Formulaire de modification des parametres lies au decoupage des sections
    '   - parametres a,b,c de decoupe (distance minimales des chants a l'ame)
    '
    '
    '--- V24.01
    '       Creation
    '
    '=============================================================================

    Private LocalA As Double
    ''' <summary>
    ''' LocalA, LocalB and LocalC hold the distances in stored length units, not display units, so
    ''' TransfertSaisie can compare them directly with DecoupeA, DecoupeB and DecoupeC.
    ''' </summary>
    Private LocalB As Double
    Private LocalC As Double
    ''' <summary>
    ''' LocalK is not loaded at startup; it is passed to the kRadius check in ValideSaisie and then
    ''' compared with kRayonElastique in TransfertSaisie.
    ''' </summary>
    Private LocalK As Double
    ''' <summary>
    ''' Text colours applied on every keystroke: red while the content fails the check, black once
    ''' it passes.
    ''' </summary>
    Private ColorError As Color = color.Red
    Private ColorOK As Color = color.Black
    ''' <summary>
    ''' Bounds for a, b and c in stored units; callers divide them by kUnitLongueur to get display
    ''' units, so with a factor of 0.001 the upper bound 0.1 becomes 100.
    ''' </summary>
    Const PARAMIN As Single = 0.0#
    Const PARAMAX As Single = 0.1#
    ''' <summary>
    ''' Only a lower bound exists for the radius factor; both checks pass False for the upper-bound
    ''' flag.
    ''' </summary>
    Const KRAYONMIN As Double = 0.00R
    '=======================================================
    Private Sub Frm_DecoupeParametres_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-----------------------------------------------------------------------------
        'MODULES ET FONCTIONS APPELEES -- Frm_OptionDecoupeParametres.Load
        '  -> GestionLangue
        '  -> InitialisationFenetre
        '-----------------------------------------------------------------------------
        Call GestionLangue()
        ' Labels are set first, then values are loaded; InitialisationFenetre also attaches the
        ' novice handler, so it must run after the form exists.
        Call InitialisationFenetre()
    End Sub
    '=======================================================
    Sub GestionLangue()
        '-----------------------------------------------------------------------------
        'MODULES ET FONCTIONS APPELEES -- Frm_OptionDecoupeParametres.GestionLangue
        '-----------------------------------------------------------------------------
        Dim c As New cls_LinesOfFile(FileACB.Langue, "#FRMDECOUPEPARAMETRES")
        ' BlocLang is filled from the language file section named above and then read by key.
        Dim BlocLang As Dictionary(Of String, String) = New Dictionary(Of String, String)
        c.CreationBloc(BlocLang)

        ' A missing key throws on lookup, so every label after the failing one keeps its designer
        ' text, and one message is shown.
        Try
            Me.Text = BlocLang("TITLE")
            ' In novice mode nothing can be saved, so the confirm button is captioned as a plain
            ' close.
            If InfoACB.lExpert Then
                cmd_Valider.Text = BlocLang("OK")
            Else
                cmd_Valider.Text = BlocLang("CLOSE")
            End If
            cmd_Annuler.Text = BlocLang("CANCEL")
            grp_Dessin.Text = ""
            grp_Parametres.Text = BlocLang("GRPPARAM")
            etq_ParametreA.Text = BlocLang("PARAMETREA") & " : " & "a ="
            etq_ParametreB.Text = BlocLang("PARAMETREB") & " : " & "b ="
            etq_ParametreC.Text = BlocLang("PARAMETREC") & " : " & "c ="
            chk_DecoupeMontantExtremite.Text = BlocLang("ENDPOST")
            cmd_RetablirDefaut.Text = BlocLang("RETABLIR")
            grp_OptionAssistant.Text = BlocLang("WIZARD")
            opt_Optimisation.Text = BlocLang("OPTIMIZED")
            opt_NonOptimisation.Text = BlocLang("NONOPTIMIZED")
            grp_PoutresCourbes.Text = BlocLang("CURVEDBEAM")
            etq_RayonMini.Text = BlocLang("MINIR")
            etq_RayonElastique.Text = "x " & BlocLang("ELASTICR")

        Catch ex As Exception
            MessageBox.Show("Probleme dans la lecture des champs langue")
        End Try
    End Sub
    '=======================================================
    Sub InitialisationFenetre()
        '-----------------------------------------------------------------------------
        'MODULES ET FONCTIONS APPELEES -- Frm_OptionDecoupeParametres.InitialisationFenetre
        '-----------------------------------------------------------------------------
        '--- icone de la Forms et aide
        Me.Icon = Frm_LorlaZo.Icon
        ' Help topic 310 is set on the form by the designer; this supplies the help file it is
        ' looked up in.
        Me.HelpProvider.HelpNamespace = FileACB.Help

        '--- unites
        Me.etq_UnitA.Text = tabUnitLongueur(indUnitDimensions)
        ' All three distances share the same length unit, picked by indUnitDimensions.
        Me.etq_UnitB.Text = tabUnitLongueur(indUnitDimensions)
        Me.etq_UnitC.Text = tabUnitLongueur(indUnitDimensions)

        '--- gestion Expert / Novice
        Me.cmd_RetablirDefaut.Visible = InfoACB.lExpert
        ' Novices get no cancel or reset button, since the only remaining action is closing.
        Me.cmd_Annuler.Visible = InfoACB.lExpert
        Me.img_Expert.Visible = InfoACB.lExpert
        If InfoACB.lExpert Then
            ' Expert mode leaves the boxes editable; the novice branch also greys them with the
            ' fixed-value colour.
            Me.txt_ParametreA.ReadOnly = False
            Me.txt_ParametreB.ReadOnly = False
            Me.txt_ParametreC.ReadOnly = False
            Me.txt_kRayon.ReadOnly = False
        Else
            Me.txt_ParametreA.ReadOnly = True
            Me.txt_ParametreB.ReadOnly = True
            Me.txt_ParametreC.ReadOnly = True
            Me.txt_kRayon.ReadOnly = True
            Me.txt_ParametreA.BackColor = ColorFixe.Couleur
            Me.txt_ParametreB.BackColor = ColorFixe.Couleur
            Me.txt_ParametreC.BackColor = ColorFixe.Couleur
            Me.txt_kRayon.BackColor = ColorFixe.Couleur
        End If

        '--- valeurs initiales
        Me.txt_ParametreA.Text = Format(DecoupeA / kUnitLongueur(indUnitDimensions), fmtUnitLongueur(indUnitDimensions))
        Me.txt_ParametreB.Text = Format(DecoupeB / kUnitLongueur(indUnitDimensions), fmtUnitLongueur(indUnitDimensions))
        Me.txt_ParametreC.Text = Format(DecoupeC / kUnitLongueur(indUnitDimensions), fmtUnitLongueur(indUnitDimensions))
        ' The radius factor has no unit, so it is shown with a fixed two-decimal format rather
        ' than the length format.
        Me.txt_kRayon.Text = Format(kRayonElastique, "0.00")
        Me.LocalA = DecoupeA
        Me.LocalB = DecoupeB
        Me.LocalC = DecoupeC
        Me.chk_DecoupeMontantExtremite.Checked = lDecoupeEndPost
        ' The handler is attached after Checked is set from lDecoupeEndPost, so the initial
        ' assignment does not trigger the revert.
        If Not InfoACB.lExpert Then AddHandler Me.chk_DecoupeMontantExtremite.CheckedChanged, AddressOf ChangeCheckedInterdit


        '--- initiatlisation des ErrorProvider
        PreparationErrorProviders()

        ' Exactly one of the two radio buttons is checked, matching the current global setting.
        If LOptimisationAssistant Then
            opt_Optimisation.Checked = True

        Else
            opt_NonOptimisation.Checked = True
        End If

    End Sub
    '=======================================================
    Sub PreparationErrorProviders()
        ' Applies the same preparation to each box/provider pair, with False as the third
        ' argument.
        Call PrepareErreurTextBox(Err_ParametreA, txt_ParametreA, False)
        Call PrepareErreurTextBox(Err_ParametreB, txt_ParametreB, False)
        Call PrepareErreurTextBox(Err_ParametreC, txt_ParametreC, False)
        Call PrepareErreurTextBox(Err_kRayon, txt_kRayon, False)
    End Sub
    Private Sub cmd_RetablirDefaut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_RetablirDefaut.Click
        '-----------------------------------------------------------------------------
        'MODULES ET FONCTIONS APPELEES -- Frm_OptionDecoupeParametres.cmd_RetablirDefaut_Click
        '-----------------------------------------------------------------------------
        Me.LocalA = 0.010R
        Me.LocalB = 0.008R
        Me.LocalC = 0.030R
        ' Setting Text raises ChangeSaisie, which rechecks each box and rewrites the matching
        ' Local field from the parsed value.
        Me.txt_ParametreA.Text = Format(LocalA / kUnitLongueur(indUnitDimensions), fmtUnitLongueur(indUnitDimensions))
        Me.txt_ParametreB.Text = Format(LocalB / kUnitLongueur(indUnitDimensions), fmtUnitLongueur(indUnitDimensions))
        Me.txt_ParametreC.Text = Format(LocalC / kUnitLongueur(indUnitDimensions), fmtUnitLongueur(indUnitDimensions))
        Me.chk_DecoupeMontantExtremite.Checked = False
    End Sub
    '=======================================================
    Private Sub ChangeCheckedInterdit(ByVal sender As Object, ByVal e As System.EventArgs)
        '--- retour a l'etat initial si l'utilisateur modifie la propriete en mode 'Novice'
        Me.chk_DecoupeMontantExtremite.Checked = lDecoupeEndPost
    End Sub
    '=======================================================
    Private Sub ChangeSaisie(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ParametreC.TextChanged, txt_ParametreB.TextChanged, txt_ParametreA.TextChanged
        '-----------------------------------------------------------------------------
        'MODULES ET FONCTIONS APPELEES -- Frm_OptionDecoupeParametres.ChangeSaisie
        '-----------------------------------------------------------------------------
        Dim lValide As Boolean
        ' uTempo receives the parsed value in display units when the check passes.
        Dim uTempo As Double

        '--- validation individuelle mode Expert
        If ValideSaisieTextBox(sender, True, PARAMIN / kUnitLongueur(indUnitDimensions), True, PARAMAX / kUnitLongueur(indUnitDimensions), uTempo) <> 0 Then
            sender.ForeColor = ColorError
            lValide = False
        Else
            sender.ForeColor = ColorOK
            lValide = True
        End If

        '--- indicateur d'erreur
        Select Case sender.name
            Case Me.txt_ParametreA.Name
                ' The error icon is cleared on every keystroke; full messages are set only later
                ' by ValideSaisie.
                Me.Err_ParametreA.SetError(Me.txt_ParametreA, "")
                If lValide Then
                    ' Only a valid entry is converted back to stored units; an invalid entry
                    ' leaves the last valid value in place.
                    Me.LocalA = uTempo * kUnitLongueur(indUnitDimensions)
                End If

            Case Me.txt_ParametreB.Name
                Me.Err_ParametreB.SetError(Me.txt_ParametreB, "")
                If lValide Then
                    Me.LocalB = uTempo * kUnitLongueur(indUnitDimensions)
                End If

            Case Me.txt_ParametreC.Name
                Me.Err_ParametreC.SetError(Me.txt_ParametreC, "")
                If lValide Then
                    Me.LocalC = uTempo * kUnitLongueur(indUnitDimensions)
                End If

        End Select

    End Sub
    '================================================================
    Private Sub ChangeSaisie_kRayon_(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_kRayon.TextChanged
        '------------------------------------------------------------------------
        'MODULES ET FONCTIONS APPELEES -- Frm_OptionDecoupeParametres.ChangeSaisie_kRayon_
        '------------------------------------------------------------------------
        Dim uVariant As Double

        '--- validation individuelle
        If ValideSaisieTextBox(sender, True, KRAYONMIN, False, 0.0R, uVariant) <> 0 Then
            sender.ForeColor = ColorError
        Else
            sender.ForeColor = ColorOK
        End If

        '--- indicateur d'erreur
        Me.Err_kRayon.SetError(Me.txt_kRayon, "")

    End Sub
    '=======================================================
    Private Function ValideSaisie() As Boolean
        '-----------------------------------------------------------------------------
        'MODULES ET FONCTIONS APPELEES -- Frm_OptionDecoupeParametres.ValideSaisie
        '  -> GestionErreurTextBox
        '-----------------------------------------------------------------------------

        '--- initializations
        Dim lValide As Boolean

        '--- validation d'ensemble pour tous les parametres si mode Expert
        ValideSaisie = True
        ' In novice mode no check runs and the result stays True, because the boxes are read-only.
        If InfoACB.lExpert Then

            ' Parametre a
            Call GestionErreurTextBox(Me.txt_ParametreA, Me.Err_ParametreA, PARAMIN, True, PARAMAX, True, kUnitLongueur(indUnitDimensions), lValide, "a", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), Me.LocalA)
            ' The first result is assigned and later ones are combined with And, so every box is
            ' checked and marked even after one has failed.
            ValideSaisie = lValide

            ' Parametre b
            Call GestionErreurTextBox(Me.txt_ParametreB, Me.Err_ParametreB, PARAMIN, True, PARAMAX, True, kUnitLongueur(indUnitDimensions), lValide, "b", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), Me.LocalB)
            ValideSaisie = ValideSaisie And lValide

            ' Parametre c
            Call GestionErreurTextBox(Me.txt_ParametreC, Me.Err_ParametreC, PARAMIN, True, PARAMAX, True, kUnitLongueur(indUnitDimensions), lValide, "c", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), Me.LocalC)
            ValideSaisie = ValideSaisie And lValide

            ' rayon elastique 
            Call GestionErreurTextBox(Me.txt_kRayon, Me.Err_kRayon, KRAYONMIN, True, 0.0R, False, 1.0R, lValide, "kRadius", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), "", Me.LocalK)
            ValideSaisie = ValideSaisie And lValide

        End If

    End Function
    '=======================================================
    Sub TransfertSaisie(ByRef lModifK As Boolean)
        '-----------------------------------------------------------------------------
        'MODULES ET FONCTIONS APPELEES -- Frm_OptionDecoupeParametres.TransfertSaisie
        '-----------------------------------------------------------------------------
        Dim lChangeOptim As Boolean = False

        '--- transfert et identification d'une modification
        If InfoACB.lExpert Then
            ' Each distance is compared before it is overwritten, so the comparison sees the old
            ' global value.
            If Me.LocalA <> DecoupeA Then lChangeOptim = True
            DecoupeA = Me.LocalA

            If Me.LocalB <> DecoupeB Then lChangeOptim = True
            DecoupeB = Me.LocalB

            If Me.LocalC <> DecoupeC Then lChangeOptim = True
            DecoupeC = Me.LocalC

            ' lModifK is ByRef and is only ever set to True here, so the caller must pass it in as
            ' False.
            If Me.LocalK <> kRayonElastique Then lModifK = True
            kRayonElastique = Me.LocalK
            lChangeOptim = lChangeOptim And lModifK

            ' The checkbox state is copied in expert mode only; in novice mode
            ' ChangeCheckedInterdit keeps it equal to lDecoupeEndPost anyway.
            Dim lChange As Boolean = Me.chk_DecoupeMontantExtremite.Checked
            If lChange <> lDecoupeEndPost Then lChangeOptim = True
            lDecoupeEndPost = lChange
        End If

        '--- assitance a la saisie
        Dim lChangeMode As Boolean = Me.opt_Optimisation.Checked
        If LOptimisationAssistant <> lChangeMode Then
            lChangeOptim = True
        End If
        LOptimisationAssistant = lChangeMode

    End Sub
    '=======================================================
    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        '-----------------------------------------------------------------------------
        'MODULES ET FONCTIONS APPELEES -- Frm_OptionDecoupeParametres.cmd_Valider_Click
        '  -> ValideSaisie
        '  -> TransfertSaisie
        '-----------------------------------------------------------------------------
        Dim lModifK As Boolean

        '--- validation des saisies utilisateur
        If Not ValideSaisie() Then Exit Sub

        '--- transfert de la saisie
        Call TransfertSaisie(lModifK)

        '--- MAJ uniquement necessaire si modif du rayon elastique
        If lModifK Then Me.MAJ_RayonMinimalCourbure()

        ' The form closes only when validation passes; on failure the early exit keeps it open
        ' with the error markers showing.
        Me.Close()

    End Sub
    ' ============================================================================
    Sub MAJ_RayonMinimalCourbure()
        ' ----------------------------------------------------------
        ' Role:
        '   Mise a jour du rayon minimal de courube
        '   pour changement du kRayonElastique
        '
        ' ----------------------------------------------------------
        Dim i As Integer
        ' Each beam recomputes its own minimum radius from the new factor; an empty tabPoutres
        ' skips the loop.
        For i = 0 To tabPoutres.Count - 1
            tabPoutres.Item(i).MAJ_RayonMinimalCourbure()
        Next
    End Sub
    '=======================================================
    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        '-----------------------------------------------------------------------------
        'MODULES ET FONCTIONS APPELEES -- Frm_OptionDecoupeParametres.cmd_Annuler_Click
        '-----------------------------------------------------------------------------
        Me.Close()
    End Sub
    '=======================================================
    Private Sub GestionEnterTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ParametreC.Enter, txt_ParametreB.Enter, txt_ParametreA.Enter
        ' Selecting all on entry lets typing replace the whole value, and HideSelection False
        ' keeps the highlight visible.
        sender.HideSelection = False
        sender.selectall()
    End Sub
    '=======================================================
    Private Sub GestionExitTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ParametreC.Leave, txt_ParametreB.Leave, txt_ParametreA.Leave
        ' The selection is hidden again on leave so that only the focused box shows a highlight.
        sender.HideSelection = True
    End Sub
    '=======================================================

End Class
