''' <summary>
''' Lets the engineer turn an imposed fire situation on or off, enter a steel temperature and see
''' the three reduction factors for it. On load, the labels get their English texts, then the
''' controls are filled from OptionsLogiciel. Each valid temperature edit updates MyTemp and
''' recomputes the factors from it. OK revalidates the entry and copies the checkbox and MyTemp back
''' to OptionsLogiciel; Cancel closes without saving. lBuild guards the initial fill from the
''' TextChanged handler.
''' </summary>
Public Class Frm_Reductions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lower bound of the accepted temperature range; both checks use 1200 as the upper bound.
    ''' </summary>
    Private Const TEMPMIN As Double = 20
    ''' <summary>
    ''' True only while InitialiseFenetre fills the controls, so setting the temperature text there
    ''' does not run validation.
    ''' </summary>
    Private lBuild As Boolean
    ''' <summary>
    ''' Last temperature accepted while typing; the factors are computed from it and it is the value
    ''' that gets saved.
    ''' </summary>
    Private MyTemp As Double

    Private Sub Frm_Reductions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GestionLangue()
        InitialiseFenetre()
    End Sub

#Region "Gestion de la langue"

    Private Sub GestionLangue()
        Me.Text = "Fire situation"
        cmd_Valider.Text = "OK"
        cmd_Annuler.Text = "Cancel"
        grp_Main.Text = ""

        chk_FireSituation.Text = "Fire situation imposed"
        etq_Temperature.Text = "Temperature"
        etq_UnitTemperature.Text = "°C"
        etq_ReductionFactors.Text = "Associated reduction factors"
        etq_LimiteFy.Text = "Yield strength"
        etq_LimitFyClasse4.Text = "Yield strength / class 4"
        etq_YoungModul.Text = "Young's modulus"

    End Sub

#End Region

#Region "Appel de ce module"

    Private Sub InitialiseFenetre()
        lBuild = True
        iComWnd = Enu_Fenetre.Annuler
        ' Si this.icon est renseignee, c'est lui qui sert d'icone
        Me.Icon = Frm_LorlaZo.Icon

        If OptionsLogiciel.lImposeReduction Then
            chk_FireSituation.Checked = True
        Else
            chk_FireSituation.Checked = False
        End If

        txt_Temperature.Text = GetStringInUnit(OptionsLogiciel.ImposedTemp, Enu_TypeVariable.SansDimension, 3, 0, False)
        ' MyTemp must be set before MAJ_ReductionFactors, because the factors read MyTemp, not the
        ' text box.
        MyTemp = OptionsLogiciel.ImposedTemp
        MAJ_ReductionFactors()

        txt_LimiteFy.ReadOnly = True
        txt_LimiteFy.BackColor = ColorFixe.Couleur

        txt_LimiteFyClasse4.ReadOnly = True
        txt_LimiteFyClasse4.BackColor = ColorFixe.Couleur

        txt_YoungModul.ReadOnly = True
        txt_YoungModul.BackColor = ColorFixe.Couleur

        PrepareErreurTextBox(ErrTemp, txt_Temperature, False)

        lBuild = False
    End Sub

#Region "Gestion des boutons"

    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        Dim lModif As Boolean
        ' On success, the saved temperature is MyTemp, not the value parsed here.
        If ValideSaisie() Then
            TransfertSaisie(lModif)
            Me.Close()
        End If
    End Sub

    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        Me.Close()
    End Sub

#End Region

#Region "Validation de la saisie"

    Private Function ValideSaisie() As Boolean
        Dim lTemp As Boolean
        Dim lOK As Boolean = True
        Dim Temp As Double

        ' Checks the text against 20 to 1200 °C, shows any message through ErrTemp and returns the
        ' verdict in lTemp.
        GestionErreurTextBox(txt_Temperature, ErrTemp, TEMPMIN, True, 1200, True, _
        1, lTemp, "T", _
        BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "°C", _
        Temp)
        lOK = lOK And lTemp

        Return lOK
    End Function

    Private Sub TransfertSaisie(ByRef lModif As Boolean)
        lModif = False

        ' lModif becomes True if either setting differs from its stored value.
        If OptionsLogiciel.lImposeReduction <> chk_FireSituation.Checked Then lModif = True
        OptionsLogiciel.lImposeReduction = chk_FireSituation.Checked

        If MyTemp <> OptionsLogiciel.ImposedTemp Then lModif = True
        OptionsLogiciel.ImposedTemp = MyTemp

    End Sub


#End Region

#End Region

#Region "Controle de la saisie"

    Private Sub txt_Temperature_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Temperature.TextChanged
        Dim RetourValidation As Integer
        Dim ValeurNum As Double
        If lBuild Then Exit Sub

        RetourValidation = ValideSaisieTextBox(txt_Temperature, True, TEMPMIN, True, 1200, _
        ValeurNum)

        ' A nonzero result means the entry was rejected. For example, "1500" exceeds 1200, so the
        ' text turns the error colour while MyTemp and the factors keep their previous values.
        If RetourValidation <> 0 Then
            txt_Temperature.ForeColor = ColorError.Couleur
        Else
            MyTemp = ValeurNum
            txt_Temperature.ForeColor = ColorOK.Couleur
            MAJ_ReductionFactors()
        End If
    End Sub

    Private Sub MAJ_ReductionFactors()
        Dim YoungModul As Double = ReductionYoung(MyTemp)
        Dim FyRed As Double = ReductionFy(MyTemp)
        Dim FyRedClass4 As Double = ReductionFyClass4(MyTemp)

        txt_LimiteFy.Text = GetStringInUnit(FyRed, Enu_TypeVariable.SansDimension, 4, 3, False)
        txt_LimiteFyClasse4.Text = GetStringInUnit(FyRedClass4, Enu_TypeVariable.SansDimension, 4, 3, False)
        txt_YoungModul.Text = GetStringInUnit(YoungModul, Enu_TypeVariable.SansDimension, 4, 3, False)

    End Sub

#End Region

End Class
