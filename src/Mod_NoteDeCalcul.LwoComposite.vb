Imports System.Math
Imports LorlaZo.Cls_Ouverture
Imports LorlaZo.Mod_Declarations


Partial Module Mod_NoteDeCalcul

#Region "Constantes"

#End Region

#Region "NDC LWO"

    ''' <summary>
    ''' Gross-section bending check at section iSec for combination iComb, with the class chosen as
    ''' the worse of the compressed flange and the web.
    ''' </summary>
    Private Sub EditionDetailBruteLWOMixte_GammaM(
        ByVal MyBeam As Cls_Beam,
        ByVal CoefComb As List(Of Double)(),
        ByVal iCasDeb As Integer,
        ByVal iCasFin As Integer,
        ByVal iSec As Integer,
        ByVal iComb As Integer,
        ByVal symbolU As String,
        ByVal lExpert As Boolean)


        Dim ClasseSemelleComp As Integer
        Dim Classe As Integer
        Dim ep, BetaPlast, det As Double
        Dim MPlRd As Double
        Dim Msg As String
        Dim ScriptCoeffUnitCheck As String
        Dim UnityCheck As String

        AddTitre(3, BlocELU("DETGROSSLWO") & " " & GetStringInUnit(MyBeam.xSec(iSec), Enu_TypeVariable.LongueurNDC, 4, 3, True) & " - " & BlocELU("DETGAMMAMLWO"), 4)


        '------------------- Carac acier base ------------
        Dim GammaM0 As Double = MyBeam.Gamma.GammaM0
        Dim GammaC As Double = MyBeam.Gamma.GammaC

        ' GammaV and GammaV2 come from GetGammaV here, while
        ' DefinitionDimensionsDalleEditionDetaillee reads Gamma.GammaV and Gamma.GammaV2 directly.
        Dim GammaV As Double = MyBeam.GetGammaV(1)
        Dim GammaV2 As Double = MyBeam.GetGammaV(2)
        Dim FyAcier As Double = MyBeam.SectionSup.LimiteFy(MyBeam.lNewBase)
        Dim fckBeton As Double = MyBeam.Dalle.Beton.ResistanceCompression

        Dim Ht, Bf, Tf, Tw, Rc, EpDalle As Double
        Dim LargeurDalle As Double
        Dim xSec As Double
        Dim WidthTransfo() As Double = Nothing
        Dim ept() As Double = Nothing

        Ht = MyBeam.SectionSup.Ht
        Bf = MyBeam.SectionSup.Bf
        Tf = MyBeam.SectionSup.Tf
        Tw = MyBeam.SectionSup.Tw
        Rc = MyBeam.SectionSup.Rc
        EpDalle = MyBeam.Dalle.EpaisseurResistante()
        xSec = MyBeam.xSec(iSec)


        ' Fills one slab width and one slab depth per section, so the arrays are indexed by iSec.
        ' These first values feed only the web classification.
        Call InitialiseDimensionsDalle(MyBeam, GammaM0, GammaC, GammaV, GammaV2, WidthTransfo, ept)
        det = ept(iSec)
        Dim zDalle As Double

        ' zDalle is the part of the slab thickness left above the depth det. For example, 0.12
        ' total with det 0.08 gives 0.04.
        zDalle = MyBeam.Dalle.Epaisseur - det
        LargeurDalle = WidthTransfo(iSec)

        Dim LambdaHF As Double
        Dim TxRestrHF As Double

        ' Both halves are set to Ht/2 and are passed as a top/bottom pair together with equal
        ' flange and web data, so the steel part is treated as symmetric with total depth Ht.
        LambdaHF = Ht / 2
        TxRestrHF = Ht / 2

        '------------------------------- Sollicitations --------------------------------
        Dim nProf As Double
        Dim Epu As Double
        Dim MEdL As Double
        Dim EpB As Double
        Dim MEdR As Double
        Dim tauEdCheck As Double

        Call EditionDetailleeSectionBruteSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iSec, iComb, symbolU, _
                                                        Epu, nProf, EpB, MEdR, MEdL, False)
        ' The larger of the two values returned in MEdR and MEdL is used as the axial-type term in
        ' every check below.
        tauEdCheck = Max(MEdL, MEdR)

        Dim ClasseAme As Integer
        Dim SemelleComprimeeLimitee As Boolean


        ClasseSemelleComp = ClasseSemelleComprimee(Bf, Tf, Tw, Rc, FyAcier, False)
        Call TraitementClasseSemelle(MyBeam, ClasseSemelleComp, Tf, FyAcier, SemelleComprimeeLimitee)
        Dim coefEquiv As Double = MyBeam.Dalle.Beton.CoefficientEquivalence(False)

        Call ClasseAmeMixte(Epu, 0, LambdaHF, TxRestrHF, Bf, Bf, Tf, Tf, Tw, Tw, Rc, Rc, FyAcier, FyAcier, det, LargeurDalle, zDalle, fckBeton, coefEquiv, GammaM0, GammaC, False, ClasseAme, MPlRd)

        ' The section class is the worse of the two. For example, a class 2 flange with a class 3
        ' web gives class 3.
        Classe = Max(ClasseSemelleComp, ClasseAme)
        AddLigneNDC(DTAB01 & BlocELU("DBGSCHECKM") & " (" & BlocELU("DBGSCLASS") & Format(Classe, "0") & ")")
        ' Overwrites LargeurDalle, det and zDalle with values limited by the degree of connection.
        ' Only the resistance calculations after this line see the reduced slab, while the
        ' classification above used the first estimate.
        Call DefinitionDimensionsDalleEditionDetaillee(MyBeam, xSec, True, LargeurDalle, det, zDalle)

        Dim ky As Double
        ' Sign factor applied to the axial term in the elastic stress formulas of classes 3 and 4.
        ky = ConventionTraction()

        Select Case Classe

            Case 1, 2

                Dim MPlRdDalle As Double


                ' Returns both the slab's share MPlRdDalle and the full plastic moment MPlRd. The
                ' slab share sets the beta reduction on the next line.
                Call MomentPlastiqueSectionBrute(Epu, tauEdCheck, LambdaHF, TxRestrHF, Bf, Bf, Tf, Tf, Tw, Tw, Rc, Rc, FyAcier, FyAcier, FyAcier, FyAcier, det, LargeurDalle, zDalle, fckBeton, GammaM0, GammaC, MPlRdDalle, MPlRd)


                BetaPlast = CoefficientBetaPlastique(MyBeam, MPlRdDalle)

                ' Unity ratio against the reduced plastic moment. For example, Epu 300, beta 1 and
                ' MPlRd 400 give 0.75. A zero beta or MPlRd gives an infinite ratio.
                ep = Abs(Epu) / (BetaPlast * MPlRd * 1)
                AddLigneNDC(DTAB01 & BlocELU("DETLWOGRMPLRD") & "\T40\Sb\s\T48=\T51" & GetStringInUnit(BetaPlast, Enu_TypeVariable.SansDimension, 4, 0, True) & "\T65M\-pl,Rd\=\T73=\T76" & GetStringInUnit(MPlRd, Enu_TypeVariable.Moment, 4, 3, True))


                ' Turns the ratio into a status message and a formatting suffix for the criterion
                ' line.
                Call MiseEnFormeSyntheseELU(ep, "", Msg, ScriptCoeffUnitCheck, UnityCheck)
                AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 & Msg & "\SG\s\-M,o\=\T48=\T51" & GetStringInUnit(ep, Enu_TypeVariable.SansDimension, 4, 3, True) & ScriptCoeffUnitCheck)


            Case 3

                ' A class 3 web with a class 1 or 2 flange still allows the composite moment
                ' routine for a class 3 web. Any other class 3 combination falls back to a purely
                ' elastic steel check.
                If ClasseAme = 3 And ClasseSemelleComp < 3 Then
                    Dim MPlRdDalle As Double
                    Dim ep3 As Double

                    Call MomentPlastiqueSectionBruteMixteAmeClasse3(Epu, LambdaHF, TxRestrHF, Bf, Bf, Tf, Tf, Tw, Tw, Rc, Rc, FyAcier, FyAcier, FyAcier, FyAcier, det, LargeurDalle, zDalle, fckBeton, GammaM0, GammaC, False, MPlRdDalle, MPlRd)

                    BetaPlast = CoefficientBetaPlastique(MyBeam, MPlRdDalle)


                    ep3 = Abs(Epu) / (BetaPlast * MPlRd * 1)
                    AddLigneNDC(DTAB01 & BlocELU("LWOCCLASSWF"))
                    AddLigneNDC(DTAB01 & BlocELU("DETLWOGRMPLRD") & "\T40\Sb\s\T48=\T51" & GetStringInUnit(BetaPlast, Enu_TypeVariable.SansDimension, 4, 0, True) & "\T65M\-pl,Rd\=\T73=\T76" & GetStringInUnit(MPlRd, Enu_TypeVariable.Moment, 4, 3, True))

                    Dim Msg3 As String
                    Dim ScriptCoeffUnitCheck3 As String
                    Dim UnityCheck3 As String


                    Call MiseEnFormeSyntheseELU(ep3, "", Msg3, ScriptCoeffUnitCheck3, UnityCheck3)
                    AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 & Msg3 & "\SG\s\-M,o\=\T48=\T51" & GetStringInUnit(ep3, Enu_TypeVariable.SansDimension, 4, 3, True) & ScriptCoeffUnitCheck3)

                Else

                    Dim Aire As Double, Iyy As Double, zG As Double
                    Dim ratio3 As Double
                    Dim Msg3 As String
                    Call ProprietesElastiquesSectionAcier(LambdaHF, TxRestrHF, Bf, Bf, Tf, Tf, Tw, Tw, Rc, Rc, Aire, Iyy, zG)
                    Dim WTOp As Double, WBot As Double
                    Dim SigOpTop As Double, SigOPBot As Double
                    ' Elastic moduli to the extreme fibres. The top distance is the total depth
                    ' (both halves, Ht) minus the centroid height zG.
                    WTOp = Iyy / (TxRestrHF + LambdaHF - zG)
                    WBot = Iyy / zG
                    ' Fibre stress is the axial term over area plus or minus moment over modulus.
                    ' Dividing by 1e6 brings it into the unit of FyAcier, which it is compared
                    ' with.
                    SigOpTop = (-ky * tauEdCheck / Aire + Epu / WTOp) / 1000000.0#
                    SigOPBot = (-ky * tauEdCheck / Aire - Epu / WBot) / 1000000.0#

                    Dim Ratio2 As Double, Ratio1 As Double
                    ' Each ratio is the absolute fibre stress over fy/GammaM0. For example, 200
                    ' against 355/1.0 gives 0.563. The worse fibre governs.
                    Ratio1 = Abs(SigOpTop) / (FyAcier * 1 / GammaM0)
                    Ratio2 = Abs(SigOPBot) / (FyAcier * 1 / GammaM0)
                    ratio3 = Max(Ratio1, Ratio2)
                    AddLigneNDC(DTAB01 & BlocELU("LWOCINERTIE3") & "\T40I\-y\=\T48=\T51" & GetStringInUnit(Iyy, Enu_TypeVariable.InertieCM4, 4, 3, True))
                    AddLigneNDC(DTAB01 & BlocELU("LWOCSIGMA") & "\T40\Ss\s\-top\=\T48=\T51" & GetStringInUnit(SigOpTop, Enu_TypeVariable.Pression, 4, 0, True) & "\T65\Ss\s\-bot\=\T73=\T76" & GetStringInUnit(SigOPBot, Enu_TypeVariable.Pression, 4, 3, True))

                    Call MiseEnFormeSyntheseELU(ratio3, "", Msg3, ScriptCoeffUnitCheck, UnityCheck)
                    AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 & Msg3 & "\SG\s\-M,o\=\T48=\T51" & GetStringInUnit(ratio3, Enu_TypeVariable.SansDimension, 4, 3, True) & ScriptCoeffUnitCheck)

                End If

            Case 4

                Dim Iyy As Double
                Dim Ratio3 As Double
                Dim Msg3 As String
                Dim WmpeTop As Double, WmpeBot As Double, SigOpTop As Double, SigOPBot As Double
                Dim AeffDalleAcier As Double, WeffDalleAcier As Double

                ' Effective class 4 properties, including the area, the top and bottom moduli, and
                ' the WeffDalleAcier term used to increase the moment below.
                Call ProprietesSectionBruteClasse4(Epu, tauEdCheck, LambdaHF, TxRestrHF, Bf, Bf, Tf, Tf, Tw, Tw, Rc, Rc, FyAcier, FyAcier, GammaM0, AeffDalleAcier, WmpeTop, WmpeBot, WeffDalleAcier, Iyy)

                ' The moment is increased by tauEdCheck times WeffDalleAcier before it is divided
                ' by each effective modulus. The rest follows the class 3 elastic check.
                SigOpTop = (-ky * tauEdCheck / AeffDalleAcier + (Epu + tauEdCheck * WeffDalleAcier) / WmpeTop) / 1000000.0#
                SigOPBot = (-ky * tauEdCheck / AeffDalleAcier - (Epu + tauEdCheck * WeffDalleAcier) / WmpeBot) / 1000000.0#

                Dim Ratio2 As Double, Ratio1 As Double
                Ratio1 = Abs(SigOpTop) / (FyAcier * 1 / GammaM0)
                Ratio2 = Abs(SigOPBot) / (FyAcier * 1 / GammaM0)
                Ratio3 = Max(Ratio1, Ratio2)
                AddLigneNDC(DTAB01 & BlocELU("LWOCINERTIE4") & "\T40I\-y\=\T48=\T51" & GetStringInUnit(Iyy, Enu_TypeVariable.InertieCM4, 4, 3, True))
                AddLigneNDC(DTAB01 & BlocELU("LWOCSIGMA") & "\T40\Ss\s\-top\=\T48=\T51" & GetStringInUnit(SigOpTop, Enu_TypeVariable.Pression, 4, 0, True) & "\T65\Ss\s\-bot\=\T73=\T76" & GetStringInUnit(SigOPBot, Enu_TypeVariable.Pression, 4, 3, True))

                Call MiseEnFormeSyntheseELU(Ratio3, "", Msg3, ScriptCoeffUnitCheck, UnityCheck)
                AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 & Msg3 & "\SG\s\-M,o\=\T48=\T51" & GetStringInUnit(Ratio3, Enu_TypeVariable.SansDimension, 4, 3, True) & ScriptCoeffUnitCheck)


        End Select


    End Sub

    ''' <summary>
    ''' Gives the participating slab width and the depth used in resistance, and prints both. With
    ''' lDegreConnexion false, the full resistant thickness is always used.
    ''' </summary>
    Private Sub DefinitionDimensionsDalleEditionDetaillee(
        ByVal MyBeam As Cls_Beam,
        ByVal xSec As Double,
        ByVal lDegreConnexion As Boolean,
        ByRef LDalle As Double,
        ByRef EpDalle As Double,
        ByRef zDalle As Double)

        'Degre connexion complete

        Dim GammaM0 As Double = MyBeam.Gamma.GammaM0
        Dim GammaC As Double = MyBeam.Gamma.GammaC
        Dim GammaV As Double = MyBeam.Gamma.GammaV
        Dim GammaV2 As Double = MyBeam.Gamma.GammaV2
        Dim fckBeton As Double = MyBeam.Dalle.Beton.ResistanceCompression
        Dim FxyAcier As Double, FxyBeton As Double, ConnecteurLimitant As Double

        ' A zero participating width means no slab contribution, so the depth is set to zero and
        ' zDalle becomes the full slab thickness.
        LDalle = LargeurParticipanteMixte(xSec, MyBeam.PorteeH, MyBeam)

        If (LDalle = 0) Then
            EpDalle = 0
        Else
            If lDegreConnexion Then
                Dim FxyMin As Double
                Dim Fxyp As Double
                Dim RahmNc As Double

                ' The two ResistanceConnexionMixte calls differ only in their last flag. The
                ' smaller result is the connection force that can actually be developed.
                RahmNc = ResistanceConnexionMixte(xSec, MyBeam.PorteeH, MyBeam.Dalle, GammaV, GammaV2, False, True)
                Fxyp = ResistanceConnexionMixte(xSec, MyBeam.PorteeH, MyBeam.Dalle, GammaV, GammaV2, False, False)
                FxyMin = Min(RahmNc, Fxyp)


                FxyBeton = CalculResistanceBeton(xSec, LDalle, MyBeam.Dalle, GammaC)
                FxyAcier = CalculResistanceAcierOuverture(MyBeam, GammaM0, 0, 0)
                ' The weaker of the steel and concrete resistances is what the connection has to
                ' transmit for full interaction.
                ConnecteurLimitant = Min(FxyAcier, FxyBeton)
                ' If the connectors exceed that limit, the whole resistant thickness works.
                ' Otherwise the compressed depth is solved from FxyMin = 0.85·fck·1e6·L·t/GammaC.
                ' For example, 1e6 with GammaC 1.5, fck 30 and L 2 gives t ≈ 0.0294.
                If (FxyMin > ConnecteurLimitant) Then
                    EpDalle = MyBeam.Dalle.EpaisseurResistante()
                Else
                    EpDalle = FxyMin * GammaC / (0.85 * fckBeton * LDalle * 1000000.0#)
                End If
            Else
                EpDalle = MyBeam.Dalle.EpaisseurResistante()
            End If
        End If
        zDalle = MyBeam.Dalle.Epaisseur - EpDalle

        AddLigneNDC(DTAB01 & BlocELU("LWOCDSLAB") & "\T40L\-slab\=\T48=\T51" & GetStringInUnit(LDalle, Enu_TypeVariable.LongueurNDC, 4, 2, True) & "\T65t\-slab\=\T73=\T76" & GetStringInUnit(EpDalle, Enu_TypeVariable.DimensionNDC, 4, 3, True))

    End Sub

    ''' <summary>
    ''' Checks the web post between opening iOuv and opening iOuv+1 for the criterion iCrit. Opening
    ''' iOuv+1 must exist. Values of iCrit other than 0, 1 or 2 print no title.
    ''' </summary>
    Private Sub EditionDetailMontantLW0(
                ByVal MyBeam As Cls_Beam,
                ByVal lMixte As Boolean,
                ByVal CoefComb As List(Of Double)(),
                ByVal iCasDeb As Integer,
                ByVal iCasFin As Integer,
                ByVal iOuv As Integer,
                ByVal iComb As Integer,
                ByVal symbolU As String,
                ByVal lExpert As Boolean,
                ByVal iCrit As Integer)

        ' BlocELU("DETPOSTLWO") = "VERIFICATION DU POTEAU DE L'OUVERTURE"
        ' BlocELU("DETGPOSTM") = "AU MOMENT"
        ' BlocELU("DETGPOSTV") = "A L'EFFORT TRANCHANT"
        ' BlocELU("DETGPOSTB") = "AU FLAMBEMENT"

        Dim hw As Double, I1 As Double, i2 As Double
        Dim Me1 As Double
        Dim lGeoCirculaire As Boolean = (MyBeam.Ouvertures(iOuv).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE)
        ' The frame-type treatment applies only to non-circular openings and only for the moment
        ' criterion.
        Dim lRaidissageTypeCadre As Boolean = (Not (lGeoCirculaire) And iCrit = 0)
        Dim StiffFactor As Double
        Dim As_Top As Double, As_Bot As Double
        Dim hMontant As Double
        Dim tw As Double, a As Double
        Dim FyAcier As Double
        Dim infRight As Boolean, InfLeft As Boolean, supRight As Boolean, supLeft As Boolean
        Dim mRight As struc_Raidisseur, MLeft As struc_Raidisseur
        Dim VEdR As Double, VEdL As Double, MEdR As Double, MEdL As Double, tauEdCheck As Double
        Dim VwpEd As Double, MwpEd As Double
        Dim Lv As Double

        Select Case iCrit
            Case 0
                AddTitre(3, BlocELU("DETPOSTLWO") & " " & iOuv + 1 & " - " & BlocELU("DETGPOSTM"), 4)
            Case 1
                AddTitre(3, BlocELU("DETPOSTLWO") & " " & iOuv + 1 & " - " & BlocELU("DETGPOSTV"), 4)
            Case 2
                AddTitre(3, BlocELU("DETPOSTLWO") & " " & iOuv + 1 & " - " & BlocELU("DETGPOSTB"), 4)
        End Select

        hw = MyBeam.Ouvertures(iOuv).Hauteur
        ' The eccentricity Me1 is the opening's offset, evaluated against half the beam depth.
        Me1 = MyBeam.Ouvertures(iOuv).Excentrement(MyBeam.SectionSup.Ht / 2)
        ' hMontant is the centre-to-centre spacing, and Lv is the clear post width. For example,
        ' positions 1.0 and 1.6 with widths 0.4 and 0.4 give a spacing of 0.6 and a width of 0.2.
        hMontant = MyBeam.Ouvertures(iOuv + 1).xPos - MyBeam.Ouvertures(iOuv).xPos
        FyAcier = MyBeam.SectionSup.LimiteFy(MyBeam.lNewBase)
        Lv = hMontant - (MyBeam.Ouvertures(iOuv).Largeur + MyBeam.Ouvertures(iOuv + 1).Largeur) / 2.0#
        ' Chord depths are half of what remains of the original depth around the opening, shifted
        ' by the eccentricity. For example, 0.6 depth, 0.4 opening and 0.02 offset give 0.08 at
        ' the top and 0.12 at the bottom.
        As_Top = (MyBeam.HauteurOri - hw) / 2 - Me1 'P0556
        As_Bot = (MyBeam.HauteurOri - hw) / 2 + Me1 'P0556
        I1 = AireCisaillementTe(MyBeam.SectionSup, As_Top)
        i2 = AireCisaillementTe(MyBeam.SectionSup, As_Bot)
        ' Top share of the shear, in proportion to the chord shear areas. It lies between 0 and 1
        ' and equals 0.5 for identical chords.
        StiffFactor = I1 / (I1 + i2)

        tw = MyBeam.SectionSup.Tw
        a = 0.5 * hw * tw
        ' Any longitudinal stiffening counts for the upper flag, but only double-sided stiffening
        ' sets the lower flag.
        supLeft = MyBeam.Ouvertures(iOuv).RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie
        supRight = MyBeam.Ouvertures(iOuv + 1).RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie
        InfLeft = MyBeam.Ouvertures(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
        infRight = MyBeam.Ouvertures(iOuv + 1).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
        MLeft = MyBeam.Ouvertures(iOuv).Raidisseur
        mRight = MyBeam.Ouvertures(iOuv + 1).Raidisseur

        AddLigneNDC(DTAB01 & BlocELU("LWOPOSTW") & "\T40w\T48=\T51" & GetStringInUnit(Lv, Enu_TypeVariable.DimensionNDC, 4, 3, True))

        If (lGeoCirculaire) Then
            AddLigneNDC(DTAB01 & BlocELU("LWOWOUVDIM") & "\T40a\-0\=\T48=\T51" & GetStringInUnit(hw, Enu_TypeVariable.DimensionNDC, 4, 3, True) & "\T65e\-z\=\T73=\T76" & GetStringInUnit(Me1, Enu_TypeVariable.DimensionNDC, 4, 3, True))
        Else
            AddLigneNDC(DTAB01 & BlocELU("LWOWOUVDIM") & "\T40h\-0\=\T48=\T51" & GetStringInUnit(hw, Enu_TypeVariable.DimensionNDC, 4, 3, True) & "\T65e\-z\=\T73=\T76" & GetStringInUnit(Me1, Enu_TypeVariable.DimensionNDC, 4, 3, True))

        End If
        AddLigneNDC(DTAB01 & BlocELU("LWOWCHORDH") & "\T40h\-m,top\=\T48=\T51" & GetStringInUnit(As_Top, Enu_TypeVariable.DimensionNDC, 4, 3, True) & "\T65h\-m,bot\=\T73=\T76" & GetStringInUnit(As_Bot, Enu_TypeVariable.DimensionNDC, 4, 3, True))
        AddLigneNDC(DTAB01 & BlocELU("LWOWSHEARR") & "\T40k\-V,top\=\T48=\T51" & GetStringInUnit(StiffFactor, Enu_TypeVariable.SansDimension, 4, 3, True))

        ' Fills MEdL, MEdR, VEdL and VEdR at the two openings. These feed the local force routines
        ' below.
        EditionDetailleeMontantSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iOuv, iComb, symbolU, MEdL, MEdR, VEdL, VEdR)


        ' The composite path returns its own check moment. The steel path also uses the stiffener
        ' flags, the opening shape and iCrit.
        If (lMixte) Then
            Call EditionDetailMontantLWOEffortsLocauxMixte(MyBeam, iOuv, As_Top, As_Bot, I1, i2, hMontant, Me1, FyAcier, MEdL, MEdR, VEdL, VEdR, StiffFactor, lRaidissageTypeCadre, VwpEd, MwpEd, tauEdCheck)
        Else
            Call EditionDetailMontantLWOEffortsLocauxAcier(MyBeam.SectionSup, As_Top, As_Bot, hw, a, hMontant, Me1, FyAcier, MEdL, MEdR, VEdL, VEdR, StiffFactor, lGeoCirculaire, supLeft, supRight, InfLeft, infRight, MLeft, mRight, iCrit, VwpEd, MwpEd, tauEdCheck)
        End If
        Dim As_MinL As Double
        Dim As_MinR As Double
        As_MinL = MyBeam.Ouvertures(iOuv).Raidisseur.aVs
        As_MinR = MyBeam.Ouvertures(iOuv + 1).Raidisseur.aVs

        ' The final check uses the stiffener sizes aVs of both openings along with the local
        ' forces just computed.
        Call EditionDetailMontantLWOVerif(Lv, tw, hw, lGeoCirculaire, FyAcier, MyBeam.Gamma.GammaM0, MyBeam.Gamma.GammaM1, VwpEd, MwpEd, tauEdCheck, supLeft, supRight, As_MinL, As_MinR, iCrit)

    End Sub

    ''' <summary>
    ''' Composite local forces in the web post. It combines the global shear, the slab depth at both
    ''' openings and the connector force between them into the horizontal shear and moment in the
    ''' post.
    ''' </summary>
    Private Sub EditionDetailMontantLWOEffortsLocauxMixte(ByVal MyBeam As Cls_Beam, ByVal iOuv As Integer, _
                                               ByVal HmTop As Double, ByVal HmBot As Double, ByVal AireVTop As Double, ByVal AireVBot As Double, _
                                               ByVal Spacing As Double, ByVal e0 As Double, ByVal FyAcier As Double, _
                                               ByVal MEdL As Double, ByVal MEdR As Double, ByVal VEdL As Double, ByVal VEdR As Double, ByVal kVTop As Double, ByVal lRectangularM As Boolean, _
                                               ByRef VwpEd As Double, ByRef MwpEd As Double, ByRef MwpEdCheck As Double)

        '------------------------------ Portées pour prise en compte de la dalle -------------------------------------------------

        Dim Ep0 As Double = MyBeam.Dalle.Epaisseur
        Dim Sr0 As Double, I0 As Double
        Dim deltaNcs0 As Double

        '-------------------- Largeurs participantes -------------------------------------------------------------------------------

        Dim LargeurPartL As Double = LargeurParticipanteMixte(MyBeam.xSec(MyBeam.SecOuv(iOuv)), MyBeam.PorteeH, MyBeam)
        Dim LargeurPartR As Double = LargeurParticipanteMixte(MyBeam.xSec(MyBeam.SecOuv(iOuv + 1)), MyBeam.PorteeH, MyBeam)
        Dim FLBot As Double, FRBot As Double
        Dim FrTopAcier As Double

        ' Both calls overwrite FrTopAcier, so only the bottom values are kept. Their average Sr0
        ' serves as the slab depth term used in the lever arms.
        Call ResistanceDalleSectionOuvG(MyBeam, iOuv, LargeurPartL, FrTopAcier, FLBot)
        Call ResistanceDalleSectionOuvG(MyBeam, iOuv + 1, LargeurPartR, FrTopAcier, FRBot)

        Sr0 = (FLBot + FRBot) / 2

        ' Connector resistance available between the two opening positions. It reduces the post
        ' shear in zs2 and the moments in ME1 and me2.
        deltaNcs0 = ResistanceConnexionEntreXPos(MyBeam.Ouvertures(iOuv).xPos, MyBeam.Ouvertures(iOuv + 1).xPos, MyBeam.Gamma.GammaV, MyBeam.Gamma.GammaV2, MyBeam.PorteeH, MyBeam.Dalle)


        Dim fckBeton As Double = MyBeam.Dalle.Beton.ResistanceCompression

        ' The factor is capped at 2. For example, a resistant thickness of 0.1 gives 1+√2 ≈ 2.41,
        ' so 2 is used, and with fck 30 this gives L0 ≈ 0.035·2.83·5.48 ≈ 0.542.
        Dim etaLD As Double = Min(2, 1 + Sqrt(0.2 / MyBeam.Dalle.EpaisseurResistante()))
        Dim L0 As Double = 0.035 * etaLD ^ 1.5 * fckBeton ^ 0.5
        ' The width used for Ncf is the flange width plus twice the slab thickness.
        Dim tC0 As Double = MyBeam.SectionSup.Bf + 2 * MyBeam.Dalle.Epaisseur
        Dim Ncf As Double = L0 * 1000000.0# * tC0 * MyBeam.Dalle.EpaisseurResistante()

        Dim WmTe As Double, SmTe As Double, ZmTe As Double

        Dim SmTeBot As Double, ZmTeBot As Double

        Dim lRaidTape As Boolean = (MyBeam.Ouvertures(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided)

        ' Double-sided stiffening selects the stiffened tee properties, and both chords use the
        ' stiffener of opening iOuv. The second call overwrites WmTe and I0, so only SmTeBot and
        ' ZmTeBot differ from the top values.
        If (lRaidTape) Then
            Call ProprietesElastiqueTeRaidiLWO(MyBeam.SectionSup, HmTop, MyBeam.SectionSup.Bf, lRaidTape, True, MyBeam.Ouvertures(iOuv).Raidisseur, False, 0.0#, SmTe, WmTe, I0, ZmTe)
            Call ProprietesElastiqueTeRaidiLWO(MyBeam.SectionSup, HmBot, MyBeam.SectionSup.Bf, lRaidTape, True, MyBeam.Ouvertures(iOuv).Raidisseur, False, 0.0#, SmTeBot, WmTe, I0, ZmTeBot)
        Else
            Call ProprietesSectionTeLWO(MyBeam.SectionSup, HmTop, MyBeam.SectionSup.Bf, SmTe, ZmTe)
            Call ProprietesSectionTeLWO(MyBeam.SectionSup, HmBot, MyBeam.SectionSup.Bf, SmTeBot, ZmTeBot)
        End If


        ' The larger shear magnitude at either opening governs the post.
        Dim VEd As Double = Max(Abs(VEdL), Abs(VEdR))
        ' Zs1 divides the shear moment over the spacing by the full lever arm from the bottom
        ' chord centroid up into the slab. zs2 first removes the connector force's moment and then
        ' uses the steel-only arm between the two tee centroids.
        Dim Zs1 As Double = VEd * Spacing / (MyBeam.SectionSup.Ht - ZmTeBot + Ep0 - 0.5 * Sr0)
        Dim zs2 As Double = (VEd * Spacing - deltaNcs0 * (ZmTe + Ep0 - 0.5 * Sr0)) / (MyBeam.SectionSup.Ht - ZmTeBot - ZmTe)

        VwpEd = Max(Abs(Zs1), Abs(zs2))
        Dim zDalle As Double = Ep0 - Sr0 / 2.0#

        ' Plastic shear resistance of both chords, equal to the area times fy·1e6 divided by
        ' GammaM0 and by √3.
        Dim Vrd As Double = (AireVBot + AireVTop) * FyAcier * 1000000.0# / MyBeam.Gamma.GammaM0 / Sqrt(3.0#)


        ' The shear is split by kVTop and by 1-kVTop, and each part is scaled by Vrd/(Vrd+Ncf), so
        ' part of it goes to the slab term Ncf.
        Dim Vrd1 As Double = VEd * kVTop * Vrd / (Vrd + Ncf)
        Dim Vrd2 As Double = VEd * (1 - kVTop) * Vrd / (Vrd + Ncf)

        ' Each moment uses the shear left after removing twice one chord's share, adds the
        ' eccentricity effect of VwpEd, and subtracts half the connector force times its lever
        ' arm. The larger magnitude governs.
        Dim ME1 As Double = (VEd - 2 * Vrd2) * Spacing / 2.0# + VwpEd * e0 - 0.5 * deltaNcs0 * (zDalle + ZmTe)
        Dim me2 As Double = (VEd - 2 * Vrd1) * Spacing / 2.0# + VwpEd * e0 - 0.5 * deltaNcs0 * (zDalle + ZmTe)
        MwpEd = Max(Abs(ME1), Abs(me2))
        MwpEdCheck = MwpEd

        ' For rectangular openings under the frame-type treatment, the check moment adds VwpEd
        ' times half the opening height, while MwpEd keeps the value without it.
        If lRectangularM Then MwpEdCheck += 0.5 * VwpEd * MyBeam.Ouvertures(iOuv).Hauteur

        AddLigneNDC(DTAB01 & BlocELU("LWOWDELTANCS") & "\T40\SD\sN\-cs,Ed\=\T48=\T51" & GetStringInUnit(deltaNcs0, Enu_TypeVariable.Force, 4, 3, True))
        AddLigneNDC(DTAB01 & BlocELU("LWOWCHORDWP") & "\T40V\-wp,Ed\=\T48=\T51" & GetStringInUnit(VwpEd, Enu_TypeVariable.Force, 4, 3, True) & "\T65M\-wp,Ed\=\T73=\T76" & GetStringInUnit(MwpEd, Enu_TypeVariable.Moment, 4, 3, True))

    End Sub

#End Region

End Module
