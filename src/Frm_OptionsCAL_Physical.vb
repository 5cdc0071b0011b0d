Option Strict Off
Option Explicit On

Imports System.text
''' <summary>
''' The form edits four geometric limits stored on Frm_OptionsCAL. Each text box's TextChanged
''' handler checks its own entry and, when it is valid, writes the value back in base units. It then
''' reruns ValideSaisie to decide the shared SaisieOKF5 flag and slot 4 of FenetreErreur.
''' </summary>
Public Class Frm_OptionsCAL_Physical
    ' gestion du binding et des controles de saisies
    Dim lBuild As Boolean ' flag pour le handler des textes 
    ' constantes
    Const BALISE As String = "OPTCALPHYSICALLIMITS"
    ''' <summary>
    ''' Upper bound for the restraint count. It is used both in txt_NbMaintiens_TextChanged and in
    ''' ValideSaisie, while the lower bound 20 is written as a literal in both places, so any change
    ''' must be made in both.
    ''' </summary>
    Const MAXINB As Double = 100                  ' valeur max du nombre de maintiens
    ''' <summary>
    ''' Given in base length units. Callers divide it by kUnitLongueur to get the bound in the
    ''' displayed unit; with a factor of 2, for example, the bound becomes 0.5 in the typed unit.
    ''' </summary>
    Const PORTEEMINMIN As Double = 1             ' valeur min de la portee min

    Private Sub Frm_OptionsCAL_Scope2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Filling the boxes in InitialiseFenetre fires every TextChanged handler. With lBuild set
        ' they exit at once and leave the stored values and error flags untouched; resetting it
        ' afterwards is what lets user edits through.
        lBuild = True
        ' Label texts come from the block under BALISE in the parent's language table.
        GestionLangue(Frm_OptionsCAL.BlocLangues(BALISE))
        ' initialisation de la fenetre 
        InitialiseFenetre()
        lBuild = False
    End Sub

    Private Sub InitialiseFenetre()

        Frm_OptionsCAL.PositionnePanelFille(Me.Panel1)

        ' The expert icon is shown only when InfoACB.lExpert is set.
        img_Expert.Visible = InfoACB.lExpert
        img_Expert.BringToFront()

        ' The count has no unit and is assigned directly; Option Strict Off lets the number
        ' convert to text.
        txt_NbMaintiens.Text = Frm_OptionsCAL.LocalGeo_NBMAXMAINTIENS
        ' Stored lengths are in base units, and GetStringInUnit renders them in the current length
        ' unit for display.
        txt_Portee.Text = GetStringInUnit(Frm_OptionsCAL.LocalGeo_PORTEEMAXI, Enu_TypeVariable.Longueur, 4, 3, False)
        txt_PorteeMin.Text = GetStringInUnit(Frm_OptionsCAL.LocalGeo_PORTEEMINI, Enu_TypeVariable.Longueur, 4, 3, False)
        txt_PorteeMinConsole.Text = GetStringInUnit(Frm_OptionsCAL.LocalGeo_PORTEEMINICONSOLE, Enu_TypeVariable.Longueur, 4, 3, False)
        ' gestion label des unites
        etq_UnitPortee.Text = tabUnitLongueur(indUnitLongueur)
        etq_UnitPorteeMin.Text = tabUnitLongueur(indUnitLongueur)
        etq_UnitPorteeMinConsole.Text = tabUnitLongueur(indUnitLongueur)
        ' gestion des controles de saisies 
        If InfoACB.lExpert Then
            ' Error providers on the four boxes are prepared only in expert mode.
            PrepareErreurTextBox(Err_NbMaintiens, txt_NbMaintiens, False)
            PrepareErreurTextBox(Err_Portee, txt_Portee, False)
            PrepareErreurTextBox(Err_PorteeMin, txt_PorteeMin, False)
            PrepareErreurTextBox(Err_PorteeMinConsole, txt_PorteeMinConsole, False)
        End If
    End Sub

    Private Sub GestionLangue(ByVal MyBloc As Dictionary(Of String, String))
        ' initialise la fenetre avec le fichier de langue
        Try
            ' A missing key throws here and jumps to the handler, so every label after the failing
            ' key keeps its designer text.
            etq_Limites.Text = MyBloc("GEOLIMITS")
            etq_NbMaintiens.Text = MyBloc("NBRESTRAINTS") & ""
            etq_PorteeMax.Text = MyBloc("MAXSPANLENGTH") & ""
            etq_PorteeMin.Text = MyBloc("MINSPANLENGTH") & ""
            etq_PorteeMinConsole.Text = MyBloc("MINSPANLENGTHC") & ""

        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try
    End Sub

    Private Sub MAJLangueFenetre()
        ' mise a Jour des etiquettes lors du changement de langue
        Dim MyBloc As Dictionary(Of String, String) = Frm_OptionsCAL.BlocLangues(BALISE)
        GestionLangue(MyBloc)
    End Sub

    Private Sub txt_NbMaintiens_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_NbMaintiens.TextChanged
        If lBuild Then Exit Sub

        ' The old error icon is cleared first; ValideSaisie may set it again below.
        Err_NbMaintiens.SetError(txt_NbMaintiens, "")
        ' valide le nouveau nommbre de maintien 
        Dim DblValeur As Double
        ' valeur minimale du nombre de maintiens = 20 
        If ValideSaisieTextBox(txt_NbMaintiens, True, 20, True, MAXINB, DblValeur) <> 0 Then
            ' erreur de saisie 
            txt_NbMaintiens.ForeColor = ColorError.Couleur
            ' prepare le message d erreur 
            Frm_OptionsCAL.SaisieOKF5 = ValideSaisie()
            ' While any entry fails, slot 4 holds 5. It goes back to 0 only once all four boxes
            ' pass. LocalGeo_NBMAXMAINTIENS is not updated here, so the last valid count stays
            ' stored.
            Frm_OptionsCAL.FenetreErreur(4) = 5

            Exit Sub
        End If
        ' A valid count is stored as typed, with no unit conversion.
        txt_NbMaintiens.ForeColor = ColorOK.Couleur
        ' valide la saisie 
        Frm_OptionsCAL.LocalGeo_NBMAXMAINTIENS = DblValeur
        ' verifie si toutes les valeurs sont correctes 
        If ValideSaisie() Then
            ' The flags are set only when all four boxes pass. Otherwise they keep the values set
            ' by an earlier call.
            Frm_OptionsCAL.SaisieOKF5 = True
            Frm_OptionsCAL.FenetreErreur(4) = 0
        End If

    End Sub
    Private Sub txt_Portee_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Portee.TextChanged
        If lBuild Then Exit Sub

        Err_Portee.SetError(txt_Portee, "")
        Dim DblValeur As Double
        ' Only a lower bound of 50 base units is checked, converted to the displayed unit; False
        ' with 0 means there is no upper limit. A valid typed value v is stored as v *
        ' kUnitLongueur.
        If ValideSaisieTextBox(txt_Portee, True, 50 / kUnitLongueur(indUnitLongueur), False, 0, DblValeur) <> 0 Then
            ' erreur de saisie 
            txt_Portee.ForeColor = ColorError.Couleur
            ' prepare le message d erreur 
            Frm_OptionsCAL.SaisieOKF5 = ValideSaisie()
            Frm_OptionsCAL.FenetreErreur(4) = 5
            Exit Sub
        End If
        txt_Portee.ForeColor = ColorOK.Couleur
        ' valide la saisie 
        Frm_OptionsCAL.LocalGeo_PORTEEMAXI = DblValeur * kUnitLongueur(indUnitLongueur)
        ' verifie si toutes les valeurs sont correctes 
        If ValideSaisie() Then
            Frm_OptionsCAL.SaisieOKF5 = True
            Frm_OptionsCAL.FenetreErreur(4) = 0
        End If

    End Sub

    ''' <summary>
    ''' This one handler serves both minimum-span boxes. sender.Name picks the error provider, the
    ''' upper bound (5 or 4 base units) and the target field; the late-bound sender.name relies on
    ''' Option Strict Off.
    ''' </summary>
    Private Sub txt_PorteeMin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_PorteeMin.TextChanged, txt_PorteeMinConsole.TextChanged
        If lBuild Then Exit Sub
        Dim DblValeur As Double
        Dim DblValMax As Double
        If sender.name = txt_PorteeMin.Name Then
            Err_PorteeMin.SetError(txt_PorteeMin, "")
            DblValMax = 5
            ' The flags are set to the error state before validating and are restored only further
            ' down, when ValideSaisie passes.
            Frm_OptionsCAL.SaisieOKF5 = ValideSaisie()
            Frm_OptionsCAL.FenetreErreur(4) = 5
        Else
            Err_PorteeMinConsole.SetError(txt_PorteeMinConsole, "")
            DblValMax = 4
            Frm_OptionsCAL.SaisieOKF5 = ValideSaisie()
            Frm_OptionsCAL.FenetreErreur(4) = 5
        End If
        ' Both bounds are converted to the typed unit. With a factor of 2, txt_PorteeMin accepts
        ' 0.5 to 2.5 and stores 1 to 5 in base units.
        If ValideSaisieTextBox(CType(sender, TextBox), True, PORTEEMINMIN / kUnitLongueur(indUnitLongueur), True, DblValMax / kUnitLongueur(indUnitLongueur), DblValeur) <> 0 Then
            ' erreur de saisie 
            If sender.name = txt_PorteeMin.Name Then
                txt_PorteeMin.ForeColor = ColorError.Couleur
            Else
                txt_PorteeMinConsole.ForeColor = ColorError.Couleur
            End If
            ' prepare le message d erreur 
            If ValideSaisie() Then
                Frm_OptionsCAL.SaisieOKF5 = True
                Frm_OptionsCAL.FenetreErreur(4) = 0
            End If
            Exit Sub
        Else
            If sender.name = txt_PorteeMin.Name Then
                txt_PorteeMin.ForeColor = ColorOK.Couleur
                ' valide la saisie 
                Frm_OptionsCAL.LocalGeo_PORTEEMINI = DblValeur * kUnitLongueur(indUnitLongueur)
            Else
                txt_PorteeMinConsole.ForeColor = ColorOK.Couleur
                ' valide la saisie 
                Frm_OptionsCAL.LocalGeo_PORTEEMINICONSOLE = DblValeur * kUnitLongueur(indUnitLongueur)
            End If
            ' verifie si toutes les valeurs sont correctes 
            If ValideSaisie() Then
                Frm_OptionsCAL.SaisieOKF5 = True
                Frm_OptionsCAL.FenetreErreur(4) = 0
            End If

        End If
    End Sub

    ''' <summary>
    ''' Reruns GestionErreurTextBox on all four boxes, with their bounds in base units plus the unit
    ''' factor, and ANDs each ok result. The function is True only when all four pass, and the
    ''' values read into DblTemp are discarded.
    ''' </summary>
    Private Function ValideSaisie() As Boolean
        ' verifie si tout est ok 
        Dim ok As Boolean
        ValideSaisie = True
        Dim DblTemp As Double
        ' The count is checked with factor 1 and an empty unit string because it has no dimension.
        GestionErreurTextBox(txt_NbMaintiens, Err_NbMaintiens, 20, True, MAXINB, True, 1, ok,
                             "Nb", Mod_Declarations.BlocMessage("ERRVALEUR"),
                             Mod_Declarations.BlocMessage("ERRVALNUM"),
                             Mod_Declarations.BlocMessage("ERRVALHLIM"), "", DblTemp)
        ValideSaisie = ValideSaisie And ok
        ' False with 0 leaves the maximum span without an upper limit, matching its TextChanged
        ' handler.
        GestionErreurTextBox(txt_Portee, Err_Portee, 50, True, 0, False,
                             kUnitLongueur(indUnitLongueur), ok,
                             "P", Mod_Declarations.BlocMessage("ERRVALEUR"),
                             Mod_Declarations.BlocMessage("ERRVALNUM"),
                             Mod_Declarations.BlocMessage("ERRVALHLIM"),
                             Mod_Declarations.tabUnitLongueur(indUnitLongueur), DblTemp)
        ValideSaisie = ValideSaisie And ok
        ' These are the same 1 to 5 bounds the shared handler uses for txt_PorteeMin; the next
        ' call uses 4 for the cantilever box.
        GestionErreurTextBox(txt_PorteeMin, Err_PorteeMin, PORTEEMINMIN, True, 5, True,
                             kUnitLongueur(indUnitLongueur), ok,
                             "P", Mod_Declarations.BlocMessage("ERRVALEUR"),
                             Mod_Declarations.BlocMessage("ERRVALNUM"),
                             Mod_Declarations.BlocMessage("ERRVALHLIM"),
                             Mod_Declarations.tabUnitLongueur(indUnitLongueur), DblTemp)
        ValideSaisie = ValideSaisie And ok
        GestionErreurTextBox(txt_PorteeMinConsole, Err_PorteeMinConsole, PORTEEMINMIN, True, 4, True,
                             kUnitLongueur(indUnitLongueur), ok,
                             "P", Mod_Declarations.BlocMessage("ERRVALEUR"),
                             Mod_Declarations.BlocMessage("ERRVALNUM"),
                             Mod_Declarations.BlocMessage("ERRVALHLIM"),
                             Mod_Declarations.tabUnitLongueur(indUnitLongueur), DblTemp)
        ValideSaisie = ValideSaisie And ok
    End Function
End Class
