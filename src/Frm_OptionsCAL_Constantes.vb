''' <summary>
''' Fills a panel hosted by Frm_OptionsCAL with fixed steel constants and fire-design parameters,
''' then watches the fire fields as they are edited. On Load, label texts come from the language
''' block keyed by BALISE, after which InitialiseFenetre fills the boxes and decides which ones are
''' editable from InfoACB.lExpert. Every fire-field TextChanged handler checks its own box, then
''' calls ValideSaisie to re-check all the fire fields; a valid value is kept in the host's LocalFire
''' fields. The outcome goes back to the host through
''' Frm_OptionsCAL.SaisieOKF4 and slot 3 of Frm_OptionsCAL.FenetreErreur. Enter in the form or in
''' any box calls Frm_OptionsCAL.FermerFenetre, and two picture boxes paint unit strings with
''' superscripts.
''' </summary>
Public Class Frm_OptionsCAL_Constantes

	''' <summary>
	''' Set True at the start of the Load handler and back to False once the language texts and
	''' initial values are in place.
	''' </summary>
	Private lBuild As Boolean

#Region "Declaration de constantes locales"

	''' <summary>
	''' Declaration des constantes de controle de saisie
	''' </summary>
	''' <remarks>PARAMIN      = borne mini acceptable 
	'''          PARAMAX      = borne maxi acceptable 
	'''          KRAYONMIN    = borne mini acceptable du coefficient de Krayon
	'''          TEMPMIN      = borne mini acceptable pour Teref [°C]
	'''          TEMPMAX      = borne maxi acceptable pour Teref [°C]
	'''          INCREMENTMIN = borne mini acceptable pour l'incrément de temps [s]
	'''          INCREMENTMAX = borne maxi acceptable pour l'incrément de temps [s]
	'''          CONVECTIONMIN= borne mini acceptable pour la thermique de convection [W/m2K]
	'''          CONVECTIONMAX= borne maxi acceptable pour la thermique de convection [W/m2K]
	'''          COEFFICIENTMIN= borne mini acceptable pour les coefficients (Φ ...) = 0
	'''          COEFFICIENTMAX= borne maxi acceptable pour les coefficients (Φ ...) = 1
	''' </remarks>
	Private Const BALISE As String = "OPTCALCONST"
	Private Const PARAMIN As Single = 0.0!
	Private Const PARAMAX As Single = 0.1!
	Private Const KRAYONMIN As Double = 0.0#
	''' <summary>
	''' Each of these pairs is passed as the minimum and maximum both to the TextChanged handlers
	''' and to ValideSaisie, so changing one bound changes both checks.
	''' </summary>
	Private Const TEMPMIN As Double = 0
	Private Const TEMPMAX As Double = 100
	Private Const INCREMENTMIN As Double = 1.0#
	Private Const INCREMENTMAX As Double = 5.0#
	Private Const CONVECTIONMIN As Double = 0.0#
	Private Const CONVECTIONMAX As Double = 100.0#
	Private Const COEFFICIENTMIN As Double = 0.0#
	Private Const COEFFICIENTMAX As Double = 1.0#

#End Region

	''' <summary>
	''' Gestion du cycle de vie de la Screen
	''' </summary>
	Private Sub Frm_OptionsCAL_Cutting_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
		' Setting the Text of the boxes during initialisation raises their TextChanged handlers,
		' so validation and the host's flags already run while the form is being built.
		lBuild = True
		' Labels get their text first, so that InitialiseFenetre only deals with values, units and
		' read-only state.
		GestionLangue(Frm_OptionsCAL.BlocLangues.Item(BALISE))
		InitialiseFenetre()
		lBuild = False
	End Sub

	''' <summary>
	''' Positions the panel inside the host, shows the expert icon, writes the constants and fire
	''' values, and makes fields read-only according to mode.
	''' </summary>
	Private Sub InitialiseFenetre()

		'Position de la fenêtre
		Frm_OptionsCAL.PositionnePanelFille(Panel1)

		'Mode Exper/Standard
		img_Expert.Visible = InfoACB.lExpert

		'Unité
		etq_UnitPesanteur.Text = "m/s2"
		txt_Pesanteur.Text = Format(G, "0.00")
		etq_UnitRhoAcier.Text = "kg/m3"
		txt_RhoAcier.Text = Format(RHOACIER, "0.")
		etq_UnitYoung.Text = "MPa"
		' Worked check of the three elastic constants: 210000 / (2 × (1 + 0.3)) = 210000 / 2.6 =
		' 80769.23, which is the shear modulus written two lines below, shown as "80769" by the
		' "0." format.
		txt_Young.Text = Format(210000.0!, "0.")
		etq_UnitPoisson.Text = ""
		txt_Poisson.Text = Format(0.3!, "0.00")
		etq_UnitShear.Text = "MPa"
		txt_ShearM.Text = Format(80769.234!, "0.")

		'Saisie par défaut
		txt_Pesanteur.ReadOnly = True
		' The steel constants are display-only in both modes, and turning off TabStop makes Tab
		' skip them.
		txt_RhoAcier.ReadOnly = True
		txt_Young.ReadOnly = True
		txt_ShearM.ReadOnly = True
		txt_Poisson.ReadOnly = True
		txt_Pesanteur.TabStop = False
		txt_RhoAcier.TabStop = False
		txt_Young.TabStop = False
		txt_ShearM.TabStop = False
		txt_Poisson.TabStop = False

		' The Boltzmann constant and the time increment are locked and greyed with ColorFixe
		' whatever the mode.
		txt_CteBoltzmann.ReadOnly = True
		txt_CteBoltzmann.BackColor = ColorFixe.Couleur
		txt_IncrementTemps.ReadOnly = True
		txt_IncrementTemps.BackColor = ColorFixe.Couleur

		' In expert mode the six fire fields become editable and get tab order 1 to 6 within their
		' panel, and the two locked fields leave the tab order.
		If InfoACB.lExpert = True Then
			txt_TempReference.ReadOnly = False
			txt_TempReference.TabIndex = 1
			txt_ThermConvection.ReadOnly = False
			txt_ThermConvection.TabIndex = 2
			txt_FacteurForme.ReadOnly = False
			txt_FacteurForme.TabIndex = 3
			txt_EmissiviteAcier.ReadOnly = False
			txt_EmissiviteAcier.TabIndex = 4
			txt_EmissiviteFeu.ReadOnly = False
			txt_EmissiviteFeu.TabIndex = 5
			txt_kEffetOmbre.ReadOnly = False
			txt_kEffetOmbre.TabIndex = 6
			txt_CteBoltzmann.TabStop = False
			txt_IncrementTemps.TabStop = False

		Else
			' In standard mode every fire field is locked and painted with ColorFixe, so nothing
			' on the page can be edited.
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

		'Initialise le formulaire
		etq_UnitTempReference.Text = "°C"
		etq_UnitIncrementTemps.Text = "s"
		' The value is scaled by 1E8 to match the "x10-8" prefix painted beside it; for example,
		' 5.67E-8 is shown as "5.6700".
		txt_CteBoltzmann.Text = Format(CTEBOLTZMANN * 100000000.0, "0.0000")
		txt_TempReference.Text = Format(TempRef, "0.0")
		txt_IncrementTemps.Text = Format(IncrementT, "0.")
		txt_ThermConvection.Text = GetStringInUnit(ConvectionAcier, Enu_TypeVariable.SansDimension, 4, 2, False)
		txt_FacteurForme.Text = GetStringInUnit(FireFacteurForme, Enu_TypeVariable.SansDimension, 4, 2, False)
		txt_EmissiviteAcier.Text = GetStringInUnit(EmissiviteAcier, Enu_TypeVariable.SansDimension, 4, 2, False)
		txt_EmissiviteFeu.Text = GetStringInUnit(EmissiviteFeu, Enu_TypeVariable.SansDimension, 4, 2, False)
		txt_kEffetOmbre.Text = GetStringInUnit(kEffetOmbre, Enu_TypeVariable.SansDimension, 4, 2, False)

		' Error providers are prepared only when fields can be edited, after their initial text
		' has been set.
		If InfoACB.lExpert Then
			PreparationErrorProviders()
		End If

	End Sub

	''' <summary>
	''' Each Item lookup throws KeyNotFoundException if the block lacks that key, so the block must
	''' hold every key used here; the fire-parameter labels get " :" appended.
	''' </summary>
	Private Sub GestionLangue(ByVal MyBloc As Dictionary(Of String, String))

		etq_Parametres.Text = MyBloc.Item("GENERALCTE")

		etq_Parametres.Text = MyBloc.Item("GENERALCTE")
		etq_ParamAcier.Text = MyBloc.Item("STEELCTE")
		etq_Pesanteur.Text = MyBloc.Item("GRAVITY")
		etq_Young.Text = MyBloc.Item("YOUNG")
		etq_ShearM.Text = MyBloc.Item("SHEAR")
		etq_Poisson.Text = MyBloc.Item("POISSON")
		etq_RhoAcier.Text = MyBloc.Item("DENSITY")
		etq_FireParam.Text = MyBloc.Item("FIREPARAM")
		etq_ConstanteBoltzmann.Text = MyBloc.Item("BOLTZMANN") & " :"
		etq_TempReference.Text = MyBloc.Item("REFTEMP") & " :"
		etq_IncrementTemps.Text = MyBloc.Item("INCTIME") & " :"
		etq_ThermConvection.Text = MyBloc.Item("CONVECTION") & " :"
		etq_FacteurForme.Text = MyBloc.Item("FACTEURFORME") & " :"
		etq_EmissiviteAcier.Text = MyBloc.Item("EMISSSTEEL") & " :"
		etq_EmissiviteFeu.Text = MyBloc.Item("EMISSFIRE") & " :"
		etq_kEffetOmbre.Text = MyBloc.Item("SHADOWEFFECT") & " :"
	End Sub

	Private Sub MAJLangueFenetre()
		Dim MyBloc As Dictionary(Of String, String) = Frm_OptionsCAL.BlocLangues(BALISE)

		GestionLangue(MyBloc)
	End Sub

	''' <summary>
	''' Links each ErrorProvider to its text box through PrepareErreurTextBox before any marker can
	''' be shown.
	''' </summary>
	Public Sub PreparationErrorProviders()

		PrepareErreurTextBox(ErrTempRef, txt_TempReference, False)
		PrepareErreurTextBox(ErrConvection, txt_ThermConvection, False)
		PrepareErreurTextBox(ErrIncrementT, txt_IncrementTemps, False)
		PrepareErreurTextBox(ErrFacteurForme, txt_FacteurForme, False)
		PrepareErreurTextBox(ErrEmissiviteAcier, txt_EmissiviteAcier, False)
		PrepareErreurTextBox(ErrEmissiviteFeu, txt_EmissiviteFeu, False)
		PrepareErreurTextBox(ErrEffetOmbre, txt_kEffetOmbre, False)

	End Sub

	Private Sub img_UnitBoltzmann_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_UnitBoltzmann.Paint

		DrawUnitBoltzmann(e.Graphics, img_UnitBoltzmann.ClientRectangle.Width, img_UnitBoltzmann.ClientRectangle.Height)

	End Sub

	''' <summary>
	''' Draws "x10", a raised "-8", " W/m", a raised "2", "K" and a raised "4" from left to right,
	''' advancing x after each piece by its measured width; sWI is not read.
	''' </summary>
	Private Sub DrawUnitBoltzmann(ByVal MyGr As Graphics, ByVal sWI As Single, ByVal sHI As Single)

		Dim MyChaine As String
		Dim MaFonte As Drawing.Font = New Drawing.Font(txt_CteBoltzmann.Font.Name, 8.25!)
		Dim MaFontePetite As Drawing.Font = New Drawing.Font(txt_CteBoltzmann.Font.Name, 6.25!)

		MyChaine = "x10"

		Dim sHW As Single = MyGr.MeasureString(MyChaine, MyFontNormal).Height
		Dim sWW As Single = MyGr.MeasureString(MyChaine, MyFontNormal).Width
		' Centres the text within the upper half of the given height; for a height of 26 and a
		' text height of 9, y = (13 − 9) / 2 = 2.
		Dim sYPos As Single = (sHI / 2 - sHW) / 2
		Dim sXPos As Single
		Dim sDecal As Single

		sXPos = 1.0!

		MyGr.DrawString(MyChaine, MaFonte, Brushes.Black, sXPos, sYPos)

		' MeasureString includes some padding, so advancing by 0.93 of the width keeps the pieces
		' close enough to read as one unit.
		sXPos = sXPos + 0.93! * sWW
		' Superscript pieces are drawn a quarter of the text height above the baseline pieces.
		sDecal = sHW / 4

		MyChaine = "-8"
		sWW = MyGr.MeasureString(MyChaine, MaFontePetite).Width
		MyGr.DrawString(MyChaine, MaFontePetite, Brushes.Black, sXPos, sYPos - sDecal)

		sXPos = sXPos + 0.93! * sWW
		MyChaine = " W/m"
		sWW = MyGr.MeasureString(MyChaine, MaFonte).Width
		MyGr.DrawString(MyChaine, MaFonte, Brushes.Black, sXPos, sYPos)

		sXPos = sXPos + 0.93! * sWW
		MyChaine = "2"
		sWW = MyGr.MeasureString(MyChaine, MaFontePetite).Width
		MyGr.DrawString(MyChaine, MaFontePetite, Brushes.Black, sXPos, sYPos - sDecal)

		sXPos = sXPos + 0.93! * sWW
		MyChaine = "K"
		sWW = MyGr.MeasureString(MyChaine, MaFonte).Width
		MyGr.DrawString(MyChaine, MaFonte, Brushes.Black, sXPos, sYPos)

		sXPos = sXPos + 0.93! * sWW
		MyChaine = "4"
		MyGr.DrawString(MyChaine, MaFontePetite, Brushes.Black, sXPos, sYPos - sDecal)

		' The two fonts are created on every paint and disposed here before returning.
		MaFonte.Dispose()
		MaFontePetite.Dispose()

	End Sub

	Private Sub img_UnitThermConvection_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_UnitThermConvection.Paint

		DrawUnitConvection(e.Graphics, img_UnitThermConvection.ClientRectangle.Width, img_UnitThermConvection.ClientRectangle.Height)

	End Sub

	''' <summary>
	''' Draws "W/m", a raised "2" and "K" using the same stepping as the Boltzmann unit but with a
	''' factor of 0.97, centred over the full height: a height of 26 and a text height of 13 give y
	''' = 6.5.
	''' </summary>
	Private Sub DrawUnitConvection(ByVal MyGr As Graphics, ByVal sWI As Single, ByVal sHI As Single)

		Dim MyChaine As String
		Dim MaFonte As Drawing.Font = New Drawing.Font(txt_CteBoltzmann.Font.Name, 8.25!)
		Dim MaFontePetite As Drawing.Font = New Drawing.Font(txt_CteBoltzmann.Font.Name, 6.25!)

		MyChaine = "W/m"

		Dim sHW As Single = MyGr.MeasureString(MyChaine, MaFonte).Height
		Dim sWW As Single = MyGr.MeasureString(MyChaine, MaFonte).Width
		Dim sYPos As Single = (sHI - sHW) / 2
		Dim sXPos As Single
		Dim sDecal As Single

		sXPos = 1.0!

		MyGr.DrawString(MyChaine, MaFonte, Brushes.Black, sXPos, sYPos)

		sXPos = sXPos + 0.97! * sWW
		sDecal = sHW / 4

		MyChaine = "2"
		sWW = MyGr.MeasureString(MyChaine, MaFontePetite).Width
		MyGr.DrawString(MyChaine, MaFontePetite, Brushes.Black, sXPos, sYPos - sDecal)

		sXPos = sXPos + 0.97! * sWW
		MyChaine = "K"
		sWW = MyGr.MeasureString(MyChaine, MaFonte).Width
		MyGr.DrawString(MyChaine, MaFonte, Brushes.Black, sXPos, sYPos)

		MaFonte.Dispose()
		MaFontePetite.Dispose()

	End Sub

	Private Sub Frm_OptionsCAL_CalculScope2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		GestionKeyEnter(e.KeyCode)
	End Sub

	''' <summary>
	''' All thirteen boxes, read-only ones included, send their keys here, so Enter closes the
	''' options window whichever box has focus.
	''' </summary>
	Private Sub MyTxtBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_CteBoltzmann.KeyDown, txt_EmissiviteAcier.KeyDown, txt_EmissiviteFeu.KeyDown, txt_FacteurForme.KeyDown, txt_Pesanteur.KeyDown, txt_Poisson.KeyDown, txt_RhoAcier.KeyDown, txt_ShearM.KeyDown, txt_IncrementTemps.KeyDown, txt_TempReference.KeyDown, txt_kEffetOmbre.KeyDown, txt_ThermConvection.KeyDown, txt_Young.KeyDown
		GestionKeyEnter(e.KeyCode)
	End Sub

	''' <summary>
	''' Only Enter acts, and any other key is ignored.
	''' </summary>
	Private Sub GestionKeyEnter(ByVal KeyCode As Keys)
		If KeyCode = Keys.Enter Then
			Frm_OptionsCAL.FermerFenetre()
		End If
	End Sub

	''' <summary>
	''' Invalid text turns red, sets SaisieOKF4 from a full re-check and puts 4 in slot 3. Valid
	''' text turns ColorOK and clears this box's marker, but clears the host's flags only if every
	''' other field also passes. Otherwise the flags keep their error state.
	''' </summary>
	Private Sub txt_TempReference_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_TempReference.TextChanged
		Dim sValeur As Double

		If ValideSaisieTextBox(txt_TempReference, True, TEMPMIN, True, TEMPMAX, sValeur) <> Enu_ValidationValeur.Succes Then
			txt_TempReference.ForeColor = ColorError.Couleur
			Frm_OptionsCAL.SaisieOKF4 = ValideSaisie()
			Frm_OptionsCAL.FenetreErreur(3) = 4
		Else
			txt_TempReference.ForeColor = ColorOK.Couleur
			ErrTempRef.SetError(txt_TempReference, "")
			Frm_OptionsCAL.LocalFire_TempRef = sValeur
			If ValideSaisie() Then
				Frm_OptionsCAL.SaisieOKF4 = True
				Frm_OptionsCAL.FenetreErreur(3) = 0
			End If
		End If

	End Sub

	''' <summary>
	''' Same pattern as the reference temperature, with the value required to lie between 1 and 5.
	''' </summary>
	Private Sub txt_IncrementTemps_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_IncrementTemps.TextChanged
		Dim sValeur As Double

		If ValideSaisieTextBox(sender, True, INCREMENTMIN, True, INCREMENTMAX, sValeur) <> Enu_ValidationValeur.Succes Then
			txt_IncrementTemps.ForeColor = ColorError.Couleur
			Frm_OptionsCAL.SaisieOKF4 = ValideSaisie()
			Frm_OptionsCAL.FenetreErreur(3) = 4
		Else
			txt_IncrementTemps.ForeColor = ColorOK.Couleur
			ErrIncrementT.SetError(txt_IncrementTemps, "")
			If ValideSaisie() Then
				Frm_OptionsCAL.SaisieOKF4 = True
				Frm_OptionsCAL.FenetreErreur(3) = 0
			End If
		End If

	End Sub

	''' <summary>
	''' Same pattern, with bounds of 0 and 100 for the convection coefficient.
	''' </summary>
	Private Sub txt_ThermConvection_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ThermConvection.TextChanged
		Dim sValeur As Double

		If ValideSaisieTextBox(txt_ThermConvection, True, CONVECTIONMIN, False, CONVECTIONMAX, sValeur) <> Enu_ValidationValeur.Succes Then
			txt_ThermConvection.ForeColor = ColorError.Couleur
			Frm_OptionsCAL.SaisieOKF4 = ValideSaisie()
			Frm_OptionsCAL.FenetreErreur(3) = 4
		Else
			txt_ThermConvection.ForeColor = ColorOK.Couleur
			ErrConvection.SetError(txt_ThermConvection, "")
			Frm_OptionsCAL.LocalFire_ConvectionAcier = sValeur
			If ValideSaisie() Then
				Frm_OptionsCAL.SaisieOKF4 = True
				Frm_OptionsCAL.FenetreErreur(3) = 0
			End If
		End If
	End Sub

	''' <summary>
	''' Shared by the four dimensionless coefficients, each bounded to 0 through 1; sender is
	''' late-bound, and its Name picks which ErrorProvider to clear.
	''' </summary>
	Private Sub CoefficientChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_EmissiviteAcier.TextChanged, txt_EmissiviteFeu.TextChanged, txt_FacteurForme.TextChanged, txt_kEffetOmbre.TextChanged
		Dim sValeur As Double

		If ValideSaisieTextBox(sender, True, COEFFICIENTMIN, True, COEFFICIENTMAX, sValeur) <> Enu_ValidationValeur.Succes Then
			sender.ForeColor = ColorError.Couleur
			Frm_OptionsCAL.SaisieOKF4 = ValideSaisie()
			Frm_OptionsCAL.FenetreErreur(3) = 4
		Else
			sender.ForeColor = ColorOK.Couleur
			Select Case sender.name
				Case txt_EmissiviteAcier.Name
					ErrEmissiviteAcier.SetError(txt_EmissiviteAcier, "")
					Frm_OptionsCAL.LocalFire_EmissiviteAcier = sValeur
				Case txt_EmissiviteFeu.Name
					ErrEmissiviteFeu.SetError(txt_EmissiviteFeu, "")
					Frm_OptionsCAL.LocalFire_EmissiviteFeu = sValeur
				Case txt_FacteurForme.Name
					ErrFacteurForme.SetError(txt_FacteurForme, "")
					Frm_OptionsCAL.LocalFire_FacteurForme = sValeur
				Case txt_kEffetOmbre.Name
					ErrEffetOmbre.SetError(txt_kEffetOmbre, "")
					Frm_OptionsCAL.LocalFire_kEffetOmbre = sValeur
			End Select

			If ValideSaisie() Then
				Frm_OptionsCAL.SaisieOKF4 = True
				Frm_OptionsCAL.FenetreErreur(3) = 0
			End If
		End If

	End Sub

	''' <summary>
	''' Re-checks the six fire fields through GestionErreurTextBox, using BlocMessage texts, a short
	''' symbol name and a unit for each marker. Erreur comes back True when a field passes, because
	''' it is ANDed into lOK, which starts True.
	''' </summary>
	Private Function ValideSaisie() As Boolean
		Dim Erreur As Boolean
		Dim lOK As Boolean = True
		Dim sValeur As Double

		GestionErreurTextBox(txt_TempReference, ErrTempRef, TEMPMIN, True, TEMPMAX, True, 1, Erreur, "TRef", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "°C", sValeur)
		' The calls are separate statements, so every field is checked and its marker refreshed
		' even after an earlier field fails.
		lOK = lOK And Erreur
		GestionErreurTextBox(txt_ThermConvection, ErrConvection, CONVECTIONMIN, True, CONVECTIONMAX, False, 1, Erreur, "AlphaTerm", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "W/m2K", sValeur)
		lOK = lOK And Erreur
		GestionErreurTextBox(txt_FacteurForme, ErrFacteurForme, COEFFICIENTMIN, True, COEFFICIENTMAX, True, 1, Erreur, "Phi", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sValeur)
		lOK = lOK And Erreur
		GestionErreurTextBox(txt_EmissiviteAcier, ErrEmissiviteAcier, COEFFICIENTMIN, True, COEFFICIENTMAX, True, 1, Erreur, "EpsilonM", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sValeur)
		lOK = lOK And Erreur
		GestionErreurTextBox(txt_EmissiviteFeu, ErrEmissiviteFeu, COEFFICIENTMIN, True, COEFFICIENTMAX, True, 1, Erreur, "EpsilonF", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sValeur)
		lOK = lOK And Erreur
		GestionErreurTextBox(txt_kEffetOmbre, ErrEffetOmbre, COEFFICIENTMIN, True, COEFFICIENTMAX, True, 1, Erreur, "kSh", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", sValeur)
		lOK = lOK And Erreur

		' True only when all six fields passed.
		Return lOK
	End Function

End Class
