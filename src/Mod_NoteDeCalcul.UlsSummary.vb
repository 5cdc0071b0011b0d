Imports System.Math
Partial Module Mod_NoteDeCalcul

#Region "ELEMENTS PRIVES PARTAGES POUR MON MODULE"

#End Region

    ''' <summary>
    ''' Writes the shear connection block of the summary: the minimum degree stored in
    ''' VerificationsMixtes(0), the governing combination's degree compared with it, and advice
    ''' lines when lCalculPossible ends up False.
    ''' </summary>
    Private Sub EditionSyntheseConnexionMixte(ByVal MyBeam As Cls_Beam, ByRef lCalculPossible As Boolean)
        Dim sChaineTemp As String
        Dim sChaineOk1 As String
        Dim sChaineOk2 As String
        Dim iCombider As Integer
        Dim sChaineNotOk As String
        Dim mini As Double
        Dim Dercomb As Double
        Dim Valcomb As Double

        mini = MyBeam.VerificationsMixtes(0).DegreConnexionMini
        ' Starts as True so that only the check call below can clear it. The caller reads it back
        ' to decide whether to stop the summary.
        lCalculPossible = True
        Dercomb = 0
        Valcomb = 0

        ' In this method, Valcomb, iCombider and lCalculPossible get their values only through
        ' this call, and all of the printing below depends on them.
        GetCheckDegreConnexion(MyBeam, mini, Valcomb, iCombider, lCalculPossible)
        AddTitre(3, BlocELU("SDEGREE"))
        sChaineTemp = GetStringInUnit(mini, Enu_TypeVariable.SansDimension, 3, 3, False)
        AddLigneNDC("\T14" & BlocELU("CDEGREEMIN") & " = " & sChaineTemp)
        ' Ratio of the governing degree to the minimum. With Valcomb 0.60 and mini 0.40, Dercomb
        ' is 1.5, which takes the first branch below and adds no markers.
        Dercomb = Valcomb / mini

        ' A ratio above 1 prints plain text with OK. A ratio of exactly 1 or below wraps the
        ' result in \G...\g markers and appends NOTOK.
        If Dercomb > 1 Then
            sChaineOk2 = ""
            sChaineOk1 = ""
            sChaineNotOk = "\T63> " & sChaineTemp & " " & BlocELU("OK")
        Else
            sChaineOk2 = "\G"
            sChaineOk1 = "\g"
            sChaineNotOk = "\T63< " & sChaineTemp & " " & BlocELU("NOTOK")
        End If
        ' Combination indices are zero-based, so they are shown one higher: iCombider 2 is printed
        ' as "U3".
        Dim sChaineComb As String = " (" & BlocELU("COMBI") & " U" & _
             Format(iCombider + 1, "0") & ") :"
        AddLigneNDC("\T14" & BlocELU("CUNDEGREE") & sChaineComb & sChaineOk2 & _
                    "\T48=\T50 " & GetStringInUnit(Valcomb, Enu_TypeVariable.SansDimension, 3, 3, False) & sChaineNotOk & sChaineOk1)
        ' The advice depends on the software option. With lMinDegConnexion set, one line is
        ' printed, and the caller then ends the summary. Otherwise two alternative advice lines
        ' are printed and the summary continues.
        If Not lCalculPossible Then
            If OptionsLogiciel.lMinDegConnexion Then
                AddLigneNDC("\T14" & "\G" & BlocELU("INCREASECONNEX") & "\g")
            Else
                AddLigneNDC("\T14" & "\G" & BlocELU("INCREASECONNEX2") & "\g")
                AddLigneNDC("\T14" & "\G" & BlocELU("INCREASECONNEX3") & "\g")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the ULS summary for verification iVerif, in this order: connection block, net section
    ''' at openings, web buckling, web posts, optional weld throat, gross section, lateral buckling,
    ''' load warnings. Each check line is built the same way. MiseEnFormeSyntheseELU fills sChaine,
    ''' sChaineFin and sChaineOk from the criterion. A position helper produces the element and
    ''' combination label. The criterion is formatted with FORMATGAMMA and placed after the symbol,
    ''' at fixed tab stops.
    ''' </summary>
    Private Sub AAD_EditionSyntheseELU_Cellular(ByVal MyBeam As Cls_Beam, ByVal iVerif As Integer, ByVal lTemp As Boolean)
        Dim sChaine As String
        Dim sChaineFin As String
        Dim sChaineOk As String
        Dim sChainePos As String

        Dim lCalculPossible As Boolean = True
        ' Only verification 1 is flagged. The flag is handed to the position helpers as their last
        ' argument, and ChaineSectionBrute then labels combinations with a lowercase " u" instead
        ' of " U".
        Dim lLesDerniers As Boolean = (iVerif = 1)

        AddTitre(2, BlocELU("SUMMARY"))

        ' The connection block is written only for beam Type 5 and only in verification 0. In
        ' every other case lCalculPossible keeps its initial True.
        If MyBeam.Type = 5 And iVerif = 0 Then
            EditionSyntheseConnexionMixte(MyBeam, lCalculPossible)
        End If
        ' With the minimum-degree option on, an insufficient connection ends the summary right
        ' after the connection block, so none of the checks below are printed.
        If OptionsLogiciel.lMinDegConnexion And Not lCalculPossible Then
            Exit Sub
        End If
        SauteLigne()
        AddLigneNDC("\T14" & BlocELU("ABBROK") & " = " & BlocELU("OK") & _
            "    " & BlocELU("ABBRNOTOK") & " = " & BlocELU("NOTOK"))

        '============= SECTION NETTE
        AddTitre(3, BlocELU("SNET"))
        '-----------Flexion-----------
        MiseEnFormeSyntheseELU(MyBeam.Verifications(iVerif).ELUOuvFlexion.ValCritere, "\T85", sChaine, sChaineFin, sChaineOk)
        ' Opening references are passed one higher than stored. Post and cell references later in
        ' this method are passed unchanged.
        sChainePos = ChainePositionSyntheseELU(BlocELU("OPENING"), MyBeam.Verifications(iVerif).ELUOuvFlexion.Indices.iReference + 1, MyBeam.Verifications(iVerif).ELUOuvFlexion.Indices.iCombinaison, lLesDerniers)
        AddLigneNDC("\T14" & BlocELU("CNETBENDING") & sChainePos & _
           "\T60" & sChaine & "\SG\s\-M,max\=\T68=\T70" & Format$(MyBeam.Verifications(iVerif).ELUOuvFlexion.ValCritere, FORMATGAMMA) & sChaineOk & sChaineFin)
        '------------Effort normal / Cisaillement
        MiseEnFormeSyntheseELU(MyBeam.Verifications(iVerif).ELUOuvNormal.ValCritere, "\T85", sChaine, sChaineFin, sChaineOk)
        sChainePos = ChainePositionSyntheseELU(BlocELU("OPENING"), MyBeam.Verifications(iVerif).ELUOuvNormal.Indices.iReference + 1, MyBeam.Verifications(iVerif).ELUOuvNormal.Indices.iCombinaison, lLesDerniers)
        AddLigneNDC("\T14" & BlocELU("CNETNORMAL") & sChainePos & "\T60" & _
            sChaine & "\SG\s\-N,max\=\T68=\T70" & Format$(MyBeam.Verifications(iVerif).ELUOuvNormal.ValCritere, FORMATGAMMA) & sChaineOk & sChaineFin)
        MiseEnFormeSyntheseELU(MyBeam.Verifications(iVerif).ELUOuvTranchant.ValCritere, "\T85", sChaine, sChaineFin, sChaineOk)
        sChainePos = ChainePositionSyntheseELU(BlocELU("OPENING"), MyBeam.Verifications(iVerif).ELUOuvTranchant.Indices.iReference + 1, MyBeam.Verifications(iVerif).ELUOuvTranchant.Indices.iCombinaison, lLesDerniers)
        AddLigneNDC("\T14" & BlocELU("CNETSHEAR") & sChainePos & "\T60" & _
            sChaine & "\SG\s\-V,max\=\T68=\T70" & Format$(MyBeam.Verifications(iVerif).ELUOuvTranchant.ValCritere, FORMATGAMMA) & sChaineOk & sChaineFin)

        'Interaction
        MiseEnFormeSyntheseELU(MyBeam.Verifications(iVerif).ELUOuvInteractionMN.ValCritere, "\T85", sChaine, sChaineFin, sChaineOk)
        sChainePos = ChainePositionSyntheseELU(BlocELU("OPENING"), MyBeam.Verifications(iVerif).ELUOuvInteractionMN.Indices.iReference + 1, MyBeam.Verifications(iVerif).ELUOuvInteractionMN.Indices.iCombinaison, lLesDerniers)
        AddLigneNDC("\T14" & BlocELU("CNETINTERMN") & sChainePos & _
            "\T60" & sChaine & "\SG\s\-MN,max\=\T68=\T70" & Format$(MyBeam.Verifications(iVerif).ELUOuvInteractionMN.ValCritere, FORMATGAMMA) & sChaineOk & sChaineFin)
        MiseEnFormeSyntheseELU(MyBeam.Verifications(iVerif).ELUOuvInteractionNV.ValCritere, "\T85", sChaine, sChaineFin, sChaineOk)
        sChainePos = ChainePositionSyntheseELU(BlocELU("OPENING"), MyBeam.Verifications(iVerif).ELUOuvInteractionNV.Indices.iReference + 1, MyBeam.Verifications(iVerif).ELUOuvInteractionNV.Indices.iCombinaison, lLesDerniers)
        AddLigneNDC("\T14" & BlocELU("CNETINTERNV") & sChainePos & _
            "\T60" & sChaine & "\SG\s\-NV,max\=\T68=\T70" & Format$(MyBeam.Verifications(iVerif).ELUOuvInteractionNV.ValCritere, FORMATGAMMA) & sChaineOk & sChaineFin)
        MiseEnFormeSyntheseELU(MyBeam.Verifications(iVerif).ELUOuvInteractionMV.ValCritere, "\T85", sChaine, sChaineFin, sChaineOk)
        sChainePos = ChainePositionSyntheseELU(BlocELU("OPENING"), MyBeam.Verifications(iVerif).ELUOuvInteractionMV.Indices.iReference + 1, MyBeam.Verifications(iVerif).ELUOuvInteractionMV.Indices.iCombinaison, lLesDerniers)
        AddLigneNDC("\T14" & BlocELU("CNETINTERMV") & sChainePos & _
            "\T60" & sChaine & "\SG\s\-MV,max\=\T68=\T70" & Format$(MyBeam.Verifications(iVerif).ELUOuvInteractionMV.ValCritere, FORMATGAMMA) & sChaineOk & sChaineFin)
        MiseEnFormeSyntheseELU(MyBeam.Verifications(iVerif).ELUOuvInteractionMNV.ValCritere, "\T85", sChaine, sChaineFin, sChaineOk)
        sChainePos = ChainePositionSyntheseELU(BlocELU("OPENING"), MyBeam.Verifications(iVerif).ELUOuvInteractionMNV.Indices.iReference + 1, MyBeam.Verifications(iVerif).ELUOuvInteractionMNV.Indices.iCombinaison, lLesDerniers)
        AddLigneNDC("\T14" & BlocELU("CNETINTERMNV") & sChainePos & _
            "\T60" & sChaine & "\SG\s\-MNV,max\=\T68=\T70" & Format$(MyBeam.Verifications(iVerif).ELUOuvInteractionMNV.ValCritere, FORMATGAMMA) & sChaineOk & sChaineFin)

        '============== SECTION A MI TRAVEE ==============
        AddTitre(3, BlocELU("SWEB"))
        ' Shear buckling results are listed only when the verification marks them as required.
        ' Otherwise a single line states the slenderness condition under which the check is not
        ' needed.
        If MyBeam.Verifications(iVerif).lVerifObligeeELUVoilementCisaillement Then
            MiseEnFormeSyntheseELU(MyBeam.Verifications(iVerif).ELUVoilementCisaillement, "\T85", sChaine, sChaineFin, sChaineOk)
            ' The same flag chooses a post or a cell as the governing location, for both the
            ' buckling line and its interaction line.
            If MyBeam.Verifications(iVerif).lMontantELUVoilementCisaillement Then
                sChainePos = ChainePositionSyntheseELU(BlocELU("POST"), MyBeam.Verifications(iVerif).IndiceELUVoilementCisaillement.iReference, MyBeam.Verifications(iVerif).IndiceELUVoilementCisaillement.iCombinaison, lLesDerniers)
            Else
                sChainePos = ChainePositionSyntheseELU(BlocELU("FCELL"), MyBeam.Verifications(iVerif).IndiceELUVoilementCisaillement.iReference, MyBeam.Verifications(iVerif).IndiceELUVoilementCisaillement.iCombinaison, lLesDerniers)
            End If
            AddLigneNDC("\T14" & BlocELU("SBREQUIRED") & sChainePos & "\T60" & _
             sChaine & "\SG\s\-Vbw,max\=\T68=\T70" & Format$(MyBeam.Verifications(iVerif).ELUVoilementCisaillement, FORMATGAMMA) & sChaineOk & sChaineFin)
            ' The interaction line is printed only for a strictly positive criterion, so a zero
            ' value leaves it out.
            If MyBeam.Verifications(iVerif).ELUInteractionVoilementCisaillement > 0 Then
                MiseEnFormeSyntheseELU(MyBeam.Verifications(iVerif).ELUInteractionVoilementCisaillement, "\T85", sChaine, sChaineFin, sChaineOk)
                If MyBeam.Verifications(iVerif).lMontantELUVoilementCisaillement Then
                    sChainePos = ChainePositionSyntheseELU(BlocELU("POST"), MyBeam.Verifications(iVerif).IndiceELUInteractionVoilementCisaillement.iReference, MyBeam.Verifications(iVerif).IndiceELUInteractionVoilementCisaillement.iCombinaison, lLesDerniers)
                Else
                    sChainePos = ChainePositionSyntheseELU(BlocELU("FCELL"), MyBeam.Verifications(iVerif).IndiceELUInteractionVoilementCisaillement.iReference, MyBeam.Verifications(iVerif).IndiceELUInteractionVoilementCisaillement.iCombinaison, lLesDerniers)
                End If
                AddLigneNDC("\T14" & BlocELU("SBINTERACTION") & sChainePos & "\T60" & _
                            sChaine & "\SG\s\-VbM,max\=\T68=\T70" & Format$(MyBeam.Verifications(iVerif).ELUInteractionVoilementCisaillement, FORMATGAMMA) & sChaineOk & sChaineFin)
            End If
        Else
            AddLigneNDC("\T14" & BlocELU("SBNOTREQUIRED") & "\T60" & " (h\-w\= / t\-w\= < 72 \Se\s / \Sh\s)")
        End If


        '============== POST CISAILLEMENT
        AddTitre(3, BlocELU("SPOSTS"))
        '******Cisaillement
        MiseEnFormeSyntheseELU(MyBeam.Verifications(iVerif).ELUCisaillementMontant, "\T85", sChaine, sChaineFin, sChaineOk)
        sChainePos = ChainePositionSyntheseELU(BlocELU("POST"), MyBeam.Verifications(iVerif).IndiceELUShearMontant.iReference, MyBeam.Verifications(iVerif).IndiceELUShearMontant.iCombinaison, lLesDerniers)
        AddLigneNDC("\T14" & BlocELU("CPOSTSHEAR") & sChainePos & "\T60" & _
         sChaine & "\SG\s\-Vh,max\=\T68=\T70" & Format$(MyBeam.Verifications(iVerif).ELUCisaillementMontant, FORMATGAMMA) & sChaineOk & sChaineFin)

        '*******Stabilite d'un montant
        MiseEnFormeSyntheseELU(MyBeam.Verifications(iVerif).ELUStabiliteMontant, "\T85", sChaine, sChaineFin, sChaineOk)
        sChainePos = ChainePositionSyntheseELU(BlocELU("POST"), MyBeam.Verifications(iVerif).IndiceELUStabMontant.iReference, MyBeam.Verifications(iVerif).IndiceELUStabMontant.iCombinaison, lLesDerniers)
        AddLigneNDC("\T14" & BlocELU("CPOSTBUCKLING") & sChainePos & "\T60" & _
         sChaine & "\SG\s\-b,max\=\T68=\T70" & Format$(MyBeam.Verifications(iVerif).ELUStabiliteMontant, FORMATGAMMA) & sChaineOk & sChaineFin)
        'Soudure des montants
        If MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB And Not lTemp Then
            sChainePos = ChainePositionSyntheseELU(BlocELU("POST"), MyBeam.Verifications(iVerif).IndiceELUGorge.iReference, MyBeam.Verifications(iVerif).IndiceELUGorge.iCombinaison, lLesDerniers)
            ' The stored throat is divided by kUnitLongueur(2) so that it prints in the unit named
            ' by tabUnitLongueur(2), to two decimals.
            AddLigneNDC("\T14" & BlocELU("CPOSTGORGE") & sChainePos & _
            "\T60a\-min\=\T68=\T70" & Format$(MyBeam.Verifications(iVerif).ELUGorgeSoudure / kUnitLongueur(2), "0.00") & " " & tabUnitLongueur(2))
            AddLigneNDC("\T14" & BlocELU("CPOSTGORGE2"))
            ' RemplaceDollar puts twice the throat, in the same display unit, into the CPOSTGORGE3
            ' text.
            AddLigneNDC("\T14" & RemplaceDollar(BlocELU("CPOSTGORGE3"), Format$(2 * MyBeam.Verifications(iVerif).ELUGorgeSoudure / kUnitLongueur(2), "0.00") & " " & tabUnitLongueur(2)))
            ' Compared before unit conversion, so 0.003 is in the unit ELUGorgeSoudure is stored
            ' in, not in the displayed unit.
            If MyBeam.Verifications(iVerif).ELUGorgeSoudure < 0.003F Then
                AddLigneNDC("\T14" & BlocELU("CWARNINGGORGE"))
            End If
        End If
        ' Footnote marker for the gross bending line. It stays empty unless lSection3 is set just
        ' below.
        Dim snbsec As String = ""

        '==============SECTION BRUTE==============
        AddTitre(3, BlocELU("SGROSS"))
        '*******Flexion
        MiseEnFormeSyntheseELU(MyBeam.Verifications(iVerif).ELUFlexionBrut, "\T85", sChaine, sChaineFin, sChaineOk)
        ' The double negation reduces to Type = 5, so the class 3 footnote applies only to that
        ' beam type, and only when the verification sets the class 3 flag.
        Dim lSection3 As Boolean = (Not MyBeam.Type <> 5) And MyBeam.Verifications(iVerif).lClasse3FELUFlexionBrut
        If lSection3 Then
            snbsec = "(*)"
        End If
        ' The opening count is passed so that ChaineSectionBrute can recognise the right end
        ' section as index = count.
        sChainePos = ChaineSectionBrute(MyBeam.Ouvertures.Count, MyBeam.Verifications(iVerif).lMontantELUFlexionBrut, MyBeam.Verifications(iVerif).IndiceELUFlexionBrut.iReference, MyBeam.Verifications(iVerif).IndiceELUFlexionBrut.iCombinaison, lLesDerniers)
        AddLigneNDC("\T14" & BlocELU("CGROSSBEND") & sChainePos & "\T60" & _
         sChaine & "\SG\s\-Mg,max\=\T68=\T70" & Format$(MyBeam.Verifications(iVerif).ELUFlexionBrut, FORMATGAMMA) & _
          " (" & BlocELU("CLASS") & " " & Format(MyBeam.Verifications(iVerif).ClasseELUFlexionBrut, "0") & ")" & sChaineOk & sChaineFin & " \I" & snbsec & "\i")

        ' The two footnote lines repeat the "(*)" marker that was appended to the bending line
        ' above, linking them to it.
        If lSection3 Then
            AddLigneNDC("\T14\I" & snbsec & " " & BlocELU("WCLASS3C") & "\i")
            AddLigneNDC("\T14\I" & snbsec & " " & BlocELU("WCLASS3C2") & "\i")
        End If

        '******Cisaillement
        MiseEnFormeSyntheseELU(MyBeam.Verifications(iVerif).ELUCisaillementBrut, "\T85", sChaine, sChaineFin, sChaineOk)
        sChainePos = ChaineSectionBrute(MyBeam.Ouvertures.Count, MyBeam.Verifications(iVerif).lMontantELUCisaillementBrut, MyBeam.Verifications(iVerif).IndiceELUCisaillementBrut.iReference, MyBeam.Verifications(iVerif).IndiceELUCisaillementBrut.iCombinaison, lLesDerniers)
        AddLigneNDC("\T14" & BlocELU("CGROSSSHEAR") & sChainePos & "\T60" & _
         sChaine & "\SG\s\-Vg,max\=\T68=\T70" & Format$(MyBeam.Verifications(iVerif).ELUCisaillementBrut, FORMATGAMMA) & sChaineOk & sChaineFin)

        '******Interaction
        If MyBeam.Verifications(iVerif).ELUInteractionBrut > 0 Then
            MiseEnFormeSyntheseELU(MyBeam.Verifications(iVerif).ELUInteractionBrut, "\T85", sChaine, sChaineFin, sChaineOk)
            sChainePos = ChaineSectionBrute(MyBeam.Ouvertures.Count, MyBeam.Verifications(iVerif).lMontantELUInteractionBrut, MyBeam.Verifications(iVerif).IndiceELUInteractionBrut.iReference, MyBeam.Verifications(iVerif).IndiceELUInteractionBrut.iCombinaison, lLesDerniers)
            AddLigneNDC("\T14" & BlocELU("CGROSSINTER") & sChainePos & "\T60" & _
                sChaine & "\SG\s\-MVg,max\=\T68=\T70" & Format$(MyBeam.Verifications(iVerif).ELUInteractionBrut, FORMATGAMMA) & sChaineOk & sChaineFin)

        End If

        '==============DEVERSEMENT==============
        Dim lAfficherDeverse As Boolean = Not MyBeam.MaintienLateral.lContinu
        ' Lateral buckling is shown only when lateral restraint is not continuous. In verification
        ' 0 a Type 5 beam is also excluded, while verification 1 keeps it for that type.
        If iVerif = 0 Then
            lAfficherDeverse = lAfficherDeverse And Not (MyBeam.Type = 5)
        End If

        If lAfficherDeverse Then
            ' The sign of the stored criterion is dropped everywhere here. A zero value suppresses
            ' the whole section, title included.
            If Abs(MyBeam.Verifications(iVerif).ELUDeversement) > 0 Then
                AddTitre(3, BlocELU("SGLOBAL"))
                MiseEnFormeSyntheseELU(Abs(MyBeam.Verifications(iVerif).ELUDeversement), "\T85", sChaine, sChaineFin, sChaineOk)
                AddLigneNDC("\T14" & BlocELU("CLATBUCKLING") & "\T60" & _
                sChaine & "\SG\s\-LT,max\=\T68=\T70" & Format$(Abs(MyBeam.Verifications(iVerif).ELUDeversement), FORMATGAMMA) & sChaineOk & sChaineFin)

            End If
        End If
        '==============Warnings==============
        Dim lWarnCF As Boolean
        Dim lWarnNF As Boolean

        ' Both flags are recomputed for this verification. The warning title is added only if at
        ' least one of them is set.
        DoitOnAfficherWarnings(MyBeam, iVerif, lWarnCF, lWarnNF)
        If lWarnCF Or lWarnNF Then
            AddTitre(3, BlocELU("WARNINGF"))
            If lWarnCF Then
                AddLigneNDC("\T14" & BlocELU("WARNINGCF"))
            End If
            If lWarnNF Then
                AddLigneNDC("\T14" & BlocELU("WARNINGNF"))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets lWarnCF when any load case used by the relevant combinations has point loads, and
    ''' lWarnNF when its end normal force exceeds 1 in magnitude. Verification 0 looks at load cases
    ''' 0–2 through the five ULS combinations. Verification 1 looks at cases 3–4 through
    ''' construction combination 0 only. Any other iVerif leaves both bounds at 0 with
    ''' CasUtiliseN(0) False, so no warning is raised.
    ''' </summary>
    Private Sub DoitOnAfficherWarnings(ByVal MyBeam As Cls_Beam, ByVal iVerif As Integer, ByRef lWarnCF As Boolean, ByRef lWarnNF As Boolean)
        Dim iNbCC As Integer = MyBeam.NombreCasCharge
        Dim iR As Integer
        Dim iCc As Integer
        Dim iPbzero As Integer
        Dim iPbfin As Integer
        ' Indexed by load case number, 0 to 4.
        Dim CasUtiliseN(4) As Boolean

        lWarnCF = False
        lWarnNF = False
        ' Clears the usage flag of each defined load case before the combinations are scanned.
        For iR = 0 To iNbCC - 1
            CasUtiliseN(iR) = False
        Next

        Select Case iVerif
            Case 0
                iPbzero = 0
                iPbfin = 2
                For iCc = 0 To 4
                    ' A load case counts as used when at least one active combination gives it a
                    ' non-zero factor. For example, an active combination with factors (1.35, 0,
                    ' 1.5) on cases 0–2 marks cases 0 and 2.
                    If MyBeam.lCombELURules(iCc) Then
                        For iR = iPbzero To iPbfin
                            If Not (MyBeam.CoefCombELU(iCc)(iR) = 0) Then
                                CasUtiliseN(iR) = True
                            End If
                        Next
                    End If
                Next
            Case 1
                iPbzero = 3
                iPbfin = 4
                For iCc = 0 To 0
                    If MyBeam.lCombELCURules(iCc) Then
                        For iR = iPbzero To iPbfin
                            If Not (MyBeam.CoefCombELCU(iCc)(iR) = 0) Then
                                CasUtiliseN(iR) = True
                            End If
                        Next
                    End If
                Next

        End Select
        ' Only used cases inside the same range are inspected, so loads in a case that no active
        ' combination touches never trigger a warning.
        For iR = iPbzero To iPbfin
            If CasUtiliseN(iR) Then
                If MyBeam.Chargements(iR).PonctualLoads.Count > 0 Then
                    lWarnCF = True
                End If
                ' An end normal force of magnitude 1 or less is treated as none, whatever its
                ' sign.
                If Abs(MyBeam.Chargements(iR).EndNormal) > 1 Then
                    lWarnNF = True
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the location label for a gross section result. When lMontant is set, index 0 means
    ''' the left end section, index nbOuv means the right end section, and any other index means a
    ''' web post. When it is not set, the index names a cell. The combination is always shown
    ''' one-based, with " u" when lConstruction is set and " U" otherwise.
    ''' </summary>
    Private Function ChaineSectionBrute(ByVal nbOuv As Integer, ByVal lMontant As Boolean, ByVal IndiceElt As Integer, ByVal IndiceCombi As Integer, ByVal lConstruction As Boolean) As String
        Dim sChaine As String                   'Chaine de calcul
        Dim sLettreU As String
        Dim sTexte As String

        If lConstruction Then
            sLettreU = " u"
        Else
            sLettreU = " U"
        End If
        If lMontant Then
            ' For example, with 3 openings: index 0 gives the left end, index 3 gives the right
            ' end, and index 1 or 2 is passed on as a post.
            If IndiceElt = 0 Then
                'indice 0 = section d'about gauche
                sTexte = " (" & BlocELU("LEFTEND") & " - " & BlocELU("COMBI") & sLettreU & Format$(IndiceCombi + 1, "0") & ") :"
                sChaine = sTexte
            Else
                If IndiceElt = nbOuv Then
                    'dernier indice = section d'about droit
                    sTexte = " (" & BlocELU("RIGHTEND") & " - " & BlocELU("COMBI") & sLettreU & Format$(IndiceCombi + 1, "0") & ") :"
                    sChaine = sTexte
                Else
                    'un montant
                    sChaine = ChainePositionSyntheseELU(BlocELU("POST"), IndiceElt, IndiceCombi, lConstruction)

                End If
            End If
        Else
            ' Non-post results always go through the cell label, with the index passed unchanged.
            sChaine = ChainePositionSyntheseELU(BlocELU("FCELL"), IndiceElt, IndiceCombi, lConstruction)
        End If

        Return sChaine

    End Function

    ''' <summary>
    ''' Table version of the connection block. It scans active ULS combinations 0 to 5, keeps the
    ''' one whose degree is lowest relative to the minimum, and clears lCalculPossible if any active
    ''' combination falls below the minimum. It then writes a title row, the minimum with the
    ''' governing value, and an advice row when the connection is insufficient.
    ''' </summary>
    Private Sub EditionUltraSyntheseConnexionMixte(ByVal MyBeam As Cls_Beam, ByVal HLigne As Single, ByVal LargCum As Integer, ByRef lCalculPossible As Boolean)
        Dim sChainePos As String
        Dim iCombider As Integer
        Dim sChaine As String
        Dim sChaineOk1 As String
        Dim sChaineOk2 As String
        Dim sChaineNotOk As String
        Dim mini As Double
        Dim Ucon As Double
        Dim ecart As Double
        Dim Dercomb As Double
        Dim iCombi As Integer
        Dim Valcomb As Double

        mini = MyBeam.VerificationsMixtes(0).DegreConnexionMini
        lCalculPossible = True
        Dercomb = 0
        Valcomb = 0
        ' The loop range here is 0 to 5, while DoitOnAfficherWarnings scans combinations 0 to 4.
        For iCombi = 0 To 5

            If MyBeam.lCombELURules(iCombi) Then
                Ucon = MyBeam.VerificationsMixtes(0).DegreConnexion(iCombi)
                ecart = Ucon / mini
                ' Dercomb = 0 marks that no active combination has been kept yet, so the first
                ' active combination is always taken.
                If Dercomb = 0 Then
                    Dercomb = ecart
                    iCombider = iCombi
                    Valcomb = Ucon
                Else
                    ' With mini 0.40, U1 at 0.50 gives a ratio of 1.25. U3 at 0.44 then gives 1.10
                    ' and replaces it, so Valcomb becomes 0.44 and iCombider becomes 2.
                    If ecart < Dercomb Then
                        Dercomb = ecart
                        iCombider = iCombi
                        Valcomb = Ucon
                    End If
                End If
                ' Insufficiency is tested on every active combination, independently of which one
                ' is kept as governing.
                If Ucon < mini Then
                    lCalculPossible = False
                End If
            End If
        Next iCombi
        ' The comparison sign and the \G...\g markers are chosen from the kept ratio, so they
        ' reflect only the governing combination.
        If Dercomb > 1 Then
            sChaineOk2 = ""
            sChaineOk1 = ""
            sChaineNotOk = " < " & BlocELU("CUNDEGREEU") & " = " & GetStringInUnit(Valcomb, Enu_TypeVariable.SansDimension, 3, 3, False)
        Else
            sChaineOk2 = "\G"
            sChaineOk1 = "\g"
            sChaineNotOk = " > " & BlocELU("CUNDEGREEU") & " = " & GetStringInUnit(Valcomb, Enu_TypeVariable.SansDimension, 3, 3, False)
        End If
        ' sChainePos is built from the governing index, one-based, but no row below uses it.
        sChainePos = " (" & BlocELU("COMBI") & " U" & _
             Format$(iCombider + 1, "0") & ") :"
        ' Each table row here is a single cell spanning LargCum, the summed column width computed
        ' by PrepaTableauSyntheseELU.
        InitialiseLigne(1, HLigne)
        AddCelluleFond(LargCum, 15, PositionTexteInCell.Gauche, "\G\I" & BlocELU("SDEGREE") & "\g\i")

        sChaine = GetStringInUnit(mini, Enu_TypeVariable.SansDimension, 3, 3, False)
        InitialiseLigne(1, HLigne)
        AddCellule(LargCum, 7, PositionTexteInCell.Gauche, BlocELU("CDEGREEMIN") & " = " & sChaine & sChaineNotOk)
        ' The advice row appears only when at least one active combination is below the minimum
        ' degree.
        If Not lCalculPossible Then
            InitialiseLigne(1, HLigne)
            AddCellule(LargCum, 13, PositionTexteInCell.Gauche, "\G" & BlocELU("INCREASECONNEX") & "\g")
        End If

    End Sub

    ''' <summary>
    ''' Short location label for table cells. An iCombi of -1 gives an empty string. Otherwise, a
    ''' reference of 2 with iCombi 0 gives " (" + entity text + "2 -  U1)". The reference is printed
    ''' as passed, while the combination is shown one higher.
    ''' </summary>
    Private Function ChainePositionUltraSyntheseELU(ByVal BlocEntite As String, ByVal iReference As Integer, ByVal iCombi As Integer) As String
        If iCombi = -1 Then
            Return ""
        Else
            Return " (" & BlocEntite & Format$(iReference, "0") & " -  U" & Format(iCombi + 1, "0") & ")"

        End If

    End Function

    ''' <summary>
    ''' Sets the column layout of the ULS summary table. The widths are 45, 8, 12 and 12, so LargCol
    ''' must have at least four elements. LargCum is the sum of the first NCol widths: 65 for three
    ''' columns, 77 for four.
    ''' </summary>
    Private Sub PrepaTableauSyntheseELU(ByVal Mybeam As Cls_Beam, ByRef NCol As Integer, ByRef LargCol() As Integer, ByRef LargCum As Integer, ByRef lConstruction As Boolean)
        Dim NumCol As Integer

        LargCol(0) = 45
        LargCol(1) = 8
        LargCol(2) = 12
        LargCol(3) = 12
        LargCum = 0
        ' The fourth column, for the construction stage, is used only for beam Type 5 or 9 with an
        ' unpropped slab and a defined load case 3. lConstruction is returned True only in that
        ' case.
        If Mybeam.Type = 5 Or Mybeam.Type = 9 Then
            If Mybeam.Dalle.lEtaiement = False Then
                If Mybeam.Chargements(3).IsDefined Then
                    NCol = 4
                    lConstruction = True
                Else
                    NCol = 3
                    lConstruction = False
                End If
            Else
                NCol = 3
                lConstruction = False
            End If
        Else
            NCol = 3
            lConstruction = False
        End If
        For NumCol = 0 To NCol - 1
            LargCum = LargCum + LargCol(NumCol)
        Next

    End Sub

    ''' <summary>
    ''' Writes two header rows, "Composite" above "stage" plus "Construction" above "stage" when
    ''' lConstruc is set, with the first two columns left blank. It then appends the connection
    ''' rows. lConstruc and LargCum are expected to come from PrepaTableauSyntheseELU so that the
    ''' header matches the column count.
    ''' </summary>
    Private Sub DebutTableauMixteUltraELU(ByVal Mybeam As Cls_Beam, ByVal NCol As Integer, ByVal LargCol() As Integer, ByVal LargCum As Integer, ByVal lConstruc As Boolean, ByRef lCalPlPos As Boolean)

        InitialiseLigne(NCol, HLIGNE)
        AddCellule(LargCol(0), 0, PositionTexteInCell.Centre, "")
        AddCellule(LargCol(1), 0, PositionTexteInCell.Centre, "")
        AddCelluleFond(LargCol(2), 7, PositionTexteInCell.Centre, "Composite")
        If lConstruc Then
            AddCelluleFond(LargCol(3), 7, PositionTexteInCell.Centre, "Construction")
        End If
        InitialiseLigne(NCol, HLIGNE)
        AddCellule(LargCol(0), 0, PositionTexteInCell.Centre, "")
        AddCellule(LargCol(1), 0, PositionTexteInCell.Centre, "")
        AddCelluleFond(LargCol(2), 13, PositionTexteInCell.Centre, "stage")
        If lConstruc Then
            AddCelluleFond(LargCol(3), 13, PositionTexteInCell.Centre, "stage")
        End If

        ' The connection check's result is passed back through lCalPlPos for the caller to use.
        EditionUltraSyntheseConnexionMixte(Mybeam, HLIGNE, LargCum, lCalPlPos)

    End Sub

End Module
