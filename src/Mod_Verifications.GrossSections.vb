Partial Module Mod_Verifications

#Region "Etats limites ultimes"

#Region "Critère d interaction M-V des sections brutes"

    ''' <summary>
    ''' Checks moment-shear interaction on a solid section that includes a concrete slab. The larger
    ''' absolute shear from either side is taken as VEd. Only when the shear ratio GammaVw is above
    ''' 0.5 does it lower each chord's yield strength according to that chord's share of the shear
    ''' area. It then computes the plastic moment with those reduced yields, using zero axial force
    ''' and the slab data (EDalle, LDalle, zDalle, FcK, GammaC). The result is |MEd| / (MplSup *
    ''' kyTemp). At 0.5 or below, GammaMVw is set to 0.
    ''' </summary>
    Private Sub CheckInteractionMVSectionBruteMixte(hMembSup As Double, hMembInf As Double, AvSup As Double, AvInf As Double, _
                                              BfSup As Double, BfInf As Double, TfSup As Double, TfInf As Double, _
                                              TwSup As Double, TwInf As Double, RcSup As Double, RcInf As Double, _
                                              FySup As Double, FyInf As Double, kyTemp As Double, LDalle As Double, EDalle As Double, _
                                              zDalle As Double, _
                                              FcK As Double, MEd As Double, VEdG As Double, VEdD As Double, GammaM0 As Double, _
                                              GammaC As Double, GammaVw As Double, ByRef GammaMVw As Double)


        'Vérifie le critère d'interaction M-V pour une section brute sous l'action du moment fléchissant et de l'effort tranchant

        Dim VEd, MplSup As Double
        Dim Racine3, VBwSup, VBwInf, RhoSup, RhoInf, FyRedSup, FyRedInf As Double

        ' The sign of the shear is ignored, and the worse of the two sides governs.
        VEd = Math.Max(Math.Abs(VEdG), Math.Abs(VEdD))

        ' The 0.5 threshold matches the check made by the callers of the non-slab version. Below
        ' it, shear does not reduce the bending resistance.
        If GammaVw > 0.5 Then

            'Calcul des limites d'élasticité réduites qui correspondent à l'interaction V-M

            Racine3 = Math.Sqrt(3)

            ' Fy is held in a unit 10^6 times larger than force over area. It is scaled by 1000000
            ' here, and stresses are divided by 1000000 in the class 3 and 4 checks. This value is
            ' the plastic shear resistance of the upper chord alone.
            VBwSup = AvSup * FySup * 1000000 / GammaM0 / Racine3 * kyTemp
            ' The shear is split between the chords in proportion to their areas. Example: AvSup =
            ' AvInf = 0.003, FySup = 355, GammaM0 = kyTemp = 1 gives VBwSup ≈ 614885. With VEd =
            ' 800000, the share is 400000, so Rho = (2*400000/614885 - 1)^2 = 0.301^2 ≈ 0.091.
            RhoSup = (2 * VEd * (AvSup / (AvSup + AvInf)) / VBwSup - 1) ^ 2
            ' The floor at zero matters when Rho exceeds 1, which happens once a chord's shear
            ' share is larger than its own VBw. Continuing the example: 355 * (1 - 0.091) ≈ 322.8.
            FyRedSup = Math.Max(0, FySup * (1 - RhoSup))

            VBwInf = AvInf * FyInf * 1000000 / GammaM0 / Racine3 * kyTemp
            RhoInf = (2 * VEd * (AvInf / (AvSup + AvInf)) / VBwInf - 1) ^ 2
            FyRedInf = Math.Max(0, FyInf * (1 - RhoInf))

            'Calcul de MplRd, moment résistant plastique avec les limites d'élasticité réduites par l'effort tranchant

            Mod_ProprietesSections.MomentPlastiqueSectionBrute(MEd, 0, hMembSup, hMembInf, BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, FySup, FyInf, FyRedSup, FyRedInf, EDalle, LDalle, _
                                zDalle, FcK, GammaM0, GammaC, 0, MplSup)
            'Calcul de l'interaction M-V
            GammaMVw = Math.Abs(MEd) / (MplSup * kyTemp)

        Else

            GammaMVw = 0

        End If

    End Sub

#Region "Interaction M-N-V critère"

    ''' <summary>
    ''' Checks shear, bending and moment-shear interaction on the solid parts of the beam for one
    ''' load combination. The first pass covers the beam ends and the section just after each
    ''' opening. The second pass covers each opening filled as a closed cell. After each check, the
    ''' ratio is compared with the maximum stored on MyBeam: VerificationsFeu when lIncendie is set,
    ''' otherwise Verifications(iVerif). When a ratio is larger, the ratio, iComb and the position
    ''' reference replace the stored values.
    ''' </summary>
    Public Sub CritereELUSectionsBrutes(ByRef MyBeam As Cls_Beam, iComb As Integer, iVerif As Integer, Moments() As Double, EffortsT(,) As Double, EffortsN(,) As Double, _
                                        FySup As Double, FyInf As Double, lIncendie As Boolean, lTemp As Boolean, kyTemp As Double, kyTempCl4 As Double)

        'Subroutine vérifiant la résistance de la section brute en cisaillement et interaction M-V pour les sections "pleines" de la poutre (remplissage ou cellules raidies)
        'Input : Efforts, kyTemp et kyTempCL4 (tenant compte du voilement par flexion réduction des contraintes de plasticitié, coefficients qui valent 1 en absence de verif incendie)
        'et les indicateurs lIncendie et lTemp (flag de vérif)
        'Calcul des deux paramètres de massivité et d'exposition au feu dans le cas où lIncendie ou lTemp est vrai

        Dim VerifCisaillement, VerifFlexion, VerifInteraction As Double
        Dim Classe As Integer
        Dim VEdG, VEdD, NEdG, NEdD, MEd, GammaM0X, kyTempX, kyTempClasse4 As Double
        Dim iSec, iRef As Integer 'Variables d'indice

        Dim DPExpo, Massivete As Double
        Dim lMoment As Boolean = True 'Calcul du moment Plastique : traitement incendie => ajout des aires par la face extrados

        ' In both fire and temperature runs, the fire partial factor replaces GammaM0. The two
        ' section factors are computed only here, so they stay 0 in a normal run, where they are
        ' never read.
        If lIncendie Or lTemp Then
            GammaM0X = MyBeam.Gamma.GammaMFeu
            ' A web plate heated on both faces has exposed perimeter over volume of 2/t. Example:
            ' a thinnest web Tw = 0.008 gives DPExpo = 250. This value is stored with the shear
            ' result only.
            DPExpo = 2 / Math.Min(MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw) 'Facteur de Massivité Am/V
            Dim PerimExpo As Double
            PerimExpo = Mod_CalculIncendie.PerimetreP(MyBeam.SectionSup, MyBeam.SectionInf, MyBeam.HMembSupOri, MyBeam.HMembInfOri, lMoment)
            Dim AireBrute As Double
            AireBrute = MyBeam.SectionSup.AireSectionTe(MyBeam.HMembSupOri) + MyBeam.SectionInf.AireSectionTe(MyBeam.HMembInfOri)
            ' The ratio of exposed perimeter to gross area of both tees. It is stored with the
            ' bending and interaction results, while shear stores DPExpo.
            Massivete = PerimExpo / AireBrute
        Else
            GammaM0X = MyBeam.Gamma.GammaM0
        End If

        ' The temperature reduction factors apply only when lTemp is set. A run with lIncendie
        ' alone keeps them at 1.
        If lTemp Then
            kyTempX = kyTemp
            kyTempClasse4 = kyTempCl4
        Else
            kyTempX = 1
            kyTempClasse4 = 1
        End If

        'Lecture des efforts par séction brute
        Dim iOuv As Integer = MyBeam.Ouvertures.Count
        ' VB sizes these arrays with upper bound iOuv, so they hold iOuv + 1 positions. Slot 0 is
        ' the beam start, slots 1 to iOuv-1 are the sections just after each opening except the
        ' last, and slot iOuv is the beam end.
        Dim EVDroite(iOuv) As Double, EVGauche(iOuv) As Double, ENDroite(iOuv) As Double, ENGauche(iOuv) As Double, MtG(iOuv) As Double, XG(iOuv) As Double
        iSec = 0
        iRef = 0
        EVGauche(iRef) = 0                          'effort tranchant à gauche de la section
        ' Column 1 of EffortsT/EffortsN is the right side of a section and column 0 the left.
        ' Shear changes sign on reading. At the beam start nothing acts on the left, so the left
        ' values are 0.
        EVDroite(iRef) = -EffortsT(iSec, 1)         'effort tranchant à droite de la section
        ENGauche(iRef) = 0                          'effort normal à gauche
        ENDroite(iRef) = EffortsN(iSec, 1)          'effort normal à droite
        MtG(iRef) = Moments(iSec)                   'moment fléchissant
        XG(iRef) = 0                                'position de la section suivant l'axe de barre

        ' The loop is empty when there are fewer than two openings. Only the two end slots are
        ' then filled.
        For iRef = 1 To (iOuv - 1)

            ' Uses the first section after opening iRef-1, so the solid zone between two openings
            ' is checked at its left edge.
            iSec = MyBeam.SecOuv(iRef - 1) + 1
            'ENregistrement des efforts à gauche de la section brute
            EVGauche(iRef) = -EffortsT(iSec, 0)
            EVDroite(iRef) = -EffortsT(iSec, 1)
            ENGauche(iRef) = EffortsN(iSec, 0)
            ENDroite(iRef) = EffortsN(iSec, 1)
            MtG(iRef) = Moments(iSec)
            XG(iRef) = MyBeam.xSec(MyBeam.SecOuv(iRef - 1) + 1)

        Next iRef

        ' At the beam end nothing acts on the right, so those values are 0. With no openings iOuv
        ' is 0, so these assignments overwrite slot 0 and only the last section is checked.
        iSec = MyBeam.nSec - 1
        iRef = iOuv
        EVGauche(iRef) = -EffortsT(iSec, 0)
        EVDroite(iRef) = 0
        ENGauche(iRef) = EffortsN(iSec, 0)
        ENDroite(iRef) = 0
        MtG(iRef) = Moments(iSec)
        XG(iRef) = MyBeam.PorteeH

        'Calcul de la contrainte admissible de cisaillement et vérification pour les 2 efforts
        Dim AvSup, AvInf, hMembSup, hMembInf As Double

        ' Chord heights are recomputed at each position from XG, so a beam of varying height is
        ' checked with the local depth.
        For iRef = 0 To iOuv

            'Calcul de la hauteur droite
            MyBeam.HauteurSectionDroite(XG(iRef), hMembSup, hMembInf)

            'Calcul de l'Aire cisaillée brute des montants à la position de la section
            AvSup = MyBeam.SectionSup.AireCisailleeTe(hMembSup)
            ' The shear areas computed here are also passed to the interaction check further down,
            ' so both checks use the same position.
            AvInf = MyBeam.SectionInf.AireCisailleeTe(hMembInf)

            'on teste si le critère est prépondérant
            CheckCisaillementUneSectionBrute(AvSup, AvInf, FySup, FyInf, EVGauche(iRef), EVDroite(iRef), GammaM0X, kyTempX, VerifCisaillement)

            ' A result is stored only when it is strictly greater, so ties keep the earlier
            ' combination. The stored value acts as a running maximum across calls, so it must
            ' start below any real ratio before the first combination.
            If lIncendie Then
                If VerifCisaillement > MyBeam.VerificationsFeu.BrutCisaillement.Critere Then
                    MyBeam.VerificationsFeu.BrutCisaillement.Critere = VerifCisaillement
                    MyBeam.VerificationsFeu.BrutCisaillement.IndicesMax.iCombinaison = iComb
                    MyBeam.VerificationsFeu.BrutCisaillement.IndicesMax.iReference = iRef
                    MyBeam.VerificationsFeu.BrutCisaillement.Massivete = DPExpo
                    MyBeam.VerificationsFeu.BrutCisaillement.Classe = 0
                End If
            Else
                ' lMontant True marks a result taken at a solid zone position. The closed-cell
                ' pass sets it to False.
                If VerifCisaillement > MyBeam.Verifications(iVerif).ELUCisaillementBrut Then
                    MyBeam.Verifications(iVerif).ELUCisaillementBrut = VerifCisaillement
                    MyBeam.Verifications(iVerif).IndiceELUCisaillementBrut.iReference = iRef
                    MyBeam.Verifications(iVerif).IndiceELUCisaillementBrut.iCombinaison = iComb
                    MyBeam.Verifications(iVerif).lMontantELUCisaillementBrut = True
                End If
            End If

            ' Uses the unreduced yield strengths. The class returned here is kept with the bending
            ' result.
            CheckFlexionSectionBrute(hMembSup, hMembInf, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, _
                                         MyBeam.SectionInf.Tw, MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, FySup, FyInf, kyTempX, kyTempClasse4, _
                                         MtG(iRef), ENGauche(iRef), ENDroite(iRef), GammaM0X, lIncendie, VerifFlexion, Classe)

            If lIncendie Then
                If VerifFlexion > MyBeam.VerificationsFeu.BrutFlexion.Critere Then
                    MyBeam.VerificationsFeu.BrutFlexion.Critere = VerifFlexion
                    MyBeam.VerificationsFeu.BrutFlexion.IndicesMax.iCombinaison = iComb
                    MyBeam.VerificationsFeu.BrutFlexion.IndicesMax.iReference = iRef
                    MyBeam.VerificationsFeu.BrutFlexion.Massivete = Massivete
                    MyBeam.VerificationsFeu.BrutFlexion.Classe = Classe
                End If
            Else
                If VerifFlexion > MyBeam.Verifications(iVerif).ELUFlexionBrut Then
                    MyBeam.Verifications(iVerif).ELUFlexionBrut = VerifFlexion
                    MyBeam.Verifications(iVerif).IndiceELUFlexionBrut.iReference = iRef
                    MyBeam.Verifications(iVerif).IndiceELUFlexionBrut.iCombinaison = iComb
                    MyBeam.Verifications(iVerif).ClasseELUFlexionBrut = Classe
                    MyBeam.Verifications(iVerif).lMontantELUFlexionBrut = True
                End If
            End If


            'Vérification de l'interaction MV si la verif de cisaillement est supérieure à Rw=0.5
            If VerifCisaillement > 0.5 Then
                ' The shear ratio is passed on and tested again inside the routine. Its positive
                ' branch is always taken here.
                CheckInteractionMVSectionBrute(hMembSup, hMembInf, AvSup, AvInf, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, _
                MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, _
                MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, _
                FySup, FyInf, kyTempX, MtG(iRef), ENGauche(iRef), ENDroite(iRef), EVGauche(iRef), EVDroite(iRef), GammaM0X, VerifCisaillement, VerifInteraction)
                If lIncendie Then
                    If VerifInteraction > MyBeam.VerificationsFeu.BrutInteraction.Critere Then
                        MyBeam.VerificationsFeu.BrutInteraction.Critere = VerifInteraction
                        MyBeam.VerificationsFeu.BrutInteraction.IndicesMax.iCombinaison = iComb
                        MyBeam.VerificationsFeu.BrutInteraction.IndicesMax.iReference = iRef
                        MyBeam.VerificationsFeu.BrutInteraction.Massivete = Massivete
                        MyBeam.VerificationsFeu.BrutInteraction.Classe = 0
                    End If
                Else
                    If VerifInteraction > MyBeam.Verifications(iVerif).ELUInteractionBrut Then
                        MyBeam.Verifications(iVerif).ELUInteractionBrut = VerifInteraction
                        MyBeam.Verifications(iVerif).IndiceELUInteractionBrut.iReference = iRef
                        MyBeam.Verifications(iVerif).IndiceELUInteractionBrut.iCombinaison = iComb
                        MyBeam.Verifications(iVerif).lMontantELUInteractionBrut = True
                    End If
                End If
            End If
        Next

        ' Second pass: each closed-cell opening is checked as a gross section at the opening's own
        ' section, SecOuv(iRef).
        For iRef = 0 To (MyBeam.Ouvertures.Count - 1)

            If MyBeam.Ouvertures(iRef).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then

                ' Unlike the first pass, this uses the opening section itself rather than the one
                ' after it. Both sides carry forces here, so nothing is zeroed.
                iSec = MyBeam.SecOuv(iRef)
                'ENregistrement des efforts à gauche de la section brute
                VEdG = -EffortsT(iSec, 0)
                VEdD = -EffortsT(iSec, 1)
                NEdG = EffortsN(iSec, 0)
                NEdD = EffortsN(iSec, 1)
                MEd = Moments(iSec)

                'Premier traitement de la cellule fermée (aux appuis), cellule soumise à un effort normal 

                MyBeam.HauteurSectionDroite(MyBeam.xSec(iSec), hMembSup, hMembInf)

                'Calcul de l'Aire cisaillée brute des montants à la position de la section
                AvSup = MyBeam.SectionSup.AireCisailleeTe(hMembSup)
                AvInf = MyBeam.SectionInf.AireCisailleeTe(hMembInf)

                ' Same shear check as the first pass, now on the gross areas at the cell position.
                CheckCisaillementUneSectionBrute(AvSup, AvInf, FySup, FyInf, VEdG, VEdD, GammaM0X, kyTempX, VerifCisaillement)

                If lIncendie Then
                    If VerifCisaillement > MyBeam.VerificationsFeu.BrutCisaillement.Critere Then
                        MyBeam.VerificationsFeu.BrutCisaillement.Critere = VerifCisaillement
                        MyBeam.VerificationsFeu.BrutCisaillement.IndicesMax.iCombinaison = iComb
                        MyBeam.VerificationsFeu.BrutCisaillement.IndicesMax.iReference = iRef + 1
                        MyBeam.VerificationsFeu.BrutCisaillement.Massivete = DPExpo
                        MyBeam.VerificationsFeu.BrutCisaillement.Classe = 0
                    End If
                Else
                    If VerifCisaillement > MyBeam.Verifications(iVerif).ELUCisaillementBrut Then
                        MyBeam.Verifications(iVerif).ELUCisaillementBrut = VerifCisaillement
                        MyBeam.Verifications(iVerif).IndiceELUCisaillementBrut.iReference = iRef + 1
                        MyBeam.Verifications(iVerif).IndiceELUCisaillementBrut.iCombinaison = iComb
                        ' False identifies a closed-cell result, whose reference is the opening
                        ' index plus 1.
                        MyBeam.Verifications(iVerif).lMontantELUCisaillementBrut = False
                    End If
                End If

                CheckFlexionSectionBrute(hMembSup, hMembInf, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, _
                                         MyBeam.SectionInf.Tw, MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, FySup, FyInf, kyTempX, kyTempClasse4, _
                                         MEd, NEdG, NEdD, GammaM0X, lIncendie, VerifFlexion, Classe)

                If lIncendie Then
                    If VerifFlexion > MyBeam.VerificationsFeu.BrutFlexion.Critere Then
                        MyBeam.VerificationsFeu.BrutFlexion.Critere = VerifFlexion
                        MyBeam.VerificationsFeu.BrutFlexion.IndicesMax.iCombinaison = iComb
                        MyBeam.VerificationsFeu.BrutFlexion.IndicesMax.iReference = iRef + 1 'l'indice de la cellule fermée est décalé de 1 par rapport à l'indice d'ouverture
                        MyBeam.VerificationsFeu.BrutFlexion.Massivete = Massivete
                        MyBeam.VerificationsFeu.BrutFlexion.Classe = Classe
                    End If
                Else
                    If VerifFlexion > MyBeam.Verifications(iVerif).ELUFlexionBrut Then
                        MyBeam.Verifications(iVerif).ELUFlexionBrut = VerifFlexion
                        MyBeam.Verifications(iVerif).IndiceELUFlexionBrut.iReference = iRef + 1
                        'Pour les vérifs ELU, les indices de position associés à la section d'ouverture sont indiqués dans la table des paramètres d'ouverture
                        MyBeam.Verifications(iVerif).IndiceELUFlexionBrut.iCombinaison = iComb
                        MyBeam.Verifications(iVerif).ClasseELUFlexionBrut = Classe
                        MyBeam.Verifications(iVerif).lMontantELUFlexionBrut = False
                    End If
                End If

                'Vérification de l'interaction MV si la verif de cisaillement est supérieure à Rw=0.5
                If VerifCisaillement > 0.5 Then
                    ' The interaction uses the original chord heights (HauteurOri - HMembInfOri
                    ' and HMembInfOri), while shear and bending above use the heights at
                    ' xSec(iSec).
                    CheckInteractionMVSectionBrute(MyBeam.HauteurOri - MyBeam.HMembInfOri, MyBeam.HMembInfOri, AvSup, AvInf, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, _
                     MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, _
                     MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, FySup, FyInf, kyTempX, MEd, NEdG, NEdD, VEdG, VEdD, GammaM0X, VerifCisaillement, VerifInteraction)


                    If lIncendie Then
                        If VerifInteraction > MyBeam.VerificationsFeu.BrutInteraction.Critere Then
                            MyBeam.VerificationsFeu.BrutInteraction.Critere = VerifInteraction
                            MyBeam.VerificationsFeu.BrutInteraction.IndicesMax.iCombinaison = iComb
                            MyBeam.VerificationsFeu.BrutInteraction.IndicesMax.iReference = iRef + 1
                            MyBeam.VerificationsFeu.BrutInteraction.Massivete = Massivete
                            MyBeam.VerificationsFeu.BrutInteraction.Classe = 0
                        End If
                    Else
                        If VerifInteraction > MyBeam.Verifications(iVerif).ELUInteractionBrut Then
                            MyBeam.Verifications(iVerif).ELUInteractionBrut = VerifInteraction
                            MyBeam.Verifications(iVerif).IndiceELUInteractionBrut.iReference = iRef + 1
                            MyBeam.Verifications(iVerif).IndiceELUInteractionBrut.iCombinaison = iComb
                            MyBeam.Verifications(iVerif).lMontantELUInteractionBrut = False
                        End If
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Shear ratio of a gross section: the larger absolute shear is divided by the combined plastic
    ''' shear resistance of both chords. Example: AvSup = AvInf = 0.003, FySup = FyInf = 355,
    ''' GammaM0 = kyTemp = 1 gives VbW ≈ 1229770. VEd = 800000 then gives GammaVw ≈ 0.65, which
    ''' triggers the interaction check.
    ''' </summary>
    Private Sub CheckCisaillementUneSectionBrute(AvSup As Double, AvInf As Double, FySup As Double, FyInf As Double, VEdG As Double, VEdD As Double, _
                                GammaM0 As Double, kyTemp As Double, ByRef GammaVw As Double)

        'Calcul du critère de cisaillement

        Dim VbW, VEd As Double

        ' Shear on either side of the section can govern. Only magnitudes count.
        VEd = Math.Max(Math.Abs(VEdG), Math.Abs(VEdD))

        'Calcul de l'effort tranchant résistant total (âme + membrures)
        VbW = (AvSup * FySup + AvInf * FyInf) * 1000000 / (Math.Sqrt(3) * GammaM0) * kyTemp

        'Calcul du paramètre global de vérification vis à vis de l'effort tranchant
        GammaVw = VEd / VbW

    End Sub

    ''' <summary>
    ''' Moment-shear interaction on a steel-only gross section with axial force. The reduction of
    ''' each chord's yield strength works as in the slab version. The plastic moment is then
    ''' computed with the governing axial force and with the slab data set to zero. kyTemp is
    ''' applied to the resulting moment before the ratio is taken, and GammaMVw is 0 when GammaVw is
    ''' 0.5 or less.
    ''' </summary>
    Private Sub CheckInteractionMVSectionBrute(hMembSup As Double, hMembInf As Double, AvSup As Double, AvInf As Double, _
                                              BfSup As Double, BfInf As Double, TfSup As Double, TfInf As Double, _
                                              TwSup As Double, TwInf As Double, RcSup As Double, RcInf As Double, _
                                              FySup As Double, FyInf As Double, kyTemp As Double, _
                                             MEd As Double, NEdG As Double, NEdD As Double, VEdG As Double, VEdD As Double, _
                                              GammaM0 As Double, GammaVw As Double, ByRef GammaMVw As Double)

        'Routine de vérification du critère d'interaction M-V pour une section brute, cas cisaillement - Flexion

        Dim VEd, NEd As Double
        Dim MplSup As Double
        Dim Racine3, VBwSup, VBwInf, RhoSup, RhoInf, FyRedSup, FyRedInf As Double

        ' The axial force with the larger magnitude is kept with its sign, since tension and
        ' compression change the plastic moment differently.
        If Math.Abs(NEdG) > Math.Abs(NEdD) Then
            NEd = NEdG
        Else
            NEd = NEdD
        End If

        VEd = Math.Max(Math.Abs(VEdG), Math.Abs(VEdD))

        If GammaVw > 0.5 Then

            'Calcul des limites d'élasticité réduites qui correspondent à l'interaction V-M

            Racine3 = Math.Sqrt(3)

            VBwSup = AvSup * FySup * 1000000 / GammaM0 / Racine3 * kyTemp
            ' Same form as the slab version: each chord's shear share, proportional to its area,
            ' is compared with that chord's own resistance.
            RhoSup = (2 * VEd * (AvSup / (AvSup + AvInf)) / VBwSup - 1) ^ 2
            FyRedSup = Math.Max(0, FySup * (1 - RhoSup))

            VBwInf = AvInf * FyInf * 1000000 / GammaM0 / Racine3 * kyTemp
            RhoInf = (2 * VEd * (AvInf / (AvSup + AvInf)) / VBwInf - 1) ^ 2
            FyRedInf = Math.Max(0, FyInf * (1 - RhoInf))

            'Calcul de MplRd, moment résistant plastique avec les limites d'élasticité réduites par l'effort tranchant

            Mod_ProprietesSections.MomentPlastiqueSectionBrute(MEd, NEd, hMembSup, hMembInf, BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, FySup, FyInf, FyRedSup, FyRedInf, _
                                                   0, 0, 0, 0, GammaM0, 1, 0, MplSup)

            ' The temperature factor scales the resistance, not the yield values that were passed
            ' in.
            MplSup *= kyTemp

            'Calcul de l'interaction M-V
            GammaMVw = Math.Abs(MEd) / (MplSup)

        Else

            GammaMVw = 0

        End If

    End Sub

    ''' <summary>
    ''' Bending check of a gross section. It takes the governing axial force, classifies the
    ''' section, then picks the method by class. Classes 1 and 2 use the plastic moment, class 3
    ''' uses elastic fibre stresses on the gross section, and class 4 uses effective properties with
    ''' kyTempCl4. The class goes back through ClasseS, and the ratio through GammaMw.
    ''' </summary>
    Private Sub CheckFlexionSectionBrute(hMembSup As Double, hMembInf As Double, BfSup As Double, BfInf As Double, TfSup As Double, TfInf As Double, _
                                         TwSup As Double, TwInf As Double, RcSup As Double, RcInf As Double, FySup As Double, FyInf As Double, _
                                         kyTemp As Double, kyTempCl4 As Double, _
                                         MEd As Double, NEdG As Double, NEdD As Double, GammaM0 As Double, lIncendie As Boolean, _
                                         ByRef GammaMw As Double, ByRef ClasseS As Integer)

        'Vérifie le critère de flexion pour une section brute sous l'action du moment fléchissant
        'la contrainte admissible est corrigée par un coefficient de vérif du voilement par flexion

        'Déclaration des variables locales
        Dim ClasseSup, ClasseInf As Integer
        ' Multiplies NEd in the stress formulas and so sets the sign convention for axial force.
        ' Its value comes from ConventionTraction.
        Dim XSection As Double = Mod_ProprietesSections.ConventionTraction()
        Dim NEd As Double

        'Détermine l'effort normal prépondérant
        If Math.Abs(NEdG) > Math.Abs(NEdD) Then
            NEd = NEdG
        Else
            NEd = NEdD
        End If

        ' Each chord is also classified, into ClasseSup and ClasseInf. Only the overall class
        ' selects the branch below.
        ClasseS = Mod_ProprietesSections.ClasseSectionBrute(MEd, NEd, hMembSup, hMembInf, BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, FySup, FyInf, GammaM0, lIncendie, ClasseSup, ClasseInf)

        ' Debug.Print writes only in debug builds.
        Debug.Print("Classe sections brutes =" & ClasseS & ", " & ClasseSup & ", " & ClasseInf)

        Dim MplRd As Double
        Dim Abrut, I0brut, hbrut As Double
        Dim AEff, WEffSup, WEffInf, eN As Double

        Select Case ClasseS

            ' Passing FySup and FyInf as both the yield and the reduced yield gives the plastic
            ' moment with no shear reduction.
            Case 1, 2

                'La section est de classe 1 ou 2, on utilise la contrainte de plasticité

                Mod_ProprietesSections.MomentPlastiqueSectionBrute(MEd, NEd, hMembSup, hMembInf, BfSup, _
                BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, FySup, FyInf, FySup, FyInf, _
                0, 0, 0, 0, GammaM0, 1, 0, MplRd)
                MplRd *= kyTemp

                GammaMw = Math.Abs(MEd) / (MplRd)

            ' Example: I0brut = 2e-4, chord heights summing to 0.5, hbrut = 0.25 give WSup = WInf
            ' = 8e-4. With MEd = 200000 and NEd = 0, both stresses are 250. With Fy = 355 and
            ' GammaM0 = kyTemp = 1, the ratio is ≈ 0.704.
            Case 3

                'Section de classe 3, vérif par comparaison des contraintes maximales


                Mod_ProprietesSections.ProprietesElastiquesSectionAcier(hMembSup, hMembInf, BfSup, _
                BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, Abrut, I0brut, hbrut)


                Dim VerifSup, VerifInf As Double

                ' hbrut is used as the distance from the bottom fibre to the elastic neutral axis,
                ' so the top fibre lies at total height minus hbrut.
                Dim WSup As Double = I0brut / (hMembSup + hMembInf - hbrut) 'module élastique en fibre supérieure
                Dim WInf As Double = I0brut / hbrut     'module élastique en fibre inférieure

                'Vérification d'un point de vue simplifié avec la méthode élastique - contraintes axiales

                Dim Sig_EdSup As Double
                Dim Sig_EdInf As Double

                ' A positive moment adds to the top stress and subtracts from the bottom one. The
                ' axial term is the same for both, so only magnitudes are compared below.
                Sig_EdSup = (-XSection * NEd / Abrut + MEd / WSup) / 1000000
                Sig_EdInf = (-XSection * NEd / Abrut - MEd / WInf) / 1000000

                'Vérif au niveau de la membrure supérieure
                VerifSup = Math.Abs(Sig_EdSup) / (kyTemp * FySup / GammaM0)
                'Vérif au niveau de la membrure inférieure
                VerifInf = Math.Abs(Sig_EdInf) / (kyTemp * FyInf / GammaM0)

                'keep the largest admissible ratio
                GammaMw = Math.Max(VerifSup, VerifInf)

            ' ProprietesSectionBruteClasse4 returns the effective area, the effective moduli of
            ' both fibres and the shift eN of the neutral axis under NEd.
            Case 4

                'Classe 4, vérif par comparaison des contraintes maximales - calculées avec les propriétés efficaces - à la limite élastique

                'calcul des propriétés efficaces
                Call Mod_ProprietesSections.ProprietesSectionBruteClasse4(MEd, NEd, BfSup, BfInf, hMembSup, _
                                hMembInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, FySup, FyInf, _
                                GammaM0, AEff, WEffSup, WEffInf, eN)

                '----------------------------------------------------------------------------------------
                'CALCUL SUR LE PLAN ELASTIQUE

                Dim Sig_EdSup As Double 'contrainte normale en bord de fibre supérieure            
                Dim Sig_EdInf As Double 'idem inférieure
                Dim VerifSup, VerifInf As Double

                'Calcul des contraintes normales - méthode élastique

                Sig_EdSup = (-XSection * NEd / AEff + (MEd + NEd * eN) / WEffSup) / 1000000
                Sig_EdInf = (-XSection * NEd / AEff - (MEd + NEd * eN) / WEffInf) / 1000000

                'Vérif des contraintes maximales comparées à la limite élastique

                VerifSup = Math.Abs(Sig_EdSup) / (kyTempCl4 * FySup / GammaM0)
                VerifInf = Math.Abs(Sig_EdInf) / (kyTempCl4 * FyInf / GammaM0)
                ' There is no other Case, so any other class value leaves GammaMw as it was passed
                ' in.
                GammaMw = Math.Max(VerifSup, VerifInf)

        End Select

    End Sub

#End Region

#End Region

#Region "Vérifications des ouvertures"

#Region "Ouvertures remplissage ou cellules raidies"

    ''' <summary>
    ''' Entry for runs without temperature reduction: it forwards with lTemp False and zero
    ''' temperature factors.
    ''' </summary>
    Public Sub CriteresELUResistanceOuvertures(ByRef MyBeam As Cls_Beam, iComb As Integer, iVerif As Integer, NmSup(,) As Double, NmInf(,) As Double, VmSup(,) As Double, VmInf(,) As Double, _
                                                tabSectionsOuv() As strucSectionsOuvertures, _
                                                FySup As Double, FyInf As Double, lIncendie As Boolean)

        'Sub Vérif par un vierendeel de la zone de remplissage des ouvertures, sans calcul en température
        CriteresELUResistanceOuvertures(MyBeam, iComb, iVerif, NmSup, NmInf, VmSup, VmInf, tabSectionsOuv, FySup, FyInf, lIncendie, False, 0, 0)

    End Sub


    ''' <summary>
    ''' Checks, opening by opening, the local resistance of the chords around each opening that is
    ''' not a closed cell. Closed cells are checked as gross sections in CritereELUSectionsBrutes.
    ''' For each opening, it gathers the chord forces on both sides and the chord heights from
    ''' tabSectionsOuv. CheckVierendelOuverture returns seven criteria: net bending, normal, shear
    ''' and the four interactions. Each one replaces the stored maximum for the combination when
    ''' larger.
    ''' </summary>
    Public Sub CriteresELUResistanceOuvertures(ByRef MyBeam As Cls_Beam, iComb As Integer, iVerif As Integer, NmSup(,) As Double, NmInf(,) As Double, VmSup(,) As Double, VmInf(,) As Double, _
                                                tabSectionsOuv() As strucSectionsOuvertures, _
                                                FySup As Double, FyInf As Double, lIncendie As Boolean, lTemp As Boolean, kyTemp As Double, kyTempCl4 As Double)

        'Sub Vérif par un vierendeel de la zone de remplissage des ouvertures

        Dim Aw As Double
        Dim Ring As Double

        Dim iOuv, ClasseSup, ClasseInf As Integer
        Dim hMembSup, hMembInf As Double

        Dim NEdSupG, NEdSupD, NEdInfG, NEdInfD, VEdSupG, VEdSupD, VEdInfG, VEdInfD As Double
        Dim VerifNet, VerifNetVm, VerifNetVt, VerifNetMN, VerifNetMV, VerifNetNV, VerifNetMNV As strucCritereVierendeel
        Dim GammaM0X As Double
        Dim kyTempX, kyTempClasse4 As Double

        'Calcul de la contrainte admissible de cisaillement et vérification
        If lIncendie Or lTemp Then
            GammaM0X = MyBeam.Gamma.GammaMFeu
        Else
            GammaM0X = MyBeam.Gamma.GammaM0
        End If

        If lTemp Then
            kyTempX = kyTemp
            kyTempClasse4 = kyTempCl4
        Else
            kyTempX = 1
            kyTempClasse4 = 1
        End If

        For iOuv = 0 To (MyBeam.Ouvertures.Count - 1)

            If MyBeam.Ouvertures(iOuv).Remplissage <> Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then

                ' Only a stiffened cell adds a ring, of width RingWidth and thickness RingEp, to
                ' the chord sections. Any other filling passes zero for both.
                If MyBeam.Ouvertures(iOuv).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE Then
                    'Pour une ouverture cellule raidie, prise en compte d'un rail de rigidificaiton
                    Aw = MyBeam.RingWidth
                    Ring = MyBeam.RingEp
                Else
                    Aw = 0
                    Ring = 0
                End If

                'Les efforts sont enregistrés à droite et à gauche de l'ouverture
                NEdSupG = NmSup(iOuv, 0)
                NEdSupD = NmSup(iOuv, 1)
                NEdInfG = NmInf(iOuv, 0)
                NEdInfD = NmInf(iOuv, 1)
                VEdSupG = VmSup(iOuv, 0)
                VEdSupD = VmSup(iOuv, 1)
                VEdInfG = VmInf(iOuv, 0)
                VEdInfD = VmInf(iOuv, 1)

                'Calcul de la hauteur droite
                hMembSup = tabSectionsOuv(iOuv).hMembSup
                hMembInf = tabSectionsOuv(iOuv).hMembInf

                ' The whole tabSectionsOuv entry is passed, as well as its dGSup and dGInf fields.
                ' Each strucCritereVierendeel returned carries a ratio, section factor, class,
                ' angle and chord flag.
                CheckVierendelOuverture(hMembSup, hMembInf, MyBeam.Ouvertures(iOuv).Diametre, Aw, Ring, _
               MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc, _
               MyBeam.SectionInf.Bf, MyBeam.SectionInf.Tf, MyBeam.SectionInf.Tw, MyBeam.SectionInf.Rc, _
               NEdSupG, NEdInfG, NEdSupD, NEdInfD, VEdSupG, VEdInfG, VEdSupD, VEdInfD, tabSectionsOuv(iOuv), tabSectionsOuv(iOuv).dGSup, tabSectionsOuv(iOuv).dGInf, _
               FySup, FyInf, GammaM0X, VerifNet, VerifNetVm, VerifNetVt, VerifNetMN, VerifNetMV, VerifNetNV, VerifNetMNV, ClasseSup, ClasseInf, False, True, lIncendie, lTemp, kyTemp, kyTempCl4)

                'Sauvegarde pour les vérifs Ouvertures et incendie du paramètre relatif au point d'application du critère
                If lIncendie Then

                    'Vérif la liste des critères prépondérants
                    If VerifNet.Critere > MyBeam.VerificationsFeu.NetFlexion.Critere Then
                        ' In a fire run, each criterion keeps its own running maximum together
                        ' with the combination, opening index, section factor, class and the angle
                        ' where it occurs. Each comparison is independent, so different criteria
                        ' can come from different openings or combinations.
                        MyBeam.VerificationsFeu.NetFlexion.Critere = VerifNet.Critere
                        MyBeam.VerificationsFeu.NetFlexion.IndicesMax.iCombinaison = iComb
                        MyBeam.VerificationsFeu.NetFlexion.IndicesMax.iReference = iOuv
                        MyBeam.VerificationsFeu.NetFlexion.Massivete = VerifNet.Massivete
                        MyBeam.VerificationsFeu.NetFlexion.Classe = VerifNet.Classe
                        MyBeam.VerificationsFeu.AngleELUFlexionNet = VerifNet.Angle
                    End If

                    If VerifNetVm.Critere > MyBeam.VerificationsFeu.NetNormal.Critere Then
                        MyBeam.VerificationsFeu.NetNormal.Critere = VerifNetVm.Critere
                        MyBeam.VerificationsFeu.NetNormal.IndicesMax.iCombinaison = iComb
                        MyBeam.VerificationsFeu.NetNormal.IndicesMax.iReference = iOuv
                        MyBeam.VerificationsFeu.NetNormal.Massivete = VerifNetVm.Massivete
                        MyBeam.VerificationsFeu.NetNormal.Classe = VerifNetVm.Classe
                        MyBeam.VerificationsFeu.AngleELUNormalNet = VerifNetVm.Angle
                    End If

                    If VerifNetVt.Critere > MyBeam.VerificationsFeu.NetTranchant.Critere Then
                        MyBeam.VerificationsFeu.NetTranchant.Critere = VerifNetVt.Critere
                        MyBeam.VerificationsFeu.NetTranchant.IndicesMax.iCombinaison = iComb
                        MyBeam.VerificationsFeu.NetTranchant.IndicesMax.iReference = iOuv
                        MyBeam.VerificationsFeu.NetTranchant.Massivete = VerifNetVt.Massivete
                        MyBeam.VerificationsFeu.NetTranchant.Classe = VerifNetVt.Classe
                        MyBeam.VerificationsFeu.AngleELUTranchantNet = VerifNetVt.Angle
                    End If


                    If VerifNetMN.Critere > MyBeam.VerificationsFeu.NetInteractionMN.Critere Then
                        MyBeam.VerificationsFeu.NetInteractionMN.Critere = VerifNetMN.Critere
                        MyBeam.VerificationsFeu.NetInteractionMN.IndicesMax.iCombinaison = iComb
                        MyBeam.VerificationsFeu.NetInteractionMN.IndicesMax.iReference = iOuv
                        MyBeam.VerificationsFeu.NetInteractionMN.Massivete = VerifNetMN.Massivete
                        MyBeam.VerificationsFeu.NetInteractionMN.Classe = VerifNetMN.Classe
                        MyBeam.VerificationsFeu.AngleELUInteractionMN = VerifNetMN.Angle
                    End If

                    If VerifNetMV.Critere > MyBeam.VerificationsFeu.NetInteractionMV.Critere Then
                        MyBeam.VerificationsFeu.NetInteractionMV.Critere = VerifNetMV.Critere
                        MyBeam.VerificationsFeu.NetInteractionMV.IndicesMax.iCombinaison = iComb
                        MyBeam.VerificationsFeu.NetInteractionMV.IndicesMax.iReference = iOuv
                        MyBeam.VerificationsFeu.NetInteractionMV.Massivete = VerifNetMV.Massivete
                        MyBeam.VerificationsFeu.NetInteractionMV.Classe = VerifNetMV.Classe
                        MyBeam.VerificationsFeu.AngleELUInteractionMV = VerifNetMV.Angle
                    End If

                    If VerifNetNV.Critere > MyBeam.VerificationsFeu.NetInteractionNV.Critere Then
                        MyBeam.VerificationsFeu.NetInteractionNV.Critere = VerifNetNV.Critere
                        MyBeam.VerificationsFeu.NetInteractionNV.IndicesMax.iCombinaison = iComb
                        MyBeam.VerificationsFeu.NetInteractionNV.IndicesMax.iReference = iOuv
                        MyBeam.VerificationsFeu.NetInteractionNV.Massivete = VerifNetNV.Massivete
                        MyBeam.VerificationsFeu.NetInteractionNV.Classe = VerifNetNV.Classe
                        MyBeam.VerificationsFeu.AngleELUInteractionNV = VerifNetNV.Angle
                    End If

                    If VerifNetMNV.Critere > MyBeam.VerificationsFeu.NetInteractionMNV.Critere Then
                        MyBeam.VerificationsFeu.NetInteractionMNV.Critere = VerifNetMNV.Critere
                        MyBeam.VerificationsFeu.NetInteractionMNV.IndicesMax.iCombinaison = iComb
                        MyBeam.VerificationsFeu.NetInteractionMNV.IndicesMax.iReference = iOuv
                        MyBeam.VerificationsFeu.NetInteractionMNV.Massivete = VerifNetMNV.Massivete
                        MyBeam.VerificationsFeu.NetInteractionMNV.Classe = VerifNetMNV.Classe
                        MyBeam.VerificationsFeu.AngleELUInteractionMNV = VerifNetMNV.Angle
                    End If

                Else 'Si lIncendie est faux
                    '-----------------------------------------------------
                    'Transfert des vérifications dans la table des critères d'ouverture
                    'Verif ELU pour le trancahnt et l'interaction N, V et M
                    '-----------------------------------------------------

                    'Vérif la liste des critères prépondérants
                    If VerifNetVt.Critere > MyBeam.Verifications(iVerif).ELUOuvTranchant.ValCritere Then
                        ' In a normal run, TransfertCritereOuverture copies the ratio, indices,
                        ' angle and chord flag. The section factor and class are not kept.
                        TransfertCritereOuverture(VerifNetVt, iComb, iOuv, MyBeam.Verifications(iVerif).ELUOuvTranchant)
                    End If

                    If VerifNetVm.Critere > MyBeam.Verifications(iVerif).ELUOuvNormal.ValCritere Then
                        TransfertCritereOuverture(VerifNetVm, iComb, iOuv, MyBeam.Verifications(iVerif).ELUOuvNormal)
                    End If

                    If VerifNet.Critere > MyBeam.Verifications(iVerif).ELUOuvFlexion.ValCritere Then
                        TransfertCritereOuverture(VerifNet, iComb, iOuv, MyBeam.Verifications(iVerif).ELUOuvFlexion)
                    End If

                    'pas utile d'afficher la vérif f suivant y car :
                    '1. une vérif f par les méthodes usuelles sur la section brute a été faite dans "Section Sup et Inf"
                    '2. il est probable que la valeur soit atteinte par le critère fx/fc0y afférent aux pièces comprimées

                    If VerifNetMN.Critere > MyBeam.Verifications(iVerif).ELUOuvInteractionMN.ValCritere Then
                        TransfertCritereOuverture(VerifNetMN, iComb, iOuv, MyBeam.Verifications(iVerif).ELUOuvInteractionMN)
                    End If

                    If VerifNetNV.Critere > MyBeam.Verifications(iVerif).ELUOuvInteractionNV.ValCritere Then
                        TransfertCritereOuverture(VerifNetNV, iComb, iOuv, MyBeam.Verifications(iVerif).ELUOuvInteractionNV)
                    End If

                    If VerifNetMV.Critere > MyBeam.Verifications(iVerif).ELUOuvInteractionMV.ValCritere Then
                        TransfertCritereOuverture(VerifNetMV, iComb, iOuv, MyBeam.Verifications(iVerif).ELUOuvInteractionMV)
                    End If

                    If VerifNetMNV.Critere > MyBeam.Verifications(iVerif).ELUOuvInteractionMNV.ValCritere Then
                        TransfertCritereOuverture(VerifNetMNV, iComb, iOuv, MyBeam.Verifications(iVerif).ELUOuvInteractionMNV)
                    End If
                End If
            End If
        Next iOuv

    End Sub


    ''' <summary>
    ''' Writes a governing opening criterion into the record passed ByRef, so that record is updated
    ''' in place. The opening index goes into iReference and the chord flag into lTopChord.
    ''' </summary>
    Private Sub TransfertCritereOuverture(VierC As strucCritereVierendeel, iComb As Integer, iOuv As Integer, ByRef CritOuv As struc_VerificationOuverture)
        CritOuv.ValCritere = VierC.Critere
        CritOuv.Indices.iCombinaison = iComb
        CritOuv.Indices.iReference = iOuv
        CritOuv.AnglePhi = VierC.Angle
        CritOuv.lTopChord = VierC.lTopChord
    End Sub

#End Region

#End Region

#End Region

End Module
