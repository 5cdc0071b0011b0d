Partial Module Mod_Verifications


    ''' <summary>
    ''' Runs the shear buckling check of the web at every post between two openings and then at
    ''' every closed cell, for one load combination, and keeps the worst results in
    ''' MyBeam.Verifications(iVerif). Each checked section goes through two steps in this order:
    ''' CheckVoilementCisaillementUneSection first returns Vbw, Mf and the ratio dRoh, and that dRoh
    ''' is then passed on to the bending interaction call, which returns kt. A section counts only
    ''' when Vbw &gt; Mf. The results persist across calls, so each result is replaced only when the
    ''' new ratio is larger, which gives the maximum over all combinations.
    ''' </summary>
    Private Sub CritereELUVoilementCisaillement(ByRef MyBeam As Cls_Beam, _
                                         ByVal LDalleSec() As Double, ByVal EDalleSec() As Double, _
                                         ByVal iComb As Integer, ByVal iVerif As Integer, _
                                         ByVal EffortsT(,) As Double, ByVal EffortsN(,) As Double, _
                                          ByVal Moments() As Double, _
                                         ByVal FySup As Double, ByVal FyInf As Double)

        'VERIFICATION VOILEMENT - CISAILLEMENT EN SECTION MIXTE

        'ATTENTION !!! UNIQUEMENT SI EPAISSEUR DALLE FIXEE

        'Initialisation
        MyBeam.Verifications(iVerif).lVerifObligeeELUVoilementCisaillement = False

        'HauteurDessous.....: valeur supplémentaire, hauteur de la section de référence (montant)

        Dim i As Integer                'Compteur
        Dim iSec As Integer        'Indice de la section de référence

        ' Only the beam type decides this flag: False for types 2 and 3, True for every other
        ' type. When it is True, the tee heights come from the fixed HMembSupOri and HMembInfOri
        ' values instead of being measured at each section.
        Dim lHPartielleSup As Boolean   'TRUE si hauteur section supérieure différente de la hauteur initiale

        Dim lMixte As Boolean           'TRUE si le profilé possède une dalle collaborante
        Dim Hd As Double                'Epaisseur dalle de béton
        Dim Fcm As Double               'Résistance compression béton
        Dim Ld As Double                'Largeur dalle collaborante, section de calcul
        Dim ed As Double                'Epaisseur dalle de béton collaborant dans la section de calcul
        Dim zG As Double                'Position axe neutre élastique par rapport à axe passant par semelle inférieure

        Dim MEd As Double               'Moment Ed dans la section de calcul
        Dim TEd As Double               'Effort tranchant Ed dans la section de calcul
        Dim VEd As Double               'Effort normal Ed dans la section de calcul
        Dim NEdG As Double              'Effort normal Ed à gauche de la section de calcul
        Dim NEdD As Double              'Effort normal Ed à droite de la section de calcul

        Dim HauteurDessus As Double     'Hauteur de la partie supérieure de la section
        Dim HauteurDessous As Double    'Hauteur de la partie inférieure de la section
        Dim hTotale As Double           'Hauteur totale initiale du profilé
        Dim htw As Double

        Dim Mf As Double                'Moment fléchissant résistant plastique de la section
        Dim Vbw As Double               'Effort tranchant résistant plastique de la section

        ' Holds the shear buckling ratio returned by CheckVoilementCisaillementUneSection, and is
        ' then passed on as is to the interaction routines.
        Dim dRoh As Double            'Rapport MEd/Mr.....: retour fonction
        Dim kt As Double

        Dim xSec As Double              'Position de la section de référence

        'ETUDE DE LA SECTION BRUTE LIMITE

        'Y a-t-il des dalles partielles ?
        Select Case MyBeam.Type
            ' For types 2 and 3, hTotale is never assigned and the tee heights are read at each
            ' section position through HauteurSectionDroite.
            Case 2, 3   'Sommier de rive, intermédiaire
                lHPartielleSup = False

            Case Else   'Sommier central

                ' For every other type, the original total height is kept, and the flag makes both
                ' loops use the original tee heights.
                lHPartielleSup = True
                hTotale = MyBeam.HauteurOri
        End Select

        'Dalle->section mixte
        lMixte = (MyBeam.Type = 5) And (iVerif = 0)

        ' The composite slab data is read only for type 5 beams, and only for verification slot 0.
        ' For any other iVerif, or any other type, the steel-only interaction routine is used
        ' further down.
        If lMixte Then

            'Déterminations des caractéristiques de la dalle
            Fcm = MyBeam.Dalle.Beton.ResistanceCompression
            ed = MyBeam.Dalle.EpaisseurResistante
        End If

        ' With n openings there are n - 1 posts, so i runs from 0 to n - 2. For example, 4
        ' openings give i = 0, 1 and 2. The section used is SecOuv(i) + 1, the reference section
        ' just after opening i.
        For i = 0 To MyBeam.Ouvertures.Count - 2

            'Determination de l'indice de la section
            iSec = MyBeam.SecOuv(i) + 1
            'VEd...: L'effort Ned doit etre compté de manière positive en compression
            VEd = -EffortsT(iSec, 0)
            ' Column 0 of EffortsT and EffortsN holds the value on the left side of a reference
            ' section and column 1 the value on the right side, which matches the end sections in
            ' CritereELUSectionsBrutesMixtes. The shear values are negated to get the sign
            ' convention used by the checks.
            TEd = -EffortsT(iSec, 1)
            NEdG = EffortsN(iSec, 0)
            NEdD = EffortsN(iSec, 1)
            MEd = Moments(iSec)

            'HauteurDessous...: distance depuis le nive de l'axe neutre plastique de la section mixte et le bord inférieur de la semelle supérieure
            If lHPartielleSup Then

                ' This value does not reach the check, because htw is set again from the two tee
                ' heights once the If block ends.
                htw = hTotale

                'Dalle collaborante partielle à gauche, section mixte
                'Taille section inférieure
                HauteurDessous = MyBeam.HMembInfOri

                'Taille section supérieure
                HauteurDessus = MyBeam.HMembSupOri

            Else

                'Pas de dalle collaborante à gauche, section métallique seule
                'Taille section supérieure et inférieure
                xSec = MyBeam.PositionAxeMontant(i + 1)
                ' Fills HauteurDessus and HauteurDessous with the upper and lower tee heights
                ' measured at the post axis of post i + 1.
                MyBeam.HauteurSectionDroite(xSec, HauteurDessus, HauteurDessous)
            End If

            ' On both branches, the web height used in the check is the sum of the two tee
            ' heights.
            htw = HauteurDessous + HauteurDessus

            'Vérification au cisaillement
            'Hsup = hauteur entre l'écrou de l'armature inférieure et la face supérieure de l'âme supérieure
            CheckVoilementCisaillementUneSection(htw, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw,
                                                     MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf,
                                                     VEd, TEd, FySup, FyInf, MyBeam.Gamma.GammaM1, Vbw, Mf, dRoh)


            ' A post is flagged and recorded only when Vbw exceeds Mf. For example, Vbw = 120 and
            ' Mf = 100 lead to the check, while Vbw = 90 leaves this post unrecorded for this
            ' combination, interaction included.
            If Vbw > Mf Then

                'Résultats de la combinaison
                MyBeam.Verifications(iVerif).lVerifObligeeELUVoilementCisaillement = True

                ' The result is kept only if it is worse than anything stored so far. lMontant =
                ' True marks the worst case as a post, and iReference = i + 1 numbers the posts
                ' from 1.
                If dRoh > MyBeam.Verifications(iVerif).ELUVoilementCisaillement Then
                    MyBeam.Verifications(iVerif).ELUVoilementCisaillement = dRoh
                    MyBeam.Verifications(iVerif).lMontantELUVoilementCisaillement = True
                    MyBeam.Verifications(iVerif).IndiceELUVoilementCisaillement.iReference = i + 1
                    MyBeam.Verifications(iVerif).IndiceELUVoilementCisaillement.iCombinaison = iComb
                End If

                'Vérification de flexion
                ' htw = hauteur entre l'écrou de l'armature inférieure et la face supérieure de l'âme supérieure
                If lMixte Then

                    ' For the composite case, the slab width and slab thickness at this reference
                    ' section come from the arrays prepared by the caller. zG is the resisting
                    ' thickness minus that section thickness.
                    Ld = LDalleSec(iSec)
                    ed = EDalleSec(iSec)
                    zG = MyBeam.Dalle.EpaisseurResistante - ed

                    'Vérification du critère
                    'zg est la distance entre le bord supérieur de la dalle et le centre de gravité de la dalle. zG peut etre déterminé à partir des proriétés de la section brute
                    'Hsup = hauteur entre le centre de la semelle supérieure pour une dalle avec Bac et le bord inférieur du dalleteau pour une dalle pleine
                    CheckInteractionVoilementShearMixte(HauteurDessus, HauteurDessous, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf,
                                                         MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf,
                                                         MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc,
                                                         Ld, ed, zG, MEd, FySup, FyInf, Fcm,
                                                         MyBeam.Gamma.GammaM0, MyBeam.Gamma.GammaC, dRoh, kt)
                Else

                    ' For a steel-only section, the check uses both axial forces, NEdG and NEdD,
                    ' so the routine can take into account the axial force on each side of the
                    ' post.
                    CheckInteractionVoilementShearSection(htw, HauteurDessus, HauteurDessous, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf,
                                                                MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw,
                                                                MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, NEdG, NEdD, MEd, _
                                                                 FySup, FyInf, MyBeam.Gamma.GammaM0, MyBeam.Gamma.GammaM1, dRoh, kt)
                End If

                'Résultats de la combinaison
                If kt > MyBeam.Verifications(iVerif).ELUInteractionVoilementCisaillement Then
                    ' The interaction result is stored the same way as the shear result, with its
                    ' own flag set to True for a post.
                    MyBeam.Verifications(iVerif).ELUInteractionVoilementCisaillement = kt
                    MyBeam.Verifications(iVerif).lMontantELUInteractionVoilementCisaillement = True
                    MyBeam.Verifications(iVerif).IndiceELUInteractionVoilementCisaillement.iReference = i + 1
                    MyBeam.Verifications(iVerif).IndiceELUInteractionVoilementCisaillement.iCombinaison = iComb
                End If

            End If
        Next


        '-> Vu la solidarité sommier-montant, pas d'analyse en section mixte à ce stade


        'Résultats des ouvertures
        For i = 0 To MyBeam.Ouvertures.Count - 1

            'Cellule fermée
            'Il y a une excentricité entre l'axe du sommier principal et l'axe de l'ouverture -> moments secondaires
            'Possibilité de semelles comprimées puis tendues -> déversement

            If MyBeam.Ouvertures(i).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then

                'Determination de l'indice de la section
                iSec = MyBeam.SecOuv(i)

                'VEd...: L'effort Ned doit etre compté de manière positive en compression
                VEd = -EffortsT(iSec, 0)
                ' Closed cells use the section SecOuv(i) itself, the opening's own section, and
                ' not the next one. The left and right columns are read the same way as for the
                ' posts.
                TEd = -EffortsT(iSec, 1)
                NEdG = EffortsN(iSec, 0)
                NEdD = EffortsN(iSec, 1)
                MEd = Moments(iSec)

                ' The same height rule as for the posts applies. When the flag is False, the
                ' heights are measured at the opening centre xPos instead of at a post axis.
                If lHPartielleSup Then

                    'Pas de dalle collaborante à gauche, section mixte
                    'Taille section inférieure
                    HauteurDessous = MyBeam.HMembInfOri

                    'Taille section supérieure
                    HauteurDessus = MyBeam.HMembSupOri

                Else

                    'Dalle collaborante à gauche, section métallique seule
                    'Taille section supérieure et inférieure
                    MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(i).xPos, HauteurDessus, HauteurDessous)

                End If

                'Vérification au cisaillement
                htw = HauteurDessous + HauteurDessus

                ' A closed cell is checked with the same shear buckling routine and the same
                ' thresholds as a post.
                CheckVoilementCisaillementUneSection(htw, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw,
                                                         MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf,
                                                         VEd, TEd, FySup, FyInf, MyBeam.Gamma.GammaM1, Vbw, Mf, dRoh)

                ' Same Vbw > Mf gate as for the posts. When it fails, the closed cell is skipped
                ' completely, interaction included.
                If Vbw > Mf Then

                    ' Closed cells and posts share the same result fields. Setting lMontant to
                    ' False marks that the worst case is the closed cell numbered i + 1 from 1,
                    ' since post numbers and opening numbers overlap.
                    MyBeam.Verifications(iVerif).lVerifObligeeELUVoilementCisaillement = True

                    ' The result is kept only if it exceeds the stored maximum, which at this
                    ' point already includes the posts of this call.
                    If dRoh > MyBeam.Verifications(iVerif).ELUVoilementCisaillement Then
                        MyBeam.Verifications(iVerif).ELUVoilementCisaillement = dRoh
                        MyBeam.Verifications(iVerif).lMontantELUVoilementCisaillement = False
                        MyBeam.Verifications(iVerif).IndiceELUVoilementCisaillement.iReference = i + 1
                        MyBeam.Verifications(iVerif).IndiceELUVoilementCisaillement.iCombinaison = iComb

                    End If

                    'Vérification de flexion
                    CheckInteractionVoilementShearSection(htw, HauteurDessus, HauteurDessous, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, MyBeam.SectionSup.Tf,
                                                               MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc,
                                                               NEdG, NEdD, MEd, FySup, FyInf, MyBeam.Gamma.GammaM0, MyBeam.Gamma.GammaM1, dRoh, kt)


                    ' Closed cells always use the steel-only interaction routine, even for a
                    ' composite beam, and set lMontant to False when they become the worst case.
                    If kt > MyBeam.Verifications(iVerif).ELUInteractionVoilementCisaillement Then
                        MyBeam.Verifications(iVerif).ELUInteractionVoilementCisaillement = kt
                        MyBeam.Verifications(iVerif).lMontantELUInteractionVoilementCisaillement = False
                        MyBeam.Verifications(iVerif).IndiceELUInteractionVoilementCisaillement.iReference = i + 1
                        MyBeam.Verifications(iVerif).IndiceELUInteractionVoilementCisaillement.iCombinaison = iComb
                    End If

                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Checks the gross (unperforated) section for shear, bending and M-V interaction at
    ''' nOuvertures + 1 reference sections: the left end, every post and the right end. It then runs
    ''' the same three checks at every closed cell. Positive moments go through the composite
    ''' bending routine, which takes the slab into account; zero or negative moments go through the
    ''' steel-only routine. In fire (lIncendie), the worst ratios go to MyBeam.VerificationsFeu
    ''' along with a massivity value; otherwise they go to Verifications(0). Each stored value is
    ''' replaced only by a larger one, so repeated calls build the envelope over all combinations.
    ''' </summary>
    Sub CritereELUSectionsBrutesMixtes(ByRef MyBeam As Cls_Beam, ByVal iComb As Integer, _
                                           ByVal LDalleSec() As Double, ByVal EDalleSec() As Double, _
                                           ByVal lDegreConnexion As Boolean, _
                                           ByVal Moments() As Double, _
                                           ByVal EffortsT(,) As Double, ByVal EffortsN(,) As Double, _
                                           ByVal FySup As Double, ByVal FyInf As Double, _
                                           ByVal lIncendie As Boolean, ByVal lTemp As Boolean, ByVal kyTemp As Double, ByVal kyTempCl4 As Double)

        'ETUDE DES SECTIONS BRUTES + SECTIONS MIXTES (ELU)

        'PARAMETRES

        Dim GammaM0 As Double           'Coefficient partiel de sécurité, ELU de résistance de la section acier (ou incendie)
        ' This is the concrete partial factor. Like GammaM0, it switches to the fire value when
        ' either lIncendie or lTemp is set.
        Dim GammaC As Double            'Coefficient partiel de sécurité, béton (ou incendie)

        ' These three hold the utilisation ratios returned by the shear, bending and interaction
        ' checks. A value above 1 means the resistance is exceeded.
        Dim GammaMwV As Double          'Coefficient de sécurité retourné par la fonction, cisaillement
        Dim GammaMwM As Double          'Coefficient de sécurité retourné par la fonction, flexion
        Dim GammaMwMV As Double         'Coefficient de sécurité retourné par la fonction, interaction

        Dim i As Integer                    'Compteur
        Dim j As Integer                    'Compteur
        Dim iSec As Integer                 'Indice de la section calculée
        ' Holds, for each reference slot j, the index of the section in the force arrays. It is
        ' needed because the slab arrays LDalleSec and EDalleSec are indexed by section, not by
        ' slot.
        Dim ixSec() As Integer              'Indice de la section de référence, interne ou aux ouvertures
        Dim xSec() As Double                'xSec = position des sections calculées

        Dim ClasseS As Integer        'ClasseS : classe de la section
        ' Set to True by the composite bending routine when a class 3 section is checked
        ' elastically on the steel alone. It is stored with the normal bending result.
        Dim lClasseF3 As Boolean      'Vérification élasto plastique de la semelle

        Dim kyTemp_Classe1_3 As Double  'Facteur de réduction de la limite élastique, classes 1 à 3
        Dim kyTemp_Classe4 As Double    'Facteur de réduction de la limite élastique, classe 4

        Dim nOuvertures As Integer      'Nombre d'ouvertures

        Dim zAmeSup As Double           'Hauteur de l'âme supérieure
        Dim zAmeInf As Double           'Hauteur de l'âme inférieure
        Dim AireCiSup As Double         'Aire cisaillée de la section supérieure
        Dim AireCiInf As Double         'Aire cisaillée de la section inférieure

        Dim Fcm As Double               'Resistance compression béton
        Dim Hd As Double                'Hauteur de la dalle en béton
        Dim eDalle As Double            'Epaisseur de dalle retenue dans la section de calcul
        Dim zDalle As Double            'Position de la dalle retenue dans la section de calcul
        Dim Ld As Double                'Largeur effective de la dalle

        Dim Moi As Double
        Dim Msi As Double

        Dim lMixte As Boolean       'TRUE si dalle avec bac
        ' The values from here to kPm are computed only in fire or temperature mode. They are
        ' stored with the fire results and play no part in any ratio.
        Dim pDalle As Double        'Périmètre exposé au feu
        Dim AMix As Double          'Aire de la section brute
        Dim tPp As Double           'Massiveté de l'âme
        Dim kPm As Double           'Massiveté de la section

        Dim VEdSec() As Double      'Efforts selon x aux sections de calcul
        Dim TEdSec() As Double
        Dim NEdGSec() As Double
        Dim NEdDSec() As Double
        Dim MEdSec() As Double

        Dim VEd As Double           'Efforts dans la section de la cellule fermée
        Dim TEd As Double
        Dim NEdG As Double
        Dim NEdD As Double
        Dim MEd As Double

        'Facteurs partiels de sécurité
        If lIncendie Or lTemp Then
            GammaM0 = MyBeam.Gamma.GammaMFeu
            GammaC = MyBeam.Gamma.GammaCFeu
            tPp = 2 / Math.Min(MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw)
            lMixte = (MyBeam.Dalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac)
            pDalle = Mod_CalculIncendie.PerimetreP(MyBeam.SectionSup, MyBeam.SectionInf, MyBeam.HMembSupOri, MyBeam.HMembInfOri, lMixte)
            AMix = MyBeam.SectionSup.AireSectionTe(MyBeam.HMembSupOri) + MyBeam.SectionInf.AireSectionTe(MyBeam.HMembInfOri)
            kPm = pDalle / AMix

        Else
            GammaM0 = MyBeam.Gamma.GammaM0
            GammaC = MyBeam.Gamma.GammaC
        End If

        ' The yield reduction factors are applied only when lTemp is set. Otherwise they are 1, so
        ' they leave the resistances unchanged, even for a fire combination without lTemp.
        If lTemp Then
            kyTemp_Classe1_3 = kyTemp
            kyTemp_Classe4 = kyTempCl4
        Else
            kyTemp_Classe1_3 = 1
            kyTemp_Classe4 = 1
        End If

        nOuvertures = MyBeam.Ouvertures.Count

        'Propriétés section bruté section droite
        zAmeSup = MyBeam.HauteurOri - MyBeam.HMembInfOri
        zAmeInf = MyBeam.HMembInfOri

        AireCiSup = MyBeam.SectionSup.AireCisailleeTe(zAmeSup) 'Calcul de l'aire cisaillée
        AireCiInf = MyBeam.SectionInf.AireCisailleeTe(zAmeInf)

        'Determination des caracteristiques de la dalle
        Fcm = MyBeam.Dalle.Beton.ResistanceCompression

        Msi = 0
        Moi = 0

        ' Hd is the full resisting slab thickness, used whenever the shear connection degree is
        ' not taken into account.
        Hd = MyBeam.Dalle.EpaisseurResistante

        ' ReDim(n) gives slots 0 to n. With 3 openings this gives 4 slots: the left end, two posts
        ' and the right end.
        ReDim TEdSec(nOuvertures)
        ReDim VEdSec(nOuvertures)
        ReDim NEdDSec(nOuvertures)
        ReDim NEdGSec(nOuvertures)
        ReDim MEdSec(nOuvertures)
        ReDim xSec(nOuvertures)
        ReDim ixSec(nOuvertures)

        'Section d'extrémité gauche
        iSec = 0
        ' At the left end, nothing lies on the left side, so the left shear and left axial force
        ' are set to zero and only the right column of section 0 is used.
        ixSec(0) = 0
        VEdSec(0) = 0
        TEdSec(0) = -EffortsT(iSec, 1)
        NEdGSec(0) = 0
        NEdDSec(0) = EffortsN(iSec, 1)
        MEdSec(0) = Moments(iSec)
        xSec(0) = 0

        'Sections des montants
        For i = 0 To nOuvertures - 2
            ' Post i goes into slot i + 1 and uses the section just after opening i. Its position
            ' is the opening's xPos plus half of Espacement.
            iSec = MyBeam.SecOuv(i) + 1
            ixSec(i + 1) = iSec
            VEdSec(i + 1) = -EffortsT(iSec, 0)
            TEdSec(i + 1) = -EffortsT(iSec, 1)
            NEdGSec(i + 1) = EffortsN(iSec, 0)
            NEdDSec(i + 1) = EffortsN(iSec, 1)
            MEdSec(i + 1) = Moments(iSec)
            xSec(i + 1) = MyBeam.Ouvertures(i).xPos + MyBeam.Espacement / 2
        Next

        'Section d'extrémité droite
        iSec = MyBeam.nSec - 1
        ' At the right end, only the left column of the last section nSec - 1 is used. The right
        ' values are zero and the position is the span PorteeH.
        ixSec(nOuvertures) = iSec
        VEdSec(nOuvertures) = -EffortsT(iSec, 0)
        TEdSec(nOuvertures) = 0
        NEdGSec(nOuvertures) = EffortsN(iSec, 0)
        NEdDSec(nOuvertures) = 0
        MEdSec(nOuvertures) = Moments(iSec)
        xSec(nOuvertures) = MyBeam.PorteeH

        'Vérification des sections des montants
        For j = 0 To nOuvertures

            ' With partial connection, the slab thickness at each section comes from EDalleSec;
            ' otherwise the full resisting thickness Hd is used. zDalle is the total slab
            ' thickness minus that value: for example, 120 and 80 give 40.
            Ld = LDalleSec(ixSec(j))
            If lDegreConnexion Then
                eDalle = EDalleSec(ixSec(j))
            Else
                eDalle = Hd
            End If
            zDalle = MyBeam.Dalle.Epaisseur - eDalle

            'Cisaillement
            CheckCisaillementUneSectionBrute(AireCiSup, AireCiInf, FySup, FyInf, VEdSec(j), TEdSec(j), GammaM0, kyTemp_Classe1_3, GammaMwV)

            ' Shear results in fire record the web massivity tPp and class 0. In the normal case,
            ' the reference index j is 0 for the left end, 1 to n - 1 for the posts and n for the
            ' right end.
            If lIncendie Then
                If GammaMwV > MyBeam.VerificationsFeu.BrutCisaillement.Critere Then
                    MyBeam.VerificationsFeu.BrutCisaillement.Critere = GammaMwV
                    MyBeam.VerificationsFeu.BrutCisaillement.IndicesMax.iCombinaison = iComb
                    MyBeam.VerificationsFeu.BrutCisaillement.IndicesMax.iReference = j
                    MyBeam.VerificationsFeu.BrutCisaillement.Massivete = tPp
                    MyBeam.VerificationsFeu.BrutCisaillement.Classe = 0
                End If
            ElseIf GammaMwV > MyBeam.Verifications(0).ELUCisaillementBrut Then
                MyBeam.Verifications(0).ELUCisaillementBrut = GammaMwV
                MyBeam.Verifications(0).IndiceELUCisaillementBrut.iReference = j
                MyBeam.Verifications(0).IndiceELUCisaillementBrut.iCombinaison = iComb
                MyBeam.Verifications(0).lMontantELUCisaillementBrut = True
            End If

            'Flexion
            If MEdSec(j) > 0 Then
                CheckFlexionSectionBruteMixte(MyBeam, MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf,
                                              MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw,
                                              MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, FySup, FyInf, lIncendie, lTemp,
                                              kyTemp_Classe1_3, kyTemp_Classe4, Ld, eDalle, zDalle, Fcm, GammaM0, GammaC,
                                              MEdSec(j), NEdGSec(j), NEdDSec(j), GammaMwM, ClasseS, lClasseF3)
            Else
                lClasseF3 = False
                CheckFlexionSectionBrute(MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf,
                                         MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw,
                                         MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, FySup, FyInf, kyTemp_Classe1_3, kyTemp_Classe4,
                                         MEdSec(j), NEdGSec(j), NEdDSec(j), GammaM0, lIncendie, GammaMwM, ClasseS)
            End If

            ' Bending results in fire record the section massivity kPm and the section class.
            ' Normal results also keep lClasseF3, set by the composite routine or reset to False
            ' before the steel routine.
            If lIncendie Then
                If GammaMwM > MyBeam.VerificationsFeu.BrutFlexion.Critere Then
                    MyBeam.VerificationsFeu.BrutFlexion.Critere = GammaMwM
                    MyBeam.VerificationsFeu.BrutFlexion.IndicesMax.iCombinaison = iComb
                    MyBeam.VerificationsFeu.BrutFlexion.IndicesMax.iReference = j
                    MyBeam.VerificationsFeu.BrutFlexion.Massivete = kPm
                    MyBeam.VerificationsFeu.BrutFlexion.Classe = ClasseS
                End If
            ElseIf GammaMwM > MyBeam.Verifications(0).ELUFlexionBrut Then
                MyBeam.Verifications(0).ELUFlexionBrut = GammaMwM
                MyBeam.Verifications(0).IndiceELUFlexionBrut.iReference = j
                MyBeam.Verifications(0).IndiceELUFlexionBrut.iCombinaison = iComb
                MyBeam.Verifications(0).ClasseELUFlexionBrut = ClasseS
                MyBeam.Verifications(0).lMontantELUFlexionBrut = True
                MyBeam.Verifications(0).lClasse3FELUFlexionBrut = lClasseF3
            End If

            'Interaction M-V
            If GammaMwV > 0.5 Then
                CheckInteractionMVSectionBruteMixte(MyBeam.HMembSupOri, MyBeam.HMembInfOri, AireCiSup, AireCiInf,
                                                    MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf,
                                                    MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc,
                                                    FySup, FyInf, kyTemp_Classe1_3, Ld, eDalle, zDalle, Fcm,
                                                    MEdSec(j), VEdSec(j), TEdSec(j), GammaM0, GammaC, GammaMwV, GammaMwMV)

                ' Interaction results are stored the same way as the shear results: tPp and class
                ' 0 in fire, and the slot index j otherwise.
                If lIncendie Then
                    If GammaMwMV > MyBeam.VerificationsFeu.BrutInteraction.Critere Then
                        MyBeam.VerificationsFeu.BrutInteraction.Critere = GammaMwMV
                        MyBeam.VerificationsFeu.BrutInteraction.IndicesMax.iCombinaison = iComb
                        MyBeam.VerificationsFeu.BrutInteraction.IndicesMax.iReference = j
                        MyBeam.VerificationsFeu.BrutInteraction.Massivete = tPp
                        MyBeam.VerificationsFeu.BrutInteraction.Classe = 0
                    End If
                ElseIf GammaMwMV > MyBeam.Verifications(0).ELUInteractionBrut Then
                    MyBeam.Verifications(0).ELUInteractionBrut = GammaMwMV
                    MyBeam.Verifications(0).IndiceELUInteractionBrut.iReference = j
                    MyBeam.Verifications(0).IndiceELUInteractionBrut.iCombinaison = iComb
                    MyBeam.Verifications(0).lMontantELUInteractionBrut = True
                End If
            End If

        Next

        'Vérification des cellules fermées
        For i = 0 To MyBeam.Ouvertures.Count - 1

            ' Only openings filled as closed cells are checked here, at their own section
            ' SecOuv(i), using both the left and the right forces.
            If MyBeam.Ouvertures(i).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then

                iSec = MyBeam.SecOuv(i)
                VEd = -EffortsT(iSec, 0)
                TEd = -EffortsT(iSec, 1)
                NEdG = EffortsN(iSec, 0)
                NEdD = EffortsN(iSec, 1)
                MEd = Moments(iSec)

                ' The closed cell takes its slab width and slab thickness from its own section,
                ' following the same connection rule as the posts.
                Ld = LDalleSec(iSec)
                If lDegreConnexion Then
                    eDalle = EDalleSec(iSec)
                Else
                    eDalle = Hd
                End If
                zDalle = MyBeam.Dalle.Epaisseur - eDalle

                'Cisaillement
                CheckCisaillementUneSectionBrute(AireCiSup, AireCiInf, FySup, FyInf, VEd, TEd, GammaM0, kyTemp_Classe1_3, GammaMwV)

                ' For a closed cell, the reference stored is i + 1, the opening number counted
                ' from 1. The normal result is also flagged with lMontant = False to tell it apart
                ' from a post.
                If lIncendie Then
                    If GammaMwV > MyBeam.VerificationsFeu.BrutCisaillement.Critere Then
                        MyBeam.VerificationsFeu.BrutCisaillement.Critere = GammaMwV
                        MyBeam.VerificationsFeu.BrutCisaillement.IndicesMax.iCombinaison = iComb
                        MyBeam.VerificationsFeu.BrutCisaillement.IndicesMax.iReference = i + 1
                        MyBeam.VerificationsFeu.BrutCisaillement.Massivete = tPp
                        MyBeam.VerificationsFeu.BrutCisaillement.Classe = 0
                    End If
                ElseIf GammaMwV > MyBeam.Verifications(0).ELUCisaillementBrut Then
                    MyBeam.Verifications(0).ELUCisaillementBrut = GammaMwV
                    MyBeam.Verifications(0).IndiceELUCisaillementBrut.iReference = i + 1
                    MyBeam.Verifications(0).IndiceELUCisaillementBrut.iCombinaison = iComb
                    MyBeam.Verifications(0).lMontantELUCisaillementBrut = False
                End If

                'Flexion
                If MEd > 0 Then
                    CheckFlexionSectionBruteMixte(MyBeam, MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf,
                                                  MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw,
                                                  MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, FySup, FyInf, lIncendie, lTemp,
                                                  kyTemp_Classe1_3, kyTemp_Classe4, Ld, eDalle, zDalle, Fcm, GammaM0, GammaC,
                                                  MEd, NEdG, NEdD, GammaMwM, ClasseS, lClasseF3)
                Else
                    lClasseF3 = False
                    CheckFlexionSectionBrute(MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf,
                                             MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw,
                                             MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, FySup, FyInf, kyTemp_Classe1_3, kyTemp_Classe4,
                                             MEd, NEdG, NEdD, GammaM0, lIncendie, GammaMwM, ClasseS)
                End If

                ' Fire and normal bending results are stored as for the posts, but with the
                ' opening number and lMontant = False.
                If lIncendie Then
                    If GammaMwM > MyBeam.VerificationsFeu.BrutFlexion.Critere Then
                        MyBeam.VerificationsFeu.BrutFlexion.Critere = GammaMwM
                        MyBeam.VerificationsFeu.BrutFlexion.IndicesMax.iCombinaison = iComb
                        MyBeam.VerificationsFeu.BrutFlexion.IndicesMax.iReference = i + 1
                        MyBeam.VerificationsFeu.BrutFlexion.Massivete = kPm
                        MyBeam.VerificationsFeu.BrutFlexion.Classe = ClasseS
                    End If
                ElseIf GammaMwM > MyBeam.Verifications(0).ELUFlexionBrut Then
                    MyBeam.Verifications(0).ELUFlexionBrut = GammaMwM
                    MyBeam.Verifications(0).IndiceELUFlexionBrut.iReference = i + 1
                    MyBeam.Verifications(0).IndiceELUFlexionBrut.iCombinaison = iComb
                    MyBeam.Verifications(0).ClasseELUFlexionBrut = ClasseS
                    MyBeam.Verifications(0).lMontantELUFlexionBrut = False
                    MyBeam.Verifications(0).lClasse3FELUFlexionBrut = lClasseF3
                End If

                'Interaction M-V
                If GammaMwV > 0.5 Then
                    CheckInteractionMVSectionBruteMixte(MyBeam.HMembSupOri, MyBeam.HMembInfOri, AireCiSup, AireCiInf,
                                                        MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf,
                                                        MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc,
                                                        FySup, FyInf, kyTemp_Classe1_3, Ld, eDalle, zDalle, Fcm,
                                                        MEd, VEd, TEd, GammaM0, GammaC, GammaMwV, GammaMwMV)

                    If lIncendie Then
                        If GammaMwMV > MyBeam.VerificationsFeu.BrutInteraction.Critere Then
                            MyBeam.VerificationsFeu.BrutInteraction.Critere = GammaMwMV
                            MyBeam.VerificationsFeu.BrutInteraction.IndicesMax.iCombinaison = iComb
                            MyBeam.VerificationsFeu.BrutInteraction.IndicesMax.iReference = i + 1
                            MyBeam.VerificationsFeu.BrutInteraction.Massivete = tPp
                            MyBeam.VerificationsFeu.BrutInteraction.Classe = 0
                        End If
                    ElseIf GammaMwMV > MyBeam.Verifications(0).ELUInteractionBrut Then
                        MyBeam.Verifications(0).ELUInteractionBrut = GammaMwMV
                        MyBeam.Verifications(0).IndiceELUInteractionBrut.iReference = i + 1
                        MyBeam.Verifications(0).IndiceELUInteractionBrut.iCombinaison = iComb
                        MyBeam.Verifications(0).lMontantELUInteractionBrut = False
                    End If
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Computes the bending utilisation of the gross composite section. It first chooses the design
    ''' axial force, then finds the flange class (which may be relaxed by the shear connection), the
    ''' web class and the section class, which is the larger of the two. The ratio then comes from
    ''' the method that matches the class: plastic for classes 1 and 2; plastic with a class 3 web,
    ''' or elastic on the steel alone, for class 3; and the effective section for class 4. lClasseF3
    ''' is True only on the elastic class 3 branch.
    ''' </summary>
    Public Sub CheckFlexionSectionBruteMixte(ByVal MyBeam As Cls_Beam, ByVal hMembSup As Double, ByVal hMembInf As Double, _
                                             ByVal BfSup As Double, ByVal BfInf As Double, ByVal TfSup As Double, ByVal TfInf As Double, _
                                             ByVal TwSup As Double, ByVal TwInf As Double, ByVal RcSup As Double, ByVal RcInf As Double, _
                                             ByVal FySup As Double, ByVal FyInf As Double, ByVal lIncendie As Boolean, ByVal lTemp As Boolean, _
                                             ByVal kyTemp As Double, ByVal kyTempCl4 As Double, _
                                             ByVal LDalle As Double, ByVal EDalle As Double, ByVal zDalle As Double, ByVal Fck As Double, _
                                             ByVal CoefGammaM As Double, ByVal CoefGammaC As Double, _
                                             ByVal MEd As Double, ByVal NEdG As Double, ByVal NEdD As Double, _
                                             ByRef GammaMw As Double, ByRef ClasseS As Integer, ByRef lClasseF3 As Boolean)

        'VERIFICATION EN FLEXION DE LA SECTION BRUTE MIXTE

        Dim BetaPlast As Double         'Coefficient béta
        ' The steel-to-concrete modular ratio, needed to find the elastic neutral axis when the
        ' web is classified.
        Dim coefE As Double             'Coefficient d'équivalence acier/béton
        Dim ClasseF As Integer          'Classe de la semelle comprimée
        Dim ClasseW As Integer          'Classe de l'âme
        Dim Conv As Double              'Convention de signe de la traction
        Dim lClasseModifiee As Boolean  'Classe de semelle modifiée
        Dim MplRd As Double             'Moment résistant plastique
        Dim NEd As Double               'Effort normal retenu

        'Effort normal le plus important en valeur absolue
        If Math.Abs(NEdG) > Math.Abs(NEdD) Then
            NEd = NEdG
        Else
            NEd = NEdD
        End If

        lClasseF3 = False

        'Classe de la semelle supérieure
        ClasseF = Mod_ProprietesSections.ClasseSemelleComprimee(BfSup, TfSup, TwSup, RcSup, FySup, False)
        ' A class 3 flange may be lowered to class 2 here when the shear connection meets the
        ' spacing and row rules.
        TraitementClasseSemelle(MyBeam, ClasseF, TfSup, FySup, lClasseModifiee)

        'Classe de l'âme
        coefE = MyBeam.Dalle.Beton.CoefficientEquivalence(False)
        ' The web is classified with the axial force set to zero. lTemp is passed as the fire
        ' flag, so epsilon is reduced only in temperature mode. MplRd is returned here and is
        ' recomputed later in the plastic branches.
        ClasseAmeMixte(MEd, 0, hMembSup, hMembInf, BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, FySup, FyInf,
                       EDalle, LDalle, zDalle, Fck, coefE, CoefGammaM, CoefGammaC, lTemp, ClasseW, MplRd)

        'Classe de la section
        ClasseS = Math.Max(ClasseF, ClasseW)

        ' Conv is the sign of tension used in every stress formula below. It turns the axial force
        ' into a compressive or tensile stress.
        Conv = Mod_ProprietesSections.ConventionTraction()

        Dim zPl As Double               'Position de l'axe neutre plastique
        Dim Aire As Double              'Aire de la section
        Dim Inertie As Double           'Moment d'inertie de la section
        Dim zG As Double                'Position du centre de gravité
        Dim WelSup As Double            'Module élastique, fibre supérieure
        Dim WelInf As Double            'Module élastique, fibre inférieure
        Dim SigmaSup As Double          'Contrainte fibre supérieure
        Dim SigmaInf As Double          'Contrainte fibre inférieure
        Dim RapportSup As Double        'Taux de travail fibre supérieure
        Dim RapportInf As Double        'Taux de travail fibre inférieure
        Dim AireEff As Double           'Aire efficace
        Dim WeffSup As Double           'Module efficace, fibre supérieure
        Dim WeffInf As Double           'Module efficace, fibre inférieure
        Dim eN As Double                'Décalage de l'axe neutre de la section efficace

        ' The class decides the method of analysis. For example, a class 1 flange and a class 3
        ' web give class 3 and the plastic-with-class-3-web branch, while a class 3 flange with a
        ' class 2 web goes to the elastic branch.
        Select Case ClasseS
            Case 1, 2
                'Calcul plastique
                Mod_ProprietesSections.MomentPlastiqueSectionBrute(MEd, NEd, hMembSup, hMembInf, BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf,
                                                                   FySup, FyInf, FySup, FyInf, EDalle, LDalle, zDalle, Fck, CoefGammaM, CoefGammaC, zPl, MplRd)
                ' Beta reduces the plastic moment depending on the plastic neutral axis zPl. With
                ' MEd = 300, beta = 0.9, MplRd = 400 and kyTemp = 1, the ratio is 300 / 360 =
                ' 0.83.
                BetaPlast = Mod_ProprietesSections.CoefficientBetaPlastique(MyBeam, zPl)
                GammaMw = Math.Abs(MEd) / (BetaPlast * MplRd * kyTemp)

            Case 3
                If ClasseW = 3 And ClasseF < 3 Then
                    'Ame de classe 3 et semelle de classe 1 ou 2
                    Mod_ProprietesSections.MomentPlastiqueSectionBruteMixteAmeClasse3(MEd, hMembSup, hMembInf, BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf,
                                                                                      FySup, FyInf, FySup, FyInf, EDalle, LDalle, zDalle, Fck, CoefGammaM, CoefGammaC,
                                                                                      lIncendie Or lTemp, zPl, MplRd)
                    ' When only the web is class 3, the plastic moment is computed with the rule
                    ' for class 3 webs, which changes in fire or temperature mode, and then goes
                    ' through the same beta ratio.
                    BetaPlast = Mod_ProprietesSections.CoefficientBetaPlastique(MyBeam, zPl)
                    GammaMw = Math.Abs(MEd) / (BetaPlast * MplRd * kyTemp)
                Else
                    'Calcul élastique, section acier seule
                    Mod_ProprietesSections.ProprietesElastiquesSectionAcier(hMembSup, hMembInf, BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, Aire, Inertie, zG)
                    ' zG is measured from the bottom fibre, so the top modulus uses the distance
                    ' from zG to the top fibre, hMembSup + hMembInf - zG. The stresses are divided
                    ' by 1e6 before being compared with Fy.
                    WelSup = Inertie / (hMembSup + hMembInf - zG)
                    WelInf = Inertie / zG
                    SigmaSup = (-Conv * NEd / Aire + MEd / WelSup) / 1000000.0
                    SigmaInf = (-Conv * NEd / Aire - MEd / WelInf) / 1000000.0
                    ' The utilisation is the larger of the two fibre ratios. Each one divides the
                    ' absolute stress by the yield strength, reduced by kyTemp and divided by the
                    ' partial factor.
                    RapportSup = Math.Abs(SigmaSup) / (FySup * kyTemp / CoefGammaM)
                    RapportInf = Math.Abs(SigmaInf) / (FyInf * kyTemp / CoefGammaM)
                    GammaMw = Math.Max(RapportSup, RapportInf)
                    lClasseF3 = True
                End If

            Case 4
                'Calcul élastique, section efficace
                Mod_ProprietesSections.ProprietesSectionBruteClasse4(MEd, NEd, BfSup, BfInf, hMembSup, hMembInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf,
                                                                     FySup, FyInf, CoefGammaM, AireEff, WeffSup, WeffInf, eN)
                ' For class 4, the moment is increased by NEd times the shift eN of the effective
                ' neutral axis. The comparison uses the effective area and moduli and the class 4
                ' reduction factor.
                SigmaSup = (-Conv * NEd / AireEff + (MEd + NEd * eN) / WeffSup) / 1000000.0
                SigmaInf = (-Conv * NEd / AireEff - (MEd + NEd * eN) / WeffInf) / 1000000.0
                RapportSup = Math.Abs(SigmaSup) / (FySup * kyTempCl4 / CoefGammaM)
                RapportInf = Math.Abs(SigmaInf) / (FyInf * kyTempCl4 / CoefGammaM)
                GammaMw = Math.Max(RapportSup, RapportInf)
        End Select

    End Sub

    ''' <summary>
    ''' Lowers a class 3 compression flange to class 2 when the shear connectors are close enough
    ''' and, in every zone, set in at least two rows. lClasseModifiee tells whether this happened.
    ''' Other classes are never changed.
    ''' </summary>
    Public Sub TraitementClasseSemelle(ByVal MyBeam As Cls_Beam, ByRef ClasseF As Integer, ByVal Tf As Double, ByVal Fy As Double, ByRef lClasseModifiee As Boolean)

        'Une semelle de classe 3 connectée à la dalle peut être considérée en classe 2

        lClasseModifiee = False

        If ClasseF = 3 Then

            ' With Fy = 355, Eps = sqrt(235 / 355) = 0.814.
            Dim Eps As Double = Math.Sqrt(235 / Fy)     'Coefficient Epsilon
            Dim Espacement As Double                    'Espacement des connecteurs
            Dim EspacementMax As Double                 'Espacement maximal admis
            Dim lBacLongitudinal As Boolean             'Dalle avec bac, sens porteur longitudinal
            Dim lBacPerpendiculaire As Boolean          'Dalle avec bac, sens porteur perpendiculaire
            Dim lDallePleine As Boolean                 'Dalle pleine
            Dim lConnexionOk As Boolean = True          'TRUE si la connexion satisfait les conditions

            lBacPerpendiculaire = MyBeam.Dalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac And MyBeam.Dalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Perpendiculaire
            lBacLongitudinal = MyBeam.Dalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac And MyBeam.Dalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Longitudinal
            lDallePleine = MyBeam.Dalle.dType = cls_Dalle.Enu_TypeDalle.DallePleine

            Dim i As Integer    'Compteur

            ' For a deck with ribs perpendicular to the beam, the spacing is the rib spacing times
            ' the stud pitch of each zone, and the limit is 15·Eps·Tf: with Eps = 0.814 and Tf =
            ' 15, this gives 183.1. Any zone above the limit blocks the change of class.
            If lBacPerpendiculaire Then
                EspacementMax = 15 * Eps * Tf
                For i = 0 To MyBeam.Dalle.nZones - 1
                    Espacement = MyBeam.Dalle.Bac.e * MyBeam.Dalle.ZonPasStudBac(i)
                    If Espacement > EspacementMax Then
                        lConnexionOk = False
                    End If
                Next
            ElseIf lBacLongitudinal Or lDallePleine Then
                ' For a longitudinal deck or a solid slab, each zone's connector spacing is
                ' compared with 22·Eps·Tf, which is 268.5 with Eps = 0.814 and Tf = 15. For any
                ' other slab type, the spacing test is skipped and lConnexionOk stays True.
                EspacementMax = 22 * Eps * Tf
                For i = 0 To MyBeam.Dalle.nZones - 1
                    Espacement = MyBeam.Dalle.ZonEspacement(i)
                    If Espacement > EspacementMax Then
                        lConnexionOk = False
                    End If
                Next
            End If

            'Au moins deux rangées de connecteurs
            If lConnexionOk Then
                ' The row count is tested only after the spacing test has passed. A single zone
                ' with fewer than two rows is enough to keep the flange in class 3.
                For i = 0 To MyBeam.Dalle.nZones - 1
                    If MyBeam.Dalle.ZonNbRows(i) < 2 Then
                        lConnexionOk = False
                    End If
                Next
            End If

            If lConnexionOk Then
                ClasseF = 2
                lClasseModifiee = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Finds the class of the web of the gross composite section and returns the plastic moment
    ''' MplRd found along the way. The plastic analysis gives Alpha, the share of the web in
    ''' compression. When no part of the web is compressed, it is class 1; otherwise it goes through
    ''' the compressed-web rules. A class 3 result is then checked again with the elastic stress
    ''' ratio Psi, taken from the composite elastic section, to choose between class 3 and class 4.
    ''' </summary>
    Public Sub ClasseAmeMixte(ByVal MEd As Double, ByVal NEd As Double, ByVal hMembSup As Double, ByVal hMembInf As Double, _
                              ByVal BfSup As Double, ByVal BfInf As Double, ByVal TfSup As Double, ByVal TfInf As Double, _
                              ByVal TwSup As Double, ByVal TwInf As Double, ByVal RcSup As Double, ByVal RcInf As Double, _
                              ByVal FySup As Double, ByVal FyInf As Double, ByVal EDalle As Double, ByVal LDalle As Double, _
                              ByVal zDalle As Double, ByVal FcK As Double, ByVal CEq As Double, ByVal GammaM0 As Double, ByVal GammaC As Double, _
                              ByVal lIncendie As Boolean, ByRef ClasseW As Integer, ByRef MplRd As Double)

        'CLASSE DE L'AME D'UNE SECTION BRUTE MIXTE

        Dim Alpha As Double           'Position plastique
        Dim Elancement As Double      'Elancement de l'âme
        Dim Eps As Double             'Coefficient Epsilon
        Dim FyMax As Double           'Limite élastique maximale
        Dim hTot As Double            'Hauteur totale de la section
        Dim Conv As Double = Mod_ProprietesSections.ConventionTraction()    'Convention de signe de la traction

        hTot = hMembSup + hMembInf
        FyMax = Math.Max(FySup, FyInf)
        ' The slenderness comes from the total steel height and from the flange thicknesses and
        ' root radii of both tees.
        Elancement = Mod_ProprietesSections.ElancementAmeBrute(hTot, TfSup, TwSup, RcSup, TfInf, TwInf, RcInf)
        ' Epsilon uses the higher of the two yield strengths. In fire it is multiplied by 0.85:
        ' 355 gives 0.814, which becomes 0.692.
        Eps = Math.Sqrt(235 / FyMax)
        If lIncendie Then
            Eps *= REDUCTIONEPSILONFIRE
        End If

        ' The plastic neutral axis analysis includes the slab. It returns Alpha and, through
        ' MplRd, the plastic moment that the caller receives.
        Alpha = Mod_ProprietesSections.AlphaPlastiqueAmeSectionBrute(hMembSup, hMembInf, BfSup, TfSup, TwSup, RcSup, FySup,
                                                                     BfInf, TfInf, TwInf, RcInf, FyInf, EDalle, LDalle, zDalle, FcK,
                                                                     GammaM0, GammaC, MEd, NEd, MplRd)

        Dim Aire As Double            'Aire de la section mixte
        Dim Inertie As Double         'Moment d'inertie de la section mixte
        Dim Unite As Double           'Conversion d'unités
        Dim Psi As Double             'Rapport des contraintes
        Dim zG As Double              'Position de l'axe neutre élastique

        ' Alpha = 0 means no part of the web is in compression, so the web is class 1 whatever its
        ' slenderness.
        If Alpha = 0 Then
            ClasseW = 1
        Else
            ClasseW = Mod_ProprietesSections.ClasseAmeComprimee(Elancement, Alpha, Eps)

            If ClasseW = 3 Then
                Unite = 1000000.0
                Mod_ProprietesSections.ProprietesElastiquesSectionMixte(hMembSup, hMembInf, BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf,
                                                                        LDalle, EDalle, zDalle, CEq, MEd, Aire, Inertie, zG)
                ' Psi is the ratio of the elastic stresses at the two ends of the web, found from
                ' their distances to zG and corrected by the axial stress over Fy. With NEd = 0
                ' and MEd >= 0, Psi = (zG - TfInf - RcInf) / (zG - hTot + TfSup + RcSup). For
                ' example, zG = 400, TfInf + RcInf = 30, hTot = 600 and TfSup + RcSup = 30 give
                ' 370 / -170 = -2.18.
                If MEd >= 0 Then
                    Psi = -Conv * NEd / (Aire * FySup * 1000000.0) + (1 + Conv * NEd / (Aire * FySup * 1000000.0)) * (zG - TfInf - RcInf) / (zG - hTot + TfSup + RcSup)
                Else
                    ' For a negative moment, the same ratio is turned upside down and the axial
                    ' term uses FyInf instead of FySup.
                    Psi = -Conv * NEd / (Aire * FyInf * 1000000.0) + (1 + Conv * NEd / (Aire * FyInf * 1000000.0)) * (zG - hTot + TfSup + RcSup) / (zG - TfInf - RcInf)
                End If
                ' Psi decides the final class, 3 or 4, for the class 3 case; classes 1, 2 and 4
                ' from the plastic test stay as they are.
                ClasseW = Mod_ProprietesSections.ClasseAmeTroisOuQuatre(Elancement, Eps, Psi)
            End If
        End If

    End Sub


End Module
