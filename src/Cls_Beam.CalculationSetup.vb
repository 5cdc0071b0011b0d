Imports LorlaZo.Mod_Declarations
Partial Public Class Cls_Beam

    'Informations relatives aux chargements

    ''' <summary>
    ''' Computes the plastic moment resistances of the upper and lower tees left at opening iOuv and
    ''' returns them through the ByRef arguments.
    ''' </summary>
    Public Sub MomentPlastiqueTes(ByVal iOuv As Integer, ByVal lIncendie As Boolean, ByRef MplRdSup As Double, ByRef MplRdInf As Double)
        Dim bRing As Double, gammaM As Double
        Dim diametreOuv As Double = Ouvertures(iOuv).Diametre
        If lIncendie Then
            gammaM = Gamma.GammaMFeu
        Else
            gammaM = Gamma.GammaM0
        End If
        Dim fyf As Double, fyMin As Double, fyw As Double
        Dim hInf As Double = HauteurMembInf(Ouvertures(iOuv).xPos)
        ' The upper tee height is the full height less the lower chord height, both taken at the
        ' opening centre.
        Dim hSup As Double = HauteurPoutre(Ouvertures(iOuv).xPos) - hInf
        Dim tRing As Double
        ' Only stiffened cells contribute a ring. For open cells and any other fill type, bRing
        ' and tRing keep their default of zero.
        Select Case Ouvertures(iOuv).Remplissage
            Case Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
                bRing = Ouvertures(iOuv).bRing
                tRing = Ouvertures(iOuv).tRing
            Case Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
                bRing = 0
                tRing = 0
        End Select
        ' lNewBase picks which steel property source gives the yield strength. Flange and web get
        ' their own value for their own thickness, divided by gammaM.
        If lNewBase Then
            fyf = SectionSup.AcierNew.LimiteFy(SectionSup.Tf) / gammaM
            fyw = SectionSup.AcierNew.LimiteFy(SectionSup.Tw) / gammaM
        Else
            fyf = SectionSup.Acier.LimiteFy(NormeAcier, SectionSup.Tf) / gammaM
            fyw = SectionSup.Acier.LimiteFy(NormeAcier, SectionSup.Tw) / gammaM
        End If
        fyMin = Math.Min(fyf, fyw)
        ' The tee depth is the chord height minus half the opening diameter, e.g. hSup 300 and
        ' diameter 400 give a depth of 100.
        MplRdSup = SectionSup.MomentPlastiqueTe(hSup - diametreOuv / 2, bRing, tRing, fyf, fyw, fyMin)
        ' The lower tee repeats the same steps with its own steel and thicknesses, since the two
        ' chords can differ.
        If lNewBase Then
            fyf = SectionInf.AcierNew.LimiteFy(SectionInf.Tf) / gammaM
            fyw = SectionInf.AcierNew.LimiteFy(SectionInf.Tw) / gammaM
        Else
            fyf = SectionInf.Acier.LimiteFy(NormeAcier, SectionInf.Tf) / gammaM
            fyw = SectionInf.Acier.LimiteFy(NormeAcier, SectionInf.Tw) / gammaM
        End If
        fyMin = Math.Min(fyf, fyw)
        MplRdInf = SectionInf.MomentPlastiqueTe(hInf - diametreOuv / 2, bRing, tRing, fyf, fyw, fyMin)
    End Sub

    ''' <summary>
    ''' Returns the gross mass for isolated web openings and the net mass for every other cut type.
    ''' </summary>
    Public Function MasseAcierPP() As Double
        Dim lBrute As Boolean = Decoupe = Enu_TypeDecoupe.IsolatedWebOpening
        Return MasseAcier(lBrute)
    End Function

    Public Function MasseAcierNette() As Double
        Return MasseAcier(False)
    End Function

    ''' <summary>
    ''' Sums the steel mass of the stiffeners placed around isolated openings. Openings with no
    ''' longitudinal stiffening add nothing.
    ''' </summary>
    Public Function MasseRaidisseursLWO() As Double
        Dim nbRaidisseurs As Double, longueur As Double, masse As Double
        Dim volume As Double = 0
        masse = 0
        For iOuv As Integer = 0 To Ouvertures.Count - 1
            Select Case Ouvertures(iOuv).RaidissageLongi
                Case Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
                    nbRaidisseurs = 4
                    With Ouvertures(iOuv)
                        ' Each longitudinal stiffener runs the opening width plus aVs beyond each
                        ' side, e.g. width 600 and aVs 50 give 700.
                        longueur = .Largeur + 2 * .Raidisseur.aVs
                        volume += nbRaidisseurs * longueur * .Raidisseur.bSl * .Raidisseur.tSl
                    End With
                Case Cls_Ouverture.Enu_RaidissageLongi.SingleSided
                    nbRaidisseurs = 2
                    With Ouvertures(iOuv)
                        longueur = .Largeur + 2 * .Raidisseur.aVs
                        volume += nbRaidisseurs * longueur * .Raidisseur.bSl * .Raidisseur.tSl
                    End With
                    ' Vertical stiffening is only counted in the single-sided branch. Its length
                    ' is the clear web depth between flanges less two stiffener thicknesses.
                    If Ouvertures(iOuv).lRaidissageVertical Then
                        With Ouvertures(iOuv)
                            longueur = SectionSup.Ht - 2 * SectionSup.Tf - 2 * .Raidisseur.tSl
                            volume += longueur * .Raidisseur.bSl * .Raidisseur.tSl
                        End With
                    End If
            End Select
        Next
        masse = volume * CDbl(RHOACIER)
        Return masse
    End Function

    ''' <summary>
    ''' Multiplies the beam volume by RHOACIER. With lBrute True the solid beam is kept; with False,
    ''' opening voids are subtracted and ring stiffeners are added.
    ''' </summary>
    Private Function MasseAcier(ByVal lBrute As Boolean) As Double
        Dim masse As Double = 0
        Dim aireAnneau As Double, volume As Double, volumeAnneau As Double
        Select Case Type
            Case 1, 5, 8, 9
                ' Prismatic beams use the cross-section area at the left end times the horizontal
                ' span.
                volume = AireDroite(0) * PorteeH
            Case 4
                Dim aireConges As Double, angle As Double, aireSemelleInf As Double, aireSemelleSup As Double, aireAmes As Double
                angle = AnglePoutreCourbe
                ' The arc length along the curved axis is the radius times the angle.
                Dim longueurArc As Double = RayCourbe * angle
                aireSemelleSup = SectionSup.Bf * SectionSup.Tf
                aireSemelleInf = SectionInf.Bf * SectionInf.Tf
                aireConges = 0.42920367320510344 * (SectionSup.Rc ^ 2 + SectionInf.Rc ^ 2)
                ' Web heights come from the left-end chord heights only, so the curved beam is
                ' taken at constant depth.
                aireAmes = (HMembSupOri - SectionSup.Tf) * SectionSup.Tw + (HMembInfOri - SectionInf.Tf) * SectionInf.Tw
                volume = (aireSemelleSup + aireSemelleInf + aireConges + aireAmes) * longueurArc
            Case 2, 3
                Dim hAmeInfExt As Double, hAmeInfOri As Double, hAmeSupExt As Double, hAmeSupOri As Double, penteInf As Double
                Dim penteSup As Double = AlphaSemelleSup
                penteInf = AlphaSemelleInf
                Dim volumeSemelleInf As Double
                ' Dividing the horizontal span by cos(atan(slope)) gives the sloped flange length;
                ' a slope of 0.1 gives a factor of about 1.005.
                Dim volumeSemelleSup As Double = (SectionSup.Bf * SectionSup.Tf + 0.42920367320510344 * SectionSup.Rc ^ 2) * PorteeH / Math.Cos(Math.Atan(penteSup))
                volumeSemelleInf = (SectionInf.Bf * SectionInf.Tf + 0.42920367320510344 * SectionInf.Rc ^ 2) * PorteeH / Math.Cos(Math.Atan(penteInf))
                hAmeSupOri = HauteurOri - HMembInfOri - SectionSup.Tf
                hAmeSupExt = HauteurExt - HMembInfExt - SectionSup.Tf
                hAmeInfOri = HMembInfOri - SectionInf.Tf
                hAmeInfExt = HMembInfExt - SectionInf.Tf
                ' Webs are trapezoids, so each web uses the mean of its end heights, e.g. heights
                ' 300 and 500 give an average of 400 times Tw over the span.
                volume = volumeSemelleSup + volumeSemelleInf + PorteeH * SectionSup.Tw * (hAmeSupOri + hAmeSupExt) / 2 + PorteeH * SectionInf.Tw * (hAmeInfOri + hAmeInfExt) / 2
        End Select
        If Not lBrute Then
            For iOuv As Integer = 0 To Ouvertures.Count - 1
                Select Case Ouvertures(iOuv).Shape
                    Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                        If Ouvertures(iOuv).Remplissage <> Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                            ' The void is the disk area times the mean of the two web thicknesses.
                            ' Closed cells keep their web.
                            volume -= Ouvertures(iOuv).Diametre ^ 2 * Math.PI / 4 * (SectionSup.Tw + SectionInf.Tw) / 2
                        End If
                        If Ouvertures(iOuv).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE Then
                            ' Stiffened cells add back an annulus whose outer diameter is the
                            ' opening diameter, swept over RingWidth.
                            aireAnneau = Math.PI / 4 * (Ouvertures(iOuv).Diametre ^ 2 - (Ouvertures(iOuv).Diametre - RingEp) ^ 2)
                            volumeAnneau = aireAnneau * RingWidth
                            volume += volumeAnneau
                        End If
                    Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                        ' Rectangular voids use only the upper web thickness.
                        volume -= Ouvertures(iOuv).Largeur * Ouvertures(iOuv).Hauteur * SectionSup.Tw
                End Select
            Next
        End If
        masse = CDbl(RHOACIER) * volume
        Return masse
    End Function

    ''' <summary>
    ''' Gives the area of the section at xPos as the sum of the two tees, split at the lower chord
    ''' height.
    ''' </summary>
    Public Function AireDroite(ByVal xPos As Double) As Double
        Dim hInf As Double = HauteurMembInf(xPos)
        Dim hSup As Double = HauteurPoutre(xPos) - hInf
        Return SectionInf.AireSectionTe(hInf) + SectionSup.AireSectionTe(hSup)
    End Function

    ''' <summary>
    ''' Writes the self-weight as a uniform vertical load on the first distributed load of load case
    ''' 0, so that entry must exist. InitialiseChargements calls this and then copies the result to
    ''' case 4 for composite beams.
    ''' </summary>
    Public Sub MAJ_PoidsPropre()
        Dim poidsLineique As Double
        Dim iCharge As Integer
        Dim lBrute As Boolean = False
        ' Isolated openings use the gross steel mass, while cellular beams use the net mass.
        If Decoupe = Enu_TypeDecoupe.IsolatedWebOpening Then
            lBrute = True
        End If
        Select Case Type
            Case 5, 9
                ' With lAutoPP, the slab and deck masses per unit length are added to the steel
                ' mass before scaling by G. Otherwise EquivalentQ times LargeurSurfacicLoad is
                ' added directly as a load per unit length.
                If Dalle.lAutoPP Then
                    poidsLineique = (MasseAcier(lBrute) / PorteeH + Dalle.GetMasseLineic(LargeurSurfacicLoad) + Dalle.GetMasseLineicBac(LargeurSurfacicLoad)) * G
                Else
                    poidsLineique = MasseAcier(lBrute) / PorteeH * G + Dalle.EquivalentQ * LargeurSurfacicLoad
                End If
            Case 1, 8
                poidsLineique = MasseAcier(lBrute) * G / PorteeH
            Case 2, 3
                ' Tapered and curved beams spread the mass over the developed length rather than
                ' the horizontal span.
                poidsLineique = MasseAcier(lBrute) * G / LongueurDeveloppee()
            Case 4
                poidsLineique = MasseAcier(lBrute) * G / LongueurDeveloppee()
        End Select
        iCharge = 0
        Chargements(iCharge).DistributedLoads(0).ForceQ1 = poidsLineique
        Chargements(iCharge).DistributedLoads(0).ForceQ2 = poidsLineique
        ' The self-weight always covers the full horizontal span, from 0 to PorteeH.
        Chargements(iCharge).DistributedLoads(0).xPos1 = 0
        Chargements(iCharge).DistributedLoads(0).xPos2 = PorteeH
        Chargements(iCharge).DistributedLoads(0).Type = Cls_ForceRepartie.Enu_Orientation.Verticale
    End Sub

    ''' <summary>
    ''' Rows are combinations and columns are load cases 0 to 4. Column 0 takes the gamma G factors,
    ''' and columns 1 and 2 take the psi factors of Chargements(1) and Chargements(2). Columns 3 and
    ''' 4 are weighted only in the ELCU and ELCS rows.
    ''' </summary>
    Public Sub MAJ_CoefficientsCombinaisons()
        ' ULS rows 0 and 1 use GammaGSup, with case 1 leading and then case 2 leading. The other
        ' case is taken at GammaQ times Psi0, e.g. 1.5 × 0.7 = 1.05. Rows 2 and 3 repeat this with
        ' GammaGInf.
        CoefCombELU(0)(0) = Gamma.GammaGSup
        CoefCombELU(0)(1) = Gamma.GammaQ
        CoefCombELU(0)(2) = Gamma.GammaQ * Chargements(2).Psi0
        CoefCombELU(0)(3) = 0
        CoefCombELU(0)(4) = 0
        CoefCombELU(1)(0) = Gamma.GammaGSup
        CoefCombELU(1)(1) = Gamma.GammaQ * Chargements(1).Psi0
        CoefCombELU(1)(2) = Gamma.GammaQ
        CoefCombELU(1)(3) = 0
        CoefCombELU(1)(4) = 0
        CoefCombELU(2)(0) = Gamma.GammaGInf
        CoefCombELU(2)(1) = Gamma.GammaQ
        CoefCombELU(2)(2) = Gamma.GammaQ * Chargements(2).Psi0
        CoefCombELU(2)(3) = 0
        CoefCombELU(2)(4) = 0
        CoefCombELU(3)(0) = Gamma.GammaGInf
        CoefCombELU(3)(1) = Gamma.GammaQ * Chargements(1).Psi0
        CoefCombELU(3)(2) = Gamma.GammaQ
        CoefCombELU(3)(3) = 0
        CoefCombELU(3)(4) = 0
        ' SLS rows are case 1 alone, case 1 plus Psi0 times case 2, case 2 alone, and case 2 plus
        ' Psi0 times case 1, all with column 0 at 1.
        CoefCombELS(0)(0) = 1
        CoefCombELS(0)(1) = 1
        CoefCombELS(0)(2) = 0
        CoefCombELS(0)(3) = 0
        CoefCombELS(0)(4) = 0
        CoefCombELS(1)(0) = 1
        CoefCombELS(1)(1) = 1
        CoefCombELS(1)(2) = Chargements(2).Psi0
        CoefCombELS(1)(3) = 0
        CoefCombELS(1)(4) = 0
        CoefCombELS(2)(0) = 1
        CoefCombELS(2)(1) = 0
        CoefCombELS(2)(2) = 1
        CoefCombELS(2)(3) = 0
        CoefCombELS(2)(4) = 0
        CoefCombELS(3)(0) = 1
        CoefCombELS(3)(1) = Chargements(1).Psi0
        CoefCombELS(3)(2) = 1
        CoefCombELS(3)(3) = 0
        CoefCombELS(3)(4) = 0
        ' Fire rows keep column 0 at 1 and take each variable case at its Psi1 or Psi2 factor.
        CoefCombFeu(0)(0) = 1
        CoefCombFeu(0)(1) = Chargements(1).Psi1
        CoefCombFeu(0)(2) = Chargements(2).Psi2
        CoefCombFeu(0)(3) = 0
        CoefCombFeu(0)(4) = 0
        CoefCombFeu(1)(0) = 1
        CoefCombFeu(1)(1) = Chargements(1).Psi2
        CoefCombFeu(1)(2) = Chargements(2).Psi2
        CoefCombFeu(1)(3) = 0
        CoefCombFeu(1)(4) = 0
        CoefCombFeu(2)(0) = 1
        CoefCombFeu(2)(1) = Chargements(1).Psi2
        CoefCombFeu(2)(2) = Chargements(2).Psi1
        CoefCombFeu(2)(3) = 0
        CoefCombFeu(2)(4) = 0
        ' These single rows zero cases 0 to 2 and weight only cases 3 and 4.
        CoefCombELCU(0)(0) = 0
        CoefCombELCU(0)(1) = 0
        CoefCombELCU(0)(2) = 0
        CoefCombELCU(0)(3) = Gamma.GammaQ
        CoefCombELCU(0)(4) = Gamma.GammaGSup
        CoefCombELCS(0)(0) = 0
        CoefCombELCS(0)(1) = 0
        CoefCombELCS(0)(2) = 0
        CoefCombELCS(0)(3) = 1
        CoefCombELCS(0)(4) = 1
    End Sub

    ''' <summary>
    ''' Sections must be placed before loads are analysed. The verification arrays are then sized
    ''' for the cut type, and the unused ones are set to Nothing.
    ''' </summary>
    Public Sub InitialiseCalculs()
        If Type = 4 Then
            InitialiseSectionPoutreCourbe()
        Else
            InitialiseSectionPoutreDroite()
        End If
        InitialiseChargements()
        ' Isolated openings use VerificationsLWO, plus VerificationsMixtes for Type 9. Other cut
        ' types use Verifications, plus VerificationsMixtes for Type 5.
        If Decoupe = Enu_TypeDecoupe.IsolatedWebOpening Then
            Verifications = Nothing
            VerificationsMixtes = Nothing
            ReDim VerificationsLWO(0)
            If Type = 9 Then
                ReDim VerificationsMixtes(0)
            End If
        Else
            ReDim Verifications(0)
            If Type = 5 Then
                ReDim VerificationsMixtes(0)
            End If
            VerificationsLWO = Nothing
        End If
    End Sub

    Private Sub InitialiseSectionPoutreDroite()
        If Decoupe = Enu_TypeDecoupe.IsolatedWebOpening Then
            InitialiseSectionPoutreDroiteLWO()
        Else
            InitialiseSectionPoutreDroiteCellular()
        End If
    End Sub

    ''' <summary>
    ''' Builds xSec for isolated openings in this order: evenly spaced sections between openings,
    ''' three sections per opening, and the right end. Mid-span, point loads, distributed-load
    ''' points and lateral restraints are then inserted with AddSectionLWO. Openings are taken in
    ''' index order, so xSec is ascending only when they are sorted by xPos.
    ''' </summary>
    Private Sub InitialiseSectionPoutreDroiteLWO()
        Dim espMax As Double
        Dim iOuv As Integer
        Dim premiereCharge() As Integer
        Dim largeurOuv As Double
        Dim nbOuv As Integer = Ouvertures.Count
        ' The target spacing between sections is a tenth of the span.
        espMax = PorteeH / 10
        If nbOuv > 0 Then
            ReDim SecOuv(Ouvertures.Count - 1)
        End If
        nSec = 1
        ReDim xSec(0)
        ReDim tSec(0)
        xSec(0) = 0
        tSec(0) = Enu_TypeSection.Culee
        Dim x1 As Double, longueurCharge As Double, distanceFin As Double, xFin As Double
        Dim xDebut As Double = 0
        If nbOuv > 0 Then
            xFin = Ouvertures(0).xPos - Ouvertures(0).Largeur / 2
        Else
            xFin = PorteeH
        End If
        ' The first interval runs from the left support to the left edge of the first opening, or
        ' over the whole span when there is none. Neither end is added here, because the support
        ' section already exists and the opening edge is added next.
        DecoupeTronconSectionCalcul(xDebut, xFin, False, False, espMax)
        Dim xCentre As Double
        Dim iCharge As Integer, iPonct As Integer, iCas As Integer, iRep As Integer, iSect As Integer
        For iOuv = 0 To nbOuv - 1
            xCentre = Ouvertures(iOuv).xPos
            largeurOuv = Ouvertures(iOuv).Largeur
            ' Adds the left edge, the centre and the right edge; only the centre is typed
            ' Ouverture.
            AddSection(xCentre - largeurOuv / 2, Enu_TypeSection.Autre)
            AddSection(xCentre, Enu_TypeSection.Ouverture)
            AddSection(xCentre + largeurOuv / 2, Enu_TypeSection.Autre)
            ' The centre is the second-to-last section added.
            SecOuv(iOuv) = nSec - 2
            xDebut = xCentre + largeurOuv / 2
            If iOuv = nbOuv - 1 Then
                xFin = PorteeH
            Else
                xFin = Ouvertures(iOuv + 1).xPos - Ouvertures(iOuv + 1).Largeur / 2
            End If
            DecoupeTronconSectionCalcul(xDebut, xFin, False, False, espMax)
        Next
        AddSection(PorteeH, Enu_TypeSection.Culee)
        ' Mid-span is added with priority, so a nearby section is moved onto it instead of the
        ' point being dropped.
        AddSectionLWO(PorteeH / 2, Enu_TypeSection.Autre, True)
        For iCharge = 0 To 2
            If Chargements(iCharge).PonctualLoads.Count > 0 Then
                For iPonct = 0 To Chargements(iCharge).PonctualLoads.Count - 1
                    AddSectionLWO(Chargements(iCharge).PonctualLoads(iPonct).xPos, Enu_TypeSection.Autre, False)
                Next
            End If
        Next
        ' Case 0 starts at its second distributed load, because its first holds the self-weight
        ' written by MAJ_PoidsPropre.
        premiereCharge = New Integer() {1, 0, 0}
        For iCas = 0 To 2
            If Chargements(iCas).DistributedLoads.Count > premiereCharge(iCas) Then
                For iRep = premiereCharge(iCas) To Chargements(iCas).DistributedLoads.Count - 1
                    x1 = Chargements(iCas).DistributedLoads(iRep).xPos1
                    longueurCharge = Chargements(iCas).DistributedLoads(iRep).xPos2 - x1
                    distanceFin = PorteeH - Chargements(iCas).DistributedLoads(iRep).xPos2
                    ' For a uniform load on a simply supported span, this is where the shear
                    ' vanishes. For example, span 10 with a load from 2 to 6 gives length 4 and
                    ' end distance 4, so 2 + 4 × 12 / 20 = 4.4.
                    xCentre = x1 + longueurCharge * (2 * distanceFin + longueurCharge) / (2 * PorteeH)
                    AddSectionLWO(xCentre, Enu_TypeSection.Autre, False)
                Next
            End If
        Next
        ' The first and last restrained sections are skipped.
        For iSect = 1 To MaintienLateral.nbSectMaintenues - 2
            AddSectionLWO(MaintienLateral.xSections(iSect), Enu_TypeSection.Autre, False)
        Next
    End Sub

    ''' <summary>
    ''' Adds evenly spaced interior sections between xo and xe, and optionally xo and xe themselves.
    ''' For example, length 3.4 with EspMax 1 gives floor(2.9) + 1 = 3 sections at steps of 0.85,
    ''' while length 0.3 gives 0, so nothing is added.
    ''' </summary>
    Private Sub DecoupeTronconSectionCalcul(ByVal xo As Double, ByVal xe As Double, ByVal lOrigine As Boolean, ByVal lExt As Boolean, ByVal EspMax As Double)
        If lOrigine Then
            AddSection(xo, Enu_TypeSection.Autre)
        End If
        Dim nbSections As Integer = CInt(Math.Floor((xe - xo) / EspMax - 0.5)) + 1
        If nbSections >= 1 Then
            For iSect As Integer = 1 To nbSections
                AddSection(xo + iSect * (xe - xo) / (nbSections + 1), Enu_TypeSection.Autre)
            Next
        End If
        If lExt Then
            AddSection(xe, Enu_TypeSection.Autre)
        End If
    End Sub

    ''' <summary>
    ''' Places an Ouverture section at each opening centre and a Montant section midway between
    ''' neighbours. A section is also placed half a pitch before the first opening and after the
    ''' last when that point lies more than the tolerance inside the span. At least two openings are
    ''' required, since the pitch is read from the first two and the last two.
    ''' </summary>
    Private Sub InitialiseSectionPoutreDroiteCellular()
        Dim tolerance As Double = 0.001
        nSec = 0
        ReDim SecOuv(Ouvertures.Count - 1)
        nSec = 1
        ReDim xSec(0)
        ReDim tSec(0)
        xSec(0) = 0
        tSec(0) = Enu_TypeSection.Culee
        Dim pas As Double = Ouvertures(1).xPos - Ouvertures(0).xPos
        ' For example, pitch 0.5 with the first opening at 0.5 adds a section at 0.25, but a first
        ' opening at 0.25 lands on the support and is skipped.
        If Ouvertures(0).xPos - pas / 2 > tolerance Then
            AddSection(Ouvertures(0).xPos - pas / 2, Enu_TypeSection.Autre)
        End If
        Dim iDerniere As Integer = Ouvertures.Count - 1
        For iOuv As Integer = 0 To iDerniere
            AddSection(Ouvertures(iOuv).xPos, Enu_TypeSection.Ouverture)
            ' The opening section was just appended, so it is the last index.
            SecOuv(iOuv) = nSec - 1
            If iOuv < iDerniere Then
                AddSection((Ouvertures(iOuv).xPos + Ouvertures(iOuv + 1).xPos) / 2, Enu_TypeSection.Montant)
            End If
        Next
        pas = Ouvertures(iDerniere).xPos - Ouvertures(iDerniere - 1).xPos
        If PorteeH - (Ouvertures(iDerniere).xPos + pas / 2) > tolerance Then
            AddSection(Ouvertures(iDerniere).xPos + pas / 2, Enu_TypeSection.Autre)
        End If
        AddSection(PorteeH, Enu_TypeSection.Culee)
    End Sub

    ''' <summary>
    ''' Uses the same layout as the straight cellular beam, but positions are angles from -angle/2
    ''' to angle/2. Half of Espacement is converted to an angle by dividing by the radius.
    ''' </summary>
    Private Sub InitialiseSectionPoutreCourbe()
        Dim angle As Double
        Dim tolerance As Double = 0.001
        angle = AnglePoutreCourbe
        Dim rayon As Double = RayCourbe
        ReDim SecOuv(Ouvertures.Count - 1)
        nSec = 1
        ReDim xSec(0)
        ReDim tSec(0)
        xSec(0) = -angle / 2
        tSec(0) = Enu_TypeSection.Culee
        If Ouvertures.Count > 0 Then
            ' rayon times (angle/2 + xPos) is the arc length from the left end to the first
            ' opening centre.
            If rayon * (angle / 2 + Ouvertures(0).xPos) - Espacement / 2 > tolerance Then
                AddSection(Ouvertures(0).xPos - Espacement / (2 * rayon), Enu_TypeSection.Autre)
            End If
            Dim iDerniere As Integer = Ouvertures.Count - 1
            For iOuv As Integer = 0 To iDerniere
                AddSection(Ouvertures(iOuv).xPos, Enu_TypeSection.Ouverture)
                SecOuv(iOuv) = nSec - 1
                If iOuv < iDerniere Then
                    AddSection((Ouvertures(iOuv).xPos + Ouvertures(iOuv + 1).xPos) / 2, Enu_TypeSection.Montant)
                End If
            Next
            If rayon * (angle / 2 - Ouvertures(iDerniere).xPos) - Espacement / 2 > tolerance Then
                AddSection(Ouvertures(iDerniere).xPos + Espacement / (2 * rayon), Enu_TypeSection.Autre)
            End If
        End If
        AddSection(angle / 2, Enu_TypeSection.Culee)
    End Sub

    ''' <summary>
    ''' Appends at the end without sorting, so callers must add sections in increasing position.
    ''' </summary>
    Private Sub AddSection(ByVal xNew As Double, ByVal tNew As Enu_TypeSection)
        nSec = nSec + 1
        ReDim Preserve xSec(nSec - 1)
        ReDim Preserve tSec(nSec - 1)
        xSec(nSec - 1) = xNew
        tSec(nSec - 1) = tNew
    End Sub

    ''' <summary>
    ''' Inserts a section in sorted position unless it lies within 0.5 % of the span of an existing
    ''' section, or inside an opening widened by that tolerance; span 10 gives a tolerance of 0.05.
    ''' With lPrio, a near-coincident section is moved to xNew unless it neighbours an opening
    ''' centre section.
    ''' </summary>
    Private Sub AddSectionLWO(ByVal xNew As Double, ByVal tNew As Enu_TypeSection, ByVal lPrio As Boolean)
        Dim tolerance As Double
        Dim iPrec As Integer, iOuv As Integer, iSec As Integer
        Dim lVoisinOuverture As Boolean
        Dim lAjout As Boolean = True
        Dim largeurOuv As Double
        Dim lTrouve As Boolean = False
        Dim lDansOuverture As Boolean = False
        iSec = -1
        Dim nSecInit As Integer = nSec
        tolerance = PorteeH * 0.005
        ' Linear search for the first existing section within tolerance.
        While Not lTrouve And iSec < nSecInit - 1
            iSec = iSec + 1
            If Math.Abs(xSec(iSec) - xNew) < tolerance Then
                lTrouve = True
            End If
        End While
        If lTrouve Then
            lAjout = False
            If lPrio Then
                lVoisinOuverture = False
                If iSec > 0 AndAlso tSec(iSec - 1) = Enu_TypeSection.Ouverture Then
                    lVoisinOuverture = True
                End If
                If iSec < nSecInit - 1 AndAlso tSec(iSec + 1) = Enu_TypeSection.Ouverture Then
                    lVoisinOuverture = True
                End If
                ' The neighbours of an opening centre are its edge sections, so they are never
                ' moved.
                If Not lVoisinOuverture Then
                    xSec(iSec) = xNew
                End If
            End If
        End If
        If lAjout Then
            lDansOuverture = False
            iOuv = -1
            ' Stops at the first opening whose widened extent contains xNew, so no section is ever
            ' added inside an opening here.
            While Not lDansOuverture And iOuv < Ouvertures.Count - 1
                iOuv = iOuv + 1
                largeurOuv = Ouvertures(iOuv).Largeur
                Dim xOuv As Double = Ouvertures(iOuv).xPos
                If xNew > xOuv - largeurOuv / 2 - tolerance And xNew < xOuv + largeurOuv / 2 + tolerance Then
                    lDansOuverture = True
                End If
            End While
            If lDansOuverture Then
                lAjout = False
            End If
        End If
        If lAjout Then
            nSec = nSec + 1
            ReDim Preserve xSec(nSec - 1)
            ReDim Preserve tSec(nSec - 1)
            lTrouve = False
            iSec = -1
            ' Finds the gap strictly between two existing sections that contains xNew. The arrays
            ' have already grown by one, so the last slot is free.
            While Not lTrouve And iSec <= nSecInit - 2
                iSec = iSec + 1
                lTrouve = xSec(iSec) < xNew And xNew < xSec(iSec + 1)
            End While
            If Not lTrouve Then
                Mod_Outils.GestionErreursACB("Cls_Beam", "AddSectionLWO", "Impossible to place new section - contact hot line")
            Else
                iPrec = iSec
                ' Shifts the tail up one slot, working from the end down to the insertion point.
                For iSec = nSecInit To iPrec + 2 Step -1
                    xSec(iSec) = xSec(iSec - 1)
                    tSec(iSec) = tSec(iSec - 1)
                Next
                xSec(iPrec + 1) = xNew
                tSec(iPrec + 1) = tNew
                ' Opening centre indices after the insertion point move up by one, so SecOuv keeps
                ' pointing at the same sections.
                For iOuv = 0 To Ouvertures.Count - 1
                    If SecOuv(iOuv) > iPrec Then
                        SecOuv(iOuv) = SecOuv(iOuv) + 1
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when loads come from tables. Otherwise it refreshes the self-weight, mirrors it
    ''' into case 4 for composite beams and refreshes each case's defined flag.
    ''' </summary>
    Private Sub InitialiseChargements()
        If Not lLoadsByTables Then
            MAJ_PoidsPropre()
            If EstPoutreMixte Then
                Chargements(4).DistributedLoads(0).ForceQ1 = Chargements(0).DistributedLoads(0).ForceQ1
                Chargements(4).DistributedLoads(0).ForceQ2 = Chargements(0).DistributedLoads(0).ForceQ2
                Chargements(4).DistributedLoads(0).Type = Chargements(0).DistributedLoads(0).Type
                Chargements(4).DistributedLoads(0).xPos1 = Chargements(0).DistributedLoads(0).xPos1
                Chargements(4).DistributedLoads(0).xPos2 = Chargements(0).DistributedLoads(0).xPos2
            End If
            AnalyseChargements()
        End If
    End Sub

    Public Sub AnalyseChargements()
        For iCharge As Integer = 0 To Chargements.Count - 1
            Chargements(iCharge).lEstDefinie = Chargements(iCharge).IsDefined
        Next
    End Sub

    ''' <summary>
    ''' Computes moments, shears and axial forces at every xSec for each load case and stores them
    ''' in case order, so xSec and nSec must be built first. Composite beams without propping also
    ''' include cases 3 and 4.
    ''' </summary>
    Public Sub InitialiseMVNInternes()
        Dim alphaAxe As Double = AlphaAxeNeutre
        Dim alphaSup As Double = AlphaSemelleSup
        Dim normaux(,) As Double, tranchants(,) As Double
        Dim alphaInf As Double = AlphaSemelleInf
        Dim hInfExt As Double, hInfOri As Double, hSupExt As Double
        ' These are the chord heights at both ends; the upper one is the total height less the
        ' lower chord.
        Dim hSupOri As Double = HauteurOri - HMembInfOri
        hSupExt = HauteurExt - HMembInfExt
        hInfOri = HMembInfOri
        hInfExt = HMembInfExt
        Dim iCharge As Integer
        Dim moments() As Double = Nothing
        tranchants = Nothing
        normaux = Nothing
        ELMoments.Clear()
        ELNormaux.Clear()
        ELTranchants.Clear()
        Dim iDerniereCharge As Integer
        If EstPoutreMixte Then
            If Dalle.lEtaiement Then
                iDerniereCharge = 2
            Else
                iDerniereCharge = 4
            End If
        Else
            iDerniereCharge = 2
        End If
        For iCharge = 0 To iDerniereCharge
            Chargements(iCharge).GetMVNInternes(xSec, nSec, Type, RayCourbe, LongueurSemelleSup, LargeurSurfacicLoad, alphaAxe, alphaSup, alphaInf, PorteeH, LargeurSurfacicLoad, hSupOri, hInfOri, hSupExt, hInfExt, Support, moments, tranchants, normaux)
            ELMoments.Add(moments)
            ELNormaux.Add(normaux)
            ELTranchants.Add(tranchants)
        Next
        ' These flags mark the internal forces as ready and the beam as no longer new.
        lMNVInternes = True
        lDefinie = True
        NouvellePoutre = False
    End Sub

    ''' <summary>
    ''' Fills a 5 by 2 table with the two reaction values per load case. Rows at or beyond
    ''' NombreLoadCaseATraiter stay zero.
    ''' </summary>
    Public Sub GetReactionsChargesElementaires(ByRef Reactions(,) As Double)
        ReDim Reactions(4, 1)
        Dim resultante1 As Double, resultante2 As Double
        Dim reactionsCharge() As Double
        For iCharge As Integer = 0 To NombreLoadCaseATraiter - 1
            ' resultante2 from this call is what feeds the reaction calculation.
            Chargements(iCharge).GetResultantesSurfacicLoad(Type, PorteeH, LongueurSemelleSup, LargeurSurfacicLoad, AlphaSemelleSup, resultante1, resultante2)
            Chargements(iCharge).GetReactions(Type, Support, PorteeH, RayCourbe, AlphaSemelleSup, AlphaAxeNeutre, resultante2, reactionsCharge)
            Reactions(iCharge, 0) = reactionsCharge(0)
            Reactions(iCharge, 1) = reactionsCharge(1)
        Next
    End Sub

    ''' <summary>
    ''' Does the same for the single case Indice, with Reactions resized to two entries before the
    ''' call.
    ''' </summary>
    Public Sub GetReactionsUneCharge(ByVal Indice As Integer, ByRef Reactions() As Double)
        ReDim Reactions(1)
        Dim resultante1 As Double, resultante2 As Double
        Chargements(Indice).GetResultantesSurfacicLoad(Type, PorteeH, LongueurSemelleSup, LargeurSurfacicLoad, AlphaSemelleSup, resultante1, resultante2)
        Chargements(Indice).GetReactions(Type, Support, PorteeH, RayCourbe, AlphaSemelleSup, AlphaAxeNeutre, resultante2, Reactions)
    End Sub

    ''' <summary>
    ''' Keeps openings at the same distance from mid-height when the section height changes; going
    ''' from 400 to 500 raises every yPos by 50.
    ''' </summary>
    Private Sub RepositionneOuverturesLWO(ByVal OldHauteur As Double)
        Dim decalage As Double = (SectionSup.Ht - OldHauteur) / 2
        For iOuv As Integer = 0 To Ouvertures.Count - 1
            With Ouvertures(iOuv)
                .yPos = .yPos + decalage
            End With
        Next
    End Sub

    ''' <summary>
    ''' Checks each opening against the limits in LimitesLWO with a 1e-6 margin and stops at the
    ''' first failure. yPos is measured from the bottom of the section.
    ''' </summary>
    Private Function SectionIsConsistentWithOpenings() As Boolean
        Dim distance As Double
        Dim iOuv As Integer
        Dim lCoherent As Boolean = True
        iOuv = -1
        While iOuv < Ouvertures.Count - 1 And lCoherent
            iOuv = iOuv + 1
            With Ouvertures(iOuv)
                Select Case .Shape
                    Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                        ' The diameter may not exceed RatioMaxAsurHCirculaire times the section
                        ' height.
                        If .Diametre - 0.000001 > LimitesLWO.RatioMaxAsurHCirculaire * SectionSup.Ht Then
                            lCoherent = False
                        End If
                        ' Checks the clearance from the top and bottom of the opening to each
                        ' fillet root, then to the inner face of each flange.
                        distance = SectionSup.Ht - SectionSup.Tf - SectionSup.Rc - (.yPos + .Diametre / 2)
                        If distance + 0.000001 < LimitesLWO.DistanceCongeMin Then
                            lCoherent = False
                        End If
                        distance = .yPos - .Diametre / 2 - SectionSup.Tf - SectionSup.Rc
                        If distance + 0.000001 < LimitesLWO.DistanceCongeMin Then
                            lCoherent = False
                        End If
                        distance = SectionSup.Ht - SectionSup.Tf - (.yPos + .Diametre / 2)
                        If distance + 0.000001 < LimitesLWO.DistanceSemelleMin Then
                            lCoherent = False
                        End If
                        distance = .yPos - .Diametre / 2 - SectionSup.Tf
                        If distance + 0.000001 < LimitesLWO.DistanceSemelleMin Then
                            lCoherent = False
                        End If
                    Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                        ' Above and below the opening, the remaining depth must be at least the
                        ' opening width divided by RatioHTeSurARectMin.
                        If .Hauteur - 0.000001 > LimitesLWO.RatioMaxAsurHRectangulaire * SectionSup.Ht Then
                            lCoherent = False
                        End If
                        distance = SectionSup.Ht - (.yPos + .Hauteur / 2)
                        If distance + 0.000001 < .Largeur / LimitesLWO.RatioHTeSurARectMin Then
                            lCoherent = False
                        End If
                        distance = .yPos - .Hauteur / 2
                        If distance + 0.000001 < .Largeur / LimitesLWO.RatioHTeSurARectMin Then
                            lCoherent = False
                        End If
                End Select
            End With
        End While
        Return lCoherent
    End Function

End Class
