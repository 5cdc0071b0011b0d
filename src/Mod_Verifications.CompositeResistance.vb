Partial Module Mod_Verifications

    ''' <summary>
    ''' Returns the slab's design shear resistance near an opening. Thickness comes from
    ''' EpaisseurResistante and width from LargeurParticipanteTranchant, which is fed the available
    ''' width on each side. The global option lTranchantDalleEN selects either the EN form, driven
    ''' by compressive strength, or the tensile-strength form, which alone divides by CoefGammaC.
    ''' The result does not depend on iOuv, so every opening of a beam gets the same value.
    ''' </summary>
    Public Function VRdDalleOuvertures(ByVal MyBeam As Cls_Beam, ByVal iOuv As Integer, ByVal CoefGammaC As Double) As Double

        'Résistance a l'effort tranchant de la dalle dans la zone des ouvertures
        'Voir Cadre D.32, Partie 1 EC4

        Dim EDalle As Double = MyBeam.Dalle.EpaisseurResistante
        Dim LDalle As Double = MyBeam.Dalle.LargeurParticipanteTranchant(MyBeam.LargeurParticipanteDispo(True), MyBeam.LargeurParticipanteDispo(False))
        If OptionsLogiciel.lTranchantDalleEN Then
            Return VRdDalle_EN(MyBeam.Dalle.Beton.ResistanceCompression, EDalle, LDalle)
        Else
            Return VRdDalle_ENV(MyBeam.Dalle.Beton.ResistanceTraction, EDalle, LDalle, CoefGammaC)
        End If
    End Function

    ''' <summary>
    ''' Tensile-strength variant: tau is built from Fctm/CoefGammaC and scaled by 1e6, and the
    ''' result is linear in thickness and width. Example: Fctm 2.9, CoefGammaC 1.5 gives tau
    ''' 338,333; times 3.6, 0.12 and 2 gives about 292,320.
    ''' </summary>
    Private Function VRdDalle_ENV(ByVal Fctm As Double, ByVal EDalle As Double, ByVal LDalle As Double, ByVal CoefGammaC As Double) As Double
        Dim tau As Double = 0.175 * Fctm / CoefGammaC * 1000000.0
        Return 0.18 / 0.05 * tau * EDalle * LDalle
    End Function

    ''' <summary>
    ''' EN variant with no partial factor. Example: EDalle 0.12 and LDalle 2 give k = min(1 +
    ''' (200/120)^0.5, 2)^1.5 = 2^1.5 = 2.828. With Fck 30 the result is 0.035 × 2.828 × 5.477 ×
    ''' 0.24 × 1e6, about 130,130.
    ''' </summary>
    Private Function VRdDalle_EN(ByVal Fck As Double, ByVal EDalle As Double, ByVal LDalle As Double) As Double
        Dim k As Double
        'EC4-1-1 § 6.2.2.5 [30]
        k = Math.Min(1 + (200 / (EDalle * 1000)) ^ 0.5, 2) ^ 1.5
        ' Because the cap of 2 is applied before the power 1.5, k never exceeds about 2.83. Thin
        ' slabs (EDalle at or below 0.2) always hit that cap.
        Return 0.035 * k * Fck ^ 0.5 * EDalle * LDalle * 1000000.0
    End Function

    ''' <summary>
    ''' Variant fed with precomputed slab width and thickness per beam section. Each opening reads
    ''' its row through MyBeam.SecOuv, so LDalleSec and EDalleSec must be indexed like the beam
    ''' sections, not like the openings. CoefAlpha is returned by MomentPlastiqueSectionOuv but not
    ''' stored.
    ''' </summary>
    Public Sub MomentsPlastiquesOuverturesMixtes(ByVal MyBeam As Cls_Beam,
                                                 ByVal LDalleSec() As Double, ByVal EDalleSec() As Double,
                                                 ByVal CoefGammaM As Double, ByVal CoefGammaC As Double,
                                                 ByRef MRdOuv() As Double, ByRef NRdSup() As Double, ByRef NRdInf() As Double, ByRef NRdDalle() As Double,
                                                 ByVal lDegreConnexion As Boolean)

        Dim EDalle As Double
        Dim LDalle As Double
        Dim hSup, hInf As Double
        Dim FySup, FyInf As Double
        Dim RauxSup, RauxInf As Double
        Dim iOuv, iSec As Integer
        Dim xSec, LOuv, CoefAlpha As Double
        Dim MyMRd, MyNSup, MyNInf, MyNDalle As Double
        Dim EpaisseurCollaborante As Double
        Dim ZextDalle As Double
        Dim Fck As Double
        Dim nOuv As Integer

        ' With no openings the sub returns before the ReDim. The ByRef arrays then keep whatever
        ' the caller passed in, possibly Nothing.
        nOuv = MyBeam.Ouvertures.Count
        If nOuv = 0 Then
            Exit Sub
        End If

        ReDim MRdOuv(nOuv - 1)
        ReDim NRdSup(nOuv - 1)
        ReDim NRdInf(nOuv - 1)
        ReDim NRdDalle(nOuv - 1)

        'Résistance du béton
        Fck = MyBeam.Dalle.Beton.ResistanceCompression

        RauxSup = 0.0
        RauxInf = 0.0

        'Limites d'élasticité
        MyBeam.LimitesFy(FySup, FyInf)
        ' RauxSup and RauxInf are fixed at 0, so hSup and hInf always equal FySup and FyInf here.
        ' The reduction factor (1 - Raux) only matters if those values change.
        hSup = FySup * (1 - RauxSup)
        hInf = FyInf * (1 - RauxInf)

        'Epaisseur de dalle collaborante
        EpaisseurCollaborante = MyBeam.Dalle.EpaisseurResistante

        'Calcul pour chaque ouverture
        For iOuv = 0 To MyBeam.Ouvertures.Count - 1

            xSec = MyBeam.Ouvertures(iOuv).xPos
            iSec = MyBeam.SecOuv(iOuv)

            LDalle = LDalleSec(iSec)
            ' With lDegreConnexion the per-section thickness is used, typically a reduced
            ' compressed depth. Otherwise the full resistant thickness is taken, as for full
            ' connection.
            If lDegreConnexion Then
                EDalle = EDalleSec(iSec)
            Else
                EDalle = EpaisseurCollaborante
            End If

            ' The concrete block is placed at the bottom of the slab: ZextDalle is the slab
            ' thickness not counted in compression. Example: a 0.14 slab with EDalle 0.03 gives
            ' ZextDalle 0.11.
            ZextDalle = MyBeam.Dalle.Epaisseur - EDalle

            ' A closed cell is analysed with a zero opening height, i.e. as a full web. Any other
            ' filling uses the beam's opening diameter.
            If MyBeam.Ouvertures(iOuv).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                LOuv = 0
            Else
                LOuv = MyBeam.Diametre
            End If

            ' The steel chord height passed here is HMembSupOri. The other overload passes
            ' HauteurOri - HMembInfOri instead.
            MomentPlastiqueSectionOuv(1, 0, MyBeam.HMembSupOri, MyBeam.HMembInfOri, _
                                      LOuv, _
                                      MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, _
                                      MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, _
                                      MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, _
                                      MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, _
                                      FySup, FyInf, hSup, hInf, EDalle, LDalle, ZextDalle, Fck, CoefGammaM, CoefGammaC, _
                                      CoefAlpha, MyMRd, MyNSup, MyNInf, MyNDalle)

            'if CoefAlpha<1 --> section sous critère 3 --> NON ductile --> vérification requise
            MRdOuv(iOuv) = MyMRd
            NRdSup(iOuv) = MyNSup
            NRdInf(iOuv) = MyNInf
            NRdDalle(iOuv) = MyNDalle

        Next iOuv

    End Sub

    ''' <summary>
    ''' Variant that derives slab width, connection resistance and effective slab thickness itself
    ''' at each opening position. lIncendie switches every partial factor to its fire value. In that
    ''' case both stud factors GammaV1 and GammaV2 take GammaVFeu.
    ''' </summary>
    Public Sub MomentsPlastiquesOuverturesMixtes(ByVal MyBeam As Cls_Beam, ByVal lIncendie As Boolean,
                                                  ByRef MRdOuv() As Double, ByRef NRdSup() As Double, ByRef NRdInf() As Double, ByRef NRdDalle() As Double,
                                                  ByVal lDegreConnexion As Boolean)
        'lDegreConnexion=True pour AUTO => on considère le degré de connexion réel
        'lDegeConnexion=False pour RESISTANCE COMPLETE => on considere une dalle de moment positif  LDallex e=ep ()


        Dim GammaC, GammaV1, GammaV2, GammaM0 As Double
        Dim EDalle As Double
        Dim LDalle As Double
        Dim hSup, hInf As Double
        Dim FySup, FyInf As Double
        Dim RauxSup, RauxInf As Double
        Dim iOuv As Integer
        Dim xSec, LOuv, CoefAlpha As Double
        Dim MyMRd, MyNSup, MyNInf, MyNDalle As Double
        Dim EpaisseurCollaborante As Double
        Dim ZextDalle As Double
        Dim Fck As Double
        Dim nOuv As Integer
        Dim ResistanceConnexion As Double
        Dim jMC As Double
        Dim jAS As Double
        Dim Rc As Double
        Dim Rs As Double

        ' The partial factors are read before the empty-openings exit. That exit also leaves the
        ' ByRef arrays untouched.
        nOuv = MyBeam.Ouvertures.Count
        If lIncendie Then
            GammaC = MyBeam.Gamma.GammaCFeu
            GammaV1 = MyBeam.Gamma.GammaVFeu
            GammaV2 = MyBeam.Gamma.GammaVFeu
            GammaM0 = MyBeam.Gamma.GammaMFeu
        Else
            GammaC = MyBeam.Gamma.GammaC
            GammaV1 = MyBeam.GetGammaV(1)
            GammaV2 = MyBeam.GetGammaV(2)
            GammaM0 = MyBeam.Gamma.GammaM0
        End If

        If nOuv = 0 Then
            Exit Sub
        End If

        ReDim MRdOuv(nOuv - 1)
        ReDim NRdSup(nOuv - 1)
        ReDim NRdInf(nOuv - 1)
        ReDim NRdDalle(nOuv - 1)

        'Résistance du béton
        Fck = MyBeam.Dalle.Beton.ResistanceCompression

        RauxSup = 0.0
        RauxInf = 0.0

        'Limites d'élasticité
        MyBeam.LimitesFy(FySup, FyInf)
        hSup = FySup * (1 - RauxSup)
        hInf = FyInf * (1 - RauxInf)

        'Epaisseur de dalle collaborante
        EpaisseurCollaborante = MyBeam.Dalle.EpaisseurResistante

        'Calcul pour chaque ouverture
        For iOuv = 0 To MyBeam.Ouvertures.Count - 1

            xSec = MyBeam.Ouvertures(iOuv).xPos
            ' The effective width depends on the opening's abscissa via LargeurParticipanteMixte.
            ' Openings near a support therefore get a narrower slab than those at midspan.
            LDalle = LargeurParticipanteMixte(xSec, MyBeam.PorteeH, MyBeam)
            If lDegreConnexion Then
                ' The connection available at xSec is taken as the smaller of two sums: the studs
                ' from the left support up to xSec (lGauche True) and those from the right support
                ' down to xSec (lGauche False). Both use lAuto False.
                jMC = ResistanceConnexionMixte(xSec, MyBeam.PorteeH, MyBeam.Dalle, GammaV1, GammaV2, False, True)
                jAS = ResistanceConnexionMixte(xSec, MyBeam.PorteeH, MyBeam.Dalle, GammaV1, GammaV2, False, False)
                ResistanceConnexion = Math.Min(jMC, jAS)
                Rc = CalculResistanceBeton(xSec, LDalle, MyBeam.Dalle, GammaC)
                Rs = CalculResistanceAcierOuverture(MyBeam, GammaM0, RauxSup, RauxInf)
            End If

            ' VB's And binds tighter than Or, so this reads (lDegreConnexion And connection >
            ' min(Rs, Rc)) Or Not lDegreConnexion. If the studs can carry more than the weaker of
            ' steel and concrete, the full slab acts. Otherwise the compressed depth is cut to
            ' what the connection can push: R·GammaC/(0.85·Fck·LDalle·1e6). Example: R 1e6, GammaC
            ' 1.5, Fck 30, LDalle 2 gives 1.5e6/51e6 = 0.0294.
            If lDegreConnexion And ResistanceConnexion > Math.Min(Rs, Rc) Or Not lDegreConnexion Then
                'section libre (hors Dalle) OU RESISTANCE COMPLETE
                EDalle = EpaisseurCollaborante
                ZextDalle = MyBeam.Dalle.DistanceSemelle
            Else
                'AUTO et section critique --> on réduit l'epaisseur collaborante
                EDalle = ResistanceConnexion * GammaC / (0.85 * Fck * LDalle * 1000000.0)
                ' The reduced block sits against the slab's lower face. The distance to the outer
                ' face is the remaining thickness, not DistanceSemelle.
                ZextDalle = MyBeam.Dalle.Epaisseur - EDalle
            End If


            ' LWOMixte (9) beams use each opening's own height. Other sections use the beam diameter, or
            ' zero for a closed cell.
            If MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte Then
                'LWO
                LOuv = MyBeam.Ouvertures(iOuv).Hauteur
            Else
                'Beam Acces
                If MyBeam.Ouvertures(iOuv).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                    LOuv = 0
                Else
                    LOuv = MyBeam.Diametre
                End If
            End If

            ' Only MyMRd and the three axial forces are kept. CoefAlpha is overwritten by each
            ' call and never stored.
            MomentPlastiqueSectionOuv(1, 0, MyBeam.HauteurOri - MyBeam.HMembInfOri, MyBeam.HMembInfOri, _
                                      LOuv, _
                                      MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, _
                                      MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, _
                                      MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, _
                                      MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, _
                                      FySup, FyInf, hSup, hInf, EDalle, LDalle, ZextDalle, Fck, GammaM0, GammaC, _
                                      CoefAlpha, MyMRd, MyNSup, MyNInf, MyNDalle)

            'if CoefAlpha<1 --> section sous critère 3 --> NON ductile --> vérification requise
            MRdOuv(iOuv) = MyMRd
            NRdSup(iOuv) = MyNSup
            NRdInf(iOuv) = MyNInf
            NRdDalle(iOuv) = MyNDalle

        Next iOuv

    End Sub


    ''' <summary>
    ''' Fullest variant. It also returns, per opening, the plastic neutral axis position, the steel
    ''' and concrete resistances, the connection resistance and the slab width used, so callers can
    ''' report intermediate values. lConnexion plays the role of lDegreConnexion. lhEq makes LWOMixte (9)
    ''' sections and open cells use HauteurEquivalente instead of Hauteur.
    ''' </summary>
    Public Sub MomentsPlastiquesOuverturesMixtesNDC(ByVal MyBeam As Cls_Beam, ByVal lConnexion As Boolean, _
                                                    ByVal lIncendie As Boolean, ByVal lhEq As Boolean, _
                                            ByRef MRdOuv() As Double, ByRef NRdSup() As Double, ByRef NRdInf() As Double, ByRef NRdDalle() As Double, _
                                            ByRef zANP() As Double, _
                                             ByRef FAcier() As Double, ByRef FBeton() As Double, ByRef RConnex() As Double, _
                                             ByRef LDalle() As Double)
        Dim GammaC, GammaV1, GammaV2, GammaM0 As Double
        Dim EDalle As Double
        Dim hSup, hInf As Double
        Dim FySup, FyInf As Double
        Dim RauxSup, RauxInf As Double
        Dim iOuv As Integer
        Dim xSec, LOuv As Double
        Dim MyMRd, MyNSup, MyNInf, MyNDalle, MyZANP As Double
        Dim ZextDalle As Double
        Dim Fck As Double
        Dim nOuv As Integer
        Dim lLWO As Boolean
        Dim jMC As Double
        Dim jAS As Double
        Dim ResistanceConnexion As Double
        Dim Rs As Double

        nOuv = MyBeam.Ouvertures.Count
        ' The LWOMixte (9) test decides below whether each opening gets its own steel resistance or all
        ' share one value.
        lLWO = (MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte)

        If lIncendie Then
            GammaC = MyBeam.Gamma.GammaCFeu
            GammaV1 = MyBeam.Gamma.GammaVFeu
            GammaV2 = MyBeam.Gamma.GammaVFeu
            GammaM0 = MyBeam.Gamma.GammaMFeu
        Else
            GammaC = MyBeam.Gamma.GammaC
            GammaV1 = MyBeam.GetGammaV(1)
            GammaV2 = MyBeam.GetGammaV(2)
            GammaM0 = MyBeam.Gamma.GammaM0
        End If

        If nOuv = 0 Then
            Exit Sub
        End If

        ReDim MRdOuv(nOuv - 1)
        ReDim NRdSup(nOuv - 1)
        ReDim NRdInf(nOuv - 1)
        ReDim NRdDalle(nOuv - 1)
        ReDim zANP(nOuv - 1)
        ReDim LDalle(nOuv - 1)
        ReDim FBeton(nOuv - 1)
        ReDim RConnex(nOuv - 1)
        ReDim FAcier(nOuv - 1)

        'Résistance du béton
        Fck = MyBeam.Dalle.Beton.ResistanceCompression

        RauxSup = 0.0
        RauxInf = 0.0


        'Limites d'élasticité
        MyBeam.LimitesFy(FySup, FyInf)
        hSup = FySup * (1 - RauxSup)
        hInf = FyInf * (1 - RauxInf)

        ' For LWOMixte (9) the tee heights depend on each opening's height and eccentricity, so FAcier is
        ' computed per opening. Otherwise one value from CalculResistanceAcierOuverture is copied
        ' to every opening.
        If lLWO Then
            For iOuv = 0 To MyBeam.Ouvertures.Count - 1
                FAcier(iOuv) = CalculResistanceAcierOuvertureLWO(MyBeam, iOuv, lhEq, GammaM0, RauxSup, RauxInf)
            Next
        Else
            Rs = CalculResistanceAcierOuverture(MyBeam, GammaM0, RauxSup, RauxInf)
            For iOuv = 0 To MyBeam.Ouvertures.Count - 1
                FAcier(iOuv) = Rs
            Next
        End If

        'Calcul pour chaque ouverture
        For iOuv = 0 To MyBeam.Ouvertures.Count - 1

            xSec = MyBeam.Ouvertures(iOuv).xPos

            LDalle(iOuv) = LargeurParticipanteMixte(xSec, MyBeam.PorteeH, MyBeam)
            ' The same left/right minimum as in the other overload. Here it is also stored in
            ' RConnex so the reported degree of connection can be rebuilt.
            jMC = ResistanceConnexionMixte(xSec, MyBeam.PorteeH, MyBeam.Dalle, GammaV1, GammaV2, False, True)
            jAS = ResistanceConnexionMixte(xSec, MyBeam.PorteeH, MyBeam.Dalle, GammaV1, GammaV2, False, False)
            ResistanceConnexion = Math.Min(jMC, jAS)
            RConnex(iOuv) = ResistanceConnexion
            FBeton(iOuv) = CalculResistanceBeton(xSec, LDalle(iOuv), MyBeam.Dalle, GammaC)

            ' The same precedence and reduction rule as the overload above. The steel side of the
            ' comparison is the per-opening FAcier, which differs between openings for LWOMixte (9).
            If lConnexion And ResistanceConnexion > Math.Min(FAcier(iOuv), FBeton(iOuv)) Or Not lConnexion Then
                EDalle = MyBeam.Dalle.EpaisseurResistante
                ZextDalle = MyBeam.Dalle.DistanceSemelle
            Else
                ' The compressed concrete depth equals the connection force divided by
                ' 0.85·Fck/GammaC times the width. It can exceed the slab thickness only if the
                ' connection exceeds the full concrete force, and that case is caught by the test
                ' above.
                EDalle = ResistanceConnexion * GammaC / (0.85 * Fck * LDalle(iOuv) * 1000000.0)
                ZextDalle = MyBeam.Dalle.Epaisseur - EDalle
            End If

            'Loi de comportement de Clotthier
            If MyBeam.Ouvertures(iOuv).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                ' Unlike the other overloads, the non-closed height does not depend on the section
                ' type: it is always the opening's Hauteur or HauteurEquivalente.
                LOuv = 0
            ElseIf lhEq Then
                LOuv = MyBeam.Ouvertures(iOuv).HauteurEquivalente
            Else
                LOuv = MyBeam.Ouvertures(iOuv).Hauteur
            End If
            ' The output slot that the other overloads read as CoefAlpha is stored here as zANP.
            MomentPlastiqueSectionOuv(1, 0, MyBeam.HMembSupOri, MyBeam.HMembInfOri, _
                                      LOuv, _
                                      MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, _
                                      MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, _
                                      MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, _
                                      MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, _
                                      FySup, FyInf, hSup, hInf, EDalle, LDalle(iOuv), ZextDalle, Fck, GammaM0, GammaC, _
                                      MyZANP, MyMRd, MyNSup, MyNInf, MyNDalle)

            MRdOuv(iOuv) = MyMRd
            NRdSup(iOuv) = MyNSup
            NRdInf(iOuv) = MyNInf
            NRdDalle(iOuv) = MyNDalle
            ' The width passed to the plastic moment is the same LDalle(iOuv) returned to the
            ' caller. The reported and the used slab widths therefore always match.
            zANP(iOuv) = MyZANP
        Next iOuv

    End Sub

    ''' <summary>
    ''' Total slab width for a deflection calculation: the left and right contributions, each capped
    ''' by the width available on that side.
    ''' </summary>
    Public Function LargeurParticipanteMixteLWOFleche(ByVal xPos As Double, ByVal Portee As Double, ByVal MyBeam As Cls_Beam) As Double

        Return LargeurParticipanteMixteGD_LWOFleche(xPos, Portee, MyBeam, True) + _
                LargeurParticipanteMixteGD_LWOFleche(xPos, Portee, MyBeam, False)

    End Function

    ''' <summary>
    ''' Width on one side varies with position. It rises linearly from L1 at a support to L2 at a
    ''' quarter span, stays L2 over the middle half, and falls back symmetrically. Example: Portee 8
    ''' gives L1 0.75 and L2 1; xPos 1 gives 0.75 + 0.25 × 1/2 = 0.875.
    ''' </summary>
    Private Function LargeurParticipanteMixteGD_LWOFleche(ByVal xPos As Double, ByVal Portee As Double, ByVal MyBeam As Cls_Beam, ByVal lGauche As Boolean) As Double

        Dim LPart As Double
        Dim L1, L2 As Double

        L1 = 0.1875 * Portee / 2
        L2 = Portee / 8

        If xPos < Portee / 4 Then
            LPart = L1 + (L2 - L1) * xPos / (Portee / 4)
        ElseIf xPos > Portee * 3 / 4 Then
            LPart = L1 + (L2 - L1) * (Portee - xPos) / (Portee / 4)
        Else
            LPart = L2
        End If
        ' The geometric value is capped by LargeurParticipanteDispo for the chosen side, so a
        ' narrow neighbouring span or edge limits it.
        LPart = Math.Min(LPart, MyBeam.LargeurParticipanteDispo(lGauche))
        Return LPart

    End Function

    ''' <summary>
    ''' Total effective width at xPos: the left and right values from LargeurParticipanteMixteGD,
    ''' each limited by the space available on its side.
    ''' </summary>
    Public Function LargeurParticipanteMixte(ByVal xPos As Double, ByVal Portee As Double, ByVal MyBeam As Cls_Beam) As Double

        Return LargeurParticipanteMixteGD(xPos, Portee, MyBeam, True) + _
                LargeurParticipanteMixteGD(xPos, Portee, MyBeam, False)

    End Function

    ''' <summary>
    ''' Per-side width is the smallest of Portee/8, the available width, and 2/3 of the distance to
    ''' each support. Example: Portee 10 and xPos 1 give min(1.25, dispo, 0.667, 6) = 0.667 when
    ''' dispo is larger. At either support it drops to 0.
    ''' </summary>
    Public Function LargeurParticipanteMixteGD(ByVal xPos As Double, ByVal Portee As Double, ByVal MyBeam As Cls_Beam, _
                                                  ByVal lGauche As Boolean) As Double
        Dim LPart As Double
        Dim Coef As Double = 2 / 3

        LPart = Portee / 8
        LPart = Math.Min(LPart, MyBeam.LargeurParticipanteDispo(lGauche))
        LPart = Math.Min(LPart, Coef * xPos)
        LPart = Math.Min(LPart, Coef * (Portee - xPos))

        Return LPart

    End Function

    ''' <summary>
    ''' Returns the total stud resistance between abscissas xGauche and xDroite. Studs are spread
    ''' uniformly within each slab zone. Zone boundaries are cumulative sums of ZonLongueur from x =
    ''' 0. A partial zone contributes length × (rows/spacing) × connector resistance, and a fully
    ''' covered zone contributes its stud count × resistance. xGauche must not exceed xDroite.
    ''' </summary>
    Public Function ResistanceConnexionMixteLinear(ByVal xGauche As Double, ByVal xDroite As Double, _
                                                ByVal MyDalle As cls_Dalle, ByVal GammaVRd1 As Double, ByVal GammaVRd2 As Double) As Double
        'Connexion optimale sur la dalle même dans le cas de sections dans le moment positif
        'Dans le cas d'une section hors Dalle on ne la considère pas, mais elle devrait bien l'être!!

        Dim Gf As Double
        ' Prec is a tolerance so that an abscissa lying on a zone boundary is kept in the earlier
        ' zone despite rounding.
        Dim Prec As Double = 0.00001
        Dim i As Integer
        Dim j As Integer
        Dim iZone As Integer
        Dim nf As Double
        Dim Pg, Qk, Pm As Double
        Dim Ok As Boolean
        Dim TotalConnexion As Double
        Dim LongueurNoERP As Double = 0

        'Trouver le point left where is the start of the study
        iZone = 0
        ' Advance through zones while the end of the current zone lies before xGauche. The last
        ' zone stops the search, so an abscissa beyond the slab is assigned to the last zone.
        ' LongueurNoERP ends as the start of zone i.
        Ok = ((MyDalle.ZonLongueur(iZone) + LongueurNoERP < xGauche - Prec) And (iZone < MyDalle.nZones - 1))
        While Ok
            LongueurNoERP += MyDalle.ZonLongueur(iZone)
            iZone += 1
            Ok = ((MyDalle.ZonLongueur(iZone) + LongueurNoERP < xGauche - Prec) And (iZone < MyDalle.nZones - 1))
        End While
        i = iZone

        'Trouver le point Right where the study should stop
        j = iZone
        ' The search for xDroite continues from zone i with the same running start, so j is never
        ' less than i.
        Ok = ((MyDalle.ZonLongueur(j) + LongueurNoERP < xDroite - Prec) And (j < MyDalle.nZones - 1))
        While Ok
            LongueurNoERP += MyDalle.ZonLongueur(j)
            j += 1
            Ok = ((MyDalle.ZonLongueur(j) + LongueurNoERP < xDroite - Prec) And (j < MyDalle.nZones - 1))
        End While

        ' Example: zones 2, 3, 2 with xGauche 1 and xDroite 6 give i 0 and j 2. The result is
        ' (2-1)·nf0·R0 + ZoneNbStud(1)·R1 + (6-5)·nf2·R2. If both points fall in one zone, only
        ' the span between them counts.
        If i = j Then
            'Left et Right dans la même zone
            nf = MyDalle.ZonNbRows(i) / MyDalle.EspacementFiles(i)
            TotalConnexion = (xDroite - xGauche) * _
                                nf * _
                                MyDalle.ResistanceConnecteur(GammaVRd1, GammaVRd2, i, Pg, Qk, Pm, Gf)
        Else
            'Dans ce cas on couple avec un degré de connexion constant.

            TotalConnexion = 0.0

            'Cas de la Zone Left
            nf = MyDalle.ZonNbRows(i) / MyDalle.EspacementFiles(i)
            'Calculer la longueur maximale dans cette zone
            LongueurNoERP = 0
            ' The running length is rebuilt as the end of zone i, the left limit of the
            ' intermediate zones.
            For k As Integer = 0 To i
                LongueurNoERP += MyDalle.ZonLongueur(k)

            Next
            TotalConnexion = (LongueurNoERP - xGauche) * _
                                nf * _
                                MyDalle.ResistanceConnecteur(GammaVRd1, GammaVRd2, i, Pg, Qk, Pm, Gf)
            'Toutes les zones intermedaires
            For k As Integer = i + 1 To j - 1
                ' Intermediate zones are fully inside the span, so their whole stud count is used.
                ' The running length becomes the start of zone j, the reference for the right
                ' part.
                TotalConnexion += MyDalle.ZoneNbStud(k) * _
                                    MyDalle.ResistanceConnecteur(GammaVRd1, GammaVRd2, k, Pg, Qk, Pm, Gf)
                LongueurNoERP += MyDalle.ZonLongueur(k)

            Next
            'Cas de la Zone Right
            nf = MyDalle.ZonNbRows(j) / MyDalle.EspacementFiles(j)
            TotalConnexion += (xDroite - LongueurNoERP) * _
                                nf * _
                                MyDalle.ResistanceConnecteur(GammaVRd1, GammaVRd2, j, Pg, Qk, Pm, Gf)
        End If

        Return TotalConnexion

    End Function

    ''' <summary>
    ''' Accumulates stud resistance from one support up to the section at xPos, zone by zone.
    ''' NbStudInZonePosition gives the studs of each zone counted toward xPos. Without lAuto,
    ''' lGauche picks the support. With lAuto the nearer support is used, the left one up to
    ''' midspan.
    ''' </summary>
    Public Function ResistanceConnexionMixte(ByVal xPos As Double, ByVal Portee As Double, _
                                                ByVal MyDalle As cls_Dalle, ByVal GammaVRd1 As Double, ByVal GammaVRd2 As Double, _
                                                ByVal lAuto As Boolean, ByVal lGauche As Boolean) As Double

        Const Prec As Double = 0.00001
        Dim Gf As Double
        Dim Pg, Qk, Pm As Double
        Dim TotalConnexion As Double
        Dim Ok As Boolean
        Dim XPosBase As Double
        Dim nIter As Integer
        Dim nf As Double

        ' The left branch walks zones upward from x = 0. It stops once the cumulative zone end
        ' reaches xPos, within Prec.
        If (lGauche And Not lAuto) Or (lAuto And (xPos <= Portee / 2)) Then
            Ok = True
            XPosBase = 0
            nIter = -1
            TotalConnexion = 0.0
            While Ok
                nIter += 1
                nf = MyDalle.NbStudInZonePosition(nIter, xPos, True, Portee)
                TotalConnexion += nf * MyDalle.ResistanceConnecteur(GammaVRd1, GammaVRd2, nIter, Pg, Qk, Pm, Gf)
                XPosBase += MyDalle.ZonLongueur(nIter)
                ' XPosBase holds the end of the zone just added. Zone nIter is always counted
                ' before the test, so at least zone 0 contributes.
                Ok = ((nIter <= MyDalle.nZones) And (XPosBase < xPos - Prec))
            End While
        Else
            Ok = True
            ' The right branch starts at x = Portee past the last zone and walks downward. It
            ' stops at zone 0 or once the zone start falls at or before xPos.
            XPosBase = Portee
            nIter = MyDalle.nZones
            TotalConnexion = 0.0
            While Ok
                nIter -= 1
                nf = MyDalle.NbStudInZonePosition(nIter, xPos, False, Portee)
                TotalConnexion += nf * MyDalle.ResistanceConnecteur(GammaVRd1, GammaVRd2, nIter, Pg, Qk, Pm, Gf)
                XPosBase -= MyDalle.ZonLongueur(nIter)
                Ok = ((nIter > 0) And (XPosBase > xPos))
            End While
        End If

        Return TotalConnexion

    End Function

    ''' <summary>
    ''' Design compressive force of the effective slab: 0.85·fck·b·h/GammaC, scaled by 1e6. Example:
    ''' width 2, resistant thickness 0.1, fck 30, GammaC 1.5 gives 0.85 × 30 × 0.2 × 1e6 / 1.5 =
    ''' 3.4e6. PositionSection does not enter the result.
    ''' </summary>
    Public Function CalculResistanceBeton(ByVal PositionSection As Double, ByVal LParticipante As Double, _
                                          ByVal MyDalle As cls_Dalle, ByVal GammaC As Double) As Double
        Dim Ac As Double

        Ac = LParticipante * MyDalle.EpaisseurResistante
        Return 0.85 * MyDalle.Beton.ResistanceCompression * Ac * 1000 * 1000 / GammaC
    End Function

    ''' <summary>
    ''' Plastic force of the whole upper profile with no opening removed: area × yield strength from
    ''' LimiteFy(lNewBase) / CoefGammaM × 1e6. It is used in place of the opening tees when the
    ''' gross steel resistance is requested.
    ''' </summary>
    Public Function CalculResistanceBrute(ByVal MyBeam As Cls_Beam, ByVal CoefGammaM As Double) As Double
        Dim Ac As Double
        Dim Rc As Double

        Ac = MyBeam.SectionSup.AireProfile
        Rc = Ac * MyBeam.SectionSup.LimiteFy(MyBeam.lNewBase) / CoefGammaM * 1000000.0

        Return Rc

    End Function

    ''' <summary>
    ''' Steel tee resistance at one opening of an LWOMixte (9) two-tee section. The tee heights are measured
    ''' from mid-height of SectionSup, minus half the opening height and shifted by the opening's
    ''' eccentricity. Example: Ht 0.6, hMont 0.3, e 0.02 gives hSup 0.13 and hInf 0.17. The areas
    ''' are set only in the LWOMixte (9) branch, so for other types they stay 0 and the function returns 0.
    ''' </summary>
    Public Function CalculResistanceAcierOuvertureLWO(ByVal MyBeam As Cls_Beam, ByVal iOuv As Integer _
                                                    , ByVal lhEq As Boolean _
                                                    , ByVal CoefGammaM As Double _
                                                    , ByVal RauSup As Double _
                                                    , ByVal RauInf As Double) As Double
        'Cas d'une ouverture de 2 tronçons ,AireSup/AireINF=AireTE(hSup/hInf),FySup=FyInf=Montant
        Dim AireSup, AireInf, e, FySup, FyInf, hMont, hSup, hInf As Double
        Dim lSection2Trc As Boolean
        lSection2Trc = MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte

        ' The eccentricity is obtained relative to half the top section height, the same reference
        ' used for hSup and hInf below.
        e = MyBeam.Ouvertures(iOuv).Excentrement(MyBeam.SectionSup.Ht / 2)
        If lhEq Then
            hMont = MyBeam.Ouvertures(iOuv).HauteurEquivalente
        Else
            hMont = MyBeam.Ouvertures(iOuv).Hauteur
        End If

        'Limites d'élasticité
        MyBeam.LimitesFy(FySup, FyInf)
        If lSection2Trc Then
            hSup = MyBeam.SectionSup.Ht / 2 - hMont / 2 - e
            hInf = MyBeam.SectionSup.Ht / 2 - hMont / 2 + e
            FyInf = FySup
            AireSup = MyBeam.SectionSup.AireSectionTe(hSup)
            AireInf = MyBeam.SectionSup.AireSectionTe(hInf)
        End If

        ' (1 - RauSup) and (1 - RauInf) reduce the yield strength. Callers in this module pass 0
        ' for both, giving the plain plastic force.
        Dim Ri As Double = AireSup * (1 - RauSup) * FySup * 1000 * 1000
        Dim RInf As Double = AireInf * (1 - RauInf) * FyInf * 1000 * 1000
        Return (Ri + RInf) / CoefGammaM
    End Function

    ''' <summary>
    ''' Steel tee resistance for the full beam, independent of any particular opening. For LWOMixte (9) each
    ''' tee is half of SectionSup. Otherwise the upper and lower tees extend from the top and bottom
    ''' of the beam to the opening centre, minus half the diameter. Example: HauteurOri 0.8,
    ''' HMembInfOri 0.4, Diametre 0.5 gives both tees 0.15 high.
    ''' </summary>
    Public Function CalculResistanceAcierOuverture(ByVal MyBeam As Cls_Beam, ByVal CoefGammaM As Double _
                                                    , ByVal RauSup As Double _
                                                    , ByVal RauInf As Double) As Double

        Dim AireSup, AireInf As Double
        Dim FySup, FyInf As Double
        Dim hSup, hInf As Double
        Dim Ri As Double
        Dim RInf As Double

        Dim lSection2Trc As Boolean
        lSection2Trc = MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte

        MyBeam.LimitesFy(FySup, FyInf)
        ' For LWOMixte (9) the lower tee's yield strength is forced equal to the upper one, since both
        ' halves come from the same profile.
        If lSection2Trc Then
            hSup = MyBeam.SectionSup.Ht / 2
            hInf = hSup
            FyInf = FySup
            AireSup = MyBeam.SectionSup.AireSectionTe(hSup)
            AireInf = AireSup
        Else
            hSup = MyBeam.HauteurOri - MyBeam.HMembInfOri - MyBeam.Diametre / 2
            hInf = MyBeam.HMembInfOri - MyBeam.Diametre / 2
            AireSup = MyBeam.SectionSup.AireSectionTe(hSup)
            AireInf = MyBeam.SectionInf.AireSectionTe(hInf)
        End If

        Ri = AireSup * (1 - RauSup) * FySup * 1000 * 1000
        RInf = AireInf * (1 - RauInf) * FyInf * 1000 * 1000
        Return (Ri + RInf) / CoefGammaM
    End Function

    ''' <summary>
    ''' Minimum degree of shear connection. For welded studs whose height/shank-diameter ratio is
    ''' below the threshold it is 1. Otherwise eta3 (k = 1) and eta2 (k ≥ 3) depend on span and the
    ''' larger yield strength, are floored at 0.4, and become 1 beyond 25 and 20 span units
    ''' respectively.
    ''' </summary>
    Public Function DegreConnexionMinimal(ByVal MyBeam As Cls_Beam) As Double
        'Calcul selon Annexe Nationale BE

        Dim eta1 As Double
        Dim eta2 As Double
        Dim eta3 As Double
        Dim FyInf, FySup, Fy As Double
        Dim Lmax As Double
        Dim k As Double
        Dim lGoujonSoude As Boolean
        Dim RatioGoujon As Double

        MyBeam.LimitesFy(FySup, FyInf)

        ' The larger of the two yield strengths is used, which gives a higher minimum where the
        ' flanges differ in grade.
        Fy = Math.Max(FyInf, FySup)
        ' k is the ratio of bottom to top flange area. 1 means a symmetric section, larger means a
        ' heavier bottom flange.
        k = MyBeam.SectionInf.Bf * MyBeam.SectionInf.Tf / _
            (MyBeam.SectionSup.Bf * MyBeam.SectionSup.Tf)
        Lmax = MyBeam.PorteeH

        ' For any other connector type RatioGoujon stays 0. The test below then takes the
        ' span-based branch, because it requires lGoujonSoude too.
        lGoujonSoude = (MyBeam.Dalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.GoujonSoude)
        If lGoujonSoude Then
            RatioGoujon = MyBeam.Dalle.Connecteur.Htot / MyBeam.Dalle.Connecteur.PhiTige
        End If

        If RatioGoujon < 3.9996 And lGoujonSoude Then
            eta1 = 1
        Else
            ' Example: Fy 355 and Lmax 15 give eta3 = 1 - (0.75 - 0.45) = 0.7 and eta2 = 1 - (0.3
            ' - 0.225) = 0.925.
            If Lmax <= 25 Then
                eta3 = Math.Max(0.4, (1 - 355 / Fy * (0.75 - 0.03 * Lmax)))
            Else
                eta3 = 1
            End If
            If Lmax <= 20 Then
                eta2 = Math.Max(0.4, (1 - 355 / Fy * (0.3 - 0.015 * Lmax)))
            Else
                eta2 = 1
            End If

            ' k within 0.001 of 1 takes eta3 and k at least 3 takes eta2. Between them eta1 is
            ' interpolated linearly. Example: k 2 with the values above gives 0.7 + 0.225/2 × 1 =
            ' 0.8125.
            If Math.Abs(k - 1) < 0.001 Then
                eta1 = eta3
            ElseIf (k - 3.0 > -0.001) Then
                eta1 = eta2
            Else
                eta1 = eta3 + (eta2 - eta3) / 2 * (k - 1)
            End If
        End If

        Return eta1

    End Function

    ''' <summary>
    ''' Degree of shear connection at the section of maximum moment: available stud resistance (the
    ''' smaller of the left and right sums) divided by the smaller of the steel and slab compressive
    ''' forces. If the moment is uniform within 0.01, the section nearest midspan is used. lBrut
    ''' swaps the opening tees for the gross upper profile.
    ''' </summary>
    Public Sub CheckDegreConnexion(ByVal MyBeam As Cls_Beam, ByVal lBrut As Boolean, ByVal Moments() As Double, ByVal CoefGammaM As Double, ByVal CoefGammaC As Double, ByVal CoefGammaVRd1 As Double, ByVal CoefGammaVRd2 As Double, ByRef DegreConnexion As Double, ByRef iSecMax As Integer)
        Dim iMax As Integer
        Dim MomMax As Double = 0
        Dim LParticipante As Double
        Dim xPos As Double
        Dim RcDalle As Double
        Dim RcSteel As Double
        Dim jMC As Double
        Dim jAS As Double
        Dim ResistanceConnexion As Double

        'On recherche d'abord le point de moment max
        If EstMomentConstant(Moments, MyBeam.nSec) Then
            ' A constant moment has no single peak, so midspan is taken as the critical section.
            MomMax = Moments(0)
            iMax = IndiceSectionMiPortee(MyBeam.xSec, MyBeam.PorteeH, MyBeam.nSec)
        Else
            iMax = IndiceSectionMomentMax(MyBeam, Moments, False)
            MomMax = Moments(iMax)
        End If

        ' If the peak moment is below 0.01, DegreConnexion and iSecMax are left as the caller
        ' passed them.
        If MomMax < 0.01 Then
            'pas d'interet si la valeur max du moment est nulle
            Exit Sub
        End If

        'Cas d'un moment variable
        'ons vérifier maintenannt si au droit où le moment maximum
        'il existe une soudure suffisante pour assurer la connexion mixte
        xPos = MyBeam.xSec(iMax)

        'Resistance Béton
        LParticipante = LargeurParticipanteMixte(xPos, MyBeam.PorteeH, MyBeam)
        jMC = ResistanceConnexionMixte(xPos, MyBeam.PorteeH, MyBeam.Dalle, CoefGammaVRd1, CoefGammaVRd2, False, True)
        jAS = ResistanceConnexionMixte(xPos, MyBeam.PorteeH, MyBeam.Dalle, CoefGammaVRd1, CoefGammaVRd2, False, False)
        ResistanceConnexion = Math.Min(jMC, jAS)

        RcDalle = CalculResistanceBeton(xPos, LParticipante, MyBeam.Dalle, CoefGammaC)

        'Resistance Acier 
        If lBrut Then
            RcSteel = CalculResistanceBrute(MyBeam, CoefGammaM)
        Else
            RcSteel = CalculResistanceAcierOuverture(MyBeam, CoefGammaM, 0.0, 0.0)
        End If

        'Check
        DegreConnexion = ResistanceConnexion / (Math.Min(RcSteel, RcDalle))
        ' Example: connection 2.0e6 against steel 3.0e6 and slab 3.4e6 gives a degree of 0.667.
        iSecMax = iMax

    End Sub

    ''' <summary>
    ''' Index of the largest moment above the incoming MomMax. Without lExt the first and last
    ''' sections are skipped, usually supports. If no moment in range exceeds the starting value,
    ''' iMax keeps its initial 0.
    ''' </summary>
    Private Function IndiceSectionMomentMax(ByVal MyBeam As Cls_Beam, ByVal Moments() As Double, ByVal lExt As Boolean, ByRef MomMax As Double) As Integer
        Dim i As Integer
        Dim iMax As Integer
        Dim iIni, iFin As Integer

        'Cherche la section de moment max
        If lExt Then
            iIni = 0
            iFin = MyBeam.nSec - 1
        Else
            iIni = 1
            iFin = MyBeam.nSec - 2
        End If
        ' A strict > keeps the first section when several share the peak value.
        For i = iIni To iFin
            If Moments(i) > MomMax Then
                MomMax = Moments(i)
                iMax = i
            End If
        Next
        Return iMax

    End Function
    ''' <summary>
    ''' Convenience overload. MomMax starts at 0, so only positive (sagging) moments can be
    ''' selected.
    ''' </summary>
    Public Function IndiceSectionMomentMax(ByVal MyBeam As Cls_Beam, ByVal Moments() As Double, ByVal lExt As Boolean) As Integer
        Dim MomMax As Double
        'Cette function a été creée pour éviter la modif du code existant et faire des tests
        Return IndiceSectionMomentMax(MyBeam, Moments, lExt, MomMax)

    End Function

    ''' <summary>
    ''' True when every moment lies within 0.01 of Moments(0). With nSec of 1 or 0 the loop never
    ''' runs and the result is True, but Moments(0) must exist.
    ''' </summary>
    Public Function EstMomentConstant(ByVal Moments() As Double, ByVal nSec As Integer) As Boolean

        Dim i As Integer
        Dim Ok As Boolean
        Dim Mom As Double

        'On vérifie si on est au pied d'un poteau central -> const=True
        Ok = True
        Mom = Moments(0)
        i = 0
        ' The loop stops at the first section that differs, so later sections are not read.
        While Ok And i < nSec - 1
            i += 1
            If Math.Abs(Moments(i) - Mom) > 0.01 Then
                Ok = False
            End If
        End While

        Return Ok
    End Function

    ''' <summary>
    ''' Index of the section abscissa closest to Portee/2. xSec must be ascending and hold at least
    ''' two entries, because the scan starts at index 1.
    ''' </summary>
    Public Function IndiceSectionMiPortee(ByVal xSec() As Double, ByVal Portee As Double, ByVal nSec As Integer) As Integer
        Dim i As Integer
        Dim d1 As Double
        Dim d2 As Double
        Dim Ok As Boolean
        Dim xPos As Double

        'On cherche les sections les plus proches à droite et a gauche de 1/2 portee
        Ok = True
        xPos = Portee / 2
        'On démarre à l'extremite
        i = 0
        ' Stops at the first abscissa not below midspan, or at the last section.
        While Ok
            i += 1
            Ok = (xSec(i) < xPos) And (i < nSec - 1)
        End While
        ' The candidate and its left neighbour are compared, then the right neighbour if one
        ' exists. Example: xSec 0, 2.5, 5, 7.5, 10 with Portee 10 stops at i 2 with distance 0 and
        ' returns 2.
        d1 = Math.Abs(xSec(i) - xPos)
        d2 = Math.Abs(xSec(i - 1) - xPos)

        If d2 < d1 Then
            i -= 1
            d1 = d2
        End If
        If i <> nSec - 1 Then
            d2 = Math.Abs(xSec(i + 1) - xPos)
            If d2 < d1 Then
                i += 1
                d1 = d2
            End If
        End If

        Return i
    End Function

    ''' <summary>
    ''' Over the six ULS combinations switched on in lCombELURules, returns the degree of connection
    ''' from VerificationsMixtes(0) with the smallest ratio to DegreMin, together with its index.
    ''' lDegreOK becomes False if any active combination is below DegreMin. With no active
    ''' combination Degre returns 0 and iCmb keeps its incoming value.
    ''' </summary>
    Public Sub GetCheckDegreConnexion(ByVal MyBeam As Cls_Beam, ByVal DegreMin As Double _
                                     , ByRef Degre As Double, ByRef iCmb As Integer, ByRef lDegreOK As Boolean)
        Dim iCombini As Integer
        Dim DegreIni As Double
        Dim MinRatioDegre As Double
        Dim RatioDegre As Double
        ' 0 is used as a 'no combination yet' marker, so the first active combination always
        ' becomes the reference.
        MinRatioDegre = 0
        lDegreOK = True
        For iCombini = 0 To 5
            If MyBeam.lCombELURules(iCombini) Then
                'Modif 24_7_2014
                Degre = MyBeam.VerificationsMixtes(0).DegreConnexion(iCombini)
                RatioDegre = Degre / DegreMin
                If MinRatioDegre = 0 Then
                    MinRatioDegre = RatioDegre
                    iCmb = iCombini
                    DegreIni = Degre
                ElseIf RatioDegre < MinRatioDegre Then
                    MinRatioDegre = RatioDegre
                    iCmb = iCombini
                    DegreIni = Degre
                End If
                ' This test is independent of the minimum tracking, so one failing combination is
                ' enough to clear lDegreOK.
                If Degre < DegreMin Then
                    lDegreOK = False
                End If
            End If
        Next
        ' Degre was overwritten inside the loop by each combination. It is reset here to the value
        ' of the governing combination.
        Degre = DegreIni
    End Sub
    ''' <summary>
    ''' Weld throat for a web post under shear and moment. aMV combines the bending stress 6M/w²
    ''' with the shear V/w as sqrt(σ² + 3τ²), shares it over two welds and applies BetaW against
    ''' Fu/GammaM2 (×1e6). aMT sizes against the moment alone with 0.3·w²·Fu/GammaM2. The larger
    ''' throat is returned.
    ''' </summary>
    Public Sub GetGorgeSoudureUnMontantMV(ByVal wMontant As Double, ByVal Fu As Double _
                                                 , ByVal BetaW As Double, ByVal Vhm As Double _
                                                 , ByVal Mhm As Double, ByVal GammaM2 As Double, ByRef GorgeA As Double)
        'Au droit du montant
        Dim aMV As Double
        Dim aMT As Double

        aMV = BetaW / (2 * Fu * 1000000.0 / GammaM2) * Math.Sqrt((6 * Mhm) ^ 2 / wMontant ^ 4 + 3 * (Vhm / wMontant) ^ 2)
        aMT = Math.Abs(Mhm) / (0.3 * wMontant ^ 2 * Fu * 1000000.0 / GammaM2)
        GorgeA = Math.Max(aMV, aMT)
    End Sub

    ''' <summary>
    ''' Throat from shear alone over two welds: |V|·BetaW·√3·GammaM2/(2·w·Fu·1e6). Example: V
    ''' 200000, BetaW 0.9, w 0.2, Fu 430, GammaM2 1.25 gives 389,711/1.72e8 = 0.00227.
    ''' </summary>
    Public Sub GetGorgeSoudureUnMontant(ByVal wMontant As Double, ByVal Fu As Double _
                                                    , ByVal BetaW As Double, ByVal Vhm As Double _
                                                    , ByVal GammaM2 As Double, ByRef GorgeA As Double)
        'Au droit du montant
        Dim Racine3 As Double = Math.Sqrt(3)
        GorgeA = Math.Abs(Vhm) * BetaW * Racine3 / (2 * wMontant * Fu * 1000000.0) * GammaM2
    End Sub
    ''' <summary>
    ''' For ACB-cut beams, walks each pair of neighbouring openings whose shared post passes
    ''' EstVraiMontant. The chord axial force at each opening is the moment at its section divided
    ''' by the lever arm dGSup + dGInf. Their difference is the horizontal shear the post must
    ''' transfer. The largest throat over all posts is kept in Verifications(iVerif), with the
    ''' combination and the post index i+1.
    ''' </summary>
    Private Sub ParametreELUGorgeMontantHConstant(ByRef MyBeam As Cls_Beam, ByVal iComb As Integer, ByVal iVerif As Integer, ByVal Moments() As Double, ByVal VmInf(,) As Double _
                                                  , ByVal wMontant As Double, ByVal dGSup() As Double, ByVal dGInf() As Double, ByVal BetaW As Double, ByVal Fu As Double)
        'Appelée par : frmFissuration2ButtonVerifELU_Click (SectionIMixte_Mobile.vb)
        '              frmVerifInterfc_NDC1bouton_Click (SectionINMDC_ACIER_Mobile.vb)
        'Parametres Noeud critique et GorgeA qui sera ajouté aux verifications
        Dim GorgeA As Double
        Dim i As Integer
        Dim Mhm As Double
        Dim Vhm As Double
        Dim Mi As Double
        Dim Mj As Double
        Dim Nmi As Double
        Dim Nmj As Double
        Dim VNm As Double
        Dim e As Double = MyBeam.Espacement

        'Resistance des gorges Montant
        If MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB Then
            'Verif: SQ16 01/10/2014
            For i = 0 To MyBeam.Ouvertures.Count - 2
                'Test
                If MyBeam.EstVraiMontant(i + 1) Then
                    'FIN TEST

                    Mj = Moments(MyBeam.SecOuv(i))
                    ' Mj and Nmj belong to opening i, and Mi and Nmi to opening i+1.
                    Mi = Moments(MyBeam.SecOuv(i + 1))
                    Nmj = Mj / (dGSup(i) + dGInf(i))
                    Nmi = Mi / (dGSup(i + 1) + dGInf(i + 1))
                    ' VNm is the shear passed to the throat calculation. Vhm is computed but not
                    ' passed.
                    VNm = Nmi - Nmj
                    Vhm = Nmj
                    ' The post moment combines each chord force times its lower lever arm with the
                    ' lower-chord shears on the two facing sides, over half the spacing e. It
                    ' reads VmInf(i, 1) for opening i and VmInf(i+1, 0) for opening i+1.
                    Mhm = Nmj * dGInf(i) - Nmi * dGInf(i + 1) - (e / 2) * (VmInf(i, 1) + VmInf(i + 1, 0))

                    GetGorgeSoudureUnMontantMV(wMontant, Fu, BetaW, VNm, Mhm, MyBeam.Gamma.GammaM2, GorgeA)
                    ' Only a larger throat replaces the stored one, so repeated calls across
                    ' combinations keep the envelope. The stored value must be reset before the
                    ' first combination.
                    If MyBeam.Verifications(iVerif).ELUGorgeSoudure < GorgeA Then
                        MyBeam.Verifications(iVerif).ELUGorgeSoudure = GorgeA
                        MyBeam.Verifications(iVerif).IndiceELUGorge.iCombinaison = iComb
                        MyBeam.Verifications(iVerif).IndiceELUGorge.iReference = i + 1
                    End If
                End If
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Composite counterpart of the routine above. The lower-chord axial forces are taken directly
    ''' from NmInf instead of being derived from moments. The result always goes into
    ''' Verifications(0).
    ''' </summary>
    Private Sub ParametreELUGorgeMontantMixte(ByRef MyBeam As Cls_Beam, ByVal iComb As Integer, ByVal NmInf(,) As Double, ByVal VmInf(,) As Double _
                                              , ByVal wMontant As Double, ByVal dGInf() As Double, ByVal dGSup() As Double, ByVal BetaW As Double, ByVal Fu As Double)
        'Cette subroutine prend en compte le calcul des gorges d'une poutre pour des différents conditions geométriques et des vérifications
        'Les calculs ABP ont été considérée comme des sections mixtes: LWO-ABP-OPEN WEB SECTION PARTICULIERE

        '+Determination de lOuvrtureProche
        'Determination of Maximum Effort
        '+Calcul des gorge GorgeA et verif EC3
        Dim GorgeA As Double
        Dim i As Integer
        Dim Mhm As Double
        Dim dGSup_iprom As Double
        Dim dGInf_iprom As Double
        Dim MngInf As Double
        Dim MndInf As Double
        Dim VNm As Double
        Dim e As Double = MyBeam.Espacement

        'Resistance des gorges Montant
        If MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB Then
            'Verif: SQ16 01/10/2014
            For i = 0 To MyBeam.Ouvertures.Count - 2
                'Test
                If MyBeam.EstVraiMontant(i + 1) Then
                    'FIN TEST
                    MndInf = NmInf(i, 1)
                    ' NmInf(i, 1) is read for opening i and NmInf(i+1, 0) for opening i+1. Their
                    ' difference is the horizontal shear in the post between them.
                    MngInf = NmInf(i + 1, 0)
                    VNm = MngInf - MndInf
                    Mhm = MndInf * dGInf(i) - MngInf * dGInf(i + 1) - (e / 2) * (VmInf(i, 1) + VmInf(i + 1, 0))

                    dGInf_iprom = (dGInf(i) + dGInf(i + 1)) / 2
                    dGSup_iprom = (dGSup(i) + dGSup(i + 1)) / 2
                    ' The moment passed to the throat calculation is this shear times the
                    ' difference of the averaged lower and upper lever arms of the two openings.
                    Mhm = VNm * (dGInf_iprom - dGSup_iprom)

                    GetGorgeSoudureUnMontantMV(wMontant, Fu, BetaW, VNm, Mhm, MyBeam.Gamma.GammaM2, GorgeA)
                    ' The envelope rule is the same as above: a throat is stored only if it
                    ' exceeds the current one, together with its combination and post index.
                    If MyBeam.Verifications(0).ELUGorgeSoudure < GorgeA Then
                        MyBeam.Verifications(0).ELUGorgeSoudure = GorgeA
                        MyBeam.Verifications(0).IndiceELUGorge.iCombinaison = iComb
                        MyBeam.Verifications(0).IndiceELUGorge.iReference = i + 1
                    End If
                End If
            Next i
        End If
    End Sub
End Module
