Partial Module Mod_NoteDeCalcul

    ''' <summary>
    ''' Writes the gross-section shear check at one location for combination iComb. When lPost is
    ''' True the location is found from iReference by IndiceSectionMontant; otherwise iReference is
    ''' a 1-based opening number. The location is mapped to a section index, the combined shears are
    ''' read there, the tee shear areas are taken at the local depth, and everything is handed to
    ''' EditionCheckCisaillementSBrute. In a fire check the partial factor is GammaMFeu and kyTemp
    ''' later multiplies the resistance.
    ''' </summary>
    Public Sub EditionDetailCisaillementSectionBrute(MyBeam As Cls_Beam, CoefComb As List(Of Double)(), iCasDeb As Integer, iCasFin As Integer, lPost As Boolean, iReference As Integer, iComb As Integer, lTemp As Boolean, MyTemp As Double, kyTemp As Double)

        Dim AvSup As Double
        Dim AvInf As Double

        Dim GammaM0F As Double
        If lTemp Then
            GammaM0F = MyBeam.Gamma.GammaMFeu
        Else
            GammaM0F = MyBeam.Gamma.GammaM0
        End If

        ' The heading is written before any figures, so every following line is grouped under it.
        AddTitre(3, BlocELU("DETSHEARGS"), 4)
        Dim NormauxTot(,) As Double
        Dim VersantTot(,) As Double
        Dim isection As Integer
        Dim lcharge() As Boolean
        Dim W() As Double

        Dim MySect As String
        If lPost Then
            IndiceSectionMontant(MyBeam, iReference, isection, MySect)
            AddLigneNDC(DTAB01 & MySect & " (" & BlocELU("SECTION") & " " & Format(isection + 1, "0") & ") - " & BlocELU("COMBINATION") & " U" & Format(iComb + 1, ""))
        Else
            ' SecOuv is zero-based, so opening number iReference is read at iReference - 1. The
            ' report adds 1 back to show a 1-based section number.
            isection = MyBeam.SecOuv(iReference - 1)
            AddLigneNDC(DTAB01 & BlocELU("DSBCELLSECT") & " " & Format(iReference, "0") & " (" & BlocELU("SECTION") & " " & Format(isection + 1, "0") & ") - " & BlocELU("COMBINATION") & " U" & Format(iComb + 1, ""))
        End If
        ' Fills the per-load-case flags that CombineMNV uses, together with iCasDeb..iCasFin, to
        ' decide which cases enter the combination.
        MyBeam.ChargementsDefinis(lcharge)
        Dim fySup As Double
        Dim fyInf As Double
        MyBeam.LimitesFy(fySup, fyInf)
        ' Combines the elementary moments, shears and normal forces with the coefficients of
        ' combination iComb at every section. Only the shear array VersantTot is read afterwards.
        CombineMNV(CoefComb(iComb), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, iCasDeb, _
                       iCasFin, lcharge, W, VersantTot, NormauxTot)
        Dim xSupT As Double
        Dim xInfT As Double
        ' Gets the upper and lower tee depths at the section's x position. This matters for beams
        ' whose depth varies, and their sum is printed as the total height h.
        MyBeam.HauteurSectionDroite(MyBeam.xSec(isection), xSupT, xInfT)
        ' Shear area of each tee at its own depth. The two tees may have different sections and
        ' yield strengths, so they are kept separate.
        AvSup = MyBeam.SectionSup.AireCisailleeTe(xSupT)
        AvInf = MyBeam.SectionInf.AireCisailleeTe(xInfT)
        Dim VSup As Double
        Dim VInf As Double
        ' Column 0 belongs to the upper tee and column 1 to the lower tee. The sign flip does not
        ' change the check, because EditionCheckCisaillementSBrute uses only absolute values.
        VSup = -VersantTot(isection, 0)
        VInf = -VersantTot(isection, 1)

        AddLigneNDC(DTAB01 & BlocELU("DETHEIGHT") & "\T40h\T48=\T51" & GetStringInUnit(xSupT + xInfT, Enu_TypeVariable.Dimension, 4, 3, True))

        EditionCheckCisaillementSBrute(AvSup, AvInf, fySup, fyInf, VSup, VInf, GammaM0F, lTemp, MyTemp, kyTemp)

    End Sub

    ''' <summary>
    ''' Edition de la vérification au cisaillement de la section brute d'une poutre cellulaire à 
    ''' une position donnée (montant ou section à l'appui)
    ''' </summary>
    Public Sub EditionCheckCisaillementSBrute(AvSup As Double, AvInf As Double, FySup As Double, FyInf As Double, VEdG As Double, VEdD As Double, GammaM0 As Double, lTemp As Boolean, MyTemp As Double, kyTemp As Double)

        ' Ambient checks use a multiplier of 1 and the label M0. Fire checks use the strength
        ' reduction factor kyTemp and the label Mf, so one formula serves both.
        Dim GammaMOuK As Double
        Dim MLabel As String

        If lTemp Then
            MLabel = "Mf"
            GammaMOuK = kyTemp
        Else
            MLabel = "M0"
            GammaMOuK = 1
        End If

        Dim VMax As Double
        Dim VRd As Double
        AddLigneNDC(DTAB01 & BlocELU("DSGSAV") & "\T40A\-v,top\=\T48=\T51" & GetString(AvSup, Enu_TypeVariable.AireDimension) & "\T65A\-v,bot\=\T73=\T76" & GetString(AvInf, Enu_TypeVariable.AireDimension))

        AddLigneNDC(DTAB01 & BlocELU("DSGSFY") & "\T40f\-y,top\=\T48=\T51" & GetString(FySup, Enu_TypeVariable.Pression) & "\T65f\-y,bot\=\T73=\T76" & GetString(FyInf, Enu_TypeVariable.Pression))

        If lTemp Then
            AddLigneNDC("\T16Reduction factor\T40k\-y,\Sq\s\=\T48=\T51" & GetStringInUnit(GammaMOuK, Enu_TypeVariable.SansDimension, 3, 3, False) & "\T65 (\Sq\s = " & GetStringInUnit(MyTemp, Enu_TypeVariable.SansDimension, 3, 0, False) & " °C)")
        End If

        ' The governing shear is the larger magnitude of the two inputs; for example, VEdG = -120
        ' and VEdD = 80 give VMax = 120.
        VMax = System.Math.Max(Math.Abs(VEdG), Math.Abs(VEdD))
        AddLigneNDC(DTAB01 & BlocELU("DSGSVED") & "\T40V\-Ed\=\T48=\T51" & GetString(VMax, Enu_TypeVariable.Force))
        ' Plastic shear resistance is the sum of area × yield strength of both tees, divided by
        ' √3·γ, times the reduction factor. The factor 10^6 scales the product into the force unit
        ' the report prints. Example: Av = 0.002 for both tees, fy = 355, γ = 1, k = 1 gives 1.42
        ' × 10^6 / 1.732 ≈ 819,838; with kyTemp = 0.5 this halves.
        VRd = (AvSup * FySup + AvInf * FyInf) * 1000000 / (Math.Sqrt(3) * GammaM0) * GammaMOuK

        AddLigneNDC(DTAB01 & BlocELU("DSGSVRD") & "\T40V\-plRd\=\T48=\T51" & GetString(VRd, Enu_TypeVariable.Force) & "\T65\Sg\s\-" & MLabel & "\=\T73=\T76" & Format(GammaM0, "0.00"))

        Dim ScheckCis As Double
        ' The ratio VEd / VplRd is printed without a pass/fail verdict.
        ScheckCis = VMax / VRd
        AddLigneNDC(DTAB01 & BlocELU("DSGSCHECK") & "\T40\SG\s\-Vg\=\T48=\T51" & Format(ScheckCis, FORMATGAMMA))

    End Sub

    ''' <summary>
    ''' Computes and prints the required weld throat for post iPost. It takes the moments at the two
    ''' adjacent openings, turns them into chord normal forces, and passes the horizontal shear in
    ''' the post (their difference) and its moment to GetGorgeSoudureUnMontantMV with γM2.
    ''' </summary>
    Public Sub EditionDetailleeGorgeSoudure(MyBeam As Cls_Beam, CoefComb As List(Of Double)(), iCasDeb As Integer, iCasFin As Integer, lMixte As Boolean, SymbolU As String, iPost As Integer, iComb As Integer)

        ' A post lies between openings iPost - 1 and iPost, so post 0 and post Ouvertures.Count
        ' have no opening on one side and nothing is printed for them.
        If iPost = 0 Or iPost = MyBeam.Ouvertures.Count Then Exit Sub

        Dim bw As Double
        Dim bInf As Double
        Dim bSup As Double

        Dim YgPO() As Double
        Dim ydGR As Double
        Dim dgPO() As Double
        Dim bdGR As Double
        Dim ydGL As Double
        Dim bdGL As Double
        Dim NormauxTot(,) As Double
        Dim VersantTot(,) As Double

        Dim FUP As Double
        Dim fup2 As Double
        Dim fup1 As Double
        Dim aGorgeP As Double

        Dim Montant As Integer

        Dim lcharge() As Boolean

        Dim lMixteP As Boolean
        Dim MEd As Double
        Dim MHM As Double
        Dim Mhmp As Double

        Dim Mtot() As Double

        Dim NmG As Double
        Dim NmD As Double
        Dim DeltaV As Double

        Dim wMontant As Double

        Dim i As Integer

        ' definition du montant
        Montant = iPost
        MyBeam.ChargementsDefinis(lcharge)

        ' largeur du montant 

        wMontant = MyBeam.LargeurMontant(Montant)

        fup1 = MyBeam.SectionSup.LimiteFu(MyBeam.lNewBase)
        fup2 = MyBeam.SectionInf.LimiteFu(MyBeam.lNewBase)

        ' coefficient beta w de la soudure en fonction de l'acier

        bSup = MyBeam.SectionSup.BetaWGorge(MyBeam.lNewBase)
        bInf = MyBeam.SectionInf.BetaWGorge(MyBeam.lNewBase)
        ' The weld is designed with the weaker ultimate strength, and βw is taken from that same
        ' tee so the two stay consistent. Example: fup1 = 430 and fup2 = 510 select 430 and bSup.
        ' When the two are equal, the lower tee is used.
        If fup1 < fup2 Then
            FUP = fup1
            bw = bSup
        Else
            FUP = fup2
            bw = bInf
        End If

        ' combinaison 


        CombineMNV(CoefComb(iComb), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, iCasDeb, _
                                  iCasFin, lcharge, Mtot, VersantTot, NormauxTot)

        ' moments de part et d'autre du montant 

        lMixteP = False
        ' MHM is the combined moment at the opening left of the post, and MEd the moment at the
        ' opening right of it.
        MHM = Mtot(MyBeam.SecOuv(Montant - 1))
        MEd = Mtot(MyBeam.SecOuv(Montant))

        ' Arrays sized to the opening count, filled by CentreGraviteTes with a centroid value pair
        ' for every opening. The mixed branch and the steel Mhmp formula read them.
        ReDim dgPO(MyBeam.Ouvertures.Count - 1)
        ReDim YgPO(MyBeam.Ouvertures.Count - 1)

        For i = 0 To MyBeam.Ouvertures.Count - 1
            MyBeam.CentreGraviteTes(i, dgPO(i), YgPO(i))
        Next

        Dim MRdOuv() As Double
        Dim NRdSupOuv() As Double
        Dim NRdInfOuv() As Double
        Dim hPlOuv() As Double
        Dim MchO(,) As Double
        Dim NmO(,) As Double
        Dim VhO() As Double
        Dim YGlPO As Double
        Dim YGrPO As Double
        Dim AireSecCis As Double
        Dim ShearPO() As Double
        Dim AirePO() As Double
        Dim DeltaMV(,) As Double
        Dim VMpo(,) As Double

        ' effort normaux en mixte 
        If lMixte Then
            ' In the mixed case, chord forces come from the composite plastic resistances of each
            ' opening, as distributed by RepartitionMixte into NmO.
            MomentsPlastiquesOuverturesMixtes(MyBeam, lMixteP, MRdOuv, NRdSupOuv, NRdInfOuv, hPlOuv, True)
            RepartitionMixte(MyBeam, Mtot, MRdOuv, NRdSupOuv, NRdInfOuv, hPlOuv, dgPO, YgPO, MchO, NmO, VhO)
            Montant = iPost

            ' Second index 1 is read on opening Montant - 1 and index 0 on opening Montant, the
            ' sides of the two openings that face this post.
            NmD = NmO(Montant - 1, 1)
            NmG = NmO(Montant, 0)
            DeltaV = NmG - NmD
            YGlPO = (YgPO(Montant - 1) + YgPO(Montant)) / 2
            YGrPO = (dgPO(Montant - 1) + dgPO(Montant)) / 2
            ' The post moment is the force difference times the gap between the averaged YgPO and
            ' averaged dgPO centroid values of the two neighbouring openings.
            Mhmp = DeltaV * (YGlPO - YGrPO)
        Else
            ' effort normaux en acier
            MyBeam.CentreGraviteTes(Montant - 1, bdGL, ydGL) ' recherche du centre de gravité de chaque jambage
            MyBeam.CentreGraviteTes(Montant, bdGR, ydGR)
            NmD = MHM / (bdGL + ydGL)
            NmG = MEd / (bdGR + ydGR)
            ' repartition de l'effort tranchant 
            AireSecCis = MyBeam.Espacement
            ReDim ShearPO(MyBeam.Ouvertures.Count - 1)
            ReDim AirePO(MyBeam.Ouvertures.Count - 1)
            For i = 0 To MyBeam.Ouvertures.Count - 1
                MyBeam.AiresCisaillees(i, ShearPO(i), AirePO(i))
            Next
            ' Distributes the combined shear between the openings' tees in proportion to the areas
            ' gathered above. VMpo gives, per opening, values on side 0 and side 1.
            RepartitionEffortTranchant(MyBeam, False, VersantTot, ShearPO, _
                         AirePO, False, 1, DeltaMV, VMpo)
            ' Post moment equals the chord forces times the centroid values YgPO of their
            ' openings, less half the spacing times the sum of the facing-side shears VMpo(Montant
            ' - 1, 1) and VMpo(Montant, 0).
            Mhmp = (NmD * YgPO(Montant - 1)) - (NmG * YgPO(Montant)) - AireSecCis / 2 * (VMpo(Montant - 1, 1) + VMpo(Montant, 0))
        End If

        ' Horizontal shear in the post is the jump in chord force across it. It is recomputed here
        ' so both branches feed the same quantity to the throat routine.
        DeltaV = NmG - NmD
        ' aGorgeP is returned by reference and drives both the printed throat and the closing
        ' sentence.
        GetGorgeSoudureUnMontantMV(wMontant, FUP, bw, DeltaV, Mhmp, MyBeam.Gamma.GammaM2, aGorgeP)

        ' affichage

        AddTitre(3, BlocELU("DETTHROAT") & " " & Format(iPost, "0"), 4)

        AddLigneNDC(DTAB01 & BlocELU("DETTHCOMB") & " " & SymbolU & Format(iComb + 1, "0"))

        AddLigneNDC(DTAB01 & BlocELU("DETTHW") & "\T40w\T48=\T51" & GetStringInUnit(wMontant, Enu_TypeVariable.Dimension, 4, 3, True))

        AddLigneNDC(DTAB01 & BlocELU("DETTHFU") & "\T40f\-u\=\T48=\T51" & GetStringInUnit(FUP, Enu_TypeVariable.Pression, 4, 1, True) & "\T65\Sb\s\-w\=\T73=\T76" & Format(bw, "0.00"))

        AddLigneNDC(DTAB01 & BlocELU("DETTHMOM") & "\T40M\-Ed,l\=\T48=\T51" & GetStringInUnit(MHM, Enu_TypeVariable.Moment, 4, 3, True) & "\T65M\-Ed,r\=\T73=\T76" & GetStringInUnit(MEd, Enu_TypeVariable.Moment, 4, 3, True))

        ' The lever arms are only printed in the steel case, because the mixed branch never
        ' computes bdG and ydG.
        If Not lMixte Then
            AddLigneNDC(DTAB01 & BlocELU("DETTHDG") & "\T40d\-G,l\=\T48=\T51" & GetStringInUnit(bdGL + ydGL, Enu_TypeVariable.Dimension, 4, 3, True) & _
            "\T65d\-G,r\=\T73=\T76" & GetStringInUnit(bdGR + ydGR, Enu_TypeVariable.Dimension, 4, 3, True))
        End If

        AddLigneNDC(DTAB01 & BlocELU("DETTHNM") & "\T40N\-m,Ed,l\=\T48=\T51" & GetStringInUnit(NmD, Enu_TypeVariable.Force, 4, 3, True) & "\T65N\-m,Ed,r\=\T73=\T76" & GetStringInUnit(NmG, Enu_TypeVariable.Force, 4, 3, True))
        ' Magnitudes are printed because the sign of DeltaV and Mhmp depends only on the order of
        ' subtraction.
        AddLigneNDC(DTAB01 & BlocELU("DETTHVH") & "\T40V\-h,Ed\=\T48=\T51" & GetStringInUnit(Math.Abs(DeltaV), Enu_TypeVariable.Force, 4, 3, True))
        AddLigneNDC(DTAB01 & BlocELU("DETTHMH") & "\T40M\-h,Ed\=\T48=\T51" & GetStringInUnit(Math.Abs(Mhmp), Enu_TypeVariable.Moment, 4, 3, True))
        AddLigneNDC(DTAB01 & BlocELU("DETTHGAMMA") & "\T40\Sg\s\-M2\=\T48=\T51" & GetStringInUnit(MyBeam.Gamma.GammaM2, Enu_TypeVariable.SansDimension, 4, 2, False))
        AddLigneNDC(DTAB01 & BlocELU("DETTHA") & "\T40a\T48=\T51" & GetStringInUnit(aGorgeP, Enu_TypeVariable.Dimension, 4, 3, True))

        SauteLigne()
        AddLigneNDC(DTAB01 & BlocELU("CPOSTGORGE2"))
        ' Twice the throat is divided by the length unit factor at index 2, formatted with that
        ' unit's symbol, and substituted into the CPOSTGORGE3 text by RemplaceDollar.
        AddLigneNDC(DTAB01 & RemplaceDollar(BlocELU("CPOSTGORGE3"), Format(2 * aGorgeP / kUnitLongueur(2), "0.00") & " " & tabUnitLongueur(2)))

    End Sub

    ''' <summary>
    ''' Prints the shear check of one web post. The post width and each tee's web thickness give the
    ''' sheared area, and the same horizontal shear VhM is checked against the upper and lower
    ''' resistances separately.
    ''' </summary>
    Public Sub EditionCheckShearUnMontant(wMontant As Double, tWSup As Double, tWInf As Double, VhM As Double, FySup As Double, FyInf As Double, GammaM0 As Double, lTemp As Boolean, MyTemp As Double, kyTemp As Double, kyTempCl4 As Double)

        Dim tauhpI As Double
        Dim tauhpS As Double
        Dim kyTempL As Double
        Dim Cte1000 As Double

        Dim rac3 As Double
        rac3 = Math.Sqrt(3)

        ' affichage de la largeur du montant 

        AddLigneNDC(DTAB01 & BlocELU("DETPOSTW") & "\T40w\T48=\T51" & GetStringInUnit(wMontant, Enu_TypeVariable.Dimension, 4, 3, True))

        ' With no horizontal shear, only the post width is printed and no resistance or ratio
        ' lines follow.
        If VhM = 0 Then
            tauhpS = 0
            tauhpI = 0
            Exit Sub
        End If

        Dim VhRdI As Double
        Dim VhRdS As Double

        AddLigneNDC(DTAB01 & BlocELU("DPBFY") & "\T40f\-y,top\=\T48=\T51" & GetString(FySup, Enu_TypeVariable.Pression) & "\T65f\-y,bot\=\T73=\T76" & GetString(FyInf, Enu_TypeVariable.Pression))

        ' Prints the fire reduction details and returns kyTempL, the strength factor chosen from
        ' kyTemp and kyTempCl4. It multiplies both resistances below in every case.
        EditionDetailReductionFactorFyTemp(lTemp, MyTemp, kyTemp, kyTempCl4, False, kyTempL)

        Cte1000 = 1000

        ' resistance au cisaillement
        '
        VhRdS = wMontant * tWSup * FySup * kyTempL / (rac3 * GammaM0) * Cte1000 * Cte1000
        VhRdI = wMontant * tWInf * FyInf * kyTempL / (rac3 * GammaM0) * Cte1000 * Cte1000

        AddLigneNDC(DTAB01 & BlocELU("DSBVRD") & "\T40V\-hRd,top\=\T48=\T51" & GetString(VhRdS, Enu_TypeVariable.Force) & "\T65V\-hRd,bot\=\T73=\T76" & GetString(VhRdI, Enu_TypeVariable.Force))

        ' Using the absolute value makes the ratio independent of the shear's sign. A thinner or
        ' weaker web gives the higher ratio.
        tauhpS = Math.Abs(VhM) / VhRdS
        tauhpI = Math.Abs(VhM) / VhRdI

        AddLigneNDC(DTAB01 & BlocELU("DPBCHECK") & "\T40\SG\s\-Vh,top\=\T48=\T51" & Format(tauhpS, FORMATGAMMA) & _
                    "\T65\SG\s\-Vh,bot\=\T73=\T76" & Format(tauhpI, FORMATGAMMA))

    End Sub

    ''' <summary>
    ''' Writes the detailed web-post shear check for combination iComb. It combines the load cases
    ''' and reads the moments at the openings on each side of post iPost. EditionRepartitionMoment
    ''' converts them into the horizontal shear VMp, which EditionCheckShearUnMontant then checks
    ''' using the post width and both web thicknesses.
    ''' </summary>
    Public Sub EditionDetailShearMontant(MyBeam As Cls_Beam, lMixte As Boolean, CoefComb As List(Of Double)(), iCasDeb As Integer, iCasFin As Integer, iPost As Integer, iComb As Integer, iVerif As Integer, SymbolU As String, lIncendie As Boolean, lTemp As Boolean, MyTemp As Double, kyTemp As Double, kyTempCl4 As Double)

        ' entete
        AddTitre(3, BlocELU("DETPOSTSHEAR") & " " & Format(iPost, "0"), 4)

        Dim NormauxTot(,) As Double
        Dim VersantTot(,) As Double
        Dim fyInf As Double
        Dim fySup As Double
        Dim lcharge() As Boolean
        Dim MEdp1 As Double
        Dim MEdp2 As Double
        Dim MomentTot() As Double
        Dim GammaM0F As Double
        Dim VMp As Double
        Dim bMontant As Double

        AddLigneNDC(DTAB01 & BlocELU("COMBINATION") & " " & SymbolU & Format(iComb + 1, "0"))

        ' chargements
        '------------

        MyBeam.ChargementsDefinis(lcharge)
        MyBeam.LimitesFy(fySup, fyInf)

        ' The fire partial factor replaces γM0 only when lTemp is set, matching the label choice
        ' made in EditionCheckShearUnMontant.
        If lTemp Then
            GammaM0F = MyBeam.Gamma.GammaMFeu
        Else
            GammaM0F = MyBeam.Gamma.GammaM0
        End If

        ' combinaison des moments 
        CombineMNV(CoefComb(iComb), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, iCasDeb, _
                                  iCasFin, lcharge, MomentTot, VersantTot, NormauxTot)
        bMontant = MyBeam.LargeurMontant(iPost)

        ' epure de moment sur un montant donné 


        MEdp2 = MomentTot(MyBeam.SecOuv(iPost - 1))
        MEdp1 = MomentTot(MyBeam.SecOuv(iPost))
        ' VMp starts at zero. If EditionRepartitionMoment matches no branch it stays zero, and the
        ' check then prints only the post width.
        EditionRepartitionMoment(MyBeam, lMixte, lIncendie, iPost, MEdp2, MEdp1, VMp)

        ' edition résultats 

        EditionCheckShearUnMontant(bMontant, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, VMp, fySup, fyInf, GammaM0F, lTemp, MyTemp, kyTemp, kyTempCl4)

    End Sub

    ''' <summary>
    ''' Converts the moments at the openings on each side of a post into chord normal forces, prints
    ''' them, and returns by reference the horizontal shear VhM, the difference between the left and
    ''' right lower chord forces.
    ''' </summary>
    Private Sub EditionRepartitionMoment(MyBeam As Cls_Beam, lMixte As Boolean, lIncendie As Boolean, iPost As Integer, _
                                         MEdG As Double, MEdD As Double, ByRef VhM As Double)

        Dim NmInfD As Double
        Dim NmInfG As Double
        Dim NmSupD As Double
        Dim NmSupG As Double
        Dim TabMRd() As Double
        Dim TabHp() As Double
        Dim TabNRdInf() As Double
        Dim TabNRdSup() As Double
        Dim dG As Double
        Dim dGD As Double
        Dim dGG As Double
        Dim yInfD As Double
        Dim yInfG As Double
        Dim ySupD As Double
        Dim ySupG As Double
        Dim iOP As Integer
        Dim Diam As Double
        Dim hMembInf As Double
        Dim hMembSup As Double
        Dim DiamO2 As Double
        Dim DiamO1 As Double

        ' The post iPost lies between opening iOP on the left and iOP + 1 on the right, both
        ' zero-based.
        iOP = iPost - 1

        ' definitions des densités de moments et des normaux de chaque
        ' côté des ouvertures 

        If lMixte Then
            MomentsPlastiquesOuverturesMixtes(MyBeam, lIncendie, TabMRd, TabNRdSup, TabNRdInf, TabHp, True)
            ' calcul des efforts normaux sur les ouvertures 
            NmSupG = TabNRdSup(iOP) * MEdG / TabMRd(iOP)
            NmInfG = TabNRdInf(iOP) * MEdG / TabMRd(iOP)
            NmSupD = TabNRdSup(iOP + 1) * MEdD / TabMRd(iOP + 1)
            NmInfD = TabNRdInf(iOP + 1) * MEdD / TabMRd(iOP + 1)

            VhM = NmInfG - NmInfD
            AddLigneNDC(DTAB01 & BlocELU("DETMED") & "\T40M\-Ed,l\=\T48=\T51" & GetStringInUnit(MEdG, Enu_TypeVariable.Moment, 4, 3, True) & "\T65M\-Ed,r\=\T73=\T76" & GetStringInUnit(MEdD, Enu_TypeVariable.Moment, 4, 3, True))


            AddLigneNDC(DTAB01 & BlocELU("DETMRDOPEN") & "\T40M\-Rd,l\=\T48=\T51" & GetStringInUnit(TabMRd(iOP), Enu_TypeVariable.Moment, 4, 3, True) & "\T65M\-Rd,r\=\T73=\T76" & GetStringInUnit(TabMRd(iOP + 1), Enu_TypeVariable.Moment, 4, 3, True))
            AddLigneNDC(DTAB01 & BlocELU("DETNRDOPEN") & "\T40N\-Rd,Sup,l\=\T48=\T51" & GetStringInUnit(TabNRdSup(iOP), Enu_TypeVariable.Force, 4, 3, True) & "\T65N\-Rd,Inf,l\=\T73=\T76" & GetStringInUnit(TabNRdInf(iOP), Enu_TypeVariable.Force, 4, 3, True))
            AddLigneNDC("\T40N\-Rd,Sup,r\=\T48=\T51" & GetStringInUnit(TabNRdSup(iOP + 1), Enu_TypeVariable.Force, 4, 3, True) & "\T65N\-Rd,Inf,r\=\T73=\T76" & GetStringInUnit(TabNRdInf(iOP + 1), Enu_TypeVariable.Force, 4, 3, True))

            AddLigneNDC(DTAB01 & BlocELU("DETNMCHORD") & "\T40N\-m,Sup,l\=\T48=\T51" & GetStringInUnit(NmSupG, Enu_TypeVariable.Force, 4, 3, True) & "\T65N\-m,Inf,l\=\T73=\T76" & GetStringInUnit(NmInfG, Enu_TypeVariable.Force, 4, 3, True))

            AddLigneNDC("\T40N\-m,Sup,r\=\T48=\T51" & GetStringInUnit(NmSupD, Enu_TypeVariable.Force, 4, 3, True) & "\T65N\-m,Inf,r\=\T73=\T76" & GetStringInUnit(NmInfD, Enu_TypeVariable.Force, 4, 3, True))
            AddLigneNDC(DTAB01 & BlocELU("DETVH") & "\T40V\-hm\=\T48=\T51" & GetStringInUnit(VhM, Enu_TypeVariable.Force, 4, 3, True))

            ' calculs en acier 

        Else
            ' Types 1, 4 and 5 use the original member heights for both openings. Types 2 and 3
            ' use the tee depths at each opening's position. Any other Type runs no branch and
            ' leaves VhM unchanged.
            Select Case MyBeam.Type
                Case 1, 4, 5
                    ' dimension de la poutre metallique 
                    hMembSup = MyBeam.HMembSupOri
                    hMembInf = MyBeam.HMembInfOri
                    Diam = MyBeam.Diametre ' trou de la poutre 

                    ' effort normaux de chaques cotés
                    RepartitionMomentAcier(MyBeam, MEdG, hMembSup, hMembInf, iOP, dG, NmSupG, NmInfG)
                    RepartitionMomentAcier(MyBeam, MEdD, hMembSup, hMembInf, iOP + 1, dG, NmSupD, NmInfD)

                    VhM = NmInfG - NmInfD
                    AddLigneNDC(DTAB01 & BlocELU("DETDG") & "\T40d\-G\=\T48=\T51" & GetString(dG, Enu_TypeVariable.Dimension))

                    AddLigneNDC(DTAB01 & BlocELU("DETMED") & "\T40M\-Ed,l\=\T48=\T51" & GetStringInUnit(MEdG, Enu_TypeVariable.Moment, 4, 3, True) & "\T65M\-Ed,r\=\T73=\T76" & GetStringInUnit(MEdD, Enu_TypeVariable.Moment, 4, 3, True))

                    AddLigneNDC(DTAB01 & BlocELU("DETNMCHORD") & "\T40N\-m,Sup,l\=\T48=\T51" & GetStringInUnit(NmSupG, Enu_TypeVariable.Force, 4, 3, True) & "\T65N\-m,Inf,l\=\T73=\T76" & GetStringInUnit(NmInfG, Enu_TypeVariable.Force, 4, 3, True))

                    AddLigneNDC("\T40N\-m,Sup,r\=\T48=\T51" & GetStringInUnit(NmSupD, Enu_TypeVariable.Force, 4, 3, True) & "\T65N\-m,Inf,r\=\T73=\T76" & GetStringInUnit(NmInfD, Enu_TypeVariable.Force, 4, 3, True))
                    AddLigneNDC(DTAB01 & BlocELU("DETVH") & "\T40V\-hm\=\T48=\T51" & GetStringInUnit(VhM, Enu_TypeVariable.Force, 4, 3, True))

                Case 2, 3

                    ' Depth at each opening's x position, so each side of the post gets its own
                    ' lever arm dGG or dGD.
                    MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(iOP).xPos, ySupG, yInfG)
                    MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(iOP + 1).xPos, ySupD, yInfD)
                    DiamO1 = MyBeam.Ouvertures(iOP).Diametre
                    DiamO2 = MyBeam.Ouvertures(iOP + 1).Diametre
                    ' calculs des centres de gravités 
                    RepartitionMomentAcier(MyBeam, MEdG, ySupG, yInfG, iOP, dGG, NmSupG, NmInfG)
                    RepartitionMomentAcier(MyBeam, MEdD, ySupD, yInfD, iOP + 1, dGD, NmSupD, NmInfD)
                    VhM = NmInfG - NmInfD
                    ' affichage résultats 
                    AddLigneNDC(DTAB01 & BlocELU("DETDG") & "\T40d\-G,l\=\T48=\T51" & GetString(dGG, Enu_TypeVariable.Dimension) & "\T65d\-G,r\=\T73=\T76" & GetString(dGD, Enu_TypeVariable.Dimension))

                    AddLigneNDC(DTAB01 & BlocELU("DETMED") & "\T40M\-Ed,l\=\T48=\T51" & GetStringInUnit(MEdG, Enu_TypeVariable.Moment, 4, 3, True) & "\T65M\-Ed,r\=\T73=\T76" & GetStringInUnit(MEdD, Enu_TypeVariable.Moment, 4, 3, True))

                    AddLigneNDC(DTAB01 & BlocELU("DETNMCHORD") & "\T40N\-m,Sup,l\=\T48=\T51" & GetStringInUnit(NmSupG, Enu_TypeVariable.Force, 4, 3, True) & "\T65N\-m,Inf,l\=\T73=\T76" & GetStringInUnit(NmInfG, Enu_TypeVariable.Force, 4, 3, True))

                    AddLigneNDC("\T40N\-m,Sup,r\=\T48=\T51" & GetStringInUnit(NmSupD, Enu_TypeVariable.Force, 4, 3, True) & "\T65N\-m,Inf,r\=\T73=\T76" & GetStringInUnit(NmInfD, Enu_TypeVariable.Force, 4, 3, True))
                    AddLigneNDC(DTAB01 & BlocELU("DETVH") & "\T40V\-hm\=\T48=\T51" & GetStringInUnit(VhM, Enu_TypeVariable.Force, 4, 3, True))

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Finds the lever arm between the centroids of the upper and lower tees at opening iOuv and
    ''' splits the moment into an equal and opposite chord force pair.
    ''' </summary>
    Private Sub RepartitionMomentAcier(MyBeam As Cls_Beam, MEd As Double, hMembSup As Double, hMembInf As Double, _
                                       iOuv As Integer, ByRef dG As Double, ByRef NmSup As Double, ByRef NmInf As Double)


        Dim Ac As Double
        Dim lMembInf As Double
        Dim d3 As Double
        Dim d2 As Double
        Dim Diam As Double = MyBeam.Ouvertures(iOuv).Diametre
        Dim Ic As Double
        Dim lMembSup As Double

        ' Only stiffened cells pass the ring width and ring thickness into the tee properties;
        ' other fillings pass zero, so the ring adds nothing.
        If MyBeam.Ouvertures(iOuv).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE Then
            lMembInf = MyBeam.RingWidth
            lMembSup = MyBeam.RingEp
        Else
            lMembInf = 0
            lMembSup = 0
        End If

        ' poutre métallique entre ouvertures
        ' --------------------------------

        Dim Yc As Double
        ' The tee depth is the member height less half the opening diameter. Yc comes back from
        ' CaracteristiquesTe and is subtracted from the member height to give the centroid
        ' distance.
        MyBeam.SectionInf.CaracteristiquesTe(hMembInf - Diam / 2, lMembInf, lMembSup, Ic, Ac, Yc)
        d3 = hMembInf - Yc ' mm
        MyBeam.SectionSup.CaracteristiquesTe(hMembSup - Diam / 2, lMembInf, lMembSup, Ic, Ac, Yc)
        d2 = hMembSup - Yc ' mm
        ' The lever arm is the sum of both distances.
        dG = d2 + d3

        ' effort normaux de chaques cotés
        NmSup = MEd / dG
        NmInf = -NmSup

    End Sub

End Module
