Option Strict Off
Option Explicit On

Imports System.Math

Partial Module Mod_NoteDeCalcul
	
	''' <summary>
	''' Row height passed to InitialiseLigne for data rows; the two header rows of each table use
	''' the taller HLIGNEENTETE instead.
	''' </summary>
	
	''' <summary>
	''' Prints one row per opening with the slab, top-chord and bottom-chord axial and shear forces
	''' of a composite beam. Arrays are indexed (opening, 0 or 1), and each chord pair is reduced to
	''' its larger-magnitude entry. The slab axial force has a single value per opening. Nothing is
	''' written when the beam has no openings.
	''' </summary>
	Private Sub EditionEffortsMembruresMixte(ByVal MyBeam As Cls_Beam, ByVal NmSup(,) As Double, ByVal NmInf(,) As Double, ByRef NmDalle() As Double, ByVal VmSup(,) As Double, ByVal VmInf(,) As Double, ByVal VmSupEta(,) As Double, ByVal VmInfEta(,) As Double, ByVal VmDalle(,) As Double)
		Dim Ecr As Double
		Dim iOuv As Integer
		Dim FormatN, FormatV As String
		Dim kUnitN, kUnitV As Double
		
		Dim LargColTranchants() As Single
		Dim LargColTranchantsE() As Single
		Dim LargCum As Single
		Dim lSymChord As Boolean
		Dim nCol As Integer
		Dim iColCum As Integer
		Dim VmSupMax, VmInfMax As Double
		Dim NmSupMax, NmInfMax, NmDalleMax As Double
		Dim iCol As Integer
		Dim VmDalleMax As Double
		
		' Widths of all ten possible columns: opening index, section index, six force columns,
		' then two eta shear columns that are used only for unsymmetric chords.
		ReDim LargColTranchants(9)
		LargColTranchants(0) = 5 'Ind Ouv
		LargColTranchants(1) = 5 'Ind Sect
		LargColTranchants(2) = 9
		LargColTranchants(3) = 9
		LargColTranchants(4) = 9
		LargColTranchants(5) = 9
		LargColTranchants(6) = 9
		LargColTranchants(7) = 9
		LargColTranchants(8) = 9
		LargColTranchants(9) = 9
		
		' Checked after the widths are set, so no header, row or eta line is written for a beam
		' without openings.
		If MyBeam.Ouvertures.Count = 0 Then Exit Sub
		
		lSymChord = True
		' Chords count as symmetric only when the bottom chord height is half the total height
		' within 0.001 and both sections match. For example, total 600 with bottom chord 300
		' passes the height test, but 600 with 280 does not.
		If Abs(MyBeam.HauteurOri - 2 * MyBeam.HMembInfOri) > 0.001 Then
			lSymChord = False
		Else
			If Not MyBeam.SectionSup.EstIdentiqueASection(MyBeam.SectionInf) Then lSymChord = False
		End If
		
		' Symmetric chords drop the two eta shear columns, giving 8 columns instead of 10; header
		' and rows must use this same count.
		If lSymChord Then
			nCol = 8
		Else
			nCol = 10
		End If
		
		' Table width is the sum of the used columns: 5+5+6×9 = 64 for 8 columns and 5+5+8×9 = 82
		' for 10.
		LargCum = 0
		For iCol = 0 To nCol - 1 Step 1
			LargCum = LargCum + LargColTranchants(iCol)
		Next iCol
		
		' Axial and shear columns share the force unit, since kUnitN/FormatN and kUnitV/FormatV
		' are filled by identical calls.
		PrepareGetString(Enu_TypeVariable.Force, 2, 1, kUnitN, FormatN)
		PrepareGetString(Enu_TypeVariable.Force, 2, 1, kUnitV, FormatV)
		
		If nbLignes > 42 Then SauteLigne()
		EnteteTableauEffortsMembruresMixte(lSymChord, HLIGNEENTETE, LargColTranchants, LargCum)
		
		For iOuv = 0 To MyBeam.Ouvertures.Count - 1
			' Checked before every row: past 56 lines the table is closed, a page is started and
			' both header rows are reprinted, so each page of the table carries its headings.
			If nbLignes > 56 Then
				FinTableau()
				SautePage()
				EnteteTableauEffortsMembruresMixte(lSymChord, HLIGNEENTETE, LargColTranchants, LargCum)
			End If
			
			Select Case MyBeam.Ouvertures(iOuv).Remplissage
				' A filled opening gets one merged cell with a label instead of force values.
				' Opening and section indices are shown counted from 1.
				Case Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
					LigneTableauEffortsMembruresCelluleRebouchee(iOuv + 1, MyBeam.SecOuv(iOuv) + 1, HLIGNE, LargColTranchants, LargCum)
					
				Case Else
					' Each chord axial force is reduced to whichever of its (opening, 0) and
					' (opening, 1) entries has the larger magnitude, with its sign kept.
					NmSupMax = ValeurMaxiAbsolue(NmSup(iOuv, 0), NmSup(iOuv, 1))
					NmInfMax = ValeurMaxiAbsolue(NmInf(iOuv, 0), NmInf(iOuv, 1))
					LigneTableauEffortsMembruresMixte(iOuv + 1, MyBeam.SecOuv(iOuv) + 1, lSymChord, HLIGNE, LargColTranchants, LargCum, NmSupMax, NmInfMax, NmDalle(iOuv), VmDalle(iOuv, 0), VmDalle(iOuv, 1), VmSup(iOuv, 0), VmInf(iOuv, 0), VmSup(iOuv, 1), VmInf(iOuv, 1), VmSupEta(iOuv, 0), VmInfEta(iOuv, 0), VmSupEta(iOuv, 1), VmInfEta(iOuv, 1), kUnitN, FormatN, kUnitV, FormatV)
			End Select
		Next iOuv
		
		FinTableau()
		
		' The eta value printed under the table belongs with the two eta columns, so it appears
		' only for unsymmetric chords. It is computed from spacing over diameter and shown with 3
		' decimals.
		If Not lSymChord Then
			Ecr = EtaRepartionEffortTranchant(MyBeam.Espacement / MyBeam.Diametre)
			AddLigneNDC("\T80\Sh\s = " & GetStringInUnit(Ecr, Enu_TypeVariable.SansDimension, 3, 3, False))
		End If
	End Sub
	
	''' <summary>
	''' Writes one data row. The shear pairs passed as ...G (index 0) and ...D (index 1) are each
	''' reduced here to their larger-magnitude value, whereas the chord axial forces arrive already
	''' reduced. The eta cells are added only for unsymmetric chords, matching the column count
	''' given to InitialiseLigne.
	''' </summary>
	Private Sub LigneTableauEffortsMembruresMixte(ByVal IndiceO As Integer, ByVal IndiceS As Integer, ByVal lSymChord As Boolean, ByVal HLigne As Single, ByVal LargCol() As Single, ByVal LargCum As Single, ByVal NmSup As Double, ByVal NmInf As Double, ByVal NmDalle As Double, ByVal VmDalleG As Double, ByVal VmDalleD As Double, ByVal VmSupG As Double, ByVal VmInfG As Double, ByVal VmSupD As Double, ByVal VmInfD As Double, ByVal VmSupEtaG As Double, ByVal VmInfEtaG As Double, ByVal VmSupEtaD As Double, ByVal VmInfEtaD As Double, ByVal kUnitN As Double, ByVal FormatN As String, ByVal kUnitV As Double, ByVal FormatV As String)
		Dim lInvert As Boolean = False
		Dim Just, Just2 As Integer
		Dim nCol As Integer
		Dim VmDalleMax, VmInfEtaMax, VmSupEtaMax, VmSupMax, VmInfMax As Double
		
		
		' The first cell uses justification 5 and the rest use 4, as in the header rows.
		Just = 5
		Just2 = 4
		If lSymChord Then
			nCol = 8
		Else
			nCol = 10
		End If
		
		VmSupMax = ValeurMaxiAbsolue(VmSupG, VmSupD)
		VmInfMax = ValeurMaxiAbsolue(VmInfG, VmInfD)
		VmDalleMax = ValeurMaxiAbsolue(VmDalleG, VmDalleD)
		
		InitialiseLigne(nCol, HLigne, LargCum, False, False, True)
		AddCellule(LargCol(0), Just, PositionTexteInCell.Centre, Format(IndiceO, "0"))
		AddCellule(LargCol(1), Just2, PositionTexteInCell.Centre, Format(IndiceS, "0"))
		
		AddCellule(LargCol(2), Just2, PositionTexteInCell.Centre, GetStringNoUnitPrep(NmDalle, kUnitN, FormatN))
		AddCellule(LargCol(3), Just2, PositionTexteInCell.Centre, GetStringNoUnitPrep(NmSup, kUnitN, FormatN))
		AddCellule(LargCol(4), Just2, PositionTexteInCell.Centre, GetStringNoUnitPrep(NmInf, kUnitN, FormatN))
		AddCellule(LargCol(5), Just2, PositionTexteInCell.Centre, GetStringNoUnitPrep(VmDalleMax, kUnitV, FormatV))
		AddCellule(LargCol(6), Just2, PositionTexteInCell.Centre, GetStringNoUnitPrep(VmSupMax, kUnitV, FormatV))
		AddCellule(LargCol(7), Just2, PositionTexteInCell.Centre, GetStringNoUnitPrep(VmInfMax, kUnitV, FormatV))
		
		' Cells 8 and 9 exist only when nCol is 10. With symmetric chords the row ends after the
		' bottom-chord shear.
		If Not lSymChord Then
			VmSupEtaMax = ValeurMaxiAbsolue(VmSupEtaG, VmSupEtaD)
			VmInfEtaMax = ValeurMaxiAbsolue(VmInfEtaG, VmInfEtaD)
			AddCellule(LargCol(8), Just2, PositionTexteInCell.Centre, GetStringNoUnitPrep(VmSupEtaMax, kUnitV, FormatV))
			AddCellule(LargCol(9), Just2, PositionTexteInCell.Centre, GetStringNoUnitPrep(VmInfEtaMax, kUnitV, FormatV))
		End If
	End Sub
	
	''' <summary>
	''' Writes the two header rows: labels in the first, and the force unit in parentheses under
	''' each force column in the second. The table directive differs between the 8- and 10-column
	''' layouts. The column count must equal the one used for the data rows.
	''' </summary>
	Private Sub EnteteTableauEffortsMembruresMixte(ByVal lSymChord As Boolean, ByVal HLigneEntete As Single, ByVal LargCol() As Single, ByVal LargCum As Single)
		Dim nCol As Integer
		
		If lSymChord Then
			nCol = 8
			AddLigneNDC("\TABLEAU 15")
		Else
			nCol = 10
			AddLigneNDC("\TABLEAU 10")
		End If
		
		InitialiseLigne(nCol, HLigneEntete, LargCum, True, True, False)
		AddCellule(LargCol(0), 5, PositionTexteInCell.Centre, BlocCharges("COPENING"))
		AddCellule(LargCol(1), 4, PositionTexteInCell.Centre, BlocCharges("CSECTION"))
		
		AddCellule(LargCol(2), 4, PositionTexteInCell.Centre, "N\-m,slab\=")
		AddCellule(LargCol(3), 4, PositionTexteInCell.Centre, "N\-m,top\=")
		AddCellule(LargCol(4), 4, PositionTexteInCell.Centre, "N\-m,bot\=")
		AddCellule(LargCol(5), 4, PositionTexteInCell.Centre, "V\-m,slab\=")
		AddCellule(LargCol(6), 4, PositionTexteInCell.Centre, "V\-m,top\=")
		AddCellule(LargCol(7), 4, PositionTexteInCell.Centre, "V\-m,bot\=")
		If Not lSymChord Then
			AddCellule(LargCol(8), 4, PositionTexteInCell.Centre, "V\-m,top,\Sh\s\=")
			AddCellule(LargCol(9), 4, PositionTexteInCell.Centre, "V\-m,bot,\Sh\s\=")
		End If
		' Second header row: blank under the two index columns and the unit under every force
		' column.
		InitialiseLigne(nCol, HLigneEntete, LargCum, True, False, True)
		AddCellule(LargCol(0), 5, PositionTexteInCell.Centre, "")
		AddCellule(LargCol(1), 4, PositionTexteInCell.Centre, "")
		AddCellule(LargCol(2), 4, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
		AddCellule(LargCol(3), 4, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
		AddCellule(LargCol(4), 4, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
		AddCellule(LargCol(5), 4, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
		AddCellule(LargCol(6), 4, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
		AddCellule(LargCol(7), 4, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
		If Not lSymChord Then
			AddCellule(LargCol(8), 4, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
			AddCellule(LargCol(9), 4, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
		End If
	End Sub
	
	''' <summary>
	''' Steel-only counterpart of the composite table: top and bottom chord axial and shear forces
	''' per opening, with filled openings shown as a merged cell. Here lSymChord is always True, so
	''' the table has 6 columns of total width 5+5+4×10 = 40, and the eta columns are never written.
	''' </summary>
	Private Sub EditionEffortsMembrures(ByVal MyBeam As Cls_Beam, ByVal NmSup(,) As Double, ByVal NmInf(,) As Double, ByVal VmSup(,) As Double, ByVal VmInf(,) As Double)
		Dim Ecr As Double
		Dim iOuv As Integer
		Dim FormatN, FormatV As String
		Dim kUnitN, kUnitV As Double
		
		Dim LargColTranchants() As Single
		Dim LargCum As Single
		Dim lSymChord As Boolean
		Dim nCol As Integer
		Dim iColCum As Integer
		Dim VmSupMax, VmInfMax As Double
		Dim NmSupMax, NmInfMax As Double
		Dim iCol As Integer
		
		ReDim LargColTranchants(7)
		LargColTranchants(0) = 5 'Ind Ouv
		LargColTranchants(1) = 5 'Ind Sect
		LargColTranchants(2) = 10
		LargColTranchants(3) = 10
		LargColTranchants(4) = 10
		LargColTranchants(5) = 10
		LargColTranchants(6) = 10
		LargColTranchants(7) = 10
		
		If MyBeam.Ouvertures.Count = 0 Then Exit Sub
		
		lSymChord = True
		
		If lSymChord Then
			nCol = 6
		Else
			nCol = 8
		End If
		
		LargCum = 0
		For iCol = 0 To nCol - 1 Step 1
			LargCum = LargCum + LargColTranchants(iCol)
		Next iCol
		
		PrepareGetString(Enu_TypeVariable.Force, 2, 1, kUnitN, FormatN)
		PrepareGetString(Enu_TypeVariable.Force, 2, 1, kUnitV, FormatV)
		
		If nbLignes > 42 Then SauteLigne()
		EnteteTableauEffortsMembrures(lSymChord, HLIGNEENTETE, LargColTranchants, LargCum)
		
		For iOuv = 0 To MyBeam.Ouvertures.Count - 1
			If nbLignes > 56 Then
				FinTableau()
				SautePage()
				EnteteTableauEffortsMembrures(lSymChord, HLIGNEENTETE, LargColTranchants, LargCum)
			End If
			
			Select Case MyBeam.Ouvertures(iOuv).Remplissage
				Case Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
					LigneTableauEffortsMembruresCelluleRebouchee(iOuv + 1, MyBeam.SecOuv(iOuv) + 1, HLIGNE, LargColTranchants, LargCum)
					
				Case Else
					' Same reduction as in the composite table: for each chord, the
					' larger-magnitude entry of (opening, 0) and (opening, 1) is printed.
					NmSupMax = ValeurMaxiAbsolue(NmSup(iOuv, 0), NmSup(iOuv, 1))
					NmInfMax = ValeurMaxiAbsolue(NmInf(iOuv, 0), NmInf(iOuv, 1))
					LigneTableauEffortsMembrures(iOuv + 1, MyBeam.SecOuv(iOuv) + 1, HLIGNE, LargColTranchants, LargCum, NmSupMax, NmInfMax, VmSup(iOuv, 0), VmInf(iOuv, 0), VmSup(iOuv, 1), VmInf(iOuv, 1), kUnitN, FormatN, kUnitV, FormatV)
			End Select
		Next iOuv
		
		FinTableau()
		
	End Sub
	
	''' <summary>
	''' Returns whichever argument has the larger absolute value, keeping its sign. On a tie the
	''' first argument wins. For example, (-5, 3) gives -5 and (2, -2) gives 2.
	''' </summary>
	Public Function ValeurMaxiAbsolue(ByVal Valeur1 As Single, ByVal Valeur2 As Single) As Single
		If Abs(Valeur1) >= Abs(Valeur2) Then
			ValeurMaxiAbsolue = Valeur1
		Else
			ValeurMaxiAbsolue = Valeur2
		End If
	End Function
	
	''' <summary>
	''' Double overload with the same rule; the report's force arrays are Double, so their calls
	''' resolve here.
	''' </summary>
	Public Function ValeurMaxiAbsolue(ByVal Valeur1 As Double, ByVal Valeur2 As Double) As Double
		If Abs(Valeur1) >= Abs(Valeur2) Then
			ValeurMaxiAbsolue = Valeur1
		Else
			ValeurMaxiAbsolue = Valeur2
		End If
	End Function
	
	''' <summary>
	''' Header for the steel-only chord table. The same table directive is written for either
	''' layout, and the eta columns are emitted only when lSymChord is False.
	''' </summary>
	Private Sub EnteteTableauEffortsMembrures(ByVal lSymChord As Boolean, ByVal HLigneEntete As Single, ByVal LargCol() As Single, ByVal LargCum As Single)
		Dim nCol As Integer
		If lSymChord Then
			nCol = 6
		Else
			nCol = 8
		End If
		AddLigneNDC("\TABLEAU 15")
		
		InitialiseLigne(nCol, HLigneEntete, LargCum, True, True, False)
		AddCellule(LargCol(0), 5, PositionTexteInCell.Centre, BlocCharges("COPENING"))
		AddCellule(LargCol(1), 4, PositionTexteInCell.Centre, BlocCharges("CSECTION"))
		
		AddCellule(LargCol(2), 4, PositionTexteInCell.Centre, "N\-m,top\=")
		AddCellule(LargCol(3), 4, PositionTexteInCell.Centre, "N\-m,bot\=")
		
		AddCellule(LargCol(4), 4, PositionTexteInCell.Centre, "V\-m,top\=")
		AddCellule(LargCol(5), 4, PositionTexteInCell.Centre, "V\-m,bot\=")
		
		If Not lSymChord Then
			AddCellule(LargCol(6), 4, PositionTexteInCell.Centre, "V\-m,top,\Sh\s\=")
			AddCellule(LargCol(7), 4, PositionTexteInCell.Centre, "V\-m,bot,\Sh\s\=")
		End If
		InitialiseLigne(nCol, HLigneEntete, LargCum, True, False, True)
		AddCellule(LargCol(0), 5, PositionTexteInCell.Centre, "")
		AddCellule(LargCol(1), 4, PositionTexteInCell.Centre, "")
		AddCellule(LargCol(2), 4, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
		AddCellule(LargCol(3), 4, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
		AddCellule(LargCol(4), 4, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
		AddCellule(LargCol(5), 4, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
		If Not lSymChord Then
			AddCellule(LargCol(6), 4, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
			AddCellule(LargCol(7), 4, PositionTexteInCell.Centre, "(" & tabUnitForces(indUnitForces) & ")")
		End If
	End Sub
	
	''' <summary>
	''' Row for a filled opening, made of three cells with the last spanning all force columns. That
	''' width is LargCum minus the two index columns, for example 64 − 10 = 54 in the symmetric
	''' composite table or 40 − 10 = 30 in the steel-only table, so the row ends at the table edge.
	''' </summary>
	Private Sub LigneTableauEffortsMembruresCelluleRebouchee(ByVal IndiceO As Integer, ByVal IndiceS As Integer, ByVal HLigne As Single, ByVal LargCol() As Single, ByVal LargCum As Single)
		Dim Just, Just2 As Integer
		Just = 5
		Just2 = 4
		
		InitialiseLigne(3, HLigne, LargCum, False, False, True)
		AddCellule(LargCol(0), Just, PositionTexteInCell.Centre, Format(IndiceO, "0"))
		AddCellule(LargCol(1), Just2, PositionTexteInCell.Centre, Format(IndiceS, "0"))
		AddCellule(LargCum - LargCol(0) - LargCol(1), Just2, PositionTexteInCell.Centre, BlocCharges("CFILLED"))
	End Sub
	
	''' <summary>
	''' Steel-only data row with six cells. The shear pairs are reduced here to their
	''' larger-magnitude value, while the axial forces arrive already reduced by the caller.
	''' </summary>
	Private Sub LigneTableauEffortsMembrures(ByVal IndiceO As Integer, ByVal IndiceS As Integer, ByVal HLigne As Single, ByVal LargCol() As Single, ByVal LargCum As Single, ByVal NmSup As Double, ByVal NmInf As Double, ByVal VmSupG As Double, ByVal VmInfG As Double, ByVal VmSupD As Double, ByVal VmInfD As Double, ByVal kUnitN As Double, ByVal FormatN As String, ByVal kUnitV As Double, ByVal FormatV As String)
		Dim Just, Just2 As Integer
		Dim nCol As Integer
		Dim VmInfMax, VmSupMax As Double
		
		Just = 5
		Just2 = 4
		
		VmSupMax = ValeurMaxiAbsolue(VmSupG, VmSupD)
		VmInfMax = ValeurMaxiAbsolue(VmInfG, VmInfD)
		
		InitialiseLigne(6, HLigne, LargCum, False, False, True)
		AddCellule(LargCol(0), Just, PositionTexteInCell.Centre, Format(IndiceO, "0"))
		AddCellule(LargCol(1), Just2, PositionTexteInCell.Centre, Format(IndiceS, "0"))
		
		AddCellule(LargCol(2), Just2, PositionTexteInCell.Centre, GetStringNoUnitPrep(NmSup, kUnitN, FormatN))
		AddCellule(LargCol(3), Just2, PositionTexteInCell.Centre, GetStringNoUnitPrep(NmInf, kUnitN, FormatN))
		
		AddCellule(LargCol(4), Just2, PositionTexteInCell.Centre, GetStringNoUnitPrep(VmSupMax, kUnitV, FormatV))
		AddCellule(LargCol(5), Just2, PositionTexteInCell.Centre, GetStringNoUnitPrep(VmInfMax, kUnitV, FormatV))
	End Sub
	
	'Eedition du tableaux des MNV
	Private Sub EditionMNV(ByVal MyBeam As Cls_Beam, ByVal Moments() As Double, ByVal EffortsT(,) As Double, ByVal EffortsN(,) As Double, ByVal kUnitX As Double, ByVal FormatX As String, ByVal kUnitM As Double, ByVal FormatM As String, ByVal kUnitT As Double, ByVal FormatT As String, ByVal kUnitN As Double, ByVal FormatN As String, ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal AnglePoutreCourbe As Double)
		Dim Just, nChar, iSect As Integer
		Dim lSectG As Boolean
		Dim TotStrAv, TotStrAp, TotTStrAv, TotTStrAp, TotNStrAv, TotNStrAp As String
		Dim BlancG, BlancD As String
		Dim XSec As Double
		Dim k As Double
		
		k = kUnitForces(indUnitForces) * kUnitLongueur(indUnitLongueur)
		Just = 12
		
		' One row per section: section number, abscissa, moment, then shear and axial force on
		' each side of the section, taken from second index 0 and 1 of the arrays.
		EnteteTableauMNVElementaire(HLIGNEENTETE)
		For iSect = 0 To MyBeam.nSec - 1
			' Rows for opening sections get the marker pair held in BlancG and BlancD, put at the
			' start of the first cell and the end of the last; other sections get empty markers.
			lSectG = (MyBeam.tSec(iSect) = Cls_Beam.Enu_TypeSection.Ouverture)
			If lSectG Then
				BlancG = "\G"
				BlancD = " \g"
			Else
				BlancG = ""
				BlancD = ""
			End If
			
			If nbLignes > 56 Then
				FinTableau()
				SautePage()
				EnteteTableauMNVElementaire(HLIGNEENTETE)
			End If
			
			' For a curved beam the abscissa is radius × (xSec + half the beam angle). For
			' example, radius 10 and angle 0.4 map xSec −0.2 to 0 and xSec 0.2 to 4.
			If lCourbe Then
				XSec = RCourbure * (MyBeam.xSec(iSect) + AnglePoutreCourbe / 2)
			Else
				XSec = MyBeam.xSec(iSect)
			End If
			
			' The first section has no value at index 0 and the last has none at index 1, so those
			' cells show "-" and the arrays are not read there.
			If (iSect = 0) Then
				TotTStrAp = "-"
				TotNStrAp = "-"
			Else
				TotTStrAp = GetStringNoUnitPrep(EffortsT(iSect, 0), kUnitT, FormatT)
				TotNStrAp = GetStringNoUnitPrep(EffortsN(iSect, 0), kUnitN, FormatN)
			End If
			If (iSect = MyBeam.nSec - 1) Then
				TotTStrAv = "-"
				TotNStrAv = "-"
			Else
				TotTStrAv = GetStringNoUnitPrep(EffortsT(iSect, 1), kUnitT, FormatT)
				TotNStrAv = GetStringNoUnitPrep(EffortsN(iSect, 1), kUnitN, FormatN)
			End If
			
			' Seven cells: numbered section, abscissa, moment, two shears and two axial forces.
			InitialiseLigne(7, HLIGNE)
			AddCelluleFond(5, 15, PositionTexteInCell.Centre, BlancG & iSect + 1)
			AddCellule(10, Just, PositionTexteInCell.Centre, GetStringNoUnitPrep(XSec, kUnitX, FormatX))
			AddCellule(10, Just, PositionTexteInCell.Centre, GetStringNoUnitPrep(Moments(iSect), kUnitM, FormatM))
			AddCellule(10, Just, PositionTexteInCell.Centre, TotTStrAp)
			AddCellule(10, Just, PositionTexteInCell.Centre, TotTStrAv)
			AddCellule(10, Just, PositionTexteInCell.Centre, TotNStrAp)
			AddCellule(10, Just, PositionTexteInCell.Centre, TotNStrAv & BlancD)
		Next iSect
		FinTableau()
	End Sub
	
	'Edition des MNV par cas de charge
	Private Sub EditionMNVElementaire(ByVal MyBeam As Cls_Beam, ByVal Indice As Integer, ByVal TitreDefaut As String, ByVal kUnitX As Double, ByVal FormatX As String, ByVal lCourbe As Boolean, ByVal RCourbure As Double, ByVal AnglePoutreCourbe As Double)
		' Prints one load case: its title, support reactions and maxima, then the per-section
		' table unless the detail level is Synthese. Nothing is written for a load case whose
		' lEstDefinie is False.
		Dim k As Double
		Dim Just, nChar, iSect, IndMoment, IndTransMax, IndNormMax, IndSect As Integer
		Dim BlancG, BlancD, StrUnitM, StrUnitT, StrUnitN As String
		Dim MomentMax, XTranchantMax, XEffortNMax, FdDefaut As Double
		Dim lSectG As Boolean = False
		Dim TotModule, TotShear, TotNorm As String
		Dim StrAv, TotStrAv, TotTStrAv, TotNStrAv As String
		Dim StrAp, TotStrAp, TotTStrAp, TotNStrAp As String
		Dim lTmp As Boolean
		Dim StrRea As String
		Dim TitreStr As String
		Dim ReaU() As Double
		Dim StrBidon As String
		Dim lRienADire As Boolean
		Dim XSec As Double
		
		Dim UnitN As String
		Dim kUnitN As Double
		
		Dim UnitM As String
		Dim kUnitM As Double
		
		Dim UnitV As String
		Dim kUnitV As Double
		
		
		k = kUnitForces(indUnitForces) * kUnitLongueur(indUnitLongueur)
		Just = 12
		
		' Maxima start at zero, and EditeInformationsCharge skips any maximum that stays zero.
		MomentMax = 0
		XTranchantMax = 0
		XEffortNMax = 0
		If MyBeam.Chargements(Indice).lEstDefinie Then
			' A load case starts on a new page once more than 28 lines are used, a lower limit
			' than the 56 used inside tables.
			If nbLignes > 28 Then SautePage()
			' A user title replaces the default title, and the load symbol is appended in
			' parentheses either way.
			If MyBeam.Chargements(Indice).lTitreUser Then
				TitreStr = MyBeam.Chargements(Indice).Titre
			Else
				TitreStr = TitreDefaut
			End If
			
			AddTitre(3, TitreStr & " (" & MyBeam.Chargements(Indice).Symbole & ")")
			'Calcul Cherche et edition d'informations supplémentaires
			MyBeam.GetReactionsUneCharge(Indice, ReaU)
			' Each search returns the maximum and the section index where it occurs; those indices
			' are printed later plus 1.
			RechercheMomentMax(MyBeam.ELMoments(Indice), MyBeam.nSec, MomentMax, IndMoment)
			RechercheEffortMax(MyBeam.ELTranchants(Indice), MyBeam.nSec, XTranchantMax, IndTransMax, IndSect)
			RechercheEffortMax(MyBeam.ELNormaux(Indice), MyBeam.nSec, XEffortNMax, IndNormMax, IndSect)
			
			' The maxima are passed to PrepareGetString, and the factor and format it returns are
			' reused for the summary and for every table cell of this load case.
			PrepareGetString(Enu_TypeVariable.Moment, MomentMax, 0, 1, kUnitM, UnitM)
			PrepareGetString(Enu_TypeVariable.Force, XTranchantMax, 2, 1, kUnitV, UnitV)
			PrepareGetString(Enu_TypeVariable.Force, XEffortNMax, 2, 1, kUnitN, UnitN)
			
			EditeInformationsCharge(ReaU, MyBeam.Support, kUnitM, UnitM, MomentMax, IndMoment, kUnitV, UnitV, XTranchantMax, IndTransMax, kUnitN, UnitN, XEffortNMax, IndNormMax)
			
			' At the Synthese detail level, only the reactions and maxima are printed.
			If InfoACB.DetailNDC <> Enum_NiveauDetailNDC.Synthese Then
				EnteteTableauMNVElementaire(HLIGNEENTETE)
				For iSect = 0 To MyBeam.nSec - 1
					lSectG = (MyBeam.tSec(iSect) = Cls_Beam.Enu_TypeSection.Ouverture)
					If lSectG Then
						BlancG = "\G"
						BlancD = "\g"
					Else
						BlancG = ""
						BlancD = ""
					End If
					
					If nbLignes > 56 Then
						FinTableau()
						SautePage()
						EnteteTableauMNVElementaire(HLIGNEENTETE)
					End If
					
					InitialiseLigne(7, HLIGNE)
					AddCelluleFond(5, 15, PositionTexteInCell.Centre, BlancG & iSect + 1)
					If lCourbe Then
						XSec = RCourbure * (AnglePoutreCourbe / 2 + MyBeam.xSec(iSect))
					Else
						XSec = MyBeam.xSec(iSect)
					End If
					
					' Same end rule as EditionMNV: this load case's shear and axial arrays are
					' indexed (section, 0 or 1), and the two outer ends show "-".
					If (iSect = 0) Then
						TotStrAp = "-"
						TotNStrAp = "-"
					Else
						TotStrAp = GetStringNoUnitPrep(MyBeam.ELTranchants(Indice)(iSect, 0), kUnitV, UnitV)
						TotNStrAp = GetStringNoUnitPrep(MyBeam.ELNormaux(Indice)(iSect, 0), kUnitN, UnitN)
					End If
					If (iSect = MyBeam.nSec - 1) Then
						TotStrAv = "-"
						TotNStrAv = "-"
					Else
						TotStrAv = GetStringNoUnitPrep(MyBeam.ELTranchants(Indice)(iSect, 1), kUnitV, UnitV)
						TotNStrAv = GetStringNoUnitPrep(MyBeam.ELNormaux(Indice)(iSect, 1), kUnitN, UnitN)
					End If
					
					AddCellule(10, Just, PositionTexteInCell.Centre, GetStringNoUnitPrep(XSec, kUnitX, FormatX))
					AddCellule(10, Just, PositionTexteInCell.Centre, GetStringNoUnitPrep(MyBeam.ELMoments(Indice)(iSect), kUnitM, UnitM))
					AddCellule(10, Just, PositionTexteInCell.Centre, TotStrAp)
					AddCellule(10, Just, PositionTexteInCell.Centre, TotStrAv)
					AddCellule(10, Just, PositionTexteInCell.Centre, TotNStrAp)
					AddCellule(10, Just, PositionTexteInCell.Centre, TotNStrAv & BlancD)
					
				Next iSect
				FinTableau()
			End If
		End If
	End Sub
	
	'Edition synthétique : reactions, et cahercteristiques maxi
	Private Sub EditeInformationsCharge(ByVal Reactions() As Double, ByVal Support As Cls_Beam.Enu_Supports, ByVal kUnitM As Double, ByVal FormatM As String, ByVal MomentMax As Double, ByVal iSectMMax As Integer, ByVal kUnitT As Double, ByVal FormatT As String, ByVal EffortTMax As Double, ByVal iSectTMax As Integer, ByVal kUnitN As Double, ByVal FormatN As String, ByVal EffortNMax As Double, ByVal iSectNMax As Integer)
		' Prints the reactions for the two handled support types, then a blank line, then one line
		' per nonzero maximum with its section number counted from 1. Any other support type
		' prints no reaction lines.
		Dim XMaxFirst As Boolean
		
		XMaxFirst = False
		Select Case Support
			' Simply supported: Reactions(0) and Reactions(1) are the two end reactions, both
			' printed as forces.
			Case Cls_Beam.Enu_Supports.BiAppuyee
				AddLigneNDC("\T15\G" & BlocCharges("REACTIONS") & " :\g\T40" & BlocCharges("RLEFTEND") & " :\T50R\-Av\= = " & GetString(Reactions(0), Enu_TypeVariable.Force))
				AddLigneNDC("\g\T40" & BlocCharges("RRIGHTEND") & " :\T50R\-Bv\= = " & GetString(Reactions(1), Enu_TypeVariable.Force))
			' Cantilever: Reactions(0) is a force and Reactions(1) a moment, which is divided by
			' kMoment and formatted with the force format and the UnitMoment label.
			Case Cls_Beam.Enu_Supports.Console
				AddLigneNDC("\T15\G" & BlocCharges("CONSREACTIONS") & " :\g\T40" & BlocCharges("CONSFORCE") & " :\T50R\-Av\= = " & GetString(Reactions(0), Enu_TypeVariable.Force))
				AddLigneNDC("\g\T40" & BlocCharges("CONSMOMENT") & " :\T50M\-A\= = " & Format(Reactions(1) / kMoment, fmtUnitForces(indUnitForces)) & " " & UnitMoment)
		End Select
		
		SauteLigne()
		
		'Infos maxi
		If Abs(MomentMax) > 0 Then
			' The moment line uses the UnitMoment label, while the shear and axial lines use the
			' current force unit label.
			AddLigneNDC("\T15\G" & BlocCharges("MAXMOMENT") & " :\g\T40M\-Max\== " & GetStringNoUnitPrep(MomentMax, kUnitM, FormatM) & " " & UnitMoment & " " & BlocCharges("MAXSECTION") & " " & Format(iSectMMax + 1, "0"))
			XMaxFirst = True
		End If
		
		If Abs(EffortTMax) > 0 Then
			AddLigneNDC("\T15\G" & BlocCharges("MAXSHEARF") & " :\g\T40V\-Max\== " & GetStringNoUnitPrep(EffortTMax, kUnitT, FormatT) & " " & tabUnitForces(indUnitForces) & " " & BlocCharges("MAXSECTION") & " " & Format(iSectTMax + 1, "0"))
			XMaxFirst = True
		End If
		
		If Abs(EffortNMax) > 0 Then
			AddLigneNDC("\T15\G" & BlocCharges("MAXNORMALF") & " :\g\T40N\-Max\== " & GetStringNoUnitPrep(EffortNMax, kUnitN, FormatN) & " " & tabUnitForces(indUnitForces) & " " & BlocCharges("MAXSECTION") & " " & Format(iSectNMax + 1, "0"))
			XMaxFirst = True
		End If
		
		' XMaxFirst records whether any maximum line was written, so the closing blank line
		' appears only after at least one.
		If XMaxFirst Then SauteLigne()
	End Sub

End Module
