Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Module Mod_NoteDeCalcul

    '-------------------------------------------------------------------------------
    '   Tableau récapitulatif feu
    '-------------------------------------------------------------------------------
    Private Sub LigneTableauResultatIncendie(ByVal Symbole As String, ByVal ParamVFeu As struc_ParamCritereFeu, ByVal Angle As Double, ByVal NCOL As Integer, ByVal LCol() As Single, ByVal lAngle As Boolean, ByVal lGamma As Boolean, ByVal lDCrit As Boolean)
        ' Writes one data row of the fire results table. It must follow
        ' EnteteTableauResultatsIncendie with the same LCol, lAngle and lDCrit, so the cells sit
        ' under the matching header columns. The symbol cell is one point larger than the other
        ' cells, which use size 12.
        Dim taillefonte As Integer = 12

        ' NCOL must equal the number of AddCellule calls below. That is five fixed cells plus one
        ' each for lAngle and lDCrit, the same count the header computes.
        InitialiseLigne(NCOL, HLIGNE)
        AddCellule(LCol(0), taillefonte + 1, PositionTexteInCell.Centre, Symbole)
        ' When lGamma is False the criterion column stays present but shows "-", so the columns to
        ' its right keep their positions.
        If lGamma Then
            AddCellule(LCol(1), taillefonte, PositionTexteInCell.Centre, GetStringInUnit(ParamVFeu.Critere, Enu_TypeVariable.SansDimension, 3, 3))
        Else
            AddCellule(LCol(1), taillefonte, PositionTexteInCell.Centre, "-")
        End If

        ' iCombinaison is zero-based, so one is added for display. Index 0 prints as "UF1" and
        ' index 2 as "UF3".
        AddCellule(LCol(2), taillefonte, PositionTexteInCell.Centre, "UF" & VB.Format(ParamVFeu.IndicesMax.iCombinaison + 1, "0"))
        ' With lAngle False the angle cell is not added at all, which matches the header, where
        ' column 3 is dropped too.
        If lAngle Then
            AddCellule(LCol(3), taillefonte, PositionTexteInCell.Centre, VB.Format(Angle, "0.0"))
        End If

        AddCellule(LCol(4), taillefonte, PositionTexteInCell.Centre, VB.Format(ParamVFeu.Massivete, "0.0"))
        ' A TCritique of -1 marks that no critical temperature exists, and "/" is shown. Otherwise
        ' the "0." format prints a whole number of degrees.
        If ParamVFeu.TCritique = -1 Then
            AddCellule(LCol(5), taillefonte, PositionTexteInCell.Centre, "/")
        Else
            AddCellule(LCol(5), taillefonte, PositionTexteInCell.Centre, VB.Format(ParamVFeu.TCritique, "0."))
        End If
        ' Duree is printed as a whole number under the "(s)" unit heading.
        If lDCrit Then
            AddCellule(LCol(6), taillefonte, PositionTexteInCell.Centre, VB.Format(ParamVFeu.Duree, "0."))
        End If
    End Sub
    ''' <summary>
    ''' Draws the table title and two header rows: names first, then units. The width is the sum of
    ''' all seven LCol entries minus the dropped columns. For example, widths 20,15,15,15,15,20,20
    ''' without the angle give 120 − 15 = 105. LCol therefore needs seven entries even when columns
    ''' are hidden.
    ''' </summary>
    Private Sub EnteteTableauResultatsIncendie(ByVal LCol() As Single, ByVal lAngle As Boolean, ByVal lDCrit As Boolean)
        Dim LTotale As Single = 0
        Dim NCOL = 0

        If lAngle Then
            NCOL = 7
        Else
            NCOL = 6
        End If
        ' All seven widths are summed first, and the widths of hidden columns are then taken back
        ' out.
        For i = 0 To 6
            LTotale += LCol(i)
        Next
        If lAngle = False Then
            LTotale -= LCol(3)
        End If
        ' Dropping the duration column removes both a column and its width, independent of lAngle.
        ' This gives 5 columns when both optional columns are off.
        If lDCrit = False Then
            NCOL -= 1
            LTotale -= LCol(6)
        End If

        AddLigneNDC("\TABLEAU 15")

        InitialiseLigne(NCOL, 1.6F, LTotale, True, True, False)
        AddCellule(LCol(0), 5, PositionTexteInCell.Centre, "Paramètre")
        AddCellule(LCol(1), 4, PositionTexteInCell.Centre, "\SG\s")
        AddCellule(LCol(2), 4, PositionTexteInCell.Centre, "Comb.")
        If lAngle Then
            AddCellule(LCol(3), 4, PositionTexteInCell.Centre, "Angle")
        End If
        AddCellule(LCol(4), 4, PositionTexteInCell.Centre, "Am/Av")
        AddCellule(LCol(5), 4, PositionTexteInCell.Centre, "\Sq\s\-Critique\=")
        If lDCrit = True Then
            AddCellule(LCol(6), 4, PositionTexteInCell.Centre, "t\-Critique\=")
        End If

        ' The second header row holds the units under the same columns. The empty cells keep the
        ' first three columns aligned with the row above.
        InitialiseLigne(NCOL, 1.6F, LTotale, True, False, True)
        AddCellule(LCol(0), 5, PositionTexteInCell.Centre, "")
        AddCellule(LCol(1), 4, PositionTexteInCell.Centre, "")
        AddCellule(LCol(2), 4, PositionTexteInCell.Centre, "")
        If lAngle Then
            AddCellule(LCol(3), 4, PositionTexteInCell.Centre, "(°)")
        End If
        AddCellule(LCol(4), 4, PositionTexteInCell.Centre, "(m\+-1\=)")
        AddCellule(LCol(5), 4, PositionTexteInCell.Centre, "(°C)")
        If lDCrit = True Then
            AddCellule(LCol(6), 4, PositionTexteInCell.Centre, "(s)")
        End If
    End Sub
    ''' <summary>
    ''' Prints the global fire inputs, one line each. Every line is built as prefix, BlocFEU label,
    ''' symbol with "= ", formatted value and unit, and ends with a blank line. The values come from
    ''' module-level variables set elsewhere.
    ''' </summary>
    Private Sub EditeParametresCalculIncendie()
        Dim s() As String

        AddTitre(2, BlocFEU.Item("PARAMETERS"))

        ' ReDim s(4) makes five elements (0 to 4) because VB upper bounds are inclusive.
        ' String.Concat then joins them into one report line.
        ReDim s(4)
        s(0) = DTAB01
        s(1) = BlocFEU.Item("REFTEMP")
        s(2) = "\T50\Sq\s\-ref\=\T53= "
        ' TempRef and IncrementT are printed with "0.", so only the whole number appears.
        s(3) = Format(TempRef, "0.")
        s(4) = " °C"
        AddLigneNDC(String.Concat(s))

        ReDim s(4)
        s(0) = DTAB01
        s(1) = BlocFEU.Item("INCTIME")
        s(2) = "\T50\SD\st\T53= "
        s(3) = Format(IncrementT, "0.")
        s(4) = " s"
        AddLigneNDC(String.Concat(s))

        AddLigneNDC(DTAB01 & BlocFEU.Item("SHADOWEFFECT") & "\T50k\-sh\=\T53= " & GetStringInUnit(kEffetOmbre, Enu_TypeVariable.SansDimension, 3, 3))

        ReDim s(4)
        s(0) = DTAB01
        s(1) = BlocFEU.Item("CONVECTION")
        s(2) = "\T50\Sa\s\-c\=\T53= "
        s(3) = GetStringInUnit(ConvectionAcier, Enu_TypeVariable.SansDimension, 3, 3)
        s(4) = " W/m\+2\=K"
        AddLigneNDC(String.Concat(s))

        AddLigneNDC(DTAB01 & BlocFEU.Item("FACTEURFORME") & "\T50\SF\s\T53= " & GetStringInUnit(FireFacteurForme, Enu_TypeVariable.SansDimension, 3, 3))
        AddLigneNDC(DTAB01 & BlocFEU.Item("EMISSSTEEL") & "\T50\Se\s\-m\=\T53= " & GetStringInUnit(EmissiviteAcier, Enu_TypeVariable.SansDimension, 3, 3))
        AddLigneNDC(DTAB01 & BlocFEU.Item("EMISSFIRE") & "\T50\Se\s\-f\=\T53= " & GetStringInUnit(EmissiviteFeu, Enu_TypeVariable.SansDimension, 3, 3))

        SauteLigne()
    End Sub
    ''' <summary>
    ''' Prints the one-line critical fire duration summary. It applies only to steel-only and
    ''' propped composite beams, and only when fire combinations are defined and expert mode is on.
    ''' Every other case writes nothing, not even the title.
    ''' </summary>
    Private Sub EditeUltraSyntheseFeu(ByVal MyBeam As Cls_Beam)
        Dim str() As String
        Dim DureeCritique As Double

        Select Case MyBeam.Type
            Case Cls_Beam.Enu_TypeBeam.HauteurConstante, Cls_Beam.Enu_TypeBeam.PoutreMixte
                If IlYaCombinaisonsIncendiesDefinies(MyBeam) And InfoACB.lExpert Then

                    DureeCritique = DureeCritiquePoutre(MyBeam)

                    AddTitre(2, BlocFEU.Item("TITLE").ToUpper)

                    ReDim str(4)
                    str(0) = "\TW3"
                    str(1) = BlocFEU.Item("DCRITIQUE")
                    str(2) = "\T60t\-Crit\= = "
                    ' The duration is held in seconds and shown in minutes; for example, 5460 s
                    ' gives "91 min".
                    str(3) = VB.Format(DureeCritique / 60, "0")
                    str(4) = " min"
                    AddLigneNDC(String.Concat(str))
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The critical duration is the smallest Duree over all fire checks, because the first check to
    ''' fail governs. For example, a flexion duration of 3600 and a shear duration of 2700 give
    ''' 2700.
    ''' </summary>
    Private Function DureeCritiquePoutre(ByVal MyBeam As Cls_Beam) As Double
        Dim DureeCritique As Double

        DureeCritique = MyBeam.VerificationsFeu.NetFlexion.Duree

        DureeCritique = Math.Min(DureeCritique, MyBeam.VerificationsFeu.NetFlexion.Duree)
        DureeCritique = Math.Min(DureeCritique, MyBeam.VerificationsFeu.NetInteractionMN.Duree)
        DureeCritique = Math.Min(DureeCritique, MyBeam.VerificationsFeu.NetNormal.Duree)
        DureeCritique = Math.Min(DureeCritique, MyBeam.VerificationsFeu.NetTranchant.Duree)
        DureeCritique = Math.Min(DureeCritique, MyBeam.VerificationsFeu.NetInteractionMV.Duree)
        DureeCritique = Math.Min(DureeCritique, MyBeam.VerificationsFeu.NetInteractionNV.Duree)
        DureeCritique = Math.Min(DureeCritique, MyBeam.VerificationsFeu.NetInteractionMNV.Duree)
        DureeCritique = Math.Min(DureeCritique, MyBeam.VerificationsFeu.StabiliteMontant.Duree)
        DureeCritique = Math.Min(DureeCritique, MyBeam.VerificationsFeu.CisaillementMontant.Duree)
        DureeCritique = Math.Min(DureeCritique, MyBeam.VerificationsFeu.BrutCisaillement.Duree)

        ' Lateral-torsional buckling (Deversement) counts only for steel-only beams without
        ' continuous lateral restraint. In every other case its Duree is ignored, even when it is
        ' lower.
        If MyBeam.Type = Cls_Beam.Enu_TypeBeam.HauteurConstante And Not MyBeam.MaintienLateral.lContinu Then
            DureeCritique = Math.Min(DureeCritique, MyBeam.VerificationsFeu.Deversement.Duree)
        End If

        Return DureeCritique
    End Function
    ''' <summary>
    ''' For each fire check that has a governing combination, calls the shared detail editors with
    ''' the fire combination coefficients and the "UF" title prefix. The checks run in report order:
    ''' flexion, normal force, shear, M-N-V interaction, CisaillementMontant, StabiliteMontant, then
    ''' Deversement.
    ''' </summary>
    Private Sub EditDetailleeCalculIncendie(ByVal MyBeam As Cls_Beam)
        '-Edition de la Note de calcul de la Verification
        Dim iCase As Integer
        Dim iSousCombinaison As Integer
        Dim i As Integer
        Dim iComb As Integer
        Dim iRef As Integer
        Dim iA0 As Integer
        Dim Angle As Double
        Dim lMixteEtai As Boolean
        Dim titre As String
        ' Five lists, indices 0 to 4, are filled from MyBeam.CoefCombFeu, which must therefore
        ' hold entries 0 to 4. The loop over j from 1 to Count copies indices 0 to Count−1, and an
        ' empty entry yields an empty list.
        Dim ListeCoefSelonCasCmb(4) As List(Of Double)

        lMixteEtai = (MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreMixte)
        ' iCase 0 and iSousCombinaison 2 are passed unchanged to every detail editor below.
        iCase = 0
        iSousCombinaison = 2

        For i = 0 To 4
            ListeCoefSelonCasCmb(i) = New List(Of Double)
            For j = 1 To MyBeam.CoefCombFeu(i).Count
                ListeCoefSelonCasCmb(i).Add(MyBeam.CoefCombFeu(i)(j - 1))
            Next
        Next
        titre = "UF"

        AddTitre(2, BlocELU.Item("DETAILCHECK"))

        iComb = MyBeam.VerificationsFeu.NetFlexion.IndicesMax.iCombinaison
        iRef = MyBeam.VerificationsFeu.NetFlexion.IndicesMax.iReference
        Angle = MyBeam.VerificationsFeu.AngleELUFlexionNet
        ' An iCombinaison of -1 means no governing fire combination was found, so that check's
        ' detail is skipped.
        If iComb > -1 Then
            EditionDetailOuvertureGammaM(MyBeam, lMixteEtai, ListeCoefSelonCasCmb, iCase, iSousCombinaison, iRef, iComb, titre, Angle, True, True, True, False, 0, 0, 0)
        End If

        iComb = MyBeam.VerificationsFeu.NetNormal.IndicesMax.iCombinaison
        iRef = MyBeam.VerificationsFeu.NetNormal.IndicesMax.iReference
        Angle = MyBeam.VerificationsFeu.AngleELUNormalNet
        If iComb > -1 Then
            EditionDetailOuvertureGammaN(MyBeam, lMixteEtai, ListeCoefSelonCasCmb, iCase, iSousCombinaison, iRef, iComb, True, True, titre, Angle, True, False, 0, 0, 0)
        End If

        iComb = MyBeam.VerificationsFeu.NetTranchant.IndicesMax.iCombinaison
        iRef = MyBeam.VerificationsFeu.NetTranchant.IndicesMax.iReference
        Angle = MyBeam.VerificationsFeu.AngleELUTranchantNet
        If iComb > -1 Then
            EditionDetailOuvertureGammaV(MyBeam, lMixteEtai, ListeCoefSelonCasCmb, iCase, iSousCombinaison, iRef, iComb, titre, Angle, True, True, True, False, 0, 0, 0)
        End If

        iComb = MyBeam.VerificationsFeu.NetInteractionMNV.IndicesMax.iCombinaison
        iRef = MyBeam.VerificationsFeu.NetInteractionMNV.IndicesMax.iReference
        Angle = MyBeam.VerificationsFeu.AngleELUInteractionMNV
        If iComb > -1 Then
            EditionDetailOuvertureGammaMNV(MyBeam, lMixteEtai, ListeCoefSelonCasCmb, iCase, iSousCombinaison, iRef, iComb, titre, Angle, True, True, True, False, 0, 0, 0)
        End If

        ' iComb is reset to -1 so that when CisaillementMontant has no positive reference, its
        ' detail is skipped. Without the reset it would run with the
        ' combination left over from the M-N-V check.
        iComb = -1
        If MyBeam.VerificationsFeu.CisaillementMontant.IndicesMax.iReference > 0 Then
            iA0 = MyBeam.VerificationsFeu.CisaillementMontant.IndicesMax.iReference
            iComb = MyBeam.VerificationsFeu.CisaillementMontant.IndicesMax.iCombinaison
        End If
        If iComb > -1 Then
            EditionDetailShearMontant(MyBeam, lMixteEtai, ListeCoefSelonCasCmb, iCase, iSousCombinaison, iA0, iComb, 0, titre, True, False, 0, 0, 0)
        End If

        ' The stability detail needs a positive reference index. If there is none, the whole block
        ' is skipped.
        If MyBeam.VerificationsFeu.StabiliteMontant.IndicesMax.iReference > 0 Then
            iA0 = MyBeam.VerificationsFeu.StabiliteMontant.IndicesMax.iReference
            iComb = MyBeam.VerificationsFeu.StabiliteMontant.IndicesMax.iCombinaison

            If iComb > -1 Then
                ' Propped composite beams use the composite stability editor and steel-only beams
                ' use the other one. Both receive the check's critical temperature.
                If lMixteEtai Then
                    EditionDetailStabiliteMontantMixte(MyBeam, ListeCoefSelonCasCmb, iCase, iSousCombinaison, iA0, iComb, titre, True, MyBeam.VerificationsFeu.StabiliteMontant.TCritique)
                Else
                    EditionDetailStabiliteMontant(MyBeam, 0, ListeCoefSelonCasCmb, iCase, iSousCombinaison, iA0, iComb, titre, True, MyBeam.VerificationsFeu.StabiliteMontant.TCritique)
                End If
            End If
        End If

        ' Needs both a nonzero criterion, of either sign through Abs, and a valid combination
        ' index before the Deversement detail is printed.
        If Math.Abs(MyBeam.VerificationsFeu.Deversement.Critere) > 0 And MyBeam.VerificationsFeu.Deversement.IndicesMax.iCombinaison > -1 Then
            EditionDetailDeversement(MyBeam, ListeCoefSelonCasCmb, 0, iCase, iSousCombinaison, titre, MyBeam.VerificationsFeu.Deversement.IndicesMax.iReference, MyBeam.VerificationsFeu.Deversement.IndicesMax.iCombinaison, True, MyBeam.VerificationsFeu.Deversement.TCritique)
        End If

    End Sub
    ''' <summary>
    ''' Prints the minimum transverse reinforcement with its reference, then the required values. In
    ''' pure bending the required value equals the minimum. A solid slab without lPreDalle splits it
    ''' equally between top and bottom, so 2.00 cm²/m becomes 1.00 for each layer. Outside pure
    ''' bending the computed RebarTop/RebarBot values are printed instead.
    ''' </summary>
    Private Sub EditionArmaturesTransversalesSynthese(ByVal MyBeam As Cls_Beam, ByVal lPureBending As Boolean)

        Dim str() As String

        ReDim str(4)
        str(0) = "\TW3"
        str(1) = BlocREB.Item("MINIREBAR")
        str(2) = "\T40= "
        str(3) = GetStringInUnit(MyBeam.TauLongi.AsfSurSfMin, Enu_TypeVariable.AireCM2, 4, 2, False)
        str(4) = " cm\+2\=/m"
        AddLigneNDC(String.Concat(str))

        AddLigneNDC("\TW3" & BlocREB.Item("MINIREBARREF"))
        SauteLigne()

        AddLigneNDC("\TW3" & BlocREB.Item("REQUIREDREBAR"))
        If lPureBending Then
            AddLigneNDC("\T25" & BlocREB.Item("PUREBENDING"))
            AddLigneNDC("\T25" & BlocREB.Item("REQUIREDEQMIN"))
            ' Only a cast-in-place solid slab (DallePleine without lPreDalle) reports two layers.
            ' Every other slab reports a single As/sf value.
            If MyBeam.Dalle.dType = cls_Dalle.Enu_TypeDalle.DallePleine And Not MyBeam.Dalle.lPreDalle Then
                ReDim str(4)
                str(0) = "\T25"
                str(1) = BlocREB.Item("TOPL")
                str(2) = "  A\-t\=/s\T40= "
                str(3) = GetStringInUnit(MyBeam.TauLongi.AsfSurSfMin / 2, Enu_TypeVariable.AireCM2, 4, 2, False)
                str(4) = " cm\+2\=/m"
                AddLigneNDC(String.Concat(str))

                ReDim str(4)
                str(0) = "\T25"
                str(1) = BlocREB.Item("BOTL")
                str(2) = "  A\-b\=/s\T40= "
                str(3) = GetStringInUnit(MyBeam.TauLongi.AsfSurSfMin / 2, Enu_TypeVariable.AireCM2, 4, 2, False)
                str(4) = " cm\+2\=/m"
                AddLigneNDC(String.Concat(str))
            Else
                AddLigneNDC("\T25A\-s\=/s\-f\=\T40= " & GetStringInUnit(MyBeam.TauLongi.AsfSurSfMin, Enu_TypeVariable.AireCM2, 4, 2, False) & " cm\+2\=/m")

            End If

        Else
            ' Outside pure bending, a slab that is not a cast-in-place solid slab prints only
            ' RebarTop's value as its single As/sf.
            If MyBeam.Dalle.dType = cls_Dalle.Enu_TypeDalle.DallePleine And Not MyBeam.Dalle.lPreDalle Then
                ReDim str(4)
                str(0) = "\T25"
                str(1) = BlocREB.Item("TOPL")
                str(2) = "  A\-t\=/s\-t\=\T40= "
                str(3) = GetStringInUnit(MyBeam.TauLongi.RebarTop.AsfSurSf, Enu_TypeVariable.AireCM2, 4, 2, False)
                str(4) = " cm\+2\=/m"
                AddLigneNDC(String.Concat(str))

                ReDim str(4)
                str(0) = "\T25"
                str(1) = BlocREB.Item("BOTL")
                str(2) = "  A\-b\=/s\-b\=\T40= "
                str(3) = GetStringInUnit(MyBeam.TauLongi.RebarBot.AsfSurSf, Enu_TypeVariable.AireCM2, 4, 2, False)
                str(4) = " cm\+2\=/m"
                AddLigneNDC(String.Concat(str))
            Else
                AddLigneNDC("\T25A\-s\=/s\-f\=\T40= " & GetStringInUnit(MyBeam.TauLongi.RebarTop.AsfSurSf, Enu_TypeVariable.AireCM2, 4, 2, False) & " cm\+2\=/m")

            End If

        End If

    End Sub
    ''' <summary>
    ''' Chooses the picture and the warning lines from the slab configuration. A solid slab with
    ''' lPreDalle, or without it, adds a surface warning in the latter case. A deck spanning
    ''' longitudinally gets the general lines. A transverse deck that is continuous over supports,
    ''' or not, gets the four WARNINGBACP lines plus two lines specific to that case.
    ''' </summary>
    Private Sub EditionsArmaturesTransversalesHypothese(ByVal MyBeam As Cls_Beam)

        AddTitre(3, BlocREB.Item("ASSUMPTIONS"))
        If MyBeam.Dalle.dType = cls_Dalle.Enu_TypeDalle.DallePleine Then
            If MyBeam.Dalle.lPreDalle Then
                AddLigneNDC("\IMG IMAGE -1 35 0 NOCADRE PLAINP ")
                SauteLigne()
                AddLigneNDC("\TW3" & BlocREB.Item("ASSUMPTIONUNI"))
                AddLigneNDC("\TW3" & BlocREB.Item("WARNINGGENERAL"))
                AddLigneNDC("\TW3" & BlocREB.Item("WARNINGGENERAL2"))
            Else
                AddLigneNDC("\IMG IMAGE -1 35 0 NOCADRE PLAIN ")
                SauteLigne()
                AddLigneNDC("\TW3" & BlocREB.Item("ASSUMPTIONUNI"))
                AddLigneNDC("\TW3" & BlocREB.Item("WARNINGGENERAL"))
                AddLigneNDC("\TW3" & BlocREB.Item("WARNINGGENERAL2"))
                AddLigneNDC("\TW3" & BlocREB.Item("WARNINGSURFBB"))
            End If
        Else
            ' For a non-solid slab the deck data in Dalle.Bac decides the branch, so Bac must be
            ' set for those slab types.
            If MyBeam.Dalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Longitudinal Then
                AddLigneNDC("\IMG IMAGE -1 35 0 NOCADRE BACL ")
                SauteLigne()
                AddLigneNDC("\TW3" & BlocREB.Item("ASSUMPTIONUNI"))
                AddLigneNDC("\TW3" & BlocREB.Item("WARNINGGENERAL"))
                AddLigneNDC("\TW3" & BlocREB.Item("WARNINGGENERAL2"))
            Else
                If MyBeam.Dalle.Bac.lBacContinuSurApp Then

                    AddLigneNDC("\IMG IMAGE -1 35 0 NOCADRE BACPC ")
                    SauteLigne()
                    AddLigneNDC("\TW3" & BlocREB.Item("ASSUMPTIONUNI"))
                    AddLigneNDC("\TW3" & BlocREB.Item("WARNINGGENERAL"))
                    AddLigneNDC("\TW3" & BlocREB.Item("WARNINGGENERAL2"))

                    AddLigneNDC("\TW3" & BlocREB.Item("WARNINGBACP1"))
                    AddLigneNDC("\TW3" & BlocREB.Item("WARNINGBACP2"))
                    AddLigneNDC("\TW3" & BlocREB.Item("WARNINGBACP3"))
                    AddLigneNDC("\TW3" & BlocREB.Item("WARNINGBACP4"))

                    AddLigneNDC("\TW3" & BlocREB.Item("WARNINGBACPC"))
                    AddLigneNDC("\TW3" & BlocREB.Item("WARNINGBACPC2"))

                Else
                    AddLigneNDC("\IMG IMAGE -1 35 0 NOCADRE BACPNC ")
                    SauteLigne()
                    AddLigneNDC("\TW3" & BlocREB.Item("ASSUMPTIONUNI"))
                    AddLigneNDC("\TW3" & BlocREB.Item("WARNINGGENERAL"))
                    AddLigneNDC("\TW3" & BlocREB.Item("WARNINGGENERAL2"))

                    AddLigneNDC("\TW3" & BlocREB.Item("WARNINGBACP1"))
                    AddLigneNDC("\TW3" & BlocREB.Item("WARNINGBACP2"))
                    AddLigneNDC("\TW3" & BlocREB.Item("WARNINGBACP3"))
                    AddLigneNDC("\TW3" & BlocREB.Item("WARNINGBACP4"))

                    AddLigneNDC("\TW3" & BlocREB.Item("WARNINGBACPNC"))
                    AddLigneNDC("\TW3" & BlocREB.Item("WARNINGBACPNC2"))

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Entry point of the transverse reinforcement section. If OptionsLogiciel.lMinDegConnexion is
    ''' set and the minimum connection degree is not reached, the whole section is left out,
    ''' including the page break. Otherwise it prints the synthesis, the summary and the
    ''' assumptions, then the detailed tau longi output unless the beam is in pure bending.
    ''' </summary>
    Private Sub EditionArmaturesTransversales(ByVal MyBeam As Cls_Beam)

        Dim Col As Integer
        Dim iComb As Integer
        Dim lMinReached As Boolean
        Dim lPureBending As Boolean
        Dim Critere As Double
        Dim DegreMini As Double
        Dim TableauSensRupture As String
        Dim TableauResume As String
        Dim TableauTexte As String
        Dim str(4) As String

        lPureBending = MyBeam.TauLongi.lFlexionPure
        ' Reads the minimum connection degree from VerificationsMixtes(0), so that element must
        ' exist.
        DegreMini = MyBeam.VerificationsMixtes(0).DegreConnexionMini

        ' Fills Critere, iComb and lMinReached by reference. Only lMinReached is used before
        ' Critere is reassigned below.
        GetCheckDegreConnexion(MyBeam, DegreMini, Critere, iComb, lMinReached)

        If OptionsLogiciel.lMinDegConnexion Then
            If lMinReached = False Then
                Exit Sub
            End If
        End If

        SautePage()

        AddTitre(2, BlocREB.Item("TREBAR"))
        AddLigneNDC(TABW2 & BlocREB.Item("INTRO"))
        AddLigneNDC(TABW2 & BlocREB.Item("REFERENCE"), 1)

        AddTitre(3, BlocREB.Item("SYNTHESIS"))

        If lPureBending = False Then
            'Béton à l'ELU - Bilan
            AddLigneNDC("\TW3" & BlocREB.Item("CONCRETECRIT"))
            ' For a cast-in-place solid slab the larger of the two CritereBeton values governs.
            ' For example, 0.82 against 0.64 gives Col 0, and equal values give Col 1. Every other
            ' slab always uses Col 0.
            If MyBeam.Dalle.dType = cls_Dalle.Enu_TypeDalle.DallePleine And Not MyBeam.Dalle.lPreDalle Then
                If MyBeam.TauLongi.CritereBeton(0) > MyBeam.TauLongi.CritereBeton(1) Then
                    Col = 0
                Else
                    Col = 1
                End If
            Else
                Col = 0
            End If

            Critere = MyBeam.TauLongi.CritereBeton(Col)

            ' MiseEnFormeSyntheseELU returns the three text pieces for this criterion through its
            ' string arguments, which are then placed into the line below.
            MiseEnFormeSyntheseELU(Critere, "\T85", TableauSensRupture, TableauResume, TableauTexte)

            ' Six elements (0 to 5) are needed this time, because the summary text is appended
            ' after the value.
            ReDim str(5)
            str(0) = "\T25"
            str(1) = TableauSensRupture
            str(2) = "\SG\-t\sc\=\T40= "
            str(3) = GetStringInUnit(Critere, Enu_TypeVariable.SansDimension, 4, 3)
            str(4) = TableauTexte
            str(5) = TableauResume
            AddLigneNDC(String.Concat(str))

            ReDim str(4)
            str(0) = "\T25"
            str(1) = BlocREB.Item("OBTAINED")
            str(2) = " : \Sq\s\T40= "
            ' TetaBeton uses the same Col, so the printed angle belongs to the governing concrete
            ' criterion.
            str(3) = GetStringInUnit(MyBeam.TauLongi.TetaBeton(Col), Enu_TypeVariable.SansDimension, 4, 0)
            str(4) = "°"
            AddLigneNDC(String.Concat(str))

            SauteLigne()
        End If

        EditionArmaturesTransversalesSynthese(MyBeam, lPureBending)
        EditionsArmaturesTransversalesHypothese(MyBeam)

        If lPureBending = False Then
            EditionDetailleeTauLongi(MyBeam)
        End If



    End Sub
    ''' <summary>
    ''' Finds the range searched for minimum reinforcement around section iSec and returns its
    ''' length through DeltaX. NRdDalle is built only on the first max-moment call, while lInitNRd
    ''' is True. The caller keeps the array and the flag between calls, so later sections reuse it.
    ''' </summary>
    Private Sub EditionDetailleeSegmentCritique(ByVal MyBeam As Cls_Beam, ByRef NRdDalle() As Double, ByRef lInitNRd As Boolean, ByVal iSec As Integer, ByVal lMMax As Boolean, ByRef DeltaX As Double)

        Dim dX1 As Double
        Dim dX2 As Double
        Dim dgrSection As Double
        Dim i1 As Integer
        Dim i2 As Integer
        Dim GeoDalle(,) As Double
        Dim bEff0() As Double

        Dim lPleineCritique As Boolean
        Dim TableauTexte As String
        Dim TableauResume As String
        Dim s() As String
        Dim xSec As Double

        xSec = MyBeam.xSec(iSec)

        ' Only the max-moment case uses NRdDalle. Clearing lInitNRd afterwards stops the slab
        ' resistances from being recomputed for later sections.
        If lInitNRd = True And lMMax Then
            InitialiseDimensionsDalleGD(MyBeam, GeoDalle)
            InitialiseDimensionsDalle(MyBeam, MyBeam.Gamma.GammaM0, MyBeam.Gamma.GammaC, MyBeam.Gamma.GammaV, MyBeam.Gamma.GammaV2, Nothing, bEff0)

            PrepareNRdDalle(MyBeam, GeoDalle, bEff0, MyBeam.Gamma.GammaM0, MyBeam.Gamma.GammaC, NRdDalle)

            GeoDalle = Nothing
            bEff0 = Nothing
            lInitNRd = False
        End If

        If lMMax Then
            TableauResume = "(" & BlocREB.Item("RSECBMAX") & ")"
            ' AnalyseDiagrammeNRD returns the section indices i1 and i2 bounding the segment
            ' around iSec. When both equal iSec, the range runs from the section to its nearer
            ' support.
            AnalyseDiagrammeNRD(NRdDalle, MyBeam.nSec, iSec, i1, i2)
            If i1 = iSec And i2 = iSec Then
                TableauTexte = "(" & BlocREB.Item("PARTIALC") & ")"
                lPleineCritique = True
            Else
                lPleineCritique = False
                TableauTexte = "(" & BlocREB.Item("FULLC") & ")"
                dX1 = MyBeam.xSec(i1)
                ' dX1 is the distance from the left end to section i1, and dX2 is the distance
                ' from section i2 to the right end; the shorter one is kept. For example, with
                ' span 8, xSec(i1) = 2.5 and xSec(i2) = 6, dX1 is 2.5, dX2 is 2, and DeltaX is 2.
                dX2 = MyBeam.PorteeH - MyBeam.xSec(i2)

                DeltaX = Math.Min(dX1, dX2)
            End If
        Else
            TableauResume = "(" & BlocREB.Item("RSECCLOAD") & ")"
            TableauTexte = ""
            lPleineCritique = True
        End If

        If lPleineCritique Then
            ' A section at or left of midspan, with a 0.01 tolerance, measures to the left
            ' support. For span 8, xSec 3 gives [0 ; 3] with DeltaX 3, while xSec 5 gives [5 ; 8]
            ' with DeltaX 3.
            If xSec <= MyBeam.PorteeH / 2 + 0.01 Then
                TableauResume = "[0 ; " & GetStringInUnit(xSec, Enu_TypeVariable.Longueur, 4, 3, True) & "]"
                DeltaX = xSec
            Else
                TableauResume = "[" & GetStringInUnit(xSec, Enu_TypeVariable.Longueur, 4, 3) & " ; " & GetStringInUnit(MyBeam.PorteeH, Enu_TypeVariable.Longueur, 4, 3, True) & "]"
                DeltaX = MyBeam.PorteeH - xSec
            End If
        Else
            ' dX1 equal to DeltaX means the left side was kept, and ties also go left. The printed
            ' interval then starts at 0; otherwise it runs from xSec to the span end.
            If dX1 = DeltaX Then
                TableauResume = "[0 ; " & GetStringInUnit(xSec, Enu_TypeVariable.Longueur, 4, 3, True) & "]"
            Else
                TableauResume = "[" & GetStringInUnit(xSec, Enu_TypeVariable.Longueur, 4, 3) & " ; " & GetStringInUnit(MyBeam.PorteeH, Enu_TypeVariable.Longueur, 4, 3, True) & "]"
            End If
        End If

        '-Zone de recherche des armatures minimales
        ReDim s(5)
        s(0) = DTAB01
        s(1) = BlocREB.Item("RRANGE")
        s(2) = "\T50"
        s(3) = TableauResume
        s(4) = "\T70"
        s(5) = TableauTexte
        AddLigneNDC(String.Concat(s))

        ReDim s(5)
        s(0) = DTAB01
        s(1) = BlocREB.Item("RRANGEL")
        s(2) = "\T50\SD\sx\T56=\T58"
        s(3) = GetStringInUnit(DeltaX, Enu_TypeVariable.Longueur, 4, 3, True)
        s(4) = "\T70"
        s(5) = TableauTexte
        AddLigneNDC(String.Concat(s))

    End Sub

End Module
