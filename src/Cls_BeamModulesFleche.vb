Option Strict Off
Option Explicit On
''' <summary>
''' Builds the deflection modules of a steel or composite beam from its row of web openings, then
''' adds up each module's share of the deflection as a coefficient times the product of the internal
''' forces from the applied load case and the unit load case. A Construire method must run first: it
''' fills the private module lists and stores, in each module, the section indices that FlechePoutre
''' later uses to look up moments and shears. The steel builder fills ModuleX, ModuleC and ModuleP,
''' and the composite builder fills the Mixte lists. FlechePoutre reads one set of lists or the
''' other according to its lMixte argument and passes each module's forces to the matching
''' Participation function.
''' </summary>
Public Class Cls_BeamModulesFleche
    ''' <summary>
    ''' X modules span two consecutive open openings, C modules sit at the start or the end of a run
    ''' of open openings, and P modules cover closed cells and the plain web at both ends; the Mixte
    ''' lists hold the same three kinds for the composite beam.
    ''' </summary>
    Dim ModuleX As New List(Of strucModuleX)
    Dim ModuleC As New List(Of strucModuleC)
    Dim ModuleP As New List(Of strucModuleP)
    Dim ModuleXm As New List(Of strucModuleXMixte)
    Dim ModuleCm As New List(Of strucModuleCMixte)
    Dim ModulePm As New List(Of strucModulePMixte)
    ''' <summary>
    ''' Set to False by the steel builder and True by the composite builder; FlechePoutre has a
    ''' parameter of the same name that hides this field inside it.
    ''' </summary>
    Public lMixte As Boolean


    ''' <summary>
    ''' Only ModuleX is cleared here, and all six lists are already empty from their initialisers.
    ''' </summary>
    Public Sub New()
        ModuleX.Clear()
    End Sub
    ''' <summary>
    ''' Walks the openings from left to right and turns them into P, C and X modules, reading
    ''' heights and sections from MyBeam; for a curved beam (Type 4) opening positions are angles
    ''' and are turned into lengths with the radius.
    ''' </summary>
    Public Sub ConstruireModulesAcier(ByVal MyBeam As Cls_Beam)
        ' With no sections or no openings the method returns before the lists are cleared, so they
        ' keep whatever they held before.
        If MyBeam.nSec = -1 Or MyBeam.Ouvertures.Count = 0 Then Exit Sub
        Dim bOuv As Double
        Dim eps As Double = 0.001
        Dim hPartG As Double
        Dim hModule As Double
        Dim lComp As Boolean = (MyBeam.Type = 4)
        Dim alpha As Double
        Dim bPoutreSym As Boolean
        Dim MyModuleC As strucModuleC
        Dim MyModuleP As strucModuleP
        Dim MyModuleX As strucModuleX
        Dim iOuv As Integer
        Dim hGauche, hDroite, hPorte, hInfG, hInfD As Double
        Dim xG, xC As Double
        Dim nFin As Integer
        ' R and alpha are used only when lComp is true.
        Dim R As Double = MyBeam.RayCourbe

        ' Clearing every list and resetting lMixte means a rebuild replaces earlier modules
        ' instead of adding to them.
        ModuleP.Clear()
        ModulePm.Clear()
        ModuleC.Clear()
        ModuleCm.Clear()
        ModuleX.Clear()
        ModuleXm.Clear()
        lMixte = False

        'Dépot des modules Géométriques
        If lComp Then
            alpha = MyBeam.AnglePoutreCourbe
        End If
        'Module d'extrémité de gauche
        If lComp Then
            ' Angle from the left end times the radius gives the arc length; for example alpha
            ' 0.4, R 20, first xPos -0.15 and Espacement 0.6 give (−0.15 + 0.2) × 20 − 0.3 = 0.7.
            hPorte = (MyBeam.Ouvertures(0).xPos + alpha / 2) * R - MyBeam.Espacement / 2
        Else
            ' Plain web left of the first opening, up to half a spacing before it; xPos 0.8 with
            ' Espacement 0.6 gives a 0.5 long end module.
            hPorte = MyBeam.Ouvertures(0).xPos - MyBeam.Espacement / 2
        End If

        ' A length of 0.001 or less is treated as no end portion, so no P module is added.
        If hPorte > eps Then
            hInfG = MyBeam.HMembInfOri
            hPartG = MyBeam.HauteurOri - MyBeam.HMembInfOri
            PrepareModuleP(MyModuleP, hPorte, hPartG, hInfG, MyBeam.SectionSup, MyBeam.SectionInf)
            ' The end module lies between sections 0 and 1; iSCentre -1 tells FlechePoutre to
            ' average the moments of those two sections.
            MyModuleP.iSGauche = 0
            MyModuleP.iSDroite = 1
            MyModuleP.iSCentre = -1
            ModuleP.Add(MyModuleP)
        End If
        'Module d'extrémité de droite
        If lComp Then
            hPorte = (alpha / 2 - MyBeam.Ouvertures(MyBeam.Ouvertures.Count - 1).xPos) * R - MyBeam.Espacement / 2
        Else
            hPorte = MyBeam.PorteeH - MyBeam.Ouvertures(MyBeam.Ouvertures.Count - 1).xPos - MyBeam.Espacement / 2
        End If
        If hPorte > eps Then
            hInfG = MyBeam.HMembInfExt
            hPartG = MyBeam.HauteurExt - MyBeam.HMembInfExt
            PrepareModuleP(MyModuleP, hPorte, hPartG, hInfG, MyBeam.SectionSup, MyBeam.SectionInf)
            ' The right end module uses the last two sections, nSec - 2 and nSec - 1.
            MyModuleP.iSGauche = MyBeam.nSec - 2
            MyModuleP.iSDroite = MyBeam.nSec - 1
            MyModuleP.iSCentre = -1
            ModuleP.Add(MyModuleP)
        End If
        'Les modules intermédiaires
        bPoutreSym = True
        ' Each pass looks at opening iOuv and the next one, so the last opening is handled only by
        ' the block after the loop.
        For iOuv = 0 To MyBeam.Ouvertures.Count - 2
            Select Case MyBeam.Ouvertures(iOuv).Remplissage
                Case Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
                    'On est sur une cellule fermée
                    'on dépose un module parallèle
                    hInfG = MyBeam.HauteurMembInf(MyBeam.Ouvertures(iOuv).xPos)
                    hPartG = MyBeam.HauteurPoutre(MyBeam.Ouvertures(iOuv).xPos) - hInfG
                    If lComp Then
                        hModule = MyBeam.Espacement
                    Else
                        hModule = MyBeam.Ouvertures(iOuv + 1).xPos - MyBeam.Ouvertures(iOuv).xPos
                    End If
                    ' A closed cell is modelled as a P module whose length is the spacing to the
                    ' next opening, with the heights taken at the cell's position.
                    PrepareModuleP(MyModuleP, hModule, hPartG, hInfG, MyBeam.SectionSup, MyBeam.SectionInf)
                    ' The module is centred on the opening's section, with the sections just
                    ' before and after it on either side.
                    MyModuleP.iSGauche = MyBeam.SecOuv(iOuv) - 1
                    MyModuleP.iSDroite = MyBeam.SecOuv(iOuv) + 1
                    MyModuleP.iSCentre = MyBeam.SecOuv(iOuv)
                    ModuleP.Add(MyModuleP)
                    ' Setting the flag means the next open opening starts a fresh run with its own
                    ' leading C module.
                    bPoutreSym = True
                Case Else
                    ' True at the first opening or just after a closed cell, so a leading C module
                    ' is added only at the start of a run of open openings.
                    If bPoutreSym Then
                        'On est au début d'un module cellule ouverte
                        bOuv = (MyBeam.Ouvertures(iOuv).Diametre + MyBeam.Ouvertures(iOuv + 1).Diametre) / 2
                        If lComp Then
                            hModule = MyBeam.Espacement / 2
                        Else
                            hModule = (MyBeam.Ouvertures(iOuv + 1).xPos - MyBeam.Ouvertures(iOuv).xPos) / 2
                        End If
                        xC = MyBeam.Ouvertures(iOuv).yPos
                        ' Called for its outputs, hPartG and hInfG, which take the part heights at
                        ' the opening's position.
                        MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(iOuv).xPos, hPartG, hInfG)
                        PrepareModuleC(MyModuleC, bOuv, hPartG, hInfG, MyBeam.SectionSup, MyBeam.SectionInf, hModule)
                        ' The post section is the one before the opening, so FlechePoutre reads
                        ' the shear on that side.
                        MyModuleC.iSMontant = MyBeam.SecOuv(iOuv) - 1
                        MyModuleC.iSOuverture = MyBeam.SecOuv(iOuv)
                        ModuleC.Add(MyModuleC)
                        bPoutreSym = False
                    End If
                    ' The next opening decides whether this run ends here with a C module or goes
                    ' on with an X module.
                    Select Case MyBeam.Ouvertures(iOuv + 1).Remplissage
                        Case Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
                            'on finit le module cellule ouverte
                            bOuv = MyBeam.Ouvertures(iOuv).Diametre
                            ' Half a spacing in both the straight and the curved case.
                            hModule = MyBeam.Espacement / 2
                            xC = MyBeam.Ouvertures(iOuv).yPos
                            MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(iOuv).xPos, hPartG, hInfG)
                            PrepareModuleC(MyModuleC, bOuv, hPartG, hInfG, MyBeam.SectionSup, MyBeam.SectionInf, hModule)
                            ' The post is now the section after the opening; an open opening
                            ' between two closed cells therefore gets two C modules, one on each
                            ' side.
                            MyModuleC.iSMontant = MyBeam.SecOuv(iOuv) + 1
                            MyModuleC.iSOuverture = MyBeam.SecOuv(iOuv)
                            ModuleC.Add(MyModuleC)
                        Case Else
                            'on est encore sur une cellule ouverte
                            'que l'on met en module générique
                            bOuv = (MyBeam.Ouvertures(iOuv).Diametre + MyBeam.Ouvertures(iOuv + 1).Diametre) / 2
                            If lComp Then
                                hModule = MyBeam.Espacement
                            Else
                                hModule = MyBeam.Ouvertures(iOuv + 1).xPos - MyBeam.Ouvertures(iOuv).xPos
                            End If
                            MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(iOuv).xPos, hDroite, hInfD)
                            MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(iOuv + 1).xPos, hGauche, hInfG)
                            ' Heights are taken at the point where the total height is the mean of
                            ' both ends, which is always halfway; totals of 0.5 and 0.7 give xC
                            ' 0.6 and xG (0.6 − 0.5) / 0.2 = 0.5.
                            xC = (hDroite + hInfD + hGauche + hInfG) / 2
                            ' With equal totals the fraction would divide by zero, so the heights
                            ' at the first opening are used unchanged.
                            If hGauche + hInfG - hDroite - hInfD = 0 Then
                                hPartG = hDroite
                                hInfG = hInfD
                            Else
                                xG = (xC - hDroite - hInfD) / (hGauche + hInfG - hDroite - hInfD)
                                hPartG = hDroite + (hGauche - hDroite) * xG
                                hInfG = hInfD + (hInfG - hInfD) * xG
                            End If
                            PrepareModuleX(MyModuleX, bOuv, hPartG, hInfG, MyBeam.SectionSup, MyBeam.SectionInf, hModule)
                            ' An X module is bounded by the sections of its two openings.
                            MyModuleX.iSDroite = MyBeam.SecOuv(iOuv + 1)
                            MyModuleX.iSGauche = MyBeam.SecOuv(iOuv)
                            ModuleX.Add(MyModuleX)
                    End Select
            End Select
        Next
        ' A run that is still open at the last opening gets a closing C module here; three open
        ' openings thus give C, X, X, C.
        nFin = MyBeam.Ouvertures.Count
        If MyBeam.Ouvertures(nFin - 1).Remplissage <> Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
            bOuv = MyBeam.Ouvertures(nFin - 1).Diametre
            hModule = MyBeam.Espacement / 2
            xC = MyBeam.Ouvertures(nFin - 1).yPos
            MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(nFin - 1).xPos, hPartG, hInfG)
            PrepareModuleC(MyModuleC, bOuv, hPartG, hInfG, MyBeam.SectionSup, MyBeam.SectionInf, hModule)
            MyModuleC.iSMontant = MyBeam.SecOuv(nFin - 1) + 1
            MyModuleC.iSOuverture = MyBeam.SecOuv(nFin - 1)
            ModuleC.Add(MyModuleC)
        End If
    End Sub
    ''' <summary>
    ''' Same walk as the steel builder, but each module also gets slab, concrete and connection
    ''' data; lCourtTerme picks the short or long term equivalence coefficient.
    ''' </summary>
    Public Sub ConstruireModulesMixte(ByVal MyBeam As Cls_Beam, ByVal lCourtTerme As Boolean)
        If MyBeam.nSec = -1 Or MyBeam.Ouvertures.Count = 0 Then Exit Sub
        Dim bOuv, bDal As Double
        Dim eps As Double = 0.001
        Dim hPartG, hPartD, hInfG As Double
        Dim hModule, hDal As Double
        Dim CEQ As Double
        Dim bPoutreSym As Boolean
        Dim MyModuleC As strucModuleCMixte
        Dim MyModuleP As strucModulePMixte
        Dim MyModuleX As strucModuleXMixte
        Dim iOuv As Integer
        Dim hPorte As Double
        Dim xC As Double
        Dim posP As Double
        Dim nFin As Integer


        ModuleP.Clear()
        ModulePm.Clear()
        ModuleC.Clear()
        ModuleCm.Clear()
        ModuleX.Clear()
        ModuleXm.Clear()

        'Dépot des modules Géométriques
        bDal = MyBeam.Dalle.EpaisseurResistante()
        ' CEQ and bDal are computed once and passed to every module.
        CEQ = MyBeam.Dalle.Beton.CoefficientEquivalence(lCourtTerme)
        ' Marks the class as holding composite modules.
        lMixte = True
        'Module d'extrémité de gauche
        hPorte = MyBeam.Ouvertures(0).xPos - MyBeam.Espacement / 2
        If hPorte > eps Then
            hInfG = MyBeam.HMembInfOri
            hPartG = MyBeam.HauteurOri - MyBeam.HMembInfOri
            ' hPorte / 2 is the position of the left end module's centre along the span, passed
            ' with the span PorteeH.
            PrepareModulePMixte(MyModuleP, hPorte, hPorte / 2.0R, hPartG, hInfG, MyBeam.SectionSup, MyBeam.SectionInf, MyBeam.PorteeH, MyBeam, bDal, CEQ)
            MyModuleP.iSGauche = 0
            MyModuleP.iSDroite = 1
            MyModuleP.iSCentre = -1
            ModulePm.Add(MyModuleP)
        End If
        'Module d'extrémité de droite
        hPorte = MyBeam.PorteeH - MyBeam.Ouvertures(MyBeam.Ouvertures.Count - 1).xPos - MyBeam.Espacement / 2
        If hPorte > eps Then
            hInfG = MyBeam.HMembInfExt
            hPartG = MyBeam.HauteurExt - MyBeam.HMembInfExt
            ' The right end module is centred at PorteeH − hPorte / 2; span 10 with hPorte 0.5
            ' gives 9.75.
            PrepareModulePMixte(MyModuleP, hPorte, MyBeam.PorteeH - hPorte / 2.0R, hPartG, hInfG, MyBeam.SectionSup, MyBeam.SectionInf, MyBeam.PorteeH, MyBeam, bDal, CEQ)
            MyModuleP.iSGauche = MyBeam.nSec - 2
            MyModuleP.iSDroite = MyBeam.nSec - 1
            MyModuleP.iSCentre = -1
            ModulePm.Add(MyModuleP)
        End If
        'Les modules intermédiaires
        bPoutreSym = True
        For iOuv = 0 To MyBeam.Ouvertures.Count - 2
            Select Case MyBeam.Ouvertures(iOuv).Remplissage
                Case Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
                    'On est sur une cellule fermée
                    'on dépose un module parallèle
                    hInfG = MyBeam.HauteurMembInf(MyBeam.Ouvertures(iOuv).xPos)
                    hPartG = MyBeam.HauteurPoutre(MyBeam.Ouvertures(iOuv).xPos) - hInfG
                    hModule = MyBeam.Ouvertures(iOuv + 1).xPos - MyBeam.Ouvertures(iOuv).xPos
                    ' posP is the midpoint between the two openings, the position handed to the
                    ' module.
                    posP = (MyBeam.Ouvertures(iOuv + 1).xPos + MyBeam.Ouvertures(iOuv).xPos) / 2
                    PrepareModulePMixte(MyModuleP, hModule, posP, hPartG, hInfG, MyBeam.SectionSup, MyBeam.SectionInf, MyBeam.PorteeH, MyBeam, bDal, CEQ)
                    MyModuleP.iSGauche = MyBeam.SecOuv(iOuv) - 1
                    MyModuleP.iSDroite = MyBeam.SecOuv(iOuv) + 1
                    MyModuleP.iSCentre = MyBeam.SecOuv(iOuv)
                    ModulePm.Add(MyModuleP)
                    bPoutreSym = True
                Case Else
                    If bPoutreSym Then
                        'On est au début d'un module cellule ouverte
                        bOuv = (MyBeam.Ouvertures(iOuv).Diametre + MyBeam.Ouvertures(iOuv + 1).Diametre) / 2
                        hModule = MyBeam.Ouvertures(iOuv + 1).xPos - MyBeam.Ouvertures(iOuv).xPos
                        xC = MyBeam.Ouvertures(iOuv).yPos
                        ' hDal is the distance between the YFibreSup and YFibreInferieure values
                        ' at the opening.
                        hDal = MyBeam.YFibreSup(MyBeam.Ouvertures(iOuv).xPos, False) - MyBeam.YFibreInferieure(MyBeam.Ouvertures(iOuv).xPos)
                        ' The module runs from the opening back half a spacing, towards the post
                        ' on its left.
                        PrepareModuleCMixte(MyBeam, MyModuleC, bOuv, hDal, xC, MyBeam.SectionSup, MyBeam.SectionInf, MyBeam.Ouvertures(iOuv).xPos, MyBeam.Ouvertures(iOuv).xPos - MyBeam.Espacement / 2, bDal, CEQ, MyBeam.GetGammaV(1), MyBeam.GetGammaV(2))
                        MyModuleC.iSMontant = MyBeam.SecOuv(iOuv) - 1
                        MyModuleC.iSOuverture = MyBeam.SecOuv(iOuv)
                        ModuleCm.Add(MyModuleC)
                        bPoutreSym = False
                    End If
                    Select Case MyBeam.Ouvertures(iOuv + 1).Remplissage
                        Case Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
                            'on finit le module cellule ouverte
                            bOuv = MyBeam.Ouvertures(iOuv).Diametre
                            hModule = MyBeam.Espacement / 2
                            xC = MyBeam.Ouvertures(iOuv).yPos
                            hDal = MyBeam.YFibreSup(MyBeam.Ouvertures(iOuv).xPos, False) - MyBeam.YFibreInferieure(MyBeam.Ouvertures(iOuv).xPos)
                            ' The closing module runs from the opening forward half a spacing,
                            ' towards the post on its right.
                            PrepareModuleCMixte(MyBeam, MyModuleC, bOuv, hDal, xC, MyBeam.SectionSup, MyBeam.SectionInf, MyBeam.Ouvertures(iOuv).xPos, MyBeam.Ouvertures(iOuv).xPos + MyBeam.Espacement / 2, bDal, CEQ, MyBeam.GetGammaV(1), MyBeam.GetGammaV(2))
                            MyModuleC.iSMontant = MyBeam.SecOuv(iOuv) + 1
                            MyModuleC.iSOuverture = MyBeam.SecOuv(iOuv)
                            ModuleCm.Add(MyModuleC)
                        Case Else
                            'on est encore sur une cellule ouverte
                            'que l'on met en module générique
                            bOuv = (MyBeam.Ouvertures(iOuv).Diametre + MyBeam.Ouvertures(iOuv + 1).Diametre) / 2
                            ' An X module takes the mean of the two openings' yPos values and of
                            ' their two hDal depths.
                            xC = (MyBeam.Ouvertures(iOuv).yPos + MyBeam.Ouvertures(iOuv + 1).yPos) / 2
                            hPartG = MyBeam.YFibreSup(MyBeam.Ouvertures(iOuv).xPos, False) - MyBeam.YFibreInferieure(MyBeam.Ouvertures(iOuv).xPos)
                            hPartD = MyBeam.YFibreSup(MyBeam.Ouvertures(iOuv + 1).xPos, False) - MyBeam.YFibreInferieure(MyBeam.Ouvertures(iOuv + 1).xPos)
                            hDal = (hPartG + hPartD) / 2
                            PrepareModuleXMixte(MyBeam, MyModuleX, bOuv, hDal, xC, MyBeam.SectionSup, MyBeam.SectionInf, MyBeam.Ouvertures(iOuv).xPos, MyBeam.Ouvertures(iOuv + 1).xPos, bDal, CEQ, MyBeam.GetGammaV(1), MyBeam.GetGammaV(2))
                            MyModuleX.iSDroite = MyBeam.SecOuv(iOuv + 1)
                            MyModuleX.iSGauche = MyBeam.SecOuv(iOuv)
                            ModuleXm.Add(MyModuleX)
                    End Select
            End Select
        Next
        nFin = MyBeam.Ouvertures.Count
        ' A run still open at the last opening gets a closing C module, as in the steel builder.
        If MyBeam.Ouvertures(nFin - 1).Remplissage <> Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
            bOuv = MyBeam.Ouvertures(nFin - 1).Diametre
            hModule = MyBeam.Espacement / 2
            xC = MyBeam.Ouvertures(nFin - 1).yPos
            hDal = MyBeam.YFibreSup(MyBeam.Ouvertures(nFin - 1).xPos, False) - MyBeam.YFibreInferieure(MyBeam.Ouvertures(nFin - 1).xPos)
            PrepareModuleCMixte(MyBeam, MyModuleC, bOuv, hDal, xC, MyBeam.SectionSup, MyBeam.SectionInf, MyBeam.Ouvertures(iOuv).xPos, MyBeam.Ouvertures(iOuv).xPos + MyBeam.Espacement / 2, bDal, CEQ, MyBeam.GetGammaV(1), MyBeam.GetGammaV(2))
            MyModuleC.iSMontant = MyBeam.SecOuv(nFin - 1) + 1
            MyModuleC.iSOuverture = MyBeam.SecOuv(nFin - 1)
            ModuleCm.Add(MyModuleC)
        End If


    End Sub
    ''' <summary>
    ''' Only Type 5 builds composite modules, always with the long term coefficient; every other
    ''' type, curved Type 4 included, builds steel modules.
    ''' </summary>
    Public Sub ConstruireModules(ByVal MyBeam As Cls_Beam)
        Select Case MyBeam.Type
            Case 5
                ConstruireModulesMixte(MyBeam, False)
            Case Else
                ConstruireModulesAcier(MyBeam)
        End Select
    End Sub
    ''' <summary>
    ''' Calcule la participation à la flèche à la Flexion de la poutre
    ''' </summary>
    ''' <param name="lMixte">Indique si on calcule une poutre mixte ou un poutre acier</param>
    ''' <param name="Moments">Vecteur des Moments fléchissants</param>
    ''' <param name="EffortsT">Vecteur des effoerts tranchants </param>
    ''' <param name="FlecheX">Paticipation à la flèche des modules de type X</param>
    ''' <param name="FlecheP">Paticipation à la flèche des modules de type P</param>
    ''' <param name="FlecheC">Paticipation à la flèche des modules de type C</param>
    Public Function FlechePoutre(ByVal lMixte As Boolean, ByVal Moments() As Double, ByVal MomentsUN() As Double, ByVal EffortsT(,) As Double, ByVal EffortsTUN(,) As Double, ByRef FlecheX As Double, ByRef FlecheP As Double, ByRef FlecheC As Double) As Double
        ' Sums the virtual work terms: each module multiplies its coefficients by products of the
        ' load case forces (Moments, EffortsT) and the unit case forces (MomentsUN, EffortsTUN)
        ' read at the section indices it stored; the sums by kind go back through the ByRef
        ' arguments and their total is returned.
        Dim iMod As Integer
        Dim aTerme As Double
        Dim FlX As Double = 0
        Dim FlP As Double = 0
        Dim FlC As Double = 0
        Dim iDirVm As Integer
        Dim Mm, Mm1, MmG, MmD, MmO, MmP As Double
        ' The argument, not the field, selects which lists are read, so it must agree with the
        ' builder that was last run.
        If lMixte Then
            'La gestion de la participation est légèrement 
            'spécifique lorsque la poutre est mixte
            For iMod = 0 To ModuleXm.Count - 1
                ' Shear is read from column 1 at the left section and column 0 at the right
                ' section, with its sign flipped; the unit case is read the same way.
                aTerme = ParticipationModuleXMixte(ModuleXm(iMod), Moments(ModuleXm(iMod).iSGauche), -EffortsT(ModuleXm(iMod).iSGauche, 1), Moments(ModuleXm(iMod).iSDroite), -EffortsT(ModuleXm(iMod).iSDroite, 0), _
                                                   MomentsUN(ModuleXm(iMod).iSGauche), -EffortsTUN(ModuleXm(iMod).iSGauche, 1), MomentsUN(ModuleXm(iMod).iSDroite), -EffortsTUN(ModuleXm(iMod).iSDroite, 0))
                FlX += aTerme
            Next
            For iMod = 0 To ModuleCm.Count - 1
                ' When the opening's section index is above the post's, column 0 is used,
                ' otherwise column 1, so the shear is taken on the post side of the opening.
                If ModuleCm(iMod).iSOuverture > ModuleCm(iMod).iSMontant Then
                    iDirVm = 0
                Else
                    iDirVm = 1
                End If
                ' MmG and MmD hold shears here, not moments: the load case and unit case shears at
                ' the opening.
                MmO = Moments(ModuleCm(iMod).iSOuverture)
                MmP = MomentsUN(ModuleCm(iMod).iSOuverture)
                MmG = -EffortsT(ModuleCm(iMod).iSOuverture, iDirVm)
                MmD = -EffortsTUN(ModuleCm(iMod).iSOuverture, iDirVm)
                Mm = Moments(ModuleCm(iMod).iSMontant)
                Mm1 = MomentsUN(ModuleCm(iMod).iSMontant)
                ' The arguments map to the parameters MmO, MmO1, MmP, MmP1, VmO, VmO1 of
                ' ParticipationModuleCMixte, so Mm and Mm1 are the post moments.
                aTerme = ParticipationModuleCMixte(ModuleCm(iMod), MmO, MmP, Mm, Mm1, MmG, MmD)
                FlC += aTerme
            Next
            For iMod = 0 To ModulePm.Count - 1
                ' A closed cell module reads the moment at its centre section.
                If ModulePm(iMod).iSCentre <> -1 Then
                    MmO = Moments(ModulePm(iMod).iSCentre)
                    MmP = MomentsUN(ModulePm(iMod).iSCentre)
                Else
                    ' End modules have no centre section and use the mean of their two sections;
                    ' moments 0 and 40 give 20.
                    MmO = (Moments(ModulePm(iMod).iSGauche) + Moments(ModulePm(iMod).iSDroite)) / 2
                    MmP = (MomentsUN(ModulePm(iMod).iSGauche) + MomentsUN(ModulePm(iMod).iSDroite)) / 2
                End If
                aTerme = ParticipationModulePMixte(ModulePm(iMod), MmO, MmP)
                FlP += aTerme
            Next
        Else
            ' The steel X module reads moments and shears at both of its sections, with the same
            ' columns and sign as the composite case.
            For iMod = 0 To ModuleX.Count - 1
                FlX += ParticipationModuleX(ModuleX(iMod), Moments(ModuleX(iMod).iSGauche), -EffortsT(ModuleX(iMod).iSGauche, 1), Moments(ModuleX(iMod).iSDroite), -EffortsT(ModuleX(iMod).iSDroite, 0), _
                                            MomentsUN(ModuleX(iMod).iSGauche), -EffortsTUN(ModuleX(iMod).iSGauche, 1), MomentsUN(ModuleX(iMod).iSDroite), -EffortsTUN(ModuleX(iMod).iSDroite, 0))
            Next
            For iMod = 0 To ModuleC.Count - 1
                If ModuleC(iMod).iSOuverture > ModuleC(iMod).iSMontant Then
                    iDirVm = 0
                Else
                    iDirVm = 1
                End If
                'Le moment fléchissant est pris au droit de l'ouverture
                MmO = Moments(ModuleC(iMod).iSOuverture)
                MmP = MomentsUN(ModuleC(iMod).iSOuverture)
                MmG = -EffortsT(ModuleC(iMod).iSOuverture, iDirVm)
                MmD = -EffortsTUN(ModuleC(iMod).iSOuverture, iDirVm)
                ' The argument order here is moment, shear, unit moment, unit shear, unlike the
                ' composite call.
                FlC += ParticipationModuleC(ModuleC(iMod), MmO, MmG, MmP, MmD)
            Next
            For iMod = 0 To ModuleP.Count - 1
                If ModuleP(iMod).iSCentre <> -1 Then
                    MmO = Moments(ModuleP(iMod).iSCentre)
                    MmP = MomentsUN(ModuleP(iMod).iSCentre)
                Else
                    MmO = (Moments(ModuleP(iMod).iSGauche) + Moments(ModuleP(iMod).iSDroite)) / 2
                    MmP = (MomentsUN(ModuleP(iMod).iSGauche) + MomentsUN(ModuleP(iMod).iSDroite)) / 2

                End If
                FlP += ParticipationModuleP(ModuleP(iMod), MmO, MmP)
            Next
        End If
        ' The results are rounded to single precision before they are returned.
        FlecheP = CSng(FlP)
        FlecheX = CSng(FlX)
        FlecheC = CSng(FlC)
        Return CSng(FlX + FlP + FlC)
    End Function
    ''' <summary>
    ''' Closed or plain web module: the bending coefficient times the moment products; CoefBend
    ''' 2e-6, Mm 100 and Mm1 0.5 give 1e-4.
    ''' </summary>
    Private Function ParticipationModuleP(ByVal MyModuleP As strucModuleP, ByVal Mm As Double, ByVal Mm1 As Double) As Double
        'Cette fonction assure la participation du module 
        'parallèle à la vérification à la flèche dans la poutre de la macro P
        'Mm : la valeur du moment dans la macro pour le cas de charge à vérifier
        'Mm1 : la valeur du moment dans la macro pour le cas de charge unité

        'Début de la macro : on calcule la valeur du moement à mid-portée dans le cas de charge à
        'vérifier
        ParticipationModuleP = MyModuleP.CoefBend * Mm * Mm1

    End Function
    ''' <summary>
    ''' Open cell module between two openings: sums tee bending and shear terms from the end shears,
    ''' an axial term from the end moments and a web-post term from the change of moment across the
    ''' module.
    ''' </summary>
    Private Function ParticipationModuleX(ByVal MyModuleX As strucModuleX, ByVal MmG As Double, ByVal VmG As Double, ByVal MmD As Double, VmD As Double, ByVal MmG1 As Double, ByVal VmG1 As Double, ByVal MmD1 As Double, VmD1 As Double) As Double
        'La poutre est calculée entre cadres dans cette version.
        'On utilise seulement les V sur les poteaux.
        'Cette fonction assure la participation du module 
        'parallèle à la vérification à la flèche dans la poutre de la macro P
        'Mm : la valeur du moment dans la macro pour le cas de charge à vérifier
        'Mm1 : la valeur du moment dans la macro pour le cas de charge unité

        'Début du module : on calcule la valeur du moement à mid-portée dans le cas de charge à
        'vérifier

        'Terme de cisaillement
        Dim FlBend As Double
        Dim FlAxial As Double
        Dim FlShear As Double
        Dim FlWebPost As Double
        Dim ShT, ShC As Double
        ' Both the bending and the shear terms use the shear products at the two ends, each with
        ' its own coefficient.
        FlBend = MyModuleX.CoefTeBend * (VmG * VmG1 + VmD * VmD1)
        FlAxial = MyModuleX.CoefTeAxial * (MmG * MmG1 + MmD * MmD1)
        FlShear = MyModuleX.CoefTeShear * (VmG * VmG1 + VmD * VmD1)

        ' The change of moment divided by dG; MmD 120, MmG 100 and dG 0.4 give 50 for the load
        ' case.
        ShT = (MmD - MmG) / MyModuleX.dG
        ShC = (MmD1 - MmG1) / MyModuleX.dG
        FlWebPost = MyModuleX.CoefWebPost * (ShT * ShC)
        ParticipationModuleX = FlBend + FlAxial + FlShear + FlWebPost
    End Function
    ''' <summary>
    ''' C module: one opening section, so each term uses a single shear or moment product.
    ''' </summary>
    Private Function ParticipationModuleC(ByVal MyModuleC As strucModuleC, ByVal Mm As Double, ByVal Vm As Double, ByVal Mm1 As Double, ByVal Vm1 As Double) As Double
        'La poutre est calculée entre cadres dans cette version.
        'Cette fonction assure la participation du module 
        'parallèle à la vérification à la flèche dans la poutre de la macro P
        'Mm : la valeur du moment dans la macro pour le cas de charge à vérifier
        'Mm1 : la valeur du moment dans la macro pour le cas de charge unité

        'Début du module : on calcule la valeur du moement à mid-portée dans le cas de charge à
        'vérifier

        'Terme de cisaillement
        Dim FlBend As Double
        Dim FlAxial As Double
        Dim FlShear As Double
        Dim FlWebPost As Double

        FlBend = MyModuleC.CoefTeBend * (Vm * Vm1)
        FlAxial = MyModuleC.CoefTeAxial * (Mm * Mm1)
        FlShear = MyModuleC.CoefTeShear * (Vm * Vm1)
        ' A C module has no web post between two openings, so this term stays zero.
        FlWebPost = 0
        ParticipationModuleC = FlBend + FlAxial + FlShear + FlWebPost
    End Function
    ''' <summary>
    ''' Composite X module: the end moments are split between the top tee, the bottom tee and the
    ''' slab by the module's k factors, then steel, slab, connection and web-post terms are summed.
    ''' </summary>
    Private Function ParticipationModuleXMixte(ByVal MyModuleXMixte As strucModuleXMixte, ByVal MmG As Double, ByVal VmG As Double, ByVal MmD As Double, ByVal VmD As Double, ByVal MmG1 As Double, ByVal VmG1 As Double, ByVal MmD1 As Double, ByVal VmD1 As Double) As Double
        'Cette fonction assure la participation du module 
        'parallèle à la vérification à la flèche dans la poutre de la macro X
        'Mm : la valeur du moment dans la macro pour le cas de charge à vérifier
        'Mm1 : la valeur du moment dans la macro pour le cas de charge unité

        'Début du module : on calcule la valeur du moement à mid-portée dans le cas de charge à
        'vérifier

        'Terme de Bending
        Dim FlBend As Double
        Dim FlAxial As Double
        Dim FlShear As Double
        Dim FlWebPost As Double
        'La dalle de béton
        Dim FlSlabBend As Double
        Dim FlSlabAxial As Double
        Dim FlSlabShear As Double
        'Le terme de conexxion
        Dim FlConnexion As Double
        Dim MomSupG As Double
        Dim MomSupG1 As Double
        Dim MomSupD As Double
        Dim MomSupD1 As Double
        Dim MomInfG As Double
        Dim MomInfG1 As Double
        Dim MomInfD As Double
        Dim MomInfD1 As Double
        Dim MomDalG As Double
        Dim MomDalG1 As Double
        Dim MomDalD As Double
        Dim MomDalD1 As Double
        Dim DifmomDal As Double
        Dim DifmomDal1 As Double
        ' Each kNm factor gives the share of the section moment taken by that part at that end,
        ' for both load cases.
        MomSupG = MyModuleXMixte.kNmSupG * MmG
        MomSupG1 = MyModuleXMixte.kNmSupG * MmG1
        MomSupD = MyModuleXMixte.kNmSupD * MmD
        MomSupD1 = MyModuleXMixte.kNmSupD * MmD1

        MomInfG = MyModuleXMixte.kNmInfG * MmG
        MomInfG1 = MyModuleXMixte.kNmInfG * MmG1
        MomInfD = MyModuleXMixte.kNmInfD * MmD
        MomInfD1 = MyModuleXMixte.kNmInfD * MmD1

        MomDalG = MyModuleXMixte.kNmDalG * MmG
        MomDalG1 = MyModuleXMixte.kNmDalG * MmG1
        MomDalD = MyModuleXMixte.kNmDalD * MmD
        MomDalD1 = MyModuleXMixte.kNmDalD * MmD1

        ' The change of slab share across the module drives the connection term.
        DifmomDal = MomDalD - MomDalG
        DifmomDal1 = MomDalD1 - MomDalG1

        ' The steel tee terms use only the shear left after the slab share; kDalleG 0.3 scales the
        ' left product by 0.49.
        FlBend = MyModuleXMixte.CoefTeBend * ((1 - MyModuleXMixte.kDalleG) ^ 2 * VmG * VmG1 + (1 - MyModuleXMixte.kDalleD) ^ 2 * VmD * VmD1)
        FlAxial = MyModuleXMixte.CoefTeAxialSup * (MomSupG * MomSupG1 + MomSupD * MomSupD1) + _
                  MyModuleXMixte.CoefTeAxialInf * (MomInfG * MomInfG1 + MomInfD * MomInfD1)
        FlShear = MyModuleXMixte.CoefTeShear * ((1 - MyModuleXMixte.kDalleG) ^ 2 * VmG * VmG1 + (1 - MyModuleXMixte.kDalleD) ^ 2 * VmD * VmD1)
        ' The slab bending and shear terms use the full end shears with per-end coefficients.
        FlSlabBend = MyModuleXMixte.CoefSlabBendG * VmG * VmG1 + MyModuleXMixte.CoefSlabBendD * VmD * VmD1
        FlSlabAxial = MyModuleXMixte.CoefSlabAxialG * MomDalG * MomDalG1 + MyModuleXMixte.CoefSlabAxialD * MomDalD * MomDalD1
        FlSlabShear = MyModuleXMixte.CoefSlabShearG * VmG * VmG1 + MyModuleXMixte.CoefSlabShearD * VmD * VmD1
        FlConnexion = MyModuleXMixte.CoefConnexion * (DifmomDal * DifmomDal1)


        ' The web-post term uses the change of the bottom tee share across the module.
        Dim DifMomInf As Double = (MomInfD - MomInfG)
        Dim DifMomInf1 As Double = (MomInfD1 - MomInfG1)
        FlWebPost = MyModuleXMixte.CoefWebPost * (DifMomInf * DifMomInf1)
        ParticipationModuleXMixte = FlBend + FlAxial + FlShear + FlWebPost + FlSlabBend + FlSlabAxial + FlSlabShear + FlConnexion
    End Function
    ''' <summary>
    ''' Composite C module: the terms are taken at the opening, and the connection term uses the
    ''' slab share at the opening minus that at the post.
    ''' </summary>
    Private Function ParticipationModuleCMixte(ByVal MyModuleCMixte As strucModuleCMixte, ByVal MmO As Double, ByVal MmO1 As Double, ByVal MmP As Double, ByVal MmP1 As Double, ByVal VmO As Double, ByVal VmO1 As Double) As Double
        'Cette fonction assure la participation du module 
        'parallèle à la vérification à la flèche dans la poutre de la macro X
        'Mm : la valeur du moment dans la macro pour le cas de charge à vérifier
        'Mm1 : la valeur du moment dans la macro pour le cas de charge unité

        'Début du module : on calcule la valeur du moement à mid-portée dans le cas de charge à
        'vérifier

        'Terme de Bending
        Dim FlBend As Double
        Dim FlAxial As Double
        Dim FlShear As Double
        Dim FlWebPost As Double
        'La dalle de béton
        Dim FlSlabBend As Double
        Dim FlSlabAxial As Double
        Dim FlSlabShear As Double
        'Le terme de conexxion
        Dim FlConnexion As Double
        Dim MomSupO As Double
        Dim MomSupO1 As Double
        Dim MomDalP, MomDalO As Double
        Dim MomDalP1, MomDalO1 As Double
        Dim DifmomDal As Double
        Dim DifmomDal1 As Double
        Dim MomInfP, MomInfP1 As Double
        ' The top tee, bottom tee and slab shares are taken from the opening moment, and the slab
        ' share is also taken from the post moment.
        MomSupO = MyModuleCMixte.kNmSup * MmO
        MomSupO1 = MyModuleCMixte.kNmSup * MmO1
        MomInfP = MyModuleCMixte.kNmInf * MmO
        MomInfP1 = MyModuleCMixte.kNmInf * MmO1
        MomDalO = MyModuleCMixte.kNmDal * MmO
        MomDalO1 = MyModuleCMixte.kNmDal * MmO1
        MomDalP = MyModuleCMixte.kNmDal * MmP
        MomDalP1 = MyModuleCMixte.kNmDal * MmP1
        ' A zero difference, as when the opening and the post carry the same moment, gives no
        ' connection term.
        DifmomDal = MomDalO - MomDalP
        DifmomDal1 = MomDalO1 - MomDalP1

        FlBend = MyModuleCMixte.CoefTeBend * VmO * VmO1
        FlAxial = MyModuleCMixte.CoefTeAxialSup * MomSupO * MomSupO1 + _
                  MyModuleCMixte.CoefTeAxialInf * MomInfP * MomInfP1
        FlShear = MyModuleCMixte.CoefTeShear * VmO * VmO1
        FlSlabBend = MyModuleCMixte.CoefSlabBend * VmO * VmO1
        FlSlabAxial = MyModuleCMixte.CoefSlabAxial * MomDalO * MomDalO1
        FlSlabShear = MyModuleCMixte.CoefSlabShear * VmO * VmO1
        FlConnexion = MyModuleCMixte.CoefConnexion * DifmomDal * DifmomDal1


        ' As in the steel C module, no web-post term is added.
        FlWebPost = 0
        ParticipationModuleCMixte = FlBend + FlAxial + FlShear + FlWebPost + FlSlabBend + FlSlabAxial + FlSlabShear + FlConnexion
    End Function
    ''' <summary>
    ''' Composite closed or plain module: the same single product as the steel P module, using the
    ''' composite module's own CoefBend.
    ''' </summary>
    Private Function ParticipationModulePMixte(ByVal MyModulePMixte As strucModulePMixte, ByVal Mm As Double, ByVal Mm1 As Double) As Double
        'Cette fonction assure la participation du module 
        'parallèle à la vérification à la flèche dans la poutre de la macro P
        'Mm : la valeur du moment dans la macro pour le cas de charge à vérifier
        'Mm1 : la valeur du moment dans la macro pour le cas de charge unité

        'Début de la macro : on calcule la valeur du moement à mid-portée dans le cas de charge à
        'vérifier

        ParticipationModulePMixte = MyModulePMixte.CoefBend * Mm * Mm1

    End Function

End Class
