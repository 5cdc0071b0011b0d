Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Module Mod_NoteDeCalcul

	'Variables propres à la génération de toutes les notes


#Region "Ouvertures Aciers LWO"
	''' <summary>
	''' Prints the detailed ULS section for one verification set. iVerif 0 uses the ELU combination
	''' coefficients, is composite when the beam type is Mixte, uses typeM 0 and typeV 2, and prints
	''' the symbol "U". iVerif 1 is steel only, uses typeM 3 and typeV 4, and prints "u". The
	''' sections come in a fixed order: hypotheses, connectors (composite only), opening checks, web
	''' posts, gross section, then lateral buckling. Each check reads its opening index and
	''' governing combination from its own result record.
	''' </summary>
	Private Sub AAC_EditionDetailleeELU_LWO(ByVal MyBeam As Cls_Beam, ByVal iVerif As Integer)

		Dim typeM As Integer, typeV As Integer 'Calcul ELU
		Dim CoefComb() As List(Of Double)
		' CoefComb is filled through ByRef before any detail routine runs, because every one of
		' them takes it as input.
		InitialiseCoefCombForEditDetail(MyBeam, iVerif, CoefComb)

		Dim lMixte As Boolean, symbolU As String
		Select Case iVerif
			Case 0 'IPE
				lMixte = (MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte)
				typeM = 0
				typeV = 2
				symbolU = "U"

			Case 1 'IPEetFyundIPE200
				lMixte = False
				typeM = 3
				typeV = 4
				symbolU = "u"

		End Select

		'Calcul la place pour la section Synthèse ELU. 
		If (nbLignes / 56) > 0.6F Then
			' The section starts on a new page once more than 60% of 56 lines are used. For
			' example, nbLignes 34 gives 0.607 and breaks the page, while 33 gives 0.589 and only
			' skips a line.
			SautePage()
		Else
			SauteLigne()
		End If
		'textes et courbes
		AddTitre(2, BlocELU.Item("DETAILCHECK"))
		' The hypotheses come first, so the composite flag also decides which assumptions are
		' listed before any check.
		EditionDetailHypothesesLWO(MyBeam, lMixte)

		' Connector resistance and degree of connection are only relevant when the slab acts
		' compositely, so steel beams skip them.
		If lMixte Then
			'Détail des Ratio Connecteurs et Dégrés de connexion
			EditionDetailResistanceConnecteurs(MyBeam)
			EditionDetailDegreeConnexion(MyBeam, False, True)
		End If

		Dim iRef As Integer, iComb As Integer

		'Résistance des ouvertures---------------------------------------------------------------
		'Moment :
		iRef = MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalM.Indice.iReference : iComb = MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalM.Indice.iCombinaison
		' An iComb of -1 means no governing combination was stored for this check, so its whole
		' subsection is left out of the report.
		If iComb > -1 Then
			If lMixte Then
				' typeM and typeV arrive in the callee's iCasDeb and iCasFin parameters. The
				' composite variant adds the slab force to the chord equilibrium.
				EditionDetailOuvertureGammaMOuvLWO_Mixte(MyBeam, CoefComb, typeM, typeV, iRef, iComb, symbolU, InfoACB.lExpert)
			Else
				EditionDetailOuvertureGammaMOuvLWO(MyBeam, CoefComb, typeM, typeV, iRef, iComb, symbolU, InfoACB.lExpert)
			End If
		End If

		'Effort Tranchant Global
		iRef = MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.Indice.iReference : iComb = MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.Indice.iCombinaison
		If iComb > -1 Then
			EditionDetailOuvertureGammaVOuvLWO(MyBeam, lMixte, CoefComb, typeM, typeV, iRef, iComb, symbolU, InfoACB.lExpert)
		End If

		'Moment compression/flambement col
		iRef = MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingOP.Indice.iReference : iComb = MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingOP.Indice.iCombinaison
		If iComb > -1 Then
			' The chord buckling detail always receives False for the composite flag, even on
			' composite beams.
			EditionDetailOuvertureGammaNBucklingChordLWO(MyBeam, False, CoefComb, typeM, typeV, iRef, iComb, symbolU, InfoACB.lExpert)
		End If

		'Vierendeel
		iRef = MyBeam.VerificationsLWO(iVerif).ELU_OuvVierendeel.Indice.iReference : iComb = MyBeam.VerificationsLWO(iVerif).ELU_OuvVierendeel.Indice.iCombinaison
		If iComb > -1 Then
			' The Vierendeel detail receives lMixte plus a fixed 0 as its third argument.
			EditionDetailOuvertureGammaVierendeelLWO(MyBeam, lMixte, 0, CoefComb, typeM, typeV, iRef, iComb, symbolU, InfoACB.lExpert)
		End If

		'Interaction voilement ame
		iRef = MyBeam.VerificationsLWO(iVerif).ELU_OuvFlambWeb.Indice.iReference : iComb = MyBeam.VerificationsLWO(iVerif).ELU_OuvFlambWeb.Indice.iCombinaison
		If iComb > -1 Then
			EditionDetailOuvertureVoilementAmeLWO(MyBeam, False, 0, CoefComb, typeM, typeV, iRef, iComb, symbolU, InfoACB.lExpert)
		End If

		'Résistance des montants-------------------------------------------------------------------------
		'Effort Axial Local Montant Supérieur
		iRef = MyBeam.VerificationsLWO(iVerif).ELU_MontantMLocal.Indice.iReference : iComb = MyBeam.VerificationsLWO(iVerif).ELU_MontantMLocal.Indice.iCombinaison
		If iComb > -1 Then
			' The last argument selects the web post being printed: 0 for the upper one here, 1
			' for the Vierendeel one and 2 for the lower one. Each uses the indices from its own
			' record, read just above.
			EditionDetailMontantLW0(MyBeam, lMixte, CoefComb, typeM, typeV, iRef, iComb, symbolU, InfoACB.lExpert, 0)
		End If

		'Effort Axial Local Montant Montant VIERENDEEL
		iRef = MyBeam.VerificationsLWO(iVerif).ELU_MontantVLocal.Indice.iReference : iComb = MyBeam.VerificationsLWO(iVerif).ELU_MontantVLocal.Indice.iCombinaison
		If iComb > -1 Then
			EditionDetailMontantLW0(MyBeam, lMixte, CoefComb, typeM, typeV, iRef, iComb, symbolU, InfoACB.lExpert, 1)
		End If

		'Effort Axial Local Montant Inférieur
		iRef = MyBeam.VerificationsLWO(iVerif).ELU_MontantBLocal.Indice.iReference : iComb = MyBeam.VerificationsLWO(iVerif).ELU_MontantBLocal.Indice.iCombinaison
		If iComb > -1 Then
			EditionDetailMontantLW0(MyBeam, lMixte, CoefComb, typeM, typeV, iRef, iComb, symbolU, InfoACB.lExpert, 2)
		End If

		'Résistance des brutes-------------------------------------------------------------------
		'Moment :
		iRef = MyBeam.VerificationsLWO(iVerif).ELU_BrutM.Indice.iReference : iComb = MyBeam.VerificationsLWO(iVerif).ELU_BrutM.Indice.iCombinaison
		If iComb > -1 Then
			If lMixte Then
				EditionDetailBruteLWOMixte_GammaM(MyBeam, CoefComb, typeM, typeV, iRef, iComb, symbolU, InfoACB.lExpert)
			Else
				EditionDetailBruteLW0_GammaM(MyBeam, CoefComb, typeM, typeV, iRef, iComb, symbolU, InfoACB.lExpert)
			End If
		End If

		'Effort tranchant
		iRef = MyBeam.VerificationsLWO(iVerif).ELU_BrutV.Indice.iReference : iComb = MyBeam.VerificationsLWO(iVerif).ELU_BrutV.Indice.iCombinaison
		If iComb > -1 Then
			' Shear is always printed with the composite flag False.
			EditionDetailBruteLW0_GammaV(MyBeam, False, CoefComb, typeM, typeV, iRef, iComb, symbolU, InfoACB.lExpert)
		End If

		'Moment total - tranchant global
		iRef = MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.Indice.iReference : iComb = MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.Indice.iCombinaison
		' The combined moment–shear detail is printed only when its ratio differs from the
		' pure-moment ratio by more than 1e-4. For example, 0.8500 against 0.8502 prints it; equal
		' ratios skip it. Its indices are those read from the ELU_BrutMV record on the line above.
		Dim lround As Boolean = (Abs(MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.RatioMax - MyBeam.VerificationsLWO(iVerif).ELU_BrutM.RatioMax) > 0.0001)
		If iComb > -1 And lround Then
			EditionDetailBruteLW0_GammaMV(MyBeam, False, CoefComb, typeM, typeV, iRef, iComb, symbolU, InfoACB.lExpert)
		End If

		'Effort tranchant online
		iRef = MyBeam.VerificationsLWO(iVerif).ELU_BrutV.Indice.iReference : iComb = MyBeam.VerificationsLWO(iVerif).ELU_BrutV.Indice.iCombinaison
		If iComb > -1 Then
			' Shear buckling also uses the indices of the ELU_BrutV record.
			EditionDetailBruteLWO_ShearBuckling(MyBeam, False, CoefComb, typeM, typeV, iRef, iComb, symbolU, InfoACB.lExpert)
		End If

		iRef = MyBeam.VerificationsLWO(iVerif).ELU_Deversement.Indice.iReference : iComb = MyBeam.VerificationsLWO(iVerif).ELU_Deversement.Indice.iCombinaison
		' Lateral-torsional buckling is printed only for steel beams without continuous lateral
		' restraint. Composite beams never get this subsection.
		If iComb > -1 And Not MyBeam.MaintienLateral.lContinu And Not lMixte Then
			EditionDetailDeversementLW0(MyBeam, CoefComb, typeM, typeV, iRef, iComb, symbolU, InfoACB.lExpert)
		End If
		'------------------------------------------------------------------------------------------

	End Sub

	''' <summary>
	''' Copies the beam's combination coefficients element by element into new lists owned by the
	''' report. iVerif 0 gives six lists taken from CoefCombELU. iVerif 1 gives two lists taken from
	''' CoefCombELCU. Any other value leaves CoefComb as the caller passed it.
	''' </summary>
	Private Sub InitialiseCoefCombForEditDetail(ByVal MyBeam As Cls_Beam, ByVal iVerif As Integer, ByRef CoefComb() As List(Of Double))

		Select Case iVerif
			Case 0 'Pour le calcul des IPE
				' ReDim with upper bound 5 gives elements 0 to 5, matching the six CoefCombELU
				' entries read in the loop.
				ReDim CoefComb(5)
				For i = 0 To 5
					CoefComb(i) = New List(Of Double)
					' j runs from 1 and reads index j-1, so a source list with Count 0 leaves an
					' empty list rather than failing.
					For j = 1 To MyBeam.CoefCombELU(i).Count
						CoefComb(i).Add(MyBeam.CoefCombELU(i)(j - 1))
					Next
				Next
			Case 1
				ReDim CoefComb(1)
				For i = 0 To 1
					CoefComb(i) = New List(Of Double)
					For j = 1 To MyBeam.CoefCombELCU(i).Count
						CoefComb(i).Add(MyBeam.CoefCombELCU(i)(j - 1))
					Next
				Next
		End Select

	End Sub

	''' <summary>
	''' Prints the composite opening moment check. Loads are printed and returned by
	''' EditionDetailleeOuvertureSollicitations. The slab compressive force is then limited by
	''' concrete crushing and by the connection resistance. The moment is split into a bottom-tee
	''' force and a top-tee force, each divided by its tee's resistance, and the larger ratio is
	''' reported.
	''' </summary>
	Private Sub EditionDetailOuvertureGammaMOuvLWO_Mixte(ByVal MyBeam As Cls_Beam, ByVal CoefComb() As List(Of Double), ByVal iCasDeb As Integer, ByVal iCasFin As Integer, ByVal iOuv As Integer, ByVal iComb As Integer, ByVal symbolU As String, ByVal lExpert As Boolean)

		Dim bEff As Double

		' Built from the beam's steel grade; used only to get the stiffener yield strength from
		' its thickness.
		Dim MyAcier As New Cls_Acier(MyBeam.RingNuance)

		'1) Ouverture GammaM
		AddTitre(3, BlocELU.Item("DETOPENLWO") & " " & CStr(iOuv + 1) & " - " & BlocELU.Item("DETGAMMAMLWO"), 4)

		Dim gammamo As Double, gammavo As Double, gammavo2 As Double, gammaco As Double, fyo As Double
		Dim rctot0 As Double, Fcj As Double, Section As Integer, hdalle As Double, eff As Double, ExcentriciteConn As Double
		Dim MxouvInf As Double, MxouvSup As Double, chord0 As Double
		Dim TeRaidie As Boolean

		gammamo = MyBeam.Gamma.GammaM0 : gammavo = MyBeam.Gamma.GammaV : gammavo2 = MyBeam.Gamma.GammaV2 : gammaco = MyBeam.Gamma.GammaC
		fyo = MyBeam.SectionSup.LimiteFy(MyBeam.lNewBase) : Fcj = MyBeam.Dalle.Beton.ResistanceCompression
		Section = MyBeam.SecOuv(iOuv)
		' The abscissa of the opening's section drives both the effective slab width and the
		' connection resistance at the opening.
		chord0 = MyBeam.xSec(Section)
		rctot0 = MyBeam.Dalle.EpaisseurResistante() : bEff = LargeurParticipanteMixte(chord0, MyBeam.PorteeH, MyBeam)
		hdalle = MyBeam.Dalle.Epaisseur : TeRaidie = True

		'Détail des sollicitations
		EditeDetailOuvertureLWO(MyBeam, iOuv, True, False)
		Dim MxUout As Double, MxUone As Double
		EditionDetailleeOuvertureSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iOuv, iComb, symbolU, MxUout, MxUone, ExcentriciteConn, MxouvInf, MxouvSup)

		Dim hinf As Double, hsup As Double
		' Chord depths are measured from the opening centre: hsup is the total height minus the
		' centre position minus half the opening height. For example, height 600, yPos 300 and
		' opening 300 give hsup 150 and hinf 150.
		hsup = (MyBeam.HauteurOri - MyBeam.Ouvertures(iOuv).yPos - MyBeam.Ouvertures(iOuv).Hauteur / 2)
		hinf = (MyBeam.Ouvertures(iOuv).yPos - MyBeam.Ouvertures(iOuv).Hauteur / 2)

		'Caractéristiques ouverture
		AddLigneNDC(DTAB01 & BlocELU("LWOHCHORD") & DTAB02 & "h\-m,top\" + egal + DTABE1 & GetStringInUnit(hsup, Enu_TypeVariable.DimensionNDC, 4, 3, True) & DTAB03 & _
					 "h\-m,bot\" + egal + DTABE2 & GetStringInUnit(hinf, Enu_TypeVariable.DimensionNDC, 4, 3, True))

		'Raidissage de l'ouverture
		Dim MyOUverture As Cls_Ouverture = MyBeam.Ouvertures(iOuv)
		Dim fyr As Double = MyAcier.LimiteFy(Cls_Acier.Enu_NormeAcier.EN1993_1_1, MyOUverture.Raidisseur.tSl)
		Dim bRaid As Boolean
		' bRaid is returned by this call. eff is set only when bRaid is True, otherwise it stays 0
		' for the tee property calls.
		EditeDetailLWOIsOuvertureRaidieGlobal(MyOUverture.RaidissageLongi, MyOUverture.Raidisseur, fyr, MyOUverture.LargeurEffective, bRaid)
		' Only the local reference is cleared; later code reads MyBeam.Ouvertures(iOuv) directly.
		MyOUverture = Nothing
		If bRaid Then
			' Half the opening height times the web thickness; for example, 300 and 10 give 1500.
			eff = 0.5 * MyBeam.Ouvertures(iOuv).Hauteur * MyBeam.SectionSup.Tw
		End If

		Dim psiw As Double
		psiw = CoefficientkCellLWOMixte(MyBeam, iOuv)

		Dim NRF0 As Double, NRW0 As Double, NRs0 As Double, Htp0 As Double
		Dim NRcmax As Double, NRc As Double

		' Concrete crushing limit equals width times resistant thickness times 0.85 Fcj times 1e6,
		' divided by γc. For example, 2 × 0.1 × 0.85 × 30 × 1e6 / 1.5 gives 3.4e6.
		NRcmax = bEff * rctot0 * 0.85 * Fcj * 1000000.0R / gammaco
		NRF0 = ResistanceConnexionMixte(chord0, MyBeam.PorteeH, MyBeam.Dalle, gammavo, gammavo2, False, True)
		NRW0 = ResistanceConnexionMixte(chord0, MyBeam.PorteeH, MyBeam.Dalle, gammavo, gammavo2, False, False)
		' The connection force is psiw times the smaller of the two connection resistances, which
		' differ only by the last flag.
		NRc = psiw * Min(NRF0, NRW0)

		'Comparaison NRc / NRcmax
		NRs0 = (Min(NRcmax, NRc))
		'detail ratio connecteur
		If bEff = 0 Then
			' With zero effective width NRcmax is zero, so the ratio below would divide by zero;
			' the compressed depth is set to 0 instead.
			Htp0 = 0
		Else
			' The compressed slab depth is proportional to the used fraction of crushing capacity,
			' capped at the full resistant thickness. For example, 1.7e6 / 3.4e6 × 0.1 gives 0.05.
			Htp0 = Min(1, (NRc / NRcmax)) * rctot0
		End If

		'Epaisseur de dalle hors zone comprimée
		Dim TconcCompr0 As Double = MyBeam.Dalle.Epaisseur - Htp0

		'Détail NRs
		AddLigneNDC(DTAB01 & BlocELU("LWOLSLAB") & DTAB02 & "L\-slab\" + egal + DTABE1 & GetStringInUnit(bEff, Enu_TypeVariable.DimensionNDC, 4, 3, True))
		AddLigneNDC(DTAB01 & BlocELU("LWOTSLAB") & DTAB02 & "t\-slab\" + egal + DTABE1 & GetStringInUnit(rctot0, Enu_TypeVariable.DimensionNDC, 4, 3, True) & DTAB03 & "t\-p,slab\" + egal + DTABE2 & GetStringInUnit(Htp0, Enu_TypeVariable.DimensionNDC, 4, 3, True))
		AddLigneNDC(DTAB01 & BlocELU("LWOCRCONNEX") & DTAB03 & "R\-connex\" + egal + DTABE1 & GetStringInUnit(NRc, Enu_TypeVariable.Force, 4, 3, True))

		'Psi w
		AddLigneNDC(DTAB03 & "k\-cell\" + egal + DTABE1 & GetStringInUnit(psiw, Enu_TypeVariable.SansDimension, 4, 3, True))
		' The governing slab force NRs0, the smaller of crushing and connection capacity, is
		' printed as N c,Ed.
		AddLigneNDC(DTAB01 & BlocELU("LWORSLAB") & DTAB02 & "N\-c,Ed\" + egal + DTABE1 & GetStringInUnit(NRs0, Enu_TypeVariable.Force, 4, 3, True))

		'Calcul des propriétés de la section Te
		Dim SectionTe0 As Double, SectionTeHorsRaid0 As Double, ZGTp0 As Double
		' Index 0 holds the tee built on hinf and index 1 the tee built on hsup. Ittplg is
		' overwritten by the second call.
		Dim SectionTe1 As Double, SectionTeHorsRaid1 As Double, ZGTp1 As Double
		Dim Ittplg As Double

		'Té inférieur
		ProprietesElastiqueTeRaidiLWO(MyBeam.SectionSup, hinf, MyBeam.SectionSup.Bf, bRaid, bRaid, MyBeam.Ouvertures(iOuv).Raidisseur, TeRaidie, eff, _
									SectionTe0, SectionTeHorsRaid0, Ittplg, ZGTp0)
		'Té supérieur
		ProprietesElastiqueTeRaidiLWO(MyBeam.SectionSup, hsup, MyBeam.SectionSup.Bf, bRaid, bRaid, MyBeam.Ouvertures(iOuv).Raidisseur, TeRaidie, eff, _
									SectionTe1, SectionTeHorsRaid1, Ittplg, ZGTp1)

		'Calcul
		Dim NTotUpp As Double, NTotLow As Double, NTOTG As Double, NTOTPp As Double

		' Bottom-tee force from moment over the lever arm between the middle of the compressed
		' slab depth and the bottom tee centroid, taking Ht + hdalle - Htp0/2 - ZGTp0 as that
		' lever arm.
		NTotUpp = MxUout / (MyBeam.SectionSup.Ht + hdalle - Htp0 / 2 - ZGTp0)
		' Alternative: the moment left after the slab force acts about the top tee centroid,
		' divided by the distance between the two tee centroids.
		NTotLow = (MxUout - NRs0 * (hdalle - Htp0 / 2 + ZGTp1)) / (MyBeam.SectionSup.Ht - ZGTp1 - ZGTp0)
		' The larger of the two estimates governs the chord forces.
		NTOTG = Max(NTotUpp, NTotLow)

		If NTOTG <= NRs0 Then
			' The slab carries up to NRs0; only the excess goes to the top steel tee. For example,
			' 2.0e6 against 1.7e6 leaves 0.3e6.
			NTOTPp = 0.0
		Else
			NTOTPp = NTOTG - NRs0
		End If

		'affichage
		AddLigneNDC(DTAB01 & BlocELU("LWOCFORCE") & DTAB02 & "N\-b,Ed\" + egal + DTABE1 & GetStringInUnit(NTOTG, Enu_TypeVariable.Force, 4, 3, True) & DTAB03 & "N\-t,Ed\" + egal + DTABE1 & GetStringInUnit(NTOTPp, Enu_TypeVariable.Force, 4, 3, True))

		'Rd sur les tonons
		Dim NbRd0 As Double, NtRd0 As Double
		' The tee resistance adds the non-stiffener area at fyo and the stiffener area at fyr,
		' times 1e6, divided by γM0. The suffix 0 comes from the hinf tee, despite the name.
		NbRd0 = (SectionTeHorsRaid0 * fyo + (SectionTe0 - SectionTeHorsRaid0) * fyr) * 1000000.0R / gammamo
		NtRd0 = (SectionTeHorsRaid1 * fyo + (SectionTe1 - SectionTeHorsRaid1) * fyr) * 1000000.0R / gammamo

		Dim GammaM As Double
		' The bottom tee is checked against NTOTG and the top tee against NTOTPp. A zero
		' resistance gives an infinite or NaN Double rather than an exception.
		GammaM = Max(Abs((NTOTG / NbRd0)), Abs(NTOTPp / NtRd0))

		AddLigneNDC(DTAB01 & BlocELU("LWOCACHORD") & DTAB02 & "A\-b\" + egal + DTABE1 & GetStringInUnit(SectionTe0, Enu_TypeVariable.AireCM2, 4, 3, True) & DTAB03 & _
					 "A\-t\" + egal + DTABE1 & GetStringInUnit(SectionTe1, Enu_TypeVariable.AireCM2, 4, 3, True))
		AddLigneNDC(DTAB01 & BlocELU("LWOCRDCHORD") & DTAB02 & "N\-b,Rd\" + egal + DTABE1 & GetStringInUnit(NbRd0, Enu_TypeVariable.Force, 4, 3, True) & DTAB03 & "N\-t,Rd\" + egal + DTABE1 & GetStringInUnit(NtRd0, Enu_TypeVariable.Force, 4, 3, True))

		'Formatage du résultats et description
		Dim text1 As String, text2 As String, StrResult As String
		' text1 and text2 wrap the ratio in the printed line; StrResult is not used here.
		MiseEnFormeSyntheseELU(GammaM, "", text1, text2, StrResult)
		AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 & text1 & "\SG\s\-M,o\" + egal + DTABE1 & GetStringInUnit(GammaM, Enu_TypeVariable.SansDimension, 4, 3, True) & text2)

	End Sub

	''' <summary>
	''' Prints the steel-only opening moment check. Loads come from the same routine as the
	''' composite variant. The resisting moment is the smaller tee axial resistance times the
	''' distance between tee centroids. When the opening is stiffened, plastic axial resistances of
	''' stiffened tees are used. Otherwise the top tee is classified, reduced in flange width or web
	''' height, and its areas are multiplied by fyo.
	''' </summary>
	Private Sub EditionDetailOuvertureGammaMOuvLWO(ByVal MyBeam As Cls_Beam, ByVal CoefComb() As List(Of Double), ByVal iCasDeb As Integer, ByVal iCasFin As Integer, ByVal iOuv As Integer, ByVal iComb As Integer, ByVal symbolU As String, ByVal lExpert As Boolean)

		Dim MyAcier As New Cls_Acier(MyBeam.RingNuance) : Dim fyr As Double

		'1) Ouverture GammaM
		AddTitre(3, BlocELU.Item("DETOPENLWO") & " " & CStr(iOuv + 1) & " - " & BlocELU.Item("DETGAMMAMLWO"), 4)

		Dim gammamo As Double, fyo As Double
		Dim bEff0 As Double, eff0 As Double
		Dim MxouvInf As Double, MxouvSup As Double
		Dim IttPlg0 As Double, IttPlg1 As Double, hPlgEff0 As Double
		Dim ClasseAme0 As Integer, ClasseSem0 As Integer, ClasseRaid0 As Integer
		Dim Mr As Double
		Dim TeRaidie As Boolean = False

		gammamo = MyBeam.Gamma.GammaM0 : fyo = MyBeam.SectionSup.LimiteFy(MyBeam.lNewBase)

		'Détail des sollicitations
		EditeDetailOuvertureLWO(MyBeam, iOuv, True, False)
		Dim MxUout As Double, MxUone As Double, MxTout As Double
		EditionDetailleeOuvertureSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iOuv, iComb, symbolU, MxUout, MxUone, MxTout, MxouvInf, MxouvSup)

		Dim hinf As Double, hsup As Double
		hsup = (MyBeam.HauteurOri - MyBeam.Ouvertures(iOuv).yPos - MyBeam.Ouvertures(iOuv).Hauteur / 2)
		hinf = (MyBeam.Ouvertures(iOuv).yPos - MyBeam.Ouvertures(iOuv).Hauteur / 2)

		'Caractéristiques ouverture
		AddLigneNDC(DTAB01 & BlocELU("LWOHCHORD") & DTAB02 & "h\-m,top\" + egal + DTABE1 & GetStringInUnit(hsup, Enu_TypeVariable.DimensionNDC, 4, 3, True) & DTAB03 & _
					 "h\-m,bot\" + egal + DTABE2 & GetStringInUnit(hinf, Enu_TypeVariable.DimensionNDC, 4, 3, True))

		'Raidissage de l'ouverture
		Dim MyOUverture As Cls_Ouverture = MyBeam.Ouvertures(iOuv)
		' The stiffener yield strength depends on the stiffener thickness under EN 1993-1-1.
		fyr = MyAcier.LimiteFy(Cls_Acier.Enu_NormeAcier.EN1993_1_1, MyOUverture.Raidisseur.tSl)
		Dim bRaid As Boolean
		EditeDetailLWOIsOuvertureRaidieGlobal(MyOUverture.RaidissageLongi, MyOUverture.Raidisseur, fyr, MyOUverture.LargeurEffective, bRaid)
		MyOUverture = Nothing

		' Stiffened branch: a class 4 top flange is reduced to its effective width. This applies
		' only to the top tee; the bottom tee always keeps the full flange width.
		If bRaid Then
			'détermination de la classe et de la largeur efficace
			ClassificationTeRaidiNAxialLWO(MyBeam.SectionSup, hsup, MyBeam.Ouvertures(iOuv).Raidisseur, fyo, fyr, ClasseSem0, ClasseAme0, ClasseRaid0)

			If ClasseSem0 = 4 Then : bEff0 = LargeurEfficaceSemelleComprimee(MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc, fyo)
			Else : bEff0 = MyBeam.SectionSup.Bf : End If

			' Same web allowance as the composite variant: half the opening height times the web
			' thickness.
			eff0 = 0.5 * MyBeam.Ouvertures(iOuv).Hauteur * MyBeam.SectionSup.Tw

			' Résisance axiale
			Dim A0 As Double, A1 As Double
			' A0 and A1 come back as axial resistances (printed as forces), while IttPlg0 and
			' IttPlg1 come back as centroid distances. TeRaidie is passed as False in both calls.
			ResistanceAxialPlastiqueTeRaidiLWO(MyBeam.SectionSup, hsup, bEff0, TeRaidie, True, MyBeam.Ouvertures(iOuv).Raidisseur, True, eff0, fyo, fyr, 0, A0, IttPlg0)
			ResistanceAxialPlastiqueTeRaidiLWO(MyBeam.SectionSup, hinf, MyBeam.SectionSup.Bf, TeRaidie, True, MyBeam.Ouvertures(iOuv).Raidisseur, True, eff0, fyo, fyr, 0, A1, IttPlg1)
			Dim ZGTp0 As Double
			' The lever arm is the full height minus both centroid distances; for example, 600 -
			' 40 - 45 gives 515. Because A0 and A1 are already forces, Mr is min(A1, A0) times
			' this arm over γM0, with no fy factor.
			ZGTp0 = MyBeam.SectionSup.Ht - IttPlg0 - IttPlg1
			'Détail des Rd
			Mr = Min(A1, A0) * ZGTp0 / gammamo

			'Ouverture
			AddLigneNDC(DTAB01 & BlocELU("LWOCHORDSNPL") & DTAB02 & "N\-m,top\" + egal + DTABE1 & GetStringInUnit(A0, Enu_TypeVariable.Force, 4, 3, True) & DTAB03 & "N\-m,bot\" & egal & DTABE2 & GetStringInUnit(A1, Enu_TypeVariable.Force, 4, 3, True))
			AddLigneNDC(DTAB01 & BlocELU("LWOCHNRDLIMITA") & "( <= " & DTABE1 & GetStringInUnit(eff0, Enu_TypeVariable.AireCM2, 4, 3, True))

			AddLigneNDC(DTAB01 & BlocELU("LWODGTEE") & DTAB02 & "d\-G,tee\" + egal + DTABE1 & GetStringInUnit(ZGTp0, Enu_TypeVariable.DimensionNDC, 4, 3, True))

			AddLigneNDC(DTAB01 & BlocELU("LWOMRDO") & DTAB02 & "M\-Rd,o\" + egal + DTABE1 & GetStringInUnit(Mr, Enu_TypeVariable.Moment, 4, 3, True))

		Else
			' Unstiffened branch: only the top tee is classified, and its web and flange classes
			' are printed.
			ClassificationTeNAxialLWO(MyBeam.SectionSup, hsup, fyo, ClasseSem0, ClasseAme0)
			AddLigneNDC(DTAB01 & BlocELU("LWOTEECLASS") & DTAB02 & BlocELU("LWOTEEW") & DTABE1 & CStr(ClasseAme0) & DTAB03 & BlocELU("LWOTEEF") & DTABE2 & CStr(ClasseSem0))

			Dim lAffiche As Boolean = False
			If ClasseSem0 = 4 Then : bEff0 = LargeurEfficaceSemelleComprimee(MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc, fyo) : lAffiche = True : Else : bEff0 = MyBeam.SectionSup.Bf : End If
			If lAffiche Then
				AddLigneNDC(DTAB01 & BlocELU("LWOBFEFF") & DTAB02 & "b\-f,eff,top\" + egal + DTABE1 & GetStringInUnit(bEff0, Enu_TypeVariable.DimensionNDC, 4, 3, True))
			End If

			lAffiche = False
			' A class 4 web is cut to the class 3 outstand limit and a class 3 web to the class 2
			' limit; only the class 3 case prints the reduced height. Otherwise hsup is kept as it
			' is.
			If ClasseAme0 = 4 Then : hPlgEff0 = HTeLimiteClass3Outstand(MyBeam.SectionSup, fyo)
			ElseIf ClasseAme0 = 3 Then : hPlgEff0 = HTeLimiteClass2Outstand(MyBeam.SectionSup, fyo) : lAffiche = True
			Else : hPlgEff0 = hsup : End If

			If lAffiche Then
				AddLigneNDC(DTAB01 & BlocELU("LWOHTOPEFF") & DTAB02 & "h\-m,top\" + egal + DTABE1 & GetStringInUnit(hPlgEff0, Enu_TypeVariable.DimensionNDC, 4, 3, True))
			End If

			Dim Atop0 As Double, Abot0 As Double, ZGTop0 As Double, ZGBot0 As Double
			ProprietesSectionTeLWO(MyBeam.SectionSup, hPlgEff0, bEff0, Atop0, ZGTop0)
			ProprietesSectionTeLWO(MyBeam.SectionSup, hinf, MyBeam.SectionSup.Bf, Abot0, ZGBot0)
			AddLigneNDC(DTAB01 & BlocELU("LWOCHORDSAREA") & DTAB02 & "A\-m,top\" + egal + DTABE1 & GetStringInUnit(Atop0, Enu_TypeVariable.AireCM2, 4, 3, True) & DTAB03 & "A\-m,bot\" & egal & DTABE2 & GetStringInUnit(Abot0, Enu_TypeVariable.AireCM2, 4, 3, True))

			Dim ZGTp0 As Double
			' Distance between the two tee centroids, obtained by removing each tee's centroid
			' depth from the full height.
			ZGTp0 = MyBeam.SectionSup.Ht - ZGTop0 - ZGBot0
			AddLigneNDC(DTAB01 & BlocELU("LWODGTEE") & DTAB02 & "d\-G,tee\" + egal + DTABE1 & GetStringInUnit(ZGTp0, Enu_TypeVariable.DimensionNDC, 4, 3, True))

			' Here the areas are geometric, so fyo × 1e6 / γM0 converts them. For example, 0.004 ×
			' 0.5 × 355 × 1e6 / 1.0 gives 710000.
			Mr = Min(Atop0, Abot0) * ZGTp0 * fyo * 1000000.0R / gammamo

			AddLigneNDC(DTAB01 & BlocELU("LWOMRDO") & DTAB02 & "M\-Rd,o\" + egal + DTABE1 & GetStringInUnit(Mr, Enu_TypeVariable.Moment, 4, 3, True))
		End If

		Dim GammaM As Double
		' The ratio is the driving moment MxUout over Mr. Mr of zero gives an infinite Double.
		GammaM = MxUout / Mr

		'Formatage du résultats et description
		Dim text1 As String, text2 As String, StrResult As String
		MiseEnFormeSyntheseELU(GammaM, "", text1, text2, StrResult)
		AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 & text1 & "\SG\s\-M,o\" + egal + DTABE1 & GetStringInUnit(GammaM, Enu_TypeVariable.SansDimension, 4, 3, True) & text2)

	End Sub
#End Region

End Module
