''' <summary>
''' Lets the user edit global limits and calculation options, then writes them back only when every
''' entry passes the checks. On load, GestionLangue sets the captions from the
''' "#FRMLIMITESPHYSIQUES" language block, and InitialiseFenetre fills the boxes from the globals,
''' converting lengths to the current length unit. While the user types, each TextChanged handler
''' recolours its box. The Valider click runs ValideSaisie, then TransfertSaisie, multiplying the
''' displayed lengths by kUnitLongueur(indUnitLongueur) to get stored values. Annuler closes the
''' form without writing anything.
''' </summary>
Public Class Frm_OptionsLimitesPhysiques

    ''' <summary>
    ''' Upper bound on the number of restraints, used by both ValideSaisie and the live TextChanged
    ''' check, so the two always agree.
    ''' </summary>
    Private Const MAXINB As Double = 100
    ''' <summary>
    ''' Base length for both minimum-span checks: the span must lie within PORTEEMINMIN to 5 times
    ''' it, and the cantilever span within PORTEEMINMIN to 4 times it.
    ''' </summary>
    Private Const PORTEEMINMIN As Double = 1

    Private Sub Frm_OptionsLimitesPhysiques_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Captions are set before the values, and both steps run before the form is shown.
        GestionLangue()

        InitialiseFenetre()

    End Sub

    Private Sub GestionLangue()
        Dim ClassLangue As cls_LinesOfFile
        Dim dicoInfo As Dictionary(Of String, String)

        'Chager bloc Langue
        ClassLangue = New cls_LinesOfFile(FileACB.Langue, "#FRMLIMITESPHYSIQUES")
        dicoInfo = New Dictionary(Of String, String)
        ClassLangue.CreationBloc(dicoInfo)

        ' Every key lookup is in one Try, so a key missing from the block throws at that line. The
        ' captions after it keep their designer text, and the error is only reported.
        Try
            'Titre form
            Me.Text = dicoInfo("TITLE")

            'Bouton Valider
            If InfoACB.lExpert Then
                ' Expert users get an "OK" caption and others get "CLOSE", but the button runs the
                ' same validate-and-save handler either way.
                cmd_Valider.Text = dicoInfo("OK")
            Else
                cmd_Valider.Text = dicoInfo("CLOSE")
            End If

            'Bouton Annuler
            cmd_Annuler.Text = dicoInfo("CANCEL")

            'Nombre de maintiens
            'Cadre maintiens
            grp_LimitesPhysiques.Text = dicoInfo("CRITERES")

            'Nb de maintiens
            etq_NbMaintiens.Text = dicoInfo("NBRESTRAINTS") & " :"

            'Longs portées
            'Longueur portée Max
            etq_PorteeMax.Text = dicoInfo("MAXSPANLENGTH") & " :"

            'Longueur portée Min
            etq_PorteeMin.Text = dicoInfo("MINSPANLENGTH") & " :"
            ' The trailing " :" is added in code, so the language file holds only the bare label
            ' text.
            etq_PorteeMinConsole.Text = dicoInfo("MINSPANLENGTHC") & " :"

            grp_Parameters.Text = dicoInfo("PARAMETERS")

            'Tranchant dalle
            chk_TranchantDalleEN.Text = dicoInfo("SHEARSLABEN")

            'Composite
            chk_CompositeMinimalDegree.Text = dicoInfo("COMPMINDEG")

            grp_FlechesCombiELS.Text = dicoInfo("SLSDEFLEC")
            chk_Retrait.Text = dicoInfo("CONSSHR")

        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

    End Sub

    ''' <summary>
    ''' Assigning each box's Text fires its TextChanged handler, so the initial values are coloured
    ''' as valid or invalid at once.
    ''' </summary>
    Private Sub InitialiseFenetre()

        'Icon Form
        Me.Icon = Frm_LorlaZo.Icon

        'Set Mode Expert
        img_Expert.Visible = InfoACB.lExpert

        'Nombre maintiens max
        txt_NbMaintiens.Text = NBMAXMAINTIENS

        'Longueur max relachés
        txt_Portee.Text = GetStringInUnit(PORTEEMAXI, Enu_TypeVariable.Longueur, 4, 3, False)

        'Longueur min maintenus
        txt_PorteeMin.Text = GetStringInUnit(PORTEEMINI, Enu_TypeVariable.Longueur, 4, 3, False)
        ' The cantilever minimum uses the same unit conversion and format arguments as the other
        ' two lengths, so all three read alike.
        txt_PorteeMinConsole.Text = GetStringInUnit(PORTEEMINICONSOLE, Enu_TypeVariable.Longueur, 4, 3, False)

        'flechage ELs
        chk_TranchantDalleEN.Checked = OptionsLogiciel.lTranchantDalleEN
        chk_CompositeMinimalDegree.Checked = OptionsLogiciel.lMinDegConnexion
        chk_Retrait.Checked = OptionsLogiciel.lAddShrink

        'Unités 
        etq_UnitPortee.Text = tabUnitLongueur(indUnitLongueur)
        ' All three length boxes show the same unit label, the one whose factor
        ' kUnitLongueur(indUnitLongueur) is used in validation and transfer.
        etq_UnitPorteeMin.Text = tabUnitLongueur(indUnitLongueur)
        etq_UnitPorteeMinConsole.Text = tabUnitLongueur(indUnitLongueur)

        'init visuel textbox
        'nb maintiens
        PrepareErreurTextBox(Err_NbMaintiens, txt_NbMaintiens, False)

        'portée max
        PrepareErreurTextBox(Err_Portee, txt_Portee, False)

        'portée min
        PrepareErreurTextBox(Err_PorteeMin, txt_PorteeMin, False)

        'portée min pour les consoles
        PrepareErreurTextBox(Err_PorteeMinConsole, txt_PorteeMinConsole, False)

    End Sub

    ''' <summary>
    ''' Nothing is written back here, so the globals keep the values they had when the form opened.
    ''' </summary>
    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click

        'fermeture sans modification
        Me.Close()

    End Sub

    ''' <summary>
    ''' If any check fails, the form stays open with the error markers set, and the globals are left
    ''' untouched.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click

        'Gestion des modifications
        If ValideSaisie() Then

            'transfertSaisie
            TransfertSaisie()

            'fermeture avec modification
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' All four checks always run, because each result is combined with And rather than returning
    ''' early, so every invalid box gets its marker in one pass. bOk and Valeur are overwritten by
    ''' each call, and only the combined result is kept.
    ''' </summary>
    Private Function ValideSaisie() As Boolean

        Dim bOk As Boolean

        ValideSaisie = True

        Dim Valeur As Double

        'Gestion nombre maintiens max
        GestionErreurTextBox(txt_NbMaintiens, Err_NbMaintiens, 20, True, MAXINB, True, 1, bOk, "Nb", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), "", Valeur)
        ValideSaisie = ValideSaisie And bOk

        'Gestion portée max
        GestionErreurTextBox(txt_Portee, Err_Portee, 50, True, 0, False, kUnitLongueur(indUnitLongueur), bOk, "P", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitLongueur), Valeur)
        ValideSaisie = ValideSaisie And bOk

        'Gestion portée min
        GestionErreurTextBox(txt_PorteeMin, Err_PorteeMin, PORTEEMINMIN, True, 5 * PORTEEMINMIN, True, kUnitLongueur(indUnitLongueur), bOk, "P", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitLongueur), Valeur)
        ValideSaisie = ValideSaisie And bOk

        'Gestion portée min pour les consoles
        GestionErreurTextBox(txt_PorteeMinConsole, Err_PorteeMinConsole, PORTEEMINMIN, True, 4 * PORTEEMINMIN, True, kUnitLongueur(indUnitLongueur), bOk, "P", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitLongueur), Valeur)
        ValideSaisie = ValideSaisie And bOk

    End Function

    ''' <summary>
    ''' Runs only after ValideSaisie returns True, so each text has passed its check before it is
    ''' converted implicitly to a number. For example, with a factor of 1000, a displayed 2 is
    ''' stored as 2000.
    ''' </summary>
    Private Sub TransfertSaisie()

        'Nb max de maintiens
        NBMAXMAINTIENS = txt_NbMaintiens.Text

        'Longueur max
        PORTEEMAXI = txt_Portee.Text * kUnitLongueur(indUnitLongueur)

        'Longueur min
        PORTEEMINI = txt_PorteeMin.Text * kUnitLongueur(indUnitLongueur)

        'Longueur min pour les consoles
        PORTEEMINICONSOLE = txt_PorteeMinConsole.Text * kUnitLongueur(indUnitLongueur)

        'options HPP
        OptionsLogiciel.lTranchantDalleEN = chk_TranchantDalleEN.Checked
        OptionsLogiciel.lAddShrink = chk_Retrait.Checked

        OptionsLogiciel.lMinDegConnexion = chk_CompositeMinimalDegree.Checked

    End Sub

    ''' <summary>
    ''' Clears any marker left by the last validation, then only recolours the text. The marker is
    ''' set again only on Valider.
    ''' </summary>
    Private Sub txt_NbMaintiens_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_NbMaintiens.TextChanged

        'Nombre de maintiens
        Err_NbMaintiens.SetError(txt_NbMaintiens, "")
        Dim iRet As Integer  'retour de validesaisieTextBox
        Dim Valeur As Double 'valeur uniquement utilisé pour l'appel de la fonction ValideSaisieTextBox

        iRet = ValideSaisieTextBox(txt_NbMaintiens, True, 20, True, MAXINB, Valeur)

        If iRet <> 0 Then
            txt_NbMaintiens.ForeColor = ColorError.Couleur
        Else
            txt_NbMaintiens.ForeColor = ColorOK.Couleur
        End If

    End Sub

    Private Sub txt_Portee_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Portee.TextChanged

        'txt_Portée
        Err_Portee.SetError(txt_Portee, "")
        Dim iRet As Integer  'retour de validesaisieTextBox
        Dim Valeur As Double 'valeur uniquement utilisé pour l'appel de la fonction ValideSaisieTextBox

        ' Bounds are kept in stored units and divided by the factor for the displayed text. For
        ' example, with a factor of 1000, the 50 bound becomes 0.05.
        iRet = ValideSaisieTextBox(txt_Portee, True, 50 / kUnitLongueur(indUnitLongueur), False, 0, Valeur)

        If iRet <> 0 Then
            txt_Portee.ForeColor = ColorError.Couleur
        Else
            txt_Portee.ForeColor = ColorOK.Couleur
        End If

    End Sub

    ''' <summary>
    ''' Shared by both minimum-span boxes. The sender's Name picks the matching error provider and
    ''' the upper multiple of PORTEEMINMIN, 5 or 4, the same multiples ValideSaisie uses.
    ''' </summary>
    Private Sub txt_PorteeMin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_PorteeMin.TextChanged, txt_PorteeMinConsole.TextChanged
        Dim iRet As Integer  'retour de validesaisieTextBox
        Dim Valeur As Double 'valeur uniquement utilisé pour l'appel de la fonction ValideSaisieTextBox
        Dim Seuil As Double

        'recuperation controle
        If sender.name = txt_PorteeMin.Name Then
            Err_PorteeMin.SetError(txt_PorteeMin, "")
            Seuil = 5 * PORTEEMINMIN
        Else
            Err_PorteeMinConsole.SetError(txt_PorteeMinConsole, "")
            Seuil = 4 * PORTEEMINMIN
        End If

        ' Both bounds are divided by the factor. For example, with a factor of 1000 and Seuil 5,
        ' the range becomes 0.001 to 0.005 in displayed units.
        iRet = ValideSaisieTextBox(CType(sender, TextBox), True, PORTEEMINMIN / kUnitLongueur(indUnitLongueur), True, Seuil / kUnitLongueur(indUnitLongueur), Valeur)


        'txt_Portée Min
        If iRet <> 0 Then
            If sender.name = txt_PorteeMin.Name Then
                txt_PorteeMin.ForeColor = ColorError.Couleur
            Else
                txt_PorteeMinConsole.ForeColor = ColorError.Couleur
            End If
        Else
            If sender.name = txt_PorteeMin.Name Then
                txt_PorteeMin.ForeColor = ColorOK.Couleur
            Else
                txt_PorteeMinConsole.ForeColor = ColorOK.Couleur
            End If
        End If

    End Sub

    ''' <summary>
    ''' Selecting everything on entry lets a new value replace the old one with no manual clearing.
    ''' </summary>
    Private Sub txt_NbMaintiens_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_NbMaintiens.Enter, txt_Portee.Enter, txt_PorteeMin.Enter, txt_PorteeMinConsole.Enter

        'SelectAll
        sender.selectall()

    End Sub

    ''' <summary>
    ''' Also handled on Click, because a mouse click in an already focused box would otherwise leave
    ''' only a caret.
    ''' </summary>
    Private Sub txt_NbMaintiens_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_NbMaintiens.Click, txt_Portee.Click, txt_PorteeMin.Click, txt_PorteeMinConsole.Click

        'SelectAll
        sender.selectall()

    End Sub

End Class
