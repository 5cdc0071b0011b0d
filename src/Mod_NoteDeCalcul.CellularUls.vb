Partial Module Mod_NoteDeCalcul
#Region "Constantes Generales de NDC"

#End Region

#Region "Variables/Constantes NDC françaises"

#End Region

#Region "Variables/Constantes NDC"
#End Region

#Region "Calcul Cellular ELU"
    ''' <summary>
    ''' Prints the ELU section in a fixed order: the title, the handling of absolutely required
    ''' combinations, the summary, then per-combination tables and beta tables unless only a summary
    ''' is asked for, the detailed checks at the detailed level, and finally the construction-stage
    ''' block for composite beams. Stage index 0 means ELU and 1 means construction stage in every
    ''' routine it calls.
    ''' </summary>
    Private Sub AAB_EditionResultatsELU_Cellular(ByVal MyBeam As Cls_Beam)
        ' Nothing is printed when the internal forces have not been computed.
        If MyBeam.lMNVInternes = False Then Exit Sub
        Dim lExpert As Boolean
        ' The reduction factors and the temperature stay 0 when no reduction is imposed; they are
        ' still passed on, and the callees read them only when their lTemp flag is True.
        Dim kyTemp, kyTempCl4, kETemp, MyTemp As Double
        Dim LAbs As Boolean
        '
        lExpert = InfoACB.lExpert And OptionsLogiciel.lImposeReduction
        ' Fire reduction applies only when expert mode and imposed reduction are both on; all
        ' factors derive from the one imposed temperature, so every combination uses the same
        ' reduction.
        If lExpert = True Then
            kyTemp = Mod_CalculIncendie.ReductionFy(OptionsLogiciel.ImposedTemp)
            kyTempCl4 = Mod_CalculIncendie.ReductionFyClass4(OptionsLogiciel.ImposedTemp)
            kETemp = Mod_CalculIncendie.ReductionYoung(OptionsLogiciel.ImposedTemp)
            MyTemp = OptionsLogiciel.ImposedTemp
        End If
        EditResELU_Titre(MyBeam)

        '+------------------------------------------------+
        '| Des combinaisons sont-elles absolument requises|
        '+------------------------------------------------+
        EditResELU_TraiteAbsCombi(MyBeam, LAbs)
        ' When EditResELU_TraiteAbsCombi reports LAbs as True, the section stops after the title
        ' and whatever that routine printed.
        If LAbs = True Then Exit Sub
        EditResELU_Avertissement()

        ' The stage-0 summary is always printed, whatever the detail level; lExpert carries the
        ' fire flag into it.
        AAD_EditionSyntheseELU_Cellular(MyBeam, 0, lExpert)


        ' Any level other than summary adds the complete check: one block per ELU combination that
        ' must be checked, followed by the composite beta tables.
        If InfoACB.DetailNDC <> Enum_NiveauDetailNDC.Synthese Then
            SautePage()
            AddTitre(2, BlocELU("COMPLETECHECK"))
            ' Filled by ChargementsDefinis with one flag per load case, then used to build the
            ' text of each combination.
            Dim lCombiDefini() As Boolean
            ' Edite récap Cas Chargement et coeff de combination
            MyBeam.ChargementsDefinis(lCombiDefini)

            Dim iComb As Integer

            'initialise les proprietes des ouvertures
            Dim tabSectionsOuv() As Mod_Verifications.strucSectionsOuvertures
            ' Opening section properties are computed once here and reused by every combination
            ' block of the loop below.
            Mod_Verifications.InitialiseProprietesOuvertures(MyBeam, tabSectionsOuv)

            ' Prints something only for composite beams (type 5).
            EditionDegreeConnexionMini(MyBeam)
            'Récupère la liste des combinaison ELU
            For iComb = 0 To MyBeam.NombreCombinaisonsELU - 1

                'si verif is required
                If MyBeam.lCombELURules(iComb) = True Then

                    ' A combination whose lCombELURules entry is False gets no block, so the
                    ' printed numbers U1, U2 and so on can have gaps.
                    AAC_EditionCompleteELU_Cellular(MyBeam, iComb, tabSectionsOuv, lCombiDefini, lExpert, MyTemp, kyTemp, kyTempCl4)


                End If
            Next iComb
            ' beta mixte
            If MyBeam.Type = 5 And InfoACB.lExpert = True Then
                ' Beta tables need both a composite beam and expert mode; the fire reduction
                ' reaches them only when lExpert is also True.
                EditionTableBetaMixte(MyBeam, lExpert, MyTemp, kyTemp)
            End If

        End If

        '2. Edition détaillée
        If InfoACB.DetailNDC = Enum_NiveauDetailNDC.Detaillee Then

            ' The detailed stage-0 checks follow the complete check and reuse the same fire
            ' factors.
            AAC_EditionDetailleeELU_Cellular(MyBeam, 0, lExpert, MyTemp, kyTemp, kyTempCl4, kETemp)

        End If


        ' A propped composite beam gets this note, and the construction-stage block further down
        ' is skipped for it because lEtaiement is True.
        If MyBeam.Type = 5 And MyBeam.Dalle.lEtaiement = True Then

            SauteLigne()
            AddLigneNDC(STAB1 & BlocELUC("FULLPROPPING"))
        End If
        'ELU U shear
        '#######################
        If MyBeam.Type = 5 And lExpert = False Then
            ' Transverse reinforcement is printed for composite beams only when fire reduction is
            ' off.
            EditionArmaturesTransversales(MyBeam)
        End If

        '#3. Crippling (strut en bielle comprimee) u
        '#######################
        If MyBeam.Type = 5 Or MyBeam.Type = 7 And lExpert = False Then
            ' The enclosing test reads as type 5, or type 7 with lExpert False, because And binds
            ' tighter than Or; inside it only an unpropped slab gets the construction-stage part.
            If MyBeam.Dalle.lEtaiement = False Then
                SautePage()
                AddTitre(1, BlocELUC("TITLE").ToUpper)
                ' The stage-1 summary is printed when at least one of the first two construction
                ' combinations is required, otherwise a single note is printed; indices 0 and 1
                ' are read, so lCombELCURules must hold at least two entries.
                If MyBeam.lCombELCURules(0) = True Or MyBeam.lCombELCURules(1) = True Then

                    ' The construction-stage summary is always printed without fire reduction,
                    ' while the detailed call below still passes lExpert.
                    AAD_EditionSyntheseELU_Cellular(MyBeam, 1, False)

                    If InfoACB.DetailNDC = Enum_NiveauDetailNDC.Detaillee Then

                        AAC_EditionDetailleeELU_Cellular(MyBeam, 1, lExpert, MyTemp, kyTemp, kyTempCl4, kETemp)

                    End If
                Else
                    SauteLigne()
                    AddLigneNDC(STAB1 & BlocELUC("NOCOMB"))
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Prints one line with the minimum degree of shear connection, taken from item 0 of
    ''' VerificationsMixtes; other beam types print nothing.
    ''' </summary>
    Private Sub EditionDegreeConnexionMini(ByVal MyBeam As Cls_Beam)
        If MyBeam.Type <> 5 Then Exit Sub
        SauteLigne()
        ' Shown as a dimensionless number with 3 decimals.
        AddLigneNDC("\T15" & BlocELU("DEGMIN") & " = " & Mod_Outils.GetStringInUnit(MyBeam.VerificationsMixtes(0).DegreConnexionMini, Enu_TypeVariable.SansDimension, 3, 3, False))
        SauteLigne()

    End Sub
    ''' <summary>
    ''' Prints the detail of each governing criterion for one stage: connectors and connection
    ''' degree for composite ELU, then opening bending, normal force, shear and M+N+V, web-post
    ''' buckling, shear and stability, gross-section bending and shear, lateral-torsional buckling
    ''' and welds. Each detail uses the combination and reference index recorded as governing for
    ''' that criterion.
    ''' </summary>
    Private Sub AAC_EditionDetailleeELU_Cellular(ByVal MyBeam As Cls_Beam, ByVal iVerif As Integer, ByVal lTemp As Boolean, ByVal MyTemp As Double, ByVal kyTemp As Double, ByVal kyTempCl4 As Double, ByVal kETemp As Double)
        ' Filled by InitialiseCoefCombForEditDetail for the chosen stage, then handed unchanged to
        ' every detail routine below.
        Dim CoefCombEdit As List(Of Double)()
        'Contient les coef à appliquer pour trouver les facteurs de combinaisons des MNV
        InitialiseCoefCombForEditDetail(MyBeam, iVerif, CoefCombEdit)
        '
        Dim iComb As Integer
        Dim iOuv As Integer
        Dim iSec As Integer
        Dim AnglePhi As Double
        Dim lTopChord As Boolean
        Dim iPos As Integer
        Dim iSec2 As Integer
        Dim lMixte As Boolean
        Dim NomFICH As String

        ' ELU treats type 5 as composite and uses positions 0 and 2 with label "U"; the
        ' construction stage is treated as steel only and uses positions 3 and 4 with label "u".
        ' Only 0 and 1 are handled.
        Select Case iVerif
            Case 0                  'ELU
                lMixte = (MyBeam.Type = 5)
                iPos = 0
                iSec2 = 2
                NomFICH = "U"
            Case 1                  'ELUc
                lMixte = False
                iPos = 3
                iSec2 = 4
                NomFICH = "u"
        End Select
        '
        SautePage()
        AddTitre(2, BlocELU("DETAILCHECK"))
        '--------------------------------------------------------------*
        ' Connectors check                                             *
        '--------------------------------------------------------------*
        If lMixte = True Then
            ' Connector resistance and connection degree appear only for composite ELU, never for
            ' the construction stage.
            EditionDetailResistanceConnecteurs(MyBeam)
            EditionDetailDegreeConnexion(MyBeam, False, False)
        End If
        '


        '-------------------------------------------------------*
        ' Cas de la FLE XION dans section ouverture             *
        '-------------------------------------------------------*

        'Detail verification d'une ouverture à la flexion gammaM

        RecupereInfosCritereOuverture(MyBeam.Verifications(iVerif).ELUOuvFlexion, iComb, iOuv, AnglePhi, lTopChord)

        ' An iComb of -1 means no governing combination was recorded for that criterion, so its
        ' detail is left out; the same test guards the three opening checks that follow.
        If iComb > -1 Then

            ' AnglePhi and lTopChord, unpacked with the indices, give the angle and chord of the
            ' governing opening section for the detail routine.
            EditionDetailOuvertureGammaM(MyBeam, lMixte, CoefCombEdit, iPos, iSec2, iOuv, iComb, NomFICH, AnglePhi, lTopChord, InfoACB.lExpert, False, lTemp, MyTemp, kyTemp, kyTempCl4)

        End If

        'Detail verification d'une ouverture à l'effort normal
        RecupereInfosCritereOuverture(MyBeam.Verifications(iVerif).ELUOuvNormal, iComb, iOuv, AnglePhi, lTopChord)
        If iComb > -1 Then
            EditionDetailOuvertureGammaN(MyBeam, lMixte, CoefCombEdit, iPos, iSec2, iOuv, iComb, lTopChord, InfoACB.lExpert, NomFICH, AnglePhi, False, lTemp, MyTemp, kyTemp, kyTempCl4)

        End If
        'Detail verification d'une ouverture à l' effort T
        '-----------------------------------------------------------
        RecupereInfosCritereOuverture(MyBeam.Verifications(iVerif).ELUOuvTranchant, iComb, iOuv, AnglePhi, lTopChord)
        If iComb > -1 Then
            EditionDetailOuvertureGammaV(MyBeam, lMixte, CoefCombEdit, iPos, iSec2, iOuv, iComb, NomFICH, AnglePhi, lTopChord, InfoACB.lExpert, False, lTemp, MyTemp, kyTemp, kyTempCl4)

        End If
        'Detail verification d'une ouverture à l'interaction M+N+V
        '------------------------------------------------------------
        RecupereInfosCritereOuverture(MyBeam.Verifications(iVerif).ELUOuvInteractionMNV, iComb, iOuv, AnglePhi, lTopChord)
        If iComb > -1 Then
            EditionDetailOuvertureGammaMNV(MyBeam, lMixte, CoefCombEdit, iPos, iSec2, iOuv, iComb, NomFICH, AnglePhi, lTopChord, InfoACB.lExpert, False, lTemp, MyTemp, kyTemp, kyTempCl4)

        End If

        '-------------------------------------------------------*
        ' Cas du VOILEMENT PAR CISAILLEMENT                     *
        '-------------------------------------------------------*
        'Flange Induced Buckling
        If MyBeam.Verifications(iVerif).lVerifObligeeELUVoilementCisaillement Then
            ' When the check is required the recorded section and combination are used; otherwise
            ' section 1 with combination 0 is shown, and the required flag is passed along.
            iSec = MyBeam.Verifications(iVerif).IndiceELUVoilementCisaillement.iReference
            iComb = MyBeam.Verifications(iVerif).IndiceELUVoilementCisaillement.iCombinaison
        Else
            iSec = 1
            iComb = 0
        End If
        ' This buckling detail is left out under fire reduction.
        If iComb > -1 And lTemp = False Then
            EditionDetailVoilementCisaillement(MyBeam, CoefCombEdit, MyBeam.Verifications(iVerif).lVerifObligeeELUVoilementCisaillement, MyBeam.Verifications(iVerif).lMontantELUVoilementCisaillement, iPos, iSec2, iSec, iComb, NomFICH)
        End If

        '-------------------------------------------------------*
        ' Cas du Shear buckling                                  *
        '-------------------------------------------------------*
        If MyBeam.Verifications(iVerif).IndiceELUShearMontant.iReference > 0 Then
            ' A reference of 0 or less means none was recorded, and section 1 with combination
            ' index 1 is shown instead; post stability below uses the same fallback.
            iSec = MyBeam.Verifications(iVerif).IndiceELUShearMontant.iReference
            iComb = MyBeam.Verifications(iVerif).IndiceELUShearMontant.iCombinaison
        Else
            iSec = 1
            iComb = 1
        End If
        If iComb > -1 Then
            EditionDetailShearMontant(MyBeam, lMixte, CoefCombEdit, iPos, iSec2, iSec, iComb, iVerif, NomFICH, False, lTemp, MyTemp, kyTemp, kyTempCl4)
        End If

        '-------------------------------------------------------*
        ' Cas du FLAMBEMENT DU MONTANT                          *
        '-------------------------------------------------------*
        If MyBeam.Verifications(iVerif).IndiceELUStabMontant.iReference > 0 Then
            iSec = MyBeam.Verifications(iVerif).IndiceELUStabMontant.iReference
            iComb = MyBeam.Verifications(iVerif).IndiceELUStabMontant.iCombinaison
        Else
            iSec = 1
            iComb = 1
        End If
        If iComb > -1 Then
            ' Composite stage 0 goes to the composite post stability routine; steel beams and the
            ' construction stage use the steel routine, which also receives the stage index.
            If lMixte = True Then
                EditionDetailStabiliteMontantMixte(MyBeam, CoefCombEdit, iPos, iSec2, iSec, iComb, NomFICH, lTemp, MyTemp)
            Else
                EditionDetailStabiliteMontant(MyBeam, iVerif, CoefCombEdit, iPos, iSec2, iSec, iComb, NomFICH, lTemp, MyTemp)

            End If
        End If

        '-------------------------------------------------------*
        ' Cas du FLEXION DE SECTION BRUTE <---Unstiffend web    *
        '-------------------------------------------------------*

        'En bending
        If MyBeam.Verifications(iVerif).ELUFlexionBrut > 0.0# Then
            ' Printed only when the gross-section bending ratio is positive and a governing
            ' combination was recorded.
            If lMixte = False Then
                If MyBeam.Verifications(iVerif).IndiceELUFlexionBrut.iCombinaison > -1 Then
                    EditionDetailFlexionSectionBrute(MyBeam, lMixte, False, CoefCombEdit, iPos, iSec2, MyBeam.Verifications(iVerif).lMontantELUFlexionBrut, MyBeam.Verifications(iVerif).IndiceELUFlexionBrut.iReference, MyBeam.Verifications(iVerif).IndiceELUFlexionBrut.iCombinaison, lTemp, MyTemp, kyTemp, kyTempCl4)
                End If
            Else
                If MyBeam.Verifications(iVerif).IndiceELUFlexionBrut.iCombinaison > -1 Then
                    EditionDetailFlexionSectionBrute(MyBeam, lMixte, False, CoefCombEdit, iPos, iSec2, MyBeam.Verifications(iVerif).lMontantELUFlexionBrut, MyBeam.Verifications(iVerif).IndiceELUFlexionBrut.iReference, MyBeam.Verifications(iVerif).IndiceELUFlexionBrut.iCombinaison, lTemp, MyTemp, kyTemp, kyTempCl4)
                End If
            End If


        End If

        '-------------------------------------------------------*
        ' Cas du CISAILLEMENT DE SECTION BRUTE                  *
        '-------------------------------------------------------*
        If MyBeam.Verifications(iVerif).ELUCisaillementBrut > 0.0# And MyBeam.Verifications(iVerif).IndiceELUCisaillementBrut.iCombinaison > -1 Then
            ' Needs both a positive ratio and a recorded combination.
            EditionDetailCisaillementSectionBrute(MyBeam, CoefCombEdit, iPos, iSec2, MyBeam.Verifications(iVerif).lMontantELUCisaillementBrut, MyBeam.Verifications(iVerif).IndiceELUCisaillementBrut.iReference, MyBeam.Verifications(iVerif).IndiceELUCisaillementBrut.iCombinaison, lTemp, MyTemp, kyTemp)
        End If

        '-------------------------------------------------------*
        ' Cas du Deversement / Lateral buckling                 *
        '-------------------------------------------------------*
        If Math.Abs(MyBeam.Verifications(iVerif).ELUDeversement) > 0.0# And MyBeam.Verifications(iVerif).IndiceELUDeversement.iCombinaison > -1 Then
            ' The absolute value is tested, so a negative ratio still prints the lateral-torsional
            ' buckling detail.
            EditionDetailDeversement(MyBeam, CoefCombEdit, iVerif, iPos, iSec2, NomFICH, MyBeam.Verifications(iVerif).IndiceELUDeversement.iReference, MyBeam.Verifications(iVerif).IndiceELUDeversement.iCombinaison, lTemp, MyTemp)
        End If

        '-------------------------------------------------------*
        ' Cas des Soudures ELU                                  *
        '-------------------------------------------------------*
        If MyBeam.Verifications(iVerif).IndiceELUGorge.iCombinaison > -1 And lTemp = False Then
            ' The weld throat detail is left out under fire reduction.
            EditionDetailleeGorgeSoudure(MyBeam, CoefCombEdit, iPos, iSec2, lMixte, NomFICH, MyBeam.Verifications(iVerif).IndiceELUGorge.iReference, MyBeam.Verifications(iVerif).IndiceELUGorge.iCombinaison)
        End If

    End Sub
    ''' <summary>
    ''' Unpacks one opening criterion into the index variables shared by the four opening checks;
    ''' the ByRef outputs overwrite whatever the previous check left in them.
    ''' </summary>
    Private Sub RecupereInfosCritereOuverture( _
                        ByVal CritVier As struc_VerificationOuverture, _
                        ByRef iComb As Integer, _
                        ByRef iOuv As Integer, _
                        ByRef AnglePhi As Double, _
                        ByRef lTopChord As Boolean)

        iComb = CritVier.Indices.iCombinaison
        iOuv = CritVier.Indices.iReference
        AnglePhi = CritVier.AnglePhi
        lTopChord = CritVier.lTopChord

    End Sub
    ''' <summary>
    ''' Prints one combination block of the complete check: heading and load-case text, the
    ''' composite connection result, the summary of opening criteria, then a table of shear-buckling
    ''' and stability ratios at every web post.
    ''' </summary>
    Private Sub AAC_EditionCompleteELU_Cellular(ByVal MyBeam As Cls_Beam, _
                                        ByVal iComb As Integer, _
                                        ByVal tabSectionsOuv() As Mod_Verifications.strucSectionsOuvertures, _
                                        ByVal lDefini() As Boolean, _
                                        ByVal lTemp As Boolean, _
                                        ByVal MyTemp As Double, _
                                        ByVal kyTemp As Double, _
                                        ByVal kyTempCl4 As Double)

        ' Starts True so that, unless EditionConnexionELUMixte changes it, the minimum-connection
        ' exit below is skipped; a False value with lMinDegConnexion on ends the block right after
        ' the connection result.
        Dim lMixte As Boolean = True 'True par defaut ca permettra de ne pas le prendre en compte dans les conditions de classe de section ponctuelles
        ' A combination block starts on a fresh page when more than 28 lines are already used.
        If nbLignes > 28.0# Then SautePage()
        '
        AddTitre(3, BlocELU("CCOMB") & " U" & iComb + 1, True)


        ' The shown combination number is the zero-based index plus one, so iComb 2 prints U3.
        AddLigneNDC(ChaineCombinaison(MyBeam, lDefini, MyBeam.CoefCombELU(iComb), True, "U", iComb + 1))
        SauteLigne()

        ' The beam type tested here is that of tabPoutres(iPoutreEnCours), not of the MyBeam
        ' argument.
        If tabPoutres(iPoutreEnCours).Type = 5 Then EditionConnexionELUMixte(iComb, lMixte)
        'Ajout verif sur déft de verification si connexion parfaite

        If OptionsLogiciel.lMinDegConnexion = True And lMixte = False Then Exit Sub 'la poutre mixte n'est pas en connexion complete donc la comb n'as pas été vérifiée
        'Edition du résumé des critères de vérification de section ouverte
        '-----------------------------------------------------------------
        EditionELUCriteresOuvertures(MyBeam, MyBeam.CoefCombELU, 0, 2, tabSectionsOuv, iComb, False, lTemp, MyTemp, kyTemp, kyTempCl4)

        '3. Edition des résultats matriciels

        If nbLignes + 6 > 56 Then SautePage()
        '
        AddLigneNDC("\T15\I\G" & BlocELU("CPOSTTITLE") & "\i\g")
        SauteLigne()

        'Entete du tableau
        '-----------------
        EnteteTableauELUMontants(HLIGNEENTETE)


        ' One row per web post between two consecutive openings, so 5 openings give rows 1 to 4;
        ' the ratio matrices are indexed by combination then post and are always read from stage
        ' 0.
        Dim iPost As Integer
        For iPost = 0 To MyBeam.Ouvertures.Count - 2
            If nbLignes > 56 Then
                FinTableau()
                SautePage()
                EnteteTableauELUMontants(HLIGNEENTETE)

            End If

            InitialiseLigne(3, HLIGNE, 27, False, False, True)
            AddCelluleFond(7, 15, PositionTexteInCell.Centre, iPost + 1)
            ' Ratios are printed with two decimals; a value above 1 gets no highlight in this
            ' table.
            AddCellule(10, 4, PositionTexteInCell.Centre, Format(MyBeam.Verifications(0).tabELURatioShearMontant(iComb, iPost), "0.00"))
            AddCellule(10, 4, PositionTexteInCell.Centre, Format(MyBeam.Verifications(0).tabELURatioStabMontant(iComb, iPost), "0.00"))

        Next iPost

        ' Closes the post table, so the next combination block opens its own.
        FinTableau()
    End Sub
    ''' <summary>
    ''' Prints the beta tables of a composite beam: slab effective width and resistant thickness are
    ''' derived once per section, then for each required ELU combination the forces are combined and
    ''' one table is printed.
    ''' </summary>
    Private Sub EditionTableBetaMixte(ByVal MyBeam As Cls_Beam, ByVal lTemp As Boolean, ByVal MyTemp As Double, ByVal kyTemp As Double)
        'apparaitra sur toutes les tables de resultats avec aide de drapeau lfirst
        'generation des meme variables que les IAA 
        Dim GammaM0, GammaC, GammaV1, GammaV2 As Double
        Dim EDalleSec(), LDalleSec(), Efforts(,), EffortsN(,) As Double
        Dim iComb As Integer
        Dim Moments() As Double

        ' These partial factors are the normal ones even under fire reduction; each combination
        ' table chooses its own factors.
        GammaM0 = MyBeam.Gamma.GammaM0
        GammaC = MyBeam.Gamma.GammaC
        GammaV1 = MyBeam.GetGammaV(1)
        GammaV2 = MyBeam.GetGammaV(2)


        '-------------------------------------------------------*
        ' Initialisation des Dimensions Resistantes             *
        '-------------------------------------------------------*
        Mod_ProprietesSections.InitialiseDimensionsDalle(MyBeam, GammaM0, GammaC, GammaV1, GammaV2, LDalleSec, EDalleSec)


        '-------------------------------------------------------*
        ' Initialisation des Charges Definies                   *
        '-------------------------------------------------------*

        Dim lCombiDefini() As Boolean
        MyBeam.ChargementsDefinis(lCombiDefini)

        ' Shared ByRef with every combination call so the section title appears only above the
        ' first table.
        Dim lFirst As Boolean = True
        '-------------------------------------------------------*
        ' Tableau des Effort/Moments pour toutes les combinaison*
        '-------------------------------------------------------*
        For iComb = 0 To MyBeam.NombreCombinaisonsELU - 1
            If MyBeam.lCombELURules(iComb) = True Then
                ' Combines the load-case moments, shear and normal forces with this combination's
                ' coefficients at all nSec sections, using positions 0 and 2 as the ELU stage does
                ' in the detail routines.
                Mod_Calculs.CombineMNV(MyBeam.CoefCombELU(iComb), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, 0, 2, lCombiDefini, Moments, EffortsN, Efforts)
                EditionTableBetaMixteCombinaison(MyBeam, iComb, LDalleSec, EDalleSec, True, Moments, EffortsN, Efforts, lFirst, lTemp, MyTemp, kyTemp)
            End If
        Next iComb

        ' A page break closes the beta tables.
        SautePage()

    End Sub
    ''' <summary>
    ''' Builds the beta table of one combination at every post: slab values and forces are picked at
    ''' the post's section, the composite section class is found for positive moments, and beta, x/H
    ''' and GammaMw are computed for class 1 or 2 before the rows are printed.
    ''' </summary>
    Private Sub EditionTableBetaMixteCombinaison(ByVal MyBeam As Cls_Beam, ByVal iComb As Integer, ByVal LDalleSec() As Double, ByVal EDalleSec() As Double, ByVal lDegreConnexion As Boolean, ByVal Moments() As Double, ByVal EffortsT(,) As Double, ByVal EffortsN(,) As Double, ByRef lFirst As Boolean, ByVal lTemp As Boolean, ByVal MyTemp As Double, ByVal kyTemp As Double)
        '-------------------------------------------------------*
        ' Déclaration des variables                             *
        '-------------------------------------------------------*
        Dim GammaM0, GammaC As Double
        If lTemp = True Then
            GammaM0 = MyBeam.Gamma.GammaMFeu
            GammaC = MyBeam.Gamma.GammaCFeu
        Else
            GammaM0 = MyBeam.Gamma.GammaM0
            GammaC = MyBeam.Gamma.GammaC
        End If
        Dim EDallePoutre, EDalle, LDalle As Double
        Dim iPost, iSec As Integer
        Dim LDallePost() As Double
        Dim EDallePost() As Double
        Dim lMomPos() As Boolean
        Dim MomentsPost() As Double
        Dim lMplRd As Double
        Dim xSurH2() As Double
        Dim xSurH() As Double
        Dim ClasseSection As Integer
        Dim ClasseSectionMplRd() As Integer
        Dim NPost() As Double
        Dim EPost() As Double
        Dim NEdPost0() As Double
        Dim NEdPost1() As Double
        Dim zdalle As Double
        Dim Beta() As Double
        Dim GammaMw() As Double
        Dim nPostDeb() As Integer


        '-------------------------------------------------------*
        ' constitution des tableaux Positifs et Negatifs        *
        '-------------------------------------------------------*
        Dim nOuv As Integer = MyBeam.Ouvertures.Count
        ' Whole-beam resistant slab thickness, used only when lDegreConnexion is False;
        ' EditionTableBetaMixte always passes True.
        EDallePoutre = MyBeam.Dalle.EpaisseurResistante()

        ' Arrays run from 0 to nOuv, one entry per post: the beam start, one post between each
        ' pair of openings and the beam end, so 3 openings give posts 0 to 3.
        ReDim NPost(nOuv)
        ReDim EPost(nOuv)
        ReDim NEdPost1(nOuv)
        ReDim NEdPost0(nOuv)
        ReDim MomentsPost(nOuv)    'Moment de la poutre au poteau
        ReDim xSurH2(nOuv)  'Abscisse du poteau
        ReDim nPostDeb(nOuv)

        'premier poteau en 1er 
        iSec = 0
        ' The first post sits at section 0 and keeps only column 1 of the force arrays; its
        ' column-0 values are set to zero.
        nPostDeb(0) = iSec
        EPost(0) = 0.0#
        NPost(0) = -EffortsT(iSec, 1)
        NEdPost0(0) = 0.0#
        NEdPost1(0) = EffortsN(iSec, 1)
        MomentsPost(0) = Moments(iSec)
        xSurH2(0) = 0.0#

        'poteaux correspondants au premiers ouverture
        For iPost = 0 To nOuv - 2
            'Section des poteaux correspondant a la premiere ouverture ( numeratation de iSec)
            iSec = MyBeam.SecOuv(iPost) + 1
            ' An interior post takes the section right after the one stored for its opening in
            ' SecOuv, and lies half a spacing beyond the opening position.
            nPostDeb(iPost + 1) = iSec

            'Calcul des propriétés aux poteaux        
            EPost(iPost + 1) = -EffortsT(iSec, 0)
            NPost(iPost + 1) = -EffortsT(iSec, 1)
            '
            '
            NEdPost0(iPost + 1) = EffortsN(iSec, 0)
            NEdPost1(iPost + 1) = EffortsN(iSec, 1)
            MomentsPost(iPost + 1) = Moments(iSec)
            ' For example an opening at xPos 1.2 with Espacement 0.6 puts the post at 1.5.
            xSurH2(iPost + 1) = MyBeam.Ouvertures(iPost).xPos + MyBeam.Espacement / 2.0#
        Next iPost

        'dernier poteau en dernier
        iSec = MyBeam.nSec - 1
        ' The last post is the final section nSec - 1 and keeps only column 0, the mirror of the
        ' first post.
        nPostDeb(nOuv) = iSec
        EPost(nOuv) = -EffortsT(iSec, 0)
        NPost(nOuv) = 0.0#
        NEdPost0(nOuv) = EffortsN(iSec, 0)
        NEdPost1(nOuv) = 0.0#
        MomentsPost(nOuv) = Moments(iSec)
        xSurH2(nOuv) = MyBeam.PorteeH

        '-------------------------------------------------------*
        ' Determiantion de champs                     *
        '-------------------------------------------------------*
        'ClasseSectionPost(PostPositif et NÉgatif)
        ReDim ClasseSectionMplRd(nOuv)
        'Classe de la table comprimee au poteau (True or False)
        ReDim lMomPos(nOuv)
        'Calcul beta au poteau
        ReDim Beta(nOuv)
        ' Beta, xSurH and GammaMw keep their zero default for posts whose moment is not positive
        ' or whose class is not 1 or 2; those rows never print them.
        ReDim xSurH(nOuv)
        'Calcul Gammamw
        ReDim GammaMw(nOuv)
        'Mef de la dalle au poteau
        ReDim LDallePost(nOuv)
        'Epaisseur résistante de la dalle au poteau
        ReDim EDallePost(nOuv)


        'Positifs
        For iPost = 0 To nOuv
            'récupère les propriétés résistances de la dalle au poteau
            LDalle = LDalleSec(nPostDeb(iPost))
            LDallePost(iPost) = LDalle
            ' With lDegreConnexion the resistant thickness is taken per section, otherwise the
            ' constant whole-beam value is used.
            If lDegreConnexion = True Then
                EDalle = EDalleSec(nPostDeb(iPost))
            Else
                EDalle = EDallePoutre
            End If
            'zdalle au poto 
            zdalle = MyBeam.Dalle.Epaisseur - EDalle
            ' zdalle, just computed, is the slab depth outside the resistant thickness, for
            ' example 120 - 80 = 40.
            EDallePost(iPost) = EDalle


            '--------------------------------------------------------*
            ' Traitement du moment Positif/ negatif                  *
            '--------------------------------------------------------*
            If MomentsPost(iPost) > 0.0# Then
                ' Only a strictly positive moment is treated as sagging; a zero moment falls to
                ' the else branch and its row reads "Negative moment".
                lMomPos(iPost) = True
                ' récupere la classe de la section mixte 
                ClasseSection = ClasseSectionMixteFlexion(MyBeam, MomentsPost(iPost), LDalle, EDalle, zdalle, lTemp, lMplRd)
                ' The class is kept for every positive post, but beta is computed only for classes
                ' 1 and 2.
                ClasseSectionMplRd(iPost) = ClasseSection

                Select Case ClasseSection
                    Case 1, 2
                        'calcul  des beta class 1 et 2 dans la subroutine et de gammaMw 
                        TraiteBetaClasse12(MyBeam, MomentsPost(iPost), NEdPost1(iPost), LDalle, EDalle, zdalle, Beta(iPost), xSurH(iPost), GammaMw(iPost), lTemp, kyTemp)
                End Select
            Else
                lMomPos(iPost) = False
            End If
        Next

        '########################################################

        SautePage()

        'titre ELU-column
        If lFirst = True Then
            ' Fixed English title, not taken from BlocELU.
            AddTitre(2, "Verification of bending resistance for gross cross-section at posts", False)
            lFirst = False
        End If

        AddTitre(3, BlocELU("CCOMB") & " U" & iComb + 1, False)
        If lTemp = True Then
            ' Under fire reduction each table is preceded by the ky factor and the imposed
            ' temperature.
            AddLigneNDC("\T16Reduction factor\T40k\-y,\Sq\s\=\T48=\T51" & Mod_Outils.GetStringInUnit(kyTemp, Enu_TypeVariable.SansDimension, 3, 3, False) & "\T65 (\Sq\s = " & Mod_Outils.GetStringInUnit(MyTemp, Enu_TypeVariable.SansDimension, 3, 0, False) & " °C)")
        End If

        'Entete tableau
        EnteteTableauBetaComb(HLIGNEENTETE)

        'Données
        Dim nTotalsections As Integer = nOuv
        ' nOuv + 1 rows, one per entry of the post arrays.
        For iPost = 0 To nTotalsections
            If nbLignes > 56 Then
                FinTableau()
                SautePage()
                EnteteTableauBetaComb(HLIGNEENTETE)
            End If

            'ligne dans tableau 
            LigneTableauBetaComb(iPost, lMomPos(iPost), ClasseSectionMplRd(iPost), xSurH(iPost), Beta(iPost), GammaMw(iPost), LDallePost(iPost), EDallePost(iPost))

        Next iPost

        ' Closes the table of this combination before the next one starts on a new page.
        FinTableau()

    End Sub
    ''' <summary>
    ''' Prints one beta-table row: 7 cells for a positive moment in class 1 or 2, 5 cells ending
    ''' with a blank for other positive classes, and 2 cells with "Negative moment" otherwise.
    ''' </summary>
    Private Sub LigneTableauBetaComb( _
                            ByVal iPost As Integer, _
                            ByVal lMomPos As Boolean, _
                            ByVal ClassSetion As Integer, _
                            ByVal xSurH As Double, _
                            ByVal Beta As Double, _
                            ByVal GammaMw As Double, _
                            ByVal LDalle As Double, _
                            ByVal EDalle As Double)

        '------------------------------------------------------------------------*
        ' Sous routine pour la sortie des résultats du tableau suivant la classe *
        '------------------------------------------------------------------------*

        Dim Col2 As Integer = 5

        If lMomPos = True Then

            Select Case ClassSetion
                Case 1, 2

                    ' These 7 widths match the header cells of EnteteTableauBetaComb.
                    InitialiseLigne(7, HLIGNEENTETE, 67, False, True, True)
                    AddCellule(7, Col2, PositionTexteInCell.Centre, iPost.ToString)
                    AddCellule(10, 4, PositionTexteInCell.Centre, ClassSetion.ToString)
                    AddCellule(10, 4, PositionTexteInCell.Centre, Mod_Outils.GetStringInUnit(LDalle, Enu_TypeVariable.LongueurNDC, 4, 3, False))
                    AddCellule(10, 4, PositionTexteInCell.Centre, Mod_Outils.GetStringInUnit(EDalle, Enu_TypeVariable.DimensionNDC, 4, 3, False))
                    AddCellule(10, 4, PositionTexteInCell.Centre, Mod_Outils.GetStringInUnit(xSurH, Enu_TypeVariable.SansDimension, 4, 3, False))
                    AddCellule(10, 4, PositionTexteInCell.Centre, Mod_Outils.GetStringInUnit(Beta, Enu_TypeVariable.SansDimension, 4, 3, False))
                    AddCellule(10, 4, PositionTexteInCell.Centre, Mod_Outils.GetStringInUnit(GammaMw, Enu_TypeVariable.SansDimension, 4, 3, False))
                Case Else
                    InitialiseLigne(5, HLIGNEENTETE, 67, False, True, True)
                    AddCellule(7, Col2, PositionTexteInCell.Centre, iPost.ToString)
                    AddCellule(10, Col2, PositionTexteInCell.Centre, ClassSetion.ToString)
                    AddCellule(10, 4, PositionTexteInCell.Centre, Mod_Outils.GetStringInUnit(LDalle, Enu_TypeVariable.LongueurNDC, 4, 3, False))
                    AddCellule(10, 4, PositionTexteInCell.Centre, Mod_Outils.GetStringInUnit(EDalle, Enu_TypeVariable.DimensionNDC, 4, 3, False))
                    AddCellule(30, Col2, PositionTexteInCell.Gauche, "")

            End Select
        Else
            InitialiseLigne(2, HLIGNEENTETE, 67, False, True, True)
            AddCellule(7, Col2, PositionTexteInCell.Centre, iPost.ToString)
            AddCellule(60, Col2, PositionTexteInCell.Gauche, "Negative moment")
        End If

    End Sub
    ''' <summary>
    ''' Opens a table and prints its 7-column header: post, class, slab width, slab thickness, x/H,
    ''' beta and GammaMw.
    ''' </summary>
    Private Sub EnteteTableauBetaComb(ByVal HLigneEntete As Single)

        AddLigneNDC("\TABLEAU 15")

        Dim Col2 As Integer = 5

        InitialiseLigne(7, HLigneEntete, 67, True, True, True)
        AddCellule(7, Col2, PositionTexteInCell.Centre, BlocELU("CPOST"))
        AddCellule(10, 4, PositionTexteInCell.Centre, "Class")
        AddCellule(10, 4, PositionTexteInCell.Centre, "L\-Slab\= (m)")
        AddCellule(10, 4, PositionTexteInCell.Centre, "E\-Slab\= (mm)")
        AddCellule(10, 4, PositionTexteInCell.Centre, "x/H")
        AddCellule(10, 4, PositionTexteInCell.Centre, "\Sb\s")
        AddCellule(10, 4, PositionTexteInCell.Centre, "\SG\s\-Mg\=")

    End Sub
    ''' <summary>
    ''' Computes beta, x/H and GammaMw at one post: MomentPlastiqueSectionBrute gives the plastic
    ''' axis position xSurXmax and the value Xmax of the composite section under MEd and NEd, and
    ''' the three results are derived from them.
    ''' </summary>
    Private Sub TraiteBetaClasse12( _
                            ByVal MyBeam As Cls_Beam, _
                            ByVal MEd As Double, _
                            ByVal NEd As Double, _
                            ByVal LDalle As Double, _
                            ByVal EDalle As Double, _
                            ByVal zDalle As Double, _
                            ByRef Beta As Double, _
                            ByRef xSurH As Double, _
                            ByRef GammaMw As Double, _
                            ByVal lTemp As Boolean, _
                            ByVal kyTemp As Double)


        '---------------------------------------------------------------------------------------------------------------------------------*
        'Détermine la résistance d'une section provisoire munie de raidisseurs en vue du filage beta/GammaMw dans le cas ou la flexion est reprise par la pkaque crbi des nervurs 
        '--------------------------------------------------------------------------------------------------------------------------------*

        Dim HNerv As Double = MyBeam.HauteurOri - MyBeam.HMembInfOri
        ' The upper part's depth is the original height minus the lower part's height; each part
        ' uses its own flange, web and root radius below.
        Dim EMembInf As Double = MyBeam.HMembInfOri
        'Sup
        Dim bf2 As Double = MyBeam.SectionSup.Bf
        Dim tf2 As Double = MyBeam.SectionSup.Tf
        Dim tw2 As Double = MyBeam.SectionSup.Tw
        Dim RcCrb2 As Double = MyBeam.SectionSup.Rc
        'Inf
        Dim bf1 As Double = MyBeam.SectionInf.Bf
        Dim tf1 As Double = MyBeam.SectionInf.Tf
        Dim tw1 As Double = MyBeam.SectionInf.Tw
        Dim RcCrb1 As Double = MyBeam.SectionInf.Rc

        Dim FenU As Double
        Dim FenL As Double
        Dim fcd As Double
        Dim GammaM0 As Double
        Dim GammaC As Double
        Dim kyT As Double
        ' Fills FenL and FenU, each passed twice below as the limits for both parts.
        MyBeam.LimitesFy(FenL, FenU)


        '----------------------------------
        ' Definition des facteurscoefficients  partiels avec risque
        '----------------------------------
        fcd = MyBeam.Dalle.Beton.ResistanceCompression
        ' Fire uses the fire partial factors and ky; otherwise kyT is 1 and GammaMw is not
        ' reduced.
        If lTemp = True Then
            GammaM0 = MyBeam.Gamma.GammaMFeu
            GammaC = MyBeam.Gamma.GammaCFeu
            kyT = kyTemp
        Else
            GammaM0 = MyBeam.Gamma.GammaM0
            GammaC = MyBeam.Gamma.GammaC
            kyT = 1.0#
        End If

        'On determine les facteurs beta et X/H et GammaMw
        Dim xSurXmax As Double
        Dim Xmax As Double
        ' Fills xSurXmax and Xmax, the only results used below.
        Mod_ProprietesSections.MomentPlastiqueSectionBrute(MEd, NEd, HNerv, EMembInf, bf2, bf1, tf2, tf1, tw2, tw1, RcCrb2, RcCrb1, FenL, FenU, FenL, FenU, EDalle, LDalle, zDalle, fcd, GammaM0, GammaC, xSurXmax, Xmax)

        ' x/H measures the axis from the bottom of the full composite depth; for example
        ' HauteurOri 500, slab 120 and xSurXmax 155 give (620 - 155) / 620 = 0.75.
        xSurH = (MyBeam.HauteurOri + MyBeam.Dalle.Epaisseur - xSurXmax) / (MyBeam.HauteurOri + MyBeam.Dalle.Epaisseur)
        ' Beta depends only on the beam and the axis position.
        Beta = Mod_ProprietesSections.CoefficientBetaPlastique(MyBeam, xSurXmax)
        ' Design moment over the reduced value; for example MEd 300, Beta 0.9, Xmax 400 and kyT 1
        ' give 300 / 360 = 0.83. A zero Beta or Xmax divides by zero.
        GammaMw = Math.Abs(MEd) / (Beta * Xmax * kyT)


    End Sub
    ''' <summary>
    ''' Returns the sagging composite class as the worse of the compressed upper flange class and
    ''' the web class, and hands back MplRd from ClasseAmeMixte.
    ''' </summary>
    Private Function ClasseSectionMixteFlexion(ByVal MyBeam As Cls_Beam, ByVal MEd As Double, ByVal LDalle As Double, ByVal EDalle As Double, ByVal zDalle As Double, ByVal lIncendie As Boolean, ByRef MplRd As Double) As Integer
        Dim HNerv As Double = MyBeam.HauteurOri - MyBeam.HMembInfOri
        Dim EMembInf As Double = MyBeam.HMembInfOri
        'Sup
        Dim bf2 As Double = MyBeam.SectionSup.Bf
        Dim tf2 As Double = MyBeam.SectionSup.Tf
        Dim tw2 As Double = MyBeam.SectionSup.Tw
        Dim RcCrb2 As Double = MyBeam.SectionSup.Rc
        'Inf
        Dim bf1 As Double = MyBeam.SectionInf.Bf
        Dim tf1 As Double = MyBeam.SectionInf.Tf
        Dim tw1 As Double = MyBeam.SectionInf.Tw
        Dim RcCrb1 As Double = MyBeam.SectionInf.Rc

        Dim FenU As Double
        Dim FenL As Double
        Dim fcd As Double
        Dim GammaM0 As Double
        Dim GammaC As Double
        Dim kySup As Double
        MyBeam.LimitesFy(FenL, FenU)

        Dim ClassSection As Integer
        Dim ClassSectionAme As Integer
        Dim lSoude As Boolean

        'Calcul de la classe de section mixte en considerant le deversement latéral empeshe.
        'On calcule donc ici les classes d'aile comprimé et d'âme. La classe de section sera la plus defavorable des 2 classes
        'ClassSectionAme est modifier directement par la function avec la correspondance fléchisseur vis a vis de Vpl donc elle est passer par reference

        '----------------------------------
        ' Definition des facteurscoefficients  partiels avec risque
        '----------------------------------
        fcd = MyBeam.Dalle.Beton.ResistanceCompression
        ' Normal partial factors are used whatever lIncendie is; lIncendie only reaches the class
        ' routines.
        GammaM0 = MyBeam.Gamma.GammaM0
        GammaC = MyBeam.Gamma.GammaC

        'Detection Semelle comprimee (sup then inferieure)
        '----------------------------------
        ClassSection = Mod_ProprietesSections.ClasseSemelleComprimee(bf2, tf2, tw2, RcCrb2, FenL, lIncendie)
        'Type de section 'bati ou soude'


        Mod_Verifications.TraitementClasseSemelle(MyBeam, ClassSection, tf2, FenL, lSoude)
        '

        kySup = MyBeam.Dalle.Beton.CoefficientEquivalence(False)

        ' The web class is computed with zero normal force; ClassSectionAme and MplRd come back
        ' through the arguments.
        Mod_Verifications.ClasseAmeMixte(MEd, 0.0#, HNerv, EMembInf, bf2, bf1, tf2, tf1, tw2, tw1, RcCrb2, RcCrb1, FenL, FenU, EDalle, LDalle, zDalle, fcd, kySup, GammaM0, GammaC, lIncendie, ClassSectionAme, MplRd)


        ' For example flange class 1 and web class 3 give class 3.
        ClasseSectionMixteFlexion = System.Math.Max(ClassSection, ClassSectionAme)

    End Function
    ''' <summary>
    ''' Chooses the bold markers and the OK or not-OK label for a ratio in the summary.
    ''' </summary>
    Private Sub MiseEnFormeSyntheseELU(ByVal Ratio As Double, _
                                       ByVal TAB04 As String, _
                                       ByRef strGras As String, _
                                       ByRef strFinGras As String, _
                                       ByRef strOK As String)

        Dim TrtVar As String

        '------------------------------------------------------*
        ' Mise en forme du texte pour affichage du Ratio       *
        '------------------------------------------------------*

        TrtVar = "\T90"
        ' Only a ratio strictly above 1 fails; exactly 1.0 prints as "< 1" with the OK label.
        If Ratio > 1.0# Then
            strGras = "\G"
            strFinGras = "\g"
            strOK = TAB04 & "> 1 " & TrtVar & BlocELU("ABBRNOTOK")
        Else
            strGras = ""
            strFinGras = ""
            strOK = TAB04 & "< 1 " & TrtVar & BlocELU("ABBROK")
        End If

    End Sub
    ''' <summary>
    ''' Returns the location text of a summary line, or an empty string when iCombi is -1.
    ''' </summary>
    Private Function ChainePositionSyntheseELU(ByVal BlocEntite As String, _
                                               ByVal iReference As Integer, _
                                               ByVal iCombi As Integer, _
                                               ByVal lConstruction As Boolean) As String

        'Donne la chaine de position textuelle "(U i - j)"
        '-------------------------------------------------
        '   iReference est donc "i"
        '   iCombi est donc "j"
        ''-------------------------------------------------*
        '   Le paramètre "bloc entité" permet de savoir si
        '   c'est une traverse, une ouverture, ... etc
        '-------------------------------------------------*

        If iCombi = -1 Then
            ChainePositionSyntheseELU = ""
        Else
            ' Construction-stage combinations get a lowercase u and ELU ones an uppercase U;
            ' iReference 3 with iCombi 1 ends in "3 - " then the COMBI label and "U2) :".
            If lConstruction = True Then
                ChainePositionSyntheseELU = " (" & BlocEntite & " " & Format(iReference, "0") & " - " & BlocELU("COMBI") & " u" & Format(iCombi + 1, "0") & ") :"
            Else
                ChainePositionSyntheseELU = " (" & BlocEntite & " " & Format(iReference, "0") & " - " & BlocELU("COMBI") & " U" & Format(iCombi + 1, "0") & ") :"
            End If
        End If

    End Function

    ''' <summary>
    ''' Same location text for a gross section without openings, placed by its abscissa instead of
    ''' an index.
    ''' </summary>
    Private Function ChainePositionSyntheseBrutLWO(ByVal xPos As Double, _
                                                   ByVal iCombi As Integer, _
                                                   ByVal lConstruction As Boolean) As String

        Dim BlocEntite As String = BlocELU("LWOGROSS")

        'Donne la chaine de position textuelle "(U i - j)"
        '-------------------------------------------------
        '   xPos donne la position sur la poutre
        '   iCombi donne l'indice de combinaison
        ''-------------------------------------------------*
        '   Le paramètre "bloc entité" permet de savoir si
        '   c'est une traverse, une ouverture, ... etc
        '-------------------------------------------------*

        If iCombi = -1 Then
            ChainePositionSyntheseBrutLWO = ""
        Else
            If lConstruction = True Then
                ' xPos is formatted as a length with the last GetStringInUnit argument True,
                ' unlike the table cells.
                ChainePositionSyntheseBrutLWO = " (" & BlocEntite & " x = " & Mod_Outils.GetStringInUnit(xPos, Enu_TypeVariable.LongueurNDC, 4, 3, True) & " - " & BlocELU("COMBI") & " u" & Format(iCombi + 1, "0") & ") :"
            Else
                ChainePositionSyntheseBrutLWO = " (" & BlocEntite & " x = " & Mod_Outils.GetStringInUnit(xPos, Enu_TypeVariable.LongueurNDC, 4, 3, True) & " - " & BlocELU("COMBI") & " U" & Format(iCombi + 1, "0") & ") :"
            End If
        End If

    End Function


#End Region

End Module
