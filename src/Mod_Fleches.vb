''' <summary>
''' Gathers the deflection calculations. It covers per-section sums through Cls_BeamModulesFleche
''' for steel and composite beams, and module-by-module sums for beams with web openings. It also
''' prepares the stiffness coefficients those modules need and forms the serviceability combinations
''' and envelopes from the per-case deflection tables. Most routines return results through ByRef
''' arrays that they re-dimension themselves, so callers only declare them.
''' </summary>
Module Mod_Fleches
    ''' <summary>
    ''' Lower bound on the post width that PrepareModulesLWO adds beside a circular opening when it
    ''' places the end of a C module; the other candidate is half the opening width.
    ''' </summary>
    Private Const WPOST_ModuleC = 0.025
    ''' <summary>
    ''' Lower bound on the post width for the rectangular case (U modules); there the other
    ''' candidate is half the difference between the section height H1 and the opening height.
    ''' </summary>
    Private Const WPOST_ModuleU = 0.025
    Private Const NU As Double = 0.3
    Private Const lIMPOSE_UC As Boolean = False
    Private Structure strucModule
        Dim TypeM As String
        Dim xPos() As Double
        ''' <summary>
        ''' Filled at the end of PrepareModulesLWO, after the section table is sorted, with the
        ''' position of each xPos value in that table. The contribution routines read internal
        ''' forces through these indices, so they are valid only for that sorted table.
        ''' </summary>
        Dim IndicePos() As Integer
        Dim Longueur As Double
        Dim hMembSup As Double
        Dim hMembInf As Double
        Dim LongOuv As Double
        Dim LongOuvG As Double
        Dim LongOuvD As Double
        Dim lGauche As Boolean
        ''' <summary>
        ''' Scratch result: each Contribution… call overwrites it with the module's share of the
        ''' deflection for the current point-load position, and the caller reads it at once.
        ''' </summary>
        Dim Fleche As Double
        Dim hOuv As Double
        Dim Excentricite As Double
        Dim iOuv As Integer
        ''' <summary>
        ''' Connection resistance over the module from NPRdModule; it stays 0 unless
        ''' PrepareModulesLWO has set lCBL for the beam.
        ''' </summary>
        Dim RConnexCum As Double
        Dim LDalleG As Double
        Dim LDalleD As Double
    End Structure

    ''' <summary>
    ''' Deflection at every beam section, found by pairing the applied internal forces (Moments,
    ''' EffortsT) with those of a vertical point load moved to each section in turn. Fleches is
    ''' re-dimensioned to nSec entries. fMax keeps the signed value with the largest magnitude and
    ''' SectFMax its one-based section number. FlecheX, FlecheP and FlecheC receive the three
    ''' partial values returned for that section.
    ''' </summary>
    Public Sub CalculFleche(ByVal MyBeam As Cls_Beam, ByVal MyBeamModule As Cls_BeamModulesFleche, ByVal Moments() As Double, ByVal EffortsT(,) As Double, ByVal EffortsN(,) As Double, ByRef Fleches() As Double, ByRef fMax As Double, ByRef SectFMax As Integer, ByRef FlecheX As Double, ByRef FlecheP As Double, ByRef FlecheC As Double)

        Dim fX As Double, fP As Double, fC As Double
        Dim iSect As Integer, MyChargement As New Cls_Chargement
        Dim hMembSupOri As Double, hMembInfOri As Double, hMembSupExt As Double, hMembInfExt As Double
        ' The upper heights are total height minus lower height, at the origin and at the far end,
        ' because GetMVNInternes takes the upper and lower parts separately.
        hMembInfOri = MyBeam.HMembInfOri : hMembSupOri = MyBeam.HauteurOri - hMembInfOri
        hMembInfExt = MyBeam.HMembInfExt : hMembSupExt = MyBeam.HauteurExt - hMembInfExt
        Dim lMixte As Boolean
        Dim NUN() As Double = Nothing, TUN(,) As Double = Nothing, NUNP(,) As Double = Nothing

        ' With fMax at 0 and SectFMax at -1, a beam whose every section gives exactly 0 returns
        ' SectFMax = -1 and leaves FlecheX, FlecheP and FlecheC as they came in.
        fMax = 0
        SectFMax = -1
        lMixte = MyBeamModule.lMixte
        ReDim Fleches(MyBeam.nSec - 1)
        ' A single vertical point load created as Cls_Force(1, 0) is reused for every section;
        ' only its xPos changes inside the loop.
        MyChargement.PonctualLoads.Add(New Cls_Force(1, 0))
        MyChargement.PonctualLoads(0).Type = Cls_Force.Enu_Orientation.Verticale

        For iSect = 0 To MyBeam.nSec - 1 'Boucle sur les sections
            MyChargement.PonctualLoads(0).xPos = MyBeam.xSec(iSect)
            ' Recomputes the point-load internal forces at all sections for the current load
            ' position. NUN, TUN and NUNP are overwritten on every pass, which is why they are
            ' declared once outside the loop.
            MyChargement.GetMVNInternes(MyBeam.xSec, MyBeam.nSec, MyBeam.Type, MyBeam.RayCourbe, MyBeam.LongueurSemelleSup, 0, MyBeam.AlphaSemelleSup, MyBeam.AlphaAxeNeutre, MyBeam.AlphaSemelleInf, MyBeam.PorteeH, 0, hMembSupOri, hMembInfOri, hMembSupExt, hMembInfExt, MyBeam.Support, NUN, TUN, NUNP)

            ' FlechePoutre pairs Moments and EffortsT with the point-load results NUN and TUN. It
            ' returns the section's total deflection and fills fX, fP and fC with partial values.
            Fleches(iSect) = MyBeamModule.FlechePoutre(lMixte, Moments, NUN, EffortsT, TUN, fX, fP, fC)
            ' Magnitudes are compared but the signed value is kept, and a tie keeps the earlier
            ' section. Example: -12 followed by +12 keeps -12 at the first section.
            If Math.Abs(Fleches(iSect)) > Math.Abs(fMax) Then
                fMax = Fleches(iSect)
                ' One-based section number, so 0 can never mean "first section" here.
                SectFMax = iSect + 1
                FlecheX = fX
                FlecheP = fP
                FlecheC = fC
            End If
        Next
    End Sub
    ''' <summary>
    ''' Single coefficient of a solid-web steel module: its width divided by 2.1E+11 times the
    ''' main-axis second moment of area.
    ''' </summary>
    Public Sub PrepareModuleP(ByRef ModuleP As strucModuleP, ByVal Largeur As Double, ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section)
        Dim ISup As Double, IInf As Double, IAxe As Double
        ' Of the three inertias returned, IAxe is the one this coefficient takes.
        Call ProprietesElastiquesSectionAcier(hMembSup, hMembInf, SectionSup.Bf, SectionInf.Bf, SectionSup.Tf, SectionInf.Tf, SectionSup.Tw, SectionInf.Tw, SectionSup.Rc, SectionInf.Rc, ISup, IAxe, IInf)
        ModuleP.CoefBend = Largeur / (2.1E+11 * IAxe)
    End Sub
    ''' <summary>
    ''' Coefficients for a steel module that spans the web post between two openings. Both tees have
    ''' depth hMemb minus half the opening diameter, and the spacing of their centroids becomes dG.
    ''' Four flexibility coefficients follow: local tee bending, tee axial forces, tee shear and
    ''' web-post deformation. kRepartitionShear splits the shear between the tees from their shear
    ''' areas and the ratio of module width to diameter.
    ''' </summary>
    Public Sub PrepareModuleX(ByRef ModuleX As strucModuleX, ByVal Diametre As Double, ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal Largeur As Double)
        ' Module width over opening diameter; for example 0.45 / 0.3 gives 1.5. Both
        ' kDeformationMontant and kRepartitionShear depend on it.
        Dim mDistrib As Double = Largeur / Diametre
        Dim IPostSup As Double, IPostInf As Double
        Dim SPostSup As Double, SPostInf As Double, yPostSup As Double, yPostInf As Double
        Dim hTeMembSup As Double
        Dim AireTeSup As Double, AireTeInf As Double
        'Carac. de base
        Call SectionSup.CaracteristiquesTe(hMembSup - Diametre / 2, 0, 0, IPostSup, SPostSup, yPostSup)
        ' Tee depth beside the opening; with hMembInf = 0.25 and Diametre = 0.3 the lower tee is
        ' 0.25 - 0.15 = 0.10 deep. dG below is the full depth minus both yPost values, so each
        ' yPost acts as the distance from the outer face of its tee.
        Call SectionInf.CaracteristiquesTe(hMembInf - Diametre / 2, 0, 0, IPostInf, SPostInf, yPostInf)
        ' Example: hMembSup 0.2, hMembInf 0.25, yPostSup 0.02 and yPostInf 0.03 give dG = 0.45 -
        ' 0.05 = 0.40.
        hTeMembSup = hMembSup + hMembInf - yPostSup - yPostInf
        ModuleX.dG = hTeMembSup
        ' dB is hMembInf minus yPostInf; 0.25 - 0.03 = 0.22 in the example above.
        ModuleX.dB = hMembInf - yPostInf
        ModuleX.Largeur = Largeur
        'Repartition du T dans les TE
        AireTeSup = SectionSup.AireCisailleeTe(hMembSup - Diametre / 2)
        ' Shear areas of the same two tees; kRepartitionShear below uses them to split the shear.
        AireTeInf = SectionInf.AireCisailleeTe(hMembInf - Diametre / 2)
        Dim lambda1 As Double, kBend As Double
        ' lambda1 feeds only CoefWebPost, which is why PrepareModuleC does not compute it.
        lambda1 = kDeformationMontant(mDistrib)
        kBend = kRepartitionShear(AireTeSup, AireTeInf, mDistrib) 'k et lambda dans la formule 10.6
        ' Local bending term: proportional to the cube of the opening radius and to each tee's
        ' squared shear share over its inertia. With kBend = 1 the whole term comes from the upper
        ' tee, with kBend = 0 from the lower one.
        ModuleX.CoefTeBend = 0.091 * (Diametre / 2) ^ 3 / 6.3E+11 * (kBend ^ 2 / IPostSup + (1 - kBend) ^ 2 / IPostInf)
        ' Axial term: it grows with module width and falls with the square of dG, so halving dG
        ' quadruples it. Both tee areas contribute through 1/SPost.
        ModuleX.CoefTeAxial = Largeur / (4.2E+11 * hTeMembSup ^ 2) * (1 / SPostSup + 1 / SPostInf)
        ' Shear term with GSHEAR multiplied by 10^6 before dividing. Each tee contributes its
        ' squared share of the shear over its own shear area; kBend = 0.6 weights the upper tee by
        ' 0.36 and the lower by 0.16.
        ModuleX.CoefTeShear = Largeur / (2 * GSHEAR * 10 ^ 6) * (kBend ^ 2 / AireTeSup + (1 - kBend) ^ 2 / AireTeInf)
        ' Web-post term: lambda1 over 2.1E+11 times the sum of the inverse web thicknesses of both
        ' sections, so a thinner web raises it.
        ModuleX.CoefWebPost = lambda1 / 2.1E+11 * (1 / SectionSup.Tw + 1 / SectionInf.Tw)
    End Sub
    ''' <summary>
    ''' Same tee geometry and tee coefficients as PrepareModuleX, for a module that has no web post.
    ''' CoefWebPost is forced to zero and kDeformationMontant is not called.
    ''' </summary>
    Public Sub PrepareModuleC(ByRef ModuleC As strucModuleC, ByVal Diametre As Double, ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal Largeur As Double)
        Dim mDistrib As Double = Largeur / Diametre
        Dim IPostSup As Double, IPostInf As Double
        Dim SPostSup As Double, SPostInf As Double, yPostSup As Double, yPostInf As Double
        Dim hTeMembSup As Double
        Dim AireTeSup As Double, AireTeInf As Double, kBend As Double
        'Carac. de base
        Call SectionSup.CaracteristiquesTe(hMembSup - Diametre / 2, 0, 0, IPostSup, SPostSup, yPostSup)
        ' Lower tee taken with depth hMembInf minus half the diameter, exactly as in
        ' PrepareModuleX, so the two routines give identical tee terms for the same input.
        Call SectionInf.CaracteristiquesTe(hMembInf - Diametre / 2, 0, 0, IPostInf, SPostInf, yPostInf)
        hTeMembSup = hMembSup + hMembInf - yPostSup - yPostInf
        ModuleC.dG = hTeMembSup
        ModuleC.dB = hMembInf - yPostInf
        ModuleC.Largeur = Largeur
        'Repartition du T dans les TE
        AireTeSup = SectionSup.AireCisailleeTe(hMembSup - Diametre / 2)
        AireTeInf = SectionInf.AireCisailleeTe(hMembInf - Diametre / 2)
        ' Shear split between upper and lower tee from their shear areas and mDistrib.
        kBend = kRepartitionShear(AireTeSup, AireTeInf, mDistrib) 'k et lambda dans la formule 10.6
        ModuleC.CoefTeBend = 0.091 * (Diametre / 2) ^ 3 / 6.3E+11 * (kBend ^ 2 / IPostSup + (1 - kBend) ^ 2 / IPostInf)
        ModuleC.CoefTeAxial = Largeur / (4.2E+11 * hTeMembSup ^ 2) * (1 / SPostSup + 1 / SPostInf)
        ModuleC.CoefTeShear = Largeur / (2 * GSHEAR * 10 ^ 6) * (kBend ^ 2 / AireTeSup + (1 - kBend) ^ 2 / AireTeInf)
        ' Set explicitly because ModuleC is passed ByRef, so an existing structure would otherwise
        ' keep a web-post value from an earlier call.
        ModuleC.CoefWebPost = 0
    End Sub
    ''' <summary>
    ''' Coefficients for a composite module between two openings, from xGauche to xDroite. It
    ''' derives slab participating widths on both halves and splits vertical shear between slab and
    ''' steel tees by their transformed shear areas. ProprietesSectionMixte gives, for each half,
    ''' per-unit-moment axial forces in slab and tees. Tee, web-post, slab and shear-connection
    ''' flexibility coefficients are then formed from these.
    ''' </summary>
    Public Sub PrepareModuleXMixte(ByVal MyBeam As Cls_Beam, ByRef ModuleXMixte As strucModuleXMixte, ByVal Diametre As Double, ByVal hModule As Double, ByVal yCentre As Double, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal xGauche As Double, ByVal xDroite As Double, ByVal EDalle As Double, ByVal mEq As Double, ByVal GammaVRd1 As Double, ByVal GammaVRd2 As Double)
        Dim hPost As Double, yPost As Double, mDistrib As Double
        Dim ISlabLeft As Double, ISlabRight As Double
        Dim ASlabLeft As Double, ASlabRight As Double
        Dim AireVSlabG As Double, AireVSlabD As Double
        Dim Largeur As Double, Largeur_ouv As Double
        Dim AireVSup As Double, AireVInf As Double
        Dim lambdaShear As Double, kBend As Double
        Dim LargeurPartiG As Double, LargeurPartiD As Double
        Dim LargeurPartiL As Double, LargeurPartiR As Double, LargPartiC As Double
        Dim AMixt As Double, zMixt As Double, IMixt As Double
        Dim NmOTop As Double, NmODalle As Double, NmOBot As Double
        Dim SBxSup As Double, SBxInf As Double, SPostSup As Double, SPostInf As Double, yPostSup As Double, yPostInf As Double
        Dim GShearDalle As Double, MomentRef As Double
        Dim xPost As Double, DistanceSemelleDalle As Double

        ' hPost is the upper steel height and yPost the lower one, both measured from the opening
        ' centre at yCentre within a section of height hModule.
        hPost = hModule - yCentre
        yPost = yCentre
        ' Example: xGauche 2.0, xDroite 2.45 and Diametre 0.3 give Largeur 0.45 and mDistrib 1.5.
        mDistrib = (xDroite - xGauche) / Diametre
        Largeur = xDroite - xGauche
        DistanceSemelleDalle = MyBeam.Dalle.DistanceSemelle

        'Fleche du module mixte
        xPost = (xGauche + xDroite) / 2
        ' Participating width is sampled at the post centre and at both ends of the module.
        LargPartiC = LargeurParticipanteMixte(xPost, MyBeam.PorteeH, MyBeam)
        LargeurPartiL = LargeurParticipanteMixte(xGauche, MyBeam.PorteeH, MyBeam)
        LargeurPartiR = LargeurParticipanteMixte(xDroite, MyBeam.PorteeH, MyBeam)
        ' Each half uses the mean of its end width and the centre width; 1.0 at the left end and
        ' 1.4 at the centre give LargeurPartiG = 1.2.
        LargeurPartiG = (LargeurPartiL + LargPartiC) / 2
        LargeurPartiD = (LargeurPartiR + LargPartiC) / 2

        ' The slab shear width comes from the available participating widths on each side, not
        ' from the position. The slab shear areas of both halves are therefore equal, and so are
        ' kDalleG and kDalleD.
        Largeur_ouv = MyBeam.Dalle.LargeurParticipanteTranchant(MyBeam.LargeurParticipanteDispo(True), MyBeam.LargeurParticipanteDispo(False))
        'Inerties des modules
        AireVSup = SectionSup.AireCisailleeTe(hPost - Diametre / 2)
        ' Tee shear areas use the heights measured from the opening centre minus half the
        ' diameter.
        AireVInf = SectionInf.AireCisailleeTe(yPost - Diametre / 2)
        AireVSlabG = Largeur_ouv * EDalle / mEq
        AireVSlabD = Largeur_ouv * EDalle / mEq

        ' Slab share of the vertical shear: its transformed shear area over the total with both
        ' tee shear areas. Example: slab 0.010 and tees 0.003 and 0.002 give 0.010 / 0.015 =
        ' 0.667.
        ModuleXMixte.kDalleG = AireVSlabG / (AireVSlabG + AireVSup + AireVInf)
        ModuleXMixte.kDalleD = AireVSlabD / (AireVSlabD + AireVSup + AireVInf)
        ' Slab bending inertia and axial area for each half, divided by mEq so the concrete is
        ' expressed in steel terms.
        ISlabLeft = EDalle ^ 3 * LargeurPartiG / (12 * mEq)
        ISlabRight = EDalle ^ 3 * LargeurPartiD / (12 * mEq)
        ASlabLeft = LargeurPartiG * EDalle / mEq
        ASlabRight = LargeurPartiD * EDalle / mEq

        ' ProprietesSectionMixte is linear in the moment, so dividing its axial results by
        ' MomentRef gives forces per unit moment; any nonzero reference would yield the same
        ' ratios.
        MomentRef = 1000
        ' The left half takes the end width LargeurPartiL here, not the averaged LargeurPartiG
        ' used for slab stiffness.
        Call ProprietesSectionMixte(hPost, SectionSup.Bf, SectionSup.Tf, SectionSup.Tw, SectionSup.Rc, yPost, SectionInf.Bf, SectionInf.Tf, SectionInf.Tw, SectionInf.Rc, Diametre, LargeurPartiL, EDalle, DistanceSemelleDalle, MomentRef, mEq, AMixt, zMixt, IMixt, NmODalle, NmOTop, NmOBot)
        ModuleXMixte.kNmSupG = NmOTop / MomentRef
        ModuleXMixte.kNmInfG = NmOBot / MomentRef
        ModuleXMixte.kNmDalG = NmODalle / MomentRef
        ' The right half takes the end width LargeurPartiR.
        Call ProprietesSectionMixte(hPost, SectionSup.Bf, SectionSup.Tf, SectionSup.Tw, SectionSup.Rc, yPost, SectionInf.Bf, SectionInf.Tf, SectionInf.Tw, SectionInf.Rc, Diametre, LargeurPartiR, EDalle, DistanceSemelleDalle, MomentRef, mEq, AMixt, zMixt, IMixt, NmODalle, NmOTop, NmOBot)
        ModuleXMixte.kNmSupD = NmOTop / MomentRef
        ModuleXMixte.kNmInfD = NmOBot / MomentRef
        ModuleXMixte.kNmDalD = NmODalle / MomentRef
        ModuleXMixte.Largeur = Largeur
        ' Tee properties at the same depths as the shear areas above; SBx takes the place where
        ' PrepareModuleX receives the tee inertia, SPost the tee area.
        Call SectionSup.CaracteristiquesTe(hPost - Diametre / 2, 0, 0, SBxSup, SPostSup, yPostSup)
        Call SectionInf.CaracteristiquesTe(yPost - Diametre / 2, 0, 0, SBxInf, SPostInf, yPostInf)
        lambdaShear = kDeformationMontant(mDistrib)
        kBend = kRepartitionShear(AireVSup, AireVInf, mDistrib)
        ' Tee coefficients as in PrepareModuleX, except that axial effects are kept per tee
        ' without the dG² factor and the shear term uses the full width rather than half of it.
        ModuleXMixte.CoefTeBend = 0.091 * (Diametre / 2) ^ 3 / 6.3E+11 * (kBend ^ 2 / SBxSup + (1 - kBend) ^ 2 / SBxInf)
        ModuleXMixte.CoefTeAxialSup = Largeur / 4.2E+11 / SPostSup
        ModuleXMixte.CoefTeAxialInf = Largeur / 4.2E+11 / SPostInf
        ModuleXMixte.CoefTeShear = Largeur / (GSHEAR * 10 ^ 6) * (kBend ^ 2 / AireVSup + (1 - kBend) ^ 2 / AireVInf)
        ModuleXMixte.CoefWebPost = lambdaShear / 2.1E+11 * (1 / SectionSup.Tw + 1 / SectionInf.Tw)
        ' Slab bending over each half grows with the cube of the module width and the square of
        ' the slab's shear share: doubling Largeur multiplies it by 8.
        ModuleXMixte.CoefSlabBendG = Largeur ^ 3 / 5.04E+12 * ModuleXMixte.kDalleG ^ 2 / ISlabLeft
        ModuleXMixte.CoefSlabBendD = Largeur ^ 3 / 5.04E+12 * ModuleXMixte.kDalleD ^ 2 / ISlabRight
        ModuleXMixte.CoefSlabAxialG = Largeur / 4.2E+11 / ASlabLeft
        ModuleXMixte.CoefSlabAxialD = Largeur / 4.2E+11 / ASlabRight
        ' Fixed shear modulus for the concrete, scaled by 10^6 like GSHEAR;
        ' ContributionModuleXMixte divides its slab shear term by the same 87500.
        GShearDalle = 87500
        ModuleXMixte.CoefSlabShearG = Largeur / (GShearDalle * 10 ^ 6) * ModuleXMixte.kDalleG ^ 2 / AireVSlabG
        ModuleXMixte.CoefSlabShearD = Largeur / (GShearDalle * 10 ^ 6) * ModuleXMixte.kDalleD ^ 2 / AireVSlabD
        Dim NcAdd As Double

        ' Connection resistance gained between the module ends: resistance at xDroite minus that
        ' at xGauche, both with lGauche True.
        NcAdd = ResistanceConnexionMixte(xDroite, MyBeam.PorteeH, MyBeam.Dalle, GammaVRd1, GammaVRd2, lAuto:=False, lGauche:=True) - ResistanceConnexionMixte(xGauche, MyBeam.PorteeH, MyBeam.Dalle, GammaVRd1, GammaVRd2, lAuto:=False, lGauche:=True)
        ' A zero difference gives a zero coefficient instead of a division by zero, which removes
        ' the slip term for this module.
        If NcAdd = 0 Then
            ModuleXMixte.CoefConnexion = 0
        Else
            ModuleXMixte.CoefConnexion = 0.001077 / NcAdd
        End If

    End Sub
    ''' <summary>
    ''' Coefficient for a solid-web composite module: module width over 2.1E+11 times the uncracked
    ''' composite inertia, with the participating width taken at xCentre.
    ''' </summary>
    Public Sub PrepareModulePMixte(ByRef ModulePMixte As strucModulePMixte, ByVal Largeur As Double, ByVal xCentre As Double, ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal Portee As Double, ByVal MyBeam As Cls_Beam, ByVal EDalle As Double, ByVal mEq As Double)
        Dim AMixtC As Double, zMixtC As Double, IMixtC As Double
        Dim LargeurPartiC As Double, DistanceSemelleDalle As Double, MomentRef As Double
        Dim KNmDalleC As Double, NmOBotC As Double, NmOTopC As Double

        LargeurPartiC = LargeurParticipanteMixte(xCentre, Portee, MyBeam)
        DistanceSemelleDalle = MyBeam.Dalle.DistanceSemelle
        MomentRef = 1000

        ' Diameter 0 keeps the full web in ProprietesSectionMixte; IMixtC is the output this
        ' coefficient needs.
        Call ProprietesSectionMixte(hMembSup, SectionSup.Bf, SectionSup.Tf, SectionSup.Tw, SectionSup.Rc, hMembInf, SectionInf.Bf, SectionInf.Tf, SectionInf.Tw, SectionInf.Rc, 0, LargeurPartiC, EDalle, DistanceSemelleDalle, MomentRef, mEq, AMixtC, zMixtC, IMixtC, KNmDalleC, NmOTopC, NmOBotC)
        ModulePMixte.CoefBend = Largeur / (2.1E+11 * IMixtC)
    End Sub
    ''' <summary>
    ''' Coefficients for a composite module from the centre of an opening xOuv to the post limit
    ''' xPost. Shear is shared between slab and steel tees, so steel terms carry (1 - kDalle)² and
    ''' slab terms kDalle². A connection term uses the connector resistance between the two
    ''' abscissae.
    ''' </summary>
    Public Sub PrepareModuleCMixte(ByVal MyBeam As Cls_Beam, ByRef ModuleCMixte As strucModuleCMixte, ByVal Diametre As Double, ByVal hModule As Double, ByVal yCentre As Double, ByVal SectionSup As Cls_Section, ByVal SectionInf As Cls_Section, ByVal xOuv As Double, ByVal xPost As Double, ByVal EDalle As Double, ByVal mEq As Double, ByVal GammaVRd1 As Double, ByVal GammaVRd2 As Double)
        Dim mDistrib As Double, ASlab As Double
        Dim Largeur As Double
        Dim SPostSup As Double, SPostInf As Double, SBxSup As Double, SBxInf As Double, yPostSup As Double, yPostInf As Double
        Dim AireVSup As Double, AireVInf As Double
        Dim kBend As Double
        Dim AMixtC As Double, zMixtC As Double, IMixtC As Double, DistanceSemelleDalle As Double, MomentRef As Double
        Dim NmOTopC As Double, NmOBotC As Double, KNmDalleC As Double
        Dim hmembTotSup As Double, hMembTotInf As Double
        ' Upper and lower steel heights measured from the opening centre yCentre.
        hmembTotSup = hModule - yCentre
        hMembTotInf = yCentre

        ' Absolute value, so the module may lie on either side of the opening; xOuv 1.0 and xPost
        ' 0.7 give Largeur 0.3.
        mDistrib = System.Math.Abs(xOuv - xPost) / Diametre
        Largeur = Math.Abs(xOuv - xPost)
        DistanceSemelleDalle = MyBeam.Dalle.DistanceSemelle

        Dim YI As Double
        '----Fleche du module mixte
        Dim LargeurPartiC2 As Double, LargeurPartiC2dalle As Double
        Dim ISlabSup As Double

        ' The participating width at the opening centre drives slab bending and axial stiffness.
        ' The shear width comes from LargeurParticipanteTranchant.
        LargeurPartiC2 = LargeurParticipanteMixte(xOuv, MyBeam.PorteeH, MyBeam)
        LargeurPartiC2dalle = MyBeam.Dalle.LargeurParticipanteTranchant(MyBeam.LargeurParticipanteDispo(True), MyBeam.LargeurParticipanteDispo(False))
        AireVSup = SectionSup.AireCisailleeTe(hmembTotSup - Diametre / 2)
        AireVInf = SectionInf.AireCisailleeTe(hMembTotInf - Diametre / 2)
        ' ISlabSup holds a transformed slab shear area (width × thickness / mEq), not an inertia.
        ' It sets kDalle and divides CoefSlabShear.
        ISlabSup = LargeurPartiC2dalle * EDalle / mEq
        ModuleCMixte.kDalle = ISlabSup / (ISlabSup + AireVSup + AireVInf)
        ' YI is the slab bending inertia and is used only by CoefSlabBend.
        YI = EDalle ^ 3 * LargeurPartiC2 / (12 * mEq)
        ASlab = LargeurPartiC2 * EDalle / mEq

        MomentRef = 1000
        ' Per-unit-moment axial forces in tees and slab at the opening section, from a reference
        ' moment of 1000 divided back out.
        Call ProprietesSectionMixte(hmembTotSup, SectionSup.Bf, SectionSup.Tf, SectionSup.Tw, SectionSup.Rc, hMembTotInf, SectionInf.Bf, SectionInf.Tf, SectionInf.Tw, SectionInf.Rc, Diametre, LargeurPartiC2, EDalle, DistanceSemelleDalle, MomentRef, mEq, AMixtC, zMixtC, IMixtC, KNmDalleC, NmOTopC, NmOBotC)
        ModuleCMixte.kNmSup = NmOTopC / MomentRef
        ModuleCMixte.kNmInf = NmOBotC / MomentRef
        ModuleCMixte.kNmDal = KNmDalleC / MomentRef
        ModuleCMixte.Largeur = Largeur

        Call SectionSup.CaracteristiquesTe(hmembTotSup - Diametre / 2, 0, 0, SBxSup, SPostSup, yPostSup)
        Call SectionInf.CaracteristiquesTe(hMembTotInf - Diametre / 2, 0, 0, SBxInf, SPostInf, yPostInf)

        kBend = kRepartitionShear(AireVSup, AireVInf, mDistrib) 'k et lambda dans la formule 10.6
        ' Same tee bending form as PrepareModuleC, reduced by (1 - kDalle)²; with kDalle 0.667 the
        ' steel keeps about 0.11 of the steel-only value.
        ModuleCMixte.CoefTeBend = 0.091 * (Diametre / 2) ^ 3 / 6.3E+11 * (kBend ^ 2 / SBxSup + (1 - kBend) ^ 2 / SBxInf) * (1 - ModuleCMixte.kDalle) ^ 2
        ' The axial coefficients here divide by 2.1E+11, not by the 4.2E+11 of
        ' PrepareModuleXMixte, so for the same width and area they are twice as large.
        ModuleCMixte.CoefTeAxialSup = Largeur / 2.1E+11 / SPostSup
        ModuleCMixte.CoefTeAxialInf = Largeur / 2.1E+11 / SPostInf
        ModuleCMixte.CoefTeShear = Largeur / (GSHEAR * 10 ^ 6) * (kBend ^ 2 / AireVSup + (1 - kBend) ^ 2 / AireVInf) * (1 - ModuleCMixte.kDalle) ^ 2
        ModuleCMixte.CoefWebPost = 0
        ModuleCMixte.CoefSlabBend = Largeur ^ 3 / 5.04E+12 * ModuleCMixte.kDalle ^ 2 / YI
        ModuleCMixte.CoefSlabAxial = Largeur / 2.1E+11 / ASlab
        ' Slab shear term: module width times kDalle² over the slab shear area held in ISlabSup,
        ' with a fixed divisor.
        ModuleCMixte.CoefSlabShear = Largeur / 126000007812.5 * ModuleCMixte.kDalle ^ 2 / ISlabSup

        Dim Nc As Double, Nc_ouv As Double, NcELS As Double
        ' Resistance at the post is taken without deduction and at the opening with deduction
        ' (lGauche True). Their absolute difference is the connection available over the module.
        Nc = ResistanceConnexionMixte(xPost, MyBeam.PorteeH, MyBeam.Dalle, GammaVRd1, GammaVRd2, lAuto:=False, lGauche:=False)
        Nc_ouv = ResistanceConnexionMixte(xOuv, MyBeam.PorteeH, MyBeam.Dalle, GammaVRd1, GammaVRd2, lAuto:=False, lGauche:=True)
        NcELS = Math.Abs(Nc - Nc_ouv)
        ' No available connection gives a zero coefficient rather than a division by zero.
        If NcELS = 0 Then
            ModuleCMixte.CoefConnexion = 0
        Else
            ModuleCMixte.CoefConnexion = 0.001077 / NcELS
        End If
    End Sub
    ''' <summary>
    ''' Uncracked elastic properties of a steel-concrete section cut by an opening of diameter
    ''' Diametre, built from seven elements. They are the lower flange, lower root fillets, lower
    ''' web stub, upper web stub, upper root fillets, upper flange, and the slab transformed by CEq.
    ''' Heights are measured from the underside of the lower flange. Besides area, centroid and
    ''' inertia, it returns the axial forces that Moment produces in the slab (NmDalle) and in the
    ''' upper and lower steel (NmSup, NmInf).
    ''' </summary>
    Public Sub ProprietesSectionMixte(ByVal HMembSup As Double, ByVal Bfs As Double, ByVal Tfs As Double, ByVal Tws As Double, ByVal Rcs As Double, ByVal HMembInf As Double, ByVal Bfi As Double, ByVal Tfi As Double, ByVal Twi As Double, ByVal Rci As Double, ByVal Diametre As Double, ByVal LDalle As Double, ByVal EDalle As Double, ByVal zDalle As Double, ByVal Moment As Double, ByVal CEq As Double, ByRef AireMixte As Double, ByRef zGmixte As Double, ByRef InertieMixte As Double, ByRef NmDalle As Double, ByRef NmSup As Double, ByRef NmInf As Double)
        Dim Aj(7) As Double, EDalleCorrige As Double, iEl As Integer, nIter As Integer, hEl() As Double
        Dim lIterer As Boolean, y As Double, PctRc As Double, zDalleInf As Double, zDalleSup As Double
        Dim NmDalleInf As Double, NmDalleSup As Double, NmDalleMoy As Double
        Dim ATau(7) As Double, yp As Double, Mp As Double

        ReDim hEl(7)
        lIterer = False
        ' EDalleCorrige starts as the full slab thickness and is reduced only when the centroid
        ' falls inside the slab.
        EDalleCorrige = EDalle

        ' zDalleSup is the gap between the steel top and the lower edge of the retained slab
        ' depth; it equals zDalle while the whole slab counts.
        zDalleSup = zDalle + (EDalle - EDalleCorrige)

        nIter = 1
        PctRc = 0.22336793894575213

        ' lIterer False forces a first pass. nIter is 2 after that pass, so nIter < 2 is false and
        ' the body runs exactly once. A corrected slab depth from the check at the end of the pass
        ' only reaches the fibre and force lines after the loop.
        Do While Not lIterer Or (Math.Abs(EDalleCorrige - EDalle) > 0.1 And nIter < 2)
            lIterer = True
            nIter += 1
            'Aire brute par element
            Aj(1) = Bfi * Tfi
            ' Two root fillets, each a square of side Rc minus its quarter circle: 2 × (1 - π/4) ×
            ' Rc² = (4 - π) × Rc² / 2. Their own inertia is set to 0 below.
            Aj(2) = (4 - Math.PI) * Rci ^ 2 / 2
            ' The opening is centred at height HMembInf, so each web stub ends Diametre / 2 from
            ' that level; with Diametre 0 the stubs reach it.
            Aj(3) = (HMembInf - Tfi - Diametre / 2) * Twi
            Aj(4) = (HMembSup - Tfs - Diametre / 2) * Tws
            Aj(5) = (4 - Math.PI) * Rcs ^ 2 / 2
            Aj(6) = Bfs * Tfs
            ' Slab area transformed by dividing by CEq; it shrinks when EDalleCorrige is reduced.
            Aj(7) = LDalle * EDalleCorrige / CEq
            'Distance z par rapport a la semelle inf.
            ATau(1) = Tfi / 2
            ' Fillet centroids are placed PctRc × Rc from the flange face.
            ATau(2) = Tfi + PctRc * Rci
            ATau(3) = (HMembInf - Tfi - Diametre / 2) / 2 + Tfi
            ATau(4) = HMembSup + HMembInf - (HMembSup - Tfs - Diametre / 2) / 2 - Tfs
            ATau(5) = HMembSup + HMembInf - Tfs - PctRc * Rcs
            ATau(6) = HMembInf + HMembSup - Tfs / 2
            ' Slab centroid: steel top plus zDalleSup plus half the retained depth.
            ATau(7) = HMembInf + HMembSup + zDalleSup + EDalleCorrige / 2
            'Inertie brute de chaque element
            hEl(1) = Bfi * Tfi ^ 3 / 12
            ' Fillet self-inertias are taken as zero; they contribute only through area ×
            ' distance².
            hEl(2) = 0
            hEl(3) = (HMembInf - Tfi - Diametre / 2) ^ 3 * Twi / 12
            hEl(4) = (HMembSup - Tfs - Diametre / 2) ^ 3 * Tws / 12
            hEl(5) = 0
            hEl(6) = Bfs * Tfs ^ 3 / 12
            hEl(7) = LDalle * EDalleCorrige ^ 3 / 12 / CEq
            'Calcul de l'inertie mixte non fissuree
            AireMixte = 0
            ' Total transformed area, including the slab.
            For iEl = 1 To 7
                AireMixte = AireMixte + Aj(iEl)
            Next
            y = 0
            For iEl = 1 To 7
                y = y + Aj(iEl) * ATau(iEl)
            Next
            ' Centroid from the first moment of areas; areas 0.01 at z 0 and 0.03 at z 0.4 give zG
            ' = 0.012 / 0.04 = 0.3.
            zGmixte = y / AireMixte

            InertieMixte = 0
            For iEl = 1 To 7
                ' Parallel-axis sum: each element's own inertia plus area × squared distance to
                ' the composite centroid.
                InertieMixte = InertieMixte + hEl(iEl) + Aj(iEl) * (ATau(iEl) - zGmixte) ^ 2
            Next

            'Axe neutre dans la dalle: seule la partie comprimee est retenue
            If zGmixte > HMembSup + HMembInf + zDalle Then
                ' If the centroid lies above the slab underside, only the slab part above the
                ' centroid is kept. Example: underside at 0.55, EDalle 0.12 and zG 0.60 give
                ' EDalleCorrige = 0.67 - 0.60 = 0.07 and zDalleSup = zDalle + 0.05.
                EDalleCorrige = HMembSup + HMembInf + zDalle + EDalle - zGmixte
                zDalleSup = zDalle + (EDalle - EDalleCorrige)
            End If
        Loop
        'Reactualisation de la position des fibres extremes de la dalle +++
        zDalleInf = HMembInf + HMembSup + zDalle + EDalle - zGmixte
        zDalleSup = HMembInf + HMembSup + zDalleSup - zGmixte

        ' Bending stresses at those two fibres, Moment × z / I, then averaged over the slab depth.
        NmDalleInf = Moment / InertieMixte * zDalleInf
        NmDalleSup = Moment / InertieMixte * zDalleSup
        NmDalleMoy = (NmDalleInf + NmDalleSup) / 2

        ' Slab force is the mean stress times the retained transformed area with a minus sign, so
        ' a positive Moment gives a negative force for a slab above the centroid.
        NmDalle = -NmDalleMoy * LDalle * EDalleCorrige / CEq

        'Calcul des contraintes et des efforts normaux de la section
        NmSup = 0
        ' Upper steel (elements 4 to 6): sum of −Moment × y / I × A. Example: Moment 1000, I
        ' 0.001, element at y 0.1 with A 0.002 contributes −200.
        For iEl = 4 To 6
            yp = ATau(iEl) - zGmixte
            Mp = Moment * yp / InertieMixte
            NmSup = NmSup - Mp * Aj(iEl)
        Next
        NmInf = 0
        ' Same sum over the lower steel elements 1 to 3; the slab is in neither steel sum.
        For iEl = 1 To 3
            yp = ATau(iEl) - zGmixte
            Mp = Moment * yp / InertieMixte
            NmInf = NmInf - Mp * Aj(iEl)
        Next

    End Sub

    ''' <summary>
    ''' Horizontal deflection of a curved beam for each serviceability combination: a weighted sum
    ''' of the per-case values FlechesHCasElem with coefficients MyBeam.CoefCombELS(iCombi)(ICas).
    ''' Combinations whose lCombELSRules flag is False stay at 0, and undefined cases are skipped.
    ''' </summary>
    Public Sub CombinaisonsELSFlechesHPoutreCourbe(ByVal MyBeam As Cls_Beam, ByVal lDefini() As Boolean, ByVal nCharges As Integer, ByVal FlechesHCasElem() As Double, ByRef FlechesELS() As Double)
        Dim iCombi As Integer, ICas As Integer
        Dim nCombi As Integer
        nCombi = MyBeam.NombreCombinaisonsELS
        ' One entry per combination; each is reset to 0 before its sum.
        ReDim FlechesELS(nCombi - 1)

        For iCombi = 0 To nCombi - 1
            FlechesELS(iCombi) = 0
            If MyBeam.lCombELSRules(iCombi) Then
                For ICas = 0 To nCharges - 1
                    If lDefini(ICas) Then
                        ' Example: coefficients 1.0 and 1.5 with case deflections 4 and 2 give 4 +
                        ' 3 = 7.
                        FlechesELS(iCombi) = FlechesELS(iCombi) + MyBeam.CoefCombELS(iCombi)(ICas) * FlechesHCasElem(ICas)
                    End If
                Next
            End If
        Next

    End Sub
    ''' <summary>
    ''' Builds the deflection at every section for each serviceability combination, then reduces
    ''' each combination to its largest-magnitude value and section. FlechesELS gets signed values
    ''' and SectFELS one-based section numbers. Inactive combinations report 0 and section 0.
    ''' </summary>
    Public Sub CombinaisonsELSFleches(ByVal MyBeam As Cls_Beam, ByVal lDefini() As Boolean, ByVal nCharges As Integer, ByVal FlechesCasElem(,) As Double, ByRef FlechesELS() As Double, ByRef SectFELS() As Integer)
        Dim FlechesCombi(,) As Double
        Dim iCombi As Integer, ICas As Integer, ISect As Integer
        Dim nCombi As Integer
        nCombi = MyBeam.NombreCombinaisonsELS
        ' ReDim sets every entry to 0, which the accumulation below relies on.
        ReDim FlechesCombi(nCombi - 1, MyBeam.nSec - 1)
        ReDim FlechesELS(nCombi - 1)
        ReDim SectFELS(nCombi - 1)
        For iCombi = 0 To nCombi - 1
            If MyBeam.lCombELSRules(iCombi) Then
                For ICas = 0 To nCharges - 1
                    If lDefini(ICas) Then
                        For ISect = 0 To MyBeam.nSec - 1
                            ' The combination's coefficient for the case times that case's
                            ' deflection at the section, summed over defined cases.
                            FlechesCombi(iCombi, ISect) = FlechesCombi(iCombi, ISect) + MyBeam.CoefCombELS(iCombi)(ICas) * FlechesCasElem(ICas, ISect)
                        Next
                    End If
                Next
            End If
        Next

        'Determiner l'enveloppe des fleches
        For iCombi = 0 To nCombi - 1
            If MyBeam.lCombELSRules(iCombi) Then
                ' EnveloppeFlechesSection returns a zero-based index in ISect, hence the +1 for
                ' the stored section number.
                Call EnveloppeFlechesSection(FlechesCombi, iCombi, MyBeam.nSec, FlechesELS(iCombi), ISect)
                SectFELS(iCombi) = ISect + 1
            Else
                FlechesELS(iCombi) = 0
                SectFELS(iCombi) = 0
            End If
        Next
    End Sub
    ''' <summary>
    ''' Composite-beam version of CombinaisonsELSFleches. Each active combination adds the
    ''' slab-casting deflection FlechesConstruction(0, ·), weighted by the combination's case-0
    ''' coefficient. When lAddShrink is True, the shrinkage deflection at each section is added as
    ''' well. The envelope step is the same.
    ''' </summary>
    Public Sub CombinaisonsELSFlechesMixtes(ByVal MyBeam As Cls_Beam, ByVal lDefini() As Boolean, ByVal nCharges As Integer, ByVal FlechesCasElem(,) As Double, ByVal FlechesConstruction(,) As Double, ByVal TabFlechesRetrait() As Double, ByVal lAddShrink As Boolean, ByRef FlechesELS() As Double, ByRef SectFELS() As Integer)
        'Les combinaisons ELS avec la fleche de coulage de dalle doivent etre considerees eqlmt
        Dim FlechesCombi(,) As Double
        Dim iCombi As Integer, ICas As Integer, ISect As Integer
        Dim nCombi As Integer
        nCombi = MyBeam.NombreCombinaisonsELS
        ReDim FlechesCombi(nCombi - 1, MyBeam.nSec - 1)
        ReDim FlechesELS(nCombi - 1)
        ReDim SectFELS(nCombi - 1)

        'Etape 1: combinaisons d'installation + ces. equ. (ELS rares) +++
        For iCombi = 0 To nCombi - 1
            If MyBeam.lCombELSRules(iCombi) Then
                'Ajouts des cas definis avec les coefficients des combinaisons
                For ICas = 0 To nCharges - 1
                    ' Undefined cases add nothing; their rows in FlechesCasElem are not read.
                    If lDefini(ICas) Then
                        For ISect = 0 To MyBeam.nSec - 1
                            FlechesCombi(iCombi, ISect) = FlechesCombi(iCombi, ISect) + MyBeam.CoefCombELS(iCombi)(ICas) * FlechesCasElem(ICas, ISect)
                        Next
                    End If
                Next
                'Prise en compte de la fleche de coulage
                For ISect = 0 To MyBeam.nSec - 1
                    ' Example: case-0 coefficient 1.35 and casting deflection 10 add 13.5 at that
                    ' section.
                    FlechesCombi(iCombi, ISect) = FlechesCombi(iCombi, ISect) + MyBeam.CoefCombELS(iCombi)(0) * FlechesConstruction(0, ISect)
                Next
            End If
        Next

        'Ajout eventuel de la fleche complementaire de retrait
        If lAddShrink Then
            ' Shrinkage is added to every combination, active or not, with coefficient 1; inactive
            ' ones are still reported as 0 in step 2.
            For iCombi = 0 To nCombi - 1
                For ISect = 0 To MyBeam.nSec - 1
                    ' TabFlechesRetrait must hold at least nSec values.
                    FlechesCombi(iCombi, ISect) = FlechesCombi(iCombi, ISect) + TabFlechesRetrait(ISect)
                Next
            Next
        End If

        'Etape 2: Determiner l'enveloppe des fleches +++
        For iCombi = 0 To nCombi - 1
            ' Active combinations take the signed largest-magnitude value; the section number is
            ' one-based.
            If MyBeam.lCombELSRules(iCombi) Then
                Call EnveloppeFlechesSection(FlechesCombi, iCombi, MyBeam.nSec, FlechesELS(iCombi), ISect)
                SectFELS(iCombi) = ISect + 1
            Else
                FlechesELS(iCombi) = 0
                SectFELS(iCombi) = 0
            End If
        Next

    End Sub
    ''' <summary>
    ''' Construction-stage combinations. Each active construction combination applies its
    ''' coefficients at positions 3 and 4 to rows 1 and 0 of FlechesCasElem. It then keeps the
    ''' largest-magnitude value and its one-based section.
    ''' </summary>
    Public Sub CombinaisonsELSFlechesConstruction(ByVal MyBeam As Cls_Beam, ByVal lDefini() As Boolean, ByVal FlechesCasElem(,) As Double, ByRef FlechesELS() As Double, ByRef SectFELS() As Integer)
        Dim FlechesCombi(,) As Double
        Dim iCombi As Integer, ICas As Integer
        Dim ISect As Integer
        Dim nCombi As Integer
        nCombi = MyBeam.NombreCombinaisonsELSConstruction
        ReDim FlechesCombi(nCombi - 1, MyBeam.nSec - 1)
        ReDim FlechesELS(nCombi - 1)
        ReDim SectFELS(nCombi - 1)
        For iCombi = 0 To nCombi - 1
            If MyBeam.lCombELCSRules(iCombi) Then
                For ICas = 0 To 1
                    For ISect = 0 To MyBeam.nSec - 1
                        ' ICas 0 gives coefficient (3) × row 1 and ICas 1 gives coefficient (4) ×
                        ' row 0. Example: coefficients 1.35 and 1.5 with deflections 6 (row 1) and
                        ' 4 (row 0) give 8.1 + 6 = 14.1.
                        FlechesCombi(iCombi, ISect) = FlechesCombi(iCombi, ISect) + MyBeam.CoefCombELCS(iCombi)(3 + ICas) * FlechesCasElem(1 - ICas, ISect)
                    Next
                Next
            End If
        Next

        'Determiner le maximum de fleche par combinaison
        For iCombi = 0 To nCombi - 1
            If MyBeam.lCombELCSRules(iCombi) Then
                Call EnveloppeFlechesSection(FlechesCombi, iCombi, MyBeam.nSec, FlechesELS(iCombi), ISect)
                SectFELS(iCombi) = ISect + 1
            Else
                FlechesELS(iCombi) = 0
                SectFELS(iCombi) = 0
            End If
        Next
    End Sub
    ''' <summary>
    ''' Five combinations of case IndiceG plus a fraction Psi of case IndiceQ, Psi running from 0.1
    ''' to 0.5. Row IPsi - 1 holds the result at every section.
    ''' </summary>
    Public Sub CombinaisonsGQFleches(ByVal MyBeam As Cls_Beam, ByVal FlechesCasElem(,) As Double, ByVal IndiceG As Integer, ByVal IndiceQ As Integer, ByRef FlechesCombi(,) As Double)
        Dim IPsi As Integer, ISect As Integer
        Dim Psi As Double
        ReDim FlechesCombi(4, MyBeam.nSec - 1)
        '*******Fleches*********
        For IPsi = 1 To 5
            ' The / operator always yields a Double, so Psi takes 0.1, 0.2, … 0.5 rather than an
            ' integer quotient.
            Psi = IPsi / 10
            For ISect = 0 To MyBeam.nSec - 1
                ' Example: G 10 and Q 20 at a section give 12, 14, 16, 18 and 20 for the five
                ' rows.
                FlechesCombi(IPsi - 1, ISect) = FlechesCasElem(IndiceG, ISect) + Psi * FlechesCasElem(IndiceQ, ISect)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Finds the section with the largest absolute deflection in row IndiceCas and returns the
    ''' signed value there with its zero-based index. Ties keep the first section, and with
    ''' nbSections 1 or less section 0 is returned.
    ''' </summary>
    Public Sub EnveloppeFlechesSection(ByVal FlechesSections(,) As Double, ByVal IndiceCas As Integer, ByVal nbSections As Integer, ByRef FlecheMax As Double, ByRef iSection As Integer)
        Dim ISect As Integer, fMax As Double, iSectMax As Integer
        ' Starts from section 0, so the row must hold at least one value.
        fMax = Math.Abs(FlechesSections(IndiceCas, 0))
        iSectMax = 0
        For ISect = 1 To nbSections - 1
            If Math.Abs(FlechesSections(IndiceCas, ISect)) > fMax Then
                fMax = Math.Abs(FlechesSections(IndiceCas, ISect))
                iSectMax = ISect
            End If
        Next
        ' The sign is kept: values -12 and 8 return -12 at index 0.
        FlecheMax = FlechesSections(IndiceCas, iSectMax)
        iSection = iSectMax
    End Sub

    ''' <summary>
    ''' Deflections of a composite beam for all elementary cases. FlechesCasElem rows: 0 holds case
    ''' 0 with its first distributed load removed when the slab is unpropped, 3 and 4 hold full case
    ''' 0 on short- and long-term modules, and 1 and 2 hold cases 1 and 2 on long-term modules.
    ''' FlechesConstruction holds slab casting (row 0) and construction loads (row 1) on steel-only
    ''' modules, both only when unpropped. Shrinkage is computed in all cases.
    ''' </summary>
    Public Sub CalculFlechesMixte(ByVal MyBeam As Cls_Beam, ByVal lChargementDefini() As Boolean, ByRef FlechesCasElem(,) As Double, ByRef FlechesMax() As Double, ByRef SectFMax() As Integer, ByRef SectCMax As Integer, ByRef FlechePPmaxCoulage As Double, ByRef FlechePPmaxMixte As Double, ByRef FlecheQCMax As Double, ByRef MRetrait As Double, ByRef FlecheRetrait As Double, ByRef TabFlechesRetrait() As Double, ByRef FlechesConstruction(,) As Double)
        Dim FlecheC As Double, Flechep As Double, FlecheX As Double
        Dim FlechesUN() As Double = Nothing
        Dim iLoad As Integer, ISect As Integer
        Dim MyBeamModuleConstruction As Cls_BeamModulesFleche
        Dim MyBeamModuleLT As New Cls_BeamModulesFleche
        Dim MyBeamModuleCT As New Cls_BeamModulesFleche
        MyBeamModuleConstruction = New Cls_BeamModulesFleche

        ' Allocated with six and two rows; ReDim zeroes them, so rows of undefined cases remain 0.
        ReDim FlechesCasElem(5, MyBeam.nSec - 1)
        ReDim FlechesConstruction(1, MyBeam.nSec - 1)
        ReDim FlechesMax(5), SectFMax(5)

        ' Long- and short-term composite modules are always built. The steel-only construction
        ' modules are built only when the slab is unpropped and are used only under that same
        ' condition.
        MyBeamModuleLT.ConstruireModulesMixte(MyBeam, True) 'Modules long terme
        MyBeamModuleCT.ConstruireModulesMixte(MyBeam, False) 'Modules court terme
        If Not MyBeam.Dalle.lEtaiement Then MyBeamModuleConstruction.ConstruireModulesAcier(MyBeam) 'Modules acier de la phase de construction

        'fleches verticales
        Dim RCourbe As Double, FYP As Double, MM As Double
        Dim MyChargementUN As Cls_Chargement
        Dim NUNP(,) As Double = Nothing, TUN(,) As Double = Nothing
        Dim LargeurSurfacicLoad As Double
        Dim NUN() As Double = Nothing
        Dim iSectionMax As Integer

        If lChargementDefini(0) Then
            MyChargementUN = New Cls_Chargement
            LargeurSurfacicLoad = MyBeam.LargeurSurfacicLoad

            FYP = 0
            MM = 0
            FYP = 0
            ' Copies case 0 into a fresh load so the changes below do not alter
            ' MyBeam.Chargements(0).
            MyChargementUN.TransfertFrom(MyBeam.Chargements(0), False, True)
            ' Unpropped slab: the first distributed load is zeroed in this copy. Its effect is
            ' computed separately below on the steel-only modules and stored in
            ' FlechesConstruction row 0.
            If Not MyBeam.Dalle.lEtaiement Then
                MyChargementUN.DistributedLoads(0).ForceQ1 = 0
                MyChargementUN.DistributedLoads(0).ForceQ2 = 0
            End If
            ' Internal forces of the reduced case 0. They are passed to CalculFleche where element
            ' moments, shears and normals go in the other calls.
            MyChargementUN.GetMVNInternes(MyBeam.xSec, MyBeam.nSec, MyBeam.Type, 0, MyBeam.PorteeH, LargeurSurfacicLoad, FYP, MM, RCourbe, MyBeam.PorteeH, LargeurSurfacicLoad, MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.HMembSupExt, MyBeam.HMembInfExt, MyBeam.Support, NUN, TUN, NUNP)
            ' Short-term modules; FlechesMax(0) and SectFMax(0) receive the signed maximum and its
            ' one-based section.
            Call CalculFleche(MyBeam, MyBeamModuleCT, NUN, TUN, NUNP, FlechesUN, FlechesMax(0), SectFMax(0), FlecheX, Flechep, FlecheC)
            For ISect = 0 To MyBeam.nSec - 1
                FlechesCasElem(0, ISect) = FlechesUN(ISect)
            Next

            ' Full case 0 from its element forces on short-term modules gives row 3; the next call
            ' repeats it on long-term modules for row 4.
            Call CalculFleche(MyBeam, MyBeamModuleCT, MyBeam.ELMoments(0), MyBeam.ELTranchants(0), MyBeam.ELNormaux(0), FlechesUN, FlechesMax(3), SectFMax(3), FlecheX, Flechep, FlecheC)
            For ISect = 0 To MyBeam.nSec - 1
                FlechesCasElem(3, ISect) = FlechesUN(ISect)
            Next
            Call CalculFleche(MyBeam, MyBeamModuleLT, MyBeam.ELMoments(0), MyBeam.ELTranchants(0), MyBeam.ELNormaux(0), FlechesUN, FlechesMax(4), SectFMax(4), FlecheX, Flechep, FlecheC)

            For ISect = 0 To MyBeam.nSec - 1
                FlechesCasElem(4, ISect) = FlechesUN(ISect)
            Next

            'Calcul de la fleche verticale due au PP de la dalle et figuration de celle ci dans les fleches de constructions
            MyChargementUN = New Cls_Chargement
            ' New load holding only the first distributed load of case 0 over the whole span, 0 to
            ' PorteeH.
            MyChargementUN.DistributedLoads.Add(New Cls_ForceRepartie(MyBeam.Chargements(0).DistributedLoads(0).ForceQ1, MyBeam.Chargements(0).DistributedLoads(0).ForceQ2, 0, MyBeam.PorteeH))
            MyChargementUN.DistributedLoads(0).Type = Cls_ForceRepartie.Enu_Orientation.Verticale
            MyChargementUN.GetMVNInternes(MyBeam.xSec, MyBeam.nSec, MyBeam.Type, 0, MyBeam.PorteeH, LargeurSurfacicLoad, FYP, MM, RCourbe, MyBeam.PorteeH, LargeurSurfacicLoad, MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.HMembSupExt, MyBeam.HMembInfExt, MyBeam.Support, NUN, TUN, NUNP)
            If Not MyBeam.Dalle.lEtaiement Then
                ' On the steel-only modules; FlechePPmaxCoulage receives the signed maximum.
                Call CalculFleche(MyBeam, MyBeamModuleConstruction, NUN, TUN, NUNP, FlechesUN, FlechePPmaxCoulage, iSectionMax, FlecheX, Flechep, Flechep)
                For ISect = 0 To MyBeam.nSec - 1
                    FlechesConstruction(0, ISect) = FlechesUN(ISect)
                Next
            Else
                ' Propped slab: no casting deflection, and row 0 of FlechesConstruction is zero.
                FlechePPmaxCoulage = 0
                For ISect = 0 To MyBeam.nSec - 1
                    FlechesConstruction(0, ISect) = 0
                Next
            End If
            ' The same load on short-term composite modules gives FlechePPmaxMixte; only its
            ' maximum is returned.
            Call CalculFleche(MyBeam, MyBeamModuleCT, NUN, TUN, NUNP, FlechesUN, FlechePPmaxMixte, iSectionMax, FlecheX, Flechep, Flechep)
        End If

        'Fleche due au retrait du beton et fluage
        Call CalculFlecheRetrait(MyBeam, MyBeamModuleCT, MRetrait, FlecheRetrait, TabFlechesRetrait)

        'Fleches verticales
        For iLoad = 1 To 2
            If lChargementDefini(iLoad) Then
                ' Cases 1 and 2 on long-term modules; undefined cases leave their rows and maxima
                ' at 0.
                Call CalculFleche(MyBeam, MyBeamModuleLT, MyBeam.ELMoments(iLoad), MyBeam.ELTranchants(iLoad), MyBeam.ELNormaux(iLoad), FlechesUN, FlechesMax(iLoad), SectFMax(iLoad), FlecheX, Flechep, FlecheC)
                For ISect = 0 To MyBeam.nSec - 1
                    FlechesCasElem(iLoad, ISect) = FlechesUN(ISect)
                Next
            End If
        Next
        'Charges de construction
        If Not MyBeam.Dalle.lEtaiement Then
            ' Construction loads are element case 3 on the steel-only modules, run only for an
            ' unpropped slab; SectCMax is one-based.
            Call CalculFleche(MyBeam, MyBeamModuleConstruction, MyBeam.ELMoments(3), MyBeam.ELTranchants(3), MyBeam.ELNormaux(3), FlechesUN, FlecheQCMax, SectCMax, FlecheX, Flechep, Flechep)
            For ISect = 0 To MyBeam.nSec - 1
                FlechesConstruction(1, ISect) = FlechesUN(ISect)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Deflections of a steel beam for cases 0 to 2, one row per case, all using one set of steel
    ''' modules. For a curved beam (Type 4), horizontal deflections are added in FlecheH.
    ''' </summary>
    Public Sub CalculFlechesAcier(ByVal MyBeam As Cls_Beam, ByVal lChargementDefini() As Boolean, ByRef FlechesCasElem(,) As Double, ByRef FlechesMax() As Double, ByRef SectFMax() As Integer, ByRef FlecheH() As Double)
        Dim FlecheC As Double, Flechep As Double, FlecheX As Double
        Dim FlechesUN() As Double = Nothing
        Dim iLoad As Integer, ISect As Integer
        Dim lPoutreCourbe As Boolean
        Dim MyBeamModule As New Cls_BeamModulesFleche

        ReDim FlechesCasElem(3, MyBeam.nSec - 1)
        ' ReDim zeroes every row and maximum, so undefined cases report 0.
        ReDim FlechesMax(3), SectFMax(3)

        lPoutreCourbe = (MyBeam.Type = 4)
        ' Modules are built once and shared by every case and by the horizontal calculation.
        MyBeamModule.ConstruireModulesAcier(MyBeam)
        'fleches verticales
        For iLoad = 0 To 2
            If lChargementDefini(iLoad) Then
                Call CalculFleche(MyBeam, MyBeamModule, MyBeam.ELMoments(iLoad), MyBeam.ELTranchants(iLoad), MyBeam.ELNormaux(iLoad), FlechesUN, FlechesMax(iLoad), SectFMax(iLoad), FlecheX, Flechep, FlecheC)
                For ISect = 0 To MyBeam.nSec - 1
                    FlechesCasElem(iLoad, ISect) = FlechesUN(ISect)
                Next
            End If
        Next
        ' FlecheH is re-dimensioned only for curved beams; otherwise it returns as the caller
        ' passed it.
        If lPoutreCourbe Then
            Call CalculFlecheHorizontalePoutreCourbe(MyBeam, MyBeamModule, lChargementDefini, FlecheH)
        End If
    End Sub

    ''' <summary>
    ''' Horizontal deflection of a curved beam for cases 0 to 2. The reference action is a normal
    ''' force of 1 at the beam end. FlechePoutre, with lMixte False, pairs its internal forces with
    ''' each case's element moments and shears.
    ''' </summary>
    Public Sub CalculFlecheHorizontalePoutreCourbe(ByVal MyBeam As Cls_Beam, ByVal MyBeamModule As Cls_BeamModulesFleche, ByVal lChargementDefini() As Boolean, ByRef FlechesH() As Double)
        Dim MyChargement As New Cls_Chargement
        ReDim FlechesH(3)
        ' EndNormal = 1 is the only action in this load, so the forces GetMVNInternes returns are
        ' per unit end force.
        MyChargement.EndNormal = 1
        Dim xFleche As Double, FleP As Double, FleC As Double
        Dim NUNP(,) As Double = Nothing, TUN(,) As Double = Nothing
        Dim NUN() As Double = Nothing
        ' Forces of the end load are computed once and reused for every case.
        MyChargement.GetMVNInternes(MyBeam.xSec, MyBeam.nSec, MyBeam.Type, MyBeam.RayCourbe, MyBeam.LongueurSemelleSup, 0, MyBeam.AlphaSemelleSup, MyBeam.AlphaAxeNeutre, MyBeam.AlphaSemelleInf, MyBeam.PorteeH, 0, MyBeam.HauteurOri - MyBeam.HMembInfOri, MyBeam.HMembInfOri, MyBeam.HauteurExt - MyBeam.HMembInfExt, MyBeam.HMembInfExt, MyBeam.Support, NUN, TUN, NUNP)
        Dim iLoad As Integer
        For iLoad = 0 To 2
            If lChargementDefini(iLoad) Then
                ' Only the total is kept; the partial outputs are overwritten case after case.
                ' Undefined cases leave their entry at 0.
                FlechesH(iLoad) = MyBeamModule.FlechePoutre(False, MyBeam.ELMoments(iLoad), NUN, MyBeam.ELTranchants(iLoad), TUN, FleC, FleP, xFleche)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shrinkage deflection of a composite beam. The slab shrinkage becomes an axial force at the
    ''' slab, and its lever arm to the composite centroid gives a moment. That moment is applied at
    ''' both beam ends and run through CalculFleche with the given modules.
    ''' </summary>
    Public Sub CalculFlecheRetrait(ByVal MyBeam As Cls_Beam, ByVal MyBeamModuleLT As Cls_BeamModulesFleche, ByRef MRetrait As Double, ByRef FlecheRetrait As Double, ByRef TabFlechesRetrait() As Double)
        Dim AireMixt As Double
        Dim MyChargementRetraits As New Cls_Chargement
        Dim FlecheX As Double, FlecheP As Double, FlecheC As Double, ze As Double, HRetraitDalle As Double, HDalle As Double
        Dim NUNP(,) As Double = Nothing, TUN(,) As Double = Nothing
        Dim ITotMixt As Double
        Dim LargeurSurfacicLoad As Double = MyBeam.LargeurSurfacicLoad
        Dim Bpart As Double
        Dim NUN() As Double = Nothing

        'Fleche due au retrait du beton +++++ Calcul de Mr
        Dim mEq As Double = MyBeam.Dalle.Beton.CoefficientEquivalence(False)
        ' mEq comes from CoefficientEquivalence(False), and the participating width at midspan is
        ' used for the whole span.
        Bpart = LargeurParticipanteMixte(MyBeam.PorteeH / 2, MyBeam.PorteeH, MyBeam)
        HDalle = MyBeam.Dalle.EpaisseurResistante
        Dim NRetrait As Double
        Dim iSectionMax As Integer
        Dim GravVerMixt As Double
        Dim DistSemDalle As Double = MyBeam.Dalle.DistanceSemelle

        ' Composite centroid height GravVerMixt, from the same origin as the HauteurOri,
        ' DistSemDalle and HDalle sum below.
        ProprietesElastiquesSectionMixte(MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, Bpart, HDalle, DistSemDalle, mEq, 1000, AireMixt, ITotMixt, GravVerMixt)
        ' Shrinkage depth is the slab thickness, or less when the centroid lies inside the slab,
        ' so only the slab part above the centroid counts. Example: HauteurOri 0.40, DistSemDalle
        ' 0.05, HDalle 0.12 and GravVerMixt 0.50 give min(0.12, 0.07) = 0.07.
        HRetraitDalle = Math.Min(HDalle, MyBeam.HauteurOri + DistSemDalle + HDalle - GravVerMixt)
        ' Lever arm from the centroid to the middle of that depth: 0.57 - 0.50 - 0.035 = 0.035 in
        ' the example.
        ze = MyBeam.HauteurOri + DistSemDalle + HDalle - GravVerMixt - HRetraitDalle / 2
        ' Axial force: shrinkage strain × width × depth × 210000 / mEq.
        NRetrait = MyBeam.Dalle.Beton.Retrait * Bpart * HRetraitDalle * 210000 / mEq
        MRetrait = NRetrait * ze 'Moment de retrait applique aux extremites
        ' Equal and opposite end moments.
        MyChargementRetraits.EndMoments(0) = -MRetrait
        MyChargementRetraits.EndMoments(1) = MRetrait
        MyChargementRetraits.GetMVNInternes(MyBeam.xSec, MyBeam.nSec, MyBeam.Type, 0, MyBeam.PorteeH, LargeurSurfacicLoad, 0, 0, 0, MyBeam.PorteeH, LargeurSurfacicLoad, MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.HMembSupExt, MyBeam.HMembInfExt, MyBeam.Support, NUN, TUN, NUNP)
        ' TabFlechesRetrait receives the per-section values and FlecheRetrait the signed maximum.
        Call CalculFleche(MyBeam, MyBeamModuleLT, NUN, TUN, NUNP, TabFlechesRetrait, FlecheRetrait, iSectionMax, FlecheC, FlecheP, FlecheX)
    End Sub
    '*********************procedures relatives aux poutres de LWO

    Public Sub CalculFlechesAcierLWO(ByVal MyBeam As Cls_Beam, ByVal lChargementDefini() As Boolean, ByRef FlechesCasElem(,) As Double, ByRef FlechesMax() As Double, ByRef SectFMax() As Integer)
        Dim FlecheMaxUN As Double
        Dim FlechesUN() As Double = Nothing
        Dim iLoad As Integer, iSectMaxUN As Integer, ISect As Integer

        Dim nbModule As Integer = 0, tabModule() As strucModule = Nothing
        Dim xSectionsTab() As Double = Nothing, nbSections As Integer = 0
        ' Steel beam with web openings. PrepareModulesLWO prepares modules and calculation
        ' sections once, and they are reused for cases 0 to 2. ReDim zeroes the arrays, so
        ' undefined cases stay 0.
        ReDim FlechesCasElem(3, MyBeam.nSec - 1)
        ReDim FlechesMax(3), SectFMax(3)

        'Premiere etape: determiner le nombre et la nature des modules
        Call PrepareModulesLWO(MyBeam, nbModule, tabModule, xSectionsTab, nbSections)
        For iLoad = 0 To 2
            If lChargementDefini(iLoad) Then
                ' 210000 is passed as EYoung. SectFMax here is the zero-based index from
                ' CalculFlecheLWOAcierCharge, not a one-based number as in CalculFlechesAcier.
                Call CalculFlecheLWOAcierCharge(MyBeam, iLoad, nbModule, tabModule, xSectionsTab, nbSections, 210000, FlechesUN, FlecheMaxUN, iSectMaxUN)
                For ISect = 0 To MyBeam.nSec - 1
                    FlechesCasElem(iLoad, ISect) = FlechesUN(ISect)
                Next
                FlechesMax(iLoad) = FlecheMaxUN
                SectFMax(iLoad) = iSectMaxUN
            End If
        Next
    End Sub
    ''' <summary>
    ''' Appends an abscissa to the calculation-section table unless one within 0.001 is already
    ''' there. The table stays unsorted until TriSections runs.
    ''' </summary>
    Private Sub AddSectionCalcul(ByVal XPos As Double, ByRef TabXSections() As Double, ByRef NbSections As Integer)
        Dim lTrouveSection As Boolean = False

        ' Example: with {0, 2.5}, 2.5004 is found and skipped, while 2.502 is appended.
        lTrouveSection = IndiceInTableX(XPos, TabXSections, NbSections) > -1
        If Not lTrouveSection Then
            NbSections += 1
            ' The first addition allocates a single element; later ones grow the array by one and
            ' keep earlier values.
            If NbSections = 1 Then ReDim TabXSections(NbSections - 1) Else ReDim Preserve TabXSections(NbSections - 1)
            TabXSections(NbSections - 1) = XPos
        End If
    End Sub
    ''' <summary>
    ''' Sorts the first NbSections abscissae in ascending order, in place, by pairwise exchange; the
    ''' count is unchanged. It must run before module indices are looked up, because IndicePos
    ''' refers to positions in the sorted table.
    ''' </summary>
    Private Sub TriSections(ByRef TabXSections() As Double, ByRef NbSections As Integer)
        Dim i As Integer, iC As Integer, xTemp As Double
        For i = 0 To NbSections - 2
            For iC = i + 1 To NbSections - 1
                ' After the inner loop for a given i, position i holds the smallest remaining
                ' value.
                If TabXSections(i) > TabXSections(iC) Then
                    xTemp = TabXSections(i) : TabXSections(i) = TabXSections(iC) : TabXSections(iC) = xTemp
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Linear search for the first abscissa within 0.001 of XPos; returns its index or -1. With
    ''' NbSections 0 the loop does not run and -1 is returned.
    ''' </summary>
    Private Function IndiceInTableX(ByVal XPos As Double, ByVal Xsections() As Double, ByVal NbSections As Integer) As Integer
        Dim lTrouveSection As Boolean = False, tolerance As Double, iSect As Integer
        tolerance = 0.001
        IndiceInTableX = -1
        iSect = -1
        ' The scan stops at the first match, so near-duplicates in the table resolve to the
        ' earlier one.
        While Not lTrouveSection And iSect < NbSections - 1
            iSect += 1
            lTrouveSection = Math.Abs(Xsections(iSect) - XPos) < tolerance
        End While
        If lTrouveSection Then IndiceInTableX = iSect
    End Function
    ''' <summary>
    ''' Connection resistance available between two abscissae: the absolute difference of
    ''' ResistanceConnexionMixte at each, without deduction. Argument order does not matter.
    ''' </summary>
    Private Function NPRdModule(ByVal xPostG As Double, ByVal xPostD As Double, ByVal MyBeam As Cls_Beam, ByVal GammaVRd1 As Double, ByVal GammaVRd2 As Double) As Double
        Dim NcoulageG As Double, NcoulageD As Double
        NcoulageG = ResistanceConnexionMixte(xPostG, MyBeam.PorteeH, MyBeam.Dalle, GammaVRd1, GammaVRd2, lAuto:=False, lGauche:=False)
        NcoulageD = ResistanceConnexionMixte(xPostD, MyBeam.PorteeH, MyBeam.Dalle, GammaVRd1, GammaVRd2, lAuto:=False, lGauche:=False)
        NPRdModule = Math.Abs(NcoulageG - NcoulageD)
    End Function

    Private Sub PrepareModulesLWO(ByVal MyBeam As Cls_Beam, ByRef nbModules As Integer, ByRef tabModules() As strucModule, ByRef xSections() As Double, ByRef nbSections As Integer)
        'Cette procedure construit un tableau tabModules() contenant les caracteristiques des differents modules presents le long de la poutre
        '(modules P de poutre pleine, C et U en bord d'ouverture, X et I entre deux ouvertures) ainsi que le tableau des sections de calcul
        Dim lCBL As Boolean, LongueurPoutre As Double, DistMiCh As Double, nbOuv As Integer, H1 As Double
        Dim FlexPG As Double, FlexPD As Double, NPRdG As Double, LargeurPart As Double
        Dim iOuv As Integer, xPost As Double, Bpart As Double, Hauteur As Double, Excentrement As Double
        Dim lOuvertureRectangulaire As Boolean, lCirculaire As Boolean, lRectangulaire As Boolean
        Dim xGP As Double, xDP As Double, lPresModuleG As Boolean, lPresModuleD As Boolean
        Dim hmembSupG As Double, hMembInfG As Double
        Dim iTravee As Integer, DeltaT As Double, nbDc As Integer, DeltaXt As Double, xtdebut As Double, xtfin As Double
        Dim lModuleX As Boolean, lModuleI As Boolean, DeltaX As Double, LargPartTG As Double, LargPartTD As Double
        Dim LS1 As Double, xCen As Double, xG As Double, xD As Double, xG2 As Double, xD2 As Double, lChevauchement As Boolean
        Dim iModule As Integer, iSect As Integer, nbPosEntiere As Integer

        nbModules = 0
        LongueurPoutre = MyBeam.PorteeH
        ' Solid stretches are cut into modules no longer than about one twentieth of the span.
        DistMiCh = LongueurPoutre / 20 'Longueur maxi d'un module de poutre
        nbOuv = MyBeam.Ouvertures.Count
        H1 = MyBeam.SectionSup.Ht
        ReDim xSections(1)
        ' Both beam ends are always calculation sections.
        nbSections = 2 : xSections(0) = 0 : xSections(1) = MyBeam.PorteeH
        ' Type 9 is the only case where connection resistance and participating width are computed
        ' for modules; otherwise NPRdG and LargeurPart stay 0.
        lCBL = (MyBeam.Type = 9)
        NPRdG = 0
        ' GetGammaV(1) and GetGammaV(2) are handed to ResistanceConnexionMixte through NPRdModule.
        FlexPG = MyBeam.GetGammaV(1) 'Pour prendre les bonnes valeurs de portance des connecteurs
        FlexPD = MyBeam.GetGammaV(2)

        If nbOuv > 0 Then
            ' First opening: an edge module on its left, from the post limit xGP to the opening
            ' centre.
            iOuv = 0
            'Premier module, extremite de poutre
            xPost = MyBeam.Ouvertures(iOuv).xPos
            Bpart = MyBeam.Ouvertures(iOuv).Largeur
            Hauteur = MyBeam.Ouvertures(iOuv).Hauteur
            Excentrement = MyBeam.Ouvertures(iOuv).Excentrement(MyBeam.Ouvertures(iOuv).yPos) 'appel a la fonction excentrement avec le y centre de l'ouverture
            lOuvertureRectangulaire = (MyBeam.Ouvertures(iOuv).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE)
            If lOuvertureRectangulaire Then
                ' Rectangular: post width is max(WPOST_ModuleU, (H1 - Hauteur) / 2). Example: H1
                ' 0.5, Hauteur 0.3, Bpart 0.4 and xPost 1.0 give xGP = 1.0 - 0.2 - 0.1 = 0.7.
                xGP = xPost - Bpart / 2 - Math.Max(WPOST_ModuleU, (H1 - Hauteur) / 2)
                lCirculaire = False : lRectangulaire = True
            Else
                ' Circular: xPost 1.0 and Bpart 0.3 give xGP = 1.0 - 0.15 - max(0.025, 0.15) =
                ' 0.70.
                xGP = xPost - Bpart / 2 - Math.Max(WPOST_ModuleC, Bpart / 2)
                lCirculaire = True : lRectangulaire = False
            End If
            ' A post limit before the beam start is clamped to 0 and the solid end stretch is
            ' dropped; a limit within 0.001 of the start also drops it.
            If xGP < 0 Then
                lPresModuleG = False : xGP = 0
            Else
                lPresModuleG = xGP > 0.001
            End If
            ' Chord heights above and below the opening: half the remaining depth, shifted by the
            ' eccentricity. H1 0.5, Hauteur 0.3 and Excentrement 0.02 give 0.08 above and 0.12
            ' below.
            hmembSupG = (H1 - Hauteur) / 2 - Excentrement : hMembInfG = (H1 - Hauteur) / 2 + Excentrement
            If lCBL Then
                NPRdG = NPRdModule(xGP, xPost, MyBeam, FlexPG, FlexPD)
                LargeurPart = LargeurParticipanteMixteLWOFleche((xGP + xPost) / 2, MyBeam.PorteeH, MyBeam)
            End If
            If lRectangulaire Then
                ' lGauche False for this module; the contribution routines use it to choose which
                ' side's shear they read.
                Call AjouteModuleU_LWO(nbModules, tabModules, xPost, xGP, hmembSupG, hMembInfG, False, MyBeam.Ouvertures(iOuv).Largeur, iOuv, NPRdG, LargeurPart)
            Else
                Call AjouteModuleC_LWO(nbModules, tabModules, xPost, xGP, hmembSupG, hMembInfG, False, MyBeam.Ouvertures(iOuv).Largeur, iOuv, NPRdG, LargeurPart)
            End If

            ' Sections at the post limit, the opening edge and the opening centre.
            Call AddSectionCalcul(xGP, xSections, nbSections)
            Call AddSectionCalcul(xPost - Bpart / 2, xSections, nbSections)
            Call AddSectionCalcul(xPost, xSections, nbSections)

            'Second module: Extremite de poutre
            iOuv = nbOuv - 1 'Derniere ouverture
            ' Last opening, which is the same as the first when there is only one: an edge module
            ' on its right, from the centre to xDP.
            xPost = MyBeam.Ouvertures(iOuv).xPos
            Bpart = MyBeam.Ouvertures(iOuv).Largeur
            Hauteur = MyBeam.Ouvertures(iOuv).Hauteur
            Excentrement = MyBeam.Ouvertures(iOuv).Excentrement(MyBeam.Ouvertures(iOuv).yPos) 'appel a la fonction excentrement avec le y centre de l'ouverture
            lOuvertureRectangulaire = (MyBeam.Ouvertures(iOuv).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE)
            If lOuvertureRectangulaire Then
                xDP = xPost + Bpart / 2 + Math.Max(WPOST_ModuleU, (H1 - Hauteur) / 2) : lCirculaire = False : lRectangulaire = True
            Else
                xDP = xPost + Bpart / 2 + Math.Max(WPOST_ModuleC, Bpart / 2)
                lCirculaire = True : lRectangulaire = False
            End If
            ' A post limit beyond the span is clamped to the span end and no solid end stretch
            ' follows; unlike the left end, there is no 0.001 test.
            If xDP > LongueurPoutre Then
                lPresModuleD = False : xDP = LongueurPoutre
            Else
                lPresModuleD = True
            End If
            hmembSupG = (H1 - Hauteur) / 2 - Excentrement : hMembInfG = (H1 - Hauteur) / 2 + Excentrement
            If lCBL Then
                NPRdG = NPRdModule(xDP, xPost, MyBeam, FlexPG, FlexPD)
                LargeurPart = LargeurParticipanteMixteLWOFleche((xDP + xPost) / 2, MyBeam.PorteeH, MyBeam)
            End If
            If lRectangulaire Then
                Call AjouteModuleU_LWO(nbModules, tabModules, xPost, xDP, hmembSupG, hMembInfG, True, MyBeam.Ouvertures(iOuv).Largeur, iOuv, NPRdG, LargeurPart)
            ElseIf lCirculaire Then
                Call AjouteModuleC_LWO(nbModules, tabModules, xPost, xDP, hmembSupG, hMembInfG, True, MyBeam.Ouvertures(iOuv).Largeur, iOuv, NPRdG, LargeurPart)
            End If
            Call AddSectionCalcul(xPost, xSections, nbSections)
            Call AddSectionCalcul(xPost + Bpart / 2, xSections, nbSections)
            Call AddSectionCalcul(xDP, xSections, nbSections)
            'Determination des modules en extremite de poutre
            If lPresModuleG Then
                ' Left solid stretch from 0 to xGP. Pieces: floor of length over DistMiCh, plus
                ' one if not exact. Example: span 10 (DistMiCh 0.5) and xGP 1.2 give floor(2.4) =
                ' 2, remainder 0.2, so 3 pieces of 0.4.
                DeltaT = xGP
                If DeltaT > DistMiCh Then
                    nbDc = CInt(Math.Floor(DeltaT / DistMiCh))
                    If Math.Abs(DeltaT - nbDc * DistMiCh) > 0.00001 Then nbDc += 1
                Else
                    nbDc = 1
                End If
                DeltaXt = DeltaT / nbDc
                xtdebut = 0
                For iTravee = 1 To nbDc
                    xtfin = xtdebut + DeltaXt 'Determination de la prochaine abscisse de section
                    If lCBL Then
                        NPRdG = NPRdModule(xtdebut, xtfin, MyBeam, FlexPG, FlexPD)
                    End If
                    ' Each P module adds its start, midpoint and end as sections; AddSectionCalcul
                    ' merges the shared ends.
                    Call AjouteModuleP_LWO(nbModules, tabModules, xtdebut, xtfin, NPRdG)
                    Call AddSectionCalcul(xtdebut, xSections, nbSections)
                    Call AddSectionCalcul((xtdebut + xtfin) / 2, xSections, nbSections)
                    Call AddSectionCalcul(xtfin, xSections, nbSections)
                    xtdebut = xtfin 'Reinitialisation de la section de depart
                Next
            End If
            ' Right solid stretch from xDP to the span end, cut the same way.
            If lPresModuleD Then
                DeltaT = LongueurPoutre - xDP
                If DeltaT > DistMiCh Then
                    nbDc = CInt(Math.Floor(DeltaT / DistMiCh))
                    If Math.Abs(DeltaT - nbDc * DistMiCh) > 0.00001 Then nbDc += 1
                Else
                    nbDc = 1
                End If
                DeltaXt = DeltaT / nbDc
                xtdebut = xDP
                For iTravee = 1 To nbDc
                    xtfin = xtdebut + DeltaXt 'Determination de la prochaine abscisse de section
                    If lCBL Then
                        NPRdG = NPRdModule(xtdebut, xtfin, MyBeam, FlexPG, FlexPD)
                    End If
                    Call AjouteModuleP_LWO(nbModules, tabModules, xtdebut, xtfin, NPRdG)
                    Call AddSectionCalcul(xtdebut, xSections, nbSections)
                    Call AddSectionCalcul((xtdebut + xtfin) / 2, xSections, nbSections)
                    Call AddSectionCalcul(xtfin, xSections, nbSections)
                    xtdebut = xtfin 'Reinitialisation de la section de depart
                Next
            End If
        Else   'Pas d'ouvertures: modules de poutre pleine sur toute la portee
            ' No openings: the whole span is one stretch. The count uses Ceiling, and because
            ' length over DistMiCh is 20 by construction, 20 pieces normally result.
            DeltaT = LongueurPoutre
            If DeltaT > DistMiCh Then
                nbDc = CInt(Math.Ceiling(DeltaT / DistMiCh))
                If Math.Abs(DeltaT - nbDc * DistMiCh) > 0.00001 Then nbDc += 1
            Else
                nbDc = 1
            End If
            DeltaXt = DeltaT / nbDc
            xtdebut = 0
            For iTravee = 1 To nbDc
                xtfin = xtdebut + DeltaXt 'Determination de la prochaine abscisse de section
                If lCBL Then
                    NPRdG = NPRdModule(xtdebut, xtfin, MyBeam, FlexPG, FlexPD)
                End If
                Call AjouteModuleP_LWO(nbModules, tabModules, xtdebut, xtfin, NPRdG)
                Call AddSectionCalcul(xtdebut, xSections, nbSections)
                Call AddSectionCalcul((xtdebut + xtfin) / 2, xSections, nbSections)
                Call AddSectionCalcul(xtfin, xSections, nbSections)
                xtdebut = xtfin 'Reinitialisation de la section de depart
            Next
        End If
        'Determination des modules entre les ouvertures: modules X, modules I et modules U/C
        For iOuv = 0 To nbOuv - 2
            If MyBeam.Ouvertures(iOuv).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE And MyBeam.Ouvertures(iOuv + 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE Then
                lModuleX = False
                DeltaX = MyBeam.Ouvertures(iOuv + 1).xPos - MyBeam.Ouvertures(iOuv).xPos
                If Math.Abs(MyBeam.Ouvertures(iOuv + 1).Largeur - MyBeam.Ouvertures(iOuv).Largeur) > 0.00001 Or Math.Abs(MyBeam.Ouvertures(iOuv + 1).Excentrement(MyBeam.Ouvertures(iOuv + 1).yPos) - MyBeam.Ouvertures(iOuv).Excentrement(MyBeam.Ouvertures(iOuv + 1).yPos)) > 0.00001 Then
                    lModuleI = False
                Else
                    DeltaX = MyBeam.Ouvertures(iOuv + 1).xPos - MyBeam.Ouvertures(iOuv).xPos
                    lModuleI = (DeltaX < MyBeam.Ouvertures(iOuv).Largeur * 2)
                End If
            ElseIf (Not MyBeam.Ouvertures(iOuv).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE) And Not (MyBeam.Ouvertures(iOuv + 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE) Then
                lModuleI = False
                If Math.Abs(MyBeam.Ouvertures(iOuv + 1).Largeur - MyBeam.Ouvertures(iOuv).Largeur) > 0.00001 Or Math.Abs(MyBeam.Ouvertures(iOuv + 1).Excentrement(MyBeam.Ouvertures(iOuv + 1).yPos) - MyBeam.Ouvertures(iOuv).Excentrement(MyBeam.Ouvertures(iOuv).yPos)) > 0.00001 Then
                    lModuleX = False
                Else
                    DeltaX = MyBeam.Ouvertures(iOuv + 1).xPos - MyBeam.Ouvertures(iOuv).xPos
                    lModuleX = (DeltaX < MyBeam.Ouvertures(iOuv).Largeur * 2)
                End If
            Else
                ' Mixed shapes always get two edge modules.
                lModuleX = False : lModuleI = False
            End If
            ' X module from the centre of the left opening to the centre of the right one, with
            ' the left opening's chord heights.
            If lModuleX Then
                'Module X
                hmembSupG = (H1 - MyBeam.Ouvertures(iOuv).Hauteur) / 2 - MyBeam.Ouvertures(iOuv).Excentrement(MyBeam.Ouvertures(iOuv).yPos)
                hMembInfG = (H1 - MyBeam.Ouvertures(iOuv).Hauteur) / 2 + MyBeam.Ouvertures(iOuv).Excentrement(MyBeam.Ouvertures(iOuv).yPos)
                If lCBL Then
                    NPRdG = NPRdModule(MyBeam.Ouvertures(iOuv).xPos, MyBeam.Ouvertures(iOuv + 1).xPos, MyBeam, FlexPG, FlexPD)
                    'Largeurs participantes
                    DeltaX = MyBeam.Ouvertures(iOuv + 1).xPos - MyBeam.Ouvertures(iOuv).xPos
                    ' Participating widths at the quarter points of the module, measured from each
                    ' end.
                    LargPartTG = LargeurParticipanteMixteLWOFleche(MyBeam.Ouvertures(iOuv).xPos + DeltaX / 4, MyBeam.PorteeH, MyBeam)
                    LargPartTD = LargeurParticipanteMixteLWOFleche(MyBeam.Ouvertures(iOuv + 1).xPos - DeltaX / 4, MyBeam.PorteeH, MyBeam)
                End If
                Call AjouteModuleX_LWO(nbModules, tabModules, MyBeam.Ouvertures(iOuv).xPos, MyBeam.Ouvertures(iOuv + 1).xPos, hmembSupG, hMembInfG, MyBeam.Ouvertures(iOuv).Largeur, iOuv, MyBeam.Ouvertures(iOuv).Excentrement(MyBeam.Ouvertures(iOuv).yPos), NPRdG, LargPartTG, LargPartTD)
                'Determination de la section du centre du module X
                LS1 = MyBeam.Ouvertures(iOuv + 1).xPos - MyBeam.Ouvertures(iOuv).xPos - (MyBeam.Ouvertures(iOuv + 1).Largeur + MyBeam.Ouvertures(iOuv).Largeur) / 2
                ' Middle of the web post: left opening edge plus half the clear post width LS1.
                ' Openings at 1.0 and 1.5, both 0.3 wide, give LS1 = 0.2 and xCen = 1.0 + 0.15 +
                ' 0.1 = 1.25. With equal widths this matches the module midpoint stored as
                ' xPos(2).
                xCen = MyBeam.Ouvertures(iOuv).xPos + MyBeam.Ouvertures(iOuv).Largeur / 2 + LS1 / 2

                Call AddSectionCalcul(MyBeam.Ouvertures(iOuv).xPos, xSections, nbSections) 'xGauche
                Call AddSectionCalcul(xCen, xSections, nbSections) 'xcentre
                Call AddSectionCalcul(MyBeam.Ouvertures(iOuv + 1).xPos, xSections, nbSections) 'xDroite
            ElseIf lModuleI Then
                hmembSupG = (H1 - MyBeam.Ouvertures(iOuv).Hauteur) / 2 - MyBeam.Ouvertures(iOuv).Excentrement(MyBeam.Ouvertures(iOuv).yPos)
                hMembInfG = (H1 - MyBeam.Ouvertures(iOuv).Hauteur) / 2 + MyBeam.Ouvertures(iOuv).Excentrement(MyBeam.Ouvertures(iOuv).yPos)
                If lCBL Then
                    NPRdG = NPRdModule(MyBeam.Ouvertures(iOuv).xPos, MyBeam.Ouvertures(iOuv + 1).xPos, MyBeam, FlexPG, FlexPD)
                    'Largeurs participantes
                    DeltaX = MyBeam.Ouvertures(iOuv + 1).xPos - MyBeam.Ouvertures(iOuv).xPos
                    LargPartTG = LargeurParticipanteMixteLWOFleche(MyBeam.Ouvertures(iOuv).xPos + DeltaX / 4, MyBeam.PorteeH, MyBeam)
                    LargPartTD = LargeurParticipanteMixteLWOFleche(MyBeam.Ouvertures(iOuv + 1).xPos - DeltaX / 4, MyBeam.PorteeH, MyBeam)
                End If
                Call AjouteModuleI_LWO(nbModules, tabModules, MyBeam.Ouvertures(iOuv).xPos, MyBeam.Ouvertures(iOuv + 1).xPos, hmembSupG, hMembInfG, MyBeam.Ouvertures(iOuv).Largeur, MyBeam.Ouvertures(iOuv + 1).Largeur, MyBeam.Ouvertures(iOuv).Hauteur, iOuv, NPRdG, LargPartTG, LargPartTD)
                'Determination de la section du centre du module I
                LS1 = MyBeam.Ouvertures(iOuv + 1).xPos - MyBeam.Ouvertures(iOuv).xPos - (MyBeam.Ouvertures(iOuv + 1).Largeur + MyBeam.Ouvertures(iOuv).Largeur) / 2
                xCen = MyBeam.Ouvertures(iOuv).xPos + MyBeam.Ouvertures(iOuv).Largeur / 2 + LS1 / 2
                Call AddSectionCalcul(MyBeam.Ouvertures(iOuv).xPos, xSections, nbSections)
                Call AddSectionCalcul(xCen, xSections, nbSections)
                Call AddSectionCalcul(MyBeam.Ouvertures(iOuv + 1).xPos, xSections, nbSections)
            Else
                ' Otherwise each opening gets its own edge module facing the other: xG2 is the
                ' post limit right of the left opening, xD2 the limit left of the right opening.
                xG = MyBeam.Ouvertures(iOuv).xPos : Bpart = MyBeam.Ouvertures(iOuv).Largeur : Hauteur = MyBeam.Ouvertures(iOuv).Hauteur
                If MyBeam.Ouvertures(iOuv).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE Then
                    xCen = xG + Bpart / 2 + Math.Max(WPOST_ModuleU, (H1 - Hauteur) / 2)
                Else
                    xCen = xG + Bpart / 2 + Math.Max(WPOST_ModuleC, Bpart / 2)
                End If
                xG2 = xCen
                xD = MyBeam.Ouvertures(iOuv + 1).xPos : Bpart = MyBeam.Ouvertures(iOuv + 1).Largeur : Hauteur = MyBeam.Ouvertures(iOuv + 1).Hauteur
                If MyBeam.Ouvertures(iOuv + 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE Then
                    xCen = xD - Bpart / 2 - Math.Max(WPOST_ModuleU, (H1 - Hauteur) / 2)
                Else
                    xCen = xD - Bpart / 2 - Math.Max(WPOST_ModuleC, Bpart / 2)
                End If
                xD2 = xCen

                'Cas ou les modules de bord d'ouverture se chevauchent: ils sont limites au milieu du montant
                If xG2 > xD2 Then
                    ' Limits that cross are both moved to the post middle, and no solid module is
                    ' placed between them. Example: xG2 1.3 and xD2 1.2 with post middle 1.25 give
                    ' two edge modules meeting at 1.25.
                    lChevauchement = False
                    LS1 = MyBeam.Ouvertures(iOuv + 1).xPos - MyBeam.Ouvertures(iOuv).xPos - (MyBeam.Ouvertures(iOuv + 1).Largeur + MyBeam.Ouvertures(iOuv).Largeur) / 2
                    xCen = MyBeam.Ouvertures(iOuv).xPos + MyBeam.Ouvertures(iOuv).Largeur / 2 + LS1 / 2
                    xG2 = xCen : xD2 = xCen
                Else
                    lChevauchement = True
                End If

                'Modules gauche et droit
                Hauteur = MyBeam.Ouvertures(iOuv).Hauteur : Bpart = MyBeam.Ouvertures(iOuv).Largeur : Excentrement = MyBeam.Ouvertures(iOuv).Excentrement(MyBeam.Ouvertures(iOuv).yPos)
                hmembSupG = (H1 - Hauteur) / 2 - Excentrement : hMembInfG = (H1 - Hauteur) / 2 + Excentrement
                ' The left opening's module runs from its centre xG to xG2 with lGauche True.
                If lCBL Then
                    NPRdG = NPRdModule(xG, xG2, MyBeam, FlexPG, FlexPD)
                    LargeurPart = LargeurParticipanteMixteLWOFleche((xG2 + xG) / 2, MyBeam.PorteeH, MyBeam)
                End If
                If MyBeam.Ouvertures(iOuv).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE Then
                    Call AjouteModuleU_LWO(nbModules, tabModules, xG, xG2, hmembSupG, hMembInfG, True, MyBeam.Ouvertures(iOuv).Largeur, iOuv, NPRdG, LargeurPart)
                Else
                    Call AjouteModuleC_LWO(nbModules, tabModules, xG, xG2, hmembSupG, hMembInfG, True, MyBeam.Ouvertures(iOuv).Largeur, iOuv, NPRdG, LargeurPart)
                End If
                Call AddSectionCalcul(xG2, xSections, nbSections)
                ' Opening edge on the module side: Math.Sign picks +Bpart / 2 or -Bpart / 2 from
                ' the direction of xG2.
                Call AddSectionCalcul(xG + Math.Sign(xG2 - xG) * Bpart / 2, xSections, nbSections)
                Call AddSectionCalcul(xG, xSections, nbSections)

                ' Bpart, Hauteur and Excentrement are reloaded for the right opening before its
                ' module is added.
                Hauteur = MyBeam.Ouvertures(iOuv + 1).Hauteur : Bpart = MyBeam.Ouvertures(iOuv + 1).Largeur : Excentrement = MyBeam.Ouvertures(iOuv + 1).Excentrement(MyBeam.Ouvertures(iOuv + 1).yPos)
                hmembSupG = (H1 - Hauteur) / 2 - Excentrement : hMembInfG = (H1 - Hauteur) / 2 + Excentrement
                If lCBL Then
                    NPRdG = NPRdModule(xD, xD2, MyBeam, FlexPG, FlexPD)
                    LargeurPart = LargeurParticipanteMixteLWOFleche((xD2 + xD) / 2, MyBeam.PorteeH, MyBeam)
                End If
                ' The right opening's module runs from xD back to xD2 with lGauche False.
                If MyBeam.Ouvertures(iOuv + 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE Then
                    Call AjouteModuleU_LWO(nbModules, tabModules, xD, xD2, hmembSupG, hMembInfG, False, MyBeam.Ouvertures(iOuv + 1).Largeur, iOuv + 1, NPRdG, LargeurPart)
                Else
                    Call AjouteModuleC_LWO(nbModules, tabModules, xD, xD2, hmembSupG, hMembInfG, False, MyBeam.Ouvertures(iOuv + 1).Largeur, iOuv + 1, NPRdG, LargeurPart)
                End If
                Call AddSectionCalcul(xD, xSections, nbSections)
                Call AddSectionCalcul(xD + Math.Sign(xD2 - xD) * Bpart / 2, xSections, nbSections)
                Call AddSectionCalcul(xD2, xSections, nbSections)
                'Modules de poutre pleine entre les deux modules de bord d'ouverture
                If lChevauchement Then
                    ' Gap between the two edge modules, filled with P modules when longer than
                    ' 0.001.
                    DeltaT = xD2 - xG2
                    If DeltaT > 0.001 Then
                        If DeltaT > DistMiCh Then
                            ' Ceiling followed by the same +1 test: a gap of 2.4 × DistMiCh gives
                            ' Ceiling 3, a non-zero remainder, and 4 pieces; an exact multiple
                            ' gives that multiple.
                            nbDc = CInt(Math.Ceiling(DeltaT / DistMiCh))
                            If Math.Abs(DeltaT - nbDc * DistMiCh) > 0.00001 Then nbDc += 1
                        Else
                            nbDc = 1
                        End If
                        DeltaXt = DeltaT / nbDc
                        xtdebut = xG2
                        For iTravee = 1 To nbDc
                            xtfin = xtdebut + DeltaXt 'Determination de la prochaine abscisse de section
                            If lCBL Then
                                NPRdG = NPRdModule(xtdebut, xtfin, MyBeam, FlexPG, FlexPD)
                            End If
                            Call AjouteModuleP_LWO(nbModules, tabModules, xtdebut, xtfin, NPRdG)
                            Call AddSectionCalcul(xtdebut, xSections, nbSections)
                            Call AddSectionCalcul((xtdebut + xtfin) / 2, xSections, nbSections)
                            Call AddSectionCalcul(xtfin, xSections, nbSections)
                            xtdebut = xtfin 'Reinitialisation de la section de depart
                        Next
                    End If
                End If
            End If
        Next
        'Structurer correctement le tableau des sections de calcul
        Call TriSections(xSections, nbSections)
        'Determiner la localisation des positions de chaque module dans le tableau des sections
        For iModule = 0 To nbModules - 1
            nbPosEntiere = tabModules(iModule).xPos.GetUpperBound(0)
            ReDim tabModules(iModule).IndicePos(nbPosEntiere)
            ' Every stored xPos value was also added to the section table, so the lookup finds it
            ' within 0.001; a value not in the table would give -1.
            For iSect = 1 To nbPosEntiere
                'Recherche du bon indice de section dans le tableau des sections
                tabModules(iModule).IndicePos(iSect) = IndiceInTableX(tabModules(iModule).xPos(iSect), xSections, nbSections)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Composite beam with web openings; modules and sections are prepared once. Row 0 takes case 0
    ''' with its first distributed load zeroed when unpropped, and rows 3 and 4 take full case 0
    ''' with lCourtTerme False and True. Rows 1 and 2 take cases 1 and 2 with lCourtTerme True. Slab
    ''' casting on steel modules goes to FlechesConstruction row 0. All composite calls include the
    ''' slip term with kConnex 0.5, except shrinkage.
    ''' </summary>
    Public Sub CalculFlechesMixteLWO(ByVal MyBeam As Cls_Beam, ByVal lChargementDefini() As Boolean, ByRef FlechesCasElem(,) As Double, ByRef FlechesMax() As Double, ByRef SectFMax() As Integer, ByRef SectCMax As Integer, ByRef FlechePPmaxCoulage As Double, ByRef FlechePPmaxMixte As Double, ByRef FlecheQCMax As Double, ByRef MRetrait As Double, ByRef FlecheRetrait As Double, ByRef TabFlechesRetrait() As Double, ByRef FlechesConstruction(,) As Double)
        Dim FlechesUN() As Double = Nothing
        Dim iLoad As Integer, iSectionMax As Integer, ISect As Integer, nbModules As Integer, nbSections As Integer
        Dim tabModule() As strucModule = Nothing
        Dim xSectionsTab() As Double = Nothing

        ' ReDim zeroes every row, so undefined cases leave 0.
        ReDim FlechesCasElem(5, MyBeam.nSec - 1)
        ReDim FlechesConstruction(1, MyBeam.nSec - 1)
        ReDim FlechesMax(5), SectFMax(5)

        'Premiere etape: determiner le nombre et la nature des modules
        Call PrepareModulesLWO(MyBeam, nbModules, tabModule, xSectionsTab, nbSections)
        Dim RCourbe As Double

        ' Everything tied to case 0, including slab casting, is computed only when case 0 is
        ' defined; otherwise FlechePPmaxCoulage and FlechePPmaxMixte keep their incoming values.
        If lChargementDefini(0) Then
            Dim FYP As Double, MM As Double
            Dim MyChargement As Cls_Chargement, MyChargementUN As Cls_Chargement
            Dim TQNP(,) As Double, TQN(,) As Double
            Dim LargeurSurfacicLoad As Double
            Dim QN() As Double = Nothing
            TQN = Nothing
            TQNP = Nothing

            MyChargement = New Cls_Chargement
            LargeurSurfacicLoad = MyBeam.LargeurSurfacicLoad
            FYP = 0
            MM = 0
            FYP = 0
            MyChargement.TransfertFrom(MyBeam.Chargements(0), False, True)
            ' Unpropped slab: the first distributed load is removed from this copy, and its effect
            ' is computed separately on the steel modules below.
            If Not MyBeam.Dalle.lEtaiement Then
                MyChargement.DistributedLoads(0).ForceQ1 = 0
                MyChargement.DistributedLoads(0).ForceQ2 = 0
            End If
            MyChargement.GetMVNInternes(MyBeam.xSec, MyBeam.nSec, MyBeam.Type, 0, MyBeam.PorteeH, LargeurSurfacicLoad, FYP, MM, RCourbe, MyBeam.PorteeH, LargeurSurfacicLoad, MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.HMembSupExt, MyBeam.HMembInfExt, MyBeam.Support, QN, TQN, TQNP)

            '**********************Calcul de la fleche du PP*************************
            Call CalculFlecheLWOMixteCharge(MyBeam, MyChargement, False, nbModules, tabModule, xSectionsTab, nbSections, True, 0.5, FlechesUN, FlechesMax(0), SectFMax(0))
            ' Row 0 stores the reduced case 0 computed just above; that routine works out its own
            ' internal forces at the module sections.
            For ISect = 0 To MyBeam.nSec - 1
                FlechesCasElem(0, ISect) = FlechesUN(ISect)
            Next
            '**********************Calcul de la fleche du PP long terme*************************
            Call CalculFlecheLWOMixteCharge(MyBeam, 0, False, nbModules, tabModule, xSectionsTab, nbSections, True, 0.5, FlechesUN, FlechesMax(3), SectFMax(3))
            ' Row 3: the call above passes case number 0, so the overload uses the full
            ' MyBeam.Chargements(0) with lCourtTerme False.
            For ISect = 0 To MyBeam.nSec - 1
                FlechesCasElem(3, ISect) = FlechesUN(ISect)
            Next
            '**********************Calcul de la fleche du PP court terme*************************
            Call CalculFlecheLWOMixteCharge(MyBeam, 0, True, nbModules, tabModule, xSectionsTab, nbSections, True, 0.5, FlechesUN, FlechesMax(4), SectFMax(4))
            ' Row 4: the same full case 0 with lCourtTerme True, which changes only the
            ' equivalence coefficient.
            For ISect = 0 To MyBeam.nSec - 1
                FlechesCasElem(4, ISect) = FlechesUN(ISect)
            Next

            'Calcul de la fleche verticale due au PP de la dalle et figuration de celle ci dans les fleches de constructions
            MyChargementUN = New Cls_Chargement
            ' Load holding only the first distributed load of case 0 across the span.
            MyChargementUN.DistributedLoads.Add(New Cls_ForceRepartie(MyBeam.Chargements(0).DistributedLoads(0).ForceQ1, MyBeam.Chargements(0).DistributedLoads(0).ForceQ2, 0, MyBeam.PorteeH))
            MyChargementUN.DistributedLoads(0).Type = Cls_ForceRepartie.Enu_Orientation.Verticale
            ' Casting is computed on steel modules only when the slab is unpropped.
            If Not MyBeam.Dalle.lEtaiement Then
                ' Steel module sum with EYoung 210000; FlechePPmaxCoulage receives the largest
                ' positive value.
                CalculFlecheLWOAcierCharge(MyBeam, MyChargementUN, nbModules, tabModule, xSectionsTab, nbSections, 210000, FlechesUN, FlechePPmaxCoulage, iSectionMax)
                For ISect = 0 To MyBeam.nSec - 1
                    FlechesConstruction(0, ISect) = FlechesUN(ISect)
                Next
            Else
                ' Propped: no casting deflection.
                FlechePPmaxCoulage = 0
                For ISect = 0 To MyBeam.nSec - 1
                    FlechesConstruction(0, ISect) = 0
                Next
            End If
            '**********************Calcul de la fleche du PP de la dalle en section mixte*************************
            Call CalculFlecheLWOMixteCharge(MyBeam, MyChargementUN, False, nbModules, tabModule, xSectionsTab, nbSections, True, 0.5, FlechesUN, FlechePPmaxMixte, iSectionMax)
        End If
        'Fleche due au retrait du beton et fluage
        Call CalculFlecheRetraitLWO(MyBeam, nbModules, tabModule, xSectionsTab, nbSections, MRetrait, FlecheRetrait, TabFlechesRetrait)
        'Fleches verticales
        For iLoad = 1 To 2
            If lChargementDefini(iLoad) Then
                ' Cases 1 and 2 with lCourtTerme True; undefined cases keep zero rows.
                Call CalculFlecheLWOMixteCharge(MyBeam, iLoad, True, nbModules, tabModule, xSectionsTab, nbSections, True, 0.5, FlechesUN, FlechesMax(iLoad), SectFMax(iLoad))
                For ISect = 0 To MyBeam.nSec - 1
                    FlechesCasElem(iLoad, ISect) = FlechesUN(ISect)
                Next
            End If
        Next
        'Charges de construction
        If Not MyBeam.Dalle.lEtaiement Then
            Call CalculFlecheLWOAcierCharge(MyBeam, 3, nbModules, tabModule, xSectionsTab, nbSections, 210000, FlechesUN, FlecheQCMax, SectCMax)
            For ISect = 0 To MyBeam.nSec - 1
                FlechesConstruction(1, ISect) = FlechesUN(ISect)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shrinkage deflection for a beam with openings. Axial force and end moment are formed as in
    ''' CalculFlecheRetrait, but the centroid comes from the ProprietesElastiquesSectionMixte
    ''' overload taking SectionSup. The deflection comes from the module sum without the slip term.
    ''' </summary>
    Private Sub CalculFlecheRetraitLWO(ByVal MyBeam As Cls_Beam, ByVal nbModules As Integer, ByVal tabModules() As strucModule, ByVal xSections() As Double, ByVal NbSections As Integer, ByRef MRetrait As Double, ByRef FlecheRetrait As Double, ByRef TabFlechesRetrait() As Double)
        Dim AireMixt As Double
        Dim MyChargementRetraits As New Cls_Chargement
        Dim ze As Double, HRetraitDalle As Double, HDalle As Double, ITotMixt As Double
        Dim Bpart As Double
        Dim mEq As Double = MyBeam.Dalle.Beton.CoefficientEquivalence(False)

        'Fleche due au retrait du beton +++++ Calcul de Mr
        Bpart = LargeurParticipanteMixte(MyBeam.PorteeH / 2, MyBeam.PorteeH, MyBeam)
        ' Resistant slab thickness and midspan participating width serve the whole span.
        HDalle = MyBeam.Dalle.EpaisseurResistante
        Dim NmDalleMixt As Double, NmInfMixt As Double, NmSupMixt As Double, NRetrait As Double
        Dim iSectionMax As Integer
        Dim GravVerMixt As Double
        Dim DistSemDalle As Double = MyBeam.Dalle.DistanceSemelle

        ' Reference moment 1000; only AireMixt, ITotMixt and GravVerMixt matter for the lines
        ' below.
        ProprietesElastiquesSectionMixte(MyBeam.SectionSup, Bpart, HDalle, DistSemDalle, mEq, 1000, AireMixt, ITotMixt, GravVerMixt, NmDalleMixt, NmSupMixt, NmInfMixt)
        ' Shrinkage depth limited to the slab part above the centroid, as in CalculFlecheRetrait.
        HRetraitDalle = Math.Min(HDalle, MyBeam.HauteurOri + DistSemDalle + HDalle - GravVerMixt)
        ze = MyBeam.HauteurOri + DistSemDalle + HDalle - GravVerMixt - HRetraitDalle / 2
        ' Strain × width × depth × 210000 / mEq, with mEq from CoefficientEquivalence(False).
        NRetrait = MyBeam.Dalle.Beton.Retrait * Bpart * HRetraitDalle * 210000 / mEq
        MRetrait = NRetrait * ze 'Moment de retrait applique aux extremites
        ' Opposite end moments; CalculFlecheLWOMixteCharge computes the internal forces at the
        ' module sections.
        MyChargementRetraits.EndMoments(0) = -MRetrait
        MyChargementRetraits.EndMoments(1) = MRetrait
        ' lCourtTerme False and lConnex False.
        Call CalculFlecheLWOMixteCharge(MyBeam, MyChargementRetraits, False, nbModules, tabModules, xSections, NbSections, False, 0.5, TabFlechesRetrait, FlecheRetrait, iSectionMax)
    End Sub

    ''' <summary>
    ''' Appends an X module between two opening centres, with positions at both centres and the
    ''' midpoint. It also stores length, chord heights, opening width, left opening index,
    ''' eccentricity, connection resistance and both participating widths.
    ''' </summary>
    Private Sub AjouteModuleX_LWO(ByRef nbModules As Integer, ByRef tabModules() As strucModule, ByVal xLeft As Double, ByVal xRight As Double, ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal LongO As Double, ByVal iOuvG As Integer, ByVal Excentricite As Double, ByVal RConnexMod As Double, ByVal LDalleMidG As Double, ByVal LDalleMidD As Double)
        Call PrepareNewModuleInTable(nbModules, tabModules)
        ' xPos(0) is unused; positions start at 1, as the contribution routines expect.
        ReDim tabModules(nbModules - 1).xPos(3)
        tabModules(nbModules - 1).xPos(1) = xLeft
        tabModules(nbModules - 1).xPos(2) = (xRight + xLeft) / 2
        tabModules(nbModules - 1).xPos(3) = xRight
        tabModules(nbModules - 1).TypeM = "X"
        tabModules(nbModules - 1).Longueur = xRight - xLeft
        tabModules(nbModules - 1).hMembSup = hMembSup
        tabModules(nbModules - 1).hMembInf = hMembInf
        tabModules(nbModules - 1).LongOuv = LongO
        tabModules(nbModules - 1).LongOuvG = LongO
        tabModules(nbModules - 1).LongOuvD = LongO
        tabModules(nbModules - 1).iOuv = iOuvG
        tabModules(nbModules - 1).Excentricite = Excentricite
        tabModules(nbModules - 1).RConnexCum = RConnexMod
        tabModules(nbModules - 1).LDalleG = LDalleMidG
        tabModules(nbModules - 1).LDalleD = LDalleMidD
    End Sub

    Private Sub AjouteModuleI_LWO(ByRef nbModules As Integer, ByRef tabModules() As strucModule, ByVal xLeft As Double, ByVal xRight As Double, ByVal hMembSup As Double, ByVal hmembInf As Double, ByVal LongOG As Double, ByVal LongOD As Double, ByVal hOuv As Double, ByVal iOuvG As Integer, ByVal RConnexMod As Double, ByVal LDalleMidG As Double, ByVal LDalleMidD As Double)
        Call PrepareNewModuleInTable(nbModules, tabModules)
        ReDim tabModules(nbModules - 1).xPos(3)
        tabModules(nbModules - 1).xPos(1) = xLeft
        tabModules(nbModules - 1).xPos(2) = (xRight + xLeft) / 2
        tabModules(nbModules - 1).xPos(3) = xRight
        tabModules(nbModules - 1).TypeM = "I"
        tabModules(nbModules - 1).Longueur = xRight - xLeft
        tabModules(nbModules - 1).hMembSup = hMembSup
        tabModules(nbModules - 1).hMembInf = hmembInf
        tabModules(nbModules - 1).LongOuvG = LongOG
        tabModules(nbModules - 1).LongOuvD = LongOD
        tabModules(nbModules - 1).hOuv = hOuv
        tabModules(nbModules - 1).iOuv = iOuvG
        tabModules(nbModules - 1).RConnexCum = RConnexMod
        tabModules(nbModules - 1).LDalleG = LDalleMidG
        tabModules(nbModules - 1).LDalleD = LDalleMidD
    End Sub

    ''' <summary>
    ''' Appends a U module beside a rectangular opening: position 1 at the opening centre, 2 at the
    ''' opening edge on the post side, 3 at the post limit. Longueur is an absolute distance, so the
    ''' module may run in either direction.
    ''' </summary>
    Private Sub AjouteModuleU_LWO(ByRef nbModules As Integer, ByRef tabModules() As strucModule, ByVal xCenter As Double, ByVal xPost As Double, ByVal hMembSup As Double, ByVal hmembInf As Double, ByVal lGauche As Boolean, ByVal LongO As Double, ByVal iOuv As Integer, ByVal RConnexMod As Double, ByVal LDalleMid As Double)
        Call PrepareNewModuleInTable(nbModules, tabModules)
        ReDim tabModules(nbModules - 1).xPos(3)
        tabModules(nbModules - 1).xPos(1) = xCenter
        ' Example: centre 1.0, post limit 0.7, width 0.4: Sign(-0.3) = -1 puts the edge at 0.8.
        tabModules(nbModules - 1).xPos(2) = xCenter + Math.Sign(xPost - xCenter) * LongO / 2
        tabModules(nbModules - 1).xPos(3) = xPost
        tabModules(nbModules - 1).TypeM = "U"
        tabModules(nbModules - 1).Longueur = Math.Abs(xPost - xCenter)
        tabModules(nbModules - 1).hMembSup = hMembSup
        tabModules(nbModules - 1).hMembInf = hmembInf
        tabModules(nbModules - 1).lGauche = lGauche
        tabModules(nbModules - 1).LongOuv = LongO
        tabModules(nbModules - 1).iOuv = iOuv
        tabModules(nbModules - 1).RConnexCum = RConnexMod
        tabModules(nbModules - 1).LDalleG = LDalleMid
    End Sub

    ''' <summary>
    ''' Appends a C module beside a circular opening with two positions, the opening centre and the
    ''' post limit. The caller adds the opening edge to the section table, but the module does not
    ''' store it.
    ''' </summary>
    Private Sub AjouteModuleC_LWO(ByRef nbModules As Integer, ByRef tabModules() As strucModule, ByVal xCenter As Double, ByVal xPost As Double, ByVal hMembSup As Double, ByVal hmembInf As Double, ByVal lGauche As Boolean, ByVal LongO As Double, ByVal iOuv As Integer, ByVal RConnexMod As Double, ByVal LDalleMid As Double)
        Call PrepareNewModuleInTable(nbModules, tabModules)
        ReDim tabModules(nbModules - 1).xPos(2)
        tabModules(nbModules - 1).xPos(1) = xCenter
        tabModules(nbModules - 1).xPos(2) = xPost
        tabModules(nbModules - 1).TypeM = "C"
        tabModules(nbModules - 1).Longueur = Math.Abs(xPost - xCenter)
        tabModules(nbModules - 1).hMembSup = hMembSup
        tabModules(nbModules - 1).hMembInf = hmembInf
        tabModules(nbModules - 1).lGauche = lGauche
        tabModules(nbModules - 1).LongOuv = LongO
        tabModules(nbModules - 1).iOuv = iOuv
        tabModules(nbModules - 1).RConnexCum = RConnexMod
        tabModules(nbModules - 1).LDalleG = LDalleMid
    End Sub

    ''' <summary>
    ''' Appends a solid module with start, midpoint and end positions and its connection resistance;
    ''' the other fields keep their defaults.
    ''' </summary>
    Private Sub AjouteModuleP_LWO(ByRef nbModules As Integer, ByRef tabModules() As strucModule, ByVal xLeft As Double, ByVal xRight As Double, ByVal RConnexMod As Double)
        Call PrepareNewModuleInTable(nbModules, tabModules)
        ReDim tabModules(nbModules - 1).xPos(3)
        tabModules(nbModules - 1).xPos(1) = xLeft
        tabModules(nbModules - 1).xPos(2) = (xRight + xLeft) / 2
        tabModules(nbModules - 1).xPos(3) = xRight
        tabModules(nbModules - 1).TypeM = "P"
        tabModules(nbModules - 1).Longueur = xRight - xLeft
        tabModules(nbModules - 1).RConnexCum = RConnexMod
    End Sub

    ''' <summary>
    ''' Grows the module array by one and increments the count; callers then fill the entry at
    ''' nbModules - 1.
    ''' </summary>
    Private Sub PrepareNewModuleInTable(ByRef nbModules As Integer, ByRef tabModules() As strucModule)
        nbModules += 1
        ' The first module allocates; later ones resize with Preserve so earlier modules survive.
        If nbModules = 1 Then ReDim tabModules(nbModules - 1) Else ReDim Preserve tabModules(nbModules - 1)
    End Sub

    ''' <summary>
    ''' Runs the steel module sum for element load case iLoad from MyBeam.Chargements.
    ''' </summary>
    Private Sub CalculFlecheLWOAcierCharge(ByVal MyBeam As Cls_Beam, ByVal iLoad As Integer, ByVal nbModules As Integer, ByVal tabModules() As strucModule, ByVal xSections() As Double, ByVal NbSections As Integer, ByVal EYoung As Double, ByRef Fleches() As Double, ByRef FlecheMax As Double, ByRef iSectMax As Integer)
        CalculFlecheLWOAcierCharge(MyBeam, MyBeam.Chargements(iLoad), nbModules, tabModules, xSections, NbSections, EYoung, Fleches, FlecheMax, iSectMax)
    End Sub

    ''' <summary>
    ''' Steel deflection at every beam section, summed over modules. Internal forces of the applied
    ''' load are computed once at the module sections (MomUN, TUN). For each beam section a vertical
    ''' point load is placed there and its forces at the same module sections (MomNUN, TNUN) are
    ''' computed. Each module then multiplies the two sets in its Contribution routine. IndicePos
    ''' must refer to xSections.
    ''' </summary>
    Private Sub CalculFlecheLWOAcierCharge(ByVal MyBeam As Cls_Beam, ByVal MyChargement As Cls_Chargement, ByVal nbModules As Integer, ByVal tabModules() As strucModule, ByVal xSections() As Double, ByVal NbSections As Integer, ByVal EYoung As Double, ByRef Fleches() As Double, ByRef FlecheMax As Double, ByRef iSectMax As Integer)
        'Cette fonction assure la somme, section par section, de l'apport des differents elements de poutre
        Dim ISup As Double
        Dim MyChargementUN As New Cls_Chargement
        Dim FC As Double, FI As Double, FP As Double
        Dim FlechesPosts() As Double
        Dim FU As Double, FX As Double
        Dim TUN(,) As Double = Nothing, TNUN(,) As Double = Nothing, NUN(,) As Double = Nothing, NNUN(,) As Double = Nothing
        Dim ISect As Integer
        Dim IAxe As Double
        Dim iModule As Integer
        Dim MomUN() As Double = Nothing
        Dim MomNUN() As Double = Nothing

        ' Point load created as Cls_Force(1, 0) and moved to each beam section below.
        MyChargementUN.PonctualLoads.Add(New Cls_Force(1, 0))
        MyChargementUN.PonctualLoads(0).Type = Cls_Force.Enu_Orientation.Verticale

        ' Maximum starts at 0, so it tracks only positive totals.
        FlecheMax = 0  'Fleche maximale de poutre
        ReDim Fleches(MyBeam.nSec - 1)
        ReDim FlechesPosts(nbModules - 1)
        Dim EIPost As Double, IInf As Double
        ' Solid-module stiffness comes from the upper section alone, converted with a 1000 × 1000
        ' factor.
        Call ProprietesElastiquesSectionAcier(MyBeam.SectionSup, ISup, IAxe, IInf)
        EIPost = EYoung * IAxe * 1000 * 1000
        ' Applied-load forces once, at the module sections, not at the beam sections.
        MyChargement.GetMVNInternes(xSections, NbSections, MyBeam.Type, MyBeam.RayCourbe, MyBeam.LongueurSemelleSup, MyBeam.LargeurSurfacicLoad, MyBeam.AlphaSemelleSup, MyBeam.AlphaAxeNeutre, MyBeam.AlphaSemelleInf, MyBeam.PorteeH, MyBeam.LargeurSurfacicLoad, MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.HMembSupExt, MyBeam.HMembInfExt, MyBeam.Support, MomUN, TUN, NUN)
        For ISect = 0 To MyBeam.nSec - 1 'Boucle sur les sections
            FC = 0 : FP = 0 : FX = 0 : FI = 0 : FU = 0
            MyChargementUN.PonctualLoads(0).xPos = MyBeam.xSec(ISect)
            ' Point-load forces for this beam section at the module sections; 0 is passed where
            ' the applied-load call passes MyBeam.LargeurSurfacicLoad.
            MyChargementUN.GetMVNInternes(xSections, NbSections, MyBeam.Type, MyBeam.RayCourbe, MyBeam.LongueurSemelleSup, 0, MyBeam.AlphaSemelleSup, MyBeam.AlphaAxeNeutre, MyBeam.AlphaSemelleInf, MyBeam.PorteeH, 0, MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.HMembSupExt, MyBeam.HMembInfExt, MyBeam.Support, MomNUN, TNUN, NNUN)
            'Apports des differents modules
            For iModule = 0 To nbModules - 1
                ' Each module overwrites its Fleche field and the value is added to its type's
                ' total; an unknown TypeM adds nothing.
                Select Case tabModules(iModule).TypeM
                    Case "P"
                        Call ContributionModuleP(iModule, tabModules, MomUN, MomNUN, EIPost)
                        FP += tabModules(iModule).Fleche
                    Case "C"
                        Call ContributionModuleC(MyBeam.SectionSup, iModule, tabModules, MomUN, MomNUN, TUN, TNUN)
                        FC += tabModules(iModule).Fleche
                    Case "U"
                        Call ContributionModuleU(MyBeam.SectionSup, MyBeam.Ouvertures, iModule, tabModules, MomUN, MomNUN, TUN, TNUN)
                        FU += tabModules(iModule).Fleche
                    Case "X"
                        Call ContributionModuleX(MyBeam.SectionSup, iModule, tabModules, MomUN, MomNUN, TUN, TNUN)
                        FX += tabModules(iModule).Fleche
                    Case "I"
                        Call ContributionModuleI(MyBeam.SectionSup, MyBeam.Ouvertures, iModule, tabModules, MomUN, MomNUN, TUN, TNUN)
                        FI += tabModules(iModule).Fleche
                End Select
                FlechesPosts(iModule) = tabModules(iModule).Fleche * 1000 'En mm
            Next
            ' Total at the beam section is the sum of the five type totals.
            Fleches(ISect) = FP + FI + FX + FU + FC
            ' Only positive totals raise the maximum from 0. If every section is zero or negative,
            ' FlecheMax stays 0 and iSectMax keeps its incoming value. iSectMax is zero-based.
            If Fleches(ISect) > FlecheMax Then
                FlecheMax = Fleches(ISect)
                iSectMax = ISect
            End If
        Next

    End Sub

    ''' <summary>
    ''' Deflection share of an X module for one point-load position. It combines shear in the two
    ''' tees, web-post deformation, local tee bending at the opening, and global bending carried as
    ''' tee axial forces. Each term is a product of an applied-load and a point-load quantity at the
    ''' module's end sections.
    ''' </summary>
    Private Sub ContributionModuleX(ByVal MySection As Cls_Section, ByVal iModule As Integer, ByVal tabModules() As strucModule, ByVal TabMom() As Double, ByVal TabMomUN() As Double, ByVal TabEffortsT(,) As Double, ByVal TabEffortsTUN(,) As Double)
        Dim ATeInf As Double, ATeSup As Double, kTe As Double
        Dim AireVTinf As Double, AireVTSUP As Double
        Dim bend1 As Double, bend2 As Double, bend3 As Double, bend4 As Double
        Dim KSM As Double
        Dim hMI As Double, hMS As Double
        Dim iModG As Integer, iModD As Integer
        Dim ITeInf As Double, ITeSup As Double, alpha As Double, MMoy As Double
        Dim MD As Double, MG As Double, TEffD As Double, TEffG As Double, kFlexion As Double
        Dim kWebPost As Double, AireCisT As Double, Fun As Double, Fdeux As Double
        Dim DeltaX As Double
        Dim zTeInf As Double, zTeSup As Double
        hMS = tabModules(iModule).hMembSup : hMI = tabModules(iModule).hMembInf

        'Donnees propres au module, longueur du montant entre ouvertures
        DeltaX = tabModules(iModule).Longueur - (tabModules(iModule).LongOuvG + tabModules(iModule).LongOuvD) / 2
        ' AireCisT holds the web thickness Tw and serves as the thickness in the web-post term.
        AireCisT = MySection.Tw
        'Caracteristiques elastiques de cisaillement des sections en te
        AireVTSUP = AireVTe(MySection, hMS)
        AireVTinf = AireVTe(MySection, hMI)
        ' alpha is the upper tee's share of the module shear from the shear areas; 0.003 and 0.002
        ' give 0.6.
        alpha = AireVTSUP / (AireVTSUP + AireVTinf)
        '*******Calcul des caracteristiques propres de la section T *********
        Call ProprietesElastiqueTeRaidiLWO(MySection, hMS, MySection.Bf, False, False, Nothing, False, 0, ATeSup, kTe, ITeSup, zTeSup)
        ' Both tees use the upper section's flange width and no stiffener.
        Call ProprietesElastiqueTeRaidiLWO(MySection, hMI, MySection.Bf, False, False, Nothing, False, 0, ATeInf, kTe, ITeInf, zTeInf)
        ' Lever arm between tee centroids: section height minus each tee's centroid distance.
        KSM = MySection.Ht - zTeSup - zTeInf
        'Effets des moments et des efforts tranchants
        iModG = tabModules(iModule).IndicePos(1)
        iModD = tabModules(iModule).IndicePos(3)
        ' Shear products at the module's left end (column 1) and right end (column 0).
        TEffG = TabEffortsTUN(iModG, 1) * TabEffortsT(iModG, 1)
        TEffD = TabEffortsTUN(iModD, 0) * TabEffortsT(iModD, 0)
        ' Moment products at both ends for the global bending term.
        MG = TabMom(iModG) * TabMomUN(iModG)
        MD = TabMom(iModD) * TabMomUN(iModD)
        ' Change in tee axial force across the module, moment difference over lever arm, for
        ' applied and point loads; their product feeds the web-post term.
        Fun = (TabMom(iModD) - TabMom(iModG)) / KSM
        Fdeux = (TabMomUN(iModD) - TabMomUN(iModG)) / KSM
        ' kFlexion is positive when both loads change the tee force in the same direction.
        kFlexion = Fun * Fdeux

        'Fleche due a l'effort tranchant dans les tes
        MMoy = tabModules(iModule).Longueur / 2
        ' Tee shear term over half the module length, summed for both ends.
        bend1 = MMoy / GSHEAR * (alpha ^ 2 / AireVTSUP + (1 - alpha) ^ 2 / AireVTinf) * (TEffG + TEffD)
        'Fleche due au montant
        kWebPost = 1.3 * (DeltaX / tabModules(iModule).LongOuv) ^ (-4 / 3)
        ' kWebPost = 1.3 × (DeltaX / LongOuv)^(-4/3): a ratio of 1 gives 1.3, a ratio of 8 gives
        ' 1.3 / 16 ≈ 0.081.
        bend2 = kWebPost / 210000 * kFlexion * (2 / AireCisT)
        'Fleche relative a l'ouverture
        bend3 = 0.091 * tabModules(iModule).LongOuv ^ 3 / 5040000 * (alpha ^ 2 / ITeSup + (1 - alpha) ^ 2 / ITeInf) * (TEffG + TEffD)
        'Fleche due a la flexion globale
        bend4 = tabModules(iModule).Longueur / (420000 * KSM ^ 2) * (1 / ATeSup + 1 / ATeInf) * (MG + MD)
        ' The four terms are summed and divided by 1000000 before storing.
        tabModules(iModule).Fleche = (bend3 + bend4 + bend1 + bend2) / 1000000
    End Sub
    Private Sub ContributionModuleI(ByVal MySection As Cls_Section, ByVal MyOuv As System.Collections.Generic.Dictionary(Of Integer, Cls_Ouverture), ByVal iModule As Integer, ByVal tabModules() As strucModule, ByVal TabMom() As Double, ByVal TabMomUN() As Double, ByVal TabEffortsT(,) As Double, ByVal TabEffortsTUN(,) As Double)
        Dim ATeInf2 As Double, ATeInf1 As Double, kTe As Double, ATeSup2 As Double, ATeSup1 As Double
        Dim AireVTinf As Double, AireVTSUP As Double
        Dim bend5 As Double, bend6 As Double, bend8 As Double, bend3 As Double, bend4 As Double
        Dim KSMUN As Double, KSM As Double, ItalonM As Double, hMI As Double, hMS As Double
        Dim iModG As Integer, iModD As Integer
        Dim ITeInf2 As Double, ITeInf1 As Double, ITeSup2 As Double, ITeSup1 As Double
        Dim iOuv As Integer
        Dim alpha As Double
        Dim lSemelleComprimee As Boolean
        Dim ItalonD As Double, ItalonG As Double
        Dim lRaidiDoubleFace As Boolean = False
        ' The compressed-flange flag is True for all four tee property calls.
        lSemelleComprimee = True
        hMS = tabModules(iModule).hMembSup
        hMI = tabModules(iModule).hMembInf
        Dim Fun As Double, Fdeux As Double
        Dim RaidissageL As struc_Raidisseur
        Dim MD As Double, MG As Double, TEffD As Double, TEffG As Double, kFlexion As Double
        Dim AireCisT As Double, KSMP As Double, deltaMp As Double, deltaMp2 As Double
        'Donnees propres au module: longueur du montant entre ouvertures
        Dim DeltaX As Double = tabModules(iModule).Longueur - (tabModules(iModule).LongOuvG + tabModules(iModule).LongOuvD) / 2
        ' ItalonM comes from the module's Excentricite field.
        AireCisT = MySection.Tw : ItalonM = tabModules(iModule).Excentricite
        'Caracteristiques elastiques de cisaillement des sections en te
        AireVTSUP = AireVTe(MySection, hMS)
        AireVTinf = AireVTe(MySection, hMI)
        ' Shear split between tees from their shear areas, as in the X module.
        alpha = AireVTSUP / (AireVTSUP + AireVTinf)
        iOuv = tabModules(iModule).iOuv
        ' A DoubleSided stiffener on the left opening is passed to the tee property routine.
        If MyOuv(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided Then
            RaidissageL = MyOuv(iOuv).Raidisseur
            lRaidiDoubleFace = True
        Else
            ' Otherwise the stiffener dimensions are set to zero and the flag to False.
            RaidissageL.bSl = 0 : RaidissageL.tSl = 0 : lRaidiDoubleFace = False
        End If
        Dim zTeInf2 As Double, zTeInf1 As Double, zTeSup2 As Double, zTeSup1 As Double
        Call ProprietesElastiqueTeRaidiLWO(MySection, hMS, MySection.Bf, lRaidiDoubleFace, lSemelleComprimee, RaidissageL, False, 0, ATeSup1, kTe, ITeSup1, zTeSup1)
        Call ProprietesElastiqueTeRaidiLWO(MySection, hMI, MySection.Bf, lRaidiDoubleFace, lSemelleComprimee, RaidissageL, False, 0, ATeInf1, kTe, ITeInf1, zTeInf1)
        ' KSM for the left opening; KSMUN below for the right one.
        KSM = MySection.Ht - zTeSup1 - zTeInf1

        ' The right opening is the next dictionary key, so keys iOuv and iOuv + 1 must both exist.
        iOuv = iOuv + 1 'Seconde ouverture
        If MyOuv(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided Then
            RaidissageL = MyOuv(iOuv).Raidisseur
            lRaidiDoubleFace = True
        Else
            RaidissageL.bSl = 0 : RaidissageL.tSl = 0 : lRaidiDoubleFace = False
        End If
        Call ProprietesElastiqueTeRaidiLWO(MySection, hMS, MySection.Bf, lRaidiDoubleFace, lSemelleComprimee, RaidissageL, False, 0, ATeSup2, kTe, ITeSup2, zTeSup2)
        Call ProprietesElastiqueTeRaidiLWO(MySection, hMI, MySection.Bf, lRaidiDoubleFace, lSemelleComprimee, RaidissageL, False, 0, ATeInf2, kTe, ITeInf2, zTeInf2)
        ' Right-opening lever arm from its own tee centroids.
        KSMUN = MySection.Ht - zTeSup2 - zTeInf2
        'Effets des moments et des efforts tranchants
        iModG = tabModules(iModule).IndicePos(1)
        iModD = tabModules(iModule).IndicePos(3)
        ' Shears at the left end (column 1) and right end (column 0).
        TEffG = TabEffortsTUN(iModG, 1) * TabEffortsT(iModG, 1)
        TEffD = TabEffortsTUN(iModD, 0) * TabEffortsT(iModD, 0)
        MG = TabMom(iModG) * TabMomUN(iModG)
        MD = TabMom(iModD) * TabMomUN(iModD)
        ' Post axial force change over the mean lever arm: ΔM × 2 / (KSM + KSMUN). Example: ΔM 40
        ' with lever arms 0.38 and 0.42 gives 40 × 2 / 0.80 = 100.
        deltaMp = (TabMom(iModD) - TabMom(iModG)) / (KSM + KSMUN) * 2
        deltaMp2 = (TabMomUN(iModD) - TabMomUN(iModG)) / (KSM + KSMUN) * 2
        KSMP = deltaMp * deltaMp2
        ' Combines post force times ItalonM with the shear imbalance between tees; with alpha 0.5,
        ' equal tee shear areas, the shear part vanishes.
        Fun = deltaMp * ItalonM - (2 * alpha - 1) * (TabEffortsT(iModG, 1) + TabEffortsT(iModD, 0)) * tabModules(iModule).Longueur / 4
        Fdeux = deltaMp2 * ItalonM - (2 * alpha - 1) * (TabEffortsTUN(iModG, 1) + TabEffortsTUN(iModD, 0)) * tabModules(iModule).Longueur / 4
        kFlexion = Fun * Fdeux
        ' Each half length runs from the opening middle to the post middle: (opening width + post
        ' width) / 2.
        ItalonG = (tabModules(iModule).LongOuvG + DeltaX) / 2
        ItalonD = (tabModules(iModule).LongOuvD + DeltaX) / 2
        'Fleche due a l'effort tranchant dans les tes
        bend3 = 1 / GSHEAR * (alpha ^ 2 / AireVTSUP + (1 - alpha) ^ 2 / AireVTinf) * (ItalonG * TEffG + ItalonD * TEffD)
        ' Post shear term from the opening height and the product of applied and point-load post
        ' forces over DeltaX × Tw.
        bend4 = 1.5 * tabModules(iModule).hOuv / GSHEAR * KSMP / (DeltaX * AireCisT)
        'Fleche due a la deformation locale
        bend5 = 1.9841269249809557E-07 * (alpha ^ 2 / ITeSup1 + (1 - alpha) ^ 2 / ITeInf1) * tabModules(iModule).LongOuvG ^ 3 * TEffG + 1.9841269249809557E-07 * (alpha ^ 2 / ITeSup2 + (1 - alpha) ^ 2 / ITeInf2) * tabModules(iModule).LongOuvD ^ 3 * TEffD
        ' Post bending term combining kFlexion with the post force product weighted by hOuv² / 12;
        ' it falls with DeltaX³.
        bend6 = 12 * tabModules(iModule).hOuv / (210000 * DeltaX ^ 3 * AireCisT) * (kFlexion + tabModules(iModule).hOuv ^ 2 / 12 * KSMP)
        'Fleche due a la flexion de la poutre entiere
        bend8 = tabModules(iModule).Longueur / (420000 * KSM ^ 2) * (1 / ATeSup1 + 1 / ATeInf1) * MG + tabModules(iModule).Longueur / (420000 * KSMUN ^ 2) * (1 / ATeSup2 + 1 / ATeInf2) * MD
        ' Five terms summed and divided by 1000000.
        tabModules(iModule).Fleche = (bend5 + bend8 + bend3 + bend4 + bend6) / 1000000
    End Sub

    ''' <summary>
    ''' Deflection share of a C module, using forces at its opening-centre position only: tee shear,
    ''' global bending as tee axial forces, and local tee bending at the opening.
    ''' </summary>
    Private Sub ContributionModuleC(ByVal MySection As Cls_Section, ByVal iModule As Integer, ByVal tabModules() As strucModule, ByVal TabMom() As Double, ByVal TabMomUN() As Double, ByVal TabEffortsT(,) As Double, ByVal TabEffortsTUN(,) As Double)
        Dim ATeInf As Double, kTe As Double, ATeSup As Double
        Dim AireVTinf As Double, AireVTsup As Double
        Dim bend3 As Double, bend2 As Double, bend1 As Double
        Dim KSM As Double
        Dim hMI As Double
        Dim hMS As Double = tabModules(iModule).hMembSup
        hMI = tabModules(iModule).hMembInf
        'Caracteristiques elastiques de cisaillement des sections en te
        AireVTsup = AireVTe(MySection, hMS)
        AireVTinf = AireVTe(MySection, hMI)
        Dim iModG As Integer
        Dim ITeInf As Double, ITeSup As Double
        Dim alpha As Double = AireVTsup / (AireVTsup + AireVTinf)
        Dim DeltaM As Double, TEff As Double
        Dim zTeInf As Double, zTeSup As Double
        '*******Calcul des caracteristiques propres de la section T *********
        Call ProprietesElastiqueTeRaidiLWO(MySection, hMS, MySection.Bf, False, False, Nothing, False, 0, ATeSup, kTe, ITeSup, zTeSup)
        Call ProprietesElastiqueTeRaidiLWO(MySection, hMI, MySection.Bf, False, False, Nothing, False, 0, ATeInf, kTe, ITeInf, zTeInf)
        ' Lever arm between the two tee centroids.
        KSM = MySection.Ht - zTeSup - zTeInf

        'Position des efforts applicables
        iModG = tabModules(iModule).IndicePos(1)
        ' lGauche selects column 1 or column 0 of the shear arrays at the opening centre.
        If tabModules(iModule).lGauche Then
            TEff = (TabEffortsT(iModG, 1) * TabEffortsTUN(iModG, 1))
        Else
            TEff = (TabEffortsT(iModG, 0) * TabEffortsTUN(iModG, 0))
        End If
        ' Moment product at the opening centre; no moment difference across the module is used.
        DeltaM = TabMom(iModG) * TabMomUN(iModG)
        ' Tee shear over the whole module length.
        bend1 = tabModules(iModule).Longueur * (alpha ^ 2 / AireVTsup + (1 - alpha) ^ 2 / AireVTinf) / GSHEAR * TEff
        ' The global term divides by 210000 × KSM², where ContributionModuleX uses 420000.
        bend2 = tabModules(iModule).Longueur / (210000 * KSM ^ 2) * (1 / ATeSup + 1 / ATeInf) * DeltaM
        ' Local tee bending grows with the cube of the opening width: width 0.3 gives 0.027 times
        ' the other factors.
        bend3 = 0.091 * tabModules(iModule).LongOuv ^ 3 / 5040000 * (alpha ^ 2 / ITeSup + (1 - alpha) ^ 2 / ITeInf) * TEff

        ' Three terms divided by 1000000.
        tabModules(iModule).Fleche = (bend3 + bend2 + bend1) / 1000000
    End Sub

    ''' <summary>
    ''' Deflection share of a U module beside a rectangular opening, with stiffened tees when the
    ''' opening has a double-sided stiffener. Unlike the C module, it takes the larger of the
    ''' products at the opening centre and at the opening edge, for both shear and moment.
    ''' </summary>
    Private Sub ContributionModuleU(ByVal MySection As Cls_Section, ByVal MyOuv As System.Collections.Generic.Dictionary(Of Integer, Cls_Ouverture), ByVal iModule As Integer, ByVal tabModules() As strucModule, ByVal TabMom() As Double, ByVal TabMomUN() As Double, ByVal TabEffortsT(,) As Double, ByVal TabEffortsTUN(,) As Double)
        Dim ATeInf As Double, kTe As Double, ATeSup As Double
        Dim AireVTinf As Double, AireVTsup As Double
        Dim bend3 As Double, bend2 As Double, bend1 As Double
        Dim KSM As Double
        Dim hMI As Double
        Dim hMS As Double = tabModules(iModule).hMembSup
        hMI = tabModules(iModule).hMembInf
        'Caracteristiques elastiques de cisaillement des sections en te
        AireVTsup = AireVTe(MySection, hMS)
        AireVTinf = AireVTe(MySection, hMI)
        Dim iModG As Integer, iModD As Integer
        Dim ITeInf As Double, ITeSup As Double
        Dim alpha As Double = AireVTsup / (AireVTsup + AireVTinf)
        Dim DeltaX As Double
        Dim lRaidDoubleFace As Boolean
        Dim RaidissageL As struc_Raidisseur

        '*******Calcul des caracteristiques propres de la section T *********
        If MyOuv(tabModules(iModule).iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided Then
            ' The stiffener flag goes to both tee property calls, together with a True
            ' compressed-flange flag.
            lRaidDoubleFace = True
            RaidissageL = MyOuv(tabModules(iModule).iOuv).Raidisseur
        Else
            lRaidDoubleFace = False
            RaidissageL.bSl = 0 : RaidissageL.tSl = 0
        End If
        Dim DeltaM As Double, TEff As Double, zTeInf As Double, zTeSup As Double
        Call ProprietesElastiqueTeRaidiLWO(MySection, hMS, MySection.Bf, lRaidDoubleFace, True, RaidissageL, False, 0, ATeSup, kTe, ITeSup, zTeSup)
        Call ProprietesElastiqueTeRaidiLWO(MySection, hMI, MySection.Bf, lRaidDoubleFace, True, RaidissageL, False, 0, ATeInf, kTe, ITeInf, zTeInf)
        KSM = MySection.Ht - zTeSup - zTeInf

        iModG = tabModules(iModule).IndicePos(1)
        ' Position 2 is the opening edge on the post side.
        iModD = tabModules(iModule).IndicePos(2)
        ' lGauche True reads column 1 at the centre and column 0 at the edge; False reverses both.
        If tabModules(iModule).lGauche Then
            TEff = Math.Max(TabEffortsT(iModG, 1) * TabEffortsTUN(iModG, 1), TabEffortsT(iModD, 0) * TabEffortsTUN(iModD, 0))
        Else
            TEff = Math.Max(TabEffortsT(iModG, 0) * TabEffortsTUN(iModG, 0), TabEffortsT(iModD, 1) * TabEffortsTUN(iModD, 1))
        End If
        ' Math.Max keeps the larger signed product, not the larger magnitude: products -50 and 20
        ' give 20.
        DeltaM = Math.Max(TabMomUN(iModG) * TabMom(iModG), TabMomUN(iModD) * TabMom(iModD))
        DeltaX = tabModules(iModule).Longueur
        bend1 = DeltaX * (alpha ^ 2 / AireVTsup + (1 - alpha) ^ 2 / AireVTinf) / GSHEAR * TEff
        bend2 = DeltaX / (210000 * KSM ^ 2) * (1 / ATeSup + 1 / ATeInf) * DeltaM
        ' Local term with the opening width cubed, without the 0.091 factor that the C module
        ' applies.
        bend3 = tabModules(iModule).LongOuv ^ 3 / 5040000 * (alpha ^ 2 / ITeSup + (1 - alpha) ^ 2 / ITeInf) * TEff
        ' Three terms divided by 1000000.
        tabModules(iModule).Fleche = (bend3 + bend2 + bend1) / 1000000
    End Sub

    ''' <summary>
    ''' Solid module share by the midpoint rule: length over stiffness times the product of applied
    ''' and point-load moments at the module midpoint. Example: length 0.5, moments 100 and 0.25,
    ''' stiffness 2E+7 give 0.5 / 2E+7 × 25 = 6.25E-7.
    ''' </summary>
    Private Sub ContributionModuleP(ByVal iModule As Integer, ByVal tabModules() As strucModule, ByVal TabMom() As Double, ByVal TabMomUN() As Double, ByVal RaidFlexP As Double)
        Dim DeltaM As Double
        DeltaM = TabMom(tabModules(iModule).IndicePos(2)) * TabMomUN(tabModules(iModule).IndicePos(2))
        tabModules(iModule).Fleche = tabModules(iModule).Longueur / RaidFlexP * DeltaM
    End Sub

    'Calculs des charges mixtes
    Private Sub CalculFlecheLWOMixteCharge(ByVal MyBeam As Cls_Beam, ByVal iLoad As Integer, ByVal lCourtTerme As Boolean, ByVal nbModules As Integer, ByVal tabModules() As strucModule, ByVal xSections() As Double, ByVal NbSections As Integer, ByVal lConnex As Boolean, ByVal kConnex As Double, ByRef Fleches() As Double, ByRef FlecheMax As Double, ByRef iSectMax As Integer)
        ' Runs the composite module sum for element case iLoad from MyBeam.Chargements.
        CalculFlecheLWOMixteCharge(MyBeam, MyBeam.Chargements(iLoad), lCourtTerme, nbModules, tabModules, xSections, NbSections, lConnex, kConnex, Fleches, FlecheMax, iSectMax)
    End Sub
    ''' <summary>
    ''' Composite deflection at each beam section, using the same pairing of applied and point loads
    ''' as the steel module sum. The solid composite section (midspan width, resistant slab
    ''' thickness, equivalence coefficient for lCourtTerme) gives the P-module stiffness and the
    ''' slab force per unit moment. For opening modules, the section through the opening is
    ''' recomputed per module. lConnex and kConnex switch and scale the slip term.
    ''' </summary>
    Private Sub CalculFlecheLWOMixteCharge(ByVal MyBeam As Cls_Beam, ByVal MyChargement As Cls_Chargement, ByVal lCourtTerme As Boolean, ByVal nbModules As Integer, ByVal tabModules() As strucModule, ByVal xSections() As Double, ByVal NbSections As Integer, ByVal lConnex As Boolean, ByVal kConnex As Double, ByRef Fleches() As Double, ByRef FlecheMax As Double, ByRef iSectMax As Integer)
        'Cette fonction assure la somme, section par section, de l'apport des differents elements de poutre
        Dim AireMixt As Double, NPTC As Double
        Dim MyChargementUN As New Cls_Chargement
        Dim FC As Double, FI As Double, FP As Double
        Dim FlechesPosts() As Double
        Dim FU As Double, FX As Double, EDalle As Double
        Dim TUN(,) As Double = Nothing, TNUN(,) As Double = Nothing, NUN(,) As Double = Nothing, NNUN(,) As Double = Nothing
        Dim Yco1 As Double, HauteurOuv As Double
        Dim ISect As Integer
        Dim IMixt As Double
        Dim iModule As Integer
        Dim LargeurPartiC As Double, kCouEq As Double
        Dim MomUN() As Double = Nothing
        Dim MomNUN() As Double = Nothing

        ReDim FlechesPosts(nbModules - 1)
        MyChargementUN.PonctualLoads.Add(New Cls_Force(1, 0))
        MyChargementUN.PonctualLoads(0).Type = Cls_Force.Enu_Orientation.Verticale
        FlecheMax = 0  'Fleche maximale de poutre
        ReDim Fleches(MyBeam.nSec - 1)

        ' Equivalence coefficient for short or long term, the only place lCourtTerme is used.
        kCouEq = MyBeam.Dalle.Beton.CoefficientEquivalence(lCourtTerme)
        EDalle = MyBeam.Dalle.EpaisseurResistante
        Dim NmDalleMixt As Double, NmODalleOuv As Double, NmInfMixt As Double, NmOBotOuv As Double, NmSupMixt As Double, NmOTopOuv As Double, EIP As Double
        ' DCoul, total slab thickness minus resistant thickness, goes where the other property
        ' routines take the slab-to-flange distance.
        Dim DCoul As Double = MyBeam.Dalle.Epaisseur - EDalle

        ' A single participating width at midspan serves every module's composite properties.
        LargeurPartiC = LargeurParticipanteMixte(MyBeam.PorteeH / 2, MyBeam.PorteeH, MyBeam)
        Dim zGMixt As Double

        ' Moment argument 1 makes NmDalleMixt a slab force per unit moment.
        Call ProprietesElastiquesSectionMixte(MyBeam.SectionSup, LargeurPartiC, EDalle, DCoul, kCouEq, 1, AireMixt, IMixt, zGMixt, NmDalleMixt, NmSupMixt, NmInfMixt)
        ' Solid composite bending stiffness from 210000 and a 1000 × 1000 factor. It is fixed
        ' before the loop, so the IMixt values recomputed for openings do not change it.
        EIP = 210000 * IMixt * 1000 * 1000 'Rigidite en flexion de la poutre mixte
        ' Slab shear area for all opening modules: 3 × EDalle² / kCouEq; EDalle 0.1 and kCouEq 6
        ' give 0.005.
        NPTC = 3 * EDalle ^ 2 / kCouEq

        ' Applied-load forces once, at the module sections.
        MyChargement.GetMVNInternes(xSections, NbSections, MyBeam.Type, MyBeam.RayCourbe, MyBeam.LongueurSemelleSup, MyBeam.LargeurSurfacicLoad, MyBeam.AlphaSemelleSup, MyBeam.AlphaAxeNeutre, MyBeam.AlphaSemelleInf, MyBeam.PorteeH, MyBeam.LargeurSurfacicLoad, MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.HMembSupExt, MyBeam.HMembInfExt, MyBeam.Support, MomUN, TUN, NUN)

        For ISect = 0 To MyBeam.nSec - 1 'Boucle sur les sections
            FC = 0 : FP = 0 : FX = 0 : FI = 0 : FU = 0
            MyChargementUN.PonctualLoads(0).xPos = MyBeam.xSec(ISect)
            ' Point-load forces for this beam section.
            MyChargementUN.GetMVNInternes(xSections, NbSections, MyBeam.Type, MyBeam.RayCourbe, MyBeam.LongueurSemelleSup, 0, MyBeam.AlphaSemelleSup, MyBeam.AlphaAxeNeutre, MyBeam.AlphaSemelleInf, MyBeam.PorteeH, 0, MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.HMembSupExt, MyBeam.HMembInfExt, MyBeam.Support, MomNUN, TNUN, NNUN)

            'Apports des differents modules
            For iModule = 0 To nbModules - 1
                ' Opening modules recompute the opening section for every beam section and module,
                ' since the results are not stored between iterations.
                Select Case tabModules(iModule).TypeM
                    Case "P"
                        Call ContributionModulePMixte(iModule, tabModules, MomUN, MomNUN, EIP, NmDalleMixt, lConnex, kConnex)
                        FP += tabModules(iModule).Fleche
                    Case "C"
                        HauteurOuv = MyBeam.Ouvertures(tabModules(iModule).iOuv).Hauteur
                        'Determination des caracteristiques locales de la section
                        Yco1 = MyBeam.Ouvertures(tabModules(iModule).iOuv).Excentrement(MyBeam.SectionSup.Ht / 2)
                        ' Composite properties through the opening, with eccentricity Yco1 taken
                        ' at half the section height and a unit moment, giving per-unit-moment
                        ' forces in slab, upper and lower tees.
                        Call ProprietesElastiquesSectionMixteOuv(MyBeam.SectionSup, HauteurOuv, Yco1, LargeurPartiC, EDalle, DCoul, 1, kCouEq, AireMixt, zGMixt, IMixt, NmODalleOuv, NmOTopOuv, NmOBotOuv)
                        Call ContributionModuleCMixte(MyBeam.SectionSup, iModule, tabModules, MomUN, MomNUN, TUN, TNUN, NPTC, LargeurPartiC, EDalle, kCouEq, NmOTopOuv, NmOBotOuv, NmODalleOuv, NmDalleMixt, lConnex, kConnex)
                        FC += tabModules(iModule).Fleche
                    Case "U"
                        HauteurOuv = MyBeam.Ouvertures(tabModules(iModule).iOuv).Hauteur
                        'Determination des caracteristiques locales de la section
                        Yco1 = MyBeam.Ouvertures(tabModules(iModule).iOuv).Excentrement(MyBeam.SectionSup.Ht / 2)
                        Call ProprietesElastiquesSectionMixteOuv(MyBeam.SectionSup, HauteurOuv, Yco1, LargeurPartiC, EDalle, DCoul, 1, kCouEq, AireMixt, zGMixt, IMixt, NmODalleOuv, NmOTopOuv, NmOBotOuv)
                        Call ContributionModuleUMixte(MyBeam.SectionSup, MyBeam.Ouvertures, iModule, tabModules, MomUN, MomNUN, TUN, TNUN, NPTC, LargeurPartiC, EDalle, kCouEq, NmOTopOuv, NmOBotOuv, NmODalleOuv, NmDalleMixt, lConnex, kConnex)
                        FU += tabModules(iModule).Fleche
                    Case "X"
                        HauteurOuv = MyBeam.Ouvertures(tabModules(iModule).iOuv).Hauteur
                        Yco1 = MyBeam.Ouvertures(tabModules(iModule).iOuv).Excentrement(MyBeam.SectionSup.Ht / 2)
                        ' Same opening-section properties as for C and U, evaluated for this X
                        ' module's opening.
                        Call ProprietesElastiquesSectionMixteOuv(MyBeam.SectionSup, HauteurOuv, Yco1, LargeurPartiC, EDalle, DCoul, 1, kCouEq, AireMixt, zGMixt, IMixt, NmODalleOuv, NmOTopOuv, NmOBotOuv)
                        Call ContributionModuleXMixte(MyBeam.SectionSup, iModule, tabModules, MomUN, MomNUN, TUN, TNUN, NPTC, LargeurPartiC, EDalle, kCouEq, NmOTopOuv, NmOBotOuv, NmODalleOuv, lConnex, kConnex)
                        FX += tabModules(iModule).Fleche
                    Case "I"
                        HauteurOuv = MyBeam.Ouvertures(tabModules(iModule).iOuv).Hauteur
                        Yco1 = MyBeam.Ouvertures(tabModules(iModule).iOuv).Excentrement(MyBeam.SectionSup.Ht / 2)
                        Call ProprietesElastiquesSectionMixteOuv(MyBeam.SectionSup, HauteurOuv, Yco1, LargeurPartiC, EDalle, DCoul, 1, kCouEq, AireMixt, zGMixt, IMixt, NmODalleOuv, NmOTopOuv, NmOBotOuv)
                        Call ContributionModuleIMixte(MyBeam.SectionSup, MyBeam.Ouvertures, iModule, tabModules, MomUN, MomNUN, TUN, TNUN, NPTC, LargeurPartiC, EDalle, kCouEq, NmOTopOuv, NmOBotOuv, NmODalleOuv, lConnex, kConnex)
                        FI += tabModules(iModule).Fleche
                End Select
                FlechesPosts(iModule) = tabModules(iModule).Fleche * 1000 'En mm
            Next
            Fleches(ISect) = FP + FI + FX + FU + FC
            ' As in the steel sum, only positive totals raise FlecheMax above 0, and iSectMax is
            ' zero-based.
            If Fleches(ISect) > FlecheMax Then
                FlecheMax = Fleches(ISect)
                iSectMax = ISect
            End If
        Next
    End Sub

    ''' <summary>
    ''' Composite solid-module share: a midpoint bending term plus, when lConnex, a slip term. The
    ''' slip term uses the change in slab force across the module (positions 1 and 3) for applied
    ''' and point loads, over the module's connection resistance.
    ''' </summary>
    Private Sub ContributionModulePMixte(ByVal iModule As Integer, ByVal tabModules() As strucModule, ByVal TabMom() As Double, ByVal TabMomUN() As Double, ByVal RaidFlexP As Double, ByVal NmDalle As Double, ByVal lConnex As Boolean, ByVal kConnex As Double)
        Dim DeltaNM As Double, DeltaM2 As Double, RConnex As Double
        ' Moment product at the module midpoint, position 2.
        Dim DeltaM As Double = TabMom(tabModules(iModule).IndicePos(2)) * TabMomUN(tabModules(iModule).IndicePos(2))
        Dim DeltaM1 As Double
        Dim PostDeltaNM As Double = tabModules(iModule).Longueur / RaidFlexP * DeltaM
        ' Slab force change: slab force per unit moment times the end-moment difference. NmDalle
        ' -0.5 with moments 100 and 140 give -0.5 × (-40) = 20.
        DeltaNM = NmDalle * (TabMom(tabModules(iModule).IndicePos(1)) - TabMom(tabModules(iModule).IndicePos(3)))
        DeltaM2 = NmDalle * (TabMomUN(tabModules(iModule).IndicePos(1)) - TabMomUN(tabModules(iModule).IndicePos(3)))
        RConnex = tabModules(iModule).RConnexCum
        If lConnex Then
            ' Slip term: kConnex × 1.077 / 1000 × applied change × point-load change / RConnexCum.
            DeltaM1 = kConnex * 1.077 / 1000 * DeltaNM * DeltaM2 / RConnex
        Else : DeltaM1 = 0
        End If

        tabModules(iModule).Fleche = PostDeltaNM + DeltaM1
    End Sub

    ''' <summary>
    ''' Composite C-module share. Shear is split between slab and steel by AireVSlab and the tee
    ''' shear areas, so steel shear and local bending carry (1 - AlphaSlab)², while slab bending and
    ''' slab shear scale with AlphaSlab². Tee and slab axial forces are per-unit-moment factors
    ''' times the moment at the opening centre. The slip term compares the slab force at the opening
    ''' (NmODalle) with that at the post limit from the solid section (NmPDalle).
    ''' </summary>
    Private Sub ContributionModuleCMixte(ByVal MySect As Cls_Section, ByVal iModule As Integer, ByVal tabModules() As strucModule, ByVal TabMom() As Double, ByVal TabMomUN() As Double, ByVal TabEffortsT(,) As Double, ByVal TabEffortsTUN(,) As Double, ByVal AireVSlab As Double, ByVal LDalle As Double, ByVal EDalle As Double, ByVal NEq As Double, ByVal NmOTop As Double, ByVal NmOBot As Double, ByVal NmODalle As Double, ByVal NmPDalle As Double, ByVal lConnex As Boolean, ByVal kConnex As Double)
        Dim ATeInf As Double, kTe As Double, ATeSup As Double
        Dim AireVTinf As Double, AireVTsup As Double
        Dim ASlab As Double, Fy6 As Double, Fy4 As Double, Fy3 As Double, Fy5 As Double, Fy2 As Double, Y5T As Double, Fy1 As Double
        Dim DeltaCon As Double, DeltaConUN As Double
        Dim hMI As Double
        Dim hMS As Double = tabModules(iModule).hMembSup
        hMI = tabModules(iModule).hMembInf

        'Caracteristiques elastiques de cisaillement des sections en te
        AireVTsup = AireVTe(MySect, hMS)
        AireVTinf = AireVTe(MySect, hMI)
        Dim iModG As Integer, iModD As Integer
        Dim ISlab As Double, ITeInf As Double, ITeSup As Double
        Dim alpha As Double = AireVTsup / (AireVTsup + AireVTinf)
        ' Example: slab shear area 0.005 with tees 0.003 and 0.002 gives AlphaSlab 0.5, so steel
        ' shear terms are scaled by 0.25.
        Dim AlphaSlab As Double = AireVSlab / (AireVSlab + AireVTsup + AireVTinf)
        Dim LDalleG As Double, DeltaM2 As Double, DeltaM2UN As Double, PostFP As Double, PostFN As Double
        Dim DeltaM1 As Double, DeltaM1UN As Double, PostFP2 As Double, PostFN2 As Double, RConnexCum As Double
        Dim PostDeltaM2 As Double, PostDeltaM1 As Double, DeltaM As Double, TEff As Double
        Dim zTeInf As Double, zTeSup As Double

        '*******Calcul des caracteristiques propres de la section T *********
        Call ProprietesElastiqueTeRaidiLWO(MySect, hMS, MySect.Bf, False, False, Nothing, False, 0, ATeSup, kTe, ITeSup, zTeSup)
        Call ProprietesElastiqueTeRaidiLWO(MySect, hMI, MySect.Bf, False, False, Nothing, False, 0, ATeInf, kTe, ITeInf, zTeInf)
        iModG = tabModules(iModule).IndicePos(1)
        ' For a C module, position 2 is the post limit, used only for the slip term.
        iModD = tabModules(iModule).IndicePos(2)

        'Position des efforts applicables
        DeltaM = TabMom(iModG) * TabMomUN(iModG)
        ' lGauche selects the shear column at the opening centre, as in ContributionModuleC.
        If tabModules(iModule).lGauche Then
            TEff = (TabEffortsT(iModG, 1) * TabEffortsTUN(iModG, 1))
        Else
            TEff = (TabEffortsT(iModG, 0) * TabEffortsTUN(iModG, 0))
        End If
        ' Tee axial forces for applied and point loads: per-unit-moment factor times the moment at
        ' the opening centre.
        DeltaM1 = NmOTop * TabMom(iModG)
        DeltaM1UN = NmOTop * TabMomUN(iModG)

        DeltaM2 = NmOBot * TabMom(iModG)
        DeltaM2UN = NmOBot * TabMomUN(iModG)

        ' Products of applied and point-load axial forces for each tee, used in Fy2.
        PostDeltaM1 = DeltaM1 * DeltaM1UN
        PostDeltaM2 = DeltaM2 * DeltaM2UN

        'Fleche par effort tranchant
        Fy1 = tabModules(iModule).Longueur / GSHEAR * (alpha ^ 2 / AireVTsup + (1 - alpha) ^ 2 / AireVTinf) * TEff * (1 - AlphaSlab) ^ 2

        'Fleche due aux efforts normaux dans les tes
        Fy2 = tabModules(iModule).Longueur / 210000 * (PostDeltaM1 / ATeSup + PostDeltaM2 / ATeInf)

        'Fleche due au moment flechissant local
        Fy3 = 0.091 * tabModules(iModule).LongOuv ^ 3 / 5040000 * (alpha ^ 2 / ITeSup + (1 - alpha) ^ 2 / ITeInf) * TEff * (1 - AlphaSlab) ^ 2
        LDalleG = tabModules(iModule).LDalleG
        ' Slab inertia with the module's stored participating width LDalleG, transformed by NEq.
        ISlab = LDalleG * EDalle ^ 3 / 12 / NEq 'Inertie Dalle
        ' Slab bending term grows with the module length cubed.
        Fy4 = tabModules(iModule).Longueur ^ 3 / 5040000 * AlphaSlab ^ 2 * TEff / ISlab

        'Fleche due a l'effort normal dans la dalle
        ASlab = LDalleG * EDalle / NEq
        ' Slab axial term: NmODalle² times the moment product at the opening centre over the
        ' transformed slab area.
        Fy5 = tabModules(iModule).Longueur / 210000 * NmODalle ^ 2 * DeltaM / ASlab
        'Fleche due au cisaillement de la dalle
        Fy6 = tabModules(iModule).Longueur * 1.1428572179283947E-05 * AlphaSlab ^ 2 * TEff / AireVSlab
        'Prise en compte de la fleche due a l'eventuelle connexion partielle
        If lConnex Then
            RConnexCum = tabModules(iModule).RConnexCum
            PostFP = NmODalle * TabMom(iModG)
            PostFN = NmODalle * TabMomUN(iModG)
            ' Slab force at the post limit uses the solid-section factor NmPDalle, and at the
            ' opening NmODalle. Their difference is the force passed through the connectors over
            ' the module.
            PostFP2 = NmPDalle * TabMom(iModD)
            PostFN2 = NmPDalle * TabMomUN(iModD)
            DeltaCon = PostFP2 - PostFP
            DeltaConUN = PostFN2 - PostFN
            ' Slip term scaled by kConnex over the module's connection resistance.
            Y5T = 0.001077 * DeltaCon * DeltaConUN / RConnexCum * kConnex
        Else : Y5T = 0
        End If

        ' Six terms divided by 1000000, then the slip term Y5T added without that scaling.
        tabModules(iModule).Fleche = (Fy3 + Fy2 + Fy1 + Fy4 + Fy5 + Fy6) / 1000000 + Y5T
    End Sub

    ''' <summary>
    ''' Composite U-module share, as ContributionModuleCMixte but with three differences. Tee
    ''' properties are stiffened when the opening is DoubleSided, and the shear is the larger of the
    ''' centre and edge products. The slip term runs between the opening centre and position 3, the
    ''' post limit.
    ''' </summary>
    Private Sub ContributionModuleUMixte(ByVal MySect As Cls_Section, ByVal MyOuv As System.Collections.Generic.Dictionary(Of Integer, Cls_Ouverture), ByVal iModule As Integer, ByVal tabModules() As strucModule, ByVal TabMom() As Double, ByVal TabMomUN() As Double, ByVal TabEffortsT(,) As Double, ByVal TabEffortsTUN(,) As Double, ByVal AireVSlab As Double, ByVal LDalle As Double, ByVal EDalle As Double, ByVal NEq As Double, ByVal NmOTop As Double, ByVal NmOBot As Double, ByVal NmODalle As Double, ByVal NmPDalle As Double, ByVal lConnex As Boolean, ByVal kConnex As Double)
        Dim ATeInf As Double, kTe As Double, ATeSup As Double
        Dim AireVTinf As Double, AireVTsup As Double
        Dim ASlab As Double, Fy6 As Double, Fy4 As Double, Fy3 As Double, Fy5 As Double, Fy2 As Double, Y5T As Double, Fy1 As Double
        Dim DeltaCon As Double, DeltaConUN As Double
        Dim hMI As Double, hMS As Double
        Dim iModG As Integer, iModD As Integer, iModD2 As Integer
        Dim ISlab As Double, ITeInf As Double, ITeSup As Double
        Dim alpha As Double, AlphaSlab As Double, LDalleG As Double, LC As Double
        Dim lRaidDoubleFace As Boolean = False
        hMS = tabModules(iModule).hMembSup : hMI = tabModules(iModule).hMembInf

        'Caracteristiques elastiques de cisaillement des sections en te
        AireVTsup = AireVTe(MySect, hMS)
        AireVTinf = AireVTe(MySect, hMI)
        alpha = AireVTsup / (AireVTsup + AireVTinf)
        ' Slab share of the shear from the common slab shear area and the two tee areas.
        AlphaSlab = AireVSlab / (AireVSlab + AireVTsup + AireVTinf)
        Dim RaidissageL As struc_Raidisseur

        ' The stiffener is passed to both tee property calls with the compressed-flange flag True.
        If MyOuv(tabModules(iModule).iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided Then
            lRaidDoubleFace = True
            RaidissageL = MyOuv(tabModules(iModule).iOuv).Raidisseur
        Else
            lRaidDoubleFace = False
            RaidissageL.bSl = 0 : RaidissageL.tSl = 0
        End If
        Dim DeltaM2 As Double, DeltaM2UN As Double, PostFP As Double, PostFN As Double
        Dim DeltaM1 As Double, DeltaM1UN As Double, PostFP2 As Double, PostFN2 As Double, RConnexCum As Double
        Dim PostDeltaM2 As Double, PostDeltaM1 As Double, DeltaM As Double, TEff As Double
        Dim zTeInf As Double, zTeSup As Double
        '*******Calcul des caracteristiques propres de la section T *********
        Call ProprietesElastiqueTeRaidiLWO(MySect, hMS, MySect.Bf, lRaidDoubleFace, True, RaidissageL, False, 0, ATeSup, kTe, ITeSup, zTeSup)
        Call ProprietesElastiqueTeRaidiLWO(MySect, hMI, MySect.Bf, lRaidDoubleFace, True, RaidissageL, False, 0, ATeInf, kTe, ITeInf, zTeInf)

        'Position des efforts applicables
        iModG = tabModules(iModule).IndicePos(1)
        ' Position 2 is the opening edge and position 3 the post limit.
        iModD = tabModules(iModule).IndicePos(2)
        iModD2 = tabModules(iModule).IndicePos(3)
        If tabModules(iModule).lGauche Then
            TEff = Math.Max(TabEffortsT(iModG, 1) * TabEffortsTUN(iModG, 1), TabEffortsT(iModD, 0) * TabEffortsTUN(iModD, 0))
        Else
            TEff = Math.Max(TabEffortsT(iModG, 0) * TabEffortsTUN(iModG, 0), TabEffortsT(iModD, 1) * TabEffortsTUN(iModD, 1))
        End If
        ' Moment products and tee forces are taken at the opening centre only.
        DeltaM = TabMom(iModG) * TabMomUN(iModG)
        DeltaM1 = NmOTop * TabMom(iModG)
        DeltaM1UN = NmOTop * TabMomUN(iModG)
        DeltaM2 = NmOBot * TabMom(iModG)
        DeltaM2UN = NmOBot * TabMomUN(iModG)

        PostDeltaM1 = DeltaM1 * DeltaM1UN
        PostDeltaM2 = DeltaM2 * DeltaM2UN
        'Fleche par effort tranchant
        LC = tabModules(iModule).Longueur
        ' Steel shear term reduced by (1 - AlphaSlab)².
        Fy1 = LC * (alpha ^ 2 / AireVTsup + (1 - alpha) ^ 2 / AireVTinf) / GSHEAR * (1 - AlphaSlab) ^ 2 * TEff

        'Fleche due aux efforts normaux dans les tes
        Fy2 = LC / 210000 * (PostDeltaM1 / ATeSup + PostDeltaM2 / ATeInf)

        'Fleche due au moment flechissant local
        Fy3 = tabModules(iModule).LongOuv ^ 3 / 5040000 * (alpha ^ 2 / ITeSup + (1 - alpha) ^ 2 / ITeInf) * (1 - AlphaSlab) ^ 2 * TEff
        LDalleG = tabModules(iModule).LDalleG
        ISlab = LDalleG * EDalle ^ 3 / 12 / NEq
        ' The slab bending divisor is 630000 here, against 5040000 in the C module.
        Fy4 = tabModules(iModule).Longueur ^ 3 / 630000 * AlphaSlab ^ 2 * TEff / ISlab

        'Fleche due a l'effort normal dans la dalle
        ASlab = LDalleG * EDalle / NEq
        ' Slab axial term with the moment product at the opening centre.
        Fy5 = tabModules(iModule).Longueur / 210000 * NmODalle ^ 2 * DeltaM / ASlab
        'Fleche due au cisaillement de la dalle
        Fy6 = tabModules(iModule).Longueur * 1.1428572179283947E-05 * AlphaSlab ^ 2 * TEff / AireVSlab

        'Prise en compte de la fleche due a l'eventuelle connexion partielle
        If lConnex Then
            RConnexCum = tabModules(iModule).RConnexCum
            PostFP = NmODalle * TabMom(iModG)
            PostFN = NmODalle * TabMomUN(iModG)
            ' Slip term between the opening centre and the post limit.
            PostFP2 = NmPDalle * TabMom(iModD2)
            PostFN2 = NmPDalle * TabMomUN(iModD2)
            DeltaCon = PostFP2 - PostFP
            DeltaConUN = PostFN2 - PostFN
            Y5T = 0.001077 * DeltaCon * DeltaConUN / RConnexCum * kConnex
        Else : Y5T = 0
        End If
        ' Six terms divided by 1000000 with the slip term added unscaled.
        tabModules(iModule).Fleche = (Fy3 + Fy2 + Fy1 + Fy4 + Fy5 + Fy6) / 1000000 + Y5T
    End Sub

    ''' <summary>
    ''' Composite X-module share. Steel tee shear, web post, local tee bending and tee axial terms
    ''' follow the steel X module, with steel shear scaled by (1 - AlphaSlab)². Slab bending, slab
    ''' axial and slab shear terms are added for each half using the stored left and right
    ''' participating widths. A slip term runs between the two opening centres.
    ''' </summary>
    Private Sub ContributionModuleXMixte(ByVal MySection As Cls_Section, ByVal iModule As Integer, ByVal tabModules() As strucModule, ByVal TabMom() As Double, ByVal TabMomUN() As Double, ByVal TabEffortsT(,) As Double, ByVal TabEffortsTUN(,) As Double, ByVal AireVSlab As Double, ByVal LDalle As Double, ByVal EDalle As Double, ByVal NEq As Double, ByVal NmOTop As Double, ByVal NmOBot As Double, ByVal NmODalle As Double, ByVal lConnex As Boolean, ByVal kConnex As Double)
        Dim ATeInf As Double, kTe As Double, ATeSup As Double
        Dim AireVTinf As Double, AireVTsup As Double
        Dim ASlabD As Double, ASlabG As Double, Fy5 As Double, Fy3 As Double, Fy6 As Double, Fy4 As Double, Y5T As Double, Fy7 As Double, Fy1 As Double, Fy2 As Double
        Dim DeltaCon As Double, DeltaConUN As Double
        Dim hMI As Double
        Dim hMS As Double = tabModules(iModule).hMembSup
        hMI = tabModules(iModule).hMembInf
        Dim iModG As Integer, iModD As Integer
        Dim ISlabD As Double, ISlabG As Double, ITeInf As Double, ITeSup As Double
        Dim alpha As Double, AlphaSlabD As Double, AlphaSlabG As Double
        Dim LDalleD As Double, LDalleG As Double, MMoy As Double
        Dim NmBotDUN As Double, NmBotGUN As Double, NmBotD As Double, NmBotG As Double
        Dim NmTopDUN As Double, NmTopGUN As Double, NmTopD As Double, NmTopG As Double
        Dim PostFN As Double, PostFN2 As Double, PostFP As Double, PostFP2 As Double, RConnexCum As Double
        Dim PostDeltaBot As Double, PostDeltaTop As Double, MD As Double, MG As Double, KFlexion As Double
        Dim TEffD As Double, TEffG As Double
        Dim kWebPost As Double, AireCisT As Double, deltaMp As Double, deltaMp2 As Double
        ' Clear post width: module length minus half of both stored opening widths.
        Dim DeltaX As Double = tabModules(iModule).Longueur - (tabModules(iModule).LongOuvG + tabModules(iModule).LongOuvD) / 2
        AireCisT = MySection.Tw
        'Caracteristiques elastiques de cisaillement des sections en te
        AireVTsup = AireVTe(MySection, hMS)
        AireVTinf = AireVTe(MySection, hMI)
        alpha = AireVTsup / (AireVTsup + AireVTinf)
        AlphaSlabG = AireVSlab / (AireVSlab + AireVTsup + AireVTinf)
        ' Both halves use the same slab shear area, so the two shares are equal.
        AlphaSlabD = AireVSlab / (AireVSlab + AireVTsup + AireVTinf)
        Dim zTeInf As Double, zTeSup As Double
        '*******Calcul des caracteristiques propres de la section T *********
        Call ProprietesElastiqueTeRaidiLWO(MySection, hMS, MySection.Bf, False, False, Nothing, False, 0, ATeSup, kTe, ITeSup, zTeSup)
        Call ProprietesElastiqueTeRaidiLWO(MySection, hMI, MySection.Bf, False, False, Nothing, False, 0, ATeInf, kTe, ITeInf, zTeInf)

        'Effets des moments et des efforts tranchants
        iModG = tabModules(iModule).IndicePos(1)
        iModD = tabModules(iModule).IndicePos(3)
        ' Shears at the left end (column 1) and right end (column 0).
        TEffG = TabEffortsTUN(iModG, 1) * TabEffortsT(iModG, 1)
        TEffD = TabEffortsTUN(iModD, 0) * TabEffortsT(iModD, 0)
        MG = TabMom(iModG) * TabMomUN(iModG)
        MD = TabMom(iModD) * TabMomUN(iModD)
        ' Per-unit-moment tee factors times the end moments, for applied and point loads, at both
        ' ends.
        NmTopG = NmOTop * TabMom(iModG)
        NmTopGUN = NmOTop * TabMomUN(iModG)
        NmBotG = NmOBot * TabMom(iModG)
        NmBotGUN = NmOBot * TabMomUN(iModG)
        NmTopD = NmOTop * TabMom(iModD)
        NmTopDUN = NmOTop * TabMomUN(iModD)
        NmBotD = NmOBot * TabMom(iModD)
        NmBotDUN = NmOBot * TabMomUN(iModD)
        ' Sum over both ends of applied × point-load tee axial forces, per tee.
        PostDeltaTop = NmTopG * NmTopGUN + NmTopD * NmTopDUN
        PostDeltaBot = NmBotG * NmBotGUN + NmBotD * NmBotDUN
        ' Change in lower-tee force across the module, applied and point-load; their product
        ' drives the web-post term.
        deltaMp = NmBotD - NmBotG
        deltaMp2 = NmBotDUN - NmBotGUN
        KFlexion = deltaMp * deltaMp2

        'Fleche par effort tranchant dans les tes
        MMoy = tabModules(iModule).Longueur / 2
        ' Steel tee shear over half the module length, each end weighted by its own steel share
        ' squared.
        Fy1 = MMoy / GSHEAR * (alpha ^ 2 / AireVTsup + (1 - alpha) ^ 2 / AireVTinf) * (TEffG * (1 - AlphaSlabG) ^ 2 + TEffD * (1 - AlphaSlabD) ^ 2)
        'Fleche due au montant
        kWebPost = 1.3 * (DeltaX / tabModules(iModule).LongOuv) ^ (-4 / 3)
        ' Web-post term as in ContributionModuleX, with KFlexion from the lower-tee force changes.
        Fy2 = kWebPost / 210000 * KFlexion * (2 / AireCisT)
        'Fleche due au moment flechissant local
        Fy3 = 0.091 * tabModules(iModule).LongOuv ^ 3 / 5040000 * (alpha ^ 2 / ITeSup + (1 - alpha) ^ 2 / ITeInf) * (TEffG * (1 - AlphaSlabG) ^ 2 + TEffD * (1 - AlphaSlabD) ^ 2)
        'Fleche due aux efforts normaux dans les tes
        Fy4 = tabModules(iModule).Longueur / 420000 * (PostDeltaTop / ATeSup + PostDeltaBot / ATeInf)
        'Fleche due a la flexion locale de la dalle
        LDalleG = tabModules(iModule).LDalleG
        ' Right-half participating width stored by AjouteModuleX_LWO.
        LDalleD = tabModules(iModule).LDalleD
        ISlabG = LDalleG * EDalle ^ 3 / 12 / NEq
        ISlabD = LDalleD * EDalle ^ 3 / 12 / NEq
        ' Slab bending on each half with its own inertia and the module length cubed.
        Fy5 = tabModules(iModule).Longueur ^ 3 / 5040000 * (AlphaSlabG ^ 2 * TEffG / ISlabG + AlphaSlabD ^ 2 * TEffD / ISlabD)
        'Fleche due a l'effort normal dans la dalle
        ASlabG = LDalleG * EDalle / NEq
        ASlabD = LDalleD * EDalle / NEq
        ' Slab axial term weighting each end's moment product by that half's transformed slab
        ' area.
        Fy6 = tabModules(iModule).Longueur / 420000 * NmODalle ^ 2 * (MG / ASlabG + MD / ASlabD)
        'Fleche due au cisaillement de la dalle
        Fy7 = tabModules(iModule).Longueur / 87500 * (AlphaSlabG ^ 2 * TEffG / AireVSlab + AlphaSlabD ^ 2 * TEffD / AireVSlab)
        'Prise en compte de la fleche due a l'eventuelle connexion partielle
        If lConnex Then
            ' Slip term between the opening centres, both ends using NmODalle.
            RConnexCum = tabModules(iModule).RConnexCum
            PostFP = NmODalle * TabMom(iModG)
            PostFN = NmODalle * TabMomUN(iModG)
            PostFP2 = NmODalle * TabMom(iModD)
            PostFN2 = NmODalle * TabMomUN(iModD)
            DeltaCon = PostFP2 - PostFP
            DeltaConUN = PostFN2 - PostFN
            Y5T = 0.001077 * DeltaCon * DeltaConUN / RConnexCum * kConnex
        Else : Y5T = 0
        End If

        ' Seven terms divided by 1000000, slip term added unscaled.
        tabModules(iModule).Fleche = (Fy3 + Fy4 + Fy1 + Fy2 + Fy5 + Fy6 + Fy7) / 1000000 + Y5T
    End Sub

    Private Sub ContributionModuleIMixte(ByVal MySection As Cls_Section, ByVal MyOuv As System.Collections.Generic.Dictionary(Of Integer, Cls_Ouverture), ByVal iModule As Integer, ByVal tabModules() As strucModule, ByVal TabMom() As Double, ByVal TabMomUN() As Double, ByVal TabEffortsT(,) As Double, ByVal TabEffortsTUN(,) As Double, ByVal AireVSlab As Double, ByVal LDalle As Double, ByVal EDalle As Double, ByVal NEq As Double, ByVal NmOTop As Double, ByVal NmOBot As Double, ByVal NmODalle As Double, ByVal lConnex As Boolean, ByVal kConnex As Double)
        Dim ATeInf2 As Double, ATeInf1 As Double, kTe As Double, ATeSup2 As Double, ATeSup1 As Double
        Dim AireVTinf As Double, AireVTSUP As Double
        Dim ASlabD As Double, ASlabG As Double, Fy6 As Double, Fy3 As Double, Fy4 As Double, Fy7 As Double, Fy5 As Double, Y5T As Double, Fy8 As Double, Fy1 As Double, Fy2 As Double
        Dim DeltaCon As Double, DeltaConUN As Double, ItalonM As Double
        Dim hMI As Double
        Dim hMS As Double = tabModules(iModule).hMembSup
        hMI = tabModules(iModule).hMembInf
        Dim iModG As Integer, iModD As Integer
        Dim ISlabD As Double, ISlabG As Double
        Dim iOuv As Integer
        Dim alpha As Double, AlphaSlabD As Double, AlphaSlabG As Double, LDalleD As Double, LDalleG As Double
        Dim ItalonD As Double, ItalonG As Double
        Dim lRaidiDoubleFaceD As Boolean, lRaidiDoubleFaceG As Boolean
        Dim Fun As Double, Fdeux As Double
        Dim FlexBotD As Double, FlexTopD As Double, FlexBotG As Double, FlexTopG As Double
        Dim NmBotDUN As Double, NmBotGUN As Double, NmBotD As Double, NmBotG As Double
        Dim NmTopDUN As Double, NmTopGUN As Double, NmTopD As Double, NmTopG As Double
        Dim PostFN As Double, PostFN2 As Double, PostFP As Double, PostFP2 As Double, RConnexCum As Double
        Dim MD As Double, MG As Double, kFlexion As Double, TEffD As Double, TEffG As Double
        Dim RaidissageD As struc_Raidisseur, RaidissageG As struc_Raidisseur
        Dim AireCisT As Double, deltaMp As Double, deltaMp2 As Double, KSMP As Double
        'Donnees propres au module: longueur du montant entre ouvertures
        Dim DeltaX As Double = tabModules(iModule).Longueur - (tabModules(iModule).LongOuvG + tabModules(iModule).LongOuvD) / 2
        ' Web thickness Tw serves as AireCisT in the post terms.
        AireCisT = MySection.Tw
        ' ItalonM comes from the module's Excentricite field.
        ItalonM = tabModules(iModule).Excentricite
        'Caracteristiques elastiques de cisaillement des sections en te
        AireVTSUP = AireVTe(MySection, hMS)
        AireVTinf = AireVTe(MySection, hMI)
        alpha = AireVTSUP / (AireVTSUP + AireVTinf)
        AlphaSlabG = AireVSlab / (AireVSlab + AireVTSUP + AireVTinf)
        ' Same slab shear area on both halves, so the right share equals the left.
        AlphaSlabD = AlphaSlabG
        iOuv = tabModules(iModule).iOuv
        ' Left opening's stiffener, when DoubleSided, sets the left tee properties.
        If MyOuv(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided Then
            RaidissageG = MyOuv(iOuv).Raidisseur
            lRaidiDoubleFaceG = True
        Else
            RaidissageG.bSl = 0 : RaidissageG.tSl = 0
            lRaidiDoubleFaceG = False
        End If
        Dim ITeInf2 As Double, ITeInf1 As Double, ITeSup2 As Double, ITeSup1 As Double
        Dim zTeInf2 As Double, zTeInf1 As Double, zTeSup2 As Double, zTeSup1 As Double
        ' The stiffener flag is passed to both Boolean arguments of the tee property routine.
        Call ProprietesElastiqueTeRaidiLWO(MySection, hMS, MySection.Bf, lRaidiDoubleFaceG, lRaidiDoubleFaceG, RaidissageG, False, 0, ATeSup1, kTe, ITeSup1, zTeSup1)
        Call ProprietesElastiqueTeRaidiLWO(MySection, hMI, MySection.Bf, lRaidiDoubleFaceG, lRaidiDoubleFaceG, RaidissageG, False, 0, ATeInf1, kTe, ITeInf1, zTeInf1)

        ' The right opening is read from key iOuv + 1.
        iOuv = iOuv + 1 'Seconde ouverture
        If MyOuv(iOuv).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided Then
            RaidissageD = MyOuv(iOuv).Raidisseur
            lRaidiDoubleFaceD = True
        Else
            RaidissageD.bSl = 0 : RaidissageD.tSl = 0
            lRaidiDoubleFaceD = False
        End If
        Call ProprietesElastiqueTeRaidiLWO(MySection, hMS, MySection.Bf, lRaidiDoubleFaceD, lRaidiDoubleFaceD, RaidissageD, False, 0, ATeSup2, kTe, ITeSup2, zTeSup2)
        Call ProprietesElastiqueTeRaidiLWO(MySection, hMI, MySection.Bf, lRaidiDoubleFaceD, lRaidiDoubleFaceD, RaidissageD, False, 0, ATeInf2, kTe, ITeInf2, zTeInf2)

        'Effets des moments et des efforts tranchants
        iModG = tabModules(iModule).IndicePos(1)
        ' Right end of the module is position 3, the right opening centre.
        iModD = tabModules(iModule).IndicePos(3)
        TEffG = TabEffortsTUN(iModG, 1) * TabEffortsT(iModG, 1)
        TEffD = TabEffortsTUN(iModD, 0) * TabEffortsT(iModD, 0)
        MG = TabMom(iModG) * TabMomUN(iModG)
        MD = TabMom(iModD) * TabMomUN(iModD)
        NmTopG = NmOTop * TabMom(iModG)
        NmTopGUN = NmOTop * TabMomUN(iModG)
        NmBotG = NmOBot * TabMom(iModG)
        NmBotGUN = NmOBot * TabMomUN(iModG)
        NmTopD = NmOTop * TabMom(iModD)
        NmTopDUN = NmOTop * TabMomUN(iModD)
        NmBotD = NmOBot * TabMom(iModD)
        NmBotDUN = NmOBot * TabMomUN(iModD)
        ' Half-length-weighted products of applied and point-load tee forces, per tee and per end.
        FlexTopG = (tabModules(iModule).LongOuvG + DeltaX) / 2 * NmTopG * NmTopGUN
        FlexBotG = (tabModules(iModule).LongOuvG + DeltaX) / 2 * NmBotG * NmBotGUN
        FlexTopD = (tabModules(iModule).LongOuvD + DeltaX) / 2 * NmTopD * NmTopDUN
        FlexBotD = (tabModules(iModule).LongOuvD + DeltaX) / 2 * NmBotD * NmBotDUN
        ' Lower-tee force change across the module, applied and point-load.
        deltaMp = NmBotD - NmBotG
        deltaMp2 = NmBotDUN - NmBotGUN
        KSMP = deltaMp * deltaMp2
        Fun = deltaMp * ItalonM - (2 * alpha - 1) * (TabEffortsT(iModG, 1) + TabEffortsT(iModD, 0)) * tabModules(iModule).Longueur / 4
        Fdeux = deltaMp2 * ItalonM - (2 * alpha - 1) * (TabEffortsTUN(iModG, 1) + TabEffortsTUN(iModD, 0)) * tabModules(iModule).Longueur / 4
        kFlexion = Fun * Fdeux
        ItalonG = (tabModules(iModule).LongOuvG + DeltaX) / 2
        ItalonD = (tabModules(iModule).LongOuvD + DeltaX) / 2
        'Fleche par effort tranchant dans les tes
        Fy1 = 1 / GSHEAR * (alpha ^ 2 / AireVTSUP + (1 - alpha) ^ 2 / AireVTinf) * (ItalonG * (1 - AlphaSlabG) ^ 2 * TEffG + ItalonD * (1 - AlphaSlabD) ^ 2 * TEffD)
        ' Post shear from hOuv and KSMP over the clear post width DeltaX times Tw.
        Fy2 = 1.5 * tabModules(iModule).hOuv / GSHEAR * KSMP / (DeltaX * AireCisT)
        'Fleche due a la deformation locale des tes
        Fy3 = 1.9841269249809557E-07 * (alpha ^ 2 / ITeSup1 + (1 - alpha) ^ 2 / ITeInf1) * tabModules(iModule).LongOuvG ^ 3 * (1 - AlphaSlabG) ^ 2 * TEffG + 1.9841269249809557E-07 * (alpha ^ 2 / ITeSup2 + (1 - alpha) ^ 2 / ITeInf2) * tabModules(iModule).LongOuvD ^ 3 * (1 - AlphaSlabD) ^ 2 * TEffD
        ' Post bending term, inversely proportional to DeltaX³: halving the post width multiplies
        ' it by 8.
        Fy4 = 12 * tabModules(iModule).hOuv / (210000 * DeltaX ^ 3 * AireCisT) * (kFlexion + tabModules(iModule).hOuv ^ 2 / 12 * KSMP)
        'Fleche due aux efforts normaux dans les tes
        Fy5 = FlexTopG / (210000 * ATeSup1) + FlexBotG / (210000 * ATeInf1) + FlexTopD / (210000 * ATeSup2) + FlexBotD / (210000 * ATeInf2)
        'Fleche due a la flexion locale de la dalle
        LDalleG = tabModules(iModule).LDalleG
        LDalleD = tabModules(iModule).LDalleD
        ISlabG = LDalleG * EDalle ^ 3 / 12 / NEq
        ISlabD = LDalleD * EDalle ^ 3 / 12 / NEq
        ' Slab bending on each half, using the half length cubed.
        Fy6 = 1.5873015399847645E-06 * (ItalonG ^ 3 * AlphaSlabG ^ 2 * TEffG / ISlabG + ItalonD ^ 3 * AlphaSlabD ^ 2 * TEffD / ISlabD)
        'Fleche due a l'effort normal dans la dalle
        ASlabG = LDalleG * EDalle / NEq
        ASlabD = LDalleD * EDalle / NEq
        ' Slab axial term weighted by each half length over that half's transformed slab area.
        Fy7 = 4.761904619954294E-06 * NmODalle ^ 2 * (ItalonG * MG / ASlabG + ItalonD * MD / ASlabD)
        'Fleche due au cisaillement de la dalle
        Fy8 = 1.1428571269789245E-05 * (ItalonG * AlphaSlabG ^ 2 * TEffG / AireVSlab + ItalonD * AlphaSlabD ^ 2 * TEffD / AireVSlab)
        'Prise en compte de la fleche due a l'eventuelle connexion partielle
        Y5T = 0
        ' Y5T is reset to 0 first, so it stays 0 when lConnex is False or the resistance test
        ' fails.
        If lConnex Then
            RConnexCum = tabModules(iModule).RConnexCum
            PostFP = NmODalle * TabMom(iModG)
            PostFN = NmODalle * TabMomUN(iModG)
            PostFP2 = NmODalle * TabMom(iModD)
            PostFN2 = NmODalle * TabMomUN(iModD)
            DeltaCon = PostFP2 - PostFP
            DeltaConUN = PostFN2 - PostFN
            ' A zero or negative RConnexCum leaves Y5T at 0 instead of dividing.
            If RConnexCum > 0 Then
                Y5T = 0.001077 * DeltaCon * DeltaConUN / RConnexCum * kConnex
            End If
        End If

        ' Eight terms divided by 1000000, with the slip term added unscaled.
        tabModules(iModule).Fleche = (Fy3 + Fy5 + Fy1 + Fy2 + Fy4 + Fy6 + Fy7 + Fy8) / 1000000 + Y5T
    End Sub
End Module
