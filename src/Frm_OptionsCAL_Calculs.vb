''' <summary>
''' Page 8 of Frm_OptionsCAL, offered to expert users only: the calculation options that no other
''' page edits (composite, steel and LWO switches, the shear-buckling factor eta, the LWO uniform
''' moment factor and the opening shear-deflection method). Each change is written at once into the
''' Local fields of Frm_OptionsCAL, which TransfertSaisie copies into OptionsLogiciel on OK. A text
''' entry is stored only when valid; the page validity goes into SaisieOKF8 and code 8 of
''' FenetreErreur.
''' </summary>
Public Class Frm_OptionsCAL_Calculs

    ''' <summary>
    ''' True while Load fills the controls, so the change handlers do not write the values back.
    ''' </summary>
    Dim lBuild As Boolean
    Const BALISE As String = "OPTCALCALCUL"

    Private Sub Frm_OptionsCAL_Calculs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lBuild = True
        GestionLangue(Frm_OptionsCAL.BlocLangues(BALISE))
        InitialiseFenetre()
        lBuild = False
    End Sub

    Private Sub InitialiseFenetre()
        Frm_OptionsCAL.PositionnePanelFille(Me.Panel1)
        ' No icon file: a blank placeholder of the sibling pages' icon size.
        img_Expert.Image = New Bitmap(25, 26)
        img_Expert.Visible = InfoACB.lExpert
        img_Expert.BringToFront()

        chk_TranchantDalleEN.Checked = Frm_OptionsCAL.LocalGeo_lTranchantDalleEN
        chk_MinDegConnexion.Checked = Frm_OptionsCAL.LocalGeo_lMinDegConnexion
        chk_AddShrink.Checked = Frm_OptionsCAL.LocalGeo_lAddShrink
        chk_Classes2005.Checked = Frm_OptionsCAL.LocalGeo_lClasses2005
        chk_FullCheckChord.Checked = Frm_OptionsCAL.LocalOpt_FullCheckChord
        txt_Eta.Text = GetStringInUnit(Frm_OptionsCAL.LocalGeo_Eta, Enu_TypeVariable.SansDimension, 4, 3, False)
        txt_UniformMoment.Text = GetStringInUnit(Frm_OptionsCAL.LocalOpt_UniformMomentFactor, Enu_TypeVariable.SansDimension, 4, 3, False)
        txt_ShearOpenDefSimple.Text = GetStringInUnit(Frm_OptionsCAL.LocalOpt_ShearOpenDefSimple, Enu_TypeVariable.SansDimension, 4, 3, False)
        ' The list order is the order of Enu_ShearOpenDeflectionMethod.
        cmb_ShearOpenDef.SelectedIndex = Frm_OptionsCAL.LocalOpt_ShearOpenDeflectionMethod
        txt_ShearOpenDefSimple.Enabled = (Frm_OptionsCAL.LocalOpt_ShearOpenDeflectionMethod = Enu_ShearOpenDeflectionMethod.Simplified)
    End Sub

    Private Sub GestionLangue(ByVal MyBloc As Dictionary(Of String, String))
        Try
            etq_Composite.Text = MyBloc("COMPOSITE")
            chk_TranchantDalleEN.Text = MyBloc("SLABSHEAREN")
            chk_MinDegConnexion.Text = MyBloc("MINDEGCONNEXION")
            chk_AddShrink.Text = MyBloc("ADDSHRINK")
            etq_Steel.Text = MyBloc("STEEL")
            chk_Classes2005.Text = MyBloc("CLASSES2005")
            etq_Eta.Text = MyBloc("ETA")
            etq_LWO.Text = MyBloc("LWO")
            chk_FullCheckChord.Text = MyBloc("FULLCHECKCHORD")
            etq_UniformMoment.Text = MyBloc("UNIFORMMOMENT")
            etq_ShearOpenDef.Text = MyBloc("SHEAROPENDEF")
            ' The list is refilled only once all three texts are read, so it never stays empty.
            Dim Methodes() As String = {MyBloc("SIMPLIFIED"), MyBloc("ACTUAL"), MyBloc("NOTCONSIDERED")}
            cmb_ShearOpenDef.Items.Clear()
            cmb_ShearOpenDef.Items.AddRange(Methodes)
            etq_ShearOpenDefSimple.Text = MyBloc("SIMPLERATIO")
        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try
    End Sub

    Private Sub chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_TranchantDalleEN.CheckedChanged, _
        chk_MinDegConnexion.CheckedChanged, chk_AddShrink.CheckedChanged, chk_Classes2005.CheckedChanged, chk_FullCheckChord.CheckedChanged
        If lBuild Then Exit Sub
        Frm_OptionsCAL.LocalGeo_lTranchantDalleEN = chk_TranchantDalleEN.Checked
        Frm_OptionsCAL.LocalGeo_lMinDegConnexion = chk_MinDegConnexion.Checked
        Frm_OptionsCAL.LocalGeo_lAddShrink = chk_AddShrink.Checked
        Frm_OptionsCAL.LocalGeo_lClasses2005 = chk_Classes2005.Checked
        Frm_OptionsCAL.LocalOpt_FullCheckChord = chk_FullCheckChord.Checked
    End Sub

    ''' <summary>
    ''' The ratio a/n is typed only for the simplified method; the other methods do not use it.
    ''' </summary>
    Private Sub cmb_ShearOpenDef_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_ShearOpenDef.SelectedIndexChanged
        If lBuild Or cmb_ShearOpenDef.SelectedIndex < 0 Then Exit Sub
        Frm_OptionsCAL.LocalOpt_ShearOpenDeflectionMethod = CType(cmb_ShearOpenDef.SelectedIndex, Enu_ShearOpenDeflectionMethod)
        txt_ShearOpenDefSimple.Enabled = (Frm_OptionsCAL.LocalOpt_ShearOpenDeflectionMethod = Enu_ShearOpenDeflectionMethod.Simplified)
        MAJValidite()
    End Sub

    ''' <summary>
    ''' Bounds: eta 1.0 to 1.2 (EN 1993-1-5, 5.1), uniform moment factor 0.4 to 1.0, ratio at
    ''' least 1. A valid entry is black and stored; a wrong one is red and the last valid value is
    ''' kept.
    ''' </summary>
    Private Sub txt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Eta.TextChanged, txt_UniformMoment.TextChanged, txt_ShearOpenDefSimple.TextChanged
        If lBuild Then Exit Sub
        Dim DblValeur As Double
        If ValideBox(CType(sender, TextBox), DblValeur) Then
            If sender Is txt_Eta Then Frm_OptionsCAL.LocalGeo_Eta = DblValeur
            If sender Is txt_UniformMoment Then Frm_OptionsCAL.LocalOpt_UniformMomentFactor = DblValeur
            If sender Is txt_ShearOpenDefSimple Then Frm_OptionsCAL.LocalOpt_ShearOpenDefSimple = DblValeur
        End If
        MAJValidite()
    End Sub

    Private Function ValideBox(ByVal MyBox As TextBox, ByRef DblValeur As Double) As Boolean
        Dim Code As Integer
        If MyBox Is txt_Eta Then
            Code = ValideSaisieTextBox(MyBox, True, 1.0, True, 1.2, DblValeur)
        ElseIf MyBox Is txt_UniformMoment Then
            Code = ValideSaisieTextBox(MyBox, True, 0.4, True, 1.0, DblValeur)
        Else
            Code = ValideSaisieTextBox(MyBox, True, 1, False, 0, DblValeur)
        End If
        If Code = Enu_ValidationValeur.Succes Then MyBox.ForeColor = ColorOK.Couleur Else MyBox.ForeColor = ColorError.Couleur
        Return Code = Enu_ValidationValeur.Succes
    End Function

    ''' <summary>
    ''' The page is valid when every box in use passes; the ratio box counts only while enabled.
    ''' </summary>
    Private Sub MAJValidite()
        Dim DblTemp As Double
        Dim ok As Boolean = ValideBox(txt_Eta, DblTemp) And ValideBox(txt_UniformMoment, DblTemp)
        If txt_ShearOpenDefSimple.Enabled Then ok = ok And ValideBox(txt_ShearOpenDefSimple, DblTemp)
        Frm_OptionsCAL.SaisieOKF8 = ok
        Frm_OptionsCAL.FenetreErreur.Remove(8)
        If Not ok Then Frm_OptionsCAL.FenetreErreur.Add(8)
    End Sub

End Class
