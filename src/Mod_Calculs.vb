''' <summary>
''' Runs a full beam calculation: pre-checks, slab concrete stresses for composite beams, then
''' ultimate limit state criteria and fire. It also combines load cases into moment, shear and
''' normal-force diagrams, reads diagrams from M-V tables, finds maxima, and writes the result file.
''' </summary>
Module Mod_Calculs

#Region "Calcul complet"

    ''' <summary>
    ''' Procédure de calcul complet d'une poutre
    ''' </summary>
    Public Sub Calcul(ByVal MyBeam As Cls_Beam)

        ' Starts True, so steel beams, and composite beams loaded by tables, always reach the
        ' ultimate limit state criteria. Only CalculContraintesBeton can turn it False.
        Dim lValid As Boolean = True
        ' Isolated web openings send every branch below to Mod_VerificationsLWO instead of the
        ' cellular criteria in this module.
        Dim lLWO As Boolean = MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening

        'Contrôles
        If AutoriseCalculPoutre(MyBeam) Then

            ' ============================================================ '
            ' Initialisations

            'R.A.Z des résultats
            MyBeam.InitialiseCalculs()

            'Valeurs par défaut pour le MNV, si pas de torseurs par tables
            If Not MyBeam.lLoadsByTables Then
                ' Default internal forces and the combination coefficients are only rebuilt for
                ' point loads. With tables, both are left as they are, so the torsors and
                ' coefficients must already be filled.
                MyBeam.InitialiseMVNInternes()
                'Contrôle et déduction des coefficients des combinaisons
                MyBeam.MAJ_CoefficientsCombinaisons()
            End If

            ' ============================================================ '
            ' Calcul des contraintes du béton au ELS rares pour Cellular Composite Beam
            Select Case MyBeam.Type
                ' Both composite types take this branch. CalculContraintesBeton returns at once
                ' for LWOMixte (9), so only PoutreMixte (5) can be stopped by the slab
                ' stress check.
                Case Cls_Beam.Enu_TypeBeam.LWOMixte, Cls_Beam.Enu_TypeBeam.PoutreMixte
                    If Not MyBeam.lLoadsByTables Then   'Valable uniquement dans le cas de charges définies par 'points'
                        CalculContraintesBeton(MyBeam, lValid)
                    End If

                    ' A failed slab stress check skips all ultimate limit state criteria for the
                    ' beam, but GestionCalculIncendie below still runs.
                    If lValid Then
                        If lLWO Then
                            Mod_VerificationsLWO.AAA_CriteresELU_LWO_MIXTE(MyBeam)                'Tous les critères en ELU
                        Else
                            ' The second argument is True when the slab is not propped
                            ' (Dalle.lEtaiement False).
                            AAA_CriteresELUMixte(MyBeam, Not MyBeam.Dalle.lEtaiement)       'Tous les critères en ELU
                        End If
                    End If
                Case Else
                    If lLWO Then
                        Mod_VerificationsLWO.AAA_CriteresELU_LWO(MyBeam)                'Tous les critères en ELU
                    Else
                        AAA_CriteresELU(MyBeam)                'Tous les critères en ELU
                    End If
            End Select

            ' ============================================================ '
            ' Calcul de la résistance au feu si demandé
            GestionCalculIncendie(MyBeam)

        End If

    End Sub

#End Region


#Region "Contrôles avant lancement de calculs"

    ''' <summary>
    ''' Contrôle sur la possibilité de lancer les calculs
    ''' </summary>
    ''' <param name="MyBeam">Poutre</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AutoriseCalculPoutre(ByVal MyBeam As Cls_Beam) As Boolean

        ' Starts True and is only ever lowered. There is no early exit, so the stud and scope
        ' warnings can both appear in one run.
        AutoriseCalculPoutre = True

        'Type de plancher = plancher mixte >> Etiquette du connecteur renseignée
        Select Case MyBeam.Type
            Case Cls_Beam.Enu_TypeBeam.PoutreMixte
                ' A PoutreMixte (5) beam whose connector label is empty is refused with the
                ' NOSTUD warning.
                If MyBeam.Dalle.Connecteur.Etiquette = "" Then
                    UserWarning(BlocMessage("NOSTUD"))
                    AutoriseCalculPoutre = False
                End If
        End Select

        'Pas d'ouverture >> pas de calcul
        If MyBeam.Ouvertures.Count = 0 Then
            ' A beam without openings is refused silently; no warning is shown for this case.
            AutoriseCalculPoutre = False
        End If

        'Contrôle de validité pour une déduction automatique
        If IsOutOfOriginalScope(MyBeam) And Not InfoACB.lExpert Then        'Ajout lExpert pour débrayer la sécurité
            ' Out-of-scope beams are refused unless InfoACB.lExpert is set, which lets expert
            ' users bypass this check.
            UserWarning(BlocMessage("OUTOFSCOPE"))
            AutoriseCalculPoutre = False
        End If

    End Function

#End Region


#Region "Calculs des contraintes du béton au ELS pour les CBC"

    'Contrôle sur les contraintes du béton au ELS rares (Selon les eurocodes 4)
    ''' <summary>
    ''' Contrôle sur les contraintes en béton du plancher soit -0,7ftk
    ''' </summary>
    ''' <param name="MyBeam">Poutre</param>
    ''' <param name="lBetonOk">Retour de validité</param>
    ''' <remarks></remarks>
    Private Sub CalculContraintesBeton(ByVal MyBeam As Cls_Beam, ByRef lBetonOk As Boolean)

        ' One elastic section modulus per section, reused for the three service load cases.
        Dim WBeton() As Double
        Dim SigmaB() As Double

        ' For other types the routine leaves lBetonOk untouched, so the caller's True value
        ' stands.
        If MyBeam.Type <> Cls_Beam.Enu_TypeBeam.PoutreMixte Then Exit Sub        'Calcul spécifique à la poutre AlvéoMixte

        'Init.
        MyBeam.Dalle.SigmaEle = New List(Of Double())
        lBetonOk = True

        'Calcul pour le +g
        ModuleInertieBeton(MyBeam, False, WBeton)
        ' Load case 0 uses the long-term modulus. On an unpropped slab every modulus is zero, so
        ' this case adds no slab stress.
        CalculeContraintesBeton(MyBeam, MyBeam.ELMoments(0), WBeton, SigmaB)
        ' Each call to CalculeContraintesBeton re-dimensions SigmaB to a new array, so the three
        ' entries added to SigmaEle never share storage. Their order 0, 1, 2 must match ELMoments
        ' and the coefficients used in CumulContraintesBeton.
        MyBeam.Dalle.SigmaEle.Add(SigmaB)

        'Calcul pour phi.q1 + 1,15 -
        ModuleInertieBeton(MyBeam, True, WBeton)
        CalculeContraintesBeton(MyBeam, MyBeam.ELMoments(1), WBeton, SigmaB)
        MyBeam.Dalle.SigmaEle.Add(SigmaB)
        CalculeContraintesBeton(MyBeam, MyBeam.ELMoments(2), WBeton, SigmaB)
        MyBeam.Dalle.SigmaEle.Add(SigmaB)

        'Cumul pour les combinaisons
        CumulContraintesBeton(MyBeam)

        'Vérifications
        CheckContraintesBeton(MyBeam, lBetonOk)

        'Si Ok >> RaZ des sigmaEle et ELU du Béton pour éviter écrasement du fichier XML
        If lBetonOk Then
            ' The lists are cleared only when the check passes. Combined stresses are kept only
            ' for a failing slab.
            MyBeam.Dalle.SigmaEle.Clear()
            MyBeam.Dalle.SigmaELU.Clear()
        End If

    End Sub


    ''' <summary>
    ''' Vérificateur pour les contraintes en béton pour le plancher d'une poutre alvéo mixte
    ''' </summary>
    ''' <param name="MyBeam"></param>
    ''' <param name="lOK"></param>
    ''' <remarks></remarks>
    Private Sub CheckContraintesBeton(ByVal MyBeam As Cls_Beam, ByRef lOK As Boolean)

        Dim iSec As Integer
        Dim iCas As Integer
        Dim SigmaTMax As Double     'Contrainte de traction limite, soit -0,7*ftm

        'Init.
        lOK = True      'Positif par défaut
        ' Tension is negative in this sign convention, so the limit is negative. Example: ftm =
        ' 2.6 MPa gives a limit of -1.82 MPa, and a section at -2.0 MPa fails.
        Dim ftm As Double = MyBeam.Dalle.Beton.ResistanceTraction

        'Calcul de dépassement admissible en traction
        SigmaTMax = -0.7 * ftm

        'Contrôle de toutes les combis
        For iCas = 0 To MyBeam.NombreCombinaisonsELU - 1

            'Si les charges de la combi sont actives
            If MyBeam.lCombELURules(iCas) Then
                If MyBeam.lCombELURules(iCas) Then

                    'Vérification que pôur chaque section, la contraite résultante en ELU retenue n'est pas inférieure à la limite de traction déterminée à -0,7 ftm
                    For iSec = 0 To MyBeam.nSec - 1
                        ' Inactive combinations are skipped, and their SigmaELU entries hold only
                        ' one placeholder value. Active ones hold nSec values each.
                        If MyBeam.Dalle.SigmaELU(iCas)(iSec) < SigmaTMax Then
                            ' The loop goes on after a failure, but one section in any active
                            ' combination is enough to fail the whole slab.
                            lOK = False
                        End If
                    Next iSec
                End If
            End If
        Next

        'Retour vers Dalle
        MyBeam.Dalle.lContrainteDalleOK = lOK

    End Sub

    ''' <summary>
    ''' Routine de cumul, suivant les combinaisons, des contraintes en béton
    ''' </summary>
    ''' <param name="MyBeam"></param>
    ''' <remarks></remarks>
    Private Sub CumulContraintesBeton(ByVal MyBeam As Cls_Beam)

        Dim iCas As Integer
        Dim iSec As Integer
        Dim iELS As Integer
        Dim SigmaCumul As Double()

        'Init.
        MyBeam.Dalle.SigmaELU = New List(Of Double())

        'Boucle sur toutes les combis ELU
        For iCas = 0 To MyBeam.NombreCombinaisonsELU - 1

            'Si les charges de la combi sont actives
            If MyBeam.lCombELURules(iCas) Then
                ' Active combination: the stress at each section is the weighted sum of the three
                ' service stresses. Example: coefficients 1.35, 1.5, 0 and stresses -0.2, -0.8, 0
                ' give -0.27 - 1.2 = -1.47 MPa.
                ReDim SigmaCumul(MyBeam.nSec - 1)

                'Boucle sur toutes les sections
                For iSec = 0 To MyBeam.nSec - 1

                    'Boucle sur toutes les contraintes ELS
                    SigmaCumul(iSec) = 0.0#
                    ' Only the first three coefficients of the combination are read, matching the
                    ' three SigmaEle entries.
                    For iELS = 0 To 2
                        SigmaCumul(iSec) += MyBeam.CoefCombELU(iCas)(iELS) * MyBeam.Dalle.SigmaEle(iELS)(iSec)
                    Next iELS
                Next iSec
            Else
                ' Inactive combinations still get a one-element zero array, so the list index
                ' stays aligned with the combination index.
                ReDim SigmaCumul(0)
            End If

            'Export suivant la combis
            MyBeam.Dalle.SigmaELU.Add(SigmaCumul)
        Next iCas

    End Sub

    ''' <summary>
    ''' calcul des contraintes en béton pour un état de sollicitations donnés au lieu de mise en oeuvre non fissuré
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CalculeContraintesBeton(ByVal MyBeam As Cls_Beam, ByVal Moments() As Double, ByVal wBeton() As Double, ByRef SigmaB() As Double)

        Dim iSec As Integer

        'Init.
        ReDim SigmaB(MyBeam.nSec - 1)

        'BOucle sur les moments
        For iSec = 0 To MyBeam.nSec - 1

            'Déduction des contraintes du béton au lieu de mise en oeuvre non fissuré
            If wBeton(iSec) <> 0.0# Then
                ' Stress is moment divided by section modulus, scaled down by 1e6. Example: M =
                ' 100000 and W = 0.05 give 2e6 / 1e6 = 2 MPa.
                SigmaB(iSec) = Moments(iSec) / wBeton(iSec) / 1000000        'Mpa
            Else
                ' A zero modulus, from an unpropped long-term case or a zero effective width,
                ' gives zero stress instead of a division by zero.
                SigmaB(iSec) = 0.0#
            End If
        Next
    End Sub

    ''' <summary>
    ''' Routine de calcul de module de flexion élastique des sections Mixtes pour des contraintes en béton au lieu de mise en oeuvre avant fissuration
    ''' </summary>
    ''' <param name="WBeton"></param>
    ''' <param name="MyBeam"></param>
    ''' <remarks></remarks>
    Private Sub ModuleInertieBeton(ByVal MyBeam As Cls_Beam, ByVal lCourtTerme As Boolean, ByRef WBeton() As Double)

        Dim bEff As Double
        Dim i As Integer
        Dim ha As Double        'hauteur elastique
        Dim AireMixte As Double
        Dim Inert As Double
        Dim aInt As Double
        Dim CEq As Double
        Dim EpsilonGT As Double             'Deformations
        Dim hT As Double      'Position de l'axe NEutre


        ReDim WBeton(MyBeam.nSec - 1)   'Init.

        'Si les contraintes de béton en service ET dalle avant étaiement ne sont pas admises
        If lCourtTerme = False And Not MyBeam.Dalle.lEtaiement Then
            For i = 0 To MyBeam.nSec - 1
                WBeton(i) = 0.0#
            Next
            Exit Sub
        End If

        'Calculs des Ec,eff aux niveaux de la dalle
        CEq = MyBeam.Dalle.Beton.CoefficientEquivalence(lCourtTerme)

        'Hauteur comprimée
        ha = MyBeam.Dalle.EpaisseurResistante()

        'Hauteur fissuree theorique
        aInt = MyBeam.Dalle.Epaisseur - ha

        'Boucle sur les sections
        For i = 0 To MyBeam.nSec - 1

            'Section de béton participante
            bEff = LargeurParticipanteMixte(MyBeam.xSec(i), MyBeam.PorteeH, MyBeam)

            'Calcul ELU
            ProprietesElastiquesSectionMixte(MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, _
                                                bEff, ha, aInt, CEq, 1000.0#, _
                                                AireMixte, Inert, hT)

            'Hauteur Totale / Axe  Neutre
            EpsilonGT = MyBeam.HMembInfOri + MyBeam.HMembSupOri + MyBeam.Dalle.Epaisseur - hT

            'WBeton
            If bEff = 0.0# Then
                ' A zero effective width gives zero modulus, and so zero stress in
                ' CalculeContraintesBeton.
                WBeton(i) = 0.0#
            Else
                WBeton(i) = Inert / EpsilonGT
            End If
        Next i

    End Sub

#End Region


#Region "Gestion des combinaisons"

    ''' <summary>
    ''' Procédure pour la combinaison des torseurs en efforts internes pour un ELUi donné
    ''' </summary>
    ''' <param name="MyBeam"></param>
    ''' <param name="iELU"></param>
    ''' <remarks></remarks>
    Public Sub CombineMNV_ELU(ByVal MyBeam As Cls_Beam, ByVal iELU As Integer, ByRef Moments() As Double, ByRef EffortsT(,) As Double, ByRef EffortsN(,) As Double)

        Dim i As Integer
        Dim j As Integer

        'Niveau maximum
        Dim iNivMax As Integer
        ' The loop runs over load cases 0 to iNivMax inclusive: four cases for PoutreMixte (5),
        ' three otherwise. CoefCombELU(iELU), ELMoments, ELTranchants and ELNormaux must have that
        ' many entries.
        If MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Then
            iNivMax = 3       'Si alvéolaire Mixte >> Pas de combinaisons ELC avec ELE
        Else
            iNivMax = 2
        End If

        'Initialisations
        If MyBeam.lMNVInternes Then
            ' ReDim without Preserve gives zeroed arrays, which the += accumulation below relies
            ' on. Column 0 and column 1 hold two values per section, indexed like kGauche in
            ' RechercheEffortMax.
            ReDim Moments(MyBeam.nSec - 1)
            ReDim EffortsT(MyBeam.nSec - 1, 1)
            ReDim EffortsN(MyBeam.nSec - 1, 1)
            For j = 0 To iNivMax
                ' Load cases that are not defined are skipped, so their coefficients have no
                ' effect.
                If MyBeam.Chargements(j).lEstDefinie Then       'Si le cas n'est pas défini >> pas de cumul
                    'Boucle sur toutes les sections
                    For i = 0 To MyBeam.nSec - 1
                        ' Example: coefficients 1.35 and 1.5 on moments 100 and 40 give 135 + 60 =
                        ' 195 at that section.
                        Moments(i) += MyBeam.CoefCombELU(iELU)(j) * MyBeam.ELMoments(j)(i)
                        EffortsT(i, 0) += MyBeam.CoefCombELU(iELU)(j) * MyBeam.ELTranchants(j)(i, 0)
                        EffortsT(i, 1) += MyBeam.CoefCombELU(iELU)(j) * MyBeam.ELTranchants(j)(i, 1)
                        EffortsN(i, 0) += MyBeam.CoefCombELU(iELU)(j) * MyBeam.ELNormaux(j)(i, 0)
                        EffortsN(i, 1) += MyBeam.CoefCombELU(iELU)(j) * MyBeam.ELNormaux(j)(i, 1)
                    Next i
                End If
            Next j
        End If
    End Sub

    ''' <summary>
    ''' Procédure de combinaison des réactions
    ''' </summary>
    ''' <param name="CoefCombi"></param>
    ''' <param name="ELEReactions"></param>
    ''' <param name="iCasDeb"></param>
    ''' <param name="lDefini"></param>
    ''' <param name="Reactions"></param>
    ''' <remarks></remarks>
    Public Sub CombineReactions(ByVal CoefCombi As List(Of Double), ByVal ELEReactions As Double(,), ByVal iCasDeb As Integer, _
                                ByVal iCasFin As Integer, _
                                ByVal lDefini() As Boolean, _
                                ByRef Reactions() As Double)

        Dim i As Integer
        Dim j As Integer

        'Init
        ReDim Reactions(1)

        'Boucle sur toutes les charges
        For j = iCasDeb To iCasFin
            If lDefini(j) Then      'Si le cas n'est pas défini >> pas de cumul
                For i = 0 To 1
                    ' Example: coefficients 1.35 and 1.5 on reactions 10 and 4 give 13.5 + 6 =
                    ' 19.5.
                    Reactions(i) += CoefCombi(j) * ELEReactions(j, i)
                Next i
            End If
        Next j

    End Sub

    ''' <summary>
    ''' Procédure de combinaison des sollicitations (MVNruns) entre plusieurs cas de charges
    ''' </summary>
    ''' <param name="nSec"></param>
    ''' <param name="Moments"></param>
    ''' <remarks></remarks>
    Public Sub CombineMNV(ByVal CoefCombi As List(Of Double), ByVal ELEMoments As List(Of Double()), ByVal ELETranchants As List(Of Double(,)), ByVal ELENormaux As List(Of Double(,)), _
                          ByVal nSec As Integer, ByVal iCasDeb As Integer, ByVal iCasFin As Integer, _
                          ByVal lDefini() As Boolean, _
                          ByRef Moments() As Double, ByRef EffortsT(,) As Double, ByRef EffortsN(,) As Double)


        Dim i As Integer
        Dim j As Integer

        'Initialisations
        ReDim Moments(nSec - 1)
        ReDim EffortsT(nSec - 1, 1)
        ReDim EffortsN(nSec - 1, 1)

        'Boucle sur toutes les charges
        For j = iCasDeb To iCasFin
            ' Undefined cases inside the range are skipped, so they add nothing even if their
            ' coefficient is non-zero.
            If lDefini(j) Then      'Si le cas n'est pas défini >> pas de cumul

                'Boucle sur toutes les sections
                For i = 0 To nSec - 1
                    Moments(i) += CoefCombi(j) * ELEMoments(j)(i)
                    EffortsT(i, 0) += CoefCombi(j) * ELETranchants(j)(i, 0)
                    EffortsT(i, 1) += CoefCombi(j) * ELETranchants(j)(i, 1)
                    EffortsN(i, 0) += CoefCombi(j) * ELENormaux(j)(i, 0)
                    EffortsN(i, 1) += CoefCombi(j) * ELENormaux(j)(i, 1)
                Next i

            End If
        Next j

    End Sub

#End Region


#Region "Traitement des Diagrammes de Moment - Effort tranchant - Effort normal"

    ''' <summary>
    ''' Procédure d'extraction du diagramme de M-V
    ''' </summary>
    ''' <param name="TabMV"></param>
    ''' <remarks></remarks>
    Public Sub PrepareDiagrammeMomV(ByVal TabMV As cls_TablesMV, ByVal nSec As Integer, ByVal xSec() As Double, _
                                    ByRef Moments() As Double, ByRef EffortsV(,) As Double, ByRef EffortsN(,) As Double)


        Dim i As Integer    'Index pour sections et tableaux de moment et d'effort tranchant
        Dim ii As Integer   'Index dans le Diagramme
        Dim Eta As Double
        Dim lExact As Boolean
        Dim lBefore As Boolean
        Dim lAfter As Boolean

        'Init.
        ReDim Moments(nSec - 1)
        ReDim EffortsV(nSec - 1, 1)
        ReDim EffortsN(nSec - 1, 1)

        'Boucle sur toutes les sections
        For i = 0 To nSec - 1

            'Positionnement de la section dans le diagramme
            PositionneSectionInDiagram(TabMV, xSec(i), ii, lExact, Eta, lBefore, lAfter)

            ' Sections beyond either end of the table, past the 1/200 tolerance, get zero moment
            ' and shear. They still receive the normal force set below.
            If lBefore Or lAfter Then
                Moments(i) = 0.0#
                EffortsV(i, 0) = 0.0#
                EffortsV(i, 1) = 0.0#
            ElseIf lExact Then
                ' At a table point both shear columns are copied, so a jump in shear at that point
                ' is kept.
                Moments(i) = TabMV.M(ii)
                EffortsV(i, 0) = TabMV.V(ii, 0)
                EffortsV(i, 1) = TabMV.V(ii, 1)
            Else
                ' Between two table points, moment is interpolated linearly. Shear is interpolated
                ' from column 1 of the start point to column 0 of the end point, and the same
                ' value goes in both columns.
                Moments(i) = InterpoleLineaire(TabMV.M(ii), TabMV.M(ii + 1), TabMV.xPos(ii), TabMV.xPos(ii + 1), xSec(i))
                EffortsV(i, 0) = InterpoleLineaire(TabMV.V(ii, 1), TabMV.V(ii + 1, 0), TabMV.xPos(ii), TabMV.xPos(ii + 1), xSec(i))
                EffortsV(i, 1) = EffortsV(i, 0)
            End If

            ' Normal force is the table's single NormalF value, the same at every section and on
            ' both sides.
            EffortsN(i, 0) = TabMV.NormalF
            EffortsN(i, 1) = TabMV.NormalF

        Next i

    End Sub

    ''' <summary>
    '''  Procédure de détection de position de la section dans le diagramme de MV
    ''' </summary>
    '''<remarks></remarks>
    Private Sub PositionneSectionInDiagram(ByVal MyTabMV As cls_TablesMV, ByVal xPos As Double, _
                                           ByRef Index0 As Integer, ByRef lExact As Boolean, ByRef Eta As Double, ByRef lBefore As Boolean, ByRef lAfter As Boolean)

        Dim i As Integer
        Dim lTrouve As Boolean

        '1ere ligne - Avant le début du TablMV >> Volontaire
        '2nd ligne - Après la fin du tabMV
        If xPos < MyTabMV.xPos(0) - 1 / 200 Then
            Index0 = -1
            lBefore = True
            lAfter = False
            Exit Sub
        ElseIf xPos > (MyTabMV.xPos(MyTabMV.NbPos - 1) + 1 / 200) Then
            Index0 = -1
            lBefore = False
            lAfter = True
            Exit Sub
        End If

        'Initialisation
        lBefore = False
        lAfter = False

        'Recherche de l'intervalle contenant la section
        i = -1
        lTrouve = False
        ' Linear scan over intervals 0 to NbPos-2, stopping at the first where xPos(i) <= x +
        ' 1/200 and xPos(i+1) >= x - 1/200. Example: points 0, 2, 5 and x = 3 fail at i = 0 and match at i
        ' = 1.
        Do While Not lTrouve And i < MyTabMV.NbPos - 2
            i += 1
            lTrouve = (MyTabMV.xPos(i) <= xPos + 1 / 200 And MyTabMV.xPos(i + 1) >= xPos - 1 / 200)
        Loop

        If lTrouve Then
            Index0 = i
            ' Eta is the fraction of the interval covered. In that example it is (3 - 2) / (5 - 2)
            ' = 0.333.
            Eta = (xPos - MyTabMV.xPos(Index0)) / (MyTabMV.xPos(Index0 + 1) - MyTabMV.xPos(Index0))
            lExact = Math.Abs(xPos - MyTabMV.xPos(Index0)) < 1 / 200
            ' A section within 1/200 of the interval end snaps to that end point: Index0 moves up
            ' by one and Eta becomes 0. Example: x = 4.998 in [2, 5] gives Index0 = 2, exact.
            If Math.Abs(xPos - MyTabMV.xPos(Index0 + 1)) < 1 / 200 Then
                lExact = True
                Eta = 0.0#
                Index0 = Index0 + 1
            End If
        Else
            ' When no interval matches, only a message box is shown; Index0, lExact and Eta are
            ' not assigned on this path.
            MsgBox("[Mod_Calculs|PositionneSectionInDiagram] Check methods - error")
        End If
    End Sub

#End Region


#Region "Calculs de vérifications et caractéristiques diverses"

    ''' <summary>
    ''' Procédure de recherche du moment maximum parmi un diagramme de moment
    ''' </summary>
    ''' <param name="Moments"></param>
    ''' <param name="nbSec"></param>
    ''' <param name="MomentMax"></param>
    ''' <param name="iSection"></param>
    ''' <remarks></remarks>
    Public Sub RechercheMomentMax(ByVal Moments() As Double, ByVal nbSec As Integer, ByRef MomentMax As Double, ByRef iSection As Integer)

        Dim i As Integer

        'Init.
        iSection = 0
        ' Moments are compared by absolute value, but the signed value is returned. Ties keep the
        ' earlier section. Example: 50, -80, 80 returns -80 at section 1.
        MomentMax = Moments(0)

        For i = 1 To nbSec - 1
            If Math.Abs(Moments(i)) > Math.Abs(MomentMax) Then
                MomentMax = Moments(i)
                iSection = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' Procédure de recherche de l'effort maximum parmi un diagramme de MV (ou N)
    ''' </summary>
    ''' <param name="Efforts"></param>
    ''' <param name="nbSec"></param>
    ''' <param name="EffortMax"></param>
    ''' <param name="iSection"></param>
    ''' <remarks></remarks>
    Public Sub RechercheEffortMax(ByVal Efforts(,) As Double, ByVal nbSec As Integer, ByRef EffortMax As Double, ByRef iSection As Integer, ByRef kGauche As Integer)

        Dim i As Integer
        Dim k As Integer

        'Init.
        iSection = 0
        ' Compares both columns of each section by absolute value and returns the signed value.
        ' kGauche gives the column where it was found. Example: section 2 holding -30 and 45
        ' returns 45 with kGauche = 1, if nothing larger comes first.
        EffortMax = Efforts(0, 0)
        kGauche = 0

        For i = 0 To nbSec - 1
            For k = 0 To 1
                If Math.Abs(Efforts(i, k)) > Math.Abs(EffortMax) Then
                    EffortMax = Efforts(i, k)
                    iSection = i
                    kGauche = k
                End If
            Next k
        Next i

    End Sub


    'k selon notice
    ''' <summary>
    ''' k du Cours de base sur OLI - Introduction sur la méthode de la Note 2003 "Méthodologie d'application
    ''' </summary>
    ''' <param name="AvTs"></param>
    ''' <param name="AvTi"></param>
    ''' <param name="Alpha"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function kRepartitionShear(ByVal AvTs As Double, ByVal AvTi As Double, ByVal Alpha As Double) As Double
        Dim Eta As Double
        ' The result is the share of AvTs^Eta in the sum of both powers. Example: Eta = 1, AvTs =
        ' 2, AvTi = 1 gives 2/3. Equal areas always give 0.5.
        Eta = EtaRepartionEffortTranchant(Alpha)
        kRepartitionShear = AvTs ^ Eta / (AvTs ^ Eta + AvTi ^ Eta)
    End Function

    'Calculs du facteur de deformations du montant
    ''' <summary>
    ''' Coefficient kdef de Redwood pour la déformation des montants, suite au moment M = kdef Vh s
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function kDeformationMontant(ByVal Alpha As Double) As Double

        Dim t As Double
        Dim z As Double
        t = Alpha
        ' Alpha must be greater than 1: at 1, z is zero and the formula divides by zero, and below
        ' 1 the square root gives NaN.
        z = Math.Sqrt(t ^ 2 - 1)

        'Ligne white/Redwood
        kDeformationMontant = 3 / 2 * (t / z * (1 / (2 * z) + (t / z ^ 2 - 1 / (t + 1) + 0.08) * Math.Atan((t + 1) / z)) - 0.06283185307179587 + 1 / (2 * t))

    End Function

    ''' <summary>
    '''  abscisse du centre de gravité des charges réparties sur un intervalle [x1, x2] en                            
    '''  fonction des valeurs q1 et q2 à ses extrémités . L'argument est sans dimension (0<y<1).
    ''' </summary>
    ''' <param name="x1"></param>
    ''' <param name="x2"></param>
    ''' <param name="q1"></param>
    ''' <param name="q2"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CentreChargeLineique(ByVal x1 As Double, ByVal x2 As Double, ByVal q1 As Double, ByVal q2 As Double) As Double

        'fonction auxiliaire Usurpateur3
        If q1 + q2 = 0 Then
            ' When the loads sum to zero, the midpoint is returned instead of dividing by zero.
            CentreChargeLineique = (x1 + x2) / 2
        Else
            ' Trapezoid centroid in the same units as x1 and x2. Example: x1 = 0, x2 = 3, q1 = 0,
            ' q2 = 1 gives (1/3) × (6 + 0) = 2, two-thirds along toward the larger load.
            CentreChargeLineique = 1 / (3 * (q1 + q2)) * (q1 * (2 * x1 + x2) + q2 * (2 * x2 + x1))
        End If

    End Function

#End Region


#Region "Sauvegarde des resultats"

    Public Sub SaveResult(ByVal MyBeam As Cls_Beam, ByVal FileName As String)

        Dim OldDetailNDC As Enum_NiveauDetailNDC
        Dim OldLangueNDC As String
        Dim aLines As New List(Of String)
        Dim FichierRes As String
        Dim LastChar As String

        'Init.
        FichierRes = FileName
        ' Characters are dropped from the end until the name ends with a dot, then "res" is added.
        ' Example: "beam.acb" becomes "beam.res". A name without a dot shrinks to its first
        ' character.
        LastChar = FichierRes.Substring(FichierRes.Length - 1, 1)
        Do Until LastChar = "." Or FichierRes.Length <= 1
            FichierRes = FichierRes.Substring(0, FichierRes.Length - 1)
            LastChar = FichierRes.Substring(FichierRes.Length - 1, 1)
        Loop
        FichierRes = FichierRes + "res"

        'Lignes du fichier
        aLines.Add("")
        aLines.Add("#VERSION")
        aLines.Add("Version " + VersionACB.Titre)
        aLines.Add("#IDENTIFICATION")
        aLines.Add(MyBeam.BeamID)                       'Traitement des commentaires en partie ID

        'Result synthesis
        ResultSynthesis(MyBeam, 0, aLines)
        aLines.Add("")
        aLines.Add("-----------------------------------------------------------")
        aLines.Add("#CALCULATIONSHEET")
        aLines.Add("")

        'Results for critical combinations
        'Note de calcul FULL
        OldDetailNDC = InfoACB.DetailNDC
        OldLangueNDC = InfoACB.LangueNote
        InfoACB.DetailNDC = Enum_NiveauDetailNDC.Detaillee
        InfoACB.LangueNote = "EN"
        AAA_EditionNOTEdeCALCUL(False)
        ' AAA_EditionNOTEdeCALCUL fills MyNote. Its lines are appended after the synthesis, and
        ' MyNote is disposed before the file is written.
        MyNote.EcrireNote(aLines)
        MyNote.Dispose()

        'Ecriture
        EcrireFile(FichierRes, aLines)
        InfoACB.DetailNDC = OldDetailNDC
        InfoACB.LangueNote = OldLangueNDC

    End Sub

    Public Sub ResultSynthesis(ByVal MyBeam As Cls_Beam, ByVal iVerif As Integer, ByRef Lines As List(Of String))

        ' Ratios are written with three decimals; only the weld throat goes through
        ' GetStringInUnit as a length in millimetres.
        Dim NbDec1 As String = "0.000"

        Lines.Add("#SYNTHESIS")
        ' Isolated web openings keep their ratios in VerificationsLWO (Verifications is Nothing).
        If MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening Then
            With MyBeam.VerificationsLWO(iVerif)
                Lines.Add("    GM = " + Format(.ELU_OuvGlobalM.RatioMax, NbDec1))
                Lines.Add("    GV = " + Format(.ELU_OuvGlobalV.RatioMax, NbDec1))
                Lines.Add("   GMV = " + Format(.ELU_OuvGlobalMV.RatioMax, NbDec1))
                Lines.Add("  GNop = " + Format(.ELU_OuvGlobalNBucklingOP.RatioMax, NbDec1))
                Lines.Add("  GNip = " + Format(.ELU_OuvGlobalNBucklingIP.RatioMax, NbDec1))
                Lines.Add("   GWB = " + Format(.ELU_OuvFlambWeb.RatioMax, NbDec1))
                Lines.Add("  GVie = " + Format(.ELU_OuvVierendeel.RatioMax, NbDec1))
                Lines.Add("    Gb = " + Format(.ELU_MontantBLocal.RatioMax, NbDec1))
                Lines.Add("   GMw = " + Format(.ELU_MontantMLocal.RatioMax, NbDec1))
                Lines.Add("   GVw = " + Format(.ELU_MontantVLocal.RatioMax, NbDec1))
                Lines.Add("   GMg = " + Format(.ELU_BrutM.RatioMax, NbDec1))
                Lines.Add("   GVg = " + Format(.ELU_BrutV.RatioMax, NbDec1))
                Lines.Add("  GVbg = " + Format(.ELU_BrutVb.RatioMax, NbDec1))
                Lines.Add("  GMVg = " + Format(.ELU_BrutMV.RatioMax, NbDec1))
                Lines.Add(" GMVbg = " + Format(.ELU_BrutMVb.RatioMax, NbDec1))
                Lines.Add("   GLT = " + Format(.ELU_Deversement.RatioMax, NbDec1))
            End With
            Exit Sub
        End If
        Lines.Add("    GM = " + Format(MyBeam.Verifications(iVerif).ELUOuvFlexion.ValCritere, NbDec1))
        Lines.Add("    GN = " + Format(MyBeam.Verifications(iVerif).ELUOuvNormal.ValCritere, NbDec1))
        Lines.Add("    GV = " + Format(MyBeam.Verifications(iVerif).ELUOuvTranchant.ValCritere, NbDec1))
        Lines.Add("   GMN = " + Format(MyBeam.Verifications(iVerif).ELUOuvInteractionMN.ValCritere, NbDec1))
        Lines.Add("   GNV = " + Format(MyBeam.Verifications(iVerif).ELUOuvInteractionNV.ValCritere, NbDec1))
        Lines.Add("   GMV = " + Format(MyBeam.Verifications(iVerif).ELUOuvInteractionMV.ValCritere, NbDec1))
        Lines.Add("  GMNV = " + Format(MyBeam.Verifications(iVerif).ELUOuvInteractionMNV.ValCritere, NbDec1))
        Lines.Add("  GVBW = " + Format(MyBeam.Verifications(iVerif).ELUVoilementCisaillement, NbDec1))
        Lines.Add("   GVh = " + Format(MyBeam.Verifications(iVerif).ELUCisaillementMontant, NbDec1))
        Lines.Add("    Gb = " + Format(MyBeam.Verifications(iVerif).ELUStabiliteMontant, NbDec1))
        Lines.Add("Throat = " + GetStringInUnit(MyBeam.Verifications(iVerif).ELUGorgeSoudure, Enu_TypeVariable.Millimetres, 4, 2, True))
        Lines.Add("   GMg = " + Format(MyBeam.Verifications(iVerif).ELUFlexionBrut, NbDec1))
        Lines.Add("   GVg = " + Format(MyBeam.Verifications(iVerif).ELUCisaillementBrut, NbDec1))
        Lines.Add("  GMVg = " + Format(MyBeam.Verifications(iVerif).ELUInteractionBrut, NbDec1))
        Lines.Add("   GLT = " + Format(MyBeam.Verifications(iVerif).ELUDeversement, NbDec1))

    End Sub

#End Region

End Module
