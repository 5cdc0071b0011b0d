''' <summary>
''' Dialog whose text boxes are copied from the shared fire settings when it loads, and written back
''' only when every editable box passes validation on OK.
''' </summary>
Public Class Frm_OptionsIncendie


#Region "Constantes"
  ''' <summary>
  ''' Accepted ranges for each box, used both by the live checks while typing and by ValideSaisie,
  ''' so changing one bound changes both checks.
  ''' </summary>
  Private Const TEMPMIN As Double = 0.0
  Private Const TEMPMAX As Double = 100.0
  Private Const INCREMENTMIN As Double = 1.0
  Private Const INCREMENTMAX As Double = 5.0
  Private Const CONVECTIONMIN As Double = 0.0
  Private Const CONVECTIONMAX As Double = 100.0
  Private Const COEFFICIENTMIN As Double = 0.0
  Private Const COEFFICIENTMAX As Double = 1.0
#End Region

#Region "Variables communes"
  ''' <summary>
  ''' True only while InitialisationFenetre is filling the boxes.
  ''' </summary>
  Dim lBuild As Boolean
#End Region

#Region "Evenements"
  Private Sub Frm_OptionsIncendie_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    ' Captions are set first, then the values are loaded; filling the boxes fires the TextChanged
    ' handlers, so loaded values are coloured at once.
    GestionLangue()
    InitialisationFenetre()
  End Sub

#End Region

#Region "Procédures"

#Region "Initialisations"

  Private Sub GestionLangue()
    ' Every caption comes from the "#FRMOPTIONSINCENDIE" block of the language file, looked up by
    ' key.
    Dim bloc As New cls_LinesOfFile(FileACB.Langue, "#FRMOPTIONSINCENDIE")
    Dim BlocLangue As Dictionary(Of String, String) = New Dictionary(Of String, String)

    bloc.CreationBloc(BlocLangue)
    ' A missing key throws at its lookup, so that caption and every one after it keep their
    ' designer text; the error is reported, not raised.
    Try
      Me.Text = BlocLangue.Item("TITLE")
      ' Non-expert users cannot edit anything, so the accept button is captioned as a plain close.
      If InfoACB.lExpert Then
        cmd_Valider.Text = BlocLangue.Item("OK")
      Else
        cmd_Valider.Text = BlocLangue.Item("CLOSE")
      End If
      cmd_Annuler.Text = BlocLangue.Item("CANCEL")
      grp_ParamIncendie.Text = BlocLangue.Item("GRPPARAM")
      etq_ConstanteBoltzmann.Text = BlocLangue.Item("BOLTZMANN") & " :"
      etq_TempReference.Text = BlocLangue.Item("REFTEMP") & " :"
      etq_IncrementTemps.Text = BlocLangue.Item("INCTIME") & " :"
      etq_ThermConvection.Text = BlocLangue.Item("CONVECTION") & " :"
      etq_FacteurForme.Text = BlocLangue.Item("FACTEURFORME") & " :"
      etq_EmissiviteAcier.Text = BlocLangue.Item("EMISSSTEEL") & " :"
      etq_EmissiviteFeu.Text = BlocLangue.Item("EMISSFIRE") & " :"
      etq_kEffetOmbre.Text = BlocLangue.Item("SHADOWEFFECT") & " :"
    Catch ex As Exception
      GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
    End Try
  End Sub

  Private Sub InitialisationFenetre()
    lBuild = True
    Me.Icon = Frm_LorlaZo.Icon
    img_Expert.Visible = InfoACB.lExpert
    ' The constant and the time step are read-only for every user; TransfertSaisie never writes
    ' them back.
    txt_CteBoltzmann.ReadOnly = True
    txt_CteBoltzmann.BackColor = ColorFixe.Couleur
    txt_IncrementTemps.ReadOnly = True
    txt_IncrementTemps.BackColor = ColorFixe.Couleur
    If InfoACB.lExpert Then
      txt_TempReference.ReadOnly = False
      txt_ThermConvection.ReadOnly = False
      txt_FacteurForme.ReadOnly = False
      txt_EmissiviteAcier.ReadOnly = False
      txt_EmissiviteFeu.ReadOnly = False
      txt_kEffetOmbre.ReadOnly = False
    Else
      txt_TempReference.ReadOnly = True
      txt_TempReference.BackColor = ColorFixe.Couleur
      txt_ThermConvection.ReadOnly = True
      txt_ThermConvection.BackColor = ColorFixe.Couleur
      txt_FacteurForme.ReadOnly = True
      txt_FacteurForme.BackColor = ColorFixe.Couleur
      txt_EmissiviteAcier.ReadOnly = True
      txt_EmissiviteAcier.BackColor = ColorFixe.Couleur
      txt_EmissiviteFeu.ReadOnly = True
      txt_EmissiviteFeu.BackColor = ColorFixe.Couleur
      txt_kEffetOmbre.ReadOnly = True
      txt_kEffetOmbre.BackColor = ColorFixe.Couleur
    End If
    etq_UnitTempReference.Text = "°C"
    etq_UnitIncrementTemps.Text = "s"
    ' The constant is shown scaled by 10^8 with four decimals, matching the "x10-8" unit drawn
    ' beside it: a value of 5.67E-8 would show as "5.6700".
    txt_CteBoltzmann.Text = Format(CTEBOLTZMANN * 10 ^ 8, "0.0000")
    txt_TempReference.Text = Format(TempRef, "0.0")
    txt_IncrementTemps.Text = Format(IncrementT, "0.")
    txt_ThermConvection.Text = GetStringInUnit(ConvectionAcier, Enu_TypeVariable.SansDimension, 4, 2, False)
    txt_FacteurForme.Text = GetStringInUnit(FireFacteurForme, Enu_TypeVariable.SansDimension, 4, 2, False)
    txt_EmissiviteAcier.Text = GetStringInUnit(EmissiviteAcier, Enu_TypeVariable.SansDimension, 4, 2, False)
    txt_EmissiviteFeu.Text = GetStringInUnit(EmissiviteFeu, Enu_TypeVariable.SansDimension, 4, 2, False)
    txt_kEffetOmbre.Text = GetStringInUnit(kEffetOmbre, Enu_TypeVariable.SansDimension, 4, 2, False)

    PrepareErreurTextBox(ErrTempRef, txt_TempReference, False)
    PrepareErreurTextBox(ErrIncrementT, txt_IncrementTemps, False)
    PrepareErreurTextBox(ErrFacteurForme, txt_FacteurForme, False)
    PrepareErreurTextBox(ErrEmissiviteAcier, txt_EmissiviteAcier, False)
    PrepareErreurTextBox(ErrEmissiviteFeu, txt_EmissiviteFeu, False)
    PrepareErreurTextBox(ErrEffetOmbre, txt_kEffetOmbre, False)
    lBuild = False
  End Sub
#End Region

#Region "Validations"
  ''' <summary>
  ''' Every box is checked even after one fails, because And does not short-circuit, so all invalid
  ''' boxes get their error mark in one pass. The time step is not checked here because it is
  ''' read-only.
  ''' </summary>
  Private Function ValideSaisie() As Boolean
    Dim lValue As Boolean
    Dim lret As Boolean = True
    Dim dval As Double
    GestionErreurTextBox(txt_TempReference, ErrTempRef, TEMPMIN, True, TEMPMAX, True, INCREMENTMIN, lValue, "TRef", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "°C", dval)
    ' lret stays true only while every check so far has succeeded, as read back through lValue.
    lret = lret And lValue
    ' The flag after CONVECTIONMAX is False here and in txt_ThermConvection_TextChanged, unlike
    ' the other fields, so the two convection checks stay consistent.
    GestionErreurTextBox(txt_ThermConvection, ErrConvection, CONVECTIONMIN, True, CONVECTIONMAX, False, INCREMENTMIN, lValue, "AlphaTerm", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "W/m2K", dval)
    lret = lret And lValue
    GestionErreurTextBox(txt_FacteurForme, ErrFacteurForme, COEFFICIENTMIN, True, COEFFICIENTMAX, True, INCREMENTMIN, lValue, "Phi", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", dval)
    lret = lret And lValue
    GestionErreurTextBox(txt_EmissiviteAcier, ErrEmissiviteAcier, COEFFICIENTMIN, True, COEFFICIENTMAX, True, INCREMENTMIN, lValue, "EpsilonM", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", dval)
    lret = lret And lValue
    GestionErreurTextBox(txt_EmissiviteFeu, ErrEmissiviteFeu, COEFFICIENTMIN, True, COEFFICIENTMAX, True, INCREMENTMIN, lValue, "EpsilonF", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", dval)
    lret = lret And lValue
    GestionErreurTextBox(txt_kEffetOmbre, ErrEffetOmbre, COEFFICIENTMIN, True, COEFFICIENTMAX, True, INCREMENTMIN, lValue, "kSh", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", dval)
    lret = lret And lValue
    Return lret
  End Function

  ''' <summary>
  ''' Called only after ValideSaisie succeeds, so each text should parse within its range; the
  ''' shared values change nowhere else in this class.
  ''' </summary>
  Private Sub TransfertSaisie()
    TempRef = TraiteReal(txt_TempReference.Text)
    ConvectionAcier = TraiteReal(txt_ThermConvection.Text)
    FireFacteurForme = TraiteReal(txt_FacteurForme.Text)
    EmissiviteAcier = TraiteReal(txt_EmissiviteAcier.Text)
    EmissiviteFeu = TraiteReal(txt_EmissiviteFeu.Text)
    kEffetOmbre = TraiteReal(txt_kEffetOmbre.Text)
  End Sub

#End Region

  Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
    ' Closing without TransfertSaisie leaves every shared value as it was loaded.
    Me.Close()
  End Sub

  Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
    ' On failure the form stays open with the error marks shown, and nothing is saved.
    If ValideSaisie() Then
      TransfertSaisie()
      Me.Close()
    End If
  End Sub

  Private Sub img_UnitBoltzmann_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_UnitBoltzmann.Paint
    DrawUnitBoltzmann(e.Graphics, Me.img_UnitBoltzmann.ClientRectangle.Width, Me.img_UnitBoltzmann.ClientRectangle.Height)
  End Sub

  ''' <summary>
  ''' Draws "x10" and "-8" and " W/m" and "2" and "K" and "4" left to right, with the exponents in a
  ''' smaller font and raised. sWI is not read.
  ''' </summary>
  Private Sub DrawUnitBoltzmann(ByVal MyGr As Graphics, ByVal sWI As Single, ByVal sHI As Single)
    Dim Txt As String
    Dim PosX As Single
    Dim PosY As Single
    Dim fontNormal As Font = New Font(Me.txt_CteBoltzmann.Font.Name, 8.25)
    Dim fontSmall As Font = New Font(Me.txt_CteBoltzmann.Font.Name, 6.25)
    Dim Height As Single
    Dim Width As Single
    Txt = "x10"
    Height = MyGr.MeasureString(Txt, fontNormal).Height
    Width = MyGr.MeasureString(Txt, fontNormal).Width
    ' Only half the passed height is used for centring, so the text sits near the top: with a
    ' height of 26 and a measured text height of 13, PosY is (13 - 13) / 2 = 0.
    PosY = (sHI / 2 - Height) / 2
    PosX = 1
    MyGr.DrawString(Txt, fontNormal, System.Drawing.Brushes.Black, PosX, PosY)
    ' Each piece starts at 0.93 of the previous piece's measured width, which closes up the
    ' spacing MeasureString adds around a string.
    PosX = PosX + 0.93 * Width

    ' Exponents are drawn a quarter of the normal text height higher than the base line.
    Dim hSmallOffset As Single = Height / 4

    Txt = "-8"
    Width = MyGr.MeasureString(Txt, fontSmall).Width
    MyGr.DrawString(Txt, fontSmall, System.Drawing.Brushes.Black, PosX, PosY - hSmallOffset)
    PosX = PosX + 0.93 * Width

    Txt = " W/m"
    Width = MyGr.MeasureString(Txt, fontNormal).Width
    MyGr.DrawString(Txt, fontNormal, System.Drawing.Brushes.Black, PosX, PosY)
    PosX = PosX + 0.93 * Width

    Txt = "2"
    Width = MyGr.MeasureString(Txt, fontSmall).Width
    MyGr.DrawString(Txt, fontSmall, System.Drawing.Brushes.Black, PosX, PosY - hSmallOffset)
    PosX = PosX + 0.93 * Width

    Txt = "K"
    Width = MyGr.MeasureString(Txt, fontNormal).Width
    MyGr.DrawString(Txt, fontNormal, System.Drawing.Brushes.Black, PosX, PosY)
    PosX = PosX + 0.93 * Width

    Txt = "4"
    MyGr.DrawString(Txt, fontSmall, System.Drawing.Brushes.Black, PosX, PosY - hSmallOffset)
    ' The fonts are created on every paint, so they are released here.
    fontNormal.Dispose()
    fontSmall.Dispose()
  End Sub

  Private Sub img_UnitThermConvection_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_UnitThermConvection.Paint
    DrawUnitConvection(e.Graphics, Me.img_UnitThermConvection.ClientRectangle.Width, Me.img_UnitThermConvection.ClientRectangle.Height)
  End Sub

  ''' <summary>
  ''' Same scheme as DrawUnitBoltzmann, drawing "W/m", "2" and "K" with a 0.97 spacing factor.
  ''' </summary>
  Private Sub DrawUnitConvection(ByVal MyGr As Graphics, ByVal sWI As Single, ByVal sHI As Single)
    Dim Txt As String
    Dim PosX As Single
    Dim PosY As Single
    Dim myFontNormal As Font = New Font(Me.txt_CteBoltzmann.Font.Name, 8.25)
    Dim myFontSmall As Font = New Font(Me.txt_CteBoltzmann.Font.Name, 6.25)
    Dim Height As Single
    Dim Width As Single
    Txt = "W/m"
    Height = MyGr.MeasureString(Txt, myFontNormal).Height
    Width = MyGr.MeasureString(Txt, myFontNormal).Width
    ' Here the full height is used, so the text is centred: with a height of 26 and a text height
    ' of 13, PosY is 6.5.
    PosY = (sHI - Height) / 2
    PosX = 1
    MyGr.DrawString(Txt, myFontNormal, System.Drawing.Brushes.Black, PosX, PosY)
    PosX = PosX + 0.97 * Width

    Dim hSmallOffset As Single = Height / 4

    Txt = "2"
    Width = MyGr.MeasureString(Txt, myFontSmall).Width
    MyGr.DrawString(Txt, myFontSmall, System.Drawing.Brushes.Black, PosX, PosY - hSmallOffset)
    PosX = PosX + 0.97 * Width

    Txt = "K"
    Width = MyGr.MeasureString(Txt, myFontNormal).Width
    MyGr.DrawString(Txt, myFontNormal, System.Drawing.Brushes.Black, PosX, PosY)
    myFontNormal.Dispose()
    myFontSmall.Dispose()
  End Sub

  Private Sub txt_TempReference_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_TempReference.TextChanged
    Dim dValue As Double
    Dim iRet As Integer = ValideSaisieTextBox(txt_TempReference, True, TEMPMIN, True, TEMPMAX, dValue)

    If iRet Then
      txt_TempReference.ForeColor = ColorError.Couleur
    Else
      txt_TempReference.ForeColor = ColorOK.Couleur
      ErrTempRef.SetError(txt_TempReference, "")
    End If
  End Sub

  Private Sub txt_IncrementTemps_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_IncrementTemps.TextChanged
    Dim dValue As Double
    ' sender is this same box, so this matches passing txt_IncrementTemps directly.
    Dim iRet As Integer = ValideSaisieTextBox(sender, True, INCREMENTMIN, True, INCREMENTMAX, dValue)

    If iRet Then
      txt_IncrementTemps.ForeColor = ColorError.Couleur
    Else
      txt_IncrementTemps.ForeColor = ColorOK.Couleur
      ErrIncrementT.SetError(txt_IncrementTemps, "")
    End If
  End Sub

  Private Sub txt_ThermConvection_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ThermConvection.TextChanged
    Dim dValue As Double
    Dim iRet As Integer = ValideSaisieTextBox(txt_ThermConvection, True, CONVECTIONMIN, False, CONVECTIONMAX, dValue)

    If iRet Then
      txt_ThermConvection.ForeColor = ColorError.Couleur
    Else
      txt_ThermConvection.ForeColor = ColorOK.Couleur
      ErrConvection.SetError(txt_ThermConvection, "")
    End If
  End Sub

  ''' <summary>
  ''' Shared by the four boxes whose range is 0 to 1; sender is used late-bound for both the colour
  ''' and the name.
  ''' </summary>
  Private Sub CoefficientChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_FacteurForme.TextChanged, txt_EmissiviteAcier.TextChanged, txt_EmissiviteFeu.TextChanged, txt_kEffetOmbre.TextChanged
    Dim dValue As Double
    Dim iRet As Integer = ValideSaisieTextBox(sender, True, COEFFICIENTMIN, True, COEFFICIENTMAX, dValue)

    If iRet Then
      sender.ForeColor = ColorError.Couleur
    Else
      sender.ForeColor = ColorOK.Couleur
      ' The name of the box that changed selects the ErrorProvider to clear, since each box has
      ' its own.
      Select Case sender.name
        Case txt_EmissiviteAcier.Name
          ErrEmissiviteAcier.SetError(txt_EmissiviteAcier, "")
        Case txt_EmissiviteFeu.Name
          ErrEmissiviteFeu.SetError(txt_EmissiviteFeu, "")
        Case txt_FacteurForme.Name
          ErrFacteurForme.SetError(txt_FacteurForme, "")
        Case txt_kEffetOmbre.Name
          ErrEffetOmbre.SetError(txt_kEffetOmbre, "")
      End Select
    End If
  End Sub
#End Region

End Class
