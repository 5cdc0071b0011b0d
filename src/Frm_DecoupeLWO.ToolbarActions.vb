Option Strict Off
Option Explicit On

Imports System
Imports System.Drawing.Drawing2D

Partial Public Class Frm_DecoupeLWO
	Inherits System.Windows.Forms.Form

#Region "Variables modulaires de la forme"

	''' <summary>
	''' Switches the form into edit mode for the selected opening. Any pending duplication is
	''' dropped and its panel hidden first. The edit panel is then positioned, filled from the
	''' opening and adapted to its shape before it is shown. The main toolbar stays disabled
	''' while the panel is open.
	''' </summary>
	Private Sub ToolStrip_Modify_Click(sender As Object, e As System.EventArgs) Handles ToolStrip_Modify.Click

		AnnuleParametreDup()
		FermerPanDup()


		lModify = True
		PositionnePan()
		' AfficheOuvertureSelection reads SelectedCells(0), so a selection must exist when
		' this button is clicked.
		AfficheOuvertureSelection()
		MAJ_PanOuvertureShape()

		Pan_Ouverture.Visible = True
		ToolsMain.Enabled = False

	End Sub

	Private Sub ToolStrip_Ajoute_Click(sender As Object, e As System.EventArgs) Handles ToolStrip_Ajoute.Click

		AnnuleParametreDup()
		FermerPanDup()

		' The two add buttons differ only in this flag: this one passes True, and
		' ToolStrip_AjouteRectangulaire passes False.
		AjouteNouvelleOuverture(True)

		img_Dessin.Invalidate()

	End Sub

	Private Sub ToolStrip_AjouteRectangulaire_Click(sender As Object, e As System.EventArgs) Handles ToolStrip_AjouteRectangulaire.Click

		AnnuleParametreDup()
		FermerPanDup()

		AjouteNouvelleOuverture(False)

		img_Dessin.Invalidate()

	End Sub


	''' <summary>Supprimer l'ouverture sélectionnée par l'utilisateur</summary>
	Private Sub ToolStrip_Supprime_Click(sender As Object, e As System.EventArgs) Handles ToolStrip_Supprime.Click


		AnnuleParametreDup()
		FermerPanDup()

		' An empty selection leaves nothing to delete, although the duplication state has
		' already been cancelled above.
		If SelectedCells.Count < 1 Then Exit Sub

		Dim i As Integer

		' The order matters because SupprimeOuverture shifts every later opening one slot
		' left. For example, deleting {1, 3} in ascending order would remove opening 1, then
		' the opening that was at 4 and now sits at 3.
		TriSelectedCells()

		'Supprimer les ouvertures à indice décroissant
		For i = SelectedCells.Count - 1 To 0 Step -1
			SupprimeOuverture(SelectedCells(i))
		Next i

		' After the removals the stored indices no longer name the same openings, so the
		' selection is emptied.
		SelectedCells.Clear()
		iCellOriDup = -1
		InitialiseConflits()
		img_Dessin.Invalidate()

	End Sub

	'''<summary>Trier les indices des ouvertures sélectionnées par ordre croissant</summary>
	Private Sub TriSelectedCells()

		' An in-place exchange sort: pass i leaves the smallest remaining index at position i.
		' Example: {4, 1, 3} becomes {1, 4, 3} after i = 0 and {1, 3, 4} after i = 1. With
		' zero or one entry the outer loop does not run.
		Dim iTemp As Integer
		Dim nbSel As Integer = SelectedCells.Count
		Dim i, j As Integer

		For i = 0 To nbSel - 2
			For j = i + 1 To nbSel - 1
				If SelectedCells(i) > SelectedCells(j) Then
					iTemp = SelectedCells(i)
					SelectedCells(i) = SelectedCells(j)
					SelectedCells(j) = iTemp
				End If
			Next j
		Next i

	End Sub

	'''<summary>Supprimer du tableau l'ouverture sélectionnée par l'utilisateur</summary>
	Private Sub SupprimeOuverture(ByVal Indice As Integer)

		' Removes an opening by shifting each later one down a slot with TransfertFrom and
		' then lowering nbOuv. The array keeps its length, so loops must be bounded by nbOuv
		' rather than by the array size.
		Dim i As Integer

		' The last opening has nothing after it to shift, so only the count drops.
		If Indice = nbOuv - 1 Then
			nbOuv -= 1

			Exit Sub
		End If

		For i = Indice + 1 To nbOuv - 1
			' Example: deleting index 1 out of 4 fills slot 1 from slot 2 and slot 2 from slot
			' 3, then nbOuv becomes 3.
			MyOuv(i - 1).TransfertFrom(MyOuv(i))

		Next i

		nbOuv -= 1
	End Sub


	''' <summary>Supprime toutes les ouvertures</summary>
	Private Sub ToolStrip_SupprimeTous_Click(sender As Object, e As System.EventArgs) Handles ToolStrip_SupprimeTous.Click

		Dim MsgFicBeam As MsgBoxResult

		AnnuleParametreDup()
		FermerPanDup()

		' Cancel leaves the openings untouched, but the duplication state above is cleared
		' either way.
		MsgFicBeam = MsgBox(str_Confirm, MsgBoxStyle.OkCancel, InfoACB.Racine)
		If MsgFicBeam = MsgBoxResult.Cancel Then Exit Sub

		nbOuv = 0
		' The array is released along with the count. ReDim Preserve in the duplication code
		' can grow it again from Nothing.
		MyOuv = Nothing
		iCellOriDup = -1

		SelectedCells.Clear()
		' Both index lists would otherwise refer to openings that no longer exist.
		ConflictCells.Clear()

		img_Dessin.Invalidate()
	End Sub

	Private Sub ToolStrip_Magnetik_Click(sender As Object, e As System.EventArgs) Handles ToolStrip_Magnetik.Click
		lSingulier = Not lSingulier

		MAJ_BarreOutils()
		img_Dessin.Invalidate()

	End Sub

	Private Sub ToolStrip_Affichage_Click(sender As Object, e As System.EventArgs) Handles ToolStrip_BtnAfficheDimensions.Click, ToolStrip_BtnAfficheMontants.Click, ToolStrip_BtnAfficheEntraxes.Click

		' With Option Strict Off, sender.name binds late. The three buttons share this handler
		' and are told apart by control name, each toggling its own display flag.
		Select Case sender.name
			Case ToolStrip_BtnAfficheDimensions.Name : lAffDimensions = Not lAffDimensions
			Case ToolStrip_BtnAfficheEntraxes.Name : lAffEntraxes = Not lAffEntraxes
			Case ToolStrip_BtnAfficheMontants.Name : lAffMontants = Not lAffMontants

		End Select

		MAJ_BarreOutils()
		img_Dessin.Invalidate()

	End Sub


	Private Sub ChangeRep_Click(sender As Object, e As System.EventArgs) Handles ToolStrip_RepGauche.Click, ToolStrip_RepDroite.Click

		Select Case sender.name
			Case ToolStrip_RepGauche.Name : lRepGauche = True
			Case ToolStrip_RepDroite.Name : lRepGauche = False
		End Select

		' Unlike the display toggles, this handler refreshes only the toolbar and requests no
		' redraw.
		MAJ_BarreOutils()

	End Sub

	''' <summary>
	''' Moves the single selection through the openings by index, wrapping at both ends. With
	''' nbOuv = 3 and opening 2 selected, Next gives 3, which wraps to 0. From 0, Previous gives
	''' -1, which wraps to 2. With no selection nBase starts at 0, so Next selects 1.
	''' </summary>
	Private Sub GestionSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip_SelectPrevious.Click, _
		ToolStrip_SelectNext.Click, ToolStrip_SelectFirst.Click, ToolStrip_SelectLast.Click

		Dim nomBouton As String
		Dim nBase As Integer

		'Only one selection is editable
		If SelectedCells.Count > 1 Then Exit Sub

		nomBouton = sender.name

		nBase = 0
		If SelectedCells.Count > 0 Then nBase = SelectedCells.Item(0)

		' The multi-selection check returns first, so a pending duplication is cancelled only
		' when the selection actually moves.
		AnnuleParametreDup()
		FermerPanDup()

		Select Case nomBouton
			Case ToolStrip_SelectNext.Name : nBase += 1
			Case ToolStrip_SelectPrevious.Name : nBase -= 1
			Case ToolStrip_SelectFirst.Name : nBase = 0
			Case ToolStrip_SelectLast.Name : nBase = nbOuv - 1
		End Select

		If nBase < 0 Then nBase = nbOuv - 1
		If nBase > nbOuv - 1 Then nBase = 0

		' The index is replaced rather than appended, so exactly one index remains in
		' SelectedCells.
		SelectedCells.Clear()
		SelectedCells.Add(nBase)

		img_Dessin.Invalidate()
		MAJ_ZonesDupplication()
		MAJ_ToolbarSelectedOuv()
	End Sub

	Private Sub ToolStrip_Unselect_Click(sender As Object, e As System.EventArgs) Handles ToolStrip_Unselect.Click
		AnnuleParametreDup()
		FermerPanDup()

		SelectedCells.Clear()
		img_Dessin.Invalidate()
		MAJ_ToolbarSelectedOuv()

	End Sub

#End Region


#Region "Duplication des ouvertures"

	''' <summary>
	''' Checks the duplication offset live as it is typed. The text is parsed without bounds and
	''' converted to internal units with kUnitLongueur. The copy's resulting position must then
	''' lie in one of the NbSegPosDup segments of xPosDup. Only a valid value updates
	''' DeltaDupLoc and redraws; an invalid one just turns the text to the error colour and
	''' keeps the last valid offset.
	''' </summary>
	Private Sub txt_DeltaX_TextChanged(sender As Object, e As System.EventArgs) Handles txt_DeltaX.TextChanged

		Dim iRetour As Integer
		Dim lValide As Boolean = True
		Dim Couleur As Color
		Dim xDelta As Single

		iRetour = ValideSaisieTextBox(txt_DeltaX, False, 0, False, 0, xDelta)

		If iRetour <> 0 Then
			lValide = False
		Else
			' Example: with a local unit factor of 10, typing 25 gives xDelta = 250, so an
			' opening at 1000 is checked at 1250.
			xDelta = xDelta * kUnitLongueur(indUnitLocal)
			If ValidePosition(MyOuv(SelectedCells(0)).xPos + xDelta, NbSegPosDup, xPosDup) = 0 Then
				DeltaDupLoc = xDelta
			Else
				lValide = False
			End If
		End If

		If lValide Then
			Couleur = ColorOK.Couleur
		Else
			Couleur = ColorError.Couleur
		End If

		txt_DeltaX.ForeColor = Couleur
		If lValide Then img_Dessin.Invalidate()

	End Sub

	'''<summary>Vérifie qu'une position est dans un des segments autorisés (0 = valide)</summary>
	Private Function ValidePosition(ByVal MyPos As Single, ByVal NbSeg As Integer, ByVal xPos(,) As Double) As Integer

		Dim i As Integer
		Dim iRetour As Integer = 0

		i = 0

		If MyPos < 0 Or MyPos > MyBeam.PorteeH Then
			iRetour = 1
		Else
			iRetour = 2
			Do While iRetour <> 0 And i <= NbSeg - 1
				i += 1
				If xPos(0, i - 1) <= MyPos + EpsilonX And xPos(1, i - 1) >= MyPos - EpsilonX Then
					iRetour = 0
				End If
			Loop
		End If

		Return iRetour

	End Function

	''' <summary>
	''' Repeats the last duplication by placing a new copy of opening iCellOriDup DeltaDup
	''' beyond the latest copy iCellLastDup. Example: an original at 1000 with DeltaDup 400
	''' gives copies at 1400, 1800 and 2200 on successive clicks. A negative iCellOriDup means
	''' no origin is recorded, and the click does nothing.
	''' </summary>
	Private Sub ToolStrip_RepeterDup_Click(sender As Object, e As System.EventArgs) Handles ToolStrip_RepeterDup.Click

		If iCellOriDup < 0 Then Exit Sub

		Dim NouvOuv As New Cls_Ouverture(1, 1, 1)

		NouvOuv.TransfertFrom(MyOuv(iCellOriDup))
		NouvOuv.xPos = MyOuv(iCellLastDup).xPos + DeltaDup

		nbOuv += 1
		ReDim Preserve MyOuv(nbOuv)
		MyOuv(nbOuv - 1) = NouvOuv

		iCellLastDup = nbOuv - 1

		ClasserOuvertures()
		' InitialiseConflits judges the end webs from slots 0 and nbOuv - 1 and the spacing
		' between consecutive slots, so it runs after ClasserOuvertures.
		InitialiseConflits()
		img_Dessin.Invalidate()
		MAJ_ZonesDupplication()
		MAJ_ToolbarSelectedOuv()

	End Sub

	Private Sub DupplicateOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip_DupplicateG.Click, ToolStrip_DupplicateD.Click

		Dim lGauche As Boolean

		Select Case sender.name
			Case ToolStrip_DupplicateG.Name : lGauche = True
			Case ToolStrip_DupplicateD.Name : lGauche = False
		End Select

		AfficherPanDup(lGauche)

	End Sub

	''' <summary>
	''' Proposes the nearest allowed position on the chosen side as the starting offset, shown
	''' in local units. A left-side offset is negative: an opening at 2000 whose left candidate
	''' is 1600 gives -400. DeltaDupLoc receives the same value, so it matches the text before
	''' any edit.
	''' </summary>
	Private Sub AfficherPanDup(ByVal lGauche As Boolean)

		etq_TitrePanDup.Text = "Duplicate opening n°" & CStr(SelectedCells(0) + 1)

		Dim DeltaX As Single = GetPremierePosDup(lGauche) - MyOuv(SelectedCells(0)).xPos

		txt_DeltaX.Text = PrepareStringInUnitLocal(DeltaX)
		Pan_Dupplique.Visible = True
		lDupEnCours = True
		DeltaDupLoc = DeltaX

		img_Dessin.Invalidate()

	End Sub

	'''<summary>Première position possible de duplication à gauche ou à droite de l'ouverture sélectionnée</summary>
	Private Function GetPremierePosDup(ByVal lGauche As Boolean) As Single

		Dim i As Integer
		Dim iOuv As Integer = SelectedCells(0)
		Dim lContinue As Boolean
		Dim xPremiere As Single

		If lGauche Then
			i = NbSegPosDup - 1
			If xPosDup(1, i) <= MyOuv(iOuv).xPos + 0.0001F Then
				lContinue = False
			Else
				lContinue = 0 < i
			End If
			Do While lContinue
				i -= 1
				If xPosDup(1, i) <= MyOuv(iOuv).xPos + 0.0001F Then
					lContinue = False
				Else
					lContinue = 0 < i
				End If
			Loop
			xPremiere = xPosDup(1, i)
		Else
			i = 0
			If xPosDup(0, 0) >= MyOuv(iOuv).xPos - 0.0001F Then
				lContinue = False
			Else
				lContinue = NbSegPosDup > i + 1
			End If
			Do While lContinue
				i += 1
				If xPosDup(0, i) >= MyOuv(iOuv).xPos - 0.0001F Then
					lContinue = False
				Else
					lContinue = NbSegPosDup > i + 1
				End If
			Loop
			xPremiere = xPosDup(0, i)
		End If

		Return xPremiere

	End Function

	Private Sub cmd_DupCancel_Click(sender As Object, e As System.EventArgs) Handles cmd_DupCancel.Click

		FermerPanDup()
		AnnuleParametreDup()
		img_Dessin.Invalidate()

	End Sub

	Private Sub cmd_DupOK_Click(sender As Object, e As System.EventArgs) Handles cmd_DupOK.Click

		Dim DeltaX As Single

		' If parsing fails, the panel stays open and ValideSaisiePanDup has already reported
		' the error.
		If ValideSaisiePanDup(DeltaX) Then
			DuppliquerOuv(SelectedCells(0), DeltaX)
			FermerPanDup()
			lDupEnCours = False
		End If

	End Sub

	''' <summary>
	''' iCellOriDup, iCellLastDup and DeltaDup are kept, and ToolStrip_RepeterDup_Click tests
	''' only iCellOriDup.
	''' </summary>
	Private Sub AnnuleParametreDup()
		lJustDup = False
		lDupEnCours = False
	End Sub

	Private Sub FermerPanDup()
		Pan_Dupplique.Visible = False
	End Sub

	''' <summary>
	''' Appends a copy of IndOuv shifted by DeltaX. It then records the origin, the latest copy
	''' and the actual spacing, so the repeat button can extend the series. The only caller
	''' passes SelectedCells(0), so iOri and IndOuv name the same opening.
	''' </summary>
	Private Sub DuppliquerOuv(ByVal IndOuv As Integer, ByVal DeltaX As Single)

		Dim iOri As Integer = SelectedCells(0)
		Dim NouvOuv As New Cls_Ouverture(1, 1, 1)

		NouvOuv.TransfertFrom(MyOuv(IndOuv))
		NouvOuv.xPos = MyOuv(IndOuv).xPos + DeltaX

		nbOuv += 1
		ReDim Preserve MyOuv(nbOuv)
		MyOuv(nbOuv - 1) = NouvOuv

		iCellLastDup = nbOuv - 1
		iCellOriDup = iOri
		DeltaDup = MyOuv(nbOuv - 1).xPos - MyOuv(iOri).xPos
		lJustDup = True

		ClasserOuvertures()
		InitialiseConflits()
		img_Dessin.Invalidate()
		MAJ_ZonesDupplication()
		MAJ_ToolbarSelectedOuv()

	End Sub

	''' <summary>
	''' DeltaX is written only on success, already converted to internal units. On failure
	''' NotifieErreurSaisie reports the problem on txt_DeltaX.
	''' </summary>
	Private Function ValideSaisiePanDup(ByRef DeltaX As Single) As Boolean

		Dim iRetour As Integer
		Dim lValide As Boolean = True
		Dim xDelta As Single

		iRetour = ValideSaisieTextBox(txt_DeltaX, False, 0, False, 0, xDelta)

		If iRetour <> 0 Then
			NotifieErreurSaisie(iRetour, txt_DeltaX, Err_PanHD, 0, 0)
			lValide = False
		End If

		If lValide Then DeltaX = xDelta * kUnitLongueur(indUnitLocal)

		Return lValide

	End Function

#End Region


#Region "Gestion des ouvertures"

	''' <summary>
	''' lBuild is raised while the fields are filled; handlers such as txt_Cotation_TextChanged
	''' return early while it is set. The eccentricity is shown relative to mid-height: with
	''' HauteurOri 600 and yPos 350, the field shows 50.
	''' </summary>
	Private Sub AfficheOuvertureSelection()

		lBuild = True

		etq_TitrePan.Text = RemplaceDollar(str_OuvModifie, CStr(SelectedCells(0) + 1))

		txt_xPos.Text = PrepareStringInUnitLocal(MyOuv(SelectedCells(0)).xPos)
		txt_Excentrement.Text = PrepareStringInUnitLocal(MyOuv(SelectedCells(0)).yPos - MyBeam.HauteurOri / 2)
		txt_HauteurDiametre.Text = PrepareStringInUnitLocal(MyOuv(SelectedCells(0)).Hauteur)
		txt_Largeur.Text = PrepareStringInUnitLocal(MyOuv(SelectedCells(0)).Largeur)

		Select Case MyOuv(SelectedCells(0)).Shape
			' Combo index 0 means circular and index 1 rectangular, the same mapping
			' PrepareOuvertureDefaut uses.
			Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE : cmb_Shape.SelectedIndex = 0
			Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE : cmb_Shape.SelectedIndex = 1
		End Select

		lBuild = False

	End Sub

	''' <summary>
	''' The defaults place the opening at mid-span and centred, with height half the beam height
	''' and width 1.5 times that. Example: PorteeH 6000 and HauteurOri 600 give x 3000,
	''' eccentricity 0, height 300 and width 450.
	''' </summary>
	Private Sub PrepareOuvertureDefaut()

		lBuild = True

		etq_TitrePan.Text = RemplaceDollar(str_OuvNew, CStr(nbOuv + 1))

		' With no openings yet, AllMyOuverturesRectangulaires returns True, so the first new
		' opening defaults to rectangular.
		If AllMyOuverturesRectangulaires() Then
			cmb_Shape.SelectedIndex = 1
		Else
			cmb_Shape.SelectedIndex = 0
		End If

		MAJ_PanOuvertureShape()

		Dim xDefaut, ExcDefaut, HtDefaut, LgDefaut As Double

		xDefaut = MyBeam.PorteeH / 2
		ExcDefaut = 0
		HtDefaut = MyBeam.HauteurOri / 2
		LgDefaut = HtDefaut * 1.5

		txt_xPos.Text = PrepareStringInUnitLocal(xDefaut)
		txt_Excentrement.Text = PrepareStringInUnitLocal(ExcDefaut)
		txt_HauteurDiametre.Text = PrepareStringInUnitLocal(HtDefaut)
		txt_Largeur.Text = PrepareStringInUnitLocal(LgDefaut)

		lBuild = False

	End Sub

	Private Function AllMyOuverturesRectangulaires() As Boolean

		Dim i As Integer
		Dim lRectangulaires As Boolean = True

		i = -1
		' The loop stops at the first circular opening. An empty list keeps the initial True.
		Do While lRectangulaires And i < nbOuv - 1
			i += 1
			If MyOuv(i).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE Then lRectangulaires = False
		Loop

		Return lRectangulaires

	End Function

	'''<summary>Recense les ouvertures en conflit (montants trop étroits ou entraxes trop faibles)</summary>
	Private Sub InitialiseConflits()

		ConflictCells.Clear()

		If nbOuv = 0 Then Exit Sub

		Dim Entraxe As Double
		' Example: xPos 500 and Largeur 600 leave a web of 200, which is flagged if the
		' minimum exceeds 200.00001.
		Dim LgMontant As Double = MyOuv(0).xPos - MyOuv(0).Largeur / 2

		If LgMontant < LargeurMinMontantExtLoc(0) - 0.00001 Then AjouteUnConflit(0)

		LgMontant = MyBeam.PorteeH - (MyOuv(nbOuv - 1).xPos + MyOuv(nbOuv - 1).Largeur / 2)
		If LgMontant < LargeurMinMontantExtLoc(nbOuv - 1) - 0.00001 Then AjouteUnConflit(nbOuv - 1)

		Dim i As Integer
		For i = 0 To nbOuv - 2
			Entraxe = MyOuv(i + 1).xPos - MyOuv(i).xPos
			If Entraxe < EntraxeMinInterOuv(i, i + 1) - 0.00001 Then
				AjouteUnConflit(i)
				AjouteUnConflit(i + 1)
			End If
		Next i

	End Sub

	Private Sub AjouteUnConflit(ByVal Indice As Integer)
		' An opening can fail several tests, but it is listed only once.
		If Not ConflictCells.Contains(Indice) Then ConflictCells.Add(Indice)
	End Sub

	''' <summary>
	''' Gathers every opening except Indice and asks
	''' ChercheToutesPositionsPossiblesOuverturesLWO for that opening's allowed segments,
	''' written to NbSegPosOuv and xPosOuv. IndiceSeg records which opening those segments
	''' belong to. With a single opening, AutresOuv stays Nothing and nbAutres stays 0.
	''' </summary>
	Private Sub PositionsMaxiOuverture(ByVal Indice As Integer)

		Dim nbAutres As Integer = 0
		Dim AutresOuv() As Cls_Ouverture = Nothing
		Dim i As Integer

		For i = 0 To nbOuv - 1
			If i <> Indice Then
				nbAutres += 1
				If nbAutres = 1 Then
					ReDim AutresOuv(nbAutres - 1)
				Else
					ReDim Preserve AutresOuv(nbAutres - 1)
				End If
				AutresOuv(nbAutres - 1) = MyOuv(i)
			End If
		Next i

		ChercheToutesPositionsPossiblesOuverturesLWO(MyBeam, AutresOuv, nbAutres, MyOuv(Indice), NbSegPosOuv, xPosOuv)

		IndiceSeg = Indice

	End Sub

	''' <summary>
	''' Unlike PositionsMaxiOuverture, this includes every opening, Indice itself among them, so
	''' the copy's segments take the original into account too. lPosDupG is set when the first
	''' segment starts left of the opening, and lPosDupD when the last segment starts right of
	''' it.
	''' </summary>
	Private Sub PositionsMaxiDupplique(ByVal Indice As Integer)

		Dim nbAutres As Integer = 0
		Dim AutresOuv() As Cls_Ouverture = Nothing
		Dim i As Integer

		For i = 0 To nbOuv - 1
			nbAutres += 1
			If nbAutres = 1 Then
				ReDim AutresOuv(nbAutres - 1)
			Else
				ReDim Preserve AutresOuv(nbAutres - 1)
			End If
			AutresOuv(nbAutres - 1) = MyOuv(i)
		Next i

		ChercheToutesPositionsPossiblesOuverturesLWO(MyBeam, AutresOuv, nbAutres, MyOuv(Indice), NbSegPosDup, xPosDup)

		lPosDupG = False
		lPosDupD = False

		If NbSegPosDup > 0 Then
			lPosDupG = xPosDup(0, 0) < MyOuv(Indice).xPos
			lPosDupD = xPosDup(0, NbSegPosDup - 1) > MyOuv(Indice).xPos
		End If

	End Sub

	''' <summary>
	''' Returns a permutation of indices ordered by XAffichageOuverture and leaves MyOuv
	''' untouched. Example: display positions {300, 100, 200} give {1, 2, 0}. With nbOuv = 0 the
	''' result is an empty array.
	''' </summary>
	Private Sub TriPosOuverture(ByRef tabPos() As Integer)

		ReDim tabPos(nbOuv - 1)

		Dim i, j, iTemp As Integer

		For i = 0 To nbOuv - 1
			tabPos(i) = i
		Next i

		For i = 0 To nbOuv - 2
			For j = i + 1 To nbOuv - 1
				If XAffichageOuverture(tabPos(i)) > XAffichageOuverture(tabPos(j)) Then
					iTemp = tabPos(i)
					tabPos(i) = tabPos(j)
					tabPos(j) = iTemp
				End If
			Next j
		Next i

	End Sub

	Public Function LargeurMinMontantExtLoc(ByVal Indice As Integer) As Double
		Return LargeurMinMontantExt(MyOuv(Indice).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE, MyOuv(Indice).Largeur, MyOuv(Indice).Hauteur)
	End Function

	Private Function EntraxeMinInterOuv(ByVal Ind1 As Integer, ByVal Ind2 As Integer) As Double

		Dim lTypeSpecifique As Boolean = MyBeam.Type = 9

		' lTypeSpecifique comes from the MyBeam.Type test, and half of HauteurOri is passed
		' along with both openings.
		Return EntraxeMontantIntermediaireMin(MyOuv(Ind1), MyOuv(Ind2), MyBeam.HauteurOri / 2, lTypeSpecifique)

	End Function

	Private Function HauteurMaxInterOuv(ByVal Ind1 As Integer, ByVal Ind2 As Integer) As Double

		' The extent runs from the higher top to the lower bottom. Example: yPos 300 with
		' height 200, and yPos 350 with height 100, give 400 - 200 = 200.
		Dim yMax As Double = Math.Max(MyOuv(Ind1).yPos + MyOuv(Ind1).Hauteur / 2, MyOuv(Ind2).yPos + MyOuv(Ind2).Hauteur / 2)
		Dim yMin As Double = Math.Min(MyOuv(Ind1).yPos - MyOuv(Ind1).Hauteur / 2, MyOuv(Ind2).yPos - MyOuv(Ind2).Hauteur / 2)

		Return yMax - yMin

	End Function

#End Region


#Region "Gestion des saisies"

	Private Sub txt_Cotation_TextChanged(sender As Object, e As System.EventArgs) Handles txt_Cotation.TextChanged

		If lBuild Then Exit Sub

		iSaisie = 0
		' ValSaisieMin and ValSaisieMax are in internal units, so they are divided into local
		' units before the bounds check. iSaisie keeps the result for the Enter key; with
		' Option Strict Off, any nonzero code counts as an error here.
		iSaisie = ValideSaisieTextBox(txt_Cotation, True, ValSaisieMin / kUnitLongueur(indUnitLocal), True, ValSaisieMax / kUnitLongueur(indUnitLocal), xSaisie)
		If iSaisie Then
			txt_Cotation.ForeColor = Color.Red
		Else
			txt_Cotation.ForeColor = Color.Black
			err_Cotation.SetError(txt_Cotation, "")
		End If

	End Sub

	'-1- Aquisition de la saisie
	Private Sub txt_Cotation_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_Cotation.KeyPress

		' Enter commits through GestionSaisieCotation(False). Escape hides the box without
		' changing any opening.
		Select Case e.KeyChar
			Case Chr(Keys.Return)
				'Valide la saisie
				GestionSaisieCotation(False)

			Case Chr(Keys.Escape)
				lEdit = False
				txt_Cotation.Visible = False
				etq_Information.Visible = False
		End Select

	End Sub

	'-2- Gestion de la saisie
	Private Sub GestionSaisieCotation(ByVal lFermetureImposee As Boolean)


		' Acts on the iSaisie left by the last TextChanged rather than parsing again. With
		' lFermetureImposee the box closes whatever the result and no message is set.
		' Otherwise an error keeps the box open and shows the reason, while a correct value is
		' applied and conflicts are recomputed.
		Select Case iSaisie
			Case Enu_ValidationValeur.Succes
				TransfertSaisieCotation(xSaisie, iZoneCoteEnSaisie)
				InitialiseConflits()
				img_Dessin.Invalidate()


			Case Enu_ValidationValeur.ErrValNum
				If lFermetureImposee = False Then err_Cotation.SetError(txt_Cotation, BlocMessage("ERRVALNUM"))

			Case Enu_ValidationValeur.ErrVal_HLim0, Enu_ValidationValeur.ErrVal_HLim1
				If lFermetureImposee = False Then
					Dim strErr As String
					strErr = BlocMessage("ERRVALHLIM") & " : " & PrepareStringInUnitLocal(ValSaisieMin) & " < x < " & PrepareStringInUnitLocal(ValSaisieMax)


					err_Cotation.SetError(txt_Cotation, strErr)
				End If

			Case Enu_ValidationValeur.ErrValeur
				If lFermetureImposee = False Then err_Cotation.SetError(txt_Cotation, BlocMessage("ERRVALEUR"))

		End Select

		If lFermetureImposee Or iSaisie = Enu_ValidationValeur.Succes Then
			txt_Cotation.Visible = False
			etq_Information.Visible = False
			lEdit = False
		End If

	End Sub

	''' <summary>
	''' Converts the value back to internal units. A right-hand position is measured from the
	''' right end: with PorteeH 6000 and a factor of 1, 1500 gives xPos 4500. The eccentricity
	''' gets half of SectionSup.Ht added to give yPos.
	''' </summary>
	Private Sub TransfertSaisieCotation(ByVal Valeur As Double, iZoneEnSaisie As Integer)

		With ZoneCotes(iZoneEnSaisie)

			Select Case .Info
				Case enu_InfoCote.OuvPositionAGauche
					MyOuv(.Indice).xPos = Valeur * kUnitLongueur(indUnitLocal)

				Case enu_InfoCote.OuvPositionADroite
					MyOuv(.Indice).xPos = MyBeam.PorteeH - Valeur * kUnitLongueur(indUnitLocal)

				Case enu_InfoCote.OuvHauteur
					MyOuv(.Indice).Hauteur = Valeur * kUnitLongueur(indUnitLocal)

				Case enu_InfoCote.OuvDiametre
					MyOuv(.Indice).Diametre = Valeur * kUnitLongueur(indUnitLocal)

				Case enu_InfoCote.OuvLargeur
					MyOuv(.Indice).Largeur = Valeur * kUnitLongueur(indUnitLocal)

				Case enu_InfoCote.OuvExcentricite
					MyOuv(.Indice).yPos = Valeur * kUnitLongueur(indUnitLocal) + MyBeam.SectionSup.Ht / 2

			End Select


		End With

		' After the edit, IndiceSeg no longer names any opening.
		IndiceSeg = -1

	End Sub

	Private Sub GererAffichageZoneSaisie()

		' An empty zone does nothing. A shape zone toggles the shape at once without a text
		' box. Every other zone opens the box and shows its limits.
		Select Case ZoneCotes(iZoneCoteEnSaisie).Info
			Case enu_InfoCote.Vide

			Case enu_InfoCote.OuvShape
				Select Case MyOuv(ZoneCotes(iZoneCoteEnSaisie).Indice).Shape
					Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
						MyOuv(ZoneCotes(iZoneCoteEnSaisie).Indice).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
					Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
						MyOuv(ZoneCotes(iZoneCoteEnSaisie).Indice).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
				End Select
				img_Dessin.Invalidate()

			Case Else
				AfficheTexteCotation(iZoneCoteEnSaisie)
				AfficheInformationCotation(iZoneCoteEnSaisie)
		End Select

	End Sub

	''' <summary>
	''' Each kind of zone fills ValSaisieMin and ValSaisieMax through its envelope routine, and
	''' these are the bounds txt_Cotation_TextChanged enforces. The position envelope takes True
	''' for a left-hand dimension and False for a right-hand one.
	''' </summary>
	Private Sub AfficheInformationCotation(ByVal iZoneEnSaisie As Integer)

		Dim iOuv As Integer = ZoneCotes(iZoneEnSaisie).Indice

		Select Case ZoneCotes(iZoneEnSaisie).Info
			Case enu_InfoCote.OuvDiametre
				EnveloppesDiametre(iOuv, ValSaisieMin, ValSaisieMax)
				AfficheInfoMinMaxSaisie(RemplaceDollar(str_OuvDiametre, CStr(iOuv + 1)), ValSaisieMin, ValSaisieMax)

			Case enu_InfoCote.OuvHauteur
				EnveloppesHauteur(iOuv, ValSaisieMin, ValSaisieMax)
				AfficheInfoMinMaxSaisie(RemplaceDollar(str_OuvHauteur, CStr(iOuv + 1)), ValSaisieMin, ValSaisieMax)

			Case enu_InfoCote.OuvLargeur
				EnveloppesLargeur(iOuv, ValSaisieMin, ValSaisieMax)
				AfficheInfoMinMaxSaisie(RemplaceDollar(str_OuvLargeur, CStr(iOuv + 1)), ValSaisieMin, ValSaisieMax)

			Case enu_InfoCote.OuvPositionADroite
				EnveloppePosition(iOuv, False, ValSaisieMin, ValSaisieMax)
				AfficheInfoMinMaxSaisie(RemplaceDollar(str_OuvPosition, CStr(iOuv + 1)), ValSaisieMin, ValSaisieMax)

			Case enu_InfoCote.OuvPositionAGauche
				EnveloppePosition(iOuv, True, ValSaisieMin, ValSaisieMax)
				AfficheInfoMinMaxSaisie(RemplaceDollar(str_OuvPosition, CStr(iOuv + 1)), ValSaisieMin, ValSaisieMax)

			Case enu_InfoCote.OuvExcentricite
				EnveloppeExcentrement(iOuv, ValSaisieMin, ValSaisieMax)
				AfficheInfoMinMaxSaisie(RemplaceDollar(str_OuvPosition, CStr(iOuv + 1)), ValSaisieMin, ValSaisieMax)

		End Select

	End Sub

	Private Sub AfficheTexteCotation(ByVal iZoneEnSaisie As Integer)

		' lBuild stops the Text assignment from triggering validation. lEdit stays set until
		' Escape or a closing commit clears it.
		lBuild = True
		lEdit = True

		PositionneTexteCotation()

		txt_Cotation.Text = ZoneCotes(iZoneEnSaisie).Valeur
		xSaisie = CDbl(ZoneCotes(iZoneCoteEnSaisie).Valeur)

		txt_Cotation.Visible = True
		txt_Cotation.Focus()

		lBuild = False

	End Sub

#End Region

End Class
