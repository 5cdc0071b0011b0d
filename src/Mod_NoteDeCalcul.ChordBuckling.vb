Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports LorlaZo.Mod_Outils
Imports LorlaZo.Mod_Declarations
Partial Module Mod_NoteDeCalcul
	
    'ELEMENT DE NOTES DE CALCUL & MISE EN FORME
    '***********************************************************************************************************************************************************
    'gestion des blocs automatiques ELU et ELS:
    '***********************************************************************************************************************************************************
    '*******************************************************************************************************************************
#Region "POINTS SINGULIERS"
    'EXIGENCES ETATS LIMITES ULTIMES
    '#################################################################################################################################################
#Region "VERIFICATION POINTS SINGULIERS A L'ELU"
    
#Region "METHODE COMBINEE ET DETAILLEE A L'ELU"
    
#Region "OSSATURE:Pièce en Te ajourée à l'ELU verif. membrures en flexion composée désaxée (Traction+Flexion)"
    
#Region "DETAIL"
    
    ''' <summary>
    ''' Writes the ultimate-limit-state detail for one chord of opening iOuv. It classifies the top
    ''' tee, computes the lever-arm moment resistance and the reduced shear resistance, and turns
    ''' them into the ratios Kappa and Eta. These ratios decide between the simplified slenderness
    ''' check and the full buckling check, which
    ''' EditionDetailOuvertureGammaNBucklingChordLWOComplete performs. Every value is written out
    ''' through AddLigneNDC as it is found.
    ''' </summary>
    Private Sub EditionDetailOuvertureGammaNBucklingChordLWO(ByVal MyBeam As Cls_Beam, ByVal lMixte As Boolean, ByVal CoefComb() As Generic.List(Of Double), ByVal iCasDeb As Integer, ByVal iCasFin As Integer, ByVal iOuv As Integer, ByVal iComb As Integer, ByVal symbolU As String, ByVal lExpert As Boolean)
        Dim NmodEda As Double
        Dim AEff As Double, AireSup As Double, AireInf As Double, Eta As Double, Epsilon As Double
        Dim ClMTopEff As Integer, ClassAmplitude As Integer
        Dim f0Eff() As Double, ALimitSlended() As Double
        Dim KMajMin As Double, Kappa As Double, NcoefBkt As Double, NedMEd As Double
        Dim MsdEdAxial As Double, MsdEdMby As Double, MsdEdMz As Double, NsdEdInf As Double, NsdEdMax As Double
        Dim dePos As Double, PosEffAfond As Double, lSimplifie As Boolean
        Dim MbRdNoWarpingInf As Double
        Dim Ealpha As Double, AreaVerifShearParCisTeF As Double
        Dim HfMax As Double, HfMoins As Double
        ' The beam's steel grade key builds a Cls_Acier, which is only used to look up the
        ' stiffener yield strength.
        Dim CleLWO As String = MyBeam.RingNuance
        Dim MyAcier As New Cls_Acier(CleLWO)
        Dim FTmaxAxialTop As Double, FTmoinsAxialTop As Double, NplRdAXmaxTop As Double, NplRdAXminTop As Double
        Dim CritereTendanceTraction As Boolean

        CritereTendanceTraction = False

        ' Index 0 holds the slenderness limit that depends on the moment ratio, and index 1 holds
        ' the fixed limit.
        ReDim f0Eff(1)
        ReDim ALimitSlended(1)

        Dim iRow As Integer = 3

        ''-------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        ' Stockage de la référence du titre pour création du bookmark de renvoi de l'ELU
        ''-------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        AddTitre(iRow, BlocELU("DETOPENLWO") & " " & iOuv + 1 & " - " & BlocELU("DETGAMMANBCLWO"), 4)
        ''---------------------------------------------------------------------------------------------------------------------------


        With MyBeam


            ' GammaM0 divides every cross-section resistance in this routine.
            Dim Gamma0 As Double = .Gamma.GammaM0

            ' The top section's yield strength serves for both chords, since the bottom tee is
            ' also taken from SectionSup.
            Dim fySup As Double = .SectionSup.LimiteFy(MyBeam.lNewBase)
            ' The stiffener's yield strength is read under EN 1993-1-1 for its own thickness tSl,
            ' so a thicker stiffener plate can give a lower fy than the web.
            Dim fyRaid As Double = MyAcier.LimiteFy(Cls_Acier.Enu_NormeAcier.EN1993_1_1, .Ouvertures(iOuv).Raidisseur.tSl)
            ' Half the opening height times the web thickness gives an area, which the full check
            ' receives as AreaRMax.
            Dim HtSUP As Double = 0.5 * .Ouvertures(iOuv).Hauteur * .SectionSup.Tw


            '>Edition des caractéristiques ouv: 
            Call EditeDetailOuvertureLWO(MyBeam, iOuv, True, False) 'False pas d'edition du Titre
            '- CALCUL DES SOLLICITATIONS ET EFFORTS
            Call EditionDetailleeOuvertureSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iOuv, iComb, symbolU, MsdEdAxial, NedMEd, NsdEdInf, MsdEdMz, MsdEdMby)


            ' Chord depths come from the opening centre and half its height. For example, with
            ' HauteurOri 0.6, yPos 0.3 and Hauteur 0.3, both the top and bottom chords are 0.15
            ' deep.
            HfMax = .HauteurOri - .Ouvertures(iOuv).yPos - .Ouvertures(iOuv).Hauteur / 2 'hauteur de la membrure haute
            HfMoins = .Ouvertures(iOuv).yPos - .Ouvertures(iOuv).Hauteur / 2 'hauteur de la membrure basse

            AddLigneNDC(DTAB01 & BlocELU("LWOHCHORD") & DTAB02 & "h\-m,top\=" & DTABE1 & GetStringInUnit(HfMax, Enu_TypeVariable.DimensionNDC, 4, 3, True) & DTAB03 & "h\-m,bot\=" & DTABE2 & GetStringInUnit(HfMoins, Enu_TypeVariable.DimensionNDC, 4, 3, True))

            Dim ClassTeW As Integer 'classe de l'ame
            Dim ClassTeF As Integer 'classe de la semelle

            Dim BclassEffTop As Double 'éventuellement efficace pour le calcul des caractéristiques brutes de la section
            Dim HtClass As Double


            ' The top tee is classified under axial load over its full depth, and the flange and
            ' web classes are returned separately.
            Call ClassificationTeNAxialLWO(MyBeam.SectionSup, HfMax, fySup, ClassTeF, ClassTeW)


            AddLigneNDC(DTAB01 & BlocELU("LWOTEECLASS") & DTAB02 & BlocELU("LWOTEEW") & DTABE1 & ClassTeW & DTAB03 & BlocELU("LWOTEEF") & DTABE2 & ClassTeF)

            Dim lClassEffFTop As Boolean = False

            'Largeur efficace de la semelle haute
            If ClassTeF = 4 Then 'semelle classe 4
                ' Only a class 4 flange is reduced to an effective width; any other class keeps
                ' the full Bf.
                BclassEffTop = LargeurEfficaceSemelleComprimee(MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc, fySup)
                lClassEffFTop = True
            Else
                BclassEffTop = MyBeam.SectionSup.Bf
            End If

            If lClassEffFTop Then
                AddLigneNDC(DTAB01 & BlocELU("LWOBFEFF") & DTAB02 & "b\-f,eff,top\=" & DTABE1 & GetStringInUnit(BclassEffTop, Enu_TypeVariable.DimensionNDC, 4, 3, True))
            End If

            Dim lClassEffWTop As Boolean = False

            ' A class 4 web is cut to the depth allowed for a class 3 outstand, and a class 3 web
            ' to the depth allowed for class 2. Only the class 3 branch raises the flag, so the
            ' effective-depth line is printed in that case alone.
            If ClassTeW = 4 Then
                HtClass = HTeLimiteClass3Outstand(MyBeam.SectionSup, fySup)
            ElseIf ClassTeW = 3 Then
                HtClass = HTeLimiteClass2Outstand(MyBeam.SectionSup, fySup)
                lClassEffWTop = True
            Else
                HtClass = HfMax
            End If

            If lClassEffWTop Then
                AddLigneNDC(DTAB01 & BlocELU("LWOHTOPEFF") & DTAB02 & "h\-m,top\=" & DTABE1 & GetStringInUnit(HtClass, Enu_TypeVariable.DimensionNDC, 4, 3, True))
            End If

            ' The effective top tee gives its area and its centroid position dePos. The bottom tee
            ' keeps its full width and depth and gives PosEffAfond. Both positions are needed by
            ' the next call and by the lever arm.
            Call ProprietesSectionTeLWO(MyBeam.SectionSup, HtClass, BclassEffTop, AireSup, dePos) 'calcul des nouvelles caractéristiques brutes
            Call ProprietesSectionTeLWO(MyBeam.SectionSup, HfMoins, MyBeam.SectionSup.Bf, AireInf, PosEffAfond) 'pas de réduction pour le Te de la membrure inf


            ' Gathers the chord data for the Vierendeel check from the two centroid positions just
            ' found, so it must come after both section-property calls.
            Call ProprietesMembruresAcierPourVierendeel(MyBeam, iOuv, fySup, Eta, ClMTopEff, ClassAmplitude, dePos, PosEffAfond, FTmaxAxialTop, FTmoinsAxialTop, NplRdAXmaxTop, NplRdAXminTop)

            AddLigneNDC(DTAB01 & BlocELU("LWOCHORDSAREA") & DTAB02 & "A\-m,top\=" & DTABE1 & GetStringInUnit(AireSup, Enu_TypeVariable.AireCM2, 4, 3, True) & DTAB03 & "A\-m,bot\=" & DTABE2 & GetStringInUnit(AireInf, Enu_TypeVariable.AireCM2, 4, 3, True))
            ' Subtracting both centroid positions from the section height leaves the lever arm
            ' between the two tee centroids.
            Dim Gmoins As Double = (.SectionSup.Ht - dePos - PosEffAfond) 'distance entre les centres de gravité des Te

            AddLigneNDC(DTAB01 & BlocELU("LWODGTEE") & DTAB02 & "d\-G,tee\=" & DTABE1 & GetStringInUnit(Gmoins, Enu_TypeVariable.DimensionNDC, 4, 3, True))
            ' The smaller chord area governs the couple. For example, with areas 0.003 and 0.004,
            ' a lever arm of 0.5, fy 355 and GammaM0 1.0, the result is 0.003 × 0.5 × 355e6 =
            ' 532500.
            MbRdNoWarpingInf = Math.Min(AireSup, AireInf) * Gmoins * fySup * 1000000 / Gamma0
            AddLigneNDC(DTAB01 & BlocELU("LWOMRDO") & DTAB02 & "M\-Rd,o\=" & DTABE1 & GetStringInUnit(MbRdNoWarpingInf, Enu_TypeVariable.Moment, 4, 3, True))
            ' The global moment at the opening is divided by that couple resistance, giving the
            ' moment usage ratio.
            KMajMin = MsdEdAxial / MbRdNoWarpingInf

            AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 & "\SG\s\-M,o\=" & DTABE1 & GetStringInUnit(KMajMin, Enu_TypeVariable.SansDimension, 4, 3, True))

            '-------------------------------------------------
            'Effort tranchant résistant au droit de l'ouverture
            '--------------
            Ealpha = .SectionSup.AireCisaillementProfile
            Dim AlphaOuv As Double = .SectionSup.Tw * .Ouvertures(iOuv).Hauteur
            ' The shear area of the solid profile minus the web depth removed by the opening is
            ' what remains to carry shear.
            AreaVerifShearParCisTeF = Ealpha - AlphaOuv
            Dim VRdFbot As Double = AreaVerifShearParCisTeF * fySup * 1000000 / Gamma0 / Math.Sqrt(3)
            AddLigneNDC(DTAB01 & BlocELU("LWOVRDO") & DTAB02 & "A\-v,o\=" & DTABE1 & GetStringInUnit(AreaVerifShearParCisTeF, Enu_TypeVariable.AireCM2, 4, 3, True) & DTAB03 & "V\-Rd,o\=" & DTABE2 & GetStringInUnit(VRdFbot, Enu_TypeVariable.Force, 4, 3, True))
            ' Eta is the larger magnitude of the two forces returned by the solicitation call,
            ' divided by the reduced shear resistance.
            Eta = Math.Max(Math.Abs(NedMEd), Math.Abs(NsdEdInf)) / VRdFbot
            AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 & "\SG\s\-V,o\=" & DTABE1 & GetStringInUnit(Eta, Enu_TypeVariable.SansDimension, 4, 3, True))

            ' Kappa takes the moment ratio when the shear ratio is at most 0.5, and otherwise the
            ' moment ratio against the shear-reduced resistance (1 - (2 Eta - 1)^2).
            If Eta <= 0.5 Then Kappa = KMajMin Else Kappa = KMajMin / (1 - (2 * Eta - 1) ^ 2)

            AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 & "\SG\s\-MV,o\=" & DTABE1 & GetStringInUnit(Kappa, Enu_TypeVariable.SansDimension, 4, 3, True))


            AEff = .Ouvertures(iOuv).LargeurEffective
            AddLigneNDC(DTAB01 & BlocELU("LWOAEFF") & DTAB02 & "a\-eff\=" & DTABE1 & GetStringInUnit(AEff, Enu_TypeVariable.DimensionNDC, 4, 3, True))
            ' For example, fy 355 gives an Epsilon of sqrt(235/355) ≈ 0.814.
            Epsilon = Math.Sqrt(235 / fySup)

            'Elancements limites de la membrure selon le raidissage de l'ouverture
            If .Ouvertures(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.NonRaidie Then
                ' Unstiffened openings use the limits 10 and 12, and stiffened openings use 13 and
                ' 16. Each first limit is scaled by Epsilon and divided by the square root of
                ' Kappa. For example, with HtClass 0.1, Epsilon 0.814 and Kappa 0.64, this gives
                ' 10 × 0.1 × 0.814 / 0.8 ≈ 1.017, and the second limit is 1.2.
                ALimitSlended(0) = 10
                ALimitSlended(1) = 12
                f0Eff(0) = 10 * HtClass * Epsilon / Math.Sqrt(Kappa)
                f0Eff(1) = 12 * HtClass
            Else
                ALimitSlended(0) = 13
                ALimitSlended(1) = 16
                f0Eff(0) = 13 * HtClass * Epsilon / Math.Sqrt(Kappa)
                f0Eff(1) = 16 * HtClass
            End If

            ' The simplified route needs the effective opening length within both limits and the
            ' shear ratio at most 0.15. With the numbers above, AEff must not exceed 1.017.
            lSimplifie = AEff <= Math.Min(f0Eff(0), f0Eff(1)) And Eta <= 0.15

            ' The software option forces the full buckling check even when the simplified
            ' conditions hold.
            If lSimplifie And Not OptionsLogiciel.lLWOfullcheckChordBuckling Then
                AddLigneNDC(DTAB01 & BlocELU("LWOSIMPLIFIED2C"))

                AddLigneNDC(DTAB01 & RemplaceDollar(BlocELU("LWOCONDITIONDX"), "1") & DTAB02 & "a\-eff\=\T48<=\T51" & GetStringInUnit(ALimitSlended(0), Enu_TypeVariable.SansDimension, 0, 0, False) & " . h\-m,sup\= . \Se\s / (\SG\s\-MVo\=)^0.5 = " & GetStringInUnit(f0Eff(0), Enu_TypeVariable.DimensionNDC, 3, 3, True))

                AddLigneNDC(DTAB01 & RemplaceDollar(BlocELU("LWOCONDITIONDX"), "2") & DTAB02 & "a\-eff\=\T48<=\T51" & GetStringInUnit(ALimitSlended(1), Enu_TypeVariable.SansDimension, 0, 0, False) & " . h\-m,sup\= = " & GetStringInUnit(f0Eff(1), Enu_TypeVariable.DimensionNDC, 3, 3, True))

                AddLigneNDC(DTAB01 & RemplaceDollar(BlocELU("LWOCONDITIONDX"), "3") & DTAB02 & "\SG\s\-Vo\=\T48<=\T51" & GetStringInUnit(0.15, Enu_TypeVariable.SansDimension, 4, 2, False))

                AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & DTAB02 & "\SG\s\-b,ch\=" & DTABE1 & GetStringInUnit(NcoefBkt, Enu_TypeVariable.SansDimension, 4, 3, True))


            Else 'Calcul détaillé
                ' In the detailed route, each of the three conditions is still printed, followed
                ' by a checked or not-checked marker.
                If AEff > f0Eff(0) Then
                    AddLigneNDC(DTAB01 & RemplaceDollar(BlocELU("LWOCONDITIONDX"), "1") & DTAB02 & "a\-eff\=\T48<=\T51" & GetStringInUnit(ALimitSlended(0), Enu_TypeVariable.SansDimension, 0, 0, False) & " . h\-m,sup\= . \Se\s / (\SG\s\-MVo\=)^0.5 = " & GetStringInUnit(f0Eff(0), Enu_TypeVariable.DimensionNDC, 3, 3, True) & "\T78" & BlocELU("CNOTCHECKED"))
                Else
                    AddLigneNDC(DTAB01 & RemplaceDollar(BlocELU("LWOCONDITIONDX"), "1") & DTAB02 & "a\-eff\=\T48<=\T51" & GetStringInUnit(ALimitSlended(0), Enu_TypeVariable.SansDimension, 0, 0, False) & " . h\-m,sup\= . \Se\s / (\SG\s\-MVo\=)^0.5 = " & GetStringInUnit(f0Eff(0), Enu_TypeVariable.DimensionNDC, 3, 3, True) & "\T78" & BlocELU("CCHECKED"))
                End If

                If AEff > f0Eff(1) Then
                    AddLigneNDC(DTAB01 & RemplaceDollar(BlocELU("LWOCONDITIONDX"), "2") & DTAB02 & "a\-eff\=\T48<=\T51" & GetStringInUnit(ALimitSlended(1), Enu_TypeVariable.SansDimension, 0, 0, False) & " . h\-m,sup\= = " & GetStringInUnit(f0Eff(1), Enu_TypeVariable.DimensionNDC, 3, 3, True) & "\T78" & BlocELU("CNOTCHECKED"))
                Else
                    AddLigneNDC(DTAB01 & RemplaceDollar(BlocELU("LWOCONDITIONDX"), "2") & DTAB02 & "a\-eff\=\T48<=\T51" & GetStringInUnit(ALimitSlended(1), Enu_TypeVariable.SansDimension, 0, 0, False) & " . h\-m,sup\= = " & GetStringInUnit(f0Eff(1), Enu_TypeVariable.DimensionNDC, 3, 3, True) & "\T78" & BlocELU("CCHECKED"))
                End If

                If Eta <= 0.15 Then
                    AddLigneNDC(DTAB01 & RemplaceDollar(BlocELU("LWOCONDITIONDX"), "3") & DTAB02 & "\SG\s\-Vo\=\T48<=\T51" & GetStringInUnit(0.15, Enu_TypeVariable.SansDimension, 4, 2, False) & "\T78" & BlocELU("CCHECKED"))
                Else
                    AddLigneNDC(DTAB01 & RemplaceDollar(BlocELU("LWOCONDITIONDX"), "3") & DTAB02 & "\SG\s\-Vo\=\T48<=\T51" & GetStringInUnit(0.15, Enu_TypeVariable.SansDimension, 4, 2, False) & "\T78" & BlocELU("CNOTCHECKED"))
                End If


                AddLigneNDC(DTAB01 & BlocELU("LWOFULLCHECK"))

                NsdEdMax = Math.Max(Math.Abs(NsdEdInf), Math.Abs(NedMEd))
                ' The global moment split over the lever arm gives the axial force that the couple
                ' puts into each chord. For example, a moment of 300 over a lever arm of 0.5 gives
                ' 600.
                NmodEda = MsdEdAxial / Gmoins

                ' The half-height web area goes in as AreaRMax, the couple force as NmEd, and
                ' NsdEdInf as the opening force VOuvEd.
                Call EditionDetailOuvertureGammaNBucklingChordLWOComplete(MyBeam, iOuv, AEff, HfMax, HfMoins, HtSUP, NmodEda, NsdEdInf, fySup, fyRaid)

            End If


        End With


    End Sub
    
    ''' <summary>
    ''' Runs the full in-plane and out-of-plane buckling check of the top chord, treated as a tee
    ''' strut over the effective opening length. First come the plastic axial resistance and the
    ''' second moments of area. Then come the critical forces and moments, which combine into the
    ''' critical factors. The first-order moment is amplified for second-order effects, and the
    ''' result is combined with the resistances into the two criteria.
    ''' </summary>
    Private Sub EditionDetailOuvertureGammaNBucklingChordLWOComplete(ByVal MyBeam As Cls_Beam, ByVal iOuv As Integer, ByVal AEff As Double, ByVal Hm As Double, ByVal HmBot As Double, ByVal AreaRMax As Double, ByVal NmEd As Double, ByVal VOuvEd As Double, ByVal FyAcier As Double, ByVal FyRaid As Double)

        With MyBeam


            ' This 0.9 start value is replaced by the software option before it is used.
            Dim UniformMomentFactor As Double = 0.9

            Dim gamma1 As Double = MyBeam.Gamma.GammaM1
            Dim Gamma0 As Double = MyBeam.Gamma.GammaM0

            Dim bf As Double = .SectionSup.Bf
            Dim Tf As Double = .SectionSup.Tf

            Dim tW As Double = .SectionSup.Tw
            Dim rc As Double = .SectionSup.Rc

            'Aires de cisaillement des membrures
            Dim alphaSup As Double = AireCisaillementTe(MyBeam.SectionSup, Hm)
            Dim alphaInf As Double = AireCisaillementTe(MyBeam.SectionSup, HmBot)


            Dim EpsilonAme As Double = Math.Sqrt(235 / FyAcier) 'facteur d'élancement pour ame simplifiée

            UniformMomentFactor = OptionsLogiciel.UniformMomentFactor


            ' Only double-sided longitudinal stiffening takes the stiffened path. Any other
            ' stiffening falls to the unstiffened formulas.
            Dim lRaidisseur As Boolean = .Ouvertures(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
            Dim AreaMaxLocale As Double
            Dim bSlStrucRaid As Double
            Dim tSlStrucRaid As Double
            Dim AreaCalc As Double
            Dim ResistanceAxialPl As Double

            '1-Résistance axiale plastique de la membrure
            If lRaidisseur Then
                'a-Raidisseur longitudinal double
                bSlStrucRaid = .Ouvertures(iOuv).Raidisseur.bSl
                tSlStrucRaid = .Ouvertures(iOuv).Raidisseur.tSl
                Call ResistanceAxialPlastiqueTeRaidiLWO(MyBeam.SectionSup, Hm, bf, lRaidisseur, True, .Ouvertures(iOuv).Raidisseur, True, AreaRMax, FyAcier, FyRaid, 0, ResistanceAxialPl, AreaMaxLocale)
            Else
                bSlStrucRaid = 0
                tSlStrucRaid = 0
                ' The tee depth counted for axial resistance is capped at flange plus root plus 14
                ' Epsilon times the web thickness. For example, with Tf 0.015, rc 0.02, Epsilon
                ' 0.814 and tw 0.01, this gives 0.149, which is below a chord depth of 0.15.
                AreaCalc = Math.Min(Hm, Tf + rc + 14 * EpsilonAme * tW)
                Call ResistanceAxialPlastiqueTeLWO(MyBeam.SectionSup, AreaCalc, bf, FyAcier, 0, ResistanceAxialPl, AreaMaxLocale)

            End If


            Dim InertieFlexionYY As Double = InertieTeRaidiFlexionZ(Hm, bf, Tf, tW, rc, bSlStrucRaid, tSlStrucRaid)
            Dim InertieTorsion As Double = InertieTeRaidiZTorsion(Hm, bf, Tf, tW, rc, bSlStrucRaid, tSlStrucRaid)
            Dim InertieFlexionZZ As Double = InertieTeRaidiYFlexion(MyBeam.SectionSup, Hm, lRaidisseur, True, bSlStrucRaid, tSlStrucRaid)
            Dim InertieGauchissementYY As Double
            If lRaidisseur Then
                ' Warping stiffness is computed only for a stiffened tee; the plain tee gets zero.
                InertieGauchissementYY = InertieGauchissementTeRaidi(InertieFlexionYY, Hm, bf, Tf, tSlStrucRaid)
            Else
                InertieGauchissementYY = 0
            End If

            AddLigneNDC(DTAB01 & BlocELU("LWOICHORD") & DTAB02 & "I\-m,y\=" & DTABE1 & GetStringInUnit(InertieFlexionZZ, Enu_TypeVariable.InertieCM4, 4, 3, True) & DTAB03 & "I\-m,z\=" & DTABE2 & GetStringInUnit(InertieFlexionYY, Enu_TypeVariable.InertieCM4, 4, 3, True))
            AddLigneNDC(DTAB01 & BlocELU("LWOIWARP") & DTAB02 & "I\-m,w\=" & DTABE1 & GetStringInUnit(InertieGauchissementYY, Enu_TypeVariable.InertieWCM6, 4, 3, True) & DTAB03 & "I\-m,t\=" & DTABE2 & GetStringInUnit(InertieTorsion, Enu_TypeVariable.InertieCM4, 4, 3, True))

            '2-Effort normal critique de flambement
            Dim LimitSlenderF As Double = EffortCritiqueFlambement(AEff / 2, InertieFlexionZZ)
            Dim LimitSlenderB As Double = EffortCritiqueFlambement(AEff / 2, InertieFlexionYY)

            '3-Moment critique de déversement
            Dim MCrdLTR As Double = MomentCritiqueLT(AEff, InertieFlexionZZ, InertieTorsion, InertieGauchissementYY)
            Dim MCrdLTF As Double = MomentCritiqueLT(AEff, InertieFlexionYY, InertieTorsion, InertieGauchissementYY)

            AddLigneNDC(DTAB01 & BlocELU("LWONMCR") & DTAB02 & "N\-m,cr,ip\=" & DTABE1 & GetStringInUnit(LimitSlenderF, Enu_TypeVariable.Force, 4, 3, True) & DTAB03 & "N\-m,cr,op\=" & DTABE2 & GetStringInUnit(LimitSlenderB, Enu_TypeVariable.Force, 4, 3, True))
            AddLigneNDC(DTAB01 & BlocELU("LWOMMCR") & DTAB02 & "M\-m,cr,ip\=" & DTABE1 & GetStringInUnit(MCrdLTR, Enu_TypeVariable.Moment, 4, 3, True) & DTAB03 & "M\-m,cr,op\=" & DTABE2 & GetStringInUnit(MCrdLTF, Enu_TypeVariable.Moment, 4, 3, True))

            '4-Efforts dans la membrure
            Dim Vtranchant As Double = Math.Abs(VOuvEd * alphaSup / (alphaSup + alphaInf))
            Dim AlphaEdx As Double = Vtranchant * AEff / 2
            AddLigneNDC(DTAB01 & BlocELU("LWOMFORCES") & DTAB02 & "N\-m,Ed\=" & DTABE1 & GetStringInUnit(NmEd, Enu_TypeVariable.Force, 4, 3, True) & DTAB03 & "V\-m,Ed\=" & DTABE2 & GetStringInUnit(Vtranchant, Enu_TypeVariable.Force, 4, 3, True))
            AddLigneNDC(DTAB02 & "M\-m,Ed\=" & DTABE1 & GetStringInUnit(AlphaEdx, Enu_TypeVariable.Moment, 4, 3, True))

            'Coefficients critiques dans le plan et hors plan
            Dim AlphaCrIp As Double = 1 / (NmEd / LimitSlenderF + AlphaEdx / MCrdLTR)
            Dim AlphaCrOp As Double = 1 / (NmEd / LimitSlenderB + AlphaEdx / MCrdLTF)
            AddLigneNDC(DTAB01 & BlocELU("LWOALPHACR") & DTAB02 & "\Sa\s\-cr,ip\=" & DTABE1 & GetStringInUnit(AlphaCrIp, Enu_TypeVariable.SansDimension, 4, 3, True) & DTAB03 & "\Sa\s\-cr,op\=" & DTABE2 & GetStringInUnit(AlphaCrOp, Enu_TypeVariable.SansDimension, 4, 3, True))


            ' Prise en compte de la déformation hors plan de l'ouverture
            Dim wMax As Double

            ' Out-of-plane deflection is either computed from the shear and the second moments of
            ' area of both chords, taken as zero, or set as AEff divided by an option value.
            Select Case OptionsLogiciel.ShearOpenDeflectionMethod

                Case Enu_ShearOpenDeflectionMethod.Actual

                    Dim InertieFlexionZZBot As Double = InertieTeRaidiYFlexion(MyBeam.SectionSup, HmBot, lRaidisseur, True, bSlStrucRaid, tSlStrucRaid)

                    wMax = Math.Abs(VOuvEd) * AEff ^ 3 / (2.52 * 100 ^ 6 * (InertieFlexionZZ + InertieFlexionZZBot))

                Case Enu_ShearOpenDeflectionMethod.NotConsidered

                    wMax = 0

                Case Enu_ShearOpenDeflectionMethod.Simplified

                    wMax = AEff / OptionsLogiciel.ShearOpenDefSimple

            End Select

            ' The ratio AEff / wMax is printed only when wMax is above 1e-6, which keeps it from
            ' dividing by a zero or tiny deflection.
            If wMax > 0.000001 Then

                AddLigneNDC(DTAB01 & BlocELU("LWODELTAOP") & DTAB02 & "\Sd\s\-2op\=" & DTABE1 & GetStringInUnit(wMax, Enu_TypeVariable.Millimetres, 4, 3, True) & DTAB03 & "\Sd\s\-2op\=" & DTABE2 & "a\-eff\= / " & GetStringInUnit(AEff / wMax, Enu_TypeVariable.SansDimension, 4, 3, True))

            Else

                AddLigneNDC(DTAB01 & BlocELU("LWODELTAOP") & DTAB02 & "\Sd\s\-2op\=" & DTABE1 & GetStringInUnit(wMax, Enu_TypeVariable.Millimetres, 4, 3, True))

            End If


            ' The amplification is Cm / (1 − 1/αcr,ip). For example, with Cm 0.9 and αcr,ip 2.5,
            ' this gives 0.9 / 0.6 = 1.5. If αcr,ip is at or below 1, the factor becomes infinite
            ' or negative.
            Dim MajorPsi2 As Double = UniformMomentFactor / (1 - (1 / AlphaCrIp))

            '2nd ordre:
            Dim AmpliteMajorCD_Edx As Double = MajorPsi2 * AEff / 2 * (Vtranchant + NmEd / 50)
            ' The second-order moment is the chord moment plus the chord force times the
            ' deflection, all multiplied by the amplification. With the numbers above and no
            ' deflection, this gives 1.5 × 16 = 24.
            AmpliteMajorCD_Edx = MajorPsi2 * (AlphaEdx + NmEd * wMax)

            AddLigneNDC(DTAB01 & BlocELU("LWO2NDOAMPLI") & DTAB02 & "k\-2o\=" & DTABE1 & GetStringInUnit(MajorPsi2, Enu_TypeVariable.SansDimension, 4, 3, True))
            AddLigneNDC(DTAB01 & "Uniform Moment Factor" & DTAB02 & "C\-m\=" & DTABE1 & GetStringInUnit(UniformMomentFactor, Enu_TypeVariable.SansDimension, 4, 3, True))
            AddLigneNDC(DTAB01 & BlocELU("LWOMAMPLI") & DTAB03 & "M\-m,Ed,m\=" & DTABE2 & GetStringInUnit(AmpliteMajorCD_Edx, Enu_TypeVariable.Moment, 4, 3, True))

            Dim ClassevoileTe As Integer
            Dim ClassemoyBoot As Integer
            Dim ClassevoilemoyF As Integer
            ' Bending classification of the top tee over its chord depth. The third class output
            ' chooses the plastic or effective resistance below.
            Call ClassificationTeMBendingLWO(MyBeam.SectionSup, Hm, FyAcier, ClassevoileTe, ClassemoyBoot, ClassevoilemoyF)

            'Réduction de la limite élastique due à l'effort tranchant
            Dim AireCisaillementProfil As Double = MyBeam.SectionSup.AireCisaillementProfile
            ' This is the same reduced shear resistance used in the first routine: the profile
            ' shear area minus the web removed by the opening, times fy / (√3 · GammaM0).
            Dim VplRDm As Double = (AireCisaillementProfil - MyBeam.Ouvertures(iOuv).Hauteur * MyBeam.SectionSup.Tw) * FyAcier * 1000000 / Math.Sqrt(3) / Gamma0
            Dim RatioV As Double = VOuvEd / VplRDm
            ' The shear usage gives a reduction coefficient, which is passed into the
            ' moment-resistance routines as a reduction on the yield strength.
            Dim ALimitSlen2 As Double = CoefLimiteElasticiteReduite(RatioV)

            Dim NplRdM As Double
            Dim BtcrTendance As Double, NBtcrCte As Double, BtcTendance As Double, AreaLocale As Double, NBcte As Double

            ' Class 1 or 2 uses plastic tee properties. Higher classes use effective properties
            ' when the tee is unstiffened.
            If ClassevoilemoyF <= 2 Then
                If lRaidisseur Then
                    Call ProprietesPlastiquesSectionTeRaidi(Hm, bf, Tf, tW, rc, bSlStrucRaid, tSlStrucRaid, False, 0, FyAcier, FyRaid, ALimitSlen2, 0, 1, AreaMaxLocale, NplRdM)
                Else
                    Call ProprietesPlastiquesSectionTe(Hm, bf, Tf, tW, rc, FyAcier, ALimitSlen2, 0, 1, AreaMaxLocale, NplRdM)
                End If
            Else
                If lRaidisseur Then
                    NplRdM = 1000000
                    MsgBox("EditionDetailOuvertureGammaNBucklingChordLWOComplete à compléter")
                Else
                    Call ProprietesEfficacesTeNonRaidi(MyBeam.SectionSup, Hm, FyAcier, 1, BtcrTendance, NBtcrCte, BtcTendance, NplRdM, AreaLocale, NBcte)
                End If
            End If
            AddLigneNDC(DTAB01 & BlocELU("LWOMRESISTANCES") & DTAB02 & "N\-m,Rk\=" & DTABE1 & GetStringInUnit(ResistanceAxialPl, Enu_TypeVariable.Force, 4, 3, True) & DTAB03 & "M\-m,Rk\=" & DTABE2 & GetStringInUnit(NplRdM, Enu_TypeVariable.Moment, 4, 3, True) & " (Cl" & ClassevoilemoyF & ")")

            ' αult,k is the inverse of the summed axial and amplified-moment usage against the
            ' characteristic resistances.
            Dim a0 As Double = 1 / (NmEd / ResistanceAxialPl + AmpliteMajorCD_Edx / NplRdM)
            AddLigneNDC(DTAB01 & BlocELU("LWOMALPHAULTK") & DTAB02 & "\Sa\s\-ult,k\=" & DTABE1 & GetStringInUnit(a0, Enu_TypeVariable.SansDimension, 4, 3, True))


            'Elancement hors plan
            Dim LambdaOp2 As Double = Math.Sqrt(a0 / AlphaCrOp)
            AddLigneNDC(DTAB01 & BlocELU("LWOLAMBDAOP") & DTAB02 & "\Sl\s\-op\=" & DTABE1 & GetStringInUnit(LambdaOp2, Enu_TypeVariable.SansDimension, 4, 3, True))


            ' Math.Max always passes 0.76 to the reduction-curve routine.
            Dim Xalpha2 As Double = CourbeReductionInstabilitesEN1993(LambdaOp2, Math.Max(0.49, 0.76))
            AddLigneNDC(DTAB01 & BlocELU("LWOMREDUC") & DTAB02 & "\Sc\s\-op\=" & DTABE1 & GetStringInUnit(Xalpha2, Enu_TypeVariable.SansDimension, 4, 3, True))

            'Critères dans le plan et hors plan
            Dim CritereIP As Double = gamma1 / a0

            ' The out-of-plane criterion applies the same usage as αult,k, scaled by GammaM1 and
            ' divided by the reduction factor. It therefore grows as χop falls.
            Dim CritereOP As Double = gamma1 / Xalpha2 * (NmEd / ResistanceAxialPl + AmpliteMajorCD_Edx / NplRdM)

            Dim TexteIntroCR1, CoefBiSeuilMini1, TexteIntroCR11, CoefBiSeuilMini11, TexteIntroCR2 As String

            ' Each call fills an introductory text and a threshold suffix, which frame its
            ' criterion on the printed line.
            MiseEnFormeSyntheseELU(CritereIP, "", TexteIntroCR1, CoefBiSeuilMini1, TexteIntroCR2)
            MiseEnFormeSyntheseELU(CritereOP, "", TexteIntroCR11, CoefBiSeuilMini11, TexteIntroCR2)
            AddLigneNDC(DTAB01 & BlocELU("LWOCRITERIA") & DTAB02 & TexteIntroCR1 & "\SG\s\-b,ip\=" & DTABE1 & GetStringInUnit(CritereIP, Enu_TypeVariable.SansDimension, 4, 3, True) & CoefBiSeuilMini1 & DTAB03 & TexteIntroCR11 & "\SG\s\-b,op\=" & DTABE2 & GetStringInUnit(CritereOP, Enu_TypeVariable.SansDimension, 4, 3, True) & CoefBiSeuilMini11)

        End With

    End Sub
#End Region


#End Region


#End Region


#End Region

#End Region

End Module
