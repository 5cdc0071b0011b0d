Module Mod_TablesACB
    ''' <summary>
    ''' Sentinel meaning "no fire maximum recorded yet": TraiteCritereFeuModeTable replaces it with
    ''' the first criterion it sees instead of taking a minimum against it.
    ''' </summary>
    Const QMAXINIT = -99.0#
    ''' <summary>
    ''' Serviceability options read only by SyntheseQTable. lRetrait adds the shrinkage deflection,
    ''' lContreF subtracts the creep share, and lCritereQVar and lCritereFreq enable the
    ''' variable-load deflection and frequency checks. lELSReel selects plain sums of deflections
    ''' instead of factored sums divided by RatioUE. The two Fleche*_Maxi values divide the span to
    ''' give each deflection limit.
    ''' </summary>
    Public Structure str_OptionsELS
        Dim lRetrait As Boolean
        Dim lContreF As Boolean
        Dim lCritereQVar As Boolean
        Dim lCritereFreq As Boolean
        Dim FrequenceMin As Double
        Dim FreqRatioQ As Double
        Dim FlecheQ_Maxi As Double
        Dim FlecheT_Maxi As Double
        Dim RatioUE As Double
        Dim lELSReel As Boolean
    End Structure
    ''' <summary>
    ''' Temperature and lTempCalcul are parallel arrays indexed 0 to NbTemp - 1. TraitePoutreInTable
    ''' reads both at every index in that range, so both must hold at least NbTemp entries when
    ''' lFire is True.
    ''' </summary>
    Public Structure struc_OptionsFIRE
        Dim lFire As Boolean
        Dim Temperature() As Double
        Dim lTempCalcul() As Boolean
        Dim NbTemp As Integer
    End Structure
    ''' <summary>
    ''' Identifies the check that governs the last ratio computed. EcrireResultatTable turns it into
    ''' a numeric code. Nul means no ratio exceeded zero; Impossible means the load search stopped
    ''' without a usable load.
    ''' </summary>
    Private Enum Enu_Critere
        Nul = 0
        Impossible
        Deversement
        FlecheTotale
        FlecheQVariable
        Frequence
        VierendelM
        VierendelN
        VierendelV
        VierendelNV
        VierendelMV
        VierendelMNV
        VierendelMN
        VoilementCisaillement
        VoilementCisaillementInteraction
        MontantCisaillement
        MontantStabilité
        SectionBruteFlexion
        SectionBruteCisaillement
        SectionBruteInteraction
    End Enum
    ''' <summary>
    ''' Shows the table screen modally and releases it once the dialog closes.
    ''' </summary>
    Public Sub PiloteCalculModeTable()
        Frm_TableScreen.ShowDialog()
        Frm_TableScreen.Dispose()
    End Sub
    Public Sub PiloteTables(ByVal FileIns As String, ByRef lOK As Boolean)
        Dim MyFile As New cls_LinesOfFile(FileIns, True)
        Dim FileMixte As String
        Dim FileAcier As String
        Dim Folder As String
        Dim PointFile As New List(Of String)
        Dim FileIn As String
        Dim FileOut As String
        Dim nPoints As Integer
        Dim QMAXI As Double
        Dim TMAXI As Double
        Dim [iF] As Integer
        Dim iC As Integer
        Dim ColIndex As Integer
        Dim lImposerD As Boolean
        lOK = True
        ' The screen is shown without blocking, and DoEvents lets it paint before the file is
        ' processed.
        Frm_TableScreen.Show()
        Application.DoEvents()
        ' Only the text after the first "=" on each header line is kept, trimmed of spaces.
        [iF] = 0 : ColIndex = MyFile.Lines([iF]).IndexOf("=")
        If ColIndex >= 0 Then Folder = MyFile.Lines([iF]).Substring(ColIndex + 1).Trim Else lOK = False : Exit Sub
        [iF] = 1 : ColIndex = MyFile.Lines([iF]).IndexOf("=")
        If ColIndex >= 0 Then
            QMAXI = TraiteReal(MyFile.Lines([iF]).Substring(ColIndex + 1).Trim)
        Else
            lOK = False : Exit Sub
        End If
        [iF] = 2 : ColIndex = MyFile.Lines([iF]).IndexOf("=")
        If ColIndex >= 0 Then
            TMAXI = TraiteReal(MyFile.Lines([iF]).Substring(ColIndex + 1).Trim)
        Else
            lOK = False : Exit Sub
        End If
        [iF] = 3 : ColIndex = MyFile.Lines([iF]).IndexOf("=")
        If ColIndex >= 0 Then
            ' Only the exact text EN1993 selects EN1993_1_1. Any other value, including an empty
            ' one, gives EN10025. NormeAcier is not declared in this module, so the choice
            ' outlives this call.
            If MyFile.Lines([iF]).Substring(ColIndex + 1).Trim = "EN1993" Then NormeAcier = Cls_Acier.Enu_NormeAcier.EN1993_1_1 Else NormeAcier = Cls_Acier.Enu_NormeAcier.EN10025
        Else
            lOK = False : Exit Sub
        End If
        [iF] = 4 : ColIndex = MyFile.Lines([iF]).IndexOf("=")
        If ColIndex >= 0 Then
            ' CInt raises an exception on non-numeric text, so a bad count stops with an error
            ' rather than setting lOK.
            nPoints = CInt(MyFile.Lines([iF]).Substring(ColIndex + 1).Trim)
        Else
            lOK = False : Exit Sub
        End If
        For iC = 1 To nPoints
            [iF] = 4 + iC
            PointFile.Add(MyFile.Lines([iF]).Trim)
        Next
        ' Options of every beam: the two header limits are the span/deflection ratios of the
        ' variable-load and total deflections, checked at characteristic values; shrinkage follows
        ' the program option. The file gives no fire temperature, so fire stays off.
        Dim OptionsELS As str_OptionsELS, OptionsFire As struc_OptionsFIRE
        OptionsELS.FlecheQ_Maxi = QMAXI : OptionsELS.FlecheT_Maxi = TMAXI
        OptionsELS.lCritereQVar = True : OptionsELS.lELSReel = True
        OptionsELS.lRetrait = OptionsLogiciel.lAddShrink
        For iC = 1 To nPoints
            ' Input and output share the beam name and differ only in extension: name B1 gives
            ' Folder\B1.acb and Folder\B1.acr.
            FileIn = Folder & "\" & PointFile(iC - 1) & ".acb"
            FileOut = Folder & "\" & PointFile(iC - 1) & ".acr"
            ' The progress text counts from 1, so the third of five points shows "Tables 3/5".
            AfficherSplash("Tables " & iC & "/" & nPoints)
            TraitePoutreInTable(FileIn, FileOut, OptionsELS, OptionsFire)
        Next
        Frm_TableScreen.Close()
        Frm_TableScreen.Dispose()
    End Sub

    ''' <summary>
    ''' The beam is processed in the shared slot tabPoutres(iPoutreEnCours), and the order of steps
    ''' matters. First the beam is read, then the variable-load search runs and leaves its last
    ''' trial load in loading 1. The beam is then saved back to FileIn before the fire searches run.
    ''' Finally the section factors are computed and the result file is written. RechercheQTableFire
    ''' restores loading 1 when it ends, so the file still records the ambient search result.
    ''' </summary>
    Public Sub TraitePoutreInTable(ByVal FileIn As String, ByVal FileOut As String, ByVal OptionsELS As str_OptionsELS, ByVal OptionsFire As struc_OptionsFIRE)
        Dim Critere As Enu_Critere
        Dim FireResultsWEB() As Double, FireResultsAutre() As Double
        Dim lOK As Boolean
        Dim Massivetes(2) As Double
        Dim [iF] As Integer
        tabPoutres(iPoutreEnCours).ReadBeamInFile(FileIn, lOK)
        ' Critere receives the check that governed the last load the search tried.
        RechercheQTable(tabPoutres(iPoutreEnCours), OptionsELS, Critere)
        ' Loading 1 still holds the last load the search tried, so that load is what is saved to
        ' the beam file.
        tabPoutres(iPoutreEnCours).SaveBeamInFile(FileIn)

        If OptionsFire.lFire Then
            ' The arrays are sized only when fire is on. Otherwise they stay Nothing, and
            ' EcrireResultatTable reads them only when lFire is True.
            ReDim FireResultsWEB(OptionsFire.NbTemp - 1) : ReDim FireResultsAutre(OptionsFire.NbTemp - 1)
            For [iF] = 0 To OptionsFire.NbTemp - 1
                If OptionsFire.lTempCalcul([iF]) Then
                    RechercheQTableFire(tabPoutres(iPoutreEnCours), OptionsFire.Temperature([iF]), FireResultsWEB([iF]), FireResultsAutre([iF]))
                Else
                    ' -1 marks a temperature that was not requested, the same value used for a
                    ' fire search that fails at zero variable load.
                    FireResultsWEB([iF]) = -1 : FireResultsAutre([iF]) = -1
                End If
            Next
        End If
        ' Massivetes is sized 0 to 2, matching the three factors this call fills.
        CalculMassivetesTable(tabPoutres(iPoutreEnCours), Massivetes)
        ' Loading 0's ForceQ1 is written as QPP and loading 1's ForceQ1, the searched load, as
        ' QMax.
        EcrireResultatTable(FileOut, tabPoutres(iPoutreEnCours).Chargements(0).DistributedLoads(0).ForceQ1, tabPoutres(iPoutreEnCours).Chargements(1).DistributedLoads(0).ForceQ1, Critere, OptionsFire.lFire, OptionsFire.NbTemp, FireResultsWEB, FireResultsAutre, Massivetes)
    End Sub

    ''' <summary>
    ''' Three section factors, each a perimeter over an area. Index 0 is from the thinner web. Index
    ''' 1 is from the upper tee. Index 2 is the larger of the upper and lower tees, each with one
    ''' extra flange width added to its perimeter. Both tee heights subtract the radius Diametre/2
    ''' from the distance to a point offset by half the spacing.
    ''' </summary>
    Private Sub CalculMassivetesTable(ByVal MyBeam As Cls_Beam, ByRef Massivetes() As Double)
        Dim AireTeSupBis As Double
        Dim AireTeInfBis As Double
        Dim HarameSup As Double
        Dim HarameInf As Double
        ' calcul de l'arame de la table
        HarameSup = Math.Sqrt((MyBeam.HMembSupOri ^ 2) + ((MyBeam.Espacement / 2) ^ 2)) - MyBeam.Diametre / 2
        HarameInf = Math.Sqrt((MyBeam.HMembInfOri ^ 2) + ((MyBeam.Espacement / 2) ^ 2)) - MyBeam.Diametre / 2
        AireTeSupBis = MyBeam.SectionSup.AireSectionTe(HarameSup)
        AireTeInfBis = MyBeam.SectionInf.AireSectionTe(HarameInf)
        Dim NPEquivalentSup As Double
        Dim NPEquivalentInf As Double
        ' Two exposed faces over the thinner web: a minimum Tw of 0.01 gives 2 / 0.01 = 200.
        Massivetes(0) = 2 / Math.Min(MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw)
        ' Perimeter of two tee stems plus the flange width, plus (π - 4)·Rc. That term is
        ' negative, so it shortens the perimeter: Rc = 0.02 removes about 0.017.
        NPEquivalentSup = (2 * HarameSup + MyBeam.SectionSup.Bf + (Math.PI - 4) * MyBeam.SectionSup.Rc)
        NPEquivalentInf = (2 * HarameInf + MyBeam.SectionInf.Bf + (Math.PI - 4) * MyBeam.SectionInf.Rc)
        Massivetes(1) = NPEquivalentSup / AireTeSupBis
        ' Adds a second flange width to both perimeters before the comparison below. Massivetes(1)
        ' above was taken before this addition and only for the upper tee.
        NPEquivalentSup = NPEquivalentSup + MyBeam.SectionSup.Bf
        NPEquivalentInf = NPEquivalentInf + MyBeam.SectionInf.Bf
        ' The governing factor is the larger of the two tees, so a lower tee with less area but a
        ' similar perimeter wins.
        Massivetes(2) = Math.Max(NPEquivalentSup / AireTeSupBis, NPEquivalentInf / AireTeInfBis)
    End Sub

    ''' <summary>
    ''' All lines are gathered in memory and written by a single EcrireFile call. The file holds the
    ''' dead and searched loads, a criterion code, slab shear for composite beams, fire results per
    ''' temperature and three section factors.
    ''' </summary>
    Private Sub EcrireResultatTable(ByVal FileOut As String, ByVal qPP As Double, ByVal QMax As Double, ByVal Critere As Enu_Critere, ByVal lFire As Boolean, ByVal NbTemp As Integer, ByVal FireResultsWEB() As Double, ByVal FireResultsAutre() As Double, ByVal Massivetes() As Double)
        Dim ResList As New List(Of String)
        Dim Crit As String

        Crit = ""
        ResList.Add(" ---------------------------------- ")
        ResList.Add(" QPP = " & GetStringInUnit(qPP, Enu_TypeVariable.SansDimension, 4, 3, False))
        ResList.Add(" QMax = " & GetStringInUnit(QMax, Enu_TypeVariable.SansDimension, 4, 3, False))
        ' Criterion codes: Nul gives -1, the checks give 1 to 18 and Impossible gives 98. A value
        ' outside these cases falls to 99. The numbering does not follow the enum order, so
        ' changing either requires updating this table.
        Select Case Critere
            Case Enu_Critere.Nul
                Crit = "-1"
            Case Enu_Critere.VierendelM
                Crit = "1"
            Case Enu_Critere.VierendelN
                Crit = "2"
            Case Enu_Critere.VierendelV
                Crit = "3"
            Case Enu_Critere.VierendelMN
                Crit = "4"
            Case Enu_Critere.VierendelMV
                Crit = "5"
            Case Enu_Critere.VierendelNV
                Crit = "6"
            Case Enu_Critere.VierendelMNV
                Crit = "7"
            Case Enu_Critere.VoilementCisaillement
                Crit = "8"
            Case Enu_Critere.VoilementCisaillementInteraction
                Crit = "9"
            Case Enu_Critere.MontantStabilité
                Crit = "10"
            Case Enu_Critere.MontantCisaillement
                Crit = "11"
            Case Enu_Critere.SectionBruteFlexion
                Crit = "12"
            Case Enu_Critere.SectionBruteCisaillement
                Crit = "13"
            Case Enu_Critere.SectionBruteInteraction
                Crit = "14"
            Case Enu_Critere.Deversement
                Crit = "15"
            Case Enu_Critere.FlecheTotale
                Crit = "16"
            Case Enu_Critere.FlecheQVariable
                Crit = "17"
            Case Enu_Critere.Frequence
                Crit = "18"
            Case Enu_Critere.Impossible
                Crit = "98"
            Case Else
                Crit = "99"
        End Select
        ResList.Add(" Critere = " & Crit)
        ' The slab resistance is taken at opening index Ouvertures.Count / 2 rounded by CInt,
        ' which rounds halves to even: 5 openings give CInt(2.5) = 2, 7 give CInt(3.5) = 4.
        If tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Then
            Dim VDalle As Double = VRdDalleOuvertures(tabPoutres(iPoutreEnCours), CInt(tabPoutres(iPoutreEnCours).Ouvertures.Count / 2), tabPoutres(iPoutreEnCours).Gamma.GammaC)
            Dim TextCodeBeton As String
            If OptionsLogiciel.lTranchantDalleEN Then TextCodeBeton = "According to EN" Else TextCodeBeton = "According to ENV"
            ' VDalle is divided by 1000 to match the kN label.
            ResList.Add("   VRdSlab = " & FrmReel(VDalle / 1000, 3) & " kN" & " - " & TextCodeBeton)
        End If
        If lFire Then
            ResList.Add(" Fire = Yes")
            ' Each fire result is written with its zero-based temperature index, first all web
            ' values (WFire), then all other values (OFire).
            For [iF] As Integer = 0 To NbTemp - 1
                ResList.Add("WFire " & [iF] & " = " & GetStringInUnit(FireResultsWEB([iF]), Enu_TypeVariable.SansDimension, 4, 3, False))
            Next
            For [iF] As Integer = 0 To NbTemp - 1
                ResList.Add("OFire " & [iF] & " = " & GetStringInUnit(FireResultsAutre([iF]), Enu_TypeVariable.SansDimension, 4, 3, False))
            Next

        Else
            ResList.Add(" Fire = No")
        End If

        ' The three section factors always follow, in index order 0, 1, 2.
        ResList.Add(" SFWeb  = " & GetStringInUnit(Massivetes(0), Enu_TypeVariable.SansDimension, 4, 3, False))
        ResList.Add(" SFT3   = " & GetStringInUnit(Massivetes(1), Enu_TypeVariable.SansDimension, 4, 3, False))
        ResList.Add(" SFT4   = " & GetStringInUnit(Massivetes(2), Enu_TypeVariable.SansDimension, 4, 3, False))
        EcrireFile(FileOut, ResList)
    End Sub

    ''' <summary>
    ''' Setting Task alone does not repaint during a long loop, so the image is refreshed
    ''' explicitly.
    ''' </summary>
    Private Sub AfficherSplash(ByVal Task As String)
        Frm_TableScreen.Task = Task
        Frm_TableScreen.img_Main.Refresh()
    End Sub
#Region "Calcul pour Ratio == 1.0"
    ''' <summary>
    ''' Finds the largest uniform variable load in loading 1 with a governing ratio of at most 1. It
    ''' first checks that a load of 1 passes: verification set 0, set 1 for unpropped composite
    ''' beams, and the connection degree. It then grows an upper bound tenfold until the ratio
    ''' reaches 1.1, and halves the bracket until it is narrower than 1. Calcul must run before
    ''' every SyntheseQTable call, because that call only reads the verification results Calcul
    ''' leaves on the beam.
    ''' </summary>
    Private Sub RechercheQTable(ByRef MyBeam As Cls_Beam, ByVal OptionsELS As str_OptionsELS, ByRef Critere As Enu_Critere)
        Dim bPhase2 As Boolean
        Dim q1 As Double
        Dim q2 As Double
        Dim Qmoy As Double
        Dim IterG As Boolean
        Dim lDegreOK As Boolean
        Dim lIsMixte As Boolean
        Dim No As Integer
        Dim RatioMaximG As Double
        Dim QMax1E05 As Double
        Dim RatioMaximD As Double
        Dim QMax2E05 As Double

        lIsMixte = (MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreMixte)
        q1 = 1
        ' ForceQ1 and ForceQ2 are always set together, so the trial load is uniform along the
        ' span.
        MyBeam.Chargements(1).DistributedLoads(0).ForceQ1 = q1
        MyBeam.Chargements(1).DistributedLoads(0).ForceQ2 = q1
        Calcul(MyBeam)
        SyntheseQTable(MyBeam, 0, OptionsELS, RatioMaximG, Critere)

        ' If a variable load of 1 already fails, no load in the search range can pass, so the
        ' search stops here.
        If RatioMaximG > 1 Then
            Critere = Enu_Critere.Impossible
            Exit Sub
        End If

        If lIsMixte Then
            ' For an unpropped composite beam, verification set 1 must also pass at load 1.
            ' SyntheseQTable skips deflection and frequency for this set.
            If Not MyBeam.Dalle.lEtaiement Then
                'Pour la poutre mixte, la formule de l'ELU avec étaiement peut aussi donner les conditions les plus défavorables
                SyntheseQTable(MyBeam, 1, OptionsELS, RatioMaximD, Critere)
                If RatioMaximD > 1 Then
                    Critere = Enu_Critere.Impossible
                    Exit Sub
                End If
            End If
            ' The connection degree is checked only at the starting load of 1, not during the
            ' bisection.
            lDegreOK = DegreConnexionOK(MyBeam)
            If Not lDegreOK Then
                Critere = Enu_Critere.Impossible
                Exit Sub
            End If
        End If
        ' The upper bound starts at ten times the dead load. Example: dead load 5 gives q2 = 50. A
        ' zero dead load keeps q2 at zero through every multiplication below.
        q2 = 10 * MyBeam.Chargements(0).DistributedLoads(0).ForceQ1
        MyBeam.Chargements(1).DistributedLoads(0).ForceQ1 = q2
        MyBeam.Chargements(1).DistributedLoads(0).ForceQ2 = q2
        Calcul(MyBeam)
        SyntheseQTable(MyBeam, 0, OptionsELS, QMax2E05, Critere)
        No = 0
        ' Growing until the ratio reaches 1.1, not just 1, gives an upper bound that clearly
        ' fails. At most 10 more decades are tried: 50, 500, up to 5E11.
        Do While QMax2E05 < 1.1# And No < 10
            No = No + 1
            q2 = 10 * q2
            MyBeam.Chargements(1).DistributedLoads(0).ForceQ1 = q2
            MyBeam.Chargements(1).DistributedLoads(0).ForceQ2 = q2

            Calcul(MyBeam)
            SyntheseQTable(MyBeam, 0, OptionsELS, QMax2E05, Critere)
        Loop

        ' The search is abandoned only if the ratio is still below 1 after the growth loop. A
        ' final ratio between 1 and 1.1 is accepted as an upper bound.
        If QMax2E05 < 1 Then
            Critere = Enu_Critere.Impossible
            Exit Sub
        End If

        ' Invariant: q1 passes and q2 fails. Example: 1 to 500 halves to 250.5, and about nine
        ' halvings bring the gap under 1.
        bPhase2 = (Math.Abs(q2 - q1) >= 1)
        Do While bPhase2
            Qmoy = (q2 + q1) / 2.0#
            MyBeam.Chargements(1).DistributedLoads(0).ForceQ1 = Qmoy
            MyBeam.Chargements(1).DistributedLoads(0).ForceQ2 = Qmoy

            Calcul(MyBeam)
            SyntheseQTable(MyBeam, 0, OptionsELS, QMax1E05, Critere)
            ' A ratio of exactly 1 counts as passing and moves the lower bound.
            If QMax1E05 > 1 Then
                q2 = Qmoy
            Else
                q1 = Qmoy
            End If
            ' On exit the beam holds the last midpoint tried, not q1, and Critere comes from that
            ' same midpoint. That midpoint may lie on either side of the limit.
            bPhase2 = (Math.Abs(q2 - q1) >= 1)
        Loop

    End Sub
    ''' <summary>
    ''' Uses the minimum degree stored in verification set 0. Only the ConnexionPropsAreOK flag from
    ''' GetCheckDegreConnexion is returned; the other outputs are discarded.
    ''' </summary>
    Private Function DegreConnexionOK(ByVal MyBeam As Cls_Beam) As Boolean
        Dim DegreConnexionMini As Double
        Dim lDegreOK As Boolean
        Dim DegreConnexionSupMini As Double
        Dim IndiceOuvSupMini As Integer
        Dim ConnexionPropsAreOK As Boolean

        DegreConnexionMini = MyBeam.VerificationsMixtes(0).DegreConnexionMini
        Call GetCheckDegreConnexion(MyBeam, DegreConnexionMini, DegreConnexionSupMini, IndiceOuvSupMini, ConnexionPropsAreOK)
        DegreConnexionOK = ConnexionPropsAreOK
    End Function
    ''' <summary>
    ''' Takes the largest fire ratio among one group of checks. lCritereWEB True keeps only web-post
    ''' shear and stability; False keeps net-section, gross-section and lateral-torsional buckling.
    ''' Comparisons are strict, so on a tie the earlier check keeps Critere. If every ratio is 0 or
    ''' less, the result is 0 with Nul.
    ''' </summary>
    Private Sub SyntheseQTableFire(ByVal MyBeam As Cls_Beam, ByVal lCritereWEB As Boolean, ByRef RatioMax As Double, ByRef Critere As Enu_Critere)
        RatioMax = 0 : Critere = Enu_Critere.Nul

        If Not lCritereWEB And MyBeam.VerificationsFeu.NetFlexion.Critere > RatioMax Then RatioMax = MyBeam.VerificationsFeu.NetFlexion.Critere : Critere = Enu_Critere.VierendelM
        If Not lCritereWEB And MyBeam.VerificationsFeu.NetNormal.Critere > RatioMax Then RatioMax = MyBeam.VerificationsFeu.NetNormal.Critere : Critere = Enu_Critere.VierendelN
        If Not lCritereWEB And MyBeam.VerificationsFeu.NetTranchant.Critere > RatioMax Then RatioMax = MyBeam.VerificationsFeu.NetTranchant.Critere : Critere = Enu_Critere.VierendelV
        If Not lCritereWEB And MyBeam.VerificationsFeu.NetInteractionMN.Critere > RatioMax Then RatioMax = MyBeam.VerificationsFeu.NetInteractionMN.Critere : Critere = Enu_Critere.VierendelMN
        If Not lCritereWEB And MyBeam.VerificationsFeu.NetInteractionMV.Critere > RatioMax Then RatioMax = MyBeam.VerificationsFeu.NetInteractionMV.Critere : Critere = Enu_Critere.VierendelMV
        If Not lCritereWEB And MyBeam.VerificationsFeu.NetInteractionNV.Critere > RatioMax Then RatioMax = MyBeam.VerificationsFeu.NetInteractionNV.Critere : Critere = Enu_Critere.VierendelNV
        If Not lCritereWEB And MyBeam.VerificationsFeu.NetInteractionMNV.Critere > RatioMax Then RatioMax = MyBeam.VerificationsFeu.NetInteractionMNV.Critere : Critere = Enu_Critere.VierendelMNV
        If lCritereWEB And MyBeam.VerificationsFeu.CisaillementMontant.Critere > RatioMax Then RatioMax = MyBeam.VerificationsFeu.CisaillementMontant.Critere : Critere = Enu_Critere.MontantCisaillement
        If lCritereWEB And MyBeam.VerificationsFeu.StabiliteMontant.Critere > RatioMax Then RatioMax = MyBeam.VerificationsFeu.StabiliteMontant.Critere : Critere = Enu_Critere.MontantStabilité
        If Not lCritereWEB And MyBeam.VerificationsFeu.BrutFlexion.Critere > RatioMax Then RatioMax = MyBeam.VerificationsFeu.BrutFlexion.Critere : Critere = Enu_Critere.SectionBruteFlexion
        If Not lCritereWEB And MyBeam.VerificationsFeu.BrutCisaillement.Critere > RatioMax Then RatioMax = MyBeam.VerificationsFeu.BrutCisaillement.Critere : Critere = Enu_Critere.SectionBruteCisaillement
        ' Lateral-torsional buckling counts only for non-composite beams without continuous
        ' lateral restraint.
        Dim lDeversement As Boolean
        If MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Then
            lDeversement = False
        Else
            lDeversement = Not (MyBeam.MaintienLateral.lContinu)
        End If
        ' The buckling ratio is compared by absolute value, so a negative stored value can still
        ' govern.
        If Not lCritereWEB And lDeversement AndAlso Math.Abs(MyBeam.VerificationsFeu.Deversement.Critere) > RatioMax Then RatioMax = Math.Abs(MyBeam.VerificationsFeu.Deversement.Critere) : Critere = Enu_Critere.Deversement
    End Sub

    ''' <summary>
    ''' Takes the maximum over the ULS ratios of verification set iVerif and records which check
    ''' gave it. Deflection and frequency ratios are added only for set 0. Comparisons are strict,
    ''' so on equal ratios the check tested first keeps Critere. All ratios at or below 0 leave 0
    ''' and Nul.
    ''' </summary>
    Private Sub SyntheseQTable(ByVal MyBeam As Cls_Beam, ByVal iVerif As Integer, ByVal OptionsELS As str_OptionsELS, ByRef RatioMax As Double, ByRef Critere As Enu_Critere)
        Dim FlecheQ As Double
        Dim FlecheG As Double
        Dim FlecheQNP As Double
        Dim FlecheGNP As Double
        Dim FlecheTot As Double
        Dim RatioFleche As Double
        Dim Ratio As Double
        Dim Rapport As Double
        Dim FFluage As Double
        Dim FlecheRetrait As Double
        Dim lDeversement As Boolean

        RatioMax = 0 : Critere = Enu_Critere.Nul
        If MyBeam.Verifications(iVerif).ELUOuvFlexion.ValCritere > RatioMax Then RatioMax = MyBeam.Verifications(iVerif).ELUOuvFlexion.ValCritere : Critere = Enu_Critere.VierendelM
        If MyBeam.Verifications(iVerif).ELUOuvNormal.ValCritere > RatioMax Then RatioMax = MyBeam.Verifications(iVerif).ELUOuvNormal.ValCritere : Critere = Enu_Critere.VierendelN
        If MyBeam.Verifications(iVerif).ELUOuvTranchant.ValCritere > RatioMax Then RatioMax = MyBeam.Verifications(iVerif).ELUOuvTranchant.ValCritere : Critere = Enu_Critere.VierendelV
        If MyBeam.Verifications(iVerif).ELUOuvInteractionMN.ValCritere > RatioMax Then RatioMax = MyBeam.Verifications(iVerif).ELUOuvInteractionMN.ValCritere : Critere = Enu_Critere.VierendelMN
        If MyBeam.Verifications(iVerif).ELUOuvInteractionMV.ValCritere > RatioMax Then RatioMax = MyBeam.Verifications(iVerif).ELUOuvInteractionMV.ValCritere : Critere = Enu_Critere.VierendelMV
        If MyBeam.Verifications(iVerif).ELUOuvInteractionNV.ValCritere > RatioMax Then RatioMax = MyBeam.Verifications(iVerif).ELUOuvInteractionNV.ValCritere : Critere = Enu_Critere.VierendelNV
        If MyBeam.Verifications(iVerif).ELUOuvInteractionMNV.ValCritere > RatioMax Then RatioMax = MyBeam.Verifications(iVerif).ELUOuvInteractionMNV.ValCritere : Critere = Enu_Critere.VierendelMNV
        ' Shear buckling and its interaction count only when lVerifObligeeELUVoilementCisaillement
        ' is set for this set.
        If MyBeam.Verifications(iVerif).lVerifObligeeELUVoilementCisaillement Then
            If MyBeam.Verifications(iVerif).ELUVoilementCisaillement > RatioMax Then RatioMax = MyBeam.Verifications(iVerif).ELUVoilementCisaillement : Critere = Enu_Critere.VoilementCisaillement
            If MyBeam.Verifications(iVerif).ELUInteractionVoilementCisaillement > RatioMax Then RatioMax = MyBeam.Verifications(iVerif).ELUInteractionVoilementCisaillement : Critere = Enu_Critere.VoilementCisaillementInteraction
        End If
        If MyBeam.Verifications(iVerif).ELUCisaillementMontant > RatioMax Then RatioMax = MyBeam.Verifications(iVerif).ELUCisaillementMontant : Critere = Enu_Critere.MontantCisaillement
        If MyBeam.Verifications(iVerif).ELUStabiliteMontant > RatioMax Then RatioMax = MyBeam.Verifications(iVerif).ELUStabiliteMontant : Critere = Enu_Critere.MontantStabilité
        If MyBeam.Verifications(iVerif).ELUFlexionBrut > RatioMax Then RatioMax = MyBeam.Verifications(iVerif).ELUFlexionBrut : Critere = Enu_Critere.SectionBruteFlexion
        If MyBeam.Verifications(iVerif).ELUCisaillementBrut > RatioMax Then RatioMax = MyBeam.Verifications(iVerif).ELUCisaillementBrut : Critere = Enu_Critere.SectionBruteCisaillement
        If MyBeam.Verifications(iVerif).ELUInteractionBrut > RatioMax Then RatioMax = MyBeam.Verifications(iVerif).ELUInteractionBrut : Critere = Enu_Critere.SectionBruteInteraction
        If MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Then
            lDeversement = False
        Else
            lDeversement = Not (MyBeam.MaintienLateral.lContinu)
        End If
        If lDeversement AndAlso Math.Abs(MyBeam.Verifications(iVerif).ELUDeversement) > RatioMax Then RatioMax = Math.Abs(MyBeam.Verifications(iVerif).ELUDeversement) : Critere = Enu_Critere.Deversement

        ' Serviceability criteria apply only to set 0. A call with iVerif 1 returns ULS ratios
        ' only.
        If iVerif = 0 Then
            Call FlecheSousGetQ(MyBeam, FlecheG, FlecheQ, FlecheRetrait, FlecheGNP)
            ' Example of the factored form: GammaGSup 1.35, GammaQ 1.5, FlecheG 0.01, FlecheQ 0.02
            ' and RatioUE 1.4 give (0.0135 + 0.03) / 1.4 ≈ 0.031. RatioUE must be non-zero
            ' whenever lELSReel is False.
            If OptionsELS.lELSReel Then
                FlecheTot = FlecheG + FlecheQ
            Else
                FlecheTot = (MyBeam.Gamma.GammaGSup * FlecheG + MyBeam.Gamma.GammaQ * FlecheQ) / OptionsELS.RatioUE
            End If
            If OptionsELS.lRetrait Then
                If OptionsELS.lELSReel Then
                    FlecheTot = FlecheTot + FlecheRetrait
                Else
                    FlecheTot = FlecheTot + MyBeam.Gamma.GammaGSup * FlecheRetrait / OptionsELS.RatioUE
                End If
            End If

            ' The creep part, dead deflection plus 0.2 of the variable one, is subtracted from the
            ' total when lContreF is set.
            If OptionsELS.lContreF Then
                If OptionsELS.lELSReel Then
                    FFluage = FlecheG + 0.2 * FlecheQ
                Else
                    FFluage = (MyBeam.Gamma.GammaGSup * FlecheG + 0.2 * MyBeam.Gamma.GammaQ * FlecheQ) / OptionsELS.RatioUE
                End If
                FlecheTot = FlecheTot - FFluage
            End If
            'Critère flèche total
            RatioFleche = MyBeam.PorteeH / OptionsELS.FlecheT_Maxi
            Ratio = FlecheTot / RatioFleche
            If Ratio > RatioMax Then
                RatioMax = Ratio : Critere = Enu_Critere.FlecheTotale
            End If

            If OptionsELS.lCritereQVar Then
                ' Only the variable-load deflection is compared here, against span / FlecheQ_Maxi.
                RatioFleche = MyBeam.PorteeH / OptionsELS.FlecheQ_Maxi
                Ratio = FlecheQ / RatioFleche
                If Ratio > RatioMax Then
                    RatioMax = Ratio : Critere = Enu_Critere.FlecheQVariable
                End If
            End If
            If OptionsELS.lCritereFreq Then
                If OptionsELS.lELSReel Then
                    ' FlecheGNP from FlecheSousGetQ is used in place of FlecheG, plus the
                    ' FreqRatioQ share of the variable deflection.
                    FlecheQNP = FlecheGNP + OptionsELS.FreqRatioQ * FlecheQ
                Else
                    FlecheQNP = (MyBeam.Gamma.GammaGSup * FlecheGNP + OptionsELS.FreqRatioQ * MyBeam.Gamma.GammaQ * FlecheQ) / OptionsELS.RatioUE
                End If
                ' Frequency estimate 18 / sqrt(1000·FlecheQNP). Example: FlecheQNP 0.009 gives
                ' sqrt(9) = 3 and a frequency of 6. With FrequenceMin 3 the ratio is 0.5, and it
                ' exceeds 1 when the estimate is below the minimum. FlecheQNP must be positive.
                Rapport = 18 / (Math.Sqrt(FlecheQNP * 1000))
                Ratio = OptionsELS.FrequenceMin / Rapport
                If Ratio > RatioMax Then
                    RatioMax = Ratio : Critere = Enu_Critere.Frequence
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Computes deflections for loadings 0 and 1 only; the other three flags stay False. For
    ''' composite beams, G adds FlecheDalleP to FF(0) and FlecheGf comes from FF(4). For steel beams
    ''' FlecheGf equals FlecheG. FRetrait keeps the default 0 for steel because CombiFlecheDallef is
    ''' never assigned on that path.
    ''' </summary>
    Private Sub FlecheSousGetQ(ByVal MyBeam As Cls_Beam, ByRef FlecheG As Double, ByRef FlecheQ As Double, ByRef FRetrait As Double, ByRef FlecheGf As Double)
        Dim FlecheDallef As Double
        Dim FT(,) As Double
        Dim FF() As Double
        Dim FlecheDalleP As Double
        Dim CombiOfFlechesDalle As Double
        Dim DistanceBordure As Double
        Dim FlecheElemHourdis() As Double
        Dim FlecheElemMixte(,) As Double
        Dim lChargDefinies(4) As Boolean
        Dim CombiFlecheDallef As Double
        Dim nChargesERC As Integer
        Dim CombiFlechesNonSimulR() As Integer
        Dim CoefMultOOkmMP() As Double
        Dim iST As Integer

        For iST = 0 To 4
            lChargDefinies(iST) = False
        Next
        lChargDefinies(0) = MyBeam.Chargements(0).lEstDefinie
        lChargDefinies(1) = MyBeam.Chargements(1).lEstDefinie
        Select Case MyBeam.Type
            Case Cls_Beam.Enu_TypeBeam.PoutreMixte 'si c'est une poutre mixte
                Call CalculFlechesMixte(MyBeam, lChargDefinies, FT, FF, CombiFlechesNonSimulR, nChargesERC, FlecheDalleP, FlecheDallef, CombiOfFlechesDalle, DistanceBordure, CombiFlecheDallef, CoefMultOOkmMP, FlecheElemMixte)
                FlecheG = FF(0) + FlecheDalleP
                FlecheQ = FF(1)
                FlecheGf = FF(4)
            Case Else 'ce n'est pas une poutre mixte
                Call CalculFlechesAcier(MyBeam, lChargDefinies, FT, FF, CombiFlechesNonSimulR, FlecheElemHourdis)
                FlecheG = FF(0)
                FlecheQ = FF(1)
                FlecheGf = FlecheG
        End Select
        FRetrait = CombiFlecheDallef
    End Sub
    ''' <summary>
    ''' Runs two bisections at temperature MyTemp on loading 1. Pass 0 uses only web-post checks and
    ''' gives qMaxWEB; pass 1 uses the other checks and gives qMaxNotWEB. Each pass tests load 0
    ''' first and searches between 0 and q3. The result is the converged load plus the dead load q1
    ''' plus EffortTr. The original loads are restored at the end so later steps see the ambient
    ''' result.
    ''' </summary>
    Private Sub RechercheQTableFire(ByVal MyBeam As Cls_Beam, ByVal MyTemp As Double, ByRef qMaxWEB As Double, ByRef qMaxNotWEB As Double)
        Dim q1 As Double
        Dim q2 As Double
        Dim q3 As Double
        Dim q4 As Double
        Dim q41 As Double
        Dim iK As Integer
        Dim lCritereWEB(1) As Boolean
        Dim bPhase2 As Boolean
        Dim No As Integer
        Dim kyTemp As Double
        Dim kyTempCl4 As Double
        Dim kETemp As Double
        Dim QP22 As Double
        Dim RatioFire2 As Double
        Dim TypeMOuM_VEnFlexion As Enu_Critere
        Dim qP As Double
        Dim EffortTr As Double
        Dim QP21 As Double

        q1 = MyBeam.Chargements(0).DistributedLoads(0).ForceQ1
        q41 = MyBeam.Chargements(1).DistributedLoads(0).ForceQ1
        ' EffortTr, the surface load times its width, is added to both fire results.
        EffortTr = MyBeam.Chargements(0).SurfacicF * MyBeam.LargeurSurfacicLoad

        ' The three reduction factors depend only on temperature, so they are computed once and
        ' reused for every trial load.
        kETemp = ReductionYoung(MyTemp)
        kyTemp = ReductionFy(MyTemp)
        kyTempCl4 = ReductionFyClass4(MyTemp)
        q2 = 10
        ' Upper bound example: GammaQ 1.5, q41 20, GammaGSup 1.35 and q1 10 give 30 + 3.5 = 33.5,
        ' then × 10 = 335.
        q3 = MyBeam.Gamma.GammaQ * q41 + (MyBeam.Gamma.GammaGSup - 1) * q1
        q3 = q2 * q3
        q4 = 0

        lCritereWEB(0) = True : lCritereWEB(1) = False

        For iK = 0 To 1
            MyBeam.Chargements(1).DistributedLoads(0).ForceQ1 = q4
            MyBeam.Chargements(1).DistributedLoads(0).ForceQ2 = q4
            Call CalculFireTable(MyBeam, MyTemp, kyTemp, kyTempCl4, kETemp)
            Call SyntheseQTableFire(MyBeam, lCritereWEB(iK), RatioFire2, TypeMOuM_VEnFlexion)
            ' In either pass, a failure at zero variable load writes -1 to qMaxNotWEB and skips
            ' that pass's search.
            If RatioFire2 > 1 Then
                qMaxNotWEB = -1
            Else
                MyBeam.Chargements(1).DistributedLoads(0).ForceQ1 = q3
                MyBeam.Chargements(1).DistributedLoads(0).ForceQ2 = q3
                Call CalculFireTable(MyBeam, MyTemp, kyTemp, kyTempCl4, kETemp)
                Call SyntheseQTableFire(MyBeam, lCritereWEB(iK), RatioFire2, TypeMOuM_VEnFlexion)
                QP21 = q4
                QP22 = q3
                No = 0
                bPhase2 = True
                ' At most 50 halvings. Starting from 335, the gap falls below 1 after 9 halvings.
                Do While bPhase2 And No < 50
                    No = No + 1
                    qP = (QP22 + QP21) / 2
                    MyBeam.Chargements(1).DistributedLoads(0).ForceQ1 = qP
                    MyBeam.Chargements(1).DistributedLoads(0).ForceQ2 = qP
                    Call CalculFireTable(MyBeam, MyTemp, kyTemp, kyTempCl4, kETemp)
                    Call SyntheseQTableFire(MyBeam, lCritereWEB(iK), RatioFire2, TypeMOuM_VEnFlexion)
                    If RatioFire2 > 1 Then
                        QP22 = qP
                    Else
                        QP21 = qP
                    End If
                    bPhase2 = (Math.Abs(QP22 - QP21) >= 1)
                Loop
                ' If the gap is still 1 or more after 50 halvings, the load is set to -2000 before
                ' dead load and EffortTr are added.
                If bPhase2 Then
                    qP = -2000
                Else
                    qP = (QP22 + QP21) / 2
                End If
                ' Example: converged load 120, q1 10 and EffortTr 5 give 135.
                If lCritereWEB(iK) Then
                    qMaxWEB = qP + q1 + EffortTr
                Else
                    qMaxNotWEB = qP + q1 + EffortTr
                End If
            End If

        Next
        ' Restores both ForceQ1 values to their values on entry. ForceQ2 of loading 1 keeps the
        ' last trial load.
        MyBeam.Chargements(0).DistributedLoads(0).ForceQ1 = q1
        MyBeam.Chargements(1).DistributedLoads(0).ForceQ1 = q41
    End Sub

    ''' <summary>
    ''' Estimates fire maxima directly from current ratios without a search. Each fire check is
    ''' scaled by TraiteCritereFeuModeTable, and the minimum is kept: web-post shear feeds qMaxWEB,
    ''' all the others feed qMaxNotWEB. The total load q combines MyBeam's dead load with the
    ''' variable load of tabPoutres(iPoutreEnCours). Both outputs start at QMAXINIT.
    ''' </summary>
    Private Sub AnalyseResultsFire(ByVal MyBeam As Cls_Beam, ByVal kyTemp As Double, ByVal kyTempCl4 As Double, ByRef qMaxWEB As Double, ByRef qMaxNotWEB As Double)
        Dim RatioFire As Double
        Dim lClasse4EnFlexion As Boolean
        ' Despite its name, this holds the ratio value of each check in turn, not a check type.
        Dim TypeMOuM_VEnFlexion As Double
        Dim q1 As Double
        Dim q As Double

        q1 = 1 * MyBeam.Chargements(0).DistributedLoads(0).ForceQ1
        q = q1 + 1 * tabPoutres(iPoutreEnCours).Chargements(1).DistributedLoads(0).ForceQ1
        qMaxNotWEB = QMAXINIT : qMaxWEB = QMAXINIT

        lClasse4EnFlexion = MyBeam.VerificationsFeu.NetFlexion.Classe = 4
        TypeMOuM_VEnFlexion = MyBeam.VerificationsFeu.NetFlexion.Critere
        Call TraiteCritereFeuModeTable(q, q1, TypeMOuM_VEnFlexion, lClasse4EnFlexion, False, kyTemp, kyTempCl4, qMaxWEB, qMaxNotWEB)

        lClasse4EnFlexion = MyBeam.VerificationsFeu.NetNormal.Classe = 4
        TypeMOuM_VEnFlexion = MyBeam.VerificationsFeu.NetNormal.Critere
        Call TraiteCritereFeuModeTable(q, q1, TypeMOuM_VEnFlexion, lClasse4EnFlexion, False, kyTemp, kyTempCl4, qMaxWEB, qMaxNotWEB)

        lClasse4EnFlexion = False
        TypeMOuM_VEnFlexion = MyBeam.VerificationsFeu.NetTranchant.Critere
        Call TraiteCritereFeuModeTable(q, q1, TypeMOuM_VEnFlexion, lClasse4EnFlexion, False, kyTemp, kyTempCl4, qMaxWEB, qMaxNotWEB)

        lClasse4EnFlexion = MyBeam.VerificationsFeu.NetInteractionMN.Classe = 4
        TypeMOuM_VEnFlexion = MyBeam.VerificationsFeu.NetInteractionMN.Critere
        Call TraiteCritereFeuModeTable(q, q1, TypeMOuM_VEnFlexion, lClasse4EnFlexion, False, kyTemp, kyTempCl4, qMaxWEB, qMaxNotWEB)

        lClasse4EnFlexion = False
        TypeMOuM_VEnFlexion = MyBeam.VerificationsFeu.NetInteractionMV.Critere
        Call TraiteCritereFeuModeTable(q, q1, TypeMOuM_VEnFlexion, lClasse4EnFlexion, False, kyTemp, kyTempCl4, qMaxWEB, qMaxNotWEB)

        lClasse4EnFlexion = False
        TypeMOuM_VEnFlexion = MyBeam.VerificationsFeu.NetInteractionNV.Critere
        Call TraiteCritereFeuModeTable(q, q1, TypeMOuM_VEnFlexion, lClasse4EnFlexion, False, kyTemp, kyTempCl4, qMaxWEB, qMaxNotWEB)

        lClasse4EnFlexion = MyBeam.VerificationsFeu.NetInteractionMNV.Classe = 4
        TypeMOuM_VEnFlexion = MyBeam.VerificationsFeu.NetInteractionMNV.Critere
        Call TraiteCritereFeuModeTable(q, q1, TypeMOuM_VEnFlexion, lClasse4EnFlexion, False, kyTemp, kyTempCl4, qMaxWEB, qMaxNotWEB)

        lClasse4EnFlexion = False
        TypeMOuM_VEnFlexion = MyBeam.VerificationsFeu.CisaillementMontant.Critere
        Call TraiteCritereFeuModeTable(q, q1, TypeMOuM_VEnFlexion, lClasse4EnFlexion, True, kyTemp, kyTempCl4, qMaxWEB, qMaxNotWEB)

        lClasse4EnFlexion = MyBeam.VerificationsFeu.BrutFlexion.Classe = 4
        TypeMOuM_VEnFlexion = MyBeam.VerificationsFeu.BrutFlexion.Critere
        Call TraiteCritereFeuModeTable(q, q1, TypeMOuM_VEnFlexion, lClasse4EnFlexion, False, kyTemp, kyTempCl4, qMaxWEB, qMaxNotWEB)

        lClasse4EnFlexion = False
        TypeMOuM_VEnFlexion = MyBeam.VerificationsFeu.BrutCisaillement.Critere
        Call TraiteCritereFeuModeTable(q, q1, TypeMOuM_VEnFlexion, lClasse4EnFlexion, False, kyTemp, kyTempCl4, qMaxWEB, qMaxNotWEB)

    End Sub
    ''' <summary>
    ''' Scales the total load by the reduction factor over the check's ratio, using kyTempCl4 for
    ''' class 4. Example: qFire 30, kyTemp 0.6 and CritereG 0.9 give 20. A result below the dead
    ''' load qPP becomes -1, and a zero ratio gives 0. The value is folded into the web or non-web
    ''' maximum by taking the minimum, so one -1 stays the result for that group.
    ''' </summary>
    Private Sub TraiteCritereFeuModeTable(ByVal qFire As Double, ByVal qPP As Double, ByVal CritereG As Double, ByVal lClasse4 As Boolean, ByVal lCritereWEB As Boolean, ByVal kyTemp As Double, ByVal kyTempCl4 As Double, ByRef qMaxWEB As Double, ByRef qMaxNotWEB As Double)
        Dim RatioFireFlex As Double
        If CritereG = 0 Then
            RatioFireFlex = 0
        Else
            If lClasse4 Then
                RatioFireFlex = qFire * kyTempCl4 / CritereG
            Else
                RatioFireFlex = qFire * kyTemp / CritereG
            End If
            If RatioFireFlex < qPP Then RatioFireFlex = -1
        End If
        If lCritereWEB Then
            ' The first value replaces the sentinel. Later values can only lower the maximum.
            If qMaxWEB = QMAXINIT Then
                qMaxWEB = RatioFireFlex
            Else
                qMaxWEB = Math.Min(qMaxWEB, RatioFireFlex)
            End If
        Else
            If qMaxNotWEB = QMAXINIT Then
                qMaxNotWEB = RatioFireFlex
            Else
                qMaxNotWEB = Math.Min(qMaxNotWEB, RatioFireFlex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes fire verifications for the current loads, but only when fire combinations are
    ''' defined. Otherwise nothing is recomputed and VerificationsFeu keeps its previous values.
    ''' Calculations and fire verifications are reset first, so results from the previous trial load
    ''' do not remain. Internal forces and combination coefficients are rebuilt unless loads come
    ''' from tables. Beam types other than Acier and BoisBeton get no fire checks.
    ''' </summary>
    Private Sub CalculFireTable(ByVal MyBeam As Cls_Beam, ByVal MyTemp As Double, ByVal kyTemp As Double, ByVal kyTempCl4 As Double, ByVal kETemp As Double)
        Dim bIsolatedWebOpening As Boolean
        Dim bVierendelVerif As Boolean = True
        bIsolatedWebOpening = (MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening)
        If IlYaCombinaisonsIncendiesDefinies(MyBeam) Then
            Call MyBeam.InitialiseCalculs()
            Call InitialiseVerificationsFeu(MyBeam)
            If Not (MyBeam.lLoadsByTables) Then
                Call MyBeam.InitialiseMVNInternes()
                Call MyBeam.MAJ_CoefficientsCombinaisons()
            End If
            Select Case MyBeam.Type

                Case Cls_Beam.Enu_TypeBeam.HauteurConstante : Call CalculIncendiePoutreAcierTable(MyBeam, MyTemp, kyTemp, kyTempCl4, kETemp)
                Case Cls_Beam.Enu_TypeBeam.PoutreMixte : Call CalculIncendiePoutreMixteTable(MyBeam, MyTemp, kyTemp, kyTempCl4, kETemp)

            End Select
        End If
    End Sub
    ''' <summary>
    ''' Composite fire checks with the fire partial factors. The slab, opening properties, tees,
    ''' plastic moments, opening centroids and slab shear resistance are prepared once. Then, for
    ''' each active fire combination, the internal forces are combined and spread to the tees and
    ''' slab. Resistance, web-post shear, gross-section and web-post stability checks then run with
    ''' the reduced strength and stiffness factors. SyntheseQTableFire later reads their results
    ''' from MyBeam.VerificationsFeu.
    ''' </summary>
    Private Sub CalculIncendiePoutreMixteTable(ByRef MyBeam As Cls_Beam, ByVal MyTemp As Double, ByVal kyTemp As Double, ByVal kyTempCl4 As Double, ByVal kETemp As Double)
        Dim lChargDefinies() As Boolean
        Dim DegreConnexionMini As Double
        Dim IndicePremiereOuvMulti As Integer
        Dim iOuverture As Integer
        Dim FyBeamMin As Double
        Dim FyBeamMax As Double
        Dim GammaM As Double
        Dim GammaV As Double
        Dim GammaC As Double
        Dim MTeSup As Double
        Dim MTeSupa As Double
        Dim AireTeSup As Double
        Dim AireTeSupa As Double
        Dim AireCis As Double
        Dim AireCisa As Double
        Dim TracCB() As Double
        Dim DsiCB() As Double
        Dim ZcCBa() As Double
        Dim ZcCB() As Double
        Dim MPlOuvSup() As Double
        Dim HCisa As Double
        Dim xOuv() As Double
        Dim yOuv() As Double
        Dim ZCB() As Double
        Dim ZcCB2() As Double
        Dim DsiCBa() As Double
        Dim TeSlab() As Double
        Dim HCisSlab() As Double
        Dim nSection As Integer
        Dim VPlCBaOuv() As Double
        Dim ZtCritique() As Double
        Dim ELMomentsR() As Double
        Dim ELEffortsTY(,) As Double
        Dim ELEffortsNX(,) As Double
        Dim FFCBZc(,) As Double
        Dim FFCBTr(,) As Double
        Dim FFCATr() As Double
        Dim TauCA(,) As Double
        Dim TauCAt(,) As Double
        Dim TauCB(,) As Double
        Dim TauCBt(,) As Double
        Dim FFFl(,) As Double
        Dim FFPnD(,) As Double
        Dim FFTFat() As Double
        Dim TauCAFlamb(,) As Double
        Dim TauCATFlamb(,) As Double
        Dim SectionsOuvertures() As strucSectionsOuvertures
        Dim lFleche As Boolean

        GammaC = MyBeam.Gamma.GammaCFeu
        GammaM = MyBeam.Gamma.GammaMFeu
        GammaV = MyBeam.Gamma.GammaVFeu
        Call MyBeam.ChargementsDefinis(lChargDefinies)
        ' GammaV is passed in both shear factor positions.
        Call InitialiseDimensionsDalle(MyBeam, GammaM, GammaC, GammaV, GammaV, ZCB, ZcCB2)
        Call InitialiseProprietesOuvertures(MyBeam, SectionsOuvertures)
        Call ExtraireAireTes(MyBeam, SectionsOuvertures, ZcCBa, DsiCBa, TeSlab, HCisSlab)
        DegreConnexionMini = DegreConnexionMinimal(MyBeam)
        Call MyBeam.LimitesFy(FyBeamMax, FyBeamMin)
        HCisa = MyBeam.Espacement / MyBeam.Diametre
        IndicePremiereOuvMulti = MyBeam.IndicePremiereOuvertureNormale()
        Call MyBeam.AiresCisaillees(IndicePremiereOuvMulti, AireCis, AireCisa)
        Call MyBeam.AiresTes(IndicePremiereOuvMulti, AireTeSup, AireTeSupa)
        Call MyBeam.MomentPlastiqueTes(IndicePremiereOuvMulti, True, MTeSup, MTeSupa)
        Call MomentsPlastiquesTeSupMixtes(MyBeam, GammaM, GammaC, MPlOuvSup)
        ' One centroid slot per opening, filled by CentreGraviteTes below.
        ReDim xOuv(MyBeam.Ouvertures.Count - 1)
        ReDim yOuv(MyBeam.Ouvertures.Count - 1)

        For iOuverture = 0 To MyBeam.Ouvertures.Count - 1
            Call MyBeam.CentreGraviteTes(iOuverture, xOuv(iOuverture), yOuv(iOuverture))
        Next iOuverture
        Call EffortTranchantResistantDalleBeton(MyBeam, GammaC, VPlCBaOuv)

        For nSection = 0 To MyBeam.NombreCombinaisonsFEU - 1
            If MyBeam.lCombFeuRules(nSection) Then
                ' Each active combination scales the stored moment, shear and axial results by its
                ' own fire coefficients.
                Call CombineMNV(MyBeam.CoefCombFeu(nSection), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, 0, 2, lChargDefinies, ELMomentsR, ELEffortsTY, ELEffortsNX)
                ' The True pass feeds the resistance distribution, and the False pass below feeds
                ' the stability distribution.
                Call MomentsPlastiquesOuverturesMixtes(MyBeam, ZCB, ZcCB2, GammaM, GammaC, TracCB, DsiCB, ZcCB, ZtCritique, True)
                Call RepartitionMixte(MyBeam, ELMomentsR, TracCB, DsiCB, ZcCB, ZtCritique, xOuv, yOuv, FFCBZc, FFCBTr, FFCATr)
                Call RepartitionEffortTranchantMixte(MyBeam, ELEffortsTY, TeSlab, HCisSlab, False, 1, VPlCBaOuv, TauCA, TauCAt, TauCB, TauCBt)
                ' lFleche is set True just before the test, so the stability distribution and all
                ' four checks always run for each active combination.
                lFleche = True
                If lFleche Then
                    Call MomentsPlastiquesOuverturesMixtes(MyBeam, ZCB, ZcCB2, GammaM, GammaC, TracCB, DsiCB, ZcCB, ZtCritique, False)
                    Call RepartitionMixte(MyBeam, ELMomentsR, TracCB, DsiCB, ZcCB, ZtCritique, xOuv, yOuv, FFFl, FFPnD, FFTFat)
                    Call RepartitionTranchantMixteFlambPost(MyBeam, ELEffortsTY, TeSlab, HCisSlab, True, HCisa, VPlCBaOuv, TauCAFlamb, TauCATFlamb)
                    ' The reduced yield factors enter here, with kyTempCl4 used for class 4
                    ' sections.
                    Call CriteresELUResistanceOuvertures(MyBeam, nSection, 0, FFCBZc, FFCBTr, TauCA, TauCAt, SectionsOuvertures, FyBeamMax, FyBeamMin, True, True, kyTemp, kyTempCl4)
                    Call CritereELUCisaillementMontantMixte(MyBeam, nSection, FFCBTr, FyBeamMax, FyBeamMin, True, True, kyTemp)
                    Call CritereELUSectionsBrutesMixtes(MyBeam, nSection, ZCB, ZcCB2, True, ELMomentsR, ELEffortsTY, ELEffortsNX, FyBeamMax, FyBeamMin, True, True, kyTemp, kyTempCl4)
                    ' Stability uses only the centroid of opening 0 and also takes the stiffness
                    ' factor kETemp.
                    Call CritereELUStabiliteMontantMixte(MyBeam, nSection, ELMomentsR, ELEffortsTY, FFFl, FFPnD, TauCAFlamb, TauCATFlamb, xOuv(0), yOuv(0), AireTeSup, AireTeSupa, AireCis, AireCisa, MPlOuvSup, MTeSupa, FyBeamMax, FyBeamMin, True, True, kyTemp, kETemp)
                End If
            End If
        Next nSection

    End Sub

    ''' <summary>
    ''' Steel fire checks, without a slab. Tee properties, opening properties and centroids are
    ''' computed once. Each active fire combination then distributes moments, axial and shear forces
    ''' over the tees. The opening resistance, web-post shear, gross-section, web-post stability and
    ''' lateral-torsional buckling checks run with the reduced factors.
    ''' </summary>
    Private Sub CalculIncendiePoutreAcierTable(ByRef MyBeam As Cls_Beam, ByVal MyTemp As Double, ByVal kyTemp As Double, ByVal kyTempCl4 As Double, ByVal kETemp As Double)
        Dim lChargDefinies(0) As Boolean
        Dim iOuverture As Integer
        Dim IndicePremiereOuvMulti As Integer
        Dim MPlOuvSup As Double
        Dim MPlOuvSupa As Double
        Dim AireCis As Double
        Dim AireCisa As Double
        Dim AireTeSup As Double
        Dim AireTeSupa As Double
        Dim ZCB() As Double
        Dim DsiCB() As Double
        Dim TeSlab() As Double
        Dim HCisSlab() As Double
        Dim nSection As Integer
        Dim ELMomentsR() As Double
        Dim ELEffortsTY(,) As Double
        Dim ELEffortsNX(,) As Double
        Dim FFZc(,) As Double
        Dim FFTr(,) As Double
        Dim TauCB(,) As Double
        Dim TauCBt(,) As Double
        Dim FyBeamMin As Double
        Dim FyBeamMax As Double
        Dim F0 As Double
        Dim F0max As Double
        Dim xOuv() As Double
        Dim yOuv() As Double
        Dim SectionsOuvertures() As strucSectionsOuvertures

        IndicePremiereOuvMulti = MyBeam.IndicePremiereOuvertureNormale()
        Call MyBeam.MomentPlastiqueTes(IndicePremiereOuvMulti, True, MPlOuvSup, MPlOuvSupa)
        Call MyBeam.AiresCisaillees(IndicePremiereOuvMulti, AireCis, AireCisa)
        Call MyBeam.AiresTes(IndicePremiereOuvMulti, AireTeSup, AireTeSupa)
        Call MyBeam.ChargementsDefinis(lChargDefinies)
        Call InitialiseProprietesOuvertures(MyBeam, SectionsOuvertures)
        Call ExtraireAireTes(MyBeam, SectionsOuvertures, ZCB, DsiCB, TeSlab, HCisSlab)
        Call MyBeam.LimitesFy(FyBeamMax, FyBeamMin)
        F0 = SectionsOuvertures(IndicePremiereOuvMulti).FFormeSup(SectionsOuvertures(IndicePremiereOuvMulti).iZeroSup)
        F0max = SectionsOuvertures(IndicePremiereOuvMulti).FFormeInf(SectionsOuvertures(IndicePremiereOuvMulti).iZeroInf)
        ReDim xOuv(MyBeam.Ouvertures.Count - 1)
        ReDim yOuv(MyBeam.Ouvertures.Count - 1)

        For iOuverture = 0 To MyBeam.Ouvertures.Count - 1
            Call MyBeam.CentreGraviteTes(iOuverture, xOuv(iOuverture), yOuv(iOuverture))
        Next

        ' Only combinations flagged in lCombFeuRules are checked.
        For nSection = 0 To MyBeam.NombreCombinaisonsFEU - 1
            If MyBeam.lCombFeuRules(nSection) Then
                Call CombineMNV(MyBeam.CoefCombFeu(nSection), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, 0, 2, lChargDefinies, ELMomentsR, ELEffortsTY, ELEffortsNX)
                Call RepartitionAcier(MyBeam, ELMomentsR, ELEffortsNX, ZCB, DsiCB, FFZc, FFTr)
                Call RepartitionEffortTranchant(MyBeam, False, ELEffortsTY, TeSlab, HCisSlab, False, 1, TauCB, TauCBt)
                Call CriteresELUResistanceOuvertures(MyBeam, nSection, 0, FFZc, FFTr, TauCB, TauCBt, SectionsOuvertures, FyBeamMax, FyBeamMin, True, True, kyTemp, kyTempCl4)
                Call CritereELUCisaillementMontant(MyBeam, 0, nSection, ELMomentsR, xOuv, yOuv, FyBeamMax, FyBeamMin, True, True, kyTemp)
                Call CritereELUSectionsBrutes(MyBeam, nSection, 0, ELMomentsR, ELEffortsTY, ELEffortsNX, FyBeamMax, FyBeamMin, True, True, kyTemp, kyTempCl4)
                Call CritereELUStabiliteMontantHConstant(MyBeam, nSection, 0, ELMomentsR, ELEffortsTY, xOuv, yOuv, AireTeSup, AireTeSupa, AireCis, AireCisa, MPlOuvSup, MPlOuvSupa, FyBeamMax, FyBeamMin, True, True, kyTemp, kETemp)
                ' Lateral-torsional buckling is always evaluated here. SyntheseQTableFire counts
                ' it only when lateral restraint is not continuous.
                Call CritereELUDeversement(MyBeam, nSection, 0, FFZc, FFTr, ELMomentsR, True, True, kyTemp, kETemp)

            End If
        Next nSection
    End Sub
#End Region
End Module
