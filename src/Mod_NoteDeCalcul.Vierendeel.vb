Partial Module Mod_NoteDeCalcul


    ''' <summary>
    ''' Checks Vierendeel bending of the tees above and below opening iOuv for combination iComb. It
    ''' builds the chord depths and classifies each tee, then takes plastic resistances for class
    ''' 1–2 and elastic ones for class 3 and above. It reduces each moment for the chord axial force
    ''' and divides the larger moment action from the forces call by the resulting Vierendeel
    ''' resistance.
    ''' </summary>
    Private Sub EditionDetailOuvertureGammaVierendeelLWO(ByVal MyBeam As Cls_Beam, ByVal lMixte As Boolean, ByVal iVerif As Integer,
                           ByVal CoefComb As List(Of Double)(), ByVal iCasDeb As Integer, ByVal iCasFin As Integer,
                           ByVal iOuv As Integer, ByVal iComb As Integer, ByVal symbolU As String, ByVal lExpert As Boolean)

        Dim wwp As Double
        Dim dU As Double
        Dim ddVoile As Double
        Dim ProfP As Double
        Dim z As Double
        Dim aU As Double
        Dim hi As Integer
        Dim hs As Integer
        Dim ji As Integer
        Dim kU As Integer
        Dim ks As Integer
        Dim ki As Integer
        Dim js As Integer
        Dim Eta As Double
        Dim RatioELU As Double
        Dim lambdaP0 As Double
        Dim lambdaP1 As Double
        Dim dGU As Double
        Dim Epsilon As Double
        Dim bbeU As Double
        Dim decaly As Double
        Dim p As Double
        Dim FyksU As Double
        Dim LimiteFy As Double
        Dim CourbeReduc As Double
        Dim GammaCU As Double
        Dim fcdU As Double
        Dim g As Double
        Dim hdU As Double
        Dim jsU As Double
        Dim OySupU As Double
        Dim xdU As Double
        Dim jiU As Double
        Dim OyInfU As Double
        Dim tSlab As Double
        Dim AySecU As Double
        Dim ksU As Integer
        Dim AcU As Double
        Dim hUpCal As Double
        Dim MyBlock() As Double
        Dim lCollab As Boolean
        Dim ForceU As Double
        Dim NEdU As Double
        Dim VyPlU As Double
        Dim MiPlUPlus As Double
        Dim MymRdU As Double
        Dim MypRdU As Double
        Dim MiPlUMoins As Double
        Dim MvRC As Double
        Dim MyRaidisseur As struc_Raidisseur
        Dim SectionSupAcier As New Cls_Acier(MyBeam.RingNuance)
        Dim iLigne As Integer = 3
        Dim ResDalleU As Double
        Dim Sollicitation2U As Double
        Dim Sollicitation3U As Double
        Dim MyVTotal As Double
        Dim Mdt As Double
        Dim NPcU As Double
        Dim VyQPlMoinsU As Double
        Dim VyQPlPlU As Double
        Dim Qwd As Double
        Dim hbU As Double
        Dim rU As Double
        Dim CoefMPl As Double
        Dim AlerteValeur As String
        Dim AlerteMessage As String
        Dim AlerteUnite As String
        Dim PtU As Double
        Dim PcU As Double
        Dim VrdSupU As Double
        Dim WPlyU As Double
        Dim xSecU As Double
        Dim NPtU As Double
        Dim zPl As Double
        Dim vU As Double
        Dim ht As Double
        Dim hg As Double
        Dim MomentPlUMoins As Double
        Dim MomentPlUPlus As Double

        With MyBeam
            AddTitre(iLigne, BlocELU("DETOPENLWO") & " " &
                     iOuv + 1 & " - " & BlocELU("DETGAMMAVIER"), 4)

            ' fcdU holds GammaM0, not a strength; every steel resistance below is divided by it.
            fcdU = .Gamma.GammaM0
            LimiteFy = .SectionSup.LimiteFy(MyBeam.lNewBase)
            ' Epsilon = sqrt(235/fy); with fy = 355 it is sqrt(0.662) = 0.814, and it scales the
            ' web-length limits of the unstiffened tees.
            Epsilon = Math.Sqrt(235.0 / LimiteFy)

            aU = .SectionSup.Bf
            PtU = .SectionSup.Tf
            PcU = .SectionSup.Tw
            rU = .SectionSup.Rc

            ' Fills MyBlock; only MyBlock(1) and MyBlock(2) are read afterwards, as multipliers of
            ' PcU*Epsilon that bound the web length counted in an unstiffened tee.
            Call InitialiseLimiteClasseSectionsOutstand(MyBlock)

            'REM VERIF STRUTS ELU	

            lCollab = (.Ouvertures(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided)
            MyRaidisseur = .Ouvertures(iOuv).Raidisseur
            ' CourbeReduc is the EN 1993-1-1 yield strength for the stiffener thickness tSl; it
            ' prices the stiffener share of the tee axial resistances, while LimiteFy prices the
            ' beam steel.
            CourbeReduc = SectionSupAcier.LimiteFy(Cls_Acier.Enu_NormeAcier.EN1993_1_1, .Ouvertures(iOuv).Raidisseur.tSl)
            ' z is half the opening height times SectionSup.Tw and is passed unchanged to every
            ' stiffened-tee routine.
            z = ((0.5 * .Ouvertures(iOuv).Hauteur * .SectionSup.Tw))

            ' Composite case only: concrete strength, GammaC, the effective width at the opening's
            ' section xSec(SecOuv(iOuv)), and the slab resistance with bbeU, all needed by the
            ' composite plastic properties below.
            If lMixte Then

                FyksU = .Dalle.Beton.ResistanceCompression
                GammaCU = .Gamma.GammaC

                ksU = .SecOuv(iOuv)
                xSecU = .xSec(ksU)
                hUpCal = LargeurParticipanteMixte(xSecU, .PorteeH, MyBeam)
                tSlab = .Dalle.Epaisseur
                Call ResistanceDalleSectionOuvG(MyBeam, iOuv, hUpCal, ResDalleU, bbeU)
                hbU = .Ouvertures(iOuv).Hauteur / 2
            End If

            ' RatioELU is the ratio already stored by the global opening check for this
            ' combination and opening; CoefMPl derived from it reduces the plastic tee moments,
            ' and RatioELU itself goes to the axial-resistance routines.
            RatioELU = .VerificationsLWO(iVerif).ELU_OuvGlobalV.TabRatio(iComb, iOuv)
            CoefMPl = CoefLimiteElasticiteReduite(RatioELU)

            Call EditeDetailOuvertureLWO(MyBeam, iOuv, True, True)
            ' Fills ForceU, MomentPlUPlus and MomentPlUMoins by reference for combination iComb;
            ' ForceU drives the chord axial forces and the two moment values form the numerator of
            ' the final ratio.
            EditionDetailleeOuvertureSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iOuv, iComb, symbolU, ForceU, MomentPlUPlus, MomentPlUMoins, Sollicitation3U, Sollicitation2U, False, False)

            ' g is the equivalent opening height, dU the equivalent width that turns chord moments
            ' into a shear resistance, and wwp the effective width used in classification.
            g = .Ouvertures(iOuv).HauteurEquivalente
            dU = .Ouvertures(iOuv).LargeurEquivalente
            wwp = .Ouvertures(iOuv).LargeurEffective
            ' decaly is the offset of the opening centre from mid-depth, so xdU + hdU always
            ' equals HauteurOri - g. Example: HauteurOri = 600, g = 300, yPos = 350 gives decaly =
            ' 50, xdU = 100 (top) and hdU = 200 (bottom).
            decaly = (.Ouvertures(iOuv).yPos - .HauteurOri / 2)
            xdU = (.HauteurOri - g) / 2 - decaly
            hdU = (.HauteurOri - g) / 2 + decaly
            AddLigneNDC(DTAB01 & BlocELU("LWOHCHORD") & "\T40h\-m,top\=\T48=\T51" &
                GetStringInUnit(xdU, Enu_TypeVariable.DimensionNDC, 4, 3, True) &
                "\T65h\-m,bot\=\T73=\T76" &
                GetStringInUnit(hdU, Enu_TypeVariable.DimensionNDC, 4, 3, True))

            'PROPRIETE PLASTIQUE DE LA SECTION 
            If lMixte Then
                ' xdU + g/2 and hdU + g/2 are the distances from the opening centre to the top and
                ' bottom fibres; VyPlU, VyQPlPlU and VyQPlMoinsU returned here split the chord
                ' force below.
                MomentPlastiqueSectionOuv(1.0, 0.0, xdU + g / 2, hdU + g / 2, g, .SectionSup, LimiteFy, LimiteFy, bbeU,
                    hUpCal, .Dalle.Epaisseur - bbeU, FyksU, fcdU, GammaCU, vU, VyPlU, VyQPlPlU, VyQPlMoinsU, Qwd)
            Else
                ' Steel case: gives first-pass classes, depths hg and ht and tee resistances; the
                ' classes and resistances are replaced further down, and dGU is recomputed once hg
                ' and ht are updated.
                Call ProprietesMembruresAcierPourVierendeel(MyBeam, iOuv, LimiteFy, RatioELU, ks, kU, hg, ht, MiPlUMoins, NPtU, MiPlUPlus, NPcU)
                dGU = .HauteurOri - hg - ht
            End If

            'EFFORTS GLOBAUX
            If lMixte Then
                NEdU = Math.Abs(ForceU)
                MomentPlUPlus = Math.Abs(MomentPlUPlus)
                MomentPlUMoins = Math.Abs(MomentPlUMoins)
                ' Composite: NEdU is shared between the chords in the ratios VyQPlPlU/VyPlU for
                ' the top and VyQPlMoinsU/VyPlU for the bottom.
                Mdt = Math.Abs(VyQPlPlU * NEdU / VyPlU)
                MyVTotal = Math.Abs(VyQPlMoinsU * NEdU / VyPlU)
                AddLigneNDC(DTAB01 & BlocELU("LWONOUV") & "\T40N\-Ed,top\=\T48=\T51" &
                    GetStringInUnit(Mdt, Enu_TypeVariable.Force, 4, 3, True) &
                    "\T65N\-Ed,bot\=\T48=\T51" &
                    GetStringInUnit(MyVTotal, Enu_TypeVariable.Force, 4, 3, True))
            Else
                NEdU = Math.Abs(ForceU)
                ' Steel: provisional chord force NEdU/dGU, the same in both chords; NEdU = 255 and
                ' dGU = 510 give 0.5 in the units of the inputs.
                Mdt = NEdU / dGU
                MyVTotal = Mdt
                MomentPlUPlus = Math.Abs(MomentPlUPlus)
                MomentPlUMoins = Math.Abs(MomentPlUMoins)
            End If

            ' lCollab is True only for DoubleSided longitudinal stiffening, and it selects the
            ' stiffened-tee routines in every branch below.
            If lCollab Then
                'Cas Double Raidisseur
                Call ClassificationTeRaidiNAxialLWO(.SectionSup, xdU, .Ouvertures(iOuv).Raidisseur, LimiteFy, CourbeReduc, hs, js, ji)
                ' A stiffened tee takes the worst of the three part classes returned, so 1, 3 and
                ' 2 give class 3; ji is an output of both calls, so each Max must run straight
                ' after its own call.
                ks = Math.Max(ji, Math.Max(hs, js))

                Call ClassificationTeRaidiNAxialLWO(.SectionSup, hdU, .Ouvertures(iOuv).Raidisseur, LimiteFy, CourbeReduc, hi, ki, ji)
                kU = Math.Max(ji, Math.Max(hi, ki))
                jiU = xdU
                OyInfU = xdU
                jsU = hdU
                OySupU = hdU
            Else
                ' Unstiffened or single-sided: the bending classification returns the tee class
                ' directly, ks for the top (depth xdU) and kU for the bottom (depth hdU).
                Call ClassificationTeMBendingLWOVierendeel(.SectionSup, xdU, wwp, lCollab, MyRaidisseur, LimiteFy, CourbeReduc, hs, js, ks)
                Call ClassificationTeMBendingLWOVierendeel(.SectionSup, hdU, wwp, lCollab, MyRaidisseur, LimiteFy, CourbeReduc, hi, ki, kU)
            End If
            AddLigneNDC(DTAB01 & BlocELU("LWOCLASSESVIER") &
                "\T40Top\T48=\T51" & GetStringInUnit(ks, Enu_TypeVariable.SansDimension, 0, 0, True) &
                "\T65Bottom\T73=\T76" & GetStringInUnit(kU, Enu_TypeVariable.SansDimension, 0, 0, True))

            'Cherche limite pour prendre en compte l'interaction Nt Avec didt =0
            If Not lCollab Then
                ' Only for openings not stiffened on both sides: each tee's web depth is PtU + rU
                ' plus an allowed web length, capped at the chord depth. Class 1–2 uses MyBlock(1)
                ' with factor 32, higher classes MyBlock(2) with 36, each divided by the
                ' MajorationClassEtaFactorLWO result.
                lambdaP0 = MyBlock(1) * PcU * Epsilon / MajorationClassEtaFactorLWO(PcU, Epsilon, wwp, 32.0)
                lambdaP1 = MyBlock(2) * PcU * Epsilon / MajorationClassEtaFactorLWO(PcU, Epsilon, wwp, 36.0)
                If kU <= 2 Then
                    ' jsU pairs with the bottom depth hdU and class kU, jiU with the top depth xdU
                    ' and class ks. Example: PtU = 15, rU = 20, lambdaP0 = 150, hdU = 200 gives
                    ' jsU = min(200, 185) = 185.
                    jsU = Math.Min(hdU, PtU + rU + lambdaP0)
                Else
                    jsU = Math.Min(hdU, PtU + rU + lambdaP1)
                End If
                If ks <= 2 Then
                    jiU = Math.Min(xdU, PtU + rU + lambdaP0)
                Else
                    jiU = Math.Min(xdU, PtU + rU + lambdaP1)
                End If
            End If

            'Cherche limite pour algo CROISE
            If Not lCollab Then
                ' Same limits without the MajorationClassEtaFactorLWO division; OyInfU (top) and
                ' OySupU (bottom) are the depths used for the tee axial resistances below.
                lambdaP0 = MyBlock(1) * PcU * Epsilon
                lambdaP1 = MyBlock(2) * PcU * Epsilon
                If kU <= 2 Then
                    OySupU = Math.Min(hdU, PtU + rU + lambdaP0)
                Else
                    OySupU = Math.Min(hdU, PtU + rU + lambdaP1)
                End If
                If ks <= 2 Then
                    OyInfU = Math.Min(xdU, PtU + rU + lambdaP0)
                Else
                    OyInfU = Math.Min(xdU, PtU + rU + lambdaP1)
                End If
            End If


            'GLOBAL BEHAVIOR
            'cherche moment plastique pour zone sup
            If ks <= 2 Then
                ' Top tee, class 1–2: plastic moment MiPlUMoins reduced by CoefMPl, then plastic
                ' axial resistance NPtU; the zPl left by the axial call becomes hg.
                If lCollab Then
                    ProprietesPlastiquesSectionTeRaidi(xdU, .SectionSup, MyRaidisseur, True, z, LimiteFy, CourbeReduc, CoefMPl, 0.0, 1.0, zPl, MiPlUMoins)
                    Call ResistanceAxialPlastiqueTeRaidiLWO(.SectionSup, xdU, .SectionSup.Bf, lCollab, True, MyRaidisseur, True,
                        z, LimiteFy, CourbeReduc, RatioELU, NPtU, zPl)
                Else
                    ProprietesPlastiquesSectionTe(jiU, aU, PtU, PcU, rU, LimiteFy, CoefMPl, 0.0, 1.0,
                                                   hg, MiPlUMoins)
                    Call ResistanceAxialPlastiqueTeLWO(.SectionSup, OyInfU, aU, LimiteFy, RatioELU, NPtU, zPl)
                End If
                hg = zPl
            ElseIf ks >= 3 Then
                ' Top tee, class 3 or above: elastic properties on depth jiU, then modulus =
                ' AySecU over the larger fibre distance. Example: AySecU = 1000, zPl = 20, jiU =
                ' 70 gives WPlyU = 1000/50 = 20; CoefMPl is not applied on this path.
                Call ProprietesElastiqueTeRaidiLWO(.SectionSup, jiU, aU, lCollab, True, .Ouvertures(iOuv).Raidisseur, True,
                    z, ddVoile, ProfP, AySecU, zPl)
                WPlyU = AySecU / Math.Max(zPl, jiU - zPl)
                ' 1000 ^ 2 is the fixed unit scale applied to every resistance in this file,
                ' always together with division by the partial factor.
                MiPlUMoins = WPlyU * LimiteFy * 1000 ^ 2 / fcdU
                ' A second elastic call on OyInfU overwrites ddVoile, ProfP, AySecU and zPl, so
                ' NPtU and hg both come from that second call.
                If lCollab Then
                    Call ProprietesElastiqueTeRaidiLWO(.SectionSup, OyInfU, aU, lCollab, True, .Ouvertures(iOuv).Raidisseur, True,
                        z, ddVoile, ProfP, AySecU, zPl)
                Else
                    Call ProprietesElastiqueTeLWO(.SectionSup, OyInfU, aU, ddVoile, AySecU, zPl)
                    ProfP = ddVoile
                End If
                ' The ProfP share of ddVoile is priced at LimiteFy and the rest at CourbeReduc;
                ' for the unstiffened call ProfP = ddVoile, so the stiffener strength drops out.
                NPtU = (ProfP * LimiteFy + (ddVoile - ProfP) * CourbeReduc) * 1000 ^ 2 / fcdU
                hg = zPl
            End If

            'cherche moment plastique pour zone inf
            If kU <= 2 Then
                ' The bottom tee mirrors the top: hdU, jsU and OySupU replace xdU, jiU and OyInfU,
                ' giving MiPlUPlus, NPcU and ht.
                If lCollab Then
                    ProprietesPlastiquesSectionTeRaidi(hdU, .SectionSup, MyRaidisseur, True, z, LimiteFy, CourbeReduc, CoefMPl, 0.0, 1.0, zPl, MiPlUPlus)
                    Call ResistanceAxialPlastiqueTeRaidiLWO(.SectionSup, hdU, .SectionSup.Bf, lCollab, True, MyRaidisseur, True,
                        z, LimiteFy, CourbeReduc, RatioELU, NPcU, zPl)
                Else
                    ProprietesPlastiquesSectionTe(jsU, aU, PtU, PcU, rU, LimiteFy, CoefMPl, 0.0, 1.0,
                                                   ht, MiPlUPlus)
                    Call ResistanceAxialPlastiqueTeLWO(.SectionSup, OySupU, aU, LimiteFy, RatioELU, NPcU, zPl)
                End If
                ht = zPl
            ElseIf kU >= 3 Then
                Call ProprietesElastiqueTeRaidiLWO(.SectionSup, jsU, aU, lCollab, True, .Ouvertures(iOuv).Raidisseur, True,
                    z, ddVoile, ProfP, AySecU, zPl)
                WPlyU = AySecU / Math.Max(zPl, jsU - zPl)
                MiPlUPlus = WPlyU * LimiteFy * 1000 ^ 2 / fcdU
                If lCollab Then
                    Call ProprietesElastiqueTeRaidiLWO(.SectionSup, OySupU, aU, lCollab, True, .Ouvertures(iOuv).Raidisseur, True,
                        z, ddVoile, ProfP, AySecU, zPl)
                Else
                    Call ProprietesElastiqueTeLWO(.SectionSup, OySupU, aU, ddVoile, AySecU, zPl)
                    ProfP = ddVoile
                End If
                NPcU = (ProfP * LimiteFy + (ddVoile - ProfP) * CourbeReduc) * 1000 ^ 2 / fcdU
                ht = zPl
            End If
            AddLigneNDC(DTAB01 & BlocELU("LWOMRDTEE") &
                "\T40M\-VRd,top\=\T48=\T51" & GetStringInUnit(MiPlUMoins, Enu_TypeVariable.Moment, 4, 3, True) &
                "\T65M\-VRd,bot\=\T73=\T76" & GetStringInUnit(MiPlUPlus, Enu_TypeVariable.Moment, 4, 3, True))

            'Global Equilibrium
            If Not lMixte Then
                ' Steel: the lever arm is recomputed from the final hg and ht, and the chord force
                ' Mdt = NEdU/dGU is used for both chords through MyVTotal.
                dGU = .HauteurOri - hg - ht
                Mdt = NEdU / dGU
                MyVTotal = Mdt
                AddLigneNDC(DTAB01 & BlocELU("LWODGTEE") &
                    "\T40d\-G,tee\=\T48=\T51" & GetStringInUnit(dGU, Enu_TypeVariable.DimensionNDC, 4, 3, True))
                AddLigneNDC(DTAB01 & BlocELU("LWONOUV") &
                "\T40N\-Ed,o\=\T48=\T51" &
                    GetStringInUnit(Mdt, Enu_TypeVariable.Force, 4, 3, True))
            End If

            'YIELDING CRITERUM
            If .Ouvertures(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.NonRaidie Then
                ' Interaction exponent is 2 only for an unstiffened opening with a class 1–2 tee;
                ' every other case is linear.
                If ks <= 2 Then
                    p = 2.0
                Else
                    p = 1.0
                End If
            Else
                p = 1.0
            End If
            ' Reduced moment M(1 - (N/Npl)^p), clamped at zero. Example: N/Npl = 0.5 gives 0.75·M
            ' with p = 2 and 0.5·M with p = 1, while N/Npl = 1.2 gives 0.
            MypRdU = Math.Max(0.0, MiPlUMoins * (1 - (Mdt / NPtU) ^ p))

            If .Ouvertures(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.NonRaidie Then
                If kU <= 2 Then
                    p = 2.0
                Else
                    p = 1.0
                End If
            Else
                p = 1.0
            End If
            ' The bottom chord uses MyVTotal and NPcU, with its own exponent taken from kU.
            MymRdU = Math.Max(0.0, MiPlUPlus * (1 - (MyVTotal / NPcU) ^ p))

            AddLigneNDC(DTAB01 & "\T40M\-NVRd,top\=\T48=\T51" & GetStringInUnit(MypRdU, Enu_TypeVariable.Moment, 4, 3, True) &
                "\T65M\-NVRd,bot\=\T73=\T76" & GetStringInUnit(MymRdU, Enu_TypeVariable.Moment, 4, 3, True))

            ' Composite only: the concrete chord adds AcU * MvRC to the resistance; for steel both
            ' are set to zero so that term vanishes.
            If lMixte Then
                Call ProprietesMembrureBetonPourVierendel(MyBeam, iOuv, hg, bbeU, AcU, MvRC)
                AddLigneNDC(DTAB01 &
                    "\T40k\-A\=\T48=\T51" & GetStringInUnit(AcU, Enu_TypeVariable.SansDimension, 4, 3, True) &
                "\T65M\-vc,Rd\=\T73=\T76" & GetStringInUnit(MvRC, Enu_TypeVariable.Moment, 4, 3, True))
            Else
                AcU = 0.0
                MvRC = 0.0
            End If

            ' Each chord contributes twice its reduced moment, divided by the equivalent width dU.
            ' Example: MypRdU = 30, MymRdU = 40, no slab, dU = 0.5 gives (60 + 80)/0.5 = 280.
            VrdSupU = (2 * MypRdU + 2 * MymRdU + AcU * MvRC) / dU
            AddLigneNDC(DTAB01 & BlocELU("LWOVVIERRD") & "\T40V\-Vier,Rd\=\T48=\T51" & GetStringInUnit(VrdSupU, Enu_TypeVariable.Force, 4, 3, True))
            ' A zero resistance prints the fixed ratio 999 instead of dividing by zero.
            If VrdSupU = 0 Then
                Eta = 999
            Else
                Eta = Math.Max(Math.Abs(MomentPlUPlus), Math.Abs(MomentPlUMoins)) / VrdSupU
            End If

            ' Turns Eta into the verdict message and value text appended to the criterion line.
            Call MiseEnFormeSyntheseELU(Eta, "", AlerteMessage, AlerteValeur, AlerteUnite)
            AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 &
                AlerteMessage & "\SG\s\-Vier\=\T48=\T51" & GetStringInUnit(Eta, Enu_TypeVariable.SansDimension, 4, 3, True) & AlerteValeur)

        End With

    End Sub
    ''' <summary>
    ''' Prints the assumptions block. It first states the class-limit rule set chosen by
    ''' OptionsLogiciel.lClasses2005, then the top section's yield strength and epsilon.
    ''' </summary>
    Private Sub EditionDetailHypothesesLWO(ByVal MyBeam As Cls_Beam, lMixte As Boolean)


        AddTitre(3, BlocELU("DETLWOASSUM"), 4)
        If OptionsLogiciel.lClasses2005 Then
            AddLigneNDC(DTAB01 & BlocELU("DETLWOCLASS2005"))
        Else
            AddLigneNDC(DTAB01 & BlocELU("DETLWOCLASS2020"))
        End If
        Dim LimiteFy As Double
        Dim Epsilon As Double
        ' Same fy and epsilon derivation as the two check subs, so the printed values match the
        ' ones used there.
        LimiteFy = MyBeam.SectionSup.LimiteFy(MyBeam.lNewBase)
        Epsilon = Math.Sqrt(235.0 / LimiteFy)

        AddLigneNDC(DTAB01 & BlocELU("DETLWOSTEEL") &
                    "\T40f\-y\=\T48=\T51" & GetStringInUnit(LimiteFy, Enu_TypeVariable.Pression, 4, 3, True) &
                   "\T65\Se\s\T73=\T76" & GetStringInUnit(Epsilon, Enu_TypeVariable.SansDimension, 4, 3, False))

    End Sub
    ''' <summary>
    ''' Web-post buckling check for opening iOuv. The larger design shear is split between the tees
    ''' by shear area, and the larger chord share is the web-post force. That force is compared with
    ''' a buckling resistance from either a stiffener strut (lSTIF) or an effective web width.
    ''' </summary>
    Private Sub EditionDetailOuvertureVoilementAmeLWO(ByVal MyBeam As Cls_Beam, ByVal lMixte As Boolean, ByVal iVerif As Integer,
                           ByVal CoefComb As List(Of Double)(), ByVal iCasDeb As Integer, ByVal iCasFin As Integer,
                           ByVal iOuv As Integer, ByVal iComb As Integer, ByVal symbolU As String, ByVal lExpert As Boolean)

        Dim iLigne As Integer = 3
        Dim Sa As Double
        Dim Sb As Double
        Dim Sc As Double
        Dim d As Double
        Dim LimiteFy As Double
        Dim ChiP As Double
        Dim oP As Double
        Dim lSTIF As Boolean
        Dim MyPhiCP As Double
        Dim NRpl As Double
        Dim NRd As Double
        Dim VySupU As Double
        Dim Lambda As Double
        Dim NEdSup As Double
        Dim NEdInf As Double
        Dim VEdSup As Double
        Dim VEdInf As Double
        Dim Eta As Double
        Dim fa As Double
        Dim Fwa As Double
        Dim fc As Double
        Dim Bap As Double
        Dim AlerteMessage As String
        Dim AlerteUnite As String
        Dim AlerteValeur As String
        Dim MyOmega As Double
        Dim hs As Double
        Dim hi As Double
        Dim hbw As Double
        Dim ts As Double
        Dim ta As Double
        Dim rs As Double
        Dim fcd As Double
        Dim MyVTotal As Double
        Dim MypRd As Double

        With MyBeam

            'verif ame
            AddTitre(iLigne, BlocELU("DETOPENLWO") & " " &
                     iOuv + 1 & " - " & BlocELU("DETGWBUCKLWO"), 4)
            ' fcd holds GammaM1, the divisor of the buckling resistance, and oP is epsilon =
            ' sqrt(235/fy).
            fcd = .Gamma.GammaM1
            LimiteFy = .SectionSup.LimiteFy(MyBeam.lNewBase)
            oP = Math.Sqrt(235.0 / LimiteFy)
            fa = .SectionSup.Bf
            fc = .SectionSup.Tf
            ta = .SectionSup.Tw
            rs = .SectionSup.Rc

            EditeDetailOuvertureLWO(MyBeam, iOuv, True, True)

            ' Fills NEdSup, NEdInf, VySupU, Fwa and Bap; the design shear below is the larger
            ' absolute value of NEdInf and VySupU.
            EditionDetailleeOuvertureSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iOuv, iComb, symbolU, NEdSup, NEdInf, VySupU, Fwa, Bap, False, True)

            ' lSTIF needs both SingleSided longitudinal and vertical stiffening; DoubleSided
            ' openings take the effective-width branch.
            lSTIF = (.Ouvertures(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.SingleSided And MyBeam.Ouvertures(iOuv).lRaidissageVertical)
            d = .Ouvertures(iOuv).Hauteur
            ' hi first holds the opening's offset from mid-depth and is overwritten only after hs
            ' has used it; d is the real opening height, not the equivalent height of the
            ' Vierendeel check.
            hi = (.Ouvertures(iOuv).yPos - .HauteurOri / 2)
            hs = (.HauteurOri - d) / 2 - hi
            hi = (.HauteurOri - d) / 2 + hi

            AddLigneNDC(DTAB01 & BlocELU("LWOHCHORD") & "\T40h\-m,top\=\T48=\T51" &
                GetStringInUnit(hs, Enu_TypeVariable.DimensionNDC, 4, 3, True) &
                "\T65h\-m,bot\=\T73=\T76" &
                GetStringInUnit(hi, Enu_TypeVariable.DimensionNDC, 4, 3, True))

            Sc = AireCisaillementTe(.SectionSup, hs)
            Sb = AireCisaillementTe(.SectionSup, hi)

            AddLigneNDC(DTAB01 & BlocELU("LWOAVCHORD") &
                "\T40A\-v,top\=\T48=\T51" & GetStringInUnit(Sc, Enu_TypeVariable.AireCM2, 4, 3, True) &
                "\T65A\-v,bot\=\T73=\T76" & GetStringInUnit(Sb, Enu_TypeVariable.AireCM2, 4, 3, True))

            ' Shear is shared in proportion to the tee shear areas: V = 100, Sc = 30, Sb = 20
            ' gives 60 for the top and 40 for the bottom.
            VEdSup = Math.Max(Math.Abs(NEdInf), Math.Abs(VySupU)) * Sc / (Sc + Sb)
            VEdInf = Math.Max(Math.Abs(NEdInf), Math.Abs(VySupU)) * Sb / (Sc + Sb)

            AddLigneNDC(DTAB01 & BlocELU("LWOVEDCHORD") &
                "\T40V\-Ed,top\=\T48=\T51" & GetStringInUnit(VEdSup, Enu_TypeVariable.Force, 4, 3, True) &
                "\T65V\-Ed,bot\=\T73=\T76" & GetStringInUnit(VEdInf, Enu_TypeVariable.Force, 4, 3, True))

            MyVTotal = Math.Max(VEdSup, VEdInf)
            AddLigneNDC(DTAB01 & BlocELU("LWONWED") &
            "\T40N\-w,Ed\=\T48=\T51" &
                GetStringInUnit(MyVTotal, Enu_TypeVariable.Force, 4, 3, True))

            If lSTIF Then
                oP = Math.Sqrt(235.0 / LimiteFy)
                ta = .SectionSup.Tw

                With MyBeam.Ouvertures(iOuv).Raidisseur
                    ' Strut section is the stiffener plus a web strip 15·epsilon·tw wide and tw
                    ' thick. ts is its centroid offset, and Sb is reused for the strut inertia
                    ' because the shear area is no longer needed.
                    Sa = .bSl * .tSl + 15.0 * oP * (ta) ^ 2
                    ts = .bSl * .tSl * (.bSl + ta) / (2 * Sa)
                    Sb = (.bSl ^ 3 * .tSl + 15.0 * oP * (ta) ^ 4) / 12.0 +
                       (.bSl * .tSl * ((.bSl + ta) / 2 - ts) ^ 2) +
                       (15.0 * oP * (ta) ^ 2) * (ts ^ 2)
                    AddLigneNDC(DTAB01 & BlocELU("LWOSLPRP") &
                        "\T40A\-sl\=\T48=\T51" & GetStringInUnit(Sa, Enu_TypeVariable.AireCM2, 4, 3, True) &
                        "\T65I\-sl\=\T73=\T76" & GetStringInUnit(Sb, Enu_TypeVariable.InertieCM4, 4, 3, True))

                    ' NRpl = Sa·fy, NRd uses E = 210000 with the opening height d, and MyPhiCP =
                    ' sqrt(NRpl/NRd) is the slenderness passed to reduction curve c.
                    NRpl = Sa * LimiteFy
                    NRd = Math.PI ^ 2 * 210000 * Sb / d ^ 2
                    MyPhiCP = Math.Sqrt(NRpl / NRd)
                    AddLigneNDC(DTAB01 & BlocELU("LWOSLEND") &
                    "\T40\Sl\s\-w\=\T48=\T51" & GetStringInUnit(MyPhiCP, Enu_TypeVariable.SansDimension, 4, 3, True))
                End With


                ChiP = CourbeReductionC(MyPhiCP)
                AddLigneNDC(DTAB01 & BlocELU("LWOKHIWP") &
                    "\T40\Sc\s\-wp\=\T48=\T51" & GetStringInUnit(ChiP, Enu_TypeVariable.SansDimension, 4, 3, True))

                ' Resistance = ChiP·NRpl, scaled by 1000^2 and divided by GammaM1.
                MypRd = ChiP * NRpl * 1000 ^ 2 / fcd
                AddLigneNDC(DTAB01 & BlocELU("LWONWRD") &
                    "\T40N\-w,Rd\=\T48=\T51" & GetStringInUnit(MypRd, Enu_TypeVariable.Force, 4, 3, True))
            Else
                ' Effective web width with stiffening on either side is 0.5d + aVs capped at
                ' 0.75d; e.g. d = 400, aVs = 150 gives min(350, 300) = 300.
                If (.Ouvertures(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.SingleSided) Or (.Ouvertures(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided) Then
                    hbw = Math.Min(0.5 * d + .Ouvertures(iOuv).Raidisseur.aVs, 0.75 * d)
                Else
                    hbw = 0.5 * d
                End If
                AddLigneNDC(DTAB01 & BlocELU("LWOBW") &
                    "\T40b\-w\=\T48=\T51" & GetStringInUnit(hbw, Enu_TypeVariable.DimensionNDC, 4, 3, True))

                ' Lambda = π·sqrt(210000/fy); fy = 355 gives about 76.4.
                Lambda = Math.PI * Math.Sqrt(210000 / LimiteFy)
                ' Slenderness is 2.4·d/tw/Lambda for circular and 3.5·d/tw/Lambda for rectangular
                ' openings; d = 400, tw = 10, circular gives 96/76.4 = 1.26. Any other shape
                ' leaves MyOmega at 0.
                Select Case .Ouvertures(iOuv).Shape
                    Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                        MyOmega = 2.4 * d / (.SectionSup.Tw) / Lambda
                    Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                        MyOmega = 3.5 * d / (.SectionSup.Tw) / Lambda
                End Select
                AddLigneNDC(DTAB01 & BlocELU("LWOSLEND") &
                    "\T40\Sl\s\-1\=\T48=\T51" & GetStringInUnit(Lambda, Enu_TypeVariable.SansDimension, 4, 3, True) &
                    "\T65\Sl\s\-w\=\T73=\T76" & GetStringInUnit(MyOmega, Enu_TypeVariable.SansDimension, 4, 3, True))

                ' This branch uses reduction curve a, whereas the stiffened strut uses curve c.
                ChiP = CourbeReductionA(MyOmega)
                AddLigneNDC(DTAB01 & BlocELU("LWOKHIWP") &
                    "\T40\Sc\s\-wp\=\T48=\T51" & GetStringInUnit(ChiP, Enu_TypeVariable.SansDimension, 4, 3, True))

                ' Resistance of the effective web strip hbw × SectionSup.Tw at fy, reduced by
                ' ChiP, scaled and divided by GammaM1.
                MypRd = ChiP * hbw * .SectionSup.Tw * LimiteFy * 1000 ^ 2 / fcd

                AddLigneNDC(DTAB01 & BlocELU("LWONWRD") &
                    "\T40N\-w,Rd\=\T48=\T51" & GetStringInUnit(MypRd, Enu_TypeVariable.Force, 4, 3, True))
            End If
            ' The ratio compares the web-post force with whichever resistance branch ran, and is
            ' formatted the same way as the Vierendeel verdict.
            Eta = MyVTotal / MypRd
            Call MiseEnFormeSyntheseELU(Eta, "", AlerteMessage, AlerteValeur, AlerteUnite)
            AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 &
                AlerteMessage & "\SG\s\-bw\=\T48=\T51" &
                GetStringInUnit(Eta, Enu_TypeVariable.SansDimension, 4, 3, True) & AlerteValeur)

        End With

    End Sub

End Module
