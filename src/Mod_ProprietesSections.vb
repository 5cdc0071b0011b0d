Option Explicit On
''' <summary>
''' Every routine here measures heights z upward from the underside of the lower flange or lowest
''' plate. Each one splits a section into indexed strips whose areas, centroids and forces are
''' summed in loops. Strength inputs are multiplied by 1000000 before forces are formed, except in
''' MomentPlastiqueSemelles.
''' </summary>
Module Mod_ProprietesSections
    ''' <summary>
    ''' Sign applied to NEd wherever it enters a plastic force balance. Each test compares the
    ''' compressed side with the tensile side plus kSigN*NEd, so with the value -1 a positive NEd
    ''' lowers the force the compressed side must reach.
    ''' </summary>
    Private kSigN As Double = -1
#Region "Propriétés mécaniques des sections"
    ''' <summary>
    ''' Returns kSigN unchanged, so callers can form NEd with the same sign that the plastic
    ''' balances below apply to it.
    ''' </summary>
    Public Function ConventionTraction() As Double
    'Retour la convention de signes pour les efforts de traction.
        Return kSigN
    End Function

    ''' <summary>
    ''' Overload for a rolled, doubly symmetric section. The same Cls_Section dimensions and the
    ''' same FyF and FyW are sent for both the upper and lower tees, and hOuv is passed as the
    ''' opening diameter. MySection must not be Nothing, since its members are read directly. All
    ''' outputs come from the full overload.
    ''' </summary>
    Public Sub MomentPlastiqueSectionOuv(ByVal MEd As Double, ByVal NEd As Double, ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal hOuv As Double, _
                                    ByVal MySection As Cls_Section, ByVal FyF As Double, ByVal FyW As Double, ByVal EDalle As Double, _
                                    ByVal LDalle As Double, ByVal zDalle As Double, ByVal FcK As Double, ByVal GammaM0 As Double, ByVal GammaC As Double, _
                                    ByRef zANP As Double, ByRef MPlRd As Double, ByRef NRdSup As Double, ByRef NRdInf As Double, ByRef NRdDalle As Double)
        'Calcul du moment plastique de la section mixte.

        MomentPlastiqueSectionOuv(MEd, NEd, hMembSup, hMembInf, hOuv, MySection.Bf, MySection.Bf, MySection.Tf, MySection.Tf, MySection.Tw, MySection.Tw, MySection.Rc, MySection.Rc, _
                                  FyF, FyF, FyW, FyW, EDalle, LDalle, zDalle, FcK, GammaM0, GammaC, zANP, MPlRd, NRdSup, NRdInf, NRdDalle)
    End Sub

    ''' <summary>
    ''' Cuts the section at the opening into seven strips and gives each a full plastic force NRd.
    ''' It then walks down from the slab to the first strip where the compressed side can balance
    ''' everything below it plus kSigN*NEd; inside that strip x is the compressed share. MPlRd sums
    ''' strip forces times their distance to the area centroid zG, positive for compression above
    ''' and negative for tension below. NRdSup, NRdInf and NRdDalle return the net forces in the two
    ''' tees and the slab.
    ''' </summary>
    Public Sub MomentPlastiqueSectionOuv(ByVal MEd As Double, ByVal NEd As Double, ByVal hMembSup As Double, ByVal hMembInf As Double, _
                                         ByVal Diametre As Double, ByVal BfSup As Double, ByVal BfInf As Double, ByVal TfSup As Double, ByVal TfInf As Double, _
                                         ByVal TwSup As Double, ByVal TwInf As Double, ByVal RcSup As Double, ByVal RcInf As Double, ByVal FySup As Double, ByVal FyInf As Double, _
                                         ByVal FyWSup As Double, ByVal FyWInf As Double, ByVal EDalle As Double, ByVal LDalle As Double, ByVal zDalle As Double, ByVal FcK As Double, _
                                         ByVal GammaM0 As Double, ByVal GammaC As Double, _
                                         ByRef zANP As Double, ByRef MPlRd As Double, ByRef NRdSup As Double, ByRef NRdInf As Double, ByRef NRdDalle As Double)
        'Calcul du moment plastique de la section mixte au droit d'une ouverture.
        '0= Semelle Inf, 1=Conges Inf, 2= Ame Inf, 3=Ame Sup, 4=Conges sup, 5=Semelle sup, 6=Dalle

        Const kConges As Double = 0.22336793894575213

        Dim A(6) As Double
        Dim FyEff(6) As Double
        Dim m_Sup As Double
        Dim NRdTot As Double
        Dim zG As Double
        Dim Proportion As Double
        Dim NRd(6) As Double
        Dim iElement As Integer
        ' Strength multiplier applied to every FyEff below. It has the same value and role as
        ' kUnitefy in MomentPlastiqueSectionBrute, so both routines give results on the same
        ' scale.
        Dim kSig As Double
        Dim coeffEN As Double
        Dim Diam As Double
        Dim x As Double
        Dim y, y2 As Double
        Dim zi(6) As Double

        Diam = Diametre
        kSig = 1000000.0

        ' The value is +1 for an MEd of zero or more and -1 otherwise. It signs NRdSup and NRdInf
        ' in every branch except the one where the axis lies in the slab, and it never touches
        ' NRdDalle.
        If MEd >= 0 Then coeffEN = 1 Else coeffEN = -1


        'Semelle Inf
        A(0) = BfInf * TfInf
        ' The centroids zi are heights above the underside of the lower flange. The opening is
        ' centred at height hMembInf, which is why each web strip loses Diam/2.
        zi(0) = TfInf / 2
        FyEff(0) = FyInf / GammaM0 * kSig
        NRd(0) = A(0) * FyEff(0)

        'ConExtInf
        A(1) = 0.8584073464102069 * RcInf * RcInf / 2 + RcInf * TwInf
        ' A(1) is zero when RcInf is zero, and the centroid formula would then divide by zero. The
        ' strip is instead placed at the flange face, where its zero force adds nothing.
        If RcInf > 0 Then
            zi(1) = TfInf + (kConges * RcInf * (0.8584073464102069 * RcInf * RcInf / 2) + RcInf / 2 * RcInf * TwInf) / A(1)
        Else
            zi(1) = TfInf
        End If
        FyEff(1) = FyWInf / GammaM0 * kSig
        NRd(1) = A(1) * FyEff(1)

        'AmeInf (ouv)
        A(2) = (hMembInf - TfInf - RcInf - Diam / 2) * TwInf
        ' The lower web runs from the top of the lower fillets up to the opening edge at hMembInf
        ' - Diam/2. Example: hMembInf 0.30, TfInf 0.015, RcInf 0.02 and Diam 0.30 give a web of
        ' 0.115, centred at 0.035 + 0.0575 = 0.0925.
        zi(2) = TfInf + RcInf + (hMembInf - TfInf - RcInf - Diam / 2) / 2
        FyEff(2) = FyWInf / GammaM0 * kSig
        NRd(2) = A(2) * FyEff(2)

        'AmeSup (ouv)
        A(3) = (hMembSup - TfSup - RcSup - Diam / 2) * TwSup
        ' The upper web starts at the opening's top edge hMembInf + Diam/2 and stops at the upper
        ' fillets, mirroring the lower web.
        zi(3) = hMembInf + Diam / 2 + (hMembSup - TfSup - RcSup - Diam / 2) / 2
        FyEff(3) = FyWSup / GammaM0 * kSig
        NRd(3) = A(3) * FyEff(3)

        'ConExtSup
        A(4) = 0.8584073464102069 * RcSup * RcSup / 2 + RcSup * TwSup
        If RcSup > 0 Then
            ' Mirrors the lower fillet centroid: the same offset is taken downward from the
            ' underside of the upper flange.
            zi(4) = hMembInf + hMembSup - TfSup - (kConges * RcSup * (0.8584073464102069 * RcSup * RcSup / 2) + RcSup / 2 * RcSup * TwSup) / A(4)
        Else
            zi(4) = hMembInf + hMembSup - TfSup
        End If
        FyEff(4) = FyWSup / GammaM0 * kSig
        NRd(4) = A(4) * FyEff(4)

        'Semelle Sup
        A(5) = BfSup * TfSup
        zi(5) = hMembSup + hMembInf - TfSup / 2
        FyEff(5) = FySup / GammaM0 * kSig
        NRd(5) = A(5) * FyEff(5)

        'Dalles
        If (MEd > 0 And EDalle * LDalle > 0) Then
            ' The slab strip exists only for a positive MEd and a positive EDalle*LDalle. For
            ' other moments or a missing slab all its values are zeroed, so it carries no force
            ' and does not shift zG.
            A(6) = EDalle * LDalle
            zi(6) = hMembInf + hMembSup + zDalle + EDalle / 2
            ' The concrete design stress is 0.85*FcK/GammaC, scaled like the steel. The F suffix
            ' makes 0.85 a Single literal that is widened to Double here, so it is not
            ' bit-identical to a plain 0.85.
            FyEff(6) = 0.85F * FcK / GammaC * kSig
            NRd(6) = A(6) * FyEff(6)
        Else
            A(6) = 0
            NRd(6) = 0
            ' FyEff(6) is set to 1, not 0. It is read only as a divisor, by LDalle*FyEff(6), in
            ' the slab branch.
            FyEff(6) = 1
            zi(6) = 0
        End If

        'Calcul de zG
        zG = 0 : NRdTot = 0
        ' This loop accumulates areas, not forces: NRdTot here is the total area, so zG is the
        ' gross area centroid, with the slab area counted unweighted. All moments below are taken
        ' about zG. With NEd at zero the forces balance, so this reference point does not change
        ' MPlRd.
        For iElement = 0 To 6
            NRdTot += A(iElement)
            zG = zG + A(iElement) * zi(iElement)
        Next
        zG = zG / NRdTot


        'Recherche de l'axe neutre plastique
        NRdDalle = NRd(6)
        ' m_Sup is the tensile capacity below the trial axis. Here every steel strip is taken in
        ' tension, which tests whether the axis lies in the slab.
        m_Sup = NRd(0) + NRd(1) + NRd(2) + NRd(3) + NRd(4) + NRd(5)

        'Dallette seulement comprimée => zANP
        If NRdDalle > m_Sup + kSigN * NEd Then
            ' Proportion is the depth of compressed concrete needed to balance all steel in
            ' tension. Example: m_Sup 4.0e6, NEd 0, LDalle 2 and FyEff(6) 17e6 give 4.0e6/34e6 =
            ' 0.118, so zANP sits 0.118 below the slab top.
            Proportion = (kSigN * NEd + m_Sup) / (LDalle * FyEff(6))
            zANP = hMembInf + hMembSup + zDalle + EDalle - Proportion
            ' The concrete block's force acts at its mid-depth, zANP + Proportion/2. Each steel
            ' strip then subtracts its full tension times its lever about zG.
            MPlRd = Proportion * LDalle * FyEff(6) * (zANP + Proportion / 2 - zG) 'Dallette comprimée
            For iElement = 0 To 5
                MPlRd = MPlRd - NRd(iElement) * (zi(iElement) - zG)
            Next
            ' In this branch both tees are wholly in tension and are returned as negative forces.
            ' NRdDalle is reset from the full slab capacity to the force of the compressed block
            ' only.
            NRdSup = -1 * (NRd(3) + NRd(4) + NRd(5))
            NRdInf = -1 * (NRd(0) + NRd(1) + NRd(2))
            NRdDalle = 1 * Proportion * LDalle * FyEff(6)
        Else
            NRdDalle = NRd(6)
            ' Next trial places the axis in the upper flange, so that flange leaves the tension
            ' sum.
            m_Sup = NRd(0) + NRd(1) + NRd(2) + NRd(3) + NRd(4)
            If NRdDalle + NRd(5) > m_Sup + kSigN * NEd Then
                ' The slab plus the compressed share x of the upper flange must equal the rest of
                ' that flange plus m_Sup plus kSigN*NEd, which gives this x. Example: NRd5 2,
                ' m_Sup 3, NRd6 4 and NEd 0 give x = 0.25, so the axis is a quarter of TfSup below
                ' the top.
                x = (NRd(5) + m_Sup + kSigN * NEd - NRd(6)) / (2 * NRd(5))
                zANP = hMembSup + hMembInf - x * TfSup   'x vaut 0 en semelle sup
                MPlRd = NRd(6) * (zi(6) - zG)    'dallette comprimée
                ' The compressed slice of thickness x*TfSup acts at its mid-height above zANP. The
                ' tensile slice of thickness (1-x)*TfSup acts at its mid-height below zANP.
                MPlRd = MPlRd + x * NRd(5) * (zANP + x * TfSup / 2 - zG)
                MPlRd = MPlRd - (1 - x) * NRd(5) * (zANP - (1 - x) * TfSup / 2 - zG)
                For iElement = 0 To 4
                    MPlRd = MPlRd - NRd(iElement) * (zi(iElement) - zG)
                Next
                ' The upper tee's net force combines its tensile web and fillets with the flange.
                ' The flange's tension (1-x) less its compression x gives NRd(5)*(1-2x).
                NRdSup = -coeffEN * 1 * (NRd(3) + NRd(4) + NRd(5) * (1 - 2 * x))
                NRdInf = -coeffEN * 1 * (NRd(0) + NRd(1) + NRd(2))
                NRdDalle = 1 * NRd(6)

            Else
                NRdDalle = NRd(6)
                m_Sup = NRd(0) + NRd(1) + NRd(2) + NRd(3)

                NRdTot = NRdDalle + NRd(5) + NRd(4)
                If (NRdTot > m_Sup + kSigN * NEd) Then
                    ' The same balance is applied to the upper fillets. x works out to (NRd4 +
                    ' m_Sup + kSigN*NEd - NRd6 - NRd5)/(2*NRd4), the compressed share of the
                    ' fillet area, which lies against the upper flange.
                    x = 1 - (NRdTot - m_Sup - kSigN * NEd) / (2 * NRd(4))
                    'calcul de la position de ZANP
                    ANPDansConges(TwSup, RcSup, x, y, y2)
                    ' ANPDansConges turns that area share into y2, the depth below the flange
                    ' underside that encloses it, so the axis sits y2 under the flange.
                    zANP = hMembSup + hMembInf - TfSup - y2

                    MPlRd = NRd(6) * (zi(6) - zG)   'dallette comprimée
                    MPlRd = MPlRd + NRd(5) * (zi(5) - zG)   'semelle sup comprimée
                    ' Each part of the fillet strip is taken at the mid-height of its own portion:
                    ' y2 above the axis and RcSup - y2 below it.
                    MPlRd = MPlRd + x * NRd(4) * (zANP + y2 / 2 - zG)
                    MPlRd = MPlRd - (1 - x) * NRd(4) * (zANP - (RcSup - y2) / 2 - zG)
                    For iElement = 0 To 3
                        MPlRd = MPlRd - NRd(iElement) * (zi(iElement) - zG)
                    Next
                    NRdSup = -coeffEN * 1 * (NRd(3) + NRd(4) * (1 - 2 * x) - NRd(5))
                    NRdInf = -coeffEN * 1 * (NRd(0) + NRd(1) + NRd(2))
                    NRdDalle = 1 * NRd(6)

                Else

                    NRdDalle = NRd(6)
                    m_Sup = NRd(0) + NRd(1) + NRd(2)

                    NRdTot = NRdDalle + NRd(5) + NRd(4) + NRd(3)
                    If (NRdTot > m_Sup + kSigN * NEd) Then
                        ' Axis in the upper web: x is the compressed share of NRd(3). zANP is
                        ' placed (1-x) of the web height above the opening's top edge, which
                        ' leaves x of the height compressed above it.
                        x = 1 - (NRdTot - m_Sup - kSigN * NEd) / (2 * NRd(3))
                        'calcul de la position de ZANP
                        zANP = (hMembSup - TfSup - RcSup - Diam / 2) * (1 - x) + hMembInf + Diam / 2

                        MPlRd = NRd(6) * (zi(6) - zG)   'dallette comprimée
                        MPlRd = MPlRd + NRd(5) * (zi(5) - zG)   'semelle sup comprimée
                        MPlRd = MPlRd + NRd(4) * (zi(4) - zG)   'congés sup compimées
                        ' The web strip splits at zANP into a compressed part of height x*h above
                        ' and a tensile part of (1-x)*h below, each acting at its mid-height; h is
                        ' the upper web height used in A(3).
                        MPlRd = MPlRd + x * NRd(3) * (zANP + (hMembSup - TfSup - RcSup - Diam / 2) * x / 2 - zG)
                        MPlRd = MPlRd - (1 - x) * NRd(3) * (zANP - (hMembSup - TfSup - RcSup - Diam / 2) * (1 - x) / 2 - zG)
                        For iElement = 0 To 2
                            MPlRd = MPlRd - NRd(iElement) * (zi(iElement) - zG)
                        Next
                        ' In the upper tee's net force the web nets to NRd(3)*(1-2x) in tension.
                        ' The fillets and flange are fully compressed and enter negatively.
                        NRdSup = -coeffEN * 1 * (NRd(3) * (1 - 2 * x) - NRd(4) - NRd(5))
                        NRdInf = -coeffEN * 1 * (NRd(0) + NRd(1) + NRd(2))
                        NRdDalle = 1 * NRd(6)

                    Else

                        NRdDalle = NRd(6)
                        m_Sup = NRd(0) + NRd(1)

                        NRdTot = NRdDalle + NRd(5) + NRd(4) + NRd(3) + NRd(2)
                        If (NRdTot > m_Sup + kSigN * NEd) Then
                            ' Axis in the lower web: x is again the compressed share, here of
                            ' NRd(2), measured down from the opening's lower edge hMembInf -
                            ' Diam/2.
                            x = 1 - (NRdTot - m_Sup - kSigN * NEd) / (2 * NRd(2))
                            'calcul de la position de ZANP
                            zANP = hMembInf - Diam / 2 - (hMembInf - TfInf - RcInf - Diam / 2) * x
                            MPlRd = 0
                            ' Strips 3 to 6 lie wholly above the axis and each adds its force
                            ' times its lever about zG.
                            For iElement = 6 To 3 Step -1
                                MPlRd = MPlRd + NRd(iElement) * (zi(iElement) - zG)
                            Next

                            MPlRd = MPlRd + x * NRd(2) * (zANP + (hMembInf - TfInf - RcInf - Diam / 2) * x / 2 - zG)
                            MPlRd = MPlRd - (1 - x) * NRd(2) * (zANP - (hMembInf - TfInf - RcInf - Diam / 2) * (1 - x) / 2 - zG)
                            MPlRd = MPlRd - NRd(1) * (zi(1) - zG)
                            MPlRd = MPlRd - NRd(0) * (zi(0) - zG)
                            'update des autres NRd
                            NRdSup = (coeffEN * 1 * (NRd(3) + NRd(4) + NRd(5)))
                            ' The upper tee is now entirely compressed, so NRdSup changes sign
                            ' relative to the earlier branches. The lower tee nets its web as
                            ' NRd(2)*(1-2x).
                            NRdInf = -coeffEN * 1 * (NRd(0) + NRd(1) + NRd(2) * (1 - 2 * x))
                            NRdDalle = 1 * NRd(6)
                        Else

                            'update des autres NRd
                            NRdDalle = NRd(6)
                            m_Sup = NRd(0)

                            NRdTot = NRdDalle + NRd(5) + NRd(4) + NRd(3) + NRd(2) + NRd(1)
                            If (NRdTot > m_Sup + kSigN * NEd) Then
                                ' Axis in the lower fillets: x is the compressed share of NRd(1),
                                ' so 1-x is the tensile share lying against the lower flange. That
                                ' share is what ANPDansConges receives, and y2 is measured up from
                                ' the flange face.
                                x = 1 - (NRdTot - m_Sup - kSigN * NEd) / (2 * NRd(1))
                                'calcul de la position de ZANP
                                ANPDansConges(TwInf, RcInf, 1 - x, y, y2)
                                zANP = TfInf + y2
                                MPlRd = 0
                                For iElement = 6 To 2 Step -1
                                    MPlRd = MPlRd + NRd(iElement) * (zi(iElement) - zG)
                                Next

                                ' The compressed part of the fillet acts at the mid-height of the
                                ' RcInf - y2 above the axis. The tensile part acts at the
                                ' mid-height of the y2 below it.
                                MPlRd = MPlRd + x * NRd(1) * (zANP + (RcInf - y2) / 2 - zG)
                                MPlRd = MPlRd - (1 - x) * NRd(1) * (zANP - y2 / 2 - zG)
                                MPlRd = MPlRd - NRd(0) * (zi(0) - zG)
                                'update des autres NRd
                                NRdSup = (coeffEN * 1 * (NRd(3) + NRd(4) + NRd(5)))
                                NRdInf = -coeffEN * 1 * (NRd(0) + NRd(1) * (1 - 2 * x) - NRd(2))
                                NRdDalle = 1 * NRd(6)
                            Else
                                'calcul de la position de ZANP
                                x = (kSigN * NEd + NRd(0) - NRdTot) / (2 * NRd(0))
                                ' Last case, the axis in the lower flange: x is the compressed
                                ' share of its thickness, so zANP leaves (1-x)*TfInf in tension
                                ' below. NRdTot still holds the sum of strips 1 to 6 from the
                                ' previous test.
                                zANP = (1 - x) * TfInf

                                MPlRd = 0
                                For iElement = 6 To 1 Step -1
                                    MPlRd = MPlRd + NRd(iElement) * (zi(iElement) - zG)
                                Next

                                MPlRd = MPlRd + x * NRd(0) * (zANP + x * TfInf / 2 - zG)
                                ' The tensile slice spans from 0 to zANP, so its centroid is at
                                ' zANP/2.
                                MPlRd = MPlRd - (1 - x) * NRd(0) * (zANP / 2 - zG)
                                'update des autres NRd
                                NRdSup = coeffEN * 1 * (NRd(3) + NRd(4) + NRd(5))
                                NRdInf = -coeffEN * 1 * (NRd(0) * (1 - 2 * x) - NRd(1) - NRd(2))
                                NRdDalle = 1 * NRd(6)

                            End If
                        End If

                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Plastic moment of the uncut section. It uses the same strip layout and top-down axis search
    ''' as MomentPlastiqueSectionOuv, but with continuous webs meeting at hMembInf. Each case ends
    ''' with Exit Sub, and only zANP and MPlRd are returned. AlphaPlastiqueAmeSectionBrute relies on
    ''' this zANP to size the compressed web.
    ''' </summary>
    Public Sub MomentPlastiqueSectionBrute(ByVal MEd As Double, ByVal NEd As Double, ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal BfSup As Double, _
                                    ByVal BfInf As Double, ByVal TfSup As Double, ByVal TfInf As Double, _
                                   ByVal TwSup As Double, ByVal TwInf As Double, ByVal RcSup As Double, ByVal RcInf As Double, ByVal FySup As Double, ByVal FyInf As Double, _
                                    ByVal FyWSup As Double, ByVal FyWInf As Double, ByVal EDalle As Double, ByVal LDalle As Double, ByVal zDalle As Double, _
                                    ByVal FcK As Double, ByVal GammaM0 As Double, ByVal GammaC As Double, _
                                    ByRef zANP As Double, ByRef MPlRd As Double)
        'Calcul du moment plastique d'une section mixte avec dalle.

        Const kConges As Double = 0.22336793894575213

        Const kUnitefy As Double = 1000000.0 'MPa => kN/m²
        Dim A(6) As Double
        Dim FyEff(6) As Double
        Dim m_Sup As Double
        Dim NRdTot As Double
        Dim zG As Double
        Dim Proportion As Double
        Dim NRd(6) As Double
        Dim iElement As Integer
        Dim x As Double
        Dim y, y2 As Double
        Dim zi(6) As Double


        'Semelle Inf
        A(0) = BfInf * TfInf
        zi(0) = TfInf / 2
        FyEff(0) = FyInf / GammaM0 * kUnitefy
        NRd(0) = A(0) * FyEff(0)

        'ConExtInf
        A(1) = 0.8584073464102069 * RcInf * RcInf / 2 + RcInf * TwInf
        ' Testing the area covers every case where the fillet strip vanishes, which avoids the
        ' division by zero in the centroid formula.
        If A(1) = 0 Then
            zi(1) = TfInf
        Else
            zi(1) = TfInf + (kConges * RcInf * (0.8584073464102069 * RcInf * RcInf / 2) + RcInf / 2 * RcInf * TwInf) / A(1)
        End If
        FyEff(1) = FyWInf / GammaM0 * kUnitefy
        NRd(1) = A(1) * FyEff(1)

        'AmeInf
        A(2) = (hMembInf - TfInf - RcInf) * TwInf
        ' The lower web runs without a break from the fillets up to hMembInf, and the upper web
        ' continues from hMembInf to the upper fillets.
        zi(2) = TfInf + RcInf + (hMembInf - TfInf - RcInf) / 2
        FyEff(2) = FyWInf / GammaM0 * kUnitefy
        NRd(2) = A(2) * FyEff(2)

        'AmeSup
        A(3) = (hMembSup - TfSup - RcSup) * TwSup
        zi(3) = hMembInf + (hMembSup - TfSup - RcSup) / 2
        FyEff(3) = FyWSup / GammaM0 * kUnitefy
        NRd(3) = A(3) * FyEff(3)

        'ConExtSup
        A(4) = 0.8584073464102069 * RcSup * RcSup / 2 + RcSup * TwSup
        If A(4) = 0 Then
            zi(4) = hMembInf + hMembSup - TfSup
        Else
            zi(4) = hMembInf + hMembSup - TfSup - (kConges * RcSup * (0.8584073464102069 * RcSup * RcSup / 2) + RcSup / 2 * RcSup * TwSup) / A(4)
        End If
        FyEff(4) = FyWSup / GammaM0 * kUnitefy
        NRd(4) = A(4) * FyEff(4)

        'Semelle Sup
        A(5) = BfSup * TfSup
        zi(5) = hMembSup + hMembInf - TfSup / 2
        FyEff(5) = FySup / GammaM0 * kUnitefy
        NRd(5) = A(5) * FyEff(5)

        'Dalles
        If (MEd > 0 And EDalle * LDalle > 0) Then
            ' As in the opening routine, the slab takes part only for a positive MEd and a
            ' positive slab area.
            A(6) = EDalle * LDalle
            zi(6) = hMembInf + hMembSup + zDalle + EDalle / 2
            FyEff(6) = 0.85F * FcK / GammaC * kUnitefy
            NRd(6) = A(6) * FyEff(6)
        Else
            A(6) = 0
            NRd(6) = 0
            FyEff(6) = 1
            zi(6) = 0
        End If

        'Calcul de zG
        zG = 0 : NRdTot = 0
        ' zG is the area centroid, since NRdTot sums areas, and all strip moments are taken about
        ' it.
        For iElement = 0 To 6
            NRdTot += A(iElement)
            zG = zG + A(iElement) * zi(iElement)
        Next
        zG = zG / NRdTot


        ' Each test below removes the next strip from m_Sup, the tensile side, and adds it to the
        ' compressed side, moving the trial axis down one strip. The first test that holds fixes
        ' the strip that contains the axis.
        m_Sup = NRd(0) + NRd(1) + NRd(2) + NRd(3) + NRd(4) + NRd(5)

        'Dallette seulement comprimée => zANP
        If (NRd(6) > m_Sup + kSigN * NEd) Then

            ' Depth of compressed concrete, measured down from the slab top, that balances all
            ' steel in tension plus kSigN*NEd.
            Proportion = (kSigN * NEd + m_Sup) / (LDalle * FyEff(6))
            zANP = hMembInf + hMembSup + zDalle + EDalle - Proportion
            MPlRd = Proportion * LDalle * FyEff(6) * (zANP + Proportion / 2 - zG) 'Dallette comprimée
            For iElement = 0 To 5
                MPlRd = MPlRd - NRd(iElement) * (zi(iElement) - zG)
            Next
            Exit Sub
        End If
        m_Sup = NRd(0) + NRd(1) + NRd(2) + NRd(3) + NRd(4)

        If NRd(6) + NRd(5) > m_Sup + kSigN * NEd Then
            'Sections diagramme plastique
            'semelle sup partiellement comprimée
            x = (NRd(5) + m_Sup + kSigN * NEd - NRd(6)) / (2 * NRd(5))
            zANP = hMembSup + hMembInf - x * TfSup   'x vaut 0 en semelle sup
            MPlRd = NRd(6) * (zi(6) - zG)    'dallette comprimée
            MPlRd = MPlRd + x * NRd(5) * (zANP + x * TfSup / 2 - zG)
            MPlRd = MPlRd - (1 - x) * NRd(5) * (zANP - (1 - x) * TfSup / 2 - zG)
            For iElement = 0 To 4
                MPlRd = MPlRd - NRd(iElement) * (zi(iElement) - zG)
            Next
            Exit Sub
        End If
        m_Sup = NRd(0) + NRd(1) + NRd(2) + NRd(3)

        ' Axis in the upper fillets. As in the opening routine, the x computed below is the
        ' compressed share of NRd(4), lying next to the upper flange.
        If NRd(6) + NRd(5) + NRd(4) > m_Sup + kSigN * NEd Then
            'diagramme plastique ANP dans congés sup
            x = 1 - (NRd(6) + NRd(5) + NRd(4) - m_Sup - kSigN * NEd) / (2 * NRd(4))
            'calcul de la position de ZANP
            ANPDansConges(TwSup, RcSup, x, y, y2)
            ' y2 from ANPDansConges is the depth below the upper flange that holds the compressed
            ' share x.
            zANP = hMembSup + hMembInf - TfSup - y2

            MPlRd = NRd(6) * (zi(6) - zG)   'dallette comprimée
            MPlRd = MPlRd + NRd(5) * (zi(5) - zG)   'semelle sup comprimée
            MPlRd = MPlRd + x * NRd(4) * (zANP + y2 / 2 - zG)
            MPlRd = MPlRd - (1 - x) * NRd(4) * (zANP - (RcSup - y2) / 2 - zG)
            For iElement = 0 To 3
                MPlRd = MPlRd - NRd(iElement) * (zi(iElement) - zG)
            Next
            Exit Sub
        End If
        m_Sup = NRd(0) + NRd(1) + NRd(2)

        ' Axis in the upper web: x is its compressed share, and zANP is placed (1-x) of the web
        ' height above hMembInf.
        If NRd(6) + NRd(5) + NRd(4) + NRd(3) > m_Sup + kSigN * NEd Then
            'diagramme plastique ANP dans l"ame AmeSup
            x = 1 - (NRd(6) + NRd(5) + NRd(4) + NRd(3) - m_Sup - kSigN * NEd) / (2 * NRd(3))
            'calcul de la position de ZANP
            zANP = (hMembSup - TfSup - RcSup) * (1 - x) + hMembInf

            MPlRd = NRd(6) * (zi(6) - zG)   'dallette comprimée
            MPlRd = MPlRd + NRd(5) * (zi(5) - zG)   'semelle sup comprimée
            MPlRd = MPlRd + NRd(4) * (zi(4) - zG)   'congés sup compimées
            MPlRd = MPlRd + x * NRd(3) * (zANP + (hMembSup - TfSup - RcSup) * x / 2 - zG)
            MPlRd = MPlRd - (1 - x) * NRd(3) * (zANP - (hMembSup - TfSup - RcSup) * (1 - x) / 2 - zG)
            For iElement = 0 To 2
                MPlRd = MPlRd - NRd(iElement) * (zi(iElement) - zG)
            Next
            Exit Sub
        End If
        m_Sup = NRd(0) + NRd(1)

        ' Axis in the lower web: x is the compressed share of NRd(2), measured down from hMembInf.
        If NRd(6) + NRd(5) + NRd(4) + NRd(3) + NRd(2) > m_Sup + kSigN * NEd Then
            'diagramme plastique ANP dans l"ame Ame Inf
            x = 1 - (NRd(6) + NRd(5) + NRd(4) + NRd(3) + NRd(2) - m_Sup - kSigN * NEd) / (2 * NRd(2))
            'calcul de la position de ZANP
            zANP = hMembInf - (hMembInf - TfInf - RcInf) * x

            MPlRd = 0
            For iElement = 6 To 3 Step -1
                MPlRd = MPlRd + NRd(iElement) * (zi(iElement) - zG)
            Next

            MPlRd = MPlRd + x * NRd(2) * (zANP + (hMembInf - TfInf - RcInf) * x / 2 - zG)
            MPlRd = MPlRd - (1 - x) * NRd(2) * (zANP - (hMembInf - TfInf - RcInf) * (1 - x) / 2 - zG)
            MPlRd = MPlRd - NRd(1) * (zi(1) - zG)
            MPlRd = MPlRd - NRd(0) * (zi(0) - zG)
            Exit Sub
        End If
        m_Sup = NRd(0)

        ' Axis in the lower fillets: ANPDansConges gets 1-x, the tensile share next to the lower
        ' flange, and y2 is measured up from the flange face.
        If NRd(6) + NRd(5) + NRd(4) + NRd(3) + NRd(2) + NRd(1) > m_Sup + kSigN * NEd Then
            'diagramme plastique ANP dans les congés inf
            x = 1 - (NRd(6) + NRd(5) + NRd(4) + NRd(3) + NRd(2) + NRd(1) - m_Sup - kSigN * NEd) / (2 * NRd(1))
            'calcul de la position de ZANP
            ANPDansConges(TwInf, RcInf, 1 - x, y, y2)
            zANP = TfInf + y2

            MPlRd = 0
            For iElement = 6 To 2 Step -1
                MPlRd = MPlRd + NRd(iElement) * (zi(iElement) - zG)
            Next

            MPlRd = MPlRd + x * NRd(1) * (zANP + (RcInf - y2) / 2 - zG)
            MPlRd = MPlRd - (1 - x) * NRd(1) * (zANP - y2 / 2 - zG)
            MPlRd = MPlRd - NRd(0) * (zi(0) - zG)
            Exit Sub
        End If

        'gestion des semelles inf
        x = (kSigN * NEd + NRd(0) - (NRd(6) + NRd(5) + NRd(4) + NRd(3) + NRd(2) + NRd(1))) / (2 * NRd(0))

        'calcul de la position de ZANP
        zANP = (1 - x) * TfInf

        ' Reached only when every test above failed, which puts the axis in the lower flange. x is
        ' the flange's compressed share, so zANP = (1-x)*TfInf, and the tensile slice below acts
        ' at zANP/2.
        MPlRd = 0
        For iElement = 6 To 1 Step -1
            MPlRd = MPlRd + NRd(iElement) * (zi(iElement) - zG)
        Next

        MPlRd = MPlRd + x * NRd(0) * (zANP + x * TfInf / 2 - zG)
        MPlRd = MPlRd - (1 - x) * NRd(0) * (zANP / 2 - zG)

    End Sub


    ''' <summary>
    ''' Plastic moment for a positive moment when the web is only partly effective. Web strips 2 and
    ''' 3 start empty and are replaced by an effective web made of strips 20*Epsilon*Tw tall next to
    ''' the fillets. These are held as areas mBasseAme (lower) and d2 (upper), with their combined
    ''' force in NRd(3). The axis is found in the lower flange, lower fillets or web, and MPlRd sums
    ''' forces times levers about zANP. A negative MEd leaves zANP and MPlRd untouched, and no axial
    ''' force is taken.
    ''' </summary>
    Public Sub MomentPlastiqueSectionBruteMixteAmeClasse3(ByVal MEd As Double, ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal BfSup As Double, ByVal BfInf As Double, ByVal TfSup As Double, ByVal TfInf As Double, _
                                   ByVal TwSup As Double, ByVal TwInf As Double, ByVal RcSup As Double, ByVal RcInf As Double, ByVal FySup As Double, ByVal FyInf As Double, _
                                     ByVal FyWSup As Double, ByVal FyWInf As Double, ByVal EDalle As Double, ByVal LDalle As Double, ByVal zDalle As Double, _
                                     ByVal FcK As Double, ByVal GammaM0 As Double, ByVal GammaC As Double, ByVal lIncendie As Boolean, ByRef zANP As Double, ByRef MPlRd As Double)
        'Calcul du moment plastique d'une section mixte avec dalle pour une ame de classe 3 (section brute).
        'Dans ce cas, il y a une âme efficace
        If MEd < 0 Then Exit Sub

        Const kConges As Double = 0.22336793894575213
        ' Infinity scales the strengths exactly as kUnitefy does in MomentPlastiqueSectionBrute;
        ' it is never used as an unbounded value.
        Const Infinity As Double = 1000000.0

        Dim A(6) As Double
        Dim FyEff(6) As Double
        Dim NRdTot As Double
        Dim NRd(6) As Double
        Dim iElement As Integer
        Dim x As Double
        Dim tmeR, tmei As Double
        Dim zi(6) As Double
        Dim mBasseAme, d2, mHauteAme As Double
        Dim EpsilonW As Double = Math.Sqrt(235 / FyWSup)
        ' Epsilon uses the larger web yield strength, so the stronger steel sets the smaller
        ' Epsilon for both webs. Example: webs of 275 and 355 give sqrt(235/355) = 0.814, and the
        ' 20*Epsilon*Tw strip for a 0.010 web is then 0.163 tall.
        Dim Epsilon As Double = Math.Sqrt(235 / Math.Max(FyWSup, FyWInf))

        Dim lb, lc As Double

        ' lb and lc are the clear web heights of the lower and upper tees, each measured from its
        ' fillet top to the junction at hMembInf.
        lb = hMembInf - TfInf - RcInf
        lc = hMembSup - TfSup - RcSup
        If lIncendie Then
            ' In the fire case both Epsilon values are cut by the factor 0.85, which shortens
            ' every effective web strip below.
            Epsilon = REDUCTIONEPSILONFIRE * Epsilon
            EpsilonW = REDUCTIONEPSILONFIRE * EpsilonW
        End If
        'Semelle Inferieure seulement
        A(0) = BfInf * TfInf
        zi(0) = TfInf / 2
        FyEff(0) = FyInf / GammaM0 * Infinity
        NRd(0) = A(0) * FyEff(0)

        'ConExtInf
        A(1) = 0.8584073464102069 * RcInf * RcInf / 2 + RcInf * TwInf
        If A(1) = 0 Then
            zi(1) = TfInf
        Else
            zi(1) = TfInf + (kConges * RcInf * (0.8584073464102069 * RcInf * RcInf / 2) + RcInf / 2 * RcInf * TwInf) / A(1)
        End If
        FyEff(1) = FyWInf / GammaM0 * Infinity
        NRd(1) = A(1) * FyEff(1)

        'AmeInfSeul
        A(2) = 0
        ' Both web strips start with zero area. Their effective share is worked out below and
        ' carried in NRd(3).
        zi(2) = 0
        FyEff(2) = FyWInf / GammaM0 * Infinity
        NRd(2) = 0

        'AmeSup Seule
        A(3) = 0
        zi(3) = 0
        FyEff(3) = 0
        NRd(3) = A(3) * FyEff(3)

        'ConExtSup
        A(4) = 0.8584073464102069 * RcSup * RcSup / 2 + RcSup * TwSup
        If A(4) = 0 Then
            zi(4) = hMembInf + hMembSup - TfSup
        Else
            zi(4) = hMembInf + hMembSup - TfSup - (kConges * RcSup * 0.8584073464102069 * Math.Pow(RcSup, 2) / 2 + Math.Pow(RcSup, 2) / 2 * TwSup) / A(4)
        End If
        FyEff(4) = FyWSup / GammaM0 * Infinity
        NRd(4) = A(4) * FyEff(4)

        'Semelle Sup
        A(5) = BfSup * TfSup
        zi(5) = hMembSup + hMembInf - TfSup / 2
        FyEff(5) = FySup / GammaM0 * Infinity
        NRd(5) = A(5) * FyEff(5)

        'Dalles
        If (MEd > 0 And EDalle * LDalle > 0) Then
            A(6) = EDalle * LDalle
            zi(6) = hMembInf + hMembSup + zDalle + EDalle / 2
            FyEff(6) = 0.85F * FcK / GammaC * Infinity
            NRd(6) = A(6) * FyEff(6)
        Else
            A(6) = 0
            NRd(6) = 0
            FyEff(6) = 1
            zi(6) = 0
        End If
        'Calcul de tme et tmei
        tmeR = lc * TwSup
        tmei = lb * TwInf
        'Ame Inferieure
        If (20 * TwInf * Epsilon <= lb) Then
            ' If the lower web is at least 20*Epsilon*TwInf tall, its effective area is that strip
            ' alone, and nothing is carried upward (d2 = 0).
            mBasseAme = 20 * Epsilon * Math.Pow(TwInf, 2)
            d2 = 0
        Else
            ' Otherwise the whole lower web counts. The unused part of the 20*Epsilon length, (20
            ' - x) in units of Epsilon*Tw, is carried into the upper web as d2. Example: lb =
            ' 12*TwInf*Epsilon gives x = 12 and carries 8*Epsilon*TwSup² of area.
            mBasseAme = lb * TwInf
            x = lb / (TwInf * Epsilon)
            d2 = (20 - x) * Epsilon * Math.Pow(TwSup, 2)
        End If

        'calcul de la surface efficace de l'ame sup
        If (20 * Math.Pow(TwSup, 2) * Epsilon + d2 < tmeR) Then
            ' If the upper web can hold another strip of 20*Epsilon*TwSup² on top of any carried
            ' area, d2 grows by that strip.
            d2 = d2 + 20 * Math.Pow(TwSup, 2) * Epsilon
        Else
            ' When the upper web is too short, it counts in full. If nothing was carried from
            ' below, the upper web's shortfall (20 - x) is added to the lower strip instead,
            ' limited to the full lower web area tmei.
            If (d2 = 0) Then
                d2 = tmeR
                x = lc / (TwSup * Epsilon)
                mHauteAme = (20 - x) * Math.Pow(TwInf, 2) * Epsilon
                If mBasseAme + mHauteAme < tmei Then
                    mBasseAme = mBasseAme + mHauteAme
                Else : mBasseAme = tmei
                End If
            Else
                d2 = tmeR
            End If
        End If
        ' NRd(3) holds the total force of the two effective web parts, each at its own web's
        ' design strength.
        NRd(3) = (mBasseAme * FyWInf + d2 * FyWSup) * Infinity / GammaM0


        'Calcul de la position de l'Axe Neutre Plastique
        NRdTot = 0
        ' Here NRdTot sums forces, not areas. NRd(2) is zero, so the total covers the flanges,
        ' fillets, effective web and slab.
        For iElement = 0 To 6
            NRdTot += NRd(iElement)
        Next
        ' If the lower flange alone outweighs everything else, the axis lies inside it. Balancing
        ' BfInf*fyd*(TfInf - z) plus the rest against BfInf*fyd*z gives z = NRdTot/(2*BfInf*fyd).
        If NRd(0) > NRdTot - NRd(0) Then
            'ANP dans la semelle inférieure
            zANP = NRdTot / (2 * BfInf * FyInf * Infinity / GammaM0)
            ' Each force is multiplied by its distance from zANP. Both flange slices act at half
            ' their thickness from the axis, and the effective web parts act at their own
            ' mid-heights next to the fillets.
            MPlRd = BfInf * FyInf * Infinity / GammaM0 * Math.Pow(zANP, 2) / 2 + BfInf * FyInf * Infinity / GammaM0 * Math.Pow((TfInf - zANP), 2) / 2 + NRd(1) * (zi(1) - zANP) + _
                    (mBasseAme * FyWInf * Infinity / GammaM0) * (TfInf + RcInf + mBasseAme / TwInf / 2 - zANP) + (d2 * FyWSup * Infinity / GammaM0) * _
                    (hMembInf + hMembSup - TfSup - RcSup - d2 / TwSup / 2 - zANP) + NRd(4) * (zi(4) - zANP) + NRd(5) * (zi(5) - zANP) + NRd(6) * (zi(6) - zANP)

        ElseIf NRd(0) + NRd(1) > NRdTot - NRd(0) - NRd(1) Then
            'ANP dans les congés inf
            Dim y1, y2 As Double
            ' With the axis in the lower fillets, this x is the tensile share of the fillet strip,
            ' lying next to the flange. ANPDansConges converts it into y2 above the flange face.
            x = (NRdTot - 2 * NRd(0)) / (2 * NRd(1))
            ANPDansConges(TwInf, RcInf, x, y1, y2)
            'calcul de la position de ZANP
            zANP = TfInf + y2
            ' The fillet parts are taken at the mid-height of their own portions: y2 below the
            ' axis and RcInf - y2 above it.
            MPlRd = NRd(0) * (zANP - zi(0)) + x * NRd(1) * y2 / 2 + (1 - x) * NRd(1) * (RcInf - y2) / 2 + (mBasseAme * FyWInf * Infinity / GammaM0) * _
                     (TfInf + RcInf + mBasseAme / TwInf / 2 - zANP) + (d2 * FyWSup * Infinity / GammaM0) * _
                    (hMembInf + hMembSup - TfSup - RcSup - d2 / TwSup / 2 - zANP) + NRd(4) * (zi(4) - zANP) + NRd(5) * (zi(5) - zANP) + NRd(6) * (zi(6) - zANP)

        Else
            'ANP dans l'ame

            zANP = TfInf + RcInf + (NRd(3) + NRd(4) + NRd(5) + NRd(6) - NRd(0) - NRd(1)) / (TwInf * FyWInf * Infinity / GammaM0)
            ' The axis found with the lower web's thickness may leave a 20*Epsilon*TwInf strip
            ' above it that still fits in the lower web. If so, strip 2 is redefined as the lower
            ' web from the fillets up to zANP, and the moment follows directly.
            If zANP + 20 * Epsilon * TwInf <= hMembInf Then
                'pas d'ame Inf tendue
                A(2) = (zANP - TfInf - RcInf) * TwInf
                zi(2) = TfInf + RcInf + (zANP - TfInf - RcInf) / 2
                NRd(2) = A(2) * FyEff(2)

                MPlRd = NRd(0) * (zANP - zi(0)) + NRd(1) * (zANP - zi(1)) + NRd(2) * (zANP - zi(2)) + (mBasseAme * FyWInf * Infinity / GammaM0) * (mBasseAme / TwInf / 2) _
                + d2 * FyWSup * Infinity / GammaM0 * (hMembInf + hMembSup - TfSup - RcSup - d2 / TwSup / 2 - zANP) + NRd(4) * (zi(4) - zANP) + NRd(5) * (zi(5) - zANP) + NRd(6) * (zi(6) - zANP)
            Else
                'recherche de ZANP ANP dans l'ame AmeSup
                Dim A1, B1, x1 As Double
                ' Otherwise the effective strip around the axis crosses into the upper web, whose
                ' thickness and strength differ. The force balance is then linear in zANP and is
                ' solved as B1/A1.
                A1 = (2 * Math.Pow(TwInf, 2) * FyWInf - Math.Pow(TwSup, 2) * FyWSup) * Infinity / (TwInf * GammaM0)
                B1 = NRd(4) + NRd(5) + NRd(6) - NRd(0) - NRd(1) + 40 * Epsilon * Math.Pow(TwSup, 2) * FyWSup * Infinity / GammaM0 + (TfInf + RcInf) * TwInf * FyWInf * Infinity / GammaM0 + hMembInf / TwInf * (Math.Pow(TwInf, 2) * FyWInf - Math.Pow(TwSup, 2) * FyWSup) * Infinity / GammaM0
                zANP = B1 / A1
                A(2) = (zANP - TfInf - RcInf) * TwInf
                zi(2) = TfInf + RcInf + (zANP - TfInf - RcInf) / 2
                NRd(2) = A(2) * FyEff(2)
                ' After the solution, mBasseAme is the lower web between zANP and hMembInf. x1 is
                ' the rest of the 20*Epsilon length, expressed as upper-web area.
                mBasseAme = (hMembInf - zANP) * TwInf
                x1 = (20 * Epsilon - (hMembInf - zANP) / TwInf) * Math.Pow(TwSup, 2)
                NRd(3) = (mBasseAme * FyInf + (x1 + d2) * FySup) * Infinity / GammaM0
                MPlRd = NRd(0) * (zANP - zi(0)) + NRd(1) * (zANP - zi(1)) + NRd(2) * (zANP - zi(2)) + (mBasseAme * FyWInf * Infinity / GammaM0) * (hMembInf - zANP) / 2 + (x1 * FyWSup * Infinity / GammaM0) * _
                        (hMembInf + x1 / TwSup / 2 - zANP) + d2 * FyWSup * Infinity / GammaM0 * (hMembInf + hMembSup - TfSup - RcSup - d2 / TwSup / 2 - zANP) + NRd(4) * (zi(4) - zANP) + NRd(5) * (zi(5) - zANP) + NRd(6) * (zi(6) - zANP)
                ' If the solved axis lies above hMembInf, the lower web is taken whole. The axis
                ' is then searched in the upper web, with an effective height of at most
                ' 40*Epsilon*TwSup.
                If zANP > hMembInf Then
                    A(2) = (hMembInf - TfInf - RcInf) * TwInf
                    NRd(2) = A(2) * FyEff(2)
                    zi(2) = TfInf + RcInf + (hMembInf - TfInf - RcInf) / 2
                    Dim A3 As Double
                    If hMembSup - TfSup - RcSup < 40 * Epsilon * TwSup Then
                        A3 = hMembSup - TfSup - RcSup
                    Else
                        A3 = 40 * Epsilon * TwSup
                    End If
                    A(3) = A3 * TwSup
                    FyEff(3) = FyWSup * Infinity / GammaM0
                    NRd(3) = A(3) * FyEff(3)
                    ' If the force imbalance between the parts below and above exceeds what the
                    ' upper effective web can carry, no axis fits. An error is reported through
                    ' GestionErreursACB, and MPlRd and zANP keep the values from the linear
                    ' solution.
                    If Math.Abs(NRd(0) + NRd(1) + NRd(2) - NRd(4) - NRd(5) - NRd(6)) > NRd(3) Then
                        If NRd(0) + NRd(1) + NRd(2) - NRd(4) - NRd(5) - NRd(6) > 0 Then
                            Mod_Outils.GestionErreursACB("Mod_ProprietesSections", "MomentPlastiqueSectionBruteMixteAmeClasse3", "Cas incohérent")
                        Else
                            Mod_Outils.GestionErreursACB("Mod_ProprietesSections", "MomentPlastiqueSectionBruteMixteAmeClasse3", "Cas incohérent-Ame tendue")
                        End If
                    Else
                        ' Otherwise the axis is placed where the upper web takes up the imbalance
                        ' at its own thickness and design strength. An axis below hMembInf or
                        ' above the 40*Epsilon*TwSup limit is reported as an error, but the
                        ' computed values are still returned.
                        zANP = hMembInf + (NRd(3) + NRd(4) + NRd(5) + NRd(6) - NRd(0) - NRd(1) - NRd(2)) / (TwSup * FyWSup * Infinity / GammaM0)
                        MPlRd = NRd(0) * (zANP - zi(0)) + NRd(1) * (zANP - zi(1)) + NRd(2) * (zANP - zi(2)) + (zANP - hMembInf) * TwSup * FyWSup * Infinity / GammaM0 * (zANP - hMembInf) / 2 + NRd(3) * (hMembInf + hMembSup - TfSup - RcSup - zANP) / 2 + NRd(4) * (zi(4) - zANP) + NRd(5) * (zi(5) - zANP) + NRd(6) * (zi(6) - zANP)
                        If zANP < hMembInf Or zANP > hMembInf + hMembSup - TfSup - RcSup - 40 * Epsilon * TwSup Then
                            Mod_Outils.GestionErreursACB("Mod_ProprietesSections", "MomentPlastiqueSectionBruteMixteAmeClasse3", "Cas incohérent - Ame pas classe 3")
                        End If
                    End If
                End If
            End If


        End If


    End Sub

    ''' <summary>
    ''' Returns the factor that reduces the plastic moment. It is 1 unless either tee's steel is
    ''' flagged as high strength; then it falls linearly with the depth of the plastic axis below
    ''' the slab top. zANP must be measured from the bottom of the steel, as the plastic routines
    ''' return it.
    ''' </summary>
    Public Function CoefficientBetaPlastique(ByVal MyBeam As Cls_Beam, ByVal zANP As Double) As Double
        'Retourne le coefficient beta minorateur du moment plastique.
        Dim coeffBeta As Double = 1
        ' Set when either tee's steel counts as high strength. The test differs between the two
        ' steel data models, which lNewBase selects.
        Dim lAlternance As Boolean = False
        Dim FyInf, FySup As Double

        Dim ht As Double
        Dim EDalle As Double

        MyBeam.LimitesFy(FySup, FyInf)
        If MyBeam.lNewBase Then
            ' User-defined steels are judged by yield strength alone, above 400. Catalogue steels
            ' count if their grade contains "S460" or if IsAcierHLE accepts it.
            If MyBeam.SectionSup.AcierNew.lUser Then
                If FySup > 400 Then
                    lAlternance = True
                End If
            Else
                If MyBeam.SectionSup.AcierNew.Nuance.Contains("S460") Then
                    lAlternance = True
                End If
                If IsAcierHLE(MyBeam.SectionSup.AcierNew.Nuance) Then
                    lAlternance = True
                End If
            End If
            If MyBeam.SectionInf.AcierNew.lUser Then
                If FyInf > 400 Then
                    lAlternance = True
                End If
            Else
                If MyBeam.SectionInf.AcierNew.Nuance.Contains("S460") Then
                    lAlternance = True
                End If
                If IsAcierHLE(MyBeam.SectionInf.AcierNew.Nuance) Then
                    lAlternance = True
                End If
            End If
        Else

            ' In the older data model an imposed yield above 400 counts. A catalogue grade must
            ' equal "S460" exactly, not merely contain it.
            If MyBeam.SectionSup.Acier.lFyImpose Then
                If FySup > 400 Then
                    lAlternance = True
                End If
            Else
                If MyBeam.SectionSup.Acier.Nuance = "S460" Then
                    lAlternance = True
                End If
            End If
            If MyBeam.SectionInf.Acier.lFyImpose Then
                If FyInf > 400 Then
                    lAlternance = True
                End If
            Else
                If MyBeam.SectionInf.Acier.Nuance = "S460" Then
                    lAlternance = True
                End If
            End If
        End If

        'Réduction en cas d'utilisation d'acier > S420
        ht = MyBeam.HauteurOri
        EDalle = MyBeam.Dalle.Epaisseur
        If lAlternance = True Then
            ' (ht + EDalle - zANP) is the depth of the plastic axis below the slab top; the line
            ' gives 1 at 0.15 of the total height and 0.85 at 0.4. Example: ht 0.5, EDalle 0.12
            ' and zANP 0.5 give 0.12/0.62 = 0.194 and a beta of 0.974. With zANP 0.3 the ratio is
            ' 0.516 and beta is 0.780, clamped to 0.85.
            coeffBeta = 1.09 - 0.6 * (ht + EDalle - zANP) / (ht + EDalle)

            If coeffBeta > 1 Then coeffBeta = 1
            If coeffBeta < 0.85 Then coeffBeta = 0.85
        Else
            coeffBeta = 1
        End If

        Return coeffBeta
    End Function

    ''' <summary>
    ''' Bisects an angle between 0 and 90 degrees to find zAlpha, the height from the flange face
    ''' (between 0 and Rc) that encloses the share Proportion of the fillet strip's area. That area
    ''' is the same one the plastic routines use for their fillet strips. Alpha returns the final
    ''' angle in radians, and ten halvings narrow it to about 0.09 degrees.
    ''' </summary>
    Public Sub ANPDansConges(ByVal Tw As Double, ByVal Rc As Double, ByVal Proportion As Double, ByRef Alpha As Double, ByRef zAlpha As Double)
        'Retourne l'angle d'une section par rapport à un centre
        Dim alpha1, alpha2 As Double
        alpha1 = 90 : alpha2 = 0
        ' Aire has the same value as the fillet-strip area in the plastic routines. The constant
        ' here is half the one used there, so the division by 2 is already applied.
        Dim Aire As Double = 0.42920367320510344 * Rc ^ 2 + Rc * Tw
        Dim ProportionTest As Double
        Dim k As Integer
        For k = 1 To 10
            Alpha = (alpha1 + alpha2) / 2 * Math.PI / 180
            ' ProportionTest is the area enclosed up to Alpha. It is 0 at 0 degrees and equals
            ' Aire at 90 degrees, so the ratio runs from 0 to 1, and each step keeps the half that
            ' brackets Proportion. A Proportion outside 0 to 1 drives the angle to the nearer end.
            ProportionTest = Rc ^ 2 * (2 - Alpha + Math.Cos(Alpha) * (Math.Sin(Alpha) - 2)) + Tw * Rc * (1 - Math.Cos(Alpha))
            If (ProportionTest) / Aire > Proportion Then
                alpha1 = (alpha1 + alpha2) / 2
            Else : alpha2 = (alpha1 + alpha2) / 2
            End If
        Next
        ' Converts the angle into a height, which reaches Rc at 90 degrees.
        zAlpha = Rc * (1 - Math.Cos(Alpha))

    End Sub

    ''' <summary>
    ''' Second moment of area of the steel section about the web's vertical centreline. Flanges and
    ''' webs use width-cubed terms, and the fillet pieces sit at TwInf/2 + kConges*Rc from the
    ''' centreline with their own inertia omitted. The slab adds nothing, and no centroid is
    ''' computed because every strip is symmetric about that centreline.
    ''' </summary>
    Public Sub InertieZSection(ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal BfSup As Double, ByVal BfInf As Double, ByVal TfSup As Double, ByVal TfInf As Double, _
               ByVal TwSup As Double, ByVal TwInf As Double, ByVal RcSup As Double, ByVal RcInf As Double, ByRef InertieZ As Double)
        'Calcul de l'inertie InertieZ.
        Dim A(6) As Double
        Dim kConges As Double = 0.22336793894575213

        Dim iElement As Integer


        'Semelle Inf
        A(0) = TfInf * BfInf ^ 3 / 12

        'ConExtInf
        A(1) = 2 * (0.8584073464102069 * Math.Pow(RcInf, 2) / 4) * Math.Pow((TwInf / 2 + kConges * RcInf), 2)
        'AmeInf
        A(2) = (hMembInf - TfInf - RcInf) * TwInf ^ 3 / 12

        'AmeSup
        A(3) = (hMembSup - TfSup - RcSup) * TwSup ^ 3 / 12

        'ConExtSup
        A(4) = 2 * (0.8584073464102069 * Math.Pow(RcSup, 2) / 4) * Math.Pow(TwSup / 2 + kConges * RcSup, 2)

        'Semelle Sup
        A(5) = TfSup * BfSup ^ 3 / 12

        'Dalles
        A(6) = 0


        ' InertieZ is the plain sum of the strip terms; A() here holds second moments, not areas.
        InertieZ = 0
        For iElement = 0 To 6
            InertieZ = InertieZ + A(iElement)
        Next

    End Sub
    ''' <summary>
    ''' Elastic area, strong-axis second moment and neutral-axis height for a doubly symmetric
    ''' rolled section. Five strips are built from one set of dimensions, with the upper ones
    ''' mirrored from the lower. The centroid and a parallel-axis sum then give the results, and
    ''' zANEBrut comes out at Ht/2.
    ''' </summary>
    Public Sub ProprietesElastiquesSectionAcier(ByVal MySection As Cls_Section, ByRef Aire As Double, ByRef InertieY As Double, ByRef zANEBrut As Double)
        'Calcul des propriétés élastiques d'une section acier.
        Dim A(4) As Double
        Dim iElement As Integer
        Dim Inertiei(4) As Double
        Dim zGi(4) As Double
        Const kConges As Double = 0.22336793894575213
        Const kDiametre As Double = 0.0151

        Dim hs, bf, tf, tw, rc, Ame As Double
        hs = MySection.Ht
        bf = MySection.Bf
        tf = MySection.Tf
        tw = MySection.Tw
        rc = MySection.Rc
        ' Ame is the clear web between the fillet tops. The fillet strips carry the Rc*Tw web
        ' pieces, so the web is counted once.
        Ame = hs - 2 * (tf + rc)

        'Semelle Inf
        A(0) = bf * tf
        zGi(0) = tf / 2
        Inertiei(0) = tf ^ 3 * bf / 12

        'ConExtInf
        A(1) = 0.8584073464102069 * rc ^ 2 / 2 + rc * tw
        If rc = 0 Then
            zGi(1) = tf
        Else
            zGi(1) = tf + (kConges * rc * (0.8584073464102069 * rc * rc / 2) + rc / 2 * rc * tw) / A(1)
        End If
        ' The own inertia of each fillet strip is approximated as kDiametre*rc^4.
        Inertiei(1) = kDiametre * rc ^ 4
        'Ame 
        A(2) = Ame * tw
        zGi(2) = hs / 2
        Inertiei(2) = Ame ^ 3 * tw / 12

        'ConExtSup
        A(3) = 0.8584073464102069 * rc ^ 2 / 2 + rc * tw
        If rc = 0 Then
            zGi(3) = hs - tf
        Else
            ' The upper fillet centroid mirrors the lower one about mid-height, which keeps the
            ' section symmetric.
            zGi(3) = hs - zGi(1)
        End If
        Inertiei(3) = kDiametre * rc ^ 4

        'Semelle Sup
        A(4) = A(0)
        zGi(4) = hs - zGi(0)
        Inertiei(4) = Inertiei(0)

        zANEBrut = 0
        Aire = 0
        For iElement = 0 To 4
            zANEBrut = zANEBrut + A(iElement) * zGi(iElement)
            Aire = Aire + A(iElement)
        Next
        'Position de l'axe neutre élastique
        zANEBrut = zANEBrut / Aire
        InertieY = 0
        For iElement = 0 To 4
            InertieY = InertieY + (Inertiei(iElement) + A(iElement) * (zGi(iElement) - zANEBrut) ^ 2)
        Next

    End Sub

    ''' <summary>
    ''' Same elastic properties for a section made of two tees of different dimensions that meet at
    ''' hMembInf. Strip 6 is held at zero, so the results are those of the steel alone.
    ''' </summary>
    Public Sub ProprietesElastiquesSectionAcier(ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal BfSup As Double, ByVal BfInf As Double, ByVal TfSup As Double, _
                                                ByVal TfInf As Double, ByVal TwSup As Double, ByVal TwInf As Double, ByVal RcSup As Double, ByVal RcInf As Double, ByRef Aire As Double, _
                                                ByRef InertieY As Double, ByRef zANEBrut As Double)
        'Calcul des propriétés élastiques d'une section acier.
        Dim A(6) As Double
        Dim iElement As Integer
        Dim Inertiei(6) As Double
        Dim zGi(6) As Double
        Const kConges As Double = 0.22336793894575213
        Const kDiametre As Double = 0.0151


        'Semelle Inf
        A(0) = BfInf * TfInf
        zGi(0) = TfInf / 2
        Inertiei(0) = TfInf ^ 3 * BfInf / 12

        'ConExtInf
        A(1) = 0.8584073464102069 * RcInf * RcInf / 2 + RcInf * TwInf
        If RcInf = 0 Then
            zGi(1) = TfInf
        Else
            zGi(1) = TfInf + (kConges * RcInf * (0.8584073464102069 * RcInf * RcInf / 2) + RcInf / 2 * RcInf * TwInf) / A(1)
        End If
        Inertiei(1) = kDiametre * RcInf ^ 4
        'AmeInf
        A(2) = (hMembInf - TfInf - RcInf) * TwInf
        zGi(2) = TfInf + RcInf + (hMembInf - TfInf - RcInf) / 2
        Inertiei(2) = (hMembInf - TfInf - RcInf) ^ 3 * TwInf / 12
        'AmeSup
        A(3) = (hMembSup - TfSup - RcSup) * TwSup
        zGi(3) = hMembInf + (hMembSup - TfSup - RcSup) / 2
        Inertiei(3) = (hMembSup - TfSup - RcSup) ^ 3 * TwSup / 12
        'ConExtSup
        A(4) = 0.8584073464102069 * RcSup * RcSup / 2 + RcSup * TwSup
        If RcSup = 0 Then
            zGi(4) = hMembInf + hMembSup - TfSup
        Else
            zGi(4) = hMembInf + hMembSup - TfSup - (kConges * RcSup * (0.8584073464102069 * RcSup * RcSup / 2) + RcSup / 2 * RcSup * TwSup) / A(4)
        End If
        Inertiei(4) = kDiametre * RcSup ^ 4

        'Semelle Sup
        A(5) = BfSup * TfSup
        zGi(5) = hMembSup + hMembInf - TfSup / 2
        Inertiei(5) = TfSup ^ 3 * BfSup / 12

        'Dalle
        A(6) = 0
        zGi(6) = 0
        Inertiei(6) = 0

        zANEBrut = 0
        Aire = 0
        For iElement = 0 To 6
            zANEBrut = zANEBrut + A(iElement) * zGi(iElement)
            Aire = Aire + A(iElement)
        Next
        'Position de l'axe neutre élastique
        zANEBrut = zANEBrut / Aire
        InertieY = 0
        For iElement = 0 To 6
            ' CSng rounds each term to Single before it is added, so InertieY keeps only about
            ' seven significant digits per strip.
            InertieY = InertieY + CSng(Inertiei(iElement) + A(iElement) * (zGi(iElement) - zANEBrut) ^ 2)
        Next


    End Sub
    ''' <summary>
    ''' Shorter overload that discards the effective second moment returned by the full version.
    ''' </summary>
    Public Sub ProprietesSectionBruteClasse4(ByVal MEd As Double, ByVal NEd As Double, ByVal BfSup As Double, ByVal BfInf As Double, ByVal hMembSup As Double, _
                                             ByVal hMembInf As Double, ByVal TfSup As Double, ByVal TfInf As Double, ByVal TwSup As Double, ByVal TwInf As Double, _
                                             ByVal RcSup As Double, ByVal RcInf As Double, ByVal FySup As Double, ByVal FyInf As Double, ByVal GammaM0 As Double, _
                                             ByRef AireEff As Double, ByRef WeffYSup As Double, ByRef WeffYInf As Double, ByRef DecalageEN As Double)
        'Retourne la section brute corrigée en fonction de ses propriétés efficaces (semelle et ame classee).
        Dim InertieYEff As Double

        ProprietesSectionBruteClasse4(MEd, NEd, BfSup, BfInf, hMembSup, hMembInf, TfSup, TfInf, TwSup, TwInf,
                                             RcSup, RcInf, FySup, FyInf, GammaM0, AireEff, WeffYSup, WeffYInf, DecalageEN, InertieYEff)

    End Sub


    ''' <summary>
    ''' Effective area and elastic section moduli of a slender section. For a positive NEd the area
    ''' is the effective compressed area; otherwise it is the gross area and DecalageEN is set to
    ''' zero. The moduli always come from ModulesInertieEfficace for bending alone, whatever NEd is.
    ''' </summary>
    Public Sub ProprietesSectionBruteClasse4(ByVal MEd As Double, ByVal NEd As Double, ByVal BfSup As Double, ByVal BfInf As Double, ByVal hMembSup As Double, _
                                             ByVal hMembInf As Double, ByVal TfSup As Double, ByVal TfInf As Double, ByVal TwSup As Double, ByVal TwInf As Double, _
                                             ByVal RcSup As Double, ByVal RcInf As Double, ByVal FySup As Double, ByVal FyInf As Double, ByVal GammaM0 As Double, _
                                             ByRef AireEff As Double, ByRef WeffYSup As Double, ByRef WeffYInf As Double, ByRef DecalageEN As Double, ByRef InertieYEff As Double)
        'Retourne la section brute corrigée en fonction de ses propriétés efficaces (semelle et ame classee).
        Dim lAmeComprimee As Boolean
        Dim zGEff As Double

        ' DecalageEN is written only on the other branch, so a positive NEd leaves it as the
        ' caller passed it. zGEff is not returned.
        lAmeComprimee = (NEd > 0)
        If lAmeComprimee Then
            AireComprimeeEfficace(hMembSup, hMembInf, BfSup, TfSup, TwSup,
                                            RcSup, FySup,
                                            BfInf, TfInf, TwInf, RcInf, FyInf,
                                            AireEff, zGEff)
        Else
            ' Gross area: both flanges, the curved fillet parts, and full webs measured from each
            ' flange face. The Rc*Tw part of each fillet therefore falls within the web term.
            AireEff = BfSup * TfSup + BfInf * TfInf + 0.8584073464102069 * (RcSup * RcSup + RcInf * RcInf) / 2 + (hMembSup - TfSup) * TwSup + (hMembInf - TfInf) * TwInf
            DecalageEN = 0
        End If

        ModulesInertieEfficace(hMembSup, hMembInf, BfSup, TfSup, TwSup, RcSup, FySup, BfInf, TfInf, TwInf, RcInf, FyInf, MEd, GammaM0, InertieYEff, WeffYSup, WeffYInf)

    End Sub

    ''' <summary>
    ''' Effective second moment and section moduli for bending. The compressed flange is narrowed if
    ''' it is class 4. The web class comes from the plastic compressed share and, for class 3, from
    ''' an elastic stress ratio. A class 4 web is replaced by two effective parts next to the
    ''' flanges before ProprietesSectionNette computes the properties.
    ''' </summary>
    Public Sub ModulesInertieEfficace(ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal BfSup As Double, ByVal TfSup As Double, ByVal TwSup As Double, ByVal RcSup As Double, _
                                        ByVal FySup As Double, ByVal BfInf As Double, ByVal TfInf As Double, ByVal TwInf As Double, ByVal RcInf As Double, ByVal FyInf As Double, _
                                        ByVal MEd As Double, ByVal GammaM0 As Double, _
                                        ByRef InertieYEff As Double, ByRef WeffYSup As Double, ByRef WeffYInf As Double)

        Dim coef As Double
        Dim hMembrures As Double
        Dim EpsilonW As Double
        Dim ElancemenntW As Double
        Dim ClasseAmeComp As Integer, ClasseSemSup As Integer, ClasseSemInf As Integer
        Dim BASup As Double, BAInf As Double
        Dim zGEff As Double, zGEffInf As Double, zGEffSup As Double
        Dim InertieNet As Double
        Dim d_Net As Double
        Dim AireNet As Double
        Dim AreaEffInf As Double, AreaEffSup As Double
        Dim MplRd As Double


        hMembrures = hMembSup + hMembInf
        ' A positive MEd compresses the upper flange, so only that flange may be narrowed.
        ' Otherwise the lower flange is checked and the upper one keeps its full width.
        If MEd > 0 Then
            BAInf = BfInf
            ClasseSemSup = ClasseSemelleComprimee(BfSup, TfSup, TwSup, RcSup, FySup, False)
            If ClasseSemSup = 4 Then
                BASup = LargeurEfficaceSemelleComprimee(BfSup, TfSup, TwSup, RcSup, FySup)
            Else
                BASup = BfSup
            End If
        Else
            BASup = BfSup
            ClasseSemInf = ClasseSemelleComprimee(BfInf, TfInf, TwInf, RcInf, FyInf, False)
            If ClasseSemInf = 4 Then
                BAInf = LargeurEfficaceSemelleComprimee(BfInf, TfInf, TwInf, RcInf, FyInf)
            Else : BAInf = BfInf
            End If
        End If

        'Calcul de la classe de l'ame comprimée
        '1 position de l'AN
        coef = AlphaPlastiqueAmeSectionBrute(hMembSup, hMembInf, BASup, TfSup, TwSup, RcSup, FySup, BAInf, TfInf, TwInf, RcInf, FyInf, 0, 0, 0, 0, GammaM0, 1, MEd, 0, MplRd)

        ' coef is the plastic compressed share of the web, computed with the reduced flange
        ' widths, no slab and NEd at zero. If it is zero the web has no compressed part, and
        ' ClasseAmeComp stays 0.
        If coef <> 0 Then
            EpsilonW = Math.Sqrt(235 / Math.Max(FySup, FyInf))
            ElancemenntW = ElancementAmeBrute(hMembrures, TfSup, TwSup, RcSup, TfInf, TwInf, RcInf)
            ' ClasseAmeComprimee returns at most 3, so class 4 is reached only through the class 3
            ' refinement. That refinement is also the only place zGEff is set, and the class 4
            ' block below relies on it.
            ClasseAmeComp = ClasseAmeComprimee(ElancemenntW, coef, EpsilonW)
            If ClasseAmeComp = 3 Then
                'cas de l'ame de classe 3, il faut recalculer le rapport des contraintes à partir de la section nette
                ProprietesSectionNette(hMembrures, BASup, TfSup, TwSup, RcSup, BAInf, TfInf, TwInf, RcInf, hMembSup - TfSup, hMembInf - TfInf, AireNet, InertieNet, d_Net)

                If MEd > 0 Then
                    ' zGEff holds the stress ratio Psi: the net axis's distance to the lower web
                    ' end over its distance to the upper end, negative when the axis lies in the
                    ' web. Example: a height of 0.6, with Tf 0.015 and Rc 0.02 at both ends and
                    ' the axis at 0.3, gives 0.265/-0.265 = -1.
                    zGEff = (d_Net - TfInf - RcInf) / (d_Net - hMembrures + TfSup + RcSup)
                Else
                    ' For a negative moment the ratio is inverted, so Psi is again the stress at
                    ' the less compressed end over the stress at the more compressed end.
                    zGEff = (d_Net - hMembrures + TfSup + RcSup) / (d_Net - TfInf - RcInf)
                End If
                ClasseAmeComp = ClasseAmeTroisOuQuatre(ElancemenntW, EpsilonW, zGEff)
            End If
        End If

        If ClasseAmeComp = 4 Then
            'Si l'ame comprimee est de classe 4 alors ca modifie l'inertie.
            Dim hComprimee, hTendue As Double
            Dim AtDSup, AtDInf, CoefRho As Double
            Dim ATotale As Double = hMembrures - TfSup - RcSup - TfInf - RcInf
            ' CoefRho uses the thinner of the two web thicknesses together with the stress ratio.
            CoefRho = ReductionRauAmeClasse4(hMembrures, TfSup, RcSup, TfInf, RcInf, Math.Min(TwSup, TwInf), EpsilonW, zGEff)
            ' With Psi at zero or above, the whole web is compressed. The effective part next to
            ' the compressed flange is 2/(5-Psi) of rho times the web height, and the remainder
            ' goes to the other end.
            If zGEff >= 0 Then
                hComprimee = ATotale
                hTendue = 0
                If MEd > 0 Then
                    AtDSup = 2 / (5 - zGEff) * CoefRho * ATotale
                    AtDInf = CoefRho * ATotale - AtDSup
                Else
                    AtDInf = 2 / (5 - zGEff) * CoefRho * ATotale
                    AtDSup = CoefRho * ATotale - AtDInf
                End If

            Else
                'Inversion de l'axe neutre.
                hComprimee = ATotale / (1 - zGEff)
                ' With the axis inside the web, the compressed height is ATotale/(1-Psi) and
                ' hTendue is the tensile rest. 40% of the effective compressed height sits by the
                ' compressed flange and 60% by the axis, with the whole tensile height added to
                ' that side. Example: Psi -1, ATotale 0.53 and rho 0.8 give heights of 0.265 each,
                ' so AtDSup is 0.085 and AtDInf is 0.392 for a positive moment.
                hTendue = -zGEff * hComprimee
                If MEd > 0 Then
                    AtDSup = 0.4F * CoefRho * hComprimee
                    AtDInf = 0.6F * CoefRho * hComprimee + hTendue
                Else
                    AtDSup = 0.6F * CoefRho * hComprimee + hTendue
                    AtDInf = 0.4F * CoefRho * hComprimee
                End If
            End If
            ' The effective heights are measured from each flange face, so the fillet height Rc is
            ' added. This matches ProprietesSectionNette, whose web strips start at the flange.
            AreaEffSup = AtDSup + RcSup
            AreaEffInf = AtDInf + RcInf
        Else
            ' Without a class 4 web, each web strip runs from its flange face to hMembInf.
            AreaEffSup = hMembSup - TfSup
            AreaEffInf = hMembInf - TfInf
        End If

        ProprietesSectionNette(hMembrures, BASup, TfSup, TwSup, RcSup, BAInf, TfInf, TwInf, RcInf, AreaEffSup, AreaEffInf,
                    AireNet, InertieYEff, zGEffInf)
        ' zGEffInf is the axis height above the bottom and zGEffSup its distance below the top.
        ' Each modulus is the second moment divided by the distance to its extreme fibre.
        zGEffSup = hMembrures - zGEffInf
        WeffYSup = InertieYEff / zGEffSup
        WeffYInf = InertieYEff / zGEffInf

    End Sub

    ''' <summary>
    ''' Area, second moment and centroid height of a six-strip steel section, for given flange
    ''' widths and for web heights HwSup and HwInf measured from each flange face. The fillet strips
    ''' hold only the curved parts, since the web strips already cover the fillet zone.
    ''' </summary>
    Public Sub ProprietesSectionNette(ByVal hSection As Double, ByVal BEffSup As Double, ByVal TfSup As Double, ByVal TwSup As Double, ByVal RcSup As Double, _
                                             ByVal BEffInf As Double, ByVal TfInf As Double, ByVal TwInf As Double, ByVal RcInf As Double, ByVal HwSup As Double, ByVal HwInf As Double, _
                                             ByRef Aire As Double, ByRef Inertie As Double, ByRef zGANE As Double)

        Dim kConges As Double = 0.22336793894575213
        Dim A(5), MomentStat As Double
        Dim zGi(5) As Double
        Dim Inertiei(5) As Double
        Dim iElement As Integer
        A(0) = BEffInf * TfInf
        zGi(0) = TfInf / 2
        Inertiei(0) = BEffInf * TfInf ^ 3 / 12

        A(1) = 0.8584073464102069 * RcInf * RcInf / 2
        zGi(1) = TfInf + kConges * RcInf
        Inertiei(1) = 0.0151F * RcInf ^ 4

        A(2) = HwInf * TwInf
        zGi(2) = HwInf / 2 + TfInf
        Inertiei(2) = HwInf ^ 3 * TwInf / 12

        A(3) = HwSup * TwSup
        zGi(3) = hSection - TfSup - HwSup / 2
        Inertiei(3) = HwSup ^ 3 * TwSup / 12

        A(4) = 0.8584073464102069 * RcSup * RcSup / 2
        zGi(4) = hSection - TfSup - kConges * RcSup
        Inertiei(4) = 0.0151F * RcSup ^ 4

        A(5) = BEffSup * TfSup
        zGi(5) = hSection - TfSup / 2
        Inertiei(5) = BEffSup * TfSup ^ 3 / 12

        MomentStat = 0
        Aire = 0
        For iElement = 0 To 5
            MomentStat = MomentStat + A(iElement) * zGi(iElement)
            Aire = Aire + A(iElement)
        Next
        'Position de l'axe neutre
        zGANE = MomentStat / Aire
        Inertie = 0
        For iElement = 0 To 5
            ' Parallel-axis sum about zGANE: each strip adds its own inertia plus its area times
            ' the squared offset.
            Inertie = Inertie + (Inertiei(iElement) + A(iElement) * (zGANE - zGi(iElement)) ^ 2)
        Next

    End Sub

    ''' <summary>
    ''' Effective area and centroid under uniform compression, with a stress ratio of 1. Both
    ''' flanges are narrowed if class 4, and a class 4 web keeps rho of its clear height, half next
    ''' to each fillet. zGEff comes from a second strip set, not from the centroid written by
    ''' ProprietesSectionNette.
    ''' </summary>
    Public Sub AireComprimeeEfficace(ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal BfSup As Double, ByVal TfSup As Double, ByVal TwSup As Double, ByVal RcSup As Double, _
                                     ByVal FySup As Double, ByVal BfInf As Double, ByVal TfInf As Double, ByVal TwInf As Double, ByVal RcInf As Double, ByVal FyInf As Double, _
                                             ByRef AireEff As Double, ByRef zGEff As Double)
        'Calcul de l'aire efficace de la section comprimée et de la position de son centre de gravité.
        '0= Semelle Inf, 1=Conges Inf, 2= Ame Inf, 3=Ame Sup, 4=Conges sup, 5=Semelle sup

        Dim BASup As Double, BEffInf As Double
        Dim ClasseSemInf As Integer, ClasseSemSup As Integer
        Dim hMembrures As Double
        Dim ElancemenntW As Double
        Dim EpsilonW As Double
        Dim ClasseParoiInterne As Integer
        Dim HwSup As Double, HwInf As Double
        Dim ATotale As Double, CoefRho As Double
        Dim A(5) As Double, ZgEi(5) As Double
        Dim InertieEff As Double
        Dim cste As Double
        hMembrures = hMembSup + hMembInf

        ClasseSemSup = ClasseSemelleComprimee(BfSup, TfSup, TwSup, RcSup, FySup, False)
        ClasseSemInf = ClasseSemelleComprimee(BfInf, TfInf, TwInf, RcInf, FyInf, False)
        If ClasseSemSup = 4 Then
            BASup = LargeurEfficaceSemelleComprimee(BfSup, TfSup, TwSup, RcSup, FySup)
        Else
            BASup = BfSup
        End If

        If ClasseSemInf = 4 Then
            BEffInf = LargeurEfficaceSemelleComprimee(BfInf, TfInf, TwInf, RcInf, FyInf)
        Else
            BEffInf = BfInf
        End If


        'Calcul de la classe de l'ame comprimée
        EpsilonW = Math.Sqrt(235 / Math.Max(FySup, FyInf))
        ElancemenntW = ElancementAmeBrute(hMembrures, TfSup, TwSup, RcSup, TfInf, TwInf, RcInf)
        ' Alpha 1, and Psi 1 below, describe a web compressed over its full height.
        ClasseParoiInterne = ClasseAmeComprimee(ElancemenntW, 1, EpsilonW)
        If ClasseParoiInterne = 3 Then
            ClasseParoiInterne = ClasseAmeTroisOuQuatre(ElancemenntW, EpsilonW, 1)
        End If

        If ClasseParoiInterne = 4 Then
            'Ame efficace répartie par moitié de part et d'autre
            ATotale = hMembrures - TfSup - RcSup - TfInf - RcInf
            CoefRho = ReductionRauAmeClasse4(hMembrures, TfSup, RcSup, TfInf, RcInf, Math.Min(TwSup, TwInf), EpsilonW, 1)
            ' Half of the effective web goes to each end. Each half is measured from the flange
            ' face, so it includes Rc.
            HwSup = RcSup + 0.5 * CoefRho * ATotale
            HwInf = RcInf + 0.5 * CoefRho * ATotale
        Else
            HwSup = hMembSup - TfSup
            HwInf = hMembInf - TfInf
        End If
        ProprietesSectionNette(hMembrures, BASup, TfSup, TwSup, RcSup, BEffInf, TfInf, TwInf, RcInf, HwSup, HwInf,
            AireEff, InertieEff, zGEff)
        ' AireEff is rebuilt explicitly, replacing the value ProprietesSectionNette wrote; the sum
        ' has the same terms as that routine's strips.
        AireEff = BASup * TfSup + BEffInf * TfInf + 0.8584073464102069 * (RcSup * RcSup + RcInf * RcInf) / 2 + HwSup * TwSup + HwInf * TwInf

        'Position de l'axe neutre de la section comprimée
        cste = 0.22336793894575213
        ' The web strips here span Hw + Rc from each flange face. Their first moment divided by
        ' AireEff becomes the returned zGEff.
        A(0) = BEffInf * TfInf
        ZgEi(0) = TfInf / 2
        A(1) = 0.8584073464102069 * RcInf * RcInf / 2
        ZgEi(1) = TfInf + cste * RcInf
        A(2) = (HwInf + RcInf) * TwInf
        ZgEi(2) = (HwInf + RcInf) / 2 + TfInf
        A(3) = (HwSup + RcSup) * TwSup
        ZgEi(3) = hMembrures - TfSup - (HwSup + RcSup) / 2
        A(4) = 0.8584073464102069 * RcSup * RcSup / 2
        ZgEi(4) = hMembrures - TfSup - cste * RcSup
        A(5) = BASup * TfSup
        ZgEi(5) = hMembrures - TfSup / 2
        Dim Sigma As Double
        Dim i As Integer
        For i = 0 To 5
            Sigma = Sigma + A(i) * ZgEi(i)
        Next
        zGEff = Sigma / AireEff


    End Sub

    ''' <summary>
    ''' Elastic properties of a composite section with two possibly different tees and a slab
    ''' transformed by the ratio CEq. For a positive Moment the slab is added. If the centroid then
    ''' falls in the slab, the slab strip is rebuilt from the depth above it and the centroid is
    ''' recomputed until it settles.
    ''' </summary>
    Public Sub ProprietesElastiquesSectionMixte(ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal BfSup As Double, ByVal BfInf As Double, _
                                                ByVal TfSup As Double, ByVal TfInf As Double, ByVal TwSup As Double, ByVal TwInf As Double, ByVal RcSup As Double, ByVal RcInf As Double, _
                                                ByVal LDalle As Double, ByVal EDalle As Double, ByVal zDalle As Double, ByVal CEq As Double, ByVal Moment As Double, _
                                                ByRef Aire As Double, ByRef InertieY As Double, ByRef zANEBrut As Double)
        'Calcul des propriétés élastiques d'une section mixte. Noter que la prise en compte de la dalle tient compte 
        'd'une position intermédiaire de l'axe neutre dans la dalle. 

        Const kConges As Double = 0.22336793894575213
        Const kDiametre As Double = 0.0151
        Dim A(6) As Double
        Dim iElement As Integer
        Dim Inertiei(6) As Double
        Dim zGi(6) As Double



        'Semelle inf
        A(0) = BfInf * TfInf
        zGi(0) = TfInf / 2
        Inertiei(0) = TfInf ^ 3 * BfInf / 12

        'ConExtInf
        A(1) = 0.8584073464102069 * RcInf * RcInf / 2 + RcInf * TwInf
        If RcInf = 0 Then
            zGi(1) = TfInf
        Else
            zGi(1) = TfInf + (kConges * RcInf * (0.8584073464102069 * RcInf * RcInf / 2) + RcInf / 2 * RcInf * TwInf) / A(1)
        End If
        Inertiei(1) = kDiametre * RcInf ^ 4
        'AmeInf
        A(2) = (hMembInf - TfInf - RcInf) * TwInf
        zGi(2) = TfInf + RcInf + (hMembInf - TfInf - RcInf) / 2
        Inertiei(2) = (hMembInf - TfInf - RcInf) ^ 3 * TwInf / 12
        'AmeSup
        A(3) = (hMembSup - TfSup - RcSup) * TwSup
        zGi(3) = hMembInf + (hMembSup - TfSup - RcSup) / 2
        Inertiei(3) = (hMembSup - TfSup - RcSup) ^ 3 * TwSup / 12
        'ConExtSup
        A(4) = 0.8584073464102069 * RcSup * RcSup / 2 + RcSup * TwSup
        If RcSup = 0 Then
            zGi(4) = hMembInf + hMembSup - TfSup
        Else
            zGi(4) = hMembInf + hMembSup - TfSup - (kConges * RcSup * (0.8584073464102069 * RcSup * RcSup / 2) + RcSup / 2 * RcSup * TwSup) / A(4)
        End If
        Inertiei(4) = kDiametre * RcSup ^ 4

        'Semelle Sup
        A(5) = BfSup * TfSup
        zGi(5) = hMembSup + hMembInf - TfSup / 2
        Inertiei(5) = TfSup ^ 3 * BfSup / 12

        'Dalle
        If Moment > 0 Then
            ' The slab enters as its concrete area divided by CEq, so it counts as equivalent
            ' steel.
            A(6) = LDalle * EDalle / CEq
            zGi(6) = hMembSup + hMembInf + zDalle + EDalle / 2
            Inertiei(6) = LDalle * EDalle ^ 3 / 12 / CEq
        Else
            A(6) = 0
            zGi(6) = 0
            Inertiei(6) = 0
        End If

        zANEBrut = 0
        Aire = 0
        For iElement = 0 To 6
            zANEBrut = zANEBrut + A(iElement) * zGi(iElement)
            Aire = Aire + A(iElement)
        Next
        'Position de l'axe neutre élastique
        zANEBrut = zANEBrut / Aire

        ' The iteration runs only for a positive Moment when the centroid lies above the slab
        ' underside, which is at the steel top plus zDalle.
        If zANEBrut > hMembSup + hMembInf + zDalle And Moment > 0 Then
            'si l'ANE est dans la dalle béton, on définit la position et l'épaisseur de la seule partie béton comprimée.
            Dim dAt2 As Double
            Dim InerSeul As Boolean
            Dim Dtot As Double, Tol As Double, ZgNu As Double
            Dim ItEpaisseurEfficace As Integer
            ZgNu = zANEBrut
            InerSeul = True
            Dtot = hMembSup + hMembInf + zDalle + EDalle
            ' The iteration stops when the centroid differs by no more than EDalle/1000 from ZgNu,
            ' the value before the loop, or after 100 passes.
            Tol = EDalle / 1000
            ItEpaisseurEfficace = 0
            Do While InerSeul
                ItEpaisseurEfficace = ItEpaisseurEfficace + 1
                ' dAt2 is the smaller of the slab depth above the current centroid and EDalle, so
                ' the slab strip is never thicker than EDalle.
                dAt2 = Math.Min(Dtot - zANEBrut, EDalle)   'hauteur comprimée de la dalle

                A(6) = LDalle * dAt2 / CEq        'aire effective de la dalle
                zGi(6) = Dtot - dAt2 / 2 'position du centre de gravité effectif de la dalle
                Inertiei(6) = LDalle * dAt2 ^ 3 / 12 / CEq  'inertie de la dalle
                zANEBrut = 0
                Aire = 0
                For iElement = 0 To 6
                    zANEBrut = zANEBrut + A(iElement) * zGi(iElement)
                    Aire = Aire + A(iElement)
                Next
                'Position de l'axe neutre élastique
                zANEBrut = zANEBrut / Aire
                InerSeul = (Math.Abs(zANEBrut - ZgNu) > Tol And ItEpaisseurEfficace < 100)
            Loop

        End If
        InertieY = 0
        For iElement = 0 To 6
            InertieY = InertieY + CSng(Inertiei(iElement) + A(iElement) * (zGi(iElement) - zANEBrut) ^ 2)
        Next
    End Sub

    ''' <summary>
    ''' Same composite properties for a doubly symmetric Cls_Section. It also returns the slab's
    ''' axial force, from the elastic stresses at the slab top and at the bottom of its compressed
    ''' depth. NmSup and NmInf are always returned as zero.
    ''' </summary>
    Public Sub ProprietesElastiquesSectionMixte(ByVal MySection As Cls_Section, ByVal LDalle As Double, ByVal EDalle As Double, ByVal zDalle As Double, ByVal CEq As Double, ByVal Moment As Double, _
                                                ByRef Aire As Double, ByRef InertieY As Double, ByRef zANEBrut As Double, ByRef NmDalle As Double, ByRef NmSup As Double, ByRef NmInf As Double)
        'Calcul des propriétés élastiques d'une section mixte. Noter que la prise en compte de la dalle tient
        'compte d'une position intermédiaire de l'axe neutre dans la dalle. 

        Const kConges As Double = 0.22336793894575213
        Const kDiametre As Double = 0.0151
        Dim A(6) As Double
        Dim iElement As Integer
        Dim Inertiei(6) As Double
        Dim zGi(6) As Double
        Dim hs, bf, tf, tw, rc, Ame As Double
        Dim sig_dalle As Double, sig_sup As Double, sig_inf As Double
        Dim DTot As Double, z_sup As Double, z_inf As Double
        Dim EDalleNette As Double
        Dim dAt2 As Double

        hs = MySection.Ht
        bf = MySection.Bf
        tf = MySection.Tf
        tw = MySection.Tw
        rc = MySection.Rc
        Ame = hs - 2 * (tf + rc)

        'Semelle inf
        A(0) = bf * tf
        zGi(0) = tf / 2
        Inertiei(0) = tf ^ 3 * bf / 12

        'ConExtInf
        A(1) = 0.8584073464102069 * rc ^ 2 / 2 + rc * tw
        If rc = 0 Then
            zGi(1) = tf
        Else
            zGi(1) = tf + (kConges * rc * (0.8584073464102069 * rc * rc / 2) + rc / 2 * rc * tw) / A(1)
        End If
        Inertiei(1) = kDiametre * rc ^ 4

        'Ame
        A(2) = Ame * tw
        zGi(2) = hs / 2
        Inertiei(2) = Ame ^ 3 * tw / 12

        'ConExtSup
        A(3) = 0.8584073464102069 * rc ^ 2 / 2 + rc * tw
        If rc = 0 Then
            zGi(3) = hs - tf
        Else
            zGi(3) = hs - zGi(1)
        End If
        Inertiei(3) = kDiametre * rc ^ 4

        'Semelle Sup
        A(4) = A(0)
        zGi(4) = hs - zGi(0)
        Inertiei(4) = Inertiei(0)

        'Dalle
        If Moment > 0 Then
            ' Index 5 is never filled and stays zero, because the steel uses indices 0 to 4 and
            ' the slab 6. The loops over 0 to 6 are unaffected.
            A(6) = LDalle * EDalle / CEq
            zGi(6) = hs + zDalle + EDalle / 2
            Inertiei(6) = LDalle * EDalle ^ 3 / 12 / CEq
        Else
            A(6) = 0
            zGi(6) = 0
            Inertiei(6) = 0
        End If

        zANEBrut = 0
        Aire = 0
        For iElement = 0 To 6
            zANEBrut = zANEBrut + A(iElement) * zGi(iElement)
            Aire = Aire + A(iElement)
        Next
        'Position de l'axe neutre élastique
        zANEBrut = zANEBrut / Aire

        If zANEBrut > hs + zDalle And Moment > 0 Then
            'si l'ANE est dans la dalle béton, on définit la position et l'épaisseur de la seule partie béton comprimée.
            Dim InerSeul As Boolean
            Dim Tol As Double, ZgNu As Double
            Dim ItEpaisseurEfficace As Integer
            ZgNu = zANEBrut
            InerSeul = True
            DTot = hs + zDalle + EDalle
            Tol = EDalle / 1000
            ItEpaisseurEfficace = 0
            Do While InerSeul
                ItEpaisseurEfficace = ItEpaisseurEfficace + 1
                dAt2 = Math.Min(DTot - zANEBrut, EDalle)   'hauteur comprimée de la dalle

                A(6) = LDalle * dAt2 / CEq        'aire effective de la dalle
                zGi(6) = DTot - dAt2 / 2 'position du centre de gravité effectif de la dalle
                Inertiei(6) = LDalle * dAt2 ^ 3 / 12 / CEq  'inertie de la dalle
                zANEBrut = 0
                Aire = 0
                For iElement = 0 To 6
                    zANEBrut = zANEBrut + A(iElement) * zGi(iElement)
                    Aire = Aire + A(iElement)
                Next
                'Position de l'axe neutre élastique
                zANEBrut = zANEBrut / Aire
                InerSeul = (Math.Abs(zANEBrut - ZgNu) > Tol And ItEpaisseurEfficace < 100)
            Loop
        Else
            ' Without the iteration, the full slab depth EDalle is used for the slab force.
            dAt2 = EDalle
        End If
        InertieY = 0
        For iElement = 0 To 6
            InertieY = InertieY + CSng(Inertiei(iElement) + A(iElement) * (zGi(iElement) - zANEBrut) ^ 2)
        Next

        'Effort normal dans la dalle
        EDalleNette = zDalle + (EDalle - dAt2)
        ' z_sup is the lever from the centroid to the slab top, and z_inf the lever to the bottom
        ' of the compressed depth dAt2. EDalleNette is the gap from the steel top down to that
        ' bottom edge.
        DTot = hs + zDalle + EDalle
        z_sup = DTot - zANEBrut
        z_inf = hs + EDalleNette - zANEBrut
        sig_sup = Moment / InertieY * z_sup
        sig_inf = Moment / InertieY * z_inf
        ' Stress is linear over dAt2, so the mean of the two edge stresses times the transformed
        ' area gives the force. The minus sign makes NmDalle negative when Moment and both levers
        ' are positive.
        sig_dalle = (sig_sup + sig_inf) / 2

        NmDalle = -sig_dalle * LDalle * dAt2 / CEq
        NmSup = 0
        NmInf = 0
    End Sub

    ''' <summary>
    ''' Same as ProprietesElastiquesSectionMixte, except that each web loses A0/2 next to hMembInf,
    ''' so the webs end at an opening of height A0 centred there.
    ''' </summary>
    Public Sub ProprietesElastiquesSectionMixteNette(ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal BfSup As Double, ByVal BfInf As Double, _
                                                     ByVal TfSup As Double, ByVal TfInf As Double, ByVal TwSup As Double, ByVal TwInf As Double, ByVal RcSup As Double, _
                                                     ByVal RcInf As Double, ByVal A0 As Double, ByVal LDalle As Double, ByVal EDalle As Double, ByVal zDalle As Double, _
                                                     ByVal CEq As Double, ByVal Moment As Double, _
                                                     ByRef Aire As Double, ByRef InertieY As Double, ByRef zANEBrut As Double)
        'Calcul des propriétés élastiques d'une section mixte nette. Noter que la prise en compte de la dalle tient 
        'compte d'une position intermédiaire de l'axe neutre dans la dalle. 

        Const kConges As Double = 0.22336793894575213
        Const kDiametre As Double = 0.0151
        Dim A(6) As Double
        Dim iElement As Integer
        Dim Inertiei(6) As Double
        Dim zGi(6) As Double

        'Semelle inf
        A(0) = BfInf * TfInf
        zGi(0) = TfInf / 2
        Inertiei(0) = TfInf ^ 3 * BfInf / 12

        'ConExtInf
        A(1) = 0.8584073464102069 * RcInf * RcInf / 2 + RcInf * TwInf
        If RcInf = 0 Then
            zGi(1) = TfInf
        Else
            zGi(1) = TfInf + (kConges * RcInf * (0.8584073464102069 * RcInf * RcInf / 2) + RcInf / 2 * RcInf * TwInf) / A(1)
        End If
        Inertiei(1) = kDiametre * RcInf ^ 4
        'AmeInf
        A(2) = (hMembInf - TfInf - RcInf - A0 / 2) * TwInf
        zGi(2) = TfInf + RcInf + (hMembInf - TfInf - RcInf - A0 / 2) / 2
        Inertiei(2) = (hMembInf - TfInf - RcInf - A0 / 2) ^ 3 * TwInf / 12
        'AmeSup
        A(3) = (hMembSup - TfSup - RcSup - A0 / 2) * TwSup
        zGi(3) = hMembInf + A0 / 2 + (hMembSup - TfSup - RcSup - A0 / 2) / 2
        Inertiei(3) = (hMembSup - TfSup - RcSup - A0 / 2) ^ 3 * TwSup / 12
        'ConExtSup
        A(4) = 0.8584073464102069 * RcSup * RcSup / 2 + RcSup * TwSup
        If RcSup = 0 Then
            zGi(4) = hMembInf + hMembSup - TfSup
        Else
            zGi(4) = hMembInf + hMembSup - TfSup - (kConges * RcSup * (0.8584073464102069 * RcSup * RcSup / 2) + RcSup / 2 * RcSup * TwSup) / A(4)
        End If
        Inertiei(4) = kDiametre * RcSup ^ 4

        'Semelle Sup
        A(5) = BfSup * TfSup
        zGi(5) = hMembSup + hMembInf - TfSup / 2
        Inertiei(5) = TfSup ^ 3 * BfSup / 12

        'Dalle
        If Moment > 0 Then
            A(6) = LDalle * EDalle / CEq
            zGi(6) = hMembSup + hMembInf + zDalle + EDalle / 2
            Inertiei(6) = LDalle * EDalle ^ 3 / 12 / CEq
        Else
            A(6) = 0
            zGi(6) = 0
            Inertiei(6) = 0
        End If

        zANEBrut = 0
        Aire = 0
        For iElement = 0 To 6
            zANEBrut = zANEBrut + A(iElement) * zGi(iElement)
            Aire = Aire + A(iElement)
        Next
        'Position de l'axe neutre élastique
        zANEBrut = zANEBrut / Aire

        If zANEBrut > hMembSup + hMembInf + zDalle And Moment > 0 Then
            'si l'ANE est dans la dalle béton, on définit la position et l'épaisseur de la seule partie béton comprimée.
            Dim dAt2 As Double
            Dim InerSeul As Boolean
            Dim Dtot As Double, Tol As Double, ZgNu As Double
            Dim ItEpaisseurEfficace As Integer
            ZgNu = zANEBrut
            InerSeul = True
            Dtot = hMembSup + hMembInf + zDalle + EDalle
            Tol = EDalle / 1000
            ItEpaisseurEfficace = 0
            Do While InerSeul
                ItEpaisseurEfficace = ItEpaisseurEfficace + 1
                dAt2 = Math.Min(Dtot - zANEBrut, EDalle)   'hauteur comprimée de la dalle

                A(6) = LDalle * dAt2 / CEq        'aire effective de la dalle
                zGi(6) = Dtot - dAt2 / 2 'position du centre de gravité effectif de la dalle
                Inertiei(6) = LDalle * dAt2 ^ 3 / 12 / CEq  'inertie de la dalle
                zANEBrut = 0
                Aire = 0
                For iElement = 0 To 6
                    zANEBrut = zANEBrut + A(iElement) * zGi(iElement)
                    Aire = Aire + A(iElement)
                Next
                'Position de l'axe neutre élastique
                zANEBrut = zANEBrut / Aire
                InerSeul = (Math.Abs(zANEBrut - ZgNu) > Tol And ItEpaisseurEfficace < 100)
            Loop

        End If
        InertieY = 0
        For iElement = 0 To 6
            InertieY = InertieY + CSng(Inertiei(iElement) + A(iElement) * (zGi(iElement) - zANEBrut) ^ 2)
        Next

    End Sub

    ''' <summary>
    ''' Area of a tee of height hTe cut from MySection: the curved fillet parts, the web below the
    ''' flange, and a flange counted only over the width 2*Rc + Tw, not the full Bf.
    ''' </summary>
    Public Function AireVTe(ByVal MySection As Cls_Section, ByVal hTe As Double) As Double
        'retourne l'aire d'un profil en Té, hTe étant la hauteur imposée.
        AireVTe = 0.8584073464102069 * MySection.Rc ^ 2 / 2 + (hTe - MySection.Tf) * MySection.Tw + MySection.Tf * (2 * MySection.Rc + MySection.Tw)
    End Function

    ''' <summary>
    ''' Elastic properties of a composite section at an opening of height hOuv shifted by ExcOuv,
    ''' plus the axial forces in the slab and both tees. Strips are indexed 1 to 7, and index 0 is
    ''' unused. The slab's compressed depth is reduced and the section recomputed for at most three
    ''' passes. The three forces are then checked to sum to about zero, and a message box is shown
    ''' if they do not.
    ''' </summary>
    Public Sub ProprietesElastiquesSectionMixteOuv(ByVal MySect As Cls_Section, ByVal hOuv As Double, ByVal ExcOuv As Double, ByVal LDalle As Double, ByVal EDalle As Double, ByVal zDalle As Double, _
                                              ByVal Moment As Double, ByVal Ceq As Double, ByRef AireMixte As Double, ByRef zGmixte As Double, ByRef InertieMixte As Double, _
                                              ByRef NmDalle As Double, ByRef NmSup As Double, ByRef NmInf As Double)
        'Calcul des propriétés élastiques d'une section mixte avec ouverture. Noter que la prise en compte de la dalle tient 
        'compte d'une position intermédiaire de l'axe neutre dans la dalle. 
        'Cette version donne les efforts normaux dans les composants.

        Dim A(7), Bf, Tf, hMemb, Tw, Rc As Double
        Dim ZGEi(7) As Double
        Dim Inertiei(7) As Double
        Dim Ame1, Ame2, Exc1, Exc2, Sigma, sig_dalle, sig_sup, sig_inf As Double
        Dim EDalleHaute, EDalleBasse As Double
        Dim EDalleAnc As Double
        Dim InerSeul As Boolean
        Dim zdalleNet As Double
        Dim cste As Double
        Dim sigjdsem As Double
        Dim iseme As Integer
        hMemb = MySect.Ht
        Bf = MySect.Bf
        Tf = MySect.Tf
        Tw = MySect.Tw
        Rc = MySect.Rc

        InerSeul = True
        EDalleAnc = EDalle
        EDalleHaute = zDalle + (EDalle - EDalleAnc)
        EDalleBasse = EDalle
        cste = 0.22336793894575213
        ' Exc1 is the upper tee's total height and Exc2 the lower tee's, so a positive ExcOuv
        ' moves the opening upward. Ame1 and Ame2 are the webs measured from each flange face.
        Exc1 = hMemb / 2 - hOuv / 2 - ExcOuv
        Exc2 = hMemb / 2 - hOuv / 2 + ExcOuv
        Ame1 = Exc1 - Tf
        Ame2 = Exc2 - Tf

        Dim incrEp As Integer = 1
        ' incrEp starts at 1 and is raised at the top of each pass, so the body runs at most three
        ' times.
        While InerSeul And incrEp < 4
            incrEp = incrEp + 1

            A(1) = Bf * Tf
            ' The fillet strips hold only the curved part, with zero own inertia, because the webs
            ' already run up to each flange.
            A(2) = 0.8584073464102069 * Rc ^ 2 / 2
            A(3) = Ame2 * Tw
            A(4) = Ame1 * Tw
            A(5) = A(2)
            A(6) = A(1)
            A(7) = LDalle * EDalleAnc / Ceq

            ZGEi(1) = Tf / 2
            ZGEi(2) = Tf + cste * Rc
            ZGEi(3) = Tf + Ame2 / 2
            ZGEi(4) = hMemb - Tf - Ame1 / 2
            ZGEi(5) = hMemb - ZGEi(2)
            ZGEi(6) = hMemb - Tf / 2
            ZGEi(7) = hMemb + EDalleHaute + EDalleAnc / 2

            Inertiei(1) = Bf * Tf ^ 3 / 12
            Inertiei(2) = 0
            Inertiei(3) = Ame2 ^ 3 * Tw / 12
            Inertiei(4) = Ame1 ^ 3 * Tw / 12
            Inertiei(5) = 0
            Inertiei(6) = Inertiei(1)
            Inertiei(7) = LDalle * EDalleAnc ^ 3 / 12 / Ceq


            AireMixte = 0
            For iseme = 1 To 7
                AireMixte = AireMixte + A(iseme)
            Next

            Sigma = 0
            For iseme = 1 To 7
                Sigma = Sigma + A(iseme) * ZGEi(iseme)
            Next
            zGmixte = Sigma / AireMixte

            'Calcul de l'inertie de la section mixte avec réduction éventuelle de l'épaisseur de la dalle
            InertieMixte = 0
            For iseme = 1 To 7
                InertieMixte = InertieMixte + Inertiei(iseme) + A(iseme) * (ZGEi(iseme) - zGmixte) ^ 2
            Next
            ' When the centroid lies in the slab, only the depth above it is kept for the next
            ' pass. EDalleHaute becomes the distance from the steel top to the bottom of that
            ' compressed part.
            If zGmixte > hMemb + zDalle Then
                'épaisseur comprimée de la dalle
                EDalleAnc = hMemb + zDalle + EDalle - zGmixte
                EDalleHaute = zDalle + (EDalle - EDalleAnc)
            End If
            ' The loop ends once the compressed depth changes by less than 0.0001 between passes;
            ' EDalleBasse keeps the previous depth.
            If Math.Abs(EDalleAnc - EDalleBasse) < 0.0001 Then
                'pour gérer le cas de non changement de l'épaisseur
                InerSeul = False
            Else : EDalleBasse = EDalleAnc
            End If
        End While


        'calculs des efforts normaux dans les 3 composants
        Dim zdalleTrait As Double

        zdalleNet = hMemb + zDalle + EDalle - zGmixte
        zdalleTrait = hMemb + EDalleHaute - zGmixte

        ' sig_sup and sig_inf are the elastic stresses at the slab top and at the bottom of the
        ' compressed depth. Their mean times the transformed area gives NmDalle.
        sig_sup = Moment / InertieMixte * zdalleNet
        sig_inf = Moment / InertieMixte * zdalleTrait

        sig_dalle = (sig_sup + sig_inf) / 2

        NmDalle = -sig_dalle * LDalle * EDalleAnc / Ceq

        NmSup = 0
        ' Each tee's force sums, over its three strips, minus the stress at the strip centroid
        ' times the strip area. Strips 4 to 6 form the upper tee and strips 1 to 3 the lower.
        For iseme = 4 To 6
            sigjdsem = Moment * (ZGEi(iseme) - zGmixte) / InertieMixte
            NmSup = NmSup - sigjdsem * A(iseme)
        Next
        NmInf = 0
        For iseme = 1 To 3
            sigjdsem = Moment * (ZGEi(iseme) - zGmixte) / InertieMixte
            NmInf = NmInf - sigjdsem * A(iseme)
        Next

        'Verification de la cohérence des résultats 
        Dim nsomme As Double
        nsomme = NmDalle + NmSup + NmInf
        ' In pure bending the three forces should cancel. A residual above Moment divided by the
        ' total height and by 1000, in absolute value, raises a modal MsgBox, but the results are still returned.
        If Math.Abs(nsomme) > Math.Abs(Moment) / (hMemb + EDalle + zDalle) / 1000 Then
            MsgBox("ProprietesElastiquesSectionMixteOuv - Problème test de cohérence")
        End If

    End Sub

#End Region
#Region "Classification des sections."

    ''' <summary>
    ''' Class of the steel section: the larger of the compressed flange's class and the web's class.
    ''' The web class comes from the plastic compressed share, and class 3 webs are rechecked for
    ''' class 4 with a stress ratio built from the elastic centroid and NEd. ClasseF and ClasseW
    ''' return the two parts.
    ''' </summary>
    Public Function ClasseSectionBrute(ByVal MEd As Double, ByVal NEd As Double, ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal BfSup As Double, _
                                       ByVal BfInf As Double, ByVal TfSup As Double, ByVal TfInf As Double, ByVal TwSup As Double, ByVal TwInf As Double, _
                                       ByVal RcSup As Double, ByVal RcInf As Double, ByVal FySup As Double, ByVal FyInf As Double, ByVal GammaM0 As Double, _
                                       ByVal lIncendie As Boolean, _
                                       ByRef ClasseF As Integer, ByRef ClasseW As Integer) As Integer


        Dim hMembrures As Double, FyW As Double
        Dim Elancement As Double, Epsilon As Double, alpha As Double
        Dim MplRd As Double

        hMembrures = hMembSup + hMembInf
        If MEd > 0 Then
            ClasseF = ClasseSemelleComprimee(BfSup, TfSup, TwSup, RcSup, FySup, lIncendie)
        Else
            ClasseF = ClasseSemelleComprimee(BfInf, TfInf, TwInf, RcInf, FyInf, lIncendie)
        End If

        ' The larger flange yield strength sets Epsilon for the web.
        FyW = Math.Max(FySup, FyInf)

        Elancement = ElancementAmeBrute(hMembrures, TfSup, TwSup, RcSup, TfInf, TwInf, RcInf)
        If lIncendie Then
            Epsilon = REDUCTIONEPSILONFIRE * Math.Sqrt(235 / FyW)
        Else : Epsilon = Math.Sqrt(235 / FyW)
        End If

        'Calcul de la position de l'axe neutre sans effet des classes
        alpha = AlphaPlastiqueAmeSectionBrute(hMembSup, hMembInf, BfSup, TfSup, TwSup, RcSup, FySup, BfInf, TfInf, TwInf, RcInf, FyInf, 0, 0, 0, 0, GammaM0, 1, MEd, NEd, MplRd)


        ' An alpha of zero means no part of the web is compressed at the plastic state, so the web
        ' is class 1.
        If alpha = 0 Then
            'pas d'ame comprimée
            ClasseW = 1
        Else
            ClasseW = ClasseAmeComprimee(Elancement, alpha, Epsilon)
            If ClasseW = 3 Then
                'calcul de la position de l'axe neutre
                Dim Infinity As Double = 1000000.0
                Dim A, InertieBrut, zANB As Double
                ProprietesElastiquesSectionAcier(hMembSup, hMembInf, BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, A, InertieBrut, zANB)
                Dim zANEFc As Double
                If MEd >= 0 Then
                    ' The stress ratio blends the pure-bending ratio from the gross centroid zANB
                    ' with the uniform axial stress NEd*kSigN/(A*fy*1000000). The strength used is
                    ' that of the compressed flange.
                    zANEFc = -NEd * kSigN / (A * FySup * Infinity) + (1 + NEd * kSigN / (A * FySup * Infinity)) * (zANB - TfInf - RcInf) / (zANB - hMembrures + TfSup + RcSup)
                Else
                    zANEFc = -NEd * kSigN / (A * FyInf * Infinity) + (1 + NEd * kSigN / (A * FyInf * Infinity)) * (zANB - hMembrures + TfSup + RcSup) / (zANB - TfInf - RcInf)
                End If

                ClasseW = ClasseAmeTroisOuQuatre(Elancement, Epsilon, zANEFc)

            End If
        End If

        ClasseSectionBrute = Math.Max(ClasseF, ClasseW)

    End Function

    ''' <summary>
    ''' Share of the clear web height, between the fillets, that is compressed at the plastic state,
    ''' from 0 to 1. It uses the axis returned by MomentPlastiqueSectionBrute, with web strengths
    ''' taken equal to the flange strengths. MplRd is returned as a by-product.
    ''' </summary>
    Public Function AlphaPlastiqueAmeSectionBrute(ByVal hMembSup As Double, ByVal hMembInf As Double, ByVal BfSup As Double, ByVal TfSup As Double, _
                                       ByVal TwSup As Double, ByVal RcSup As Double, ByVal FySup As Double, ByVal BfInf As Double, ByVal TfInf As Double, _
                                       ByVal TwInf As Double, ByVal RcInf As Double, ByVal FyInf As Double,
                                       ByVal EDalle As Double, ByVal LDalle As Double, ByVal zDalle As Double, ByVal FcK As Double, ByVal GammaM0 As Double, ByVal GammaC As Double, _
                                       ByVal MEd As Double, ByVal NEd As Double, ByRef MplRd As Double) As Double
        'Retourne le coefficient alpha pour les parois d'âmes d'une section.
        Dim alpha As Double
        Dim hMembrures As Double = hMembSup + hMembInf
        Dim zANP As Double
        MomentPlastiqueSectionBrute(MEd, NEd, hMembSup, hMembInf, BfSup, BfInf, TfSup, TfInf, TwSup, TwInf, RcSup, RcInf, FySup, FyInf, FySup, FyInf, EDalle, LDalle, zDalle, FcK, GammaM0, GammaC, zANP, MplRd)

        If MEd >= 0 Then
            If zANP > hMembrures - TfSup - RcSup Then
                'ANP Dans la semelle sup
                alpha = 0
            ElseIf zANP < TfInf + RcInf Then
                'ANP Dans la semelle inf
                alpha = 1
            Else
                ' Example: a web spanning 0.035 to 0.565 with zANP at 0.3 gives (0.565 - 0.3)/0.53
                ' = 0.5. For a negative MEd the compressed share is the complement, measured from
                ' below.
                alpha = (hMembrures - TfSup - RcSup - zANP) / (hMembrures - TfSup - RcSup - TfInf - RcInf)
            End If
        Else
            If zANP > hMembrures - TfSup - RcSup Then
                'ANP Dans la semelle sup
                alpha = 1
            ElseIf zANP < TfInf + RcInf Then
                'ANP dans la semelle inf
                alpha = 0
            Else : alpha = 1 - (hMembrures - TfSup - RcSup - zANP) / (hMembrures - TfSup - RcSup - TfInf - RcInf)
            End If
        End If

        Return alpha
    End Function

    ''' <summary>
    ''' Class 3 or 4 of an outstand, from its slenderness against 21*Epsilon*sqrt(kSigma). kSigma is
    ''' returned because SectionEfficaceFlexionTe reuses it for the effective width. lExtComp
    ''' selects the formula for a compressed free edge; otherwise Psi picks one of three ranges.
    ''' </summary>
    Public Function ClasseConsoleTroisOuQuatre(ByVal Elancement As Double, ByVal Epsilon As Double, ByVal Psi As Double, ByVal lExtComp As Boolean, ByRef kSigma As Double) As Integer
        'Retourne la classe d'une paroi en console.
        Dim Classe As Integer
        If lExtComp Then
            'console comprimée
            kSigma = 0.57F - 0.21F * Psi + 0.07F * Psi * Psi
        ElseIf Psi >= 0 Then
            kSigma = 0.578F / (Psi + 0.34F)
        ElseIf Psi > -1 Then
            kSigma = 1.7F - 5 * Psi + 17.1F * Psi * Psi
        Else : kSigma = 23.8F
        End If

        ' Example: Psi 1 with lExtComp gives kSigma = 0.57 - 0.21 + 0.07 = 0.43, so the limit is
        ' 21*0.656 = 13.8*Epsilon.
        If Elancement <= 21 * Epsilon * Math.Sqrt(kSigma) Then
            'classe 3
            Classe = 3
        Else : Classe = 4 'Classe 4
        End If

        Return Classe

    End Function


    ''' <summary>
    ''' Class 3 or 4 of an internal web, from its slenderness and the stress ratio Psi. Anything
    ''' that is not class 3 is class 4.
    ''' </summary>
    Public Function ClasseAmeTroisOuQuatre(ByVal ElancementW As Double, ByVal EpsilonW As Double, ByVal Psi As Double) As Integer
        'Retourne la classe de l'âme.
        '3=classe 3  4=classe 4
        Dim Classe As Integer

        If Psi > -1 Then
            ' Example: Psi 1 gives a limit of 42*EpsilonW, and Psi 0 gives 62.7*EpsilonW.
            If ElancementW <= 42 * EpsilonW / (0.67 + 0.33 * Psi) Then
                'classe 3
                Classe = 3
            Else
                'Classe 4
                Classe = 4
            End If
        Else
            ' For Psi of -1 or below, the limit grows with tension: Psi -1 gives 62*2*1 =
            ' 124*EpsilonW.
            If ElancementW <= 62 * EpsilonW * (1 - Psi) * Math.Sqrt(-Psi) Then
                Classe = 3
            Else : Classe = 4
            End If
        End If


        Return Classe
    End Function

    ''' <summary>
    ''' Outstand class from its width-to-thickness ratio against 9, 10 and 14 times Epsilon.
    ''' Example: fy 355 gives Epsilon 0.814 and limits of 7.3, 8.1 and 11.4.
    ''' </summary>
    Public Function ClasseConsoleComprimee(ByVal ParC As Double, ByVal Epaisseur As Double, ByVal Fy As Double) As Integer
        'Retourne la classe d'une console comprimée.
        Dim Rapport As Double
        Dim Epsilon As Double
        Rapport = ParC / Epaisseur
        Epsilon = Math.Sqrt(235 / Fy)
        If Rapport <= 9 * Epsilon Then
            Return 1
        ElseIf Rapport <= 10 * Epsilon Then
            Return 2
        ElseIf Rapport <= 14 * Epsilon Then
            Return 3
        Else : Return 4
        End If
    End Function
    Public Function ClasseSemelleComprimee(ByVal Bf As Double, ByVal Tf As Double, ByVal Tw As Double, ByVal Rc As Double, ByVal Fy As Double, ByVal lIncendie As Boolean) As Integer
        'Retourne la classe d'une semelle comprimée.
        Dim Epsilon As Double
        ' The outstand width is half the flange beyond the web, less the fillet. Example: Bf 0.2,
        ' Tw 0.0086 and Rc 0.018 give 0.0777; with Tf 0.0135 the ratio is 5.76, class 1 for fy
        ' 355.
        Dim Rapport As Double = ((Bf - Tw) / 2 - Rc) / Tf
        ' In fire, Epsilon is cut by 0.85, which tightens every limit.
        If lIncendie Then Epsilon = REDUCTIONEPSILONFIRE * Math.Sqrt(235 / Fy) Else Epsilon = Math.Sqrt(235 / Fy)
        If Rapport <= 9 * Epsilon Then
            Return 1
        ElseIf Rapport <= 10 * Epsilon Then
            Return 2
        ElseIf Rapport <= 14 * Epsilon Then
            Return 3
        Else : Return 4
        End If
    End Function

    ''' <summary>
    ''' Class 1, 2 or 3 of a web, from its slenderness and compressed share Alpha; class 4 is never
    ''' returned here. The two formulas meet at Alpha 0.5, where 36/0.5 and 396/5.5 both give
    ''' 72*Epsilon. An Alpha of zero divides to positive infinity in Double arithmetic, which yields
    ''' class 1.
    ''' </summary>
    Public Function ClasseAmeComprimee(ByVal Elancement As Double, ByVal Alpha As Double, ByVal Epsilon As Double) As Integer
        '1=classe 1, 2=classe 2, 3=classe 3
        If Alpha <= 0.5 Then
            If Elancement <= 36 * Epsilon / Alpha Then
                Return 1
            ElseIf Elancement <= 41.5 * Epsilon / Alpha Then
                Return 2
            Else : Return 3
            End If
        Else
            If Elancement <= 396 * Epsilon / (13 * Alpha - 1) Then
                Return 1
            ElseIf Elancement <= 456 * Epsilon / (13 * Alpha - 1) Then
                Return 2
            Else : Return 3
            End If
        End If
    End Function

    ''' <summary>
    ''' Effective width of a compressed flange: the web, both fillets, and the two outstands reduced
    ''' by rho. The outstand buckling factor is fixed at 0.43.
    ''' </summary>
    Public Function LargeurEfficaceSemelleComprimee(ByVal Bf As Double, ByVal Tf As Double, ByVal Tw As Double, ByVal Rc As Double, ByVal Fy As Double) As Double
        'Retourne la largeur efficace d'une semelle comprimée.
        Dim Epsilon As Double
        Dim kSigma As Double
        Dim Rho As Double
        Dim Parc As Double
        Parc = (Bf - Tw) / 2 - Rc
        Epsilon = Math.Sqrt(235 / Fy)
        kSigma = 0.43
        Rho = ReductionLargeurEfficaceConsoleComprimee(Parc, Tf, Epsilon, kSigma)
        Return Tw + 2 * Rc + 2 * Rho * Parc
    End Function
    Public Function ReductionLargeurEfficaceConsoleComprimee(ByVal ParC As Double, ByVal ParT As Double, ByVal Epsilon As Double, ByVal kSigma As Double) As Double
        'Retourne la réduction de largeur d'une console comprimée (Parc étant la longueur hors congés).
        Dim lambda_p As Double
        Dim Rho As Double

        ' Plate slenderness is b/t divided by 28.4*Epsilon*sqrt(kSigma), and rho stays 1 up to
        ' 0.748. Example: c/t 15 with Epsilon 0.814 gives 0.989, so rho = (0.989 - 0.188)/0.978 =
        ' 0.819.
        lambda_p = ParC / ParT / (28.4 * Epsilon * Math.Sqrt(kSigma))

        If lambda_p <= 0.748 Then
            Rho = 1
        Else
            Rho = Math.Min(1, (lambda_p - 0.188) / (lambda_p ^ 2))
        End If

        Return Rho
    End Function
    ''' <summary>
    ''' Slenderness of the web: the clear height between the fillets of both flanges, divided by the
    ''' thinner web.
    ''' </summary>
    Public Function ElancementAmeBrute(ByVal hSection As Double, ByVal TfSup As Double, ByVal TwSup As Double, ByVal RcSup As Double, _
                                       ByVal TfInf As Double, ByVal TwInf As Double, ByVal RcInf As Double) As Double
        'Retourne l'élancement de l'âme de la section brute, hors congés.
        Dim dW, TwMin As Double

        dW = hSection - TfSup - TfInf - RcSup - RcInf
        TwMin = Math.Min(TwSup, TwInf)
        Return dW / TwMin
    End Function
    ''' <summary>
    ''' Rho for the clear web of a slender section, using the buckling factor for the given Psi.
    ''' </summary>
    Private Function ReductionRauAmeClasse4(ByVal hSection As Double, ByVal TfSup As Double, ByVal RcSup As Double, ByVal TfInf As Double, ByVal RcInf As Double, _
                                                     ByVal TwMin As Double, ByVal EpsilonW As Double, ByVal Psi As Double) As Double
        'Retourne le coefficient rho pour une ame efficace. Psi correspond au rapport des contraintes
        Dim Rho As Double
        Dim LargeurEff As Double
        Dim kConstig As Double
        'coefficient de voilement
        kConstig = CoefficientVoilementParoiComprimeeInterne(Psi)
        LargeurEff = hSection - TfSup - RcSup - TfInf - RcInf
        Rho = ReductionLargeurEfficaceParoiInterne(LargeurEff, TwMin, EpsilonW, Psi, kConstig)
        Return Rho
    End Function
    Public Function ReductionLargeurEfficaceParoiInterne(ByVal ParB As Double, ByVal ParT As Double, ByVal Epsilon As Double, _
                                                         ByVal Psi As Double, ByVal kSigma As Double) As Double
        'Fournit le coefficient rho d'une paroi interne comprimée, Psi étant le rapport des contraintes.
        Dim lambda_p As Double
        Dim rho As Double
        ' Rho stays 1 up to a slenderness of 0.673. Example: b/t 60, Epsilon 0.814, kSigma 4 and
        ' Psi 1 give 60/46.2 = 1.30 and rho = (1.30 - 0.22)/1.69 = 0.64.
        lambda_p = ParB / ParT / (28.4 * Epsilon * Math.Sqrt(kSigma))
        If lambda_p <= 0.673 Then
            rho = 1
        Else
            rho = Math.Min(1, (lambda_p - 0.055 * (3 + Psi)) / (lambda_p * lambda_p))
        End If
        Return rho
    End Function
    Public Function CoefficientVoilementParoiComprimeeInterne(ByVal Psi As Double) As Double
        'Retourne le coefficient de voilement d'une paroi comprimée interne (selon Psi).
        Dim kSigC As Double
        ' Buckling factor for an internal plate: 4 at Psi 1. The ranges join, with 8.2/1.05 = 7.81
        ' at Psi 0 and 7.81 + 6.29 + 9.78 = 23.88 at Psi -1. A Psi of exactly 0 takes the third
        ' formula.
        If Psi = 1 Then
            kSigC = 4
        ElseIf Psi > 0 Then
            kSigC = 8.2 / (1.05 + Psi)
        ElseIf Psi >= -1 Then
            kSigC = 7.81 - 6.29 * Psi + 9.78 * Psi * Psi
        Else
            kSigC = 5.98 * (1 - Psi) * (1 - Psi)
        End If
        Return kSigC
    End Function
#End Region
#Region "Propriétés élastiques et plastique d'une section Te et Phi"


    ''' <summary>
    ''' Plastic axis and plastic moment of a tee with a bottom stiffener plate. Stiffener, web,
    ''' fillets and flange each get a full plastic force, with web and fillets reduced by the share
    ''' Reduction. The axis is found in the flange, fillets, web or stiffener by comparing forces
    ''' above and below it. z is measured from the stiffener's underside, and MplRd is taken about
    ''' the axis.
    ''' </summary>
    Public Sub ProprietesPlastiquesSectionTePhi(ByVal hTe As Double, ByVal Bf As Double, ByVal TfPhi As Double, ByVal Tw As Double, ByVal Rc As Double,
                                                ByVal Br As Double, ByVal Tr As Double, ByVal FyMemb As Double, ByVal FyRaid As Double, ByVal Reduction As Double,
                                                ByRef zGPhi As Double, ByRef MplRd As Double)

        Dim A(3) As Double
        Dim NRd(3) As Double
        Dim Proportion As Double
        Dim zG(3) As Double

        Dim kConges As Double = 0.22336793894575213

        'Raidisseur (0), âme (1), congés (2), semelle (3)
        A(0) = Br * Tr
        zG(0) = Tr / 2
        NRd(0) = A(0) * FyRaid * 1000000.0
        'âme seule, hors congés
        A(1) = (hTe - TfPhi - Rc) * Tw
        zG(1) = Tr + (hTe - TfPhi - Rc) / 2
        NRd(1) = A(1) * (1 - Reduction) * FyMemb * 1000000.0

        A(2) = 0.42920367320510344 * Rc ^ 2 + Rc * Tw
        If Rc = 0 Then
            zG(2) = Tr + hTe - TfPhi
        Else
            zG(2) = Tr + hTe - TfPhi - (kConges * Rc * 0.8584073464102069 / 2 * Rc ^ 2 + Rc / 2 * Rc * Tw) / A(2)
        End If
        NRd(2) = A(2) * (1 - Reduction) * FyMemb * 1000000.0

        A(3) = TfPhi * Bf
        zG(3) = Tr + hTe - TfPhi / 2
        NRd(3) = A(3) * FyMemb * 1000000.0

        'Recherche de l'axe neutre plastique
        If NRd(3) > NRd(2) + NRd(1) + NRd(0) Then

            ' Axis in the flange: Proportion is the share of the flange thickness above the axis,
            ' found by balancing Proportion*NRd(3) against the rest. Example: NRd(3) 10 and the
            ' rest 4 give 0.7.
            Proportion = (NRd(0) + NRd(1) + NRd(2) + NRd(3)) / (2 * NRd(3))
            zGPhi = Tr + hTe - Proportion * TfPhi
            MplRd = Proportion * NRd(3) * Proportion * TfPhi / 2 + (1 - Proportion) * NRd(3) * (1 - Proportion) * TfPhi / 2 + NRd(2) * (zGPhi - zG(2)) + NRd(1) * (zGPhi - zG(1)) + NRd(0) * (zGPhi - zG(0)) 'Semelle Phi _Comprimée
        ElseIf (NRd(2) + NRd(3)) > (NRd(1) + NRd(0)) Then
            'Sections diagramme plastique ANP dans les congés sous semelle Phi
            Proportion = (NRd(2) + NRd(1) + NRd(0) - NRd(3)) / (2 * NRd(2))
            'calcul de la position de ZGPhi
            Dim y1, y2 As Double
            ANPDansConges(Tw, Rc, Proportion, y1, y2)
            zGPhi = Tr + hTe - TfPhi - y2
            MplRd = NRd(3) * (zG(3) - zGPhi) + Proportion * NRd(2) * Proportion * Rc / 2 + (1 - Proportion) * NRd(2) * (1 - Proportion) * Rc / 2 + NRd(1) * (zGPhi - zG(1)) + NRd(0) * (zGPhi - zG(0))

        ElseIf (NRd(2) + NRd(1) + NRd(3)) > NRd(0) Then
            'diagramme plastique dans l'âme phi
            Proportion = (NRd(1) + NRd(2) + NRd(3) - NRd(0)) / (2 * NRd(1))
            'calcul de la position de ZGPhi
            zGPhi = Tr + Proportion * (hTe - TfPhi - Rc)
            MplRd = NRd(3) * (zG(3) - zGPhi) + NRd(2) * (zG(2) - zGPhi) + (1 - Proportion) * NRd(1) * (1 - Proportion) * (hTe - TfPhi - Rc) / 2 + Proportion * NRd(1) * Proportion * (hTe - TfPhi - Rc) / 2 + NRd(0) * (zGPhi - zG(0))
        Else
            ' Otherwise the axis lies in the stiffener, at height Proportion*Tr.
            Proportion = (NRd(0) + NRd(1) + NRd(2) + NRd(3)) / (2 * NRd(0))
            zGPhi = Proportion * Tr
            MplRd = NRd(3) * (zG(3) - zGPhi) + NRd(2) * (zG(2) - zGPhi) + NRd(1) * (zG(1) - zGPhi) + (1 - Proportion) * NRd(0) * (1 - Proportion) * Tr / 2 + Proportion * NRd(0) * Proportion * Tr / 2
        End If

    End Sub
    ''' <summary>
    ''' Elastic area, centroid, strong-axis inertia, shear area and a shape ratio of a tee with a
    ''' bottom stiffener. The web runs from the stiffener top to the flange underside, and the
    ''' fillets add only their curved part.
    ''' </summary>
    Public Sub ProprietesSectionTePhi(ByVal hTe As Double, ByVal Bf As Double, ByVal TfPhi As Double, ByVal Tw As Double, ByVal Rc As Double,
                                      ByVal Br As Double, ByVal Tr As Double,
                                      ByRef APhi As Double, ByRef AvPhi As Double, ByRef zGPhi As Double, ByRef InertieYPhi As Double, ByRef FForme As Double)

        Dim A(3) As Double
        Dim InertieY(3) As Double
        Dim zG(3) As Double
        Dim i As Integer

        Dim kConges As Double = 0.22336793894575213

        'Raidisseur (0), âme (1), congés (2), semelle (3)
        A(0) = Br * Tr
        zG(0) = Tr / 2
        InertieY(0) = Br * Tr * Tr * Tr / 12
        'aire et moment d'inertie de l'âme seule
        A(1) = (hTe - TfPhi) * Tw
        zG(1) = Tr + (hTe - TfPhi) / 2
        InertieY(1) = Tw * (hTe - TfPhi) ^ 3 / 12

        A(2) = 0.42920367320510344 * Rc ^ 2
        zG(2) = Tr + hTe - TfPhi - kConges * Rc
        InertieY(2) = 0.0151F * Rc ^ 4

        A(3) = TfPhi * Bf
        zG(3) = Tr + hTe - TfPhi / 2
        InertieY(3) = Bf * TfPhi * TfPhi * TfPhi / 12

        zGPhi = 0
        APhi = 0
        For i = 0 To 3
            zGPhi = zGPhi + A(i) * zG(i)
            APhi = APhi + A(i)
        Next
        'Position de l'axe neutre élastique
        zGPhi = zGPhi / APhi
        InertieYPhi = 0
        For i = 0 To 3
            InertieYPhi = InertieYPhi + (InertieY(i) + A(i) * (zG(i) - zGPhi) ^ 2)
        Next

        'Aire des âmes seules (conges inclus)
        AvPhi = A(1) + A(2) + 0.5 * (Tw + 2 * Rc) * TfPhi
        ' FForme divides the bracketed length by APhi. The stiffener area is part of APhi, but the
        ' stiffener's dimensions do not appear in the bracketed length.
        FForme = ((hTe + Bf - Rc) * 2 + (Math.PI - 2) * Rc) / APhi
    End Sub
    ''' <summary>
    ''' Same elastic properties with the web replaced by two effective parts: hWR above the
    ''' stiffener and hWS below the flange. Callers add Rc to hWS, so hWS spans from the flange
    ''' face.
    ''' </summary>
    Public Sub ProprietesSectionEfficaceTePhi(ByVal hTe As Double, ByVal Bf As Double, ByVal TfPhi As Double, ByVal Tw As Double, ByVal Rc As Double,
                                              ByVal hWS As Double, ByVal hWR As Double,
                                              ByVal Br As Double, ByVal Tr As Double,
                                              ByRef APhi As Double, ByRef zGPhi As Double, ByRef InertieYPhi As Double)

        Dim A(4) As Double
        Dim InertieY(4) As Double
        Dim zG(4) As Double
        Dim i As Integer

        Dim kConges As Double = 0.22336793894575213

        'Raidisseur (0), âme côté raidisseur (1), âme côté semelle (2), congés (3), semelle (4)
        A(0) = Br * Tr
        zG(0) = Tr / 2
        InertieY(0) = Br * Tr * Tr * Tr / 12
        'aire et moment d'inertie de l'âme efficace
        A(1) = hWR * Tw
        zG(1) = Tr + hWR / 2
        InertieY(1) = Tw * hWR ^ 3 / 12

        A(2) = hWS * Tw
        zG(2) = Tr + hTe - TfPhi - hWS / 2
        InertieY(2) = Tw * hWS ^ 3 / 12
        '
        A(3) = 0.42920367320510344 * Rc ^ 2
        zG(3) = Tr + hTe - TfPhi - kConges * Rc
        InertieY(3) = 0.0151F * Rc ^ 4

        A(4) = TfPhi * Bf
        zG(4) = Tr + hTe - TfPhi / 2
        InertieY(4) = Bf * TfPhi * TfPhi * TfPhi / 12

        zGPhi = 0
        APhi = 0
        For i = 0 To 4
            zGPhi = zGPhi + A(i) * zG(i)
            APhi = APhi + A(i)
        Next
        'Position de l'axe neutre élastique
        zGPhi = zGPhi / APhi
        InertieYPhi = 0
        For i = 0 To 4
            InertieYPhi = InertieYPhi + (InertieY(i) + A(i) * (zG(i) - zGPhi) ^ 2)
        Next
    End Sub

    ''' <summary>
    ''' Effective area of a compressed tee. The flange and stiffener are narrowed when class 4, and
    ''' a class 4 web keeps Rc plus rho of its clear height. Without a stiffener the web is an
    ''' outstand with buckling factor 0.43; with one it is an internal plate under uniform
    ''' compression, with factor 4 and Psi 1.
    ''' </summary>
    Public Sub SectionEfficaceTe(ByVal hTe As Double, ByVal Bf As Double, ByVal Tf As Double,
                                 ByVal Tw As Double, ByVal Rc As Double, ByVal Br As Double, ByVal Tr As Double,
                                 ByVal FyMemb As Double, ByVal Diametre As Double, ByRef AEffPhi As Double)
        Dim ClasseB, ClasseBr, ClasseAme As Integer
        Dim BEff, BrEff As Double

        ClasseB = ClasseSemelleComprimee(Bf, Tf, Tw, Rc, FyMemb, False)
        If ClasseB = 4 Then
            BEff = LargeurEfficaceSemelleComprimee(Bf, Tf, Tw, Rc, FyMemb)
        Else : BEff = Bf
        End If
        ' A stiffener of zero area is taken as class 1, so its width stays unchanged.
        If Br * Tr > 0 Then
            ClasseBr = ClasseSemelleComprimee(Br, Tr, Tw, 0, FyMemb, False)
        Else : ClasseBr = 1
        End If

        If ClasseBr = 4 Then
            BrEff = LargeurEfficaceSemelleComprimee(Br, Tr, Tw, 0, FyMemb)
        Else : BrEff = Br
        End If

        If Br * Tr = 0 Then
            ClasseAme = ClasseConsoleComprimee(hTe - Tf - Rc, Tw, FyMemb)
        Else
            ClasseAme = ClasseAmeTeOuvertureRaidie(Diametre, hTe, Tf, Tw, Rc, FyMemb, False)
        End If

        If ClasseAme = 4 Then
            If Br * Tr = 0 Then
                'cas sans raidisseur de bord

                Dim Epsilon, kSigma, RhoPhi As Double
                Dim hwPhi As Double

                kSigma = 0.43
                Epsilon = Math.Sqrt(235 / FyMemb)
                RhoPhi = ReductionLargeurEfficaceConsoleComprimee(hTe - Tf - Rc, Tw, Epsilon, kSigma)
                hwPhi = Rc + RhoPhi * (hTe - Tf - Rc)
                AEffPhi = BEff * Tf + Tw * hwPhi + 0.8584073464102069 * Rc * Rc / 2
            Else
                'cas avec raidisseur de bord
                Dim Epsilon, kSigma, RhoPhi As Double
                Dim hwPhi As Double

                kSigma = 4
                Epsilon = Math.Sqrt(235 / FyMemb)

                RhoPhi = ReductionLargeurEfficaceParoiInterne(hTe - Tf - Rc, Tw, Epsilon, 1, kSigma)
                hwPhi = Rc + RhoPhi * (hTe - Tf - Rc)

                AEffPhi = BEff * Tf + BrEff * Tr + Tw * hwPhi + 0.8584073464102069 * Rc * Rc / 2

            End If
        Else
            ' Without a class 4 web, the full web from the flange face is counted.
            AEffPhi = BEff * Tf + BrEff * Tr + Tw * (hTe - Tf) + 0.8584073464102069 * Rc * Rc / 2
        End If
    End Sub

    ''' <summary>
    ''' Effective second moment and moduli of a tee in bending, at the flange (WEffSem) and at the
    ''' stiffener side (WEffRing). The compressed plate, the flange for a positive MEd or the
    ''' stiffener for a negative one, is narrowed if class 4. The web's stress ratio comes from the
    ''' gross elastic centroid. A class 4 web is replaced by effective parts on each side before the
    ''' properties are recomputed.
    ''' </summary>
    Public Sub SectionEfficaceFlexionTe(ByVal MEd As Double, ByVal hTe As Double, ByVal Bf As Double, ByVal Tf As Double, _
                                        ByVal Tw As Double, ByVal Rc As Double, ByVal Br As Double, ByVal Tr As Double, ByVal FyMemb As Double, _
                                        ByRef IneEffY As Double, ByRef WEffSem As Double, ByRef WEffRing As Double)
        'Retourne l'inertie et les modules de flexion efficaces d'une section Te.
        Dim ClasseTeSem As Integer, ClasseTeRing As Integer
        Dim BEffTe As Double, BrEffTe As Double
        Dim APhi As Double, AvPhi As Double, zGTe As Double, InertieTe As Double, FForme As Double
        Dim ClasseAme As Integer
        Dim Epsilon As Double, Elancement As Double, kSigmaW As Double
        Dim Psi As Double
        Dim dSem As Double, dRing As Double

        'Largeur efficace de la semelle
        If MEd > 0 Then
            ClasseTeSem = ClasseSemelleComprimee(Bf, Tf, Tw, Rc, FyMemb, False)
        Else : ClasseTeSem = 1
        End If

        If ClasseTeSem = 4 Then
            BEffTe = LargeurEfficaceSemelleComprimee(Bf, Tf, Tw, Rc, FyMemb)
        Else : BEffTe = Bf
        End If

        'Largeur efficace du raidisseur
        If (MEd < 0 And Br * Tr > 0) Then
            ClasseTeRing = ClasseSemelleComprimee(Br, Tr, Tw, 0, FyMemb, False)
        Else : ClasseTeRing = 1
        End If

        If ClasseTeRing = 4 Then
            BrEffTe = LargeurEfficaceSemelleComprimee(Br, Tr, Tw, 0, FyMemb)
        Else : BrEffTe = Br
        End If

        ProprietesSectionTePhi(hTe, BEffTe, Tf, Tw, Rc, BrEffTe, Tr, APhi, AvPhi, zGTe, InertieTe, FForme)

        ClasseAme = 0
        If MEd > 0 Then
            If zGTe > Tr + hTe - Rc - Tf Then
                'axe neutre hors de l'âme
                ClasseAme = 1
            Else
                ' Psi is the stress at the stiffener end of the clear web over the stress at the
                ' fillet end. An axis above the clear web makes the web class 1.
                Psi = (Tr - zGTe) / (hTe + Tr - Tf - Rc - zGTe)
            End If
        ElseIf zGTe < Tr Then
            ClasseAme = 1
        Else
            ' For a negative moment the ratio is inverted; an MEd of zero also takes this branch.
            Psi = (hTe + Tr - Tf - Rc - zGTe) / (Tr - zGTe)
        End If

        ' Epsilon and Elancement are set only here, and the class 4 block below can run only after
        ' this block, so both are always defined there.
        If ClasseAme = 0 Then
            Epsilon = Math.Sqrt(235 / FyMemb)
            Elancement = (hTe - Tf - Rc) / Tw
            If Br * Tr > 0 Then
                ClasseAme = ClasseAmeTroisOuQuatre(Elancement, Epsilon, Psi)
            Else
                ClasseAme = ClasseConsoleTroisOuQuatre(Elancement, Epsilon, Psi, (MEd < 0), kSigmaW)
            End If
        End If

        If ClasseAme < 4 Then
            IneEffY = InertieTe
            dSem = hTe + Tr - zGTe
            dRing = zGTe
            WEffSem = IneEffY / dSem
            WEffRing = IneEffY / dRing
        Else
            'Ame de classe 4 : hauteurs efficaces côté semelle (hWS) et côté raidisseur (hWR)
            Dim hWR, hWS, Rho As Double
            If Br * Tr > 0 Then
                kSigmaW = CoefficientVoilementParoiComprimeeInterne(Psi)
                Rho = ReductionLargeurEfficaceParoiInterne(hTe - Tf - Rc, Tw, Epsilon, Psi, kSigmaW)
                If MEd > 0 Then
                    If Psi > 0 Then
                        ' Stiffened web with Psi above zero: the effective height is split into
                        ' 2/(5-Psi) next to the compressed flange and (3-Psi)/(5-Psi) toward the
                        ' stiffener.
                        hWS = 2 / (5 - Psi) * Rho * (hTe - Tf - Rc) + Rc
                        hWR = (3 - Psi) / (5 - Psi) * Rho * (hTe - Tf - Rc)
                    Else
                        ' With Psi at zero or below, 40% of the effective compressed height goes
                        ' by the flange and 60%, plus the tensile height, by the stiffener.
                        ' Example: Psi -1, rho 0.8 and a clear web of 0.2 give hWS = 0.032 + Rc
                        ' and hWR = 0.148.
                        hWS = 0.4 * Rho * (hTe - Tf - Rc) / (1 - Psi) + Rc
                        hWR = (0.6 * Rho - Psi) * (hTe - Tf - Rc) / (1 - Psi)
                    End If
                ElseIf Psi > 0 Then
                    hWS = (3 - Psi) / (5 - Psi) * Rho * (hTe - Tf - Rc) + Rc
                    hWR = 2 / (5 - Psi) * Rho * (hTe - Tf - Rc)
                Else
                    hWS = (0.6 * Rho - Psi) * (hTe - Tf - Rc) / (1 - Psi) + Rc
                    hWR = 0.4 * Rho * (hTe - Tf - Rc) / (1 - Psi)
                End If
            Else
                ' Passing Elancement with a thickness of 1 gives the same slenderness ratio.
                ' kSigmaW is the value that ClasseConsoleTroisOuQuatre wrote.
                Rho = ReductionLargeurEfficaceConsoleComprimee(Elancement, 1, Epsilon, kSigmaW)
                If MEd > 0 Then
                    If Psi > 0 Then
                        hWR = 0
                        hWS = Rho * (hTe - Tf - Rc) + Rc
                    Else
                        hWS = Rho * (hTe - Tf - Rc) / (1 - Psi) + Rc
                        hWR = Rho * (hTe - Tf - Rc) * -Psi / (1 - Psi)
                    End If
                ElseIf Psi > 0 Then
                    hWS = Rc + Rho * (hTe - Tf - Rc)
                    hWR = 0
                Else
                    hWS = (Rho - Psi) * (hTe - Tf - Rc) / (1 - Psi) + Rc
                    hWR = 0
                End If
            End If

            ProprietesSectionEfficaceTePhi(hTe, BEffTe, Tf, Tw, Rc, hWS, hWR, Br, Tr, APhi, zGTe, IneEffY)
            dSem = hTe + Tr - zGTe
            If Br * Tr > 0 Then
                dRing = zGTe
            ElseIf MEd > 0 Then
                dRing = zGTe
            Else
                ' For an unstiffened tee under a negative moment, the lower fibre is taken at the
                ' lower end of the effective web, hTe - hWS - Tf above the base.
                dRing = zGTe - (hTe - hWS - Tf)
            End If
            WEffSem = IneEffY / dSem
            WEffRing = IneEffY / dRing
        End If
    End Sub
#End Region
#Region "Classification des sections TE Phi. Propriétés réduites d'un ame de classe 4."
#Region "Classification d'une  section TEphi, membrure +raidisseurs trasnversaux + Raidisseurs de bord"
    ''' <summary>
    ''' Class 2, 3 or 4 of an unstiffened tee web at an opening. If 0.7*Diametre is within 32*eps*Tw
    ''' the web is class 2. Otherwise the web height below the flange is compared with a minimum
    ''' height that grows as 0.7*Diametre passes the 32 and then the 36*eps*Tw bounds.
    ''' </summary>
    Public Function ClasseAmeTeOuvertureNonRaidie(ByVal Diametre As Double, ByVal hTe As Double, ByVal Tf As Double, ByVal Tw As Double, ByVal FyMemb As Double, lIncendie As Boolean) As Integer
        'retourne la classe de l'âme d'une section Te dans le cas ou elle n'est pas raidie
        Dim ClasseIntSym As Integer, eps As Double
        Dim hTEMin As Double
        If lIncendie Then
            eps = REDUCTIONEPSILONFIRE * Math.Sqrt(235 / FyMemb)
        Else
            eps = Math.Sqrt(235 / FyMemb)
        End If

        If 0.7 * Diametre <= 32 * eps * Tw Then
            ClasseIntSym = 2
        Else
            ' Example: eps 1, Tw 0.01 and Diametre 0.6 give 0.42 against 0.32, so hTEMin =
            ' 0.1/sqrt(1 - 0.58) = 0.154. A web up to 0.154 tall stays class 2.
            hTEMin = 10 * eps * Tw / Math.Sqrt(1 - (32 * eps * Tw / 0.7 / Diametre) ^ 2)
            If hTe - Tf <= hTEMin Then
                ClasseIntSym = 2
            ElseIf 0.7 * Diametre <= 36 * eps * Tw Then
                ClasseIntSym = 3
            Else
                hTEMin = 14 * eps * Tw / Math.Sqrt(1 - (36 * eps * Tw / 0.7 / Diametre) ^ 2)
                If hTe - Tf <= hTEMin Then
                    ClasseIntSym = 3
                Else
                    ClasseIntSym = 4
                End If
            End If
        End If

        Return ClasseIntSym
    End Function
    ''' <summary>
    ''' Class of a stiffened tee web, from its clear slenderness (hTe - Tf - Rc)/Tw against 33, 38
    ''' and 42 times eps.
    ''' </summary>
    Public Function ClasseAmeTeOuvertureRaidie(ByVal Diametre As Double, ByVal hTe As Double, ByVal Tf As Double, ByVal Tw As Double, ByVal Rc As Double, ByVal FyMemb As Double, ByVal lIncendie As Boolean) As Integer
        'retourne la classe de l'âme d'une section Te dans le cas ou elle possède un raidisseur
        Dim ClasseIntSym As Integer, eps As Double, lambda As Double
        ClasseIntSym = 1
        If lIncendie Then
            eps = REDUCTIONEPSILONFIRE * Math.Sqrt(235 / FyMemb)
        Else
            eps = Math.Sqrt(235 / FyMemb)
        End If
        lambda = (hTe - Tf - Rc) / Tw

        If lambda > 33 * eps Then
            ClasseIntSym = 2
            If lambda > 38 * eps Then
                ClasseIntSym = 3
                If lambda > 42 * eps Then
                    ClasseIntSym = 4
                End If
            End If
        End If

        Return ClasseIntSym
    End Function
    ''' <summary>
    ''' Class of an opening's tee. A negative NEd gives class 1 outright; otherwise it is the
    ''' largest of the flange, web and stiffener classes.
    ''' </summary>
    Public Function ClasseTeMembrure(ByVal NEd As Double, ByVal HTe As Double, ByVal Bf As Double, ByVal Tf As Double, ByVal Tw As Double, ByVal Rc As Double, ByVal Br As Double, ByVal Tr As Double, ByVal Diametre As Double, ByVal FyMemb As Double, ByVal lIncendie As Boolean) As Integer
        'Retourne la classe d'une membrure ouverte
        Dim ClasseCond As Integer
        Dim ClasseSemelle As Integer
        Dim ClasseAmeM As Integer
        Dim ClasseRaid As Integer


        If NEd < 0 Then
            'section à priori tendue
            ClasseCond = 1
        Else
            ClasseSemelle = ClasseSemelleComprimee(Bf, Tf, Tw, Rc, FyMemb, lIncendie)
            ClasseCond = ClasseSemelle


            If Br * Tr > 0 Then
                ClasseAmeM = ClasseAmeTeOuvertureRaidie(Diametre, HTe, Tf, Tw, Rc, FyMemb, lIncendie)
            Else
                ClasseAmeM = ClasseAmeTeOuvertureNonRaidie(Diametre, HTe, Tf, Tw, FyMemb, lIncendie)
            End If
            ClasseCond = Math.Max(ClasseCond, ClasseAmeM)
            If Br * Tr > 0 Then
                ClasseRaid = ClasseSemelleComprimee(Br, Tr, Tw, 0, FyMemb, lIncendie)
                ClasseCond = Math.Max(ClasseCond, ClasseRaid)
            End If
        End If

        Return ClasseCond
    End Function
#End Region
#Region "Propriétés réduites d'un ame de classe 4"
    ''' <summary>
    ''' Plastic axial resistance of the same stiffened tee as ProprietesPlastiquesSectionTePhi, with
    ''' web and fillets reduced by Reduction.
    ''' </summary>
    Public Function EffortNormalPlastiqueSectionTePhi(ByVal hTe As Double, ByVal Bf As Double, ByVal TfPhi As Double, ByVal Tw As Double, ByVal Rc As Double,
                                                      ByVal Br As Double, ByVal Tr As Double, ByVal FyMemb As Double, ByVal FyRaid As Double, ByVal Reduction As Double) As Double
        Dim A(3) As Double
        Dim NRd(3) As Double
        Dim somme As Double
        Dim i As Integer

        A(0) = Br * Tr
        NRd(0) = A(0) * FyRaid * 1000000.0
        'âme seule, hors congés
        A(1) = (hTe - TfPhi - Rc) * Tw
        NRd(1) = A(1) * (1 - Reduction) * FyMemb * 1000000.0

        A(2) = 0.42920367320510344 * Rc ^ 2 + Rc * Tw
        NRd(2) = A(2) * (1 - Reduction) * FyMemb * 1000000.0

        A(3) = TfPhi * Bf
        NRd(3) = A(3) * FyMemb * 1000000.0

        somme = 0
        For i = 0 To 3
            somme = somme + NRd(i)
        Next
        EffortNormalPlastiqueSectionTePhi = somme

    End Function
#End Region
    ''' <summary>
    ''' Plastic moment carried by the flanges alone: the weaker flange force times the distance
    ''' between the flange mid-planes. The compressed flange's width is capped at 28*Epsilon*Tf +
    ''' 2*Rc + Tw. Unlike the other routines, strengths are not multiplied by 1000000.
    ''' </summary>
    Public Function MomentPlastiqueSemelles(ByVal hSection As Double, ByVal BfSup As Double, ByVal BfInf As Double, ByVal TfSup As Double, ByVal TfInf As Double, _
                                            ByVal TwSup As Double, ByVal TwInf As Double, ByVal RcSup As Double, ByVal RcInf As Double, ByVal FySup As Double, ByVal FyInf As Double, ByVal Moment As Double, ByVal GammaM0 As Double) As Double
        'Retourne le moment plastique de la paire de semelles.
        Dim BfMin As Double, BfMax As Double, Epsilon As Double
        Dim NRd1 As Double, NRd2 As Double, NRdMin As Double, dCentrePlastique As Double, MomentPSemelles As Double
        If Moment > 0 Then
            'Calcul du Bef de la semelle supérieure
            Epsilon = Math.Sqrt(235 / FySup)
            ' Example: Tf 0.02, Epsilon 0.81, Rc 0.02 and Tw 0.01 cap the width at 0.454 + 0.05 =
            ' 0.504.
            BfMin = BfInf : BfMax = Math.Min(BfSup, 28 * Epsilon * TfSup + 2 * RcSup + TwSup)
        Else
            'Calcul du Bef de la semelle inférieure
            Epsilon = Math.Sqrt(235 / FyInf)
            BfMax = BfSup : BfMin = Math.Min(BfInf, 28 * Epsilon * TfInf + 2 * RcInf + TwInf)
        End If
        NRd1 = BfMin * TfInf * FyInf / GammaM0
        NRd2 = BfMax * TfSup * FySup / GammaM0
        NRdMin = Math.Min(NRd1, NRd2)
        dCentrePlastique = hSection - TfInf / 2 - TfSup / 2
        MomentPSemelles = NRdMin * dCentrePlastique

        MomentPlastiqueSemelles = MomentPSemelles
    End Function


#End Region
#Region "Modules de flexion efficaces"
    ''' <summary>
    ''' Fills one participating slab width per beam section, from the section's position. The array
    ''' is reallocated, so any earlier contents are lost.
    ''' </summary>
    Public Sub InitialiseLargeurEfficaceDalle(ByVal MyBeam As Cls_Beam, ByRef LDalleSec() As Double)
        'Initialisation des largeurs efficaces de dalle béton.
        ReDim LDalleSec(MyBeam.nSec - 1)
        Dim iSec As Integer
        Dim xi As Double
        For iSec = 0 To MyBeam.nSec - 1
            xi = MyBeam.xSec(iSec)
            LDalleSec(iSec) = LargeurParticipanteMixte(xi, MyBeam.PorteeH, MyBeam)
        Next
    End Sub
    ''' <summary>
    ''' For each beam section, sets the slab width and the slab thickness that can actually work. If
    ''' the shear connection exceeds the smaller of the concrete and steel resistances, the full
    ''' resistant thickness is used. Otherwise the thickness is reduced until its concrete force
    ''' equals the connection resistance.
    ''' </summary>
    Public Sub InitialiseDimensionsDalle(ByVal MyBeam As Cls_Beam, ByVal CoefGammaM As Double, ByVal CoefGammaC As Double, ByVal CoefGammaVRd1 As Double, ByVal CoefGammaVRd2 As Double, ByRef LDalleSec() As Double, ByRef EDalleSec() As Double)
        'Initialisation des largeurs efficaces de dalle béton et de leur épaisseur.
        Dim iSec As Integer
        Dim xi As Double
        Dim NcRd As Double, NvRd As Double, NvRd1 As Double, NvRd2 As Double
        Dim Fck As Double, NcVRd As Double

        ReDim LDalleSec(MyBeam.nSec - 1), EDalleSec(MyBeam.nSec - 1)
        Fck = MyBeam.Dalle.Beton.ResistanceCompression
        For iSec = 0 To MyBeam.nSec - 1
            xi = MyBeam.xSec(iSec)
            LDalleSec(iSec) = LargeurParticipanteMixte(xi, MyBeam.PorteeH, MyBeam)
            ' A section with no participating width gets no slab thickness and skips the
            ' resistance calls.
            If LDalleSec(iSec) = 0 Then
                EDalleSec(iSec) = 0
            Else
                'calcul de la résistance au cisaillement de la connexion
                NvRd2 = ResistanceConnexionMixte(xi, MyBeam.PorteeH, MyBeam.Dalle, CoefGammaVRd1, CoefGammaVRd2, False, True)
                NvRd1 = ResistanceConnexionMixte(xi, MyBeam.PorteeH, MyBeam.Dalle, CoefGammaVRd1, CoefGammaVRd2, False, False)
                NvRd = Math.Min(NvRd1, NvRd2)

                'Calcul de la Résistance de compression du béton
                NcVRd = CalculResistanceBeton(xi, LDalleSec(iSec), MyBeam.Dalle, CoefGammaC)

                'Calcul de la résistance de traction de l'acier
                NcRd = CalculResistanceAcierOuverture(MyBeam, CoefGammaM, 0.0, 0.0)

                ' The reduced thickness is NvRd*CoefGammaC/(0.85*Fck*width*1000000). Example: NvRd
                ' 1.0e6, CoefGammaC 1.5, Fck 30 and width 2 give 1.5e6/5.1e7 = 0.029.
                If NvRd > Math.Min(NcRd, NcVRd) Then
                    'Dalle complete
                    EDalleSec(iSec) = MyBeam.Dalle.EpaisseurResistante()
                Else
                    'Dalle réduite
                    EDalleSec(iSec) = NvRd * CoefGammaC / (0.85 * Fck * LDalleSec(iSec) * 1000000.0)
                End If

            End If

        Next
    End Sub
    ''' <summary>
    ''' Columns 1 and 2 hold the widths on the two sides, from the flags True and False, and column
    ''' 0 holds their sum.
    ''' </summary>
    Public Sub InitialiseDimensionsDalleGD(ByVal MyBeam As Cls_Beam, ByRef LDalleSec(,) As Double)
        'Initialisation des largeurs efficaces de dalle béton de part et d'autre de la poutre.
        ReDim LDalleSec(MyBeam.nSec - 1, 2)
        Dim iSec As Integer
        Dim xi As Double
        For iSec = 0 To MyBeam.nSec - 1
            xi = MyBeam.xSec(iSec)
            LDalleSec(iSec, 1) = LargeurParticipanteMixteGD(xi, MyBeam.PorteeH, MyBeam, True)
            LDalleSec(iSec, 2) = LargeurParticipanteMixteGD(xi, MyBeam.PorteeH, MyBeam, False)
            LDalleSec(iSec, 0) = LDalleSec(iSec, 1) + LDalleSec(iSec, 2)
        Next
    End Sub
    ''' <summary>
    ''' Plastic moment of the composite upper tee at each opening, only for beams of Type 5; other
    ''' types leave MplRdSup untouched. Closed-cell openings are skipped and keep zero. The tee
    ''' height is the upper member's height less half the diameter, and the slab uses its resistant
    ''' thickness above a gap of zDalle.
    ''' </summary>
    Public Sub MomentsPlastiquesTeSupMixtes(ByVal Mybeam As Cls_Beam, ByVal CoefGammaM As Double, ByVal CoefGammaC As Double, ByRef MplRdSup() As Double)
        'Retourne le moment plastique positif des Te supérieurs mixtes au droit des ouvertures.
        Dim FcK As Double
        Dim LDalle As Double
        Dim zDalle As Double
        Dim EDalle As Double
        Dim zANP As Double
        Dim MplRd As Double
        Dim zTe As Double
        Dim iOuv As Integer

        If Mybeam.Type <> 5 Then Exit Sub
        ReDim MplRdSup(Mybeam.Ouvertures.Count - 1)

        Dim FySem As Double, FyMembrures As Double

        ' Only the first value from LimitesFy is used, for every part of the tee.
        Mybeam.LimitesFy(FyMembrures, FySem)

        FcK = Mybeam.Dalle.Beton.ResistanceCompression

        EDalle = Mybeam.Dalle.EpaisseurResistante()
        zDalle = Mybeam.Dalle.Epaisseur - EDalle
        zTe = Mybeam.HMembSupOri - Mybeam.Diametre / 2

        For iOuv = 0 To Mybeam.Ouvertures.Count - 1
            ' Each remaining opening gets its own slab width. The argument 1000 in the call below
            ' serves only as a positive Moment, so that the slab is included.
            If Mybeam.Ouvertures(iOuv).Remplissage <> Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                'largeur participante de la dalle
                LDalle = LargeurParticipanteMixte(Mybeam.Ouvertures(iOuv).xPos, Mybeam.PorteeH, Mybeam)
                'moment plastique du Te mixte
                ProprietesPlastiqueTeMixte(zTe, Mybeam.SectionSup.Bf, Mybeam.SectionSup.Tf,
                                           Mybeam.SectionSup.Tw, Mybeam.SectionSup.Rc, LDalle, EDalle, zDalle, FyMembrures, FcK, CoefGammaM, CoefGammaC, 1000, zANP, MplRd)
                MplRdSup(iOuv) = MplRd
            End If
        Next

    End Sub
    ''' <summary>
    ''' Plastic axis and moment of a tee whose web starts at z 0, with fillets and a flange up to
    ''' hTe and a slab above for a positive Moment. The axis is searched upward through the web,
    ''' fillets, flange and then the slab. MplRd is returned as an absolute value.
    ''' </summary>
    Private Sub ProprietesPlastiqueTeMixte(ByVal hTe As Double, ByVal Bf As Double, ByVal Tf As Double, ByVal Tw As Double, ByVal Rc As Double,
                                           ByVal LDalle As Double, ByVal EDalle As Double, ByVal zDalle As Double, ByVal Fy As Double, ByVal FcK As Double,
                                           ByVal GammaM0 As Double, ByVal GammaC As Double, ByVal Moment As Double, ByRef zANP As Double, ByRef MplRd As Double)

        Dim A(3) As Double
        Dim NRd(3) As Double
        Dim Fyd(3) As Double
        Dim Proportion As Double
        Dim y, y2 As Double
        Dim zi(3) As Double
        Dim kConges As Double = 0.22336793894575213

        'Ame
        A(0) = (hTe - Tf - Rc) * Tw
        Fyd(0) = Fy * 1000000.0 / GammaM0
        zi(0) = (hTe - Tf - Rc) / 2
        NRd(0) = A(0) * Fyd(0)

        'Conges
        A(1) = Tw * Rc + 0.8584073464102069 * Math.Pow(Rc, 2) / 2
        Fyd(1) = Fy * 1000000.0 / GammaM0
        If A(1) = 0 Then
            y = 0
        Else
            y = (kConges * Rc * 0.8584073464102069 * Math.Pow(Rc, 2) / 2 + Rc / 2 * Tw * Rc) / A(1)
        End If
        zi(1) = hTe - Tf - y
        NRd(1) = A(1) * Fyd(1)

        'Semelle
        A(2) = Bf * Tf
        Fyd(2) = Fy * 1000000.0 / GammaM0
        zi(2) = hTe - Tf / 2
        NRd(2) = A(2) * Fyd(2)

        'Dalles
        If Moment > 0 Then
            A(3) = EDalle * LDalle
            Fyd(3) = 0.85 * FcK * 1000000.0 / GammaC
            zi(3) = hTe + zDalle + EDalle / 2
            NRd(3) = A(3) * Fyd(3)
        Else
            A(3) = 0 : Fyd(3) = 0
            zi(3) = 0 : NRd(3) = 0
        End If

        'Recherche de l'axe neutre plastique
        If NRd(0) > NRd(1) + NRd(2) + NRd(3) Then
            ' Axis in the web: Proportion is the share of the web's force below zANP, found by
            ' balancing it against the web above plus all higher parts.
            Proportion = (NRd(0) + NRd(1) + NRd(2) + NRd(3)) / (2 * NRd(0))
            zANP = (hTe - Tf - Rc) * Proportion
            y = zANP
            MplRd = Proportion * NRd(0) * (y - zANP / 2) + (1 - Proportion) * NRd(0) * ((hTe - Tf - Rc - zANP) / 2) + NRd(1) * (zi(1) - y) + NRd(2) * (zi(2) - y) + NRd(3) * (zi(3) - y) 'ame Comprimée
        ElseIf NRd(0) + NRd(1) > NRd(2) + NRd(3) Then
            Proportion = (NRd(1) + NRd(2) + NRd(3) - NRd(0)) / (2 * NRd(1))
            'calcul de la position de zANP
            ANPDansConges(Tw, Rc, 1 - Proportion, y, y2)
            zANP = hTe - Tf - y2
            y = zANP
            MplRd = NRd(0) * (y - zi(0)) + Proportion * NRd(1) * (Rc - y2) / 2 + (1 - Proportion) * NRd(1) * y2 / 2 + NRd(2) * (zi(2) - y) + NRd(3) * (zi(3) - y)
        ElseIf NRd(0) + NRd(1) + NRd(2) > NRd(3) Then
            Proportion = (NRd(2) + NRd(3) - NRd(1) - NRd(0)) / (2 * NRd(2))
            zANP = hTe - (1 - Proportion) * Tf
            y = zANP
            MplRd = NRd(0) * (y - zi(0)) + NRd(1) * (y - zi(1)) + Proportion * NRd(2) * Proportion * Tf / 2 + (1 - Proportion) * NRd(2) * (1 - Proportion) * Tf / 2 + NRd(3) * (zi(3) - y)
        Else
            ' Axis in the slab: the compressed depth from the slab top is the steel total divided
            ' by LDalle*Fyd(3). Example: 2.0e6 over 2*17e6 gives 0.059.
            zANP = hTe + zDalle + EDalle - (NRd(0) + NRd(1) + NRd(2)) / (LDalle * Fyd(3))
            y = zANP
            MplRd = NRd(0) * (y - zi(0)) + NRd(1) * (y - zi(1)) + NRd(2) * (y - zi(2)) + (hTe + zDalle + EDalle - zANP) * LDalle * Fyd(3) * ((hTe + zDalle + EDalle + zANP) / 2 - y)
        End If

        ' Taking the absolute value makes the result positive however the lever arms were signed.
        MplRd = Math.Abs(MplRd)

    End Sub
#End Region
End Module
