Imports System.Math

Partial Module Mod_NoteDeCalcul



#Region "Cisaillement Load Carrying Capacity"
    ''' <summary>
    ''' Gross-section bending check. It prints the combined forces, finds the section class for the
    ''' design moment, and takes the plastic modulus for classes 1 and 2 or the elastic modulus for
    ''' class 3. It then prints the design moment divided by the resulting resistance, e.g. MEd 150
    ''' against MRd 200 in the same unit gives 0.750.
    ''' </summary>
    Private Sub EditionDetailBruteLW0_GammaM(ByVal MyBeam As Cls_Beam, ByVal CoefComb As List(Of Double)(), _
                                             ByVal iCasDeb As Integer, ByVal iCasFin As Integer, _
                                             ByVal iSec As Integer, ByVal iComb As Integer, _
                                             ByVal symbolU As String, ByVal lExpert As Boolean)

        Dim IndMpl As Integer
        Dim IndMel As Integer
        Dim IndM As Integer
        Dim MEd As Double
        Dim Fy As Double
        Dim GamM0 As Double
        Dim lTransf As Boolean
        Dim lFinTson As Boolean
        Dim lRefreshTsec As Boolean = False
        Dim MplRd As Double
        Dim MelRd As Double
        Dim MRd As Double
        Dim Tsec As New Cls_Acier(MyBeam.RingNuance)

        ' The heading carries the section abscissa from xSec, which ties each report block to one
        ' position along the beam.
        AddTitre(3, BlocELU("DETGROSSLWO") & " " & GetStringInUnit(MyBeam.xSec(iSec), enu_TypeVariable.LongueurNDC, 4, 3, True) & " - " & BlocELU("DETGAMMAMLWO"), 4)

        ' GammaM0 divides both the bending and the plastic shear resistances. The web buckling
        ' check further down uses GammaM1 instead.
        GamM0 = MyBeam.Gamma.GammaM0
        Fy = MyBeam.SectionSup.LimiteFy(MyBeam.lNewBase)
        lTransf = False
        lFinTson = False
        ' lFinTson is set when the previous section is an opening and lTransf when the next one
        ' is. The bounds tests keep iSec-1 and iSec+1 inside tSec at the first and last sections.
        If iSec > 0 Then
            If MyBeam.tSec(iSec - 1) = Cls_Beam.Enu_TypeSection.Ouverture Then
                lFinTson = True
            End If
        End If
        If iSec < MyBeam.nSec - 1 Then
            If MyBeam.tSec(iSec + 1) = Cls_Beam.Enu_TypeSection.Ouverture Then
                lTransf = True
            End If
        End If

        '---------------------------------------------------------------------------------------------
        ' Moment(force axiale)
        '---------------------------------------------------------------------------------------------
        Dim NEdG As Double
        Dim NEdD As Double
        Dim VEdD As Double
        Dim VEdG As Double
        ' Fills MEd and the left and right shear and axial forces by reference, and prints them as
        ' the first lines of the block. The final False suppresses the axial-force line.
        EditionDetailleeSectionBruteSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iSec, iComb, symbolU, MEd, VEdG, VEdD, NEdG, NEdD, False)

        '---------------------------------------------------------------------------------------------
        ' determination de la classe de la section brute à l'flexion
        '---------------------------------------------------------------------------------------------
        Dim NEd As Double
        Dim Wply As Double
        Dim Wely As Double

        ' Returns two class indices through IndMel and IndMpl.
        Mod_ProprietesSectionsLWO.ClasseSectionBruteProf(MEd, NEd, MyBeam.SectionSup, Fy, GamM0, False, IndMel, IndMpl)
        ' The larger of the two indices governs. For example, IndMel 2 and IndMpl 3 give class 3,
        ' so the elastic modulus is used.
        IndM = System.Math.Max(IndMel, IndMpl)

        AddLigneNDC(DTAB01 & BlocELU("LWOMCLASSGR") & DTABNE1 & GetStringInUnit(IndM, enu_TypeVariable.SansDimension, 1, 0, True))

        Select Case IndM

            Case 1, 2

                Wply = MyBeam.SectionSup.ModulePlastiqueYYProfile
                ' MRd holds whichever resistance the class selected, so the ratio computed after
                ' the Select needs no branch of its own.
                MplRd = Wply * Fy * 1000000 / GamM0
                MRd = MplRd

                AddLigneNDC(DTAB01 & BlocELU("DETLWOGRMPLRD") & _
                            DTAB02 & "W\-pl,y\=" & "\T48=" & DTABNE1 & _
                            GetStringInUnit(Wply, _
                                            enu_TypeVariable.ModuleInertieCM3, 4, 0, True) & _
                            "\T65M\-pl,Rd\=" & "\T73=" & "\T76" & _
                            GetStringInUnit(MRd, _
                                            enu_TypeVariable.Moment, 4, 3, True))


            Case 3

                Wely = MyBeam.SectionSup.ModuleElastiqueYYProfile
                ' The elastic modulus is smaller than the plastic one for the same section, so a
                ' class 3 result gives a lower resistance than class 1 or 2 would.
                MelRd = Wely * Fy * 1000000 / GamM0
                MRd = MelRd

                AddLigneNDC(DTAB01 & BlocELU("DETLWOGRMELRD") & _
                            DTAB02 & "W\-el,y\=" & "\T48=" & DTABNE1 & _
                            GetStringInUnit(Wely, _
                                            enu_TypeVariable.ModuleInertieCM3, 4, 0, True) & _
                            "\T65M\-el,Rd\=" & "\T73=" & "\T76" & _
                            GetStringInUnit(MRd, _
                                            enu_TypeVariable.Moment, 4, 3, True))

            Case 4

        End Select

        ' A value above 1 means the design moment exceeds the selected resistance.
        Dim UMpl As Double = MEd / MRd
        'Edition du "Critère"

        Dim Phrase As String
        Dim CodeCouleur As String
        Dim CodeSymbol As String

        ' Turns the ratio into the symbol and verdict phrase that are appended to the criterion
        ' line. The colour code it also returns is not printed.
        Mod_NoteDeCalcul.MiseEnFormeSyntheseELU(UMpl, "", CodeSymbol, Phrase, CodeCouleur)

        AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & _
                  DTAB02 & CodeSymbol & "\SG\s\-M,g\=" & "\T48=" & DTABNE1 & _
                  GetStringInUnit(UMpl, enu_TypeVariable.SansDimension, 4, 3, True) & _
                  Phrase)

    End Sub
    ''' <summary>
    ''' Plastic shear check. It picks the governing shear from the left and right values according
    ''' to neighbouring openings, computes Vpl,Rd from the profile's shear area, and prints the
    ''' ratio of the two.
    ''' </summary>
    Private Sub EditionDetailBruteLW0_GammaV(ByVal MyBeam As Cls_Beam, ByVal lMixte As Boolean, ByVal CoefComb As List(Of Double)(), _
                                             ByVal iCasDeb As Integer, ByVal iCasFin As Integer, _
                                             ByVal iSec As Integer, ByVal iComb As Integer, _
                                             ByVal symbolU As String, ByVal lExpert As Boolean)

        Dim MEd As Double
        Dim Tsec As New Cls_Acier(MyBeam.RingNuance)

        Dim Fy As Double
        Dim GamM0 As Double

        Dim Racine3 As Double = Sqrt(3.0)

        Dim lTransf As Boolean
        Dim lFinTson As Boolean
        Dim lRefreshTsec As Boolean = False

        Dim AvTy As Double

        AddTitre(3, BlocELU("DETGROSSLWO") & " " & GetStringInUnit(MyBeam.xSec(iSec), enu_TypeVariable.LongueurNDC, 4, 3, True) & " - " & BlocELU("DETGAMMAVLWO"), 4)

        GamM0 = MyBeam.Gamma.GammaM0
        Fy = MyBeam.SectionSup.LimiteFy(MyBeam.lNewBase)
        ' Shear area of the profile. It is printed below as A_v,pl and is the only area this check
        ' uses.
        AvTy = MyBeam.SectionSup.AireCisaillementProfile

        lTransf = False
        lFinTson = False
        If iSec > 0 Then
            If MyBeam.tSec(iSec - 1) = Cls_Beam.Enu_TypeSection.Ouverture Then
                lFinTson = True
            End If
        End If
        If iSec < MyBeam.nSec - 1 Then
            If MyBeam.tSec(iSec + 1) = Cls_Beam.Enu_TypeSection.Ouverture Then
                lTransf = True
            End If
        End If

        '---------------------------------------------------------------------------------------------
        ' Moment(force axiale)
        '---------------------------------------------------------------------------------------------

        Dim VEdg As Double
        Dim VEdd As Double
        Dim NEdg As Double
        Dim NEdd As Double

        Dim VEd As Double
        EditionDetailleeSectionBruteSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iSec, iComb, symbolU, MEd, VEdg, VEdd, NEdg, NEdd, False)
        'determiantion de l'effort tannchant le plus déf aivorable
        If lTransf Then
            ' When the next section is an opening, only the left shear counts; when the previous
            ' one is, only the right shear. Otherwise the larger magnitude is used. If both
            ' neighbours are openings, lTransf is tested first, so the left value wins. Example:
            ' VEd,l -120 and VEd,r 80 with no opening nearby give 120.
            VEd = Abs(VEdg)
        ElseIf lFinTson Then
            VEd = Abs(VEdd)
        Else
            VEd = Max(Abs(VEdg), Abs(VEdd))
        End If

        ' Vpl,Rd equals Av·Fy·1000000/γM0 divided by √3 ≈ 1.732. This makes the shear resistance
        ' about 57.7% of the same area's axial yield resistance.
        Dim VpGRd As Double = AvTy * Fy * 1000000 / GamM0 / Racine3

        AddLigneNDC(DTAB01 & BlocELU("DETLWOGRVPLRD") & _
              DTAB02 & "A\-v,pl\=" & "\T48=" & DTABNE1 & _
              GetStringInUnit(AvTy, enu_TypeVariable.AireCM2, 4, 0, True) & _
              "\T65V\-pl,Rd\=" & "\T73=" & "\T76" & _
              GetStringInUnit(VpGRd, enu_TypeVariable.Force, 4, 3, True))


        ' VEd is an absolute value, so the sign of the shear does not change the ratio. For
        ' example, 120 against Vpl,Rd 400 gives 0.300.
        Dim UVEd As Double = VEd / VpGRd

        Dim Phrase As String
        Dim CodeCouleur As String
        Dim CodeSymbol As String

        MiseEnFormeSyntheseELU(UVEd, "", CodeSymbol, Phrase, CodeCouleur)

        AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & _
                  DTAB02 & CodeSymbol & "\SG\s\-V,g\=" & "\T48=" & DTABNE1 & _
                  GetStringInUnit(UVEd, enu_TypeVariable.SansDimension, 4, 3, True) & _
                  Phrase)


    End Sub
        ''' <summary>
        ''' Combines load cases iCasDeb to iCasFin with the factors in CoefComb(iComb) through
        ''' CombineMNV, then keeps only the values for section iSec. Results are returned by
        ''' reference and also printed, so every report method above and below starts its block with
        ''' the same force lines.
        ''' </summary>
        Private Sub EditionDetailleeSectionBruteSollicitations(ByVal MyBeam As Cls_Beam, ByVal CoefComb As List(Of Double)(), _
                                                           ByVal iCasDeb As Integer, ByVal iCasFin As Integer, _
                                                           ByVal iSec As Integer, ByVal iComb As Integer, ByVal SymbolU As String, _
                                                           ByRef MEd As Double, _
                                                           ByRef VEdG As Double, ByRef VEdD As Double, _
                                                           ByRef NEdG As Double, ByRef NEdD As Double, _
                                                           ByVal lEditeNEd As Boolean)

        Dim lChargtsDefinis() As Boolean

        ' Fills one flag per load case telling whether it carries loads. CombineMNV receives these
        ' flags together with the combination factors.
        MyBeam.ChargementsDefinis(lChargtsDefinis)

        Dim XMtotE() As Double
        Dim NVtotES(,) As Double
        Dim MNtotE(,) As Double

        ' Outputs are arrays over all nSec sections. XMtotE holds one moment per section, while
        ' NVtotES and MNtotE hold two columns per section.
        CombineMNV(CoefComb(iComb), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, iCasDeb, iCasFin, lChargtsDefinis, XMtotE, NVtotES, MNtotE)

        MEd = XMtotE(iSec)
        ' Column 0 is the left value and column 1 the right value. The callers choose between them
        ' according to neighbouring openings.
        VEdG = NVtotES(iSec, 0)
        VEdD = NVtotES(iSec, 1)
        NEdG = MNtotE(iSec, 0)
        NEdD = MNtotE(iSec, 1)

        ' The combination number is shown one-based, so iComb 0 appears as symbolU followed by 1.
        AddLigneNDC(DTAB01 & BlocELU("DETGNCOMBI") & " " & SymbolU & CStr(iComb + 1))
        AddLigneNDC(DTAB01 & BlocELU("DETGNMOMENT") & "\T40M\-Ed\=" & "\T48=" & DTABNE1 & GetStringInUnit(MEd, enu_TypeVariable.Moment, 4, 3, True))
        AddLigneNDC(DTAB01 & BlocELU("DETGNSHEAR") & _
                            "\T40V\-Ed,l\=" & "\T48=" & DTABNE1 & GetStringInUnit(VEdG, enu_TypeVariable.Force, 4, 3, True) & _
                            "\T65V\-Ed,r\=" & "\T73=" & "\T76" & GetStringInUnit(VEdD, enu_TypeVariable.Force, 4, 3, True))
        ' The axial-force line is printed only on request. All four report methods in this module
        ' pass False.
        If lEditeNEd Then
            AddLigneNDC(DTAB01 & BlocELU("DETGNNORMAL") & _
                        "\T40N\-Ed,l\=" & "\T48=" & "\T51" & GetStringInUnit(NEdG, enu_TypeVariable.Force, 4, 3, True) & _
                        "\T65N\-Ed,r\=" & "\T73=" & "\T76" & GetStringInUnit(NEdD, enu_TypeVariable.Force, 4, 3, True))
        End If
    End Sub
    ''' <summary>
    ''' Bending-shear interaction check. It repeats the class-based bending resistance and the
    ''' plastic shear resistance. If shear uses more than half of Vpl,Rd, it gets a reduced moment
    ''' resistance from ResistanceInteractionMV and gives the verdict on the moment against that
    ''' value.
    ''' </summary>
    Private Sub EditionDetailBruteLW0_GammaMV(ByVal MyBeam As Cls_Beam, ByVal lMixte As Boolean, ByVal CoefComb As List(Of Double)(), _
                                              ByVal iCasDeb As Integer, ByVal iCasFin As Integer, _
                                              ByVal iSec As Integer, ByVal iComb As Integer, _
                                              ByVal symbolU As String, ByVal lExpert As Boolean)

        Dim IndMpl As Integer
        Dim IndMel As Integer
        Dim IndM As Integer
        Dim UVEd As Double
        Dim UMpl As Double
        Dim UMexp As Double
        Dim lRefreshTsec As Boolean = False
        Dim Tsec As New Cls_Acier(MyBeam.RingNuance)
        Dim MRd As Double
        Dim MpRd As Double
        Dim McRd As Double
        Dim VpGRd As Double
        Dim Wply As Double
        Dim Wely As Double

        Dim MVEd As Double
        Dim NEd As Double
        Dim NEdG As Double
        Dim NEdD As Double
        Dim VEd As Double
        Dim Fy As Double
        Dim GamM0 As Double

        Dim AvTy As Double
        Dim Racine3 As Double = Sqrt(3.0)


        AddTitre(3, BlocELU("DETGROSSLWO") & " " & GetStringInUnit(MyBeam.xSec(iSec), enu_TypeVariable.LongueurNDC, 4, 3, True) & " - " & BlocELU("DETGAMMAMVLWO"), 4)


        GamM0 = MyBeam.Gamma.GammaM0
        Fy = MyBeam.SectionSup.LimiteFy(MyBeam.lNewBase)

        AvTy = MyBeam.SectionSup.AireCisaillementProfile

        ' lDebutTson plays the role that lTransf has in the other methods: it flags an opening in
        ' the next section.
        Dim lDebutTson As Boolean = False
        Dim lFinTson As Boolean = False

        If iSec > 0 Then
            If MyBeam.tSec(iSec - 1) = Cls_Beam.Enu_TypeSection.Ouverture Then
                lFinTson = True
            End If
        End If
        If iSec < MyBeam.nSec - 1 Then
            If MyBeam.tSec(iSec + 1) = Cls_Beam.Enu_TypeSection.Ouverture Then
                lDebutTson = True
            End If
        End If

        '---------------------------------------------------------------------------------------------
        ' Moment et force tranchante
        '---------------------------------------------------------------------------------------------

        Dim VEdg As Double
        Dim VEdd As Double

        EditionDetailleeSectionBruteSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iSec, iComb, symbolU, MVEd, VEdg, VEdd, NEdG, NEdD, False)

        ' Same choice of governing shear as in the plastic shear check, so both blocks for a
        ' section report the same VEd.
        If lDebutTson Then
            VEd = Abs(VEdg)
        ElseIf lFinTson Then
            VEd = Abs(VEdd)
        Else
            VEd = Max(Abs(VEdg), Abs(VEdd))
        End If

        '---------------------------------------------------------------------------------------------
        ' determination de la classe de la section brute à l'flexion/force axiale
        '---------------------------------------------------------------------------------------------

        Mod_ProprietesSectionsLWO.ClasseSectionBruteProf(MVEd, NEd, MyBeam.SectionSup, Fy, GamM0, False, IndMel, IndMpl)
        IndM = System.Math.Max(IndMel, IndMpl)

        AddLigneNDC(DTAB01 & BlocELU("LWOMCLASSGR") & DTABNE1 & GetStringInUnit(IndM, enu_TypeVariable.SansDimension, 1, 0, True))

        Select Case IndM

            Case 1, 2

                Wply = MyBeam.SectionSup.ModulePlastiqueYYProfile
                MpRd = Wply * Fy * 1000000 / GamM0
                MRd = MpRd

                AddLigneNDC(DTAB01 & BlocELU("DETLWOGRMPLRD") & _
                            DTAB02 & "W\-pl,y\=" & "\T48=" & DTABNE1 & _
                            GetStringInUnit(Wply, _
                                            enu_TypeVariable.ModuleInertieCM3, 4, 0, True) & _
                            "\T65M\-pl,Rd\=" & "\T73=" & "\T76" & _
                            GetStringInUnit(MRd, _
                                            enu_TypeVariable.Moment, 4, 3, True))


            Case 3

                Wely = MyBeam.SectionSup.ModuleElastiqueYYProfile
                Wply = MyBeam.SectionSup.ModulePlastiqueYYProfile
                McRd = Wely * Fy * 1000000 / GamM0
                MRd = McRd

                AddLigneNDC(DTAB01 & BlocELU("DETLWOGRMELRD") & _
                            DTAB02 & "W\-el,y\=" & "\T48=" & DTABNE1 & _
                            GetStringInUnit(Wely, _
                                            enu_TypeVariable.ModuleInertieCM3, 4, 0, True) & _
                            "\T65M\-el,Rd\=" & "\T73=" & "\T76" & _
                            GetStringInUnit(MRd, _
                                            enu_TypeVariable.Moment, 4, 3, True))
            Case 4

        End Select
        ' This first bending ratio is printed with no symbol or verdict phrase.
        ' MiseEnFormeSyntheseELU is called only in the high-shear branch below.
        UMpl = MVEd / MRd
        AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & _
                  DTAB02 & "\SG\s\-M,g\=" & "\T48=" & DTABNE1 & _
                  GetStringInUnit(UMpl, enu_TypeVariable.SansDimension, 4, 3, True))

        ' Same formula as in the plastic shear check, so both blocks for a section print the same
        ' Vpl,Rd.
        VpGRd = AvTy * Fy * 1000000 / GamM0 / Racine3

        AddLigneNDC(DTAB01 & BlocELU("DETLWOGRVPLRD") & _
            DTAB02 & "A\-v,pl\=" & "\T48=" & DTABNE1 & _
            GetStringInUnit(AvTy, enu_TypeVariable.AireCM2, 4, 0, True) & _
            "\T65V\-pl,Rd\=" & "\T73=" & "\T76" & _
            GetStringInUnit(VpGRd, enu_TypeVariable.Force, 4, 3, True))


        UVEd = VEd / VpGRd

        ' The 0.5 threshold decides whether shear reduces the bending resistance. A ratio of
        ' exactly 0.5 still counts as no interaction. VEd 150 against Vpl,Rd 250 gives 0.6 and
        ' takes the reduced-moment branch.
        If UVEd <= 0.5 Then
            AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & _
                        DTAB02 & "\SG\s\-V,g\=" & "\T48=" & DTABNE1 & _
                        GetStringInUnit(UVEd, enu_TypeVariable.SansDimension, 4, 3, True) & _
                        " <= 0.5 : " & BlocELU("LWOGNOINTER"))
        Else
            AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & _
            DTAB02 & "\SG\s\-V,g\=" & "\T48=" & DTABNE1 & _
            GetStringInUnit(UVEd, enu_TypeVariable.SansDimension, 4, 3, True) & _
            " > 0.5 : " & BlocELU("LWOGINTERMV"))

            ' The call receives the plastic modulus and the shear ratio. Its result overwrites
            ' MRd, so the printed M_V,Rd and the interaction ratio both use the reduced value.
            MRd = Mod_VerificationsLWO.ResistanceInteractionMV(MyBeam.SectionSup, Wply, UVEd, Fy, GamM0)

            AddLigneNDC(DTAB01 & BlocELU("DETLWOGRMELRD") & _
                DTAB02 & "M\-V,Rd\=" & "\T48=" & DTABNE1 & _
                GetStringInUnit(MRd, _
                                enu_TypeVariable.Moment, 4, 3, True))

            ' Design moment over the reduced resistance, e.g. MEd 150 against M_V,Rd 180 gives
            ' 0.833.
            UMexp = MVEd / MRd
            Dim Phrase As String
            Dim CodeCouleur As String
            Dim CodeSymbol As String

            MiseEnFormeSyntheseELU(UMexp, "", CodeSymbol, Phrase, CodeCouleur)

            AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & _
                    DTAB02 & CodeSymbol & "\SG\s\-MV,g\=" & "\T48=" & DTABNE1 & _
                    GetStringInUnit(UMexp, enu_TypeVariable.SansDimension, 4, 3, True) & _
                    Phrase)

        End If

    End Sub
#End Region

#Region "Shear Buckling Resistance"
    ''' <summary>
    ''' Web shear buckling check. The web height is the total height minus both flanges, and its
    ''' slenderness hw/tw is compared with 72·ε/η. Only a more slender web gets a reduction factor
    ''' from CourbeReductionShear and a buckling resistance Vb,Rd checked against the governing
    ''' shear.
    ''' </summary>
    Private Sub EditionDetailBruteLWO_ShearBuckling(ByVal MyBeam As Cls_Beam, ByVal lMixte As Boolean, ByVal CoefComb As List(Of Double)(), _
                                                    ByVal iCasDeb As Integer, ByVal iCasFin As Integer, _
                                                    ByVal iSec As Integer, ByVal iComb As Integer, _
                                                    ByVal symbolU As String, ByVal lExpert As Boolean)
        Dim coefEta As Double

        ' η comes from the program options rather than from the section or steel grade. It enters
        ' both the slenderness limit and the reduction-curve call.
        coefEta = Mod_Declarations.OptionsLogiciel.EtaShearBuckling

        Dim GamM1 As Double
        Dim Fy As Double
        Dim ht As Double
        Dim bf As Double
        Dim hw As Double
        Dim tw As Double
        Dim tf As Double
        Dim rc As Double
        Dim lambdawBar As Double
        Dim lambdawBarLimite As Double
        Dim eps As Double
        Dim xw As Double

        Dim lTransf As Boolean
        Dim lFinTson As Boolean

        Dim kt As Double
        Dim VbRd As Double

        Dim UVbEd As Double

        Dim VEd As Double
        Dim VEdG As Double
        Dim VEdD As Double

        Dim MEd As Double
        Dim NEdG As Double
        Dim NEdD As Double

        Dim Racine3 As Double = Sqrt(3.0)

        GamM1 = MyBeam.Gamma.GammaM1
        Fy = MyBeam.SectionSup.LimiteFy(MyBeam.lNewBase)
        ht = MyBeam.SectionSup.Ht
        bf = MyBeam.SectionSup.Bf
        tf = MyBeam.SectionSup.Tf
        tw = MyBeam.SectionSup.Tw
        rc = MyBeam.SectionSup.Rc
        ' ε depends only on the yield strength. For example, Fy 355 gives ε ≈ 0.814 and Fy 235
        ' gives 1.0.
        eps = Sqrt(235 / Fy)

        AddTitre(3, BlocELU("DETGROSSLWO") & " " & GetStringInUnit(MyBeam.xSec(iSec), enu_TypeVariable.LongueurNDC, 4, 3, True) & " - " & BlocELU("DETGAMMASBLWO"), 4)


        lTransf = False
        lFinTson = False
        If iSec > 0 Then
            If MyBeam.tSec(iSec - 1) = Cls_Beam.Enu_TypeSection.Ouverture Then
                lFinTson = True
            End If
        End If
        If iSec < MyBeam.nSec - 1 Then
            If MyBeam.tSec(iSec + 1) = Cls_Beam.Enu_TypeSection.Ouverture Then
                lTransf = True
            End If
        End If

        ' Verification de l'en-ame
        EditionDetailleeSectionBruteSollicitations(MyBeam, CoefComb, iCasDeb, iCasFin, iSec, iComb, symbolU, MEd, VEdG, VEdD, NEdG, NEdD, False)

        'determiantion de l'effort tannchant le plus défavorable
        If lTransf Then
            VEd = Abs(VEdG)
        ElseIf lFinTson Then
            VEd = Abs(VEdD)
        Else
            VEd = Max(Abs(VEdG), Abs(VEdD))
        End If

        ' The clear web height removes both flanges but not the root radius. For example, ht 300
        ' and tf 10.7 give hw 278.6; with tw 7.1 the slenderness is about 39.2.
        hw = ht - 2 * tf
        lambdawBar = hw / tw
        AddLigneNDC(DTAB01 & BlocELU("LWOSLENDERG") & _
                      "\T40h\-w\= / t\-w\=" & "\T48=" & DTABNE1 & _
                      GetStringInUnit(lambdawBar, enu_TypeVariable.SansDimension, 4, 1, True))

        ' With ε 0.814 and η 1.2 the limit is about 48.8. A larger η lowers the limit, so stockier
        ' webs come under the buckling check.
        lambdawBarLimite = 72 * eps / coefEta
        AddLigneNDC(DTAB01 & BlocELU("LWOSLENDERGLIM") & _
                    DTAB02 & "72 \Se\s / \Sh\s" & "\T48=" & DTABNE1 & _
                    GetStringInUnit(lambdawBarLimite, enu_TypeVariable.SansDimension, 4, 1, True) & _
                    "\T65\Sh\s" & "\T73=" & "\T76" & _
                    GetStringInUnit(coefEta, enu_TypeVariable.SansDimension, 4, 1, True))

        ' The test is strictly greater than, so a web exactly at the limit is not checked for
        ' buckling. In that case nothing beyond the two slenderness lines is printed.
        If lambdawBar > lambdawBarLimite Then

            ' Example: hw/tw 60 with ε 0.814 gives 60 / 70.3 ≈ 0.853.
            xw = lambdawBar / (86.4 * eps)

            ' kt is printed as χw. The η option is passed along with the slenderness.
            kt = CourbeReductionShear(xw, coefEta, False)

            AddLigneNDC(DTAB01 & BlocELU("LWOSBRED") & _
                          DTAB02 & "\Sl\s\-w\=" & "\T48=" & DTABNE1 & _
                          GetStringInUnit(xw, enu_TypeVariable.SansDimension, 4, 3, True) & _
                          "\T65\Sc\s\-w\=" & "\T73=" & "\T76" & _
                          GetStringInUnit(kt, enu_TypeVariable.SansDimension, 4, 3, True))

            ' Unlike Vpl,Rd, this resistance uses the web area hw·tw rather than the profile shear
            ' area, and γM1 rather than γM0.
            VbRd = kt * hw * tw * Fy * 1000000 / Racine3 / GamM1

            ' Example: VEd 120 against Vb,Rd 300 gives 0.400.
            UVbEd = VEd / VbRd

            AddLigneNDC(DTAB01 & BlocELU("LWOSBVRD") & _
                      DTAB02 & "V\-b,Rd\=" & "\T48=" & DTABNE1 & _
                      GetStringInUnit(VbRd, enu_TypeVariable.Force, 4, 1, True))

            Dim Phrase As String
            Dim CodeCouleur As String
            Dim CodeSymbol As String

            MiseEnFormeSyntheseELU(UVbEd, "", CodeSymbol, Phrase, CodeCouleur)

            AddLigneNDC(DTAB01 & BlocELU("LWOCRITERION") & _
                        DTAB02 & CodeSymbol & "\SG\s\-Vb,g\=" & "\T48=" & DTABNE1 & _
                        GetStringInUnit(UVbEd, enu_TypeVariable.SansDimension, 4, 3, True) & _
                        Phrase)

        Else
            ' For a stocky web the buckling ratio is set to zero and no criterion line is written.
            UVbEd = 0.0
        End If


    End Sub
#End Region

End Module
