Option Strict Off
Option Explicit On

Imports System.Math

Partial Module Mod_NoteDeCalcul


#Region "Constantes privées"

#End Region

#Region "Variables Privées"
#End Region


#Region "vérification cisaillement pur"

    ''' <summary>
    ''' Prints the web shear-buckling check for one module. It first decides whether the check
    ''' applies at all and returns early if not; otherwise it derives the reduction factor chi, the
    ''' resistance VbRd and the ratio of the governing shear to that resistance. Heights and
    ''' thicknesses are in metres and yield strengths are in MPa.
    ''' </summary>
    Public Sub EditionCheckVoilementCisaillement(ByVal hModule As Double, ByVal tWSup As Double, ByVal tWInf As Double, _
                                                 ByVal tFSup As Double, ByVal tFInf As Double, ByVal VEdG As Double, ByVal VEdD As Double, _
                                                 ByVal FySup As Double, ByVal FyInf As Double, ByVal GammaM1 As Double)


        Dim cf As String
        Dim cLambda As String
        Dim Tw As Double
        Dim lambdaw, HWef, tetaFinal As Double
        Dim GVK, Racine3 As Double
        Dim fyMin As Double

        'Variables nécessaires au calcul
        Dim lambdaP, chi, LambdaTilde, VbRd, VEd, OMEGA, sousOMEGA As Double

        ' Clear web height between the flanges. The thinner of the two webs and the lower of the
        ' two yield strengths are used, so one value of each covers both tees.
        HWef = hModule - tFSup - tFInf
        Tw = Min(tWSup, tWInf)
        fyMin = Min(FyInf, FySup)
        ' Example: fyMin = 355 gives lambdaP = Sqrt(235/355) = 0.814.
        lambdaP = Sqrt(235 / fyMin)
        tetaFinal = 1.2F


        'Affichages de la note de calculs : étude du voilement élastique de l'âme
        AddLigneNDC(DTAB01 & BlocELU("DSBDIM") & "\T40h\-w\=\T48=\T51" & GetString(HWef, Enu_TypeVariable.Dimension) & "\T65t\-w\=\T73=\T76" & GetString(Tw, Enu_TypeVariable.Dimension))
        AddLigneNDC(DTAB01 & BlocELU("DPBFY") & "\T40f\-y\=\T48=\T51" & GetString(fyMin, Enu_TypeVariable.Pression) & "\T65\Se\s\T73=\T76" & Format(lambdaP, FORMATGAMMA))
        AddLigneNDC("\T40\Sh\s\T48=\T51" & Format(tetaFinal, "0.00"))

        ' Web slenderness against the limit 72·lambdaP/tetaFinal. Example: HWef = 0.57, Tw = 0.008
        ' gives lambdaw = 71.25, and the limit is 72·0.814/1.2 = 48.8, so the check is required.
        lambdaw = HWef / Tw
        LambdaTilde = 72 * lambdaP / tetaFinal

        ' Equality counts as "not required", and the same test is repeated below to leave the
        ' routine after printing the comparison line.
        If lambdaw <= LambdaTilde Then
            cLambda = " < "
            cf = BlocELU("DSBNOTREQUIRED")
        Else
            cLambda = " > "
            cf = BlocELU("DSBREQUIRED")
        End If

        ' The comparison line is printed in both cases, so the report always shows why the
        ' detailed check was or was not carried out.
        AddLigneNDC(DTAB01 & "h\-w\= / t\-w\= = " & Format(lambdaw, "0.00") & cLambda & "72 \Se\s / \Sh\s = " & Format(LambdaTilde, "0.00") & DTAB02 & cf)

        'si pas de vérification requise : sortie
        If lambdaw <= LambdaTilde Then
            Exit Sub
        End If

        'si vérification du voilement requise
        'détermination du coefficient de réduction de résistance au cisaillement
        GVK = lambdaw / (86.4 * lambdaP)
        ' Below 0.83/tetaFinal (0.692) the factor is capped at tetaFinal. Otherwise it falls as
        ' 0.83/GVK, giving 0.819 in the example.
        If GVK < 0.83 / tetaFinal Then
            chi = tetaFinal
        Else
            chi = 0.83 / GVK
        End If
        AddLigneNDC(DTAB01 & BlocELU("DSBSLENDER") & "\T40\Sl\s\-w\=\T48=\T51" & Format(GVK, "0.00"))
        AddLigneNDC(DTAB01 & BlocELU("DSBREDUCTION") & "\T40\Sc\s\-w\=\T48=\T51" & Format(chi, "0.00"))

        'détermination de la résistance au voilement par cisaillement
        Racine3 = Sqrt(3.0#)
        ' Converts MPa·m² to newtons, so VbRd is in the same force unit as VEd.
        sousOMEGA = 1000000
        ' Example continued with GammaM1 = 1.0: 0.819·0.57·0.008·355/1.732·10^6 ≈ 765 kN.
        VbRd = chi * HWef * Tw * fyMin / Racine3 / GammaM1 * sousOMEGA

        'vérification du voilement
        VEd = Max(Abs(VEdG), Abs(VEdD))
        OMEGA = VEd / VbRd

        AddLigneNDC(DTAB01 & BlocELU("DSBVED") & "\T40V\-Ed\=\T48=\T51" & GetString(VEd, Enu_TypeVariable.Force))
        AddLigneNDC(DTAB01 & BlocELU("DSBVBRD") & "\T40V\-bw,Rd\=\T48=\T51" & GetString(VbRd, Enu_TypeVariable.Force))
        AddLigneNDC(DTAB01 & BlocELU("DSBCHECK") & "\T40\SG\s\-Vbw\=\T48=\T51" & Format(OMEGA, FORMATGAMMA))
    End Sub
#End Region

#Region "détail du voilement par cisaillement"


    ''' <summary>
    ''' Gathers the combined internal forces and the equivalent height at one post or cell, then
    ''' delegates printing to EditionCheckVoilementCisaillement. iPost is 1-based and indexes
    ''' MyBeam.Ouvertures and MyBeam.SecOuv; iComb is 0-based and printed as iComb + 1.
    ''' </summary>
    Public Sub EditionDetailVoilementCisaillement(ByVal MyBeam As Cls_Beam, ByVal CoefComb() As List(Of Double), lVerif As Boolean, lPost As Boolean, ByVal iCasDeb As Integer, ByVal iCasFin As Integer, iPost As Integer, iComb As Integer, SymbolU As String)
        Dim iTron As Integer
        Dim Vedg, Vedd, Fyd, Fys, hEq As Double
        Dim xDeb, xFin As Double
        Dim NmChord(,) As Double
        Dim NmMember(,) As Double

        AddTitre(3, BlocELU("DETSHEARB"), 4)

        If lPost Then
            AddLigneNDC(DTAB01 & BlocELU("DSBPOSTSECT") & " " & Format(iPost, "0"))
        Else
            AddLigneNDC(DTAB01 & BlocELU("DSBCELLSECT") & " " & Format(iPost, "0"))
        End If

        Dim lCharges() As Boolean
        Dim PartMoment() As Double

        'Affichage des efforts
        If lVerif Then
            AddLigneNDC(DTAB01 & BlocELU("DSBCOMB") & " " & SymbolU & Format(iComb + 1, "0"))
        End If

        'ATTENTION, l'iCasDeb et iCasFin sont utiles pour renseigner les PartMoment renseignés par le vipel
        'Ils servent à la répartition (en fonction des aires d'acier) des efforts internes
        tabPoutres(iPoutreEnCours).ChargementsDefinis(lCharges)
        tabPoutres(iPoutreEnCours).LimitesFy(Fys, Fyd)
        CombineMNV(CoefComb(iComb), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, iCasDeb, iCasFin, lCharges, PartMoment, NmMember, NmChord)

        ' Types 1, 4 and 5 use the original beam height. Types 2 and 3 derive a local height, from
        ' the equivalent module at a post or from the section height at the opening position for a
        ' cell. Any other type leaves hEq at 0.
        Select Case MyBeam.Type
            Case 1, 4, 5
                hEq = MyBeam.HauteurOri
            Case 2, 3
                If lPost Then
                    ParametresEquivalentModule(MyBeam, iPost, xDeb, hEq, xFin)
                Else
                    Dim hetrou, dhtrou As Double
                    MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(iPost - 1).xPos, hetrou, dhtrou)
                    hEq = hetrou + dhtrou
                End If
        End Select


        ' A post is read at the section just after its opening's section, while a cell is read at
        ' the opening's own section.
        If lPost Then
            iTron = MyBeam.SecOuv(iPost - 1) + 1
        Else
            iTron = MyBeam.SecOuv(iPost - 1)
        End If

        ' Columns 0 and 1 hold the values on the left and right of the section; they are negated
        ' before use as VEd, and only their magnitudes matter in the check.
        Vedg = -NmMember(iTron, 0)
        Vedd = -NmMember(iTron, 1)

        EditionCheckVoilementCisaillement(hEq, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, Vedg, Vedd, Fys, Fyd, MyBeam.Gamma.GammaM1)

    End Sub
#End Region

#Region "Note détaillée du deversement"
    ''' <summary>
    ''' Combines the forces for one combination, splits them between the tees in proportion to the
    ''' steel areas, then prints the lateral-torsional check of one segment. CombineMNV must precede
    ''' RepartitionAcier, because it fills PartMoment and NmChord, which the split reads.
    ''' </summary>
    Public Sub EditionDetailDeversement(ByVal MyBeam As Cls_Beam, ByVal CoefComb() As List(Of Double), iVerif As Integer, ByVal iCasDeb As Integer, ByVal iCasFin As Integer, SymbolU As String, ByVal iSection As Integer, iComb As Integer, lIncendie As Boolean, Temp As Double)
        Dim lCharges() As Boolean
        Dim Fyd, Fys As Double
        Dim AireSup(), AireInf() As Double
        Dim PartMoment() As Double
        Dim NmChord(,), NmMember(,) As Double
        Dim lSup As Boolean
        Dim NmSupTroncon(,), NmInfTroncon(,) As Double


        AddTitre(3, BlocELU("DETLATBUCK"), 4)

        'Affichage des efforts
        AddLigneNDC(DTAB01 & BlocELU("COMBINATION") & " " & SymbolU & Format(iComb + 1, "0"))

        'ATTENTION, l'iCasDeb et iCasFin sont utiles pour renseigner les PartMoment renseignés par le vipel
        'Ils servent à la répartition (en fonction des aires d'acier) des efforts internes
        MyBeam.ChargementsDefinis(lCharges)
        MyBeam.LimitesFy(Fys, Fyd)
        MyBeam.GetAiresTes(AireInf, AireSup)
        CombineMNV(CoefComb(iComb), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, iCasDeb, iCasFin, lCharges, PartMoment, NmMember, NmChord)
        RepartitionAcier(MyBeam, PartMoment, NmChord, AireInf, AireSup, NmInfTroncon, NmSupTroncon)

        ' A positive ELUDeversement for this verification selects the top-flange check.
        ' NmInfTroncon is passed in that case and NmSupTroncon otherwise.
        lSup = MyBeam.Verifications(iVerif).ELUDeversement > 0
        If lSup Then
            EditionCheckDeversement(MyBeam, iSection, lSup, PartMoment, NmInfTroncon, iComb, lIncendie, Temp)
        Else
            EditionCheckDeversement(MyBeam, iSection, lSup, PartMoment, NmSupTroncon, iComb, lIncendie, Temp)
        End If

    End Sub

    ''' <summary>
    ''' Prints the buckling check of the compressed tee between two consecutive lateral restraints
    ''' of the chosen flange. It finds the restrained length, the section range and the moments over
    ''' it, the tee properties, a moment-shape factor C1, the critical force and, finally, the ratio
    ''' of the largest chord force to the buckling resistance, with reduced strength and stiffness
    ''' when lIncendie is set.
    ''' </summary>
    Public Sub EditionCheckDeversement(ByVal MyBeam As Cls_Beam, ByVal iTron As Integer, ByVal lSup As Boolean, ByVal Moments() As Double, ByVal NmChord(,) As Double, iComb As Integer, lIncendie As Boolean, Temp As Double)
        'iTRon est un numero de ttroncon (iTron = 0, pour le premier tronçon)
        Dim AlphaSem, alpha, bf, HChord, RayonCourbure As Double '--> caractéristiques de la section en tête de tronçon
        Dim hTeEq As Double
        Dim iFy, ChiLt As Double
        Dim tf, tw, Aef, Iy As Double
        Dim lambdaLT As Double
        Dim NcrMb, Lbar As Double
        Dim Fys, Fyd As Double
        Dim lCourbe As Boolean
        Dim lVarUnif As String
        Dim mat As String
        Dim xDeb, Lg As Double
        Dim i, j, iOuv, first, last As Integer
        Dim Rc As Double
        Dim NbPermTron As Double

        Dim Mpar, Mff As Double

        Dim tabxSect As New List(Of Double)

        MyBeam.LimitesFy(Fys, Fyd)
        'determinations des caracteristiques propres a la semelle superieure
        If lSup = True Then
            iFy = Fys
            AlphaSem = MyBeam.AlphaSemelleSup
        Else
            iFy = Fyd
            AlphaSem = MyBeam.AlphaSemelleInf
        End If

        ' For a curved beam (type 4), abscissas are angles, so lengths use the radius and
        ' positions are labelled s; otherwise they are labelled x.
        lCourbe = MyBeam.Type = 4
        If lCourbe Then
            'récupération des variables -> rayon de courbure
            RayonCourbure = MyBeam.RayCourbe
            alpha = MyBeam.AnglePoutreCourbe
            If lSup Then
                HChord = MyBeam.HMembSupOri
            Else
                ' The bottom chord offset is negated, so the bottom flange sits at radius
                ' RayonCourbure − HMembInfOri.
                HChord = -MyBeam.HMembInfOri
            End If
            lVarUnif = "s"
        Else
            lVarUnif = "x"
        End If

        ' Collects in their stored order the restrained abscissas that apply to the chosen flange.
        ' A restraint marked Both counts for either flange.
        For j = 0 To MyBeam.MaintienLateral.nbSectMaintenues - 1
            If lSup Then
                Select Case MyBeam.MaintienLateral.MaintienSection(j)
                    Case Cls_MaintienLateral.Enu_MaintienSection.Sup, Cls_MaintienLateral.Enu_MaintienSection.Both
                        tabxSect.Add(MyBeam.MaintienLateral.xSections(j))
                End Select
            Else
                Select Case MyBeam.MaintienLateral.MaintienSection(j)
                    Case Cls_MaintienLateral.Enu_MaintienSection.Inf, Cls_MaintienLateral.Enu_MaintienSection.Both
                        tabxSect.Add(MyBeam.MaintienLateral.xSections(j))
                End Select
            End If
        Next

        'Affichage des tronçons couvert par cette verif
        xDeb = tabxSect(iTron)
        Dim xFin As Double = tabxSect(iTron + 1)

        If lCourbe Then
            ' Curved case: arc length at the flange radius. Straight case: horizontal length over
            ' Cos of the flange slope, e.g. 3 m at AlphaSem = 0.1 gives 3/0.995 = 3.015 m.
            Lg = (RayonCourbure + HChord) * (xFin - xDeb)
        Else
            Lg = (xFin - xDeb) / Cos(AlphaSem)
        End If

        If lSup Then
            AddLigneNDC(DTAB01 & BlocELU("DLTBTOP"))
        Else
            AddLigneNDC(DTAB01 & BlocELU("DLTBBOT"))
        End If

        'affichage section début et fin
        Dim xpart1, xpart2 As Double

        If lCourbe Then
            ' Adds half of alpha to the angle before multiplying by the radius. For example R =
            ' 20, alpha = 0.5 and x = −0.25 print as s = 0.
            xpart1 = RayonCourbure * (xDeb + alpha / 2)
            xpart2 = RayonCourbure * (xFin + alpha / 2)
        Else
            xpart1 = xDeb
            xpart2 = xFin
        End If
        AddLigneNDC(DTAB01 & BlocELU("DLTBPART") & " " & lVarUnif & " = " & GetStringInUnit(xpart1, Enu_TypeVariable.LongueurNDC, 4, 3, True) & " " & BlocELU("DLTBAND") & " " & lVarUnif & " = " & GetStringInUnit(xpart2, Enu_TypeVariable.LongueurNDC, 4, 3, True))
        AddLigneNDC(DTAB01 & BlocELU("DLTBLENGTH") & "\T40L\T48=\T51" & GetStringInUnit(Lg, Enu_TypeVariable.LongueurNDC, 4, 3, True))

        ' *******************************************************
        '  Determination de la zone de moment constant
        ' que le moment critique de déversement doit être calculé
        ' *******************************************************

        first = 0
        Dim lEncore As Boolean = True
        If lCourbe Then
            ' Lbar is a tolerance of 1/1000 of the span (or of alpha), so a computation section
            ' lying just outside a restraint still counts. A 10 m span gives 0.01 m.
            Lbar = alpha / 1000 'comme seuil de correction d'effort
        Else
            Lbar = MyBeam.PorteeH / 1000 'comme seuil de correction d'effort
        End If
        ' first becomes the lowest section whose abscissa plus Lbar reaches xDeb.
        While lEncore And (first <= MyBeam.nSec - 1)
            If (MyBeam.xSec(first) + Lbar) >= xDeb Then
                lEncore = False
            Else
                first = first + 1
            End If
        End While

        lEncore = True
        last = MyBeam.nSec - 1
        ' last becomes the highest section whose abscissa minus Lbar does not exceed xFin; it
        ' stops at 0 at the lowest.
        While lEncore And (last > 0)
            If (MyBeam.xSec(last) - Lbar) <= xFin Then
                lEncore = False
            Else
                last = last - 1
            End If
        End While

        ' The end moments are taken at first and last. Mmax is the largest magnitude over the
        ' range, and Mbarre is the larger of the two end magnitudes, used below to scale sM.
        Dim sM As Double = MomentIsostatiqueTroncon(Moments, MyBeam.xSec, first, last)
        Dim MDebut As Double = Moments(first)
        Dim MFin As Double = Moments(last)
        Dim Mmax As Double = 0


        For i = first To last
            Mmax = Max(Mmax, Abs(Moments(i)))
        Next
        Dim Mbarre As Double = Max(Abs(Moments(first)), Abs(Moments(last)))

        'EFFORT MAX D'ACIER
        Dim nsupMax As Double = 0
        For iOuv = 0 To MyBeam.Ouvertures.Count - 1
            If MyBeam.SecOuv(iOuv) >= first And MyBeam.SecOuv(iOuv) < last Then
                nsupMax = Max(nsupMax, NmChord(iOuv, 0))
                nsupMax = Max(nsupMax, NmChord(iOuv, 1))
            End If
        Next

        AddLigneNDC(DTAB01 & BlocELU("DLTBMOMEXT") & "\T40M\-end,l\= \T48=\T51" & GetString(MDebut, Enu_TypeVariable.Moment) & "\T65M\-end,r\= \T73=\T76" & GetString(MFin, Enu_TypeVariable.Moment))
        AddLigneNDC(DTAB01 & BlocELU("DLTBMOMMAX") & "\T40M\-Ed\=\T48=\T51" & GetString(Mmax, Enu_TypeVariable.Moment))
        AddLigneNDC(DTAB01 & BlocELU("DLTBFORMAX") & "\T40N\-Ed\=\T48=\T51" & GetString(nsupMax, Enu_TypeVariable.KiloNewton))

        ' *******************************************************
        '  Determination des caracteristiques (AeffTe, IzTe, iFy)
        '   equiv                                                *
        ' *******************************************************
        If lSup = True Then
            bf = MyBeam.SectionSup.Bf
            tf = MyBeam.SectionSup.Tf
            tw = MyBeam.SectionSup.Tw
            Rc = MyBeam.SectionSup.Rc
        Else
            bf = MyBeam.SectionInf.Bf
            tf = MyBeam.SectionInf.Tf
            tw = MyBeam.SectionInf.Tw
            Rc = MyBeam.SectionInf.Rc
        End If

        ' For types 1, 4 and 5 the tee height is the constant depth from the flange to the
        ' opening's mid-height. For types 2 and 3 it is derived over [xDeb, xFin].
        Select Case MyBeam.Type
            Case 1, 4, 5
                If lSup Then 'Hauteur Te dans le cas général
                    hTeEq = MyBeam.HauteurOri - MyBeam.HMembInfOri - MyBeam.Diametre / 2
                Else
                    hTeEq = MyBeam.HMembInfOri - MyBeam.Diametre / 2
                End If

            Case 2, 3
                hTeEq = HauteurTeCritereDeversementHVariable(MyBeam, xDeb, xFin)
        End Select

        ' Aef depends on iFy, so it changes with the selected flange's yield strength. Iy holds
        ' the value returned by InertieZTe.
        Aef = AireEfficaceTe(bf, tf, tw, Rc, hTeEq, iFy)
        Iy = InertieZTe(bf, tf, tw, Rc, hTeEq)

        AddLigneNDC(DTAB01 & BlocELU("DLTBPROPERTIES") & "\T40A\-0\=\T48=\T51" & GetString(Aef, Enu_TypeVariable.AireDimension) & "\T65I\-z,0\=\T73=\T76" & GetString(Iy, Enu_TypeVariable.InertieCM4))
        AddLigneNDC(DTAB01 & BlocELU("DLTBFY") & "\T40f\-y\=\T48=\T51" & GetString(iFy, Enu_TypeVariable.Pression))
        AddLigneNDC(DTAB01 & BlocELU("DLTBHTEE") & "\T40h\-Te\=\T48=\T51" & GetString(hTeEq, Enu_TypeVariable.Dimension))

        ' *******************************************************
        '   Calcul du coefficient de courbure C1
        ' *******************************************************

        mat = "0.000"

        Dim facteurTempY As Double = 10 ^ 6
        Dim bParam As Double
        Dim kc1 As Double
        ' With both end moments zero, C1 is fixed at 1.132 and no end-moment ratio is printed.
        If Mbarre = 0 Then
            kc1 = 1.132
            AddLigneNDC(DTAB01 & BlocELU("DLTBISO") & "\T40C\-1\=\T48=\T51" & Format(kc1, mat))
        Else
            ' bParam is the smaller end moment over the larger, so it lies in [−1, 1]. For example
            ' MDebut = 100 and MFin = −50 give −0.5, and equal magnitudes use MDebut/MFin.
            If Abs(MDebut) > Abs(MFin) Then
                bParam = MFin / MDebut
            Else
                bParam = MDebut / MFin
            End If
            ' Example: sM = 80 and Mbarre = 100 give Mpar = 0.8.
            Mpar = sM / Mbarre 'moment moyen reduit
            kc1 = CoefficientC1Deversement(Mmax, Mbarre, bParam, Mpar)

            AddLigneNDC(DTAB01 & BlocELU("DLTBMPAR") & "\T40\Sb\s\T48=\T51" & Format(bParam, mat) & "\T65\Sm\s\T73=\T76" & Format(Mpar, mat))
            AddLigneNDC(DTAB01 & BlocELU("DLTBC1") & "\T40C\-1\=\T48=\T51" & Format(kc1, mat))

        End If

        ' *******************************************************
        '   Calcul de la longueur totale et du moment critique
        '   elastique de DEVERSEMENT
        ' *******************************************************

        NcrMb = kc1 * (PI ^ 2) * 210000 * facteurTempY * Iy / (Lg ^ 2)
        AddLigneNDC(DTAB01 & BlocELU("DLTBCRITICALN") & "\T40N\-cr\=\T48=\T51" & GetString(NcrMb, Enu_TypeVariable.Force))


        'REDUCTION Fy en Feu pour l'elancement relatif
        Dim kyFeu As Double = 1
        Dim kE As Double = 1
        Dim AddTitreFeu As String = ""
        Dim kE2 As Double
        Dim GammaLatb As Double
        Dim kFYLat As Double
        ' In fire, the resistance is scaled by the yield reduction kFYLat, and the slenderness by
        ' Sqrt(kFYLat/kE2). GammaLatb switches to the fire factor.
        If lIncendie Then
            EditionTemperatureDetaillee(Temp, "\Sq\s")
            kFYLat = ReductionFy(Temp)
            kE2 = ReductionYoung(Temp)
            kE = kFYLat
            kyFeu = Sqrt(kFYLat / kE2)
            SauteLigne()
            AddLigneNDC(DTAB01 & BlocFEU("REDUCTIONF") & "\T40k\-y,\Sq\s\=\T48=\T51" & GetStringInUnit(kFYLat, Enu_TypeVariable.SansDimension, 4, 3, False) & "\T65k\-E,\Sq\s\=\T73=\T76" & GetStringInUnit(kE2, Enu_TypeVariable.SansDimension, 4, 3, False))
            AddTitreFeu = ",fi"
            GammaLatb = MyBeam.Gamma.GammaMFeu
        Else
            GammaLatb = MyBeam.Gamma.GammaM1
        End If

        ' Example: Aef = 0.003 m² and iFy = 355 give a squash load of 1065 kN; with Ncr = 230 kN,
        ' lambdaLT = Sqrt(4.63) = 2.15 at normal temperature.
        lambdaLT = kyFeu * Sqrt(Aef * iFy * facteurTempY / NcrMb)


        ' The fire case uses a curve that also takes iFy, and the normal case uses curve C.
        If lIncendie Then
            ChiLt = CourbeReductionFeu(lambdaLT, iFy)
        Else
            ChiLt = CourbeReductionC(lambdaLT)
        End If


        NbPermTron = kE * ChiLt * Aef * iFy * facteurTempY / GammaLatb


        ' The check ratio is the largest chord force over the buckling resistance; nsupMax = 0
        ' gives 0.
        Mff = nsupMax / NbPermTron

        AddLigneNDC(DTAB01 & BlocELU("DLTBLAMBDAB") & "\T40\Sl\s\-b" & AddTitreFeu & "\=\T48=\T51" & Format(lambdaLT, mat))
        AddLigneNDC(DTAB01 & BlocELU("DLTBKHI") & "\T40\Sc\s\-" & AddTitreFeu & "\=\T48=\T51" & Format(ChiLt, mat))
        If lIncendie Then
            AddLigneNDC(DTAB01 & BlocELU("DLTBGFACTOR") & "\T40\Sg\s\-M,fi\=\T48=\T51" & Format(GammaLatb, mat))
        Else
            ' Prints GammaM1 directly, which is the same value as GammaLatb in this branch.
            AddLigneNDC(DTAB01 & BlocELU("DLTBGFACTOR") & "\T40\Sg\s\-M1\=\T48=\T51" & Format(MyBeam.Gamma.GammaM1, mat))
        End If

        AddLigneNDC(DTAB01 & BlocELU("DLTBNRESIST") & "\T40N\-b,Rd" & AddTitreFeu & "\=\T48=\T51" & GetString(NbPermTron, Enu_TypeVariable.Force))
        AddLigneNDC(DTAB01 & BlocELU("DLTBCHECK") & "\T40\SG\s\-LT" & AddTitreFeu & "\=\T48=\T51" & Format(Mff, mat))

    End Sub

#End Region

#Region "flexion de la section brute"
    ''' <summary>
    ''' Prints the gross-section bending check at one post or cell for one combination. For a
    ''' composite beam it first bounds the slab compression by the connectors, the concrete and the
    ''' steel, and converts that into a depth of concrete block. With lMixte False it calls the
    ''' steel-only check with GammaM0.
    ''' </summary>
    Public Sub EditionDetailFlexionSectionBrute(ByVal MyBeam As Cls_Beam, ByVal lMixte As Boolean, ByVal lIncendie As Boolean, ByVal CoefComb() As List(Of Double), ByVal iCasDeb As Integer, ByVal iCasFin As Integer, ByVal lPost As Boolean, iReference As Integer, iComb As Integer, ByVal lTemp As Boolean, ByVal MyTemp As Double, kyTemp As Double, kyTempCl4 As Double)
        Dim GammaC, GammaM0, GammaVes, GammaVei As Double
        Dim lCharges() As Boolean
        Dim Fyd, Fys As Double
        Dim NmChord(,) As Double
        Dim NmMember(,) As Double
        Dim Vdg, Vdd, NchordMax As Double
        Dim nSec As Integer
        Dim nSecScript As String
        Dim fckDalle, eDalle, be As Double
        Dim lMixteLocal As Boolean = True
        Dim ls, enrob, MomentFin As Double
        Dim PartMoment() As Double
        Dim hDroite, hGauche As Double

        'donnees
        'fyd ou fys --> montant voulu
        'iReference --> numéro de section (ouverte ou pas)
        '               ou numéro de troncon
        'lPost --> Montant (Post / Cell)
        'iComb --> numéro de la combinaison à évaluer

        'extraction des informations
        AddTitre(3, BlocELU("DETMBENDINGGS"), 4)

        ' A post's section comes from IndiceSectionMontant, which also supplies its label. A cell
        ' (1-based iReference) uses the section of its opening.
        If lPost Then
            Call IndiceSectionMontant(MyBeam, iReference, nSec, nSecScript)
            AddLigneNDC(DTAB01 & nSecScript & " (" & BlocELU("SECTION") & " " & Format(nSec + 1, "0") & ") - " & BlocELU("COMBINATION") & " U" & Format(iComb + 1, ""))
        Else
            nSec = MyBeam.SecOuv(iReference - 1)
            AddLigneNDC(DTAB01 & BlocELU("DSBCELLSECT") & " " & Format(iReference, "0") & " (" & BlocELU("SECTION") & " " & Format(nSec + 1, "0") & ") - " & BlocELU("COMBINATION") & " U" & Format(iComb + 1, ""))
        End If

        tabPoutres(iPoutreEnCours).ChargementsDefinis(lCharges)
        tabPoutres(iPoutreEnCours).LimitesFy(Fys, Fyd)

        'ATTENTION, l'iCasDeb et iCasFin sont utiles pour renseigner les PartMoment renseignés par le vipel
        'Ils servent à la répartition (en fonction des aires d'acier) des efforts internes
        Call CombineMNV(CoefComb(iComb), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, iCasDeb, iCasFin, lCharges, PartMoment, NmMember, NmChord)
        ' PartMoment and NmChord are only filled once CombineMNV has run, so the moment and the
        ' shears are read after it. The shears are taken from NmChord columns 0 and 1, negated.
        MomentFin = PartMoment(nSec)

        Vdg = -NmChord(nSec, 0)
        Vdd = -NmChord(nSec, 1)

        If lMixte Then  'flexion de la section brute avec chargements mixte

            fckDalle = MyBeam.Dalle.Beton.ResistanceCompression
            ' A fire or temperature case swaps all four partial factors for their fire values, and
            ' the same connection factor applies to both sides.
            If lIncendie Or lTemp Then
                GammaM0 = MyBeam.Gamma.GammaMFeu 'gammaM sur les aciers
                GammaC = MyBeam.Gamma.GammaCFeu 'gammaC sur le dalle
                GammaVes = MyBeam.Gamma.GammaVFeu 'gammaV sur la connexion
                GammaVei = MyBeam.Gamma.GammaVFeu
            Else
                GammaM0 = MyBeam.Gamma.GammaM0
                GammaC = MyBeam.Gamma.GammaC
                GammaVes = MyBeam.GetGammaV(1) 'gammaV sur la connexion
                GammaVei = MyBeam.GetGammaV(2) 'gammaV sur la connexion
            End If

            '**********************************************************
            'calcul de l'effort dans la dalle
            ls = MyBeam.xSec(nSec)
            eDalle = MyBeam.Dalle.EpaisseurResistante()
            Call MyBeam.HauteurSectionDroite(ls, hGauche, hDroite)
            be = LargeurParticipanteMixte(ls, MyBeam.PorteeH, MyBeam)

            ' Zero effective width gives no slab force, so NchordMax = 0 and enrob equals the full
            ' slab thickness.
            If be = 0 Then 'cas dynamometre, on considere que R-c=0
                NchordMax = 0
            Else
                ' lMixteLocal is set True above and never changed, so the connector-based branch
                ' is always taken.
                If lMixteLocal Then
                    'calcul de la résistance des connecteurs
                    Dim RWebSup As Double = ResistanceConnexionMixte(ls, MyBeam.PorteeH, MyBeam.Dalle, GammaVes, GammaVei, False, True)
                    Dim RWebInf As Double = ResistanceConnexionMixte(ls, MyBeam.PorteeH, MyBeam.Dalle, GammaVes, GammaVei, False, False)
                    Dim Rwebmin As Double = Min(RWebSup, RWebInf)
                    'calcul de la résistance du béton
                    Dim FBeton As Double = CalculResistanceBeton(ls, be, MyBeam.Dalle, GammaC)
                    'calcul de la résistance des chords
                    Dim FAcier As Double = CalculResistanceAcierOuverture(MyBeam, GammaM0, 0, 0)

                    'comparaisons
                    If Rwebmin > Min(FAcier, FBeton) Then
                        NchordMax = MyBeam.Dalle.EpaisseurResistante()
                    Else
                        NchordMax = Rwebmin * GammaC / (0.85 * fckDalle * be * 10 ^ 6)
                    End If
                Else
                    NchordMax = eDalle
                End If
            End If


            'calcul des ctes geometriques
            enrob = MyBeam.Dalle.Epaisseur - NchordMax

            'affichage de la note de calculs
            EditionCheckFlexionSectionBruteMixte(MyBeam, hGauche, hDroite, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, MyBeam.SectionSup.Tf, _
                                                 MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, MyBeam.SectionSup.Rc, _
                                                 MyBeam.SectionInf.Rc, be, NchordMax, enrob, Fys, Fyd, fckDalle, lIncendie, lTemp, _
                                                 MyTemp, kyTemp, kyTempCl4, GammaM0, GammaC, MomentFin, Vdg, Vdd)
        Else 'flexion de la section brute sans chargements mixte


            ' The steel-only check uses the section heights either side of the chosen section, and
            ' it passes the temperature and class-4 reduction factors through unchanged.
            Call MyBeam.HauteurSectionDroite(MyBeam.xSec(nSec), hGauche, hDroite)
            EditionCheckFlexionSectionBrute(hGauche, hDroite, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, _
                                            MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, _
                                            Fys, Fyd, lTemp, MyTemp, kyTemp, kyTempCl4, MyBeam.Gamma.GammaM0, MomentFin, Vdg, Vdd)
        End If
    End Sub
#End Region


End Module
