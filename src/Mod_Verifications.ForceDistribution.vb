Partial Module Mod_Verifications

    ''' <summary>
    ''' Builds one strucSectionsOuvertures per opening for a constant-height beam. For each opening
    ''' it tabulates the properties of the upper and lower tees at every whole degree of a cut angle
    ''' φ taken around the opening centre. The φ range of each tee depends only on the beam, so
    ''' every open cell gets the same angle count. Each tee is evaluated by ProprietesSectionTePhi,
    ''' with the cut depth and the flange thickness stretched by 1/cos φ. Closed cells are skipped
    ''' and keep unallocated arrays, so readers must test Remplissage before indexing them.
    ''' </summary>
    Private Sub InitialiseProprietesOuverturesPoutresHauteurConstante(ByVal MyBeam As Cls_Beam, _
                                        ByRef tabSectionsOuv() As strucSectionsOuvertures)

        ' ReDim to Count - 1 gives an empty array when the beam has no openings, and the loop
        ' below then does nothing.
        ReDim tabSectionsOuv(MyBeam.Ouvertures.Count - 1)

        Dim dP As Double
        Dim dPv As Double
        Dim dCos As Double
        Dim B_SECTION_SUP As Double
        Dim Tf_SECTION_SUP As Double
        Dim Tw_SECTION_SUP As Double
        Dim r_SECTION_SUP As Double
        Dim B_SECTION_INF As Double
        Dim Tf_SECTION_INF As Double
        Dim Tw_SECTION_INF As Double
        Dim r_SECTION_INF As Double
        Dim Espacement As Double = MyBeam.Espacement
        Dim H_Max_SUP As Double
        Dim H_Max_INF As Double
        Dim Inertie As Double
        Dim dG As Double
        Dim i As Integer
        Dim j As Integer
        Dim iZeroSup As Integer
        Dim iZeroInf As Integer
        Dim Phi As Double
        Dim PhiSup As Double
        Dim PhiInf As Double
        Dim longueur As Double
        Dim ring_rais As Double
        Dim ring_epai As Double
        Dim Φr As Double

        ' Converts one degree to radians; the angle tables step by exactly one degree.
        Const deg2rad As Double = 2 * Math.PI / 360

        B_SECTION_SUP = MyBeam.SectionSup.Bf
        Tf_SECTION_SUP = MyBeam.SectionSup.Tf
        Tw_SECTION_SUP = MyBeam.SectionSup.Tw
        r_SECTION_SUP = MyBeam.SectionSup.Rc

        B_SECTION_INF = MyBeam.SectionInf.Bf
        Tf_SECTION_INF = MyBeam.SectionInf.Tf
        Tw_SECTION_INF = MyBeam.SectionInf.Tw
        r_SECTION_INF = MyBeam.SectionInf.Rc

        ' The lower tee height is the lower member height, and the upper tee takes the rest of the
        ' original depth. The cut depth H - D/2 below shows that both are measured from the
        ' opening centre.
        H_Max_INF = MyBeam.HMembInfOri
        H_Max_SUP = MyBeam.HauteurOri - MyBeam.HMembInfOri

        ' Half the spacing divided by the tee height gives the largest cut angle that stays within
        ' half a pitch. With Espacement 600 and H_Max_SUP 250, atan(1.2) is about 50.2 degrees.
        PhiSup = Math.Atan(Espacement / (2 * H_Max_SUP))
        PhiInf = Math.Atan(Espacement / (2 * H_Max_INF))
        ' Floor turns the limit into a whole number of degrees, which then serves as the index of
        ' φ = 0. Tables run from 0 to 2*iZero with the centre in the middle; for example 50 gives
        ' 101 entries, with index 50 at φ = 0.
        iZeroSup = Math.Floor(PhiSup * 180 / (Math.PI))
        iZeroInf = Math.Floor(PhiInf * 180 / (Math.PI))

        For i = 0 To MyBeam.Ouvertures.Count - 1

            ' Closed cells have no hole, so no tee tables are built for them.
            If MyBeam.Ouvertures(i).Remplissage <> Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then

                longueur = MyBeam.Ouvertures(i).Diametre

                ' Only stiffened cells pass a ring width and thickness to the tee calculation;
                ' other open cells pass zero, which drops the ring terms.
                If MyBeam.Ouvertures(i).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE Then
                    ring_rais = MyBeam.RingWidth
                    ring_epai = MyBeam.RingEp
                Else
                    ring_rais = 0.0
                    ring_epai = 0.0
                End If

                ' The stored limits are the exact angles, while the tables stop at the floored
                ' degree just inside them.
                tabSectionsOuv(i).hMembSup = H_Max_SUP
                tabSectionsOuv(i).hMembInf = H_Max_INF
                tabSectionsOuv(i).PhiMinInf = -PhiInf
                tabSectionsOuv(i).PhiMaxInf = PhiInf
                tabSectionsOuv(i).PhiMinSup = -PhiSup
                tabSectionsOuv(i).PhiMaxSup = PhiSup
                tabSectionsOuv(i).iZeroSup = iZeroSup
                tabSectionsOuv(i).iZeroInf = iZeroInf
                tabSectionsOuv(i).nPhiSup = 2 * iZeroSup
                tabSectionsOuv(i).nPhiInf = 2 * iZeroInf
                ReDim tabSectionsOuv(i).hPhiSup(0 To 2 * iZeroSup)
                ReDim tabSectionsOuv(i).hPhiInf(0 To 2 * iZeroInf)
                ReDim tabSectionsOuv(i).dGPhiSup(0 To 2 * iZeroSup)
                ReDim tabSectionsOuv(i).dGPhiInf(0 To 2 * iZeroInf)
                ReDim tabSectionsOuv(i).InertieYSup(0 To 2 * iZeroSup)
                ReDim tabSectionsOuv(i).InertieYInf(0 To 2 * iZeroInf)
                ReDim tabSectionsOuv(i).APhiSup(0 To 2 * iZeroSup)
                ReDim tabSectionsOuv(i).AphiInf(0 To 2 * iZeroInf)
                ReDim tabSectionsOuv(i).AvPhiSup(0 To 2 * iZeroSup)
                ReDim tabSectionsOuv(i).AvPhiInf(0 To 2 * iZeroInf)
                ReDim tabSectionsOuv(i).FFormeSup(0 To 2 * iZeroSup)
                ReDim tabSectionsOuv(i).FFormeInf(0 To 2 * iZeroInf)

                tabSectionsOuv(i).hPhiSup(iZeroSup) = H_Max_SUP - longueur / 2
                tabSectionsOuv(i).hPhiInf(iZeroInf) = H_Max_INF - longueur / 2


                ' The cut is symmetric about the vertical axis, so one evaluation at +j fills both
                ' index iZero + j and index iZero - j. Example with H_Max_SUP 300 and diameter
                ' 400: at 30 degrees the cut depth is 300/0.866 - 200 = 146.4, against 100 at φ =
                ' 0.
                For j = 1 To iZeroSup
                    Phi = j * deg2rad
                    ' dCos also divides the flange thickness in the call below, because an
                    ' inclined cut crosses the flange along a longer path.
                    dCos = Math.Cos(Phi)
                    tabSectionsOuv(i).hPhiSup(iZeroSup + j) = H_Max_SUP / dCos - longueur / 2
                    tabSectionsOuv(i).hPhiSup(iZeroSup - j) = tabSectionsOuv(i).hPhiSup(iZeroSup + j)

                    ProprietesSectionTePhi(tabSectionsOuv(i).hPhiSup(iZeroSup + j), B_SECTION_SUP, Tf_SECTION_SUP / dCos, Tw_SECTION_SUP, _
                                           r_SECTION_SUP, ring_rais, ring_epai, dP, dPv, dG, Inertie, Φr)

                    tabSectionsOuv(i).InertieYSup(iZeroSup + j) = Inertie
                    tabSectionsOuv(i).InertieYSup(iZeroSup - j) = Inertie
                    tabSectionsOuv(i).APhiSup(iZeroSup + j) = dP
                    tabSectionsOuv(i).APhiSup(iZeroSup - j) = dP
                    tabSectionsOuv(i).AvPhiSup(iZeroSup + j) = dPv
                    tabSectionsOuv(i).AvPhiSup(iZeroSup - j) = dPv
                    ' The dG returned for the tee is shifted by half the diameter minus the ring
                    ' thickness before it is stored. The same shift is used at every angle and for
                    ' the scalar dGSup, so all stored values share one reference.
                    tabSectionsOuv(i).dGPhiSup(iZeroSup + j) = dG + longueur / 2 - ring_epai
                    tabSectionsOuv(i).dGPhiSup(iZeroSup - j) = dG + longueur / 2 - ring_epai
                    tabSectionsOuv(i).FFormeSup(iZeroSup + j) = Φr
                    tabSectionsOuv(i).FFormeSup(iZeroSup - j) = Φr

                Next

                ' The centre entry is computed after the loop with the plain flange thickness,
                ' since cos 0 is 1. It also supplies the scalar dGSup.
                tabSectionsOuv(i).hPhiSup(iZeroSup) = H_Max_SUP - longueur / 2
                ProprietesSectionTePhi(tabSectionsOuv(i).hPhiSup(iZeroSup), B_SECTION_SUP, Tf_SECTION_SUP, Tw_SECTION_SUP, _
                     r_SECTION_SUP, ring_rais, ring_epai, dP, dPv, dG, Inertie, Φr)
                tabSectionsOuv(i).InertieYSup(iZeroSup) = Inertie
                tabSectionsOuv(i).APhiSup(iZeroSup) = dP
                tabSectionsOuv(i).AvPhiSup(iZeroSup) = dPv
                tabSectionsOuv(i).dGSup = dG + longueur / 2 - ring_epai
                tabSectionsOuv(i).dGPhiSup(iZeroSup) = dG + longueur / 2 - ring_epai
                tabSectionsOuv(i).FFormeSup(iZeroSup) = Φr


                ' Same construction for the lower tee, using its own section data and angle count
                ' iZeroInf.
                For j = 1 To iZeroInf
                    Phi = j * deg2rad
                    dCos = Math.Cos(Phi)
                    tabSectionsOuv(i).hPhiInf(iZeroInf + j) = H_Max_INF / Math.Cos(Phi) - longueur / 2
                    tabSectionsOuv(i).hPhiInf(iZeroInf - j) = tabSectionsOuv(i).hPhiInf(iZeroInf + j)
                    ProprietesSectionTePhi(tabSectionsOuv(i).hPhiInf(iZeroInf + j), B_SECTION_INF, Tf_SECTION_INF / dCos, Tw_SECTION_INF, _
                                           r_SECTION_INF, ring_rais, ring_epai, dP, dPv, dG, Inertie, Φr)
                    tabSectionsOuv(i).InertieYInf(iZeroInf + j) = Inertie
                    tabSectionsOuv(i).InertieYInf(iZeroInf - j) = Inertie
                    tabSectionsOuv(i).AphiInf(iZeroInf + j) = dP
                    tabSectionsOuv(i).AphiInf(iZeroInf - j) = dP
                    tabSectionsOuv(i).AvPhiInf(iZeroInf + j) = dPv
                    tabSectionsOuv(i).AvPhiInf(iZeroInf - j) = dPv
                    tabSectionsOuv(i).dGPhiInf(iZeroInf + j) = dG + longueur / 2 - ring_epai
                    tabSectionsOuv(i).dGPhiInf(iZeroInf - j) = dG + longueur / 2 - ring_epai
                    tabSectionsOuv(i).FFormeInf(iZeroInf + j) = Φr
                    tabSectionsOuv(i).FFormeInf(iZeroInf - j) = Φr
                Next

                ' Centre entry for the lower tee, which also provides dGInf.
                tabSectionsOuv(i).hPhiInf(iZeroInf) = H_Max_INF - longueur / 2
                ProprietesSectionTePhi(tabSectionsOuv(i).hPhiInf(iZeroInf), B_SECTION_INF, Tf_SECTION_INF, Tw_SECTION_INF, _
                r_SECTION_INF, ring_rais, ring_epai, dP, dPv, dG, Inertie, Φr)
                tabSectionsOuv(i).InertieYInf(iZeroInf) = Inertie
                tabSectionsOuv(i).AphiInf(iZeroInf) = dP
                tabSectionsOuv(i).AvPhiInf(iZeroInf) = dPv
                tabSectionsOuv(i).dGInf = dG + longueur / 2 - ring_epai
                tabSectionsOuv(i).dGPhiInf(iZeroInf) = dG + longueur / 2 - ring_epai
                tabSectionsOuv(i).FFormeInf(iZeroInf) = Φr

            End If

        Next
    End Sub

    ''' <summary>
    ''' Variable-height counterpart that fills the same tables. Here each opening gets its own angle
    ''' range, taken from the local depths on either side, and the cut depth includes the beam
    ''' slope. The upper and lower tees share one angle grid and one cut depth per angle. The loop
    ''' runs upward from the most negative angle instead of mirroring about zero.
    ''' </summary>
    Private Sub InitialiseProprietesOuverturesPoutresHauteurVariable(ByVal MyBeam As Cls_Beam, _
                                     ByRef tabSectionsOuv() As strucSectionsOuvertures)

        ReDim tabSectionsOuv(MyBeam.Ouvertures.Count - 1)
        Dim dPente As Double
        Dim dPenteOuv As Double
        Dim dSigne As Double
        Dim B_SECTION_SUP As Double
        Dim Tf_SECTION_SUP As Double
        Dim Tw_SECTION_SUP As Double
        Dim r_SECTION_SUP As Double
        Dim B_SECTION_INF As Double
        Dim Tf_SECTION_INF As Double
        Dim Tw_SECTION_INF As Double
        Dim r_SECTION_INF As Double
        Dim Espacement As Double = MyBeam.Espacement
        Dim hSup As Double
        Dim hInf As Double
        Dim InertieY As Double
        Dim APhi As Double
        Dim AvPhi As Double
        Dim j As Integer
        Dim i As Integer
        Dim iZeroSup As Integer
        Dim iZeroInf As Integer
        Dim Phi As Double
        Dim hmin As Double
        Dim hMax As Double
        Dim longueur As Double
        Dim ring_rais As Double
        Dim ring_epai As Double
        Dim dCos As Double
        Dim dCosPente As Double
        Dim dG As Double
        Dim Φr As Double

        Const deg2rad As Double = 2 * Math.PI / 360

        B_SECTION_SUP = MyBeam.SectionSup.Bf
        Tf_SECTION_SUP = MyBeam.SectionSup.Tf
        Tw_SECTION_SUP = MyBeam.SectionSup.Tw
        r_SECTION_SUP = MyBeam.SectionSup.Rc

        B_SECTION_INF = MyBeam.SectionInf.Bf
        Tf_SECTION_INF = MyBeam.SectionInf.Tf
        Tw_SECTION_INF = MyBeam.SectionInf.Tw
        r_SECTION_INF = MyBeam.SectionInf.Rc


        ' Chooses the slope used in the cut-depth formula. Type 2 picks it according to which line
        ' stays horizontal. Type 3 uses the flange-minus-neutral-axis angle and sets dSigne to -1,
        ' so the slope reverses past mid-span. Other types leave dPente and dSigne at zero, so
        ' every cut is computed with no slope.
        Select Case MyBeam.Type
            Case 2
                Select Case MyBeam.ConfigurationHV
                    Case Cls_Beam.Enu_ConfigurationHVariable.AxeNeutreHorinzontal
                        dPente = MyBeam.AlphaAxeNeutre
                    Case Cls_Beam.Enu_ConfigurationHVariable.SemelleInfHorizontale
                        dPente = MyBeam.AlphaSemelleSup - MyBeam.AlphaAxeNeutre
                    Case Cls_Beam.Enu_ConfigurationHVariable.SemelleSupHorizontale
                        dPente = -(MyBeam.AlphaSemelleInf - MyBeam.AlphaAxeNeutre)
                End Select
                dSigne = 1.0
            Case 3
                dPente = MyBeam.AlphaSemelleSup - MyBeam.AlphaAxeNeutre
                dSigne = -1.0
        End Select

        For i = 0 To MyBeam.Ouvertures.Count - 1

            ' Closed cells are skipped and keep unallocated arrays, as in the constant-height
            ' case.
            If MyBeam.Ouvertures(i).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
            Else

                longueur = MyBeam.Ouvertures(i).Diametre

                'juste apres l'ouverture gauche
                If i = 0 Then
                    hMax = Espacement - longueur
                Else
                    hMax = Espacement - longueur / 2 - MyBeam.Ouvertures(i - 1).Diametre / 2
                End If

                ' hmin does the same on the right; the last opening uses its own diameter.
                If i = MyBeam.Ouvertures.Count - 1 Then
                    hmin = Espacement - longueur
                Else
                    hmin = Espacement - longueur / 2 - MyBeam.Ouvertures(i + 1).Diametre / 2

                End If

                ' Count / 2 is floating division, so with 5 openings indexes 3 and 4 take dSigne *
                ' dPente. With dSigne 1 this changes nothing.
                If i >= MyBeam.Ouvertures.Count / 2 Then
                    dPenteOuv = dSigne * dPente
                Else
                    dPenteOuv = dPente
                End If

                If MyBeam.Ouvertures(i).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE Then
                    ring_rais = MyBeam.RingWidth
                    ring_epai = MyBeam.RingEp
                Else
                    ring_rais = 0.0
                    ring_epai = 0.0
                End If

                ' Gets the two member heights at the opening centre; only their sum hben enters
                ' the cut-depth formula.
                MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(i).xPos, tabSectionsOuv(i).hMembSup, tabSectionsOuv(i).hMembInf)

                Dim hben As Double = tabSectionsOuv(i).hMembSup + tabSectionsOuv(i).hMembInf

                ' Depths half a spacing to each side. The output order does not matter, because
                ' only the sum is kept.
                MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(i).xPos - Espacement / 2, hInf, hSup)
                Dim hIG As Double = hInf + hSup
                MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(i).xPos + Espacement / 2, hInf, hSup)
                Dim hID As Double = hInf + hSup

                ' The left limit uses the left post and depth, and the right limit the right ones,
                ' so the angle range can be unsymmetric on a tapered beam.
                Dim phaDeb As Double = Math.Atan((longueur + hMax) / hIG)
                Dim phaFin As Double = Math.Atan((longueur + hmin) / hID)

                tabSectionsOuv(i).PhiMinInf = -phaDeb
                tabSectionsOuv(i).PhiMaxInf = phaFin
                tabSectionsOuv(i).PhiMinSup = -phaDeb
                tabSectionsOuv(i).PhiMaxSup = phaFin
                ' iZeroInf counts whole degrees on the left side and iZeroSup on the right. Both
                ' tees then use iZeroInf as the index of φ = 0 and iZeroInf + iZeroSup as the last
                ' index.
                iZeroInf = Math.Floor(phaDeb * 180 / (Math.PI))
                iZeroSup = Math.Floor(phaFin * 180 / (Math.PI))

                tabSectionsOuv(i).iZeroSup = iZeroInf
                tabSectionsOuv(i).iZeroInf = iZeroInf
                tabSectionsOuv(i).nPhiSup = iZeroInf + iZeroSup
                tabSectionsOuv(i).nPhiInf = iZeroInf + iZeroSup
                ReDim tabSectionsOuv(i).hPhiSup(0 To tabSectionsOuv(i).nPhiSup)
                ReDim tabSectionsOuv(i).hPhiInf(0 To tabSectionsOuv(i).nPhiInf)
                ReDim tabSectionsOuv(i).dGPhiSup(0 To tabSectionsOuv(i).nPhiSup)
                ReDim tabSectionsOuv(i).dGPhiInf(0 To tabSectionsOuv(i).nPhiInf)
                ReDim tabSectionsOuv(i).InertieYSup(0 To tabSectionsOuv(i).nPhiSup)
                ReDim tabSectionsOuv(i).InertieYInf(0 To tabSectionsOuv(i).nPhiInf)
                ReDim tabSectionsOuv(i).APhiSup(0 To tabSectionsOuv(i).nPhiSup)
                ReDim tabSectionsOuv(i).AphiInf(0 To tabSectionsOuv(i).nPhiInf)
                ReDim tabSectionsOuv(i).AvPhiSup(0 To tabSectionsOuv(i).nPhiSup)
                ReDim tabSectionsOuv(i).AvPhiInf(0 To tabSectionsOuv(i).nPhiInf)

                ReDim tabSectionsOuv(i).FFormeSup(0 To tabSectionsOuv(i).nPhiSup)
                ReDim tabSectionsOuv(i).FFormeInf(0 To tabSectionsOuv(i).nPhiInf)

                ' Index j stands for the angle j - iZeroSup degrees, in one-degree steps.
                For j = 0 To tabSectionsOuv(i).nPhiSup
                    Phi = (j - tabSectionsOuv(i).iZeroSup) * deg2rad
                    dCos = Math.Cos(Phi)
                    dCosPente = Math.Cos(dPenteOuv + Phi)
                    ' With zero slope the bracket is 2 and the depth reduces to hben / (2 cos φ) -
                    ' D/2, the constant-height form. A slope weights the two cosines differently,
                    ' so the depth grows faster on one side. Example: hben 600, D 400, φ = 0 and
                    ' slope 0 give 300 - 200 = 100.
                    tabSectionsOuv(i).hPhiSup(j) = (hben / (4 * dCos)) * (1 + (Math.Cos(Phi - dPenteOuv) / Math.Cos(Phi + dPenteOuv))) - longueur / 2
                    ' The flange thickness is divided by cos(slope + φ), which measures the cut's
                    ' inclination relative to the sloped flange rather than to the vertical.
                    ProprietesSectionTePhi(tabSectionsOuv(i).hPhiSup(j), B_SECTION_SUP, Tf_SECTION_SUP / dCosPente, Tw_SECTION_SUP, _
                                         r_SECTION_SUP, ring_rais, ring_epai, APhi, AvPhi, dG, InertieY, Φr)


                    tabSectionsOuv(i).InertieYSup(j) = InertieY
                    tabSectionsOuv(i).APhiSup(j) = APhi
                    tabSectionsOuv(i).AvPhiSup(j) = AvPhi
                    tabSectionsOuv(i).dGPhiSup(j) = dG + longueur / 2 - ring_epai
                    tabSectionsOuv(i).FFormeSup(j) = Φr


                    ' The lower tee reuses the upper cut depth and differs only in its section
                    ' dimensions.
                    tabSectionsOuv(i).hPhiInf(j) = tabSectionsOuv(i).hPhiSup(j)
                    ProprietesSectionTePhi(tabSectionsOuv(i).hPhiInf(j), B_SECTION_INF, Tf_SECTION_INF / dCosPente, Tw_SECTION_INF, _
                                         r_SECTION_INF, ring_rais, ring_epai, APhi, AvPhi, dG, InertieY, Φr)


                    tabSectionsOuv(i).InertieYInf(j) = InertieY
                    tabSectionsOuv(i).AphiInf(j) = APhi
                    tabSectionsOuv(i).AvPhiInf(j) = AvPhi
                    tabSectionsOuv(i).dGPhiInf(j) = dG + longueur / 2 - ring_epai
                    tabSectionsOuv(i).FFormeInf(j) = Φr

                    ' The scalar lever arms are taken at the index of φ = 0.
                    If j = tabSectionsOuv(i).iZeroSup Then
                        tabSectionsOuv(i).dGSup = tabSectionsOuv(i).dGPhiSup(j)
                        tabSectionsOuv(i).dGInf = tabSectionsOuv(i).dGPhiInf(j)
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Splits the bending moment at each opening into axial forces in the upper tee, lower tee and
    ''' slab of a composite beam. Under a sagging moment each force is its plastic value scaled by
    ''' Moment / MomentRd. Under a hogging moment the slab takes nothing and the two tees form a
    ''' couple. Both columns of NmSup and NmInf get the same value.
    ''' </summary>
    Public Sub RepartitionMixte(ByVal MyBeam As Cls_Beam, _
                                ByVal Moments() As Double, _
                                ByVal MomentsRd() As Double, _
                                ByVal NRdSup() As Double, _
                                ByVal NRdInf() As Double, _
                                ByVal NRdDalle() As Double, _
                                ByVal dGSup() As Double, _
                                ByVal dGInf() As Double, _
                                ByRef NmSup(,) As Double, _
                                ByRef NmInf(,) As Double, _
                                ByRef NmDalle() As Double)

        Dim i As Integer
        Dim j As Integer
        Dim nOuv As Integer

        nOuv = MyBeam.Ouvertures.Count()
        ' With no openings the outputs are left as the caller passed them.
        If nOuv = 0 Then Exit Sub
        ReDim NmSup(0 To nOuv - 1, 0 To 1)       'Rep Flexion + effort normal due à la flexion
        ReDim NmInf(0 To nOuv - 1, 0 To 1)       'Rep Flexion + effort normal due à la flexion
        ReDim NmDalle(0 To nOuv - 1)

        For i = 0 To nOuv - 1
            ' SecOuv maps the opening to its index in the section-indexed Moments array; the
            ' resistance arrays are indexed by opening.
            j = MyBeam.SecOuv(i)
            ' Sagging case example: Moment 300 and MomentsRd 600 give a ratio of 0.5, so each part
            ' carries half of its plastic force.
            If Moments(j) >= 0 Then
                NmSup(i, 0) = NRdSup(i) * Moments(j) / MomentsRd(i)
                NmInf(i, 0) = NRdInf(i) * Moments(j) / MomentsRd(i)
                NmDalle(i) = NRdDalle(i) * Moments(j) / MomentsRd(i)

                NmSup(i, 1) = NmSup(i, 0)
                NmInf(i, 1) = NmInf(i, 0)
            Else
                NmDalle(i) = 0
                ' Hogging case: the moment is divided by the lever arm dGSup + dGInf. With Moment
                ' -100 and an arm of 0.5, the upper tee gets -200 and the lower tee +200.
                NmSup(i, 0) = Moments(j) / (dGSup(i) + dGInf(i))
                NmInf(i, 0) = -NmSup(i, 0)
                NmSup(i, 1) = NmSup(i, 0)
                NmInf(i, 1) = NmInf(i, 0)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Composite shear split: the slab takes shear up to its resistance VRdDalle, and the remainder
    ''' goes to the steel. RepartitionEffortTranchant then shares that remainder between the tees.
    ''' VmDalle and VmAcier are returned alongside the tee shares.
    ''' </summary>
    Public Sub RepartitionEffortTranchantMixte(ByVal MyBeam As Cls_Beam, _
                                               ByVal EffortsT(,) As Double, _
                                               ByVal AvSup() As Double, _
                                               ByVal AvInf() As Double, _
                                               ByVal lEta As Boolean, _
                                               ByVal Alpha As Double, _
                                               ByVal VRdDalle() As Double, _
                                               ByRef VmSup(,) As Double, _
                                               ByRef VmInf(,) As Double, _
                                               ByRef VmDalle(,) As Double, _
                                               ByRef VmAcier(,) As Double)

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim nOuv As Integer
        Dim dSignTr As Double

        nOuv = MyBeam.Ouvertures.Count()
        If nOuv = 0 Then Exit Sub
        ReDim VmDalle(0 To nOuv - 1, 0 To 1) 'Rep Tranchant due au béton tendu
        ReDim VmAcier(0 To nOuv - 1, 0 To 1)   'Rep Tranchant due aux efforts normaux et la flexion

        For i = 0 To MyBeam.Ouvertures.Count() - 1
            j = MyBeam.SecOuv(i)
            For k = 0 To 1
                ' Example with VRdDalle 100: a shear of 150 gives slab 100 and steel 50, while
                ' -150 gives slab -100 and steel -50, so the sign of the applied shear is kept. A
                ' shear of 80 goes wholly to the slab.
                If Math.Abs(EffortsT(j, k)) <= VRdDalle(i) Then
                    VmDalle(i, k) = EffortsT(j, k)
                    VmAcier(i, k) = 0
                Else
                    dSignTr = Math.Sign(EffortsT(j, k))
                    VmDalle(i, k) = dSignTr * VRdDalle(i)
                    VmAcier(i, k) = EffortsT(j, k) - VmDalle(i, k)
                End If
            Next
        Next

        ' VmAcier is already indexed by opening, so lMixte True makes the split read row i
        ' directly instead of going through SecOuv again.
        RepartitionEffortTranchant(MyBeam, True, VmAcier, AvSup, AvInf, lEta, Alpha, VmSup, VmInf)

    End Sub

    ''' <summary>
    ''' Alternative composite split in which the slab takes a share of the shear proportional to an
    ''' equivalent concrete area, capped at VRdDalle. The steel remainder is then split between the
    ''' tees as in the other routine.
    ''' </summary>
    Public Sub RepartitionTranchantMixteFlambPost(ByVal MyBeam As Cls_Beam, _
                                            ByVal EffortsT(,) As Double, _
                                            ByVal AvSup() As Double, _
                                            ByVal AvInf() As Double, _
                                            ByVal lEta As Boolean, _
                                            ByVal Alpha As Double, _
                                            ByVal VRdDalle() As Double, _
                                            ByRef VmSup(,) As Double, _
                                            ByRef VmInf(,) As Double)

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim nOuv As Integer
        Dim dSignTr As Double
        Dim dAa As Double
        Dim dhdél As Double
        Dim dLargPart As Double
        Dim dK As Double
        Dim VmDalle(,) As Double
        Dim dVaC As Double
        Dim VmAcier(,) As Double

        nOuv = MyBeam.Ouvertures.Count()
        If nOuv = 0 Then Exit Sub
        ReDim VmDalle(0 To nOuv - 1, 0 To 1)   'Rep Tranchant due au béton tendu
        ReDim VmAcier(0 To nOuv - 1, 0 To 1)   'Rep Tranchant due aux efforts normaux et la flexion

        dhdél = MyBeam.Dalle.EpaisseurResistante 'Mm
        ' Participating width: with an opening in the slab (lTremie), each side contributes its
        ' available width capped at 1.5 times the resistant thickness; otherwise the width is 3
        ' times the thickness. Example: thickness 100 with both sides wide enough gives 150 + 150
        ' = 300.
        If MyBeam.Dalle.lTremie Then
            dLargPart = Math.Min(MyBeam.LargeurParticipanteDispo(True), (1.5 * dhdél)) + _
                    Math.Min(MyBeam.LargeurParticipanteDispo(False), (1.5 * dhdél))
        Else
            dLargPart = (3 * dhdél)     'Mm
        End If
        ' Dividing by twice the equivalence coefficient turns the concrete area into an equivalent
        ' area.
        dK = (2 * MyBeam.Dalle.Beton.CoefficientEquivalence(True))
        dAa = (dLargPart * dhdél) / dK        'Aire de Beton équivalente en Mm2

        For i = 0 To MyBeam.Ouvertures.Count() - 1
            j = MyBeam.SecOuv(i)
            For k = 0 To 1
                dSignTr = Math.Sign(EffortsT(j, k))
                ' The share dVaC is the concrete area over the total area. With dAa 2500 and AvSup
                ' + AvInf 2500, the slab share is 0.5.
                dVaC = (dAa) / (AvSup(i) + AvInf(i) + dAa)

                ' dSignTr * EffortsT is the absolute shear, so the cap applies to the magnitude
                ' and the sign is restored afterwards. A zero shear gives a zero slab share, since
                ' Sign returns 0. Example: shear -300, share 0.5 and VRdDalle 100 give slab -100
                ' and steel -200.
                VmDalle(i, k) = dSignTr * Math.Min(VRdDalle(i), (dSignTr * EffortsT(j, k) * dVaC))

                VmAcier(i, k) = EffortsT(j, k) - VmDalle(i, k)
            Next
        Next

        RepartitionEffortTranchant(MyBeam, True, VmAcier, AvSup, AvInf, lEta, Alpha, VmSup, VmInf)
    End Sub

    ''' <summary>
    ''' Splits bending and axial force between the tees of a steel beam. The axial force is shared
    ''' in proportion to the tee areas, and the moment becomes a couple ±M/z, with z the sum of the
    ''' two distances from CentreGraviteTes. Example: areas 40 and 60, N 100, M 50 and z 0.5 give 40
    ''' + 100 = 140 on top and 60 - 100 = -40 below.
    ''' </summary>
    Public Sub RepartitionAcier(ByVal MyBeam As Cls_Beam, _
                            ByVal Moments() As Double, _
                            ByVal EffortsN(,) As Double, _
                            ByVal A0Sup() As Double, _
                            ByVal A0Inf() As Double, _
                            ByRef NmSup(,) As Double, _
                            ByRef NmInf(,) As Double)

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim nOuv As Integer

        Dim zBetonSup As Double
        Dim zBetonInf As Double
        Dim dRepSup As Double
        Dim dRepInf As Double
        Dim dZ11 As Double

        nOuv = MyBeam.Ouvertures.Count()
        If nOuv = 0 Then Exit Sub
        ReDim NmSup(0 To nOuv - 1, 0 To 1)       'Rep Flexion + effort normal due à la flexion
        ReDim NmInf(0 To nOuv - 1, 0 To 1)       'Rep Flexion + effort normal due à la flexion

        ' Types not listed leave both outputs at zero after the ReDim.
        Select Case MyBeam.Type

            Case 1, 4, 5, 8, 9
                For i = 0 To nOuv - 1
                    ' Closed cells are not split; only these two entries are written, and the rest
                    ' stay at the ReDim zero.
                    If MyBeam.Ouvertures(i).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                        NmSup(i, 0) = 0.0
                        NmInf(i, 1) = 0.0
                    Else
                        MyBeam.CentreGraviteTes(i, zBetonSup, zBetonInf)
                        dZ11 = zBetonSup + zBetonInf
                        j = MyBeam.SecOuv(i)
                        ' dRepInf is the complement, so the two shares always add up to one.
                        dRepSup = A0Sup(i) / (A0Sup(i) + A0Inf(i))
                        dRepInf = 1.0 - dRepSup
                        For k = 0 To 1
                            NmSup(i, k) = dRepSup * EffortsN(j, k) + Moments(j) / dZ11
                            NmInf(i, k) = dRepInf * EffortsN(j, k) - Moments(j) / dZ11
                        Next
                    End If
                Next

            ' Types 2 and 3 use the same split as the constant-height types.
            Case 2, 3
                For i = 0 To nOuv - 1
                    If MyBeam.Ouvertures(i).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                        NmSup(i, 0) = 0.0
                        NmInf(i, 1) = 0.0
                    Else
                        MyBeam.CentreGraviteTes(i, zBetonSup, zBetonInf)
                        dZ11 = zBetonSup + zBetonInf
                        j = MyBeam.SecOuv(i)
                        dRepSup = A0Sup(i) / (A0Sup(i) + A0Inf(i))
                        dRepInf = 1.0 - dRepSup
                        For k = 0 To 1
                            NmSup(i, k) = dRepSup * EffortsN(j, k) + Moments(j) / dZ11
                            NmInf(i, k) = dRepInf * EffortsN(j, k) - Moments(j) / dZ11
                        Next
                    End If
                Next

        End Select


    End Sub

    ''' <summary>
    ''' Splits shear between the tees in proportion to their shear areas raised to the power eta. An
    ''' eta of 1 gives a plain area ratio, and a smaller eta moves the split towards equal shares.
    ''' </summary>
    Public Sub RepartitionEffortTranchant(ByVal MyBeam As Cls_Beam, _
                                     ByVal lMixte As Boolean, _
                                     ByVal EffortsT(,) As Double, _
                                     ByVal AvSup() As Double, _
                                     ByVal AvInf() As Double, _
                                     ByVal lEta As Boolean, _
                                     ByVal Alpha As Double, _
                                     ByRef VmSup(,) As Double, _
                                     ByRef VmInf(,) As Double)

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim nOuv As Integer
        Dim dEta As Double
        Dim dVaSup As Double
        Dim dVaInf As Double

        nOuv = MyBeam.Ouvertures.Count()
        If nOuv = 0 Then Exit Sub
        ReDim VmSup(0 To nOuv - 1, 0 To 1)
        ReDim VmInf(0 To nOuv - 1, 0 To 1)


        ' Without lEta the exponent is 1.
        If lEta Then
            dEta = EtaRepartionEffortTranchant(Alpha)
        Else
            dEta = 1
        End If

        For i = 0 To MyBeam.Ouvertures.Count() - 1
            ' lMixte means EffortsT is already indexed by opening; otherwise it is indexed by
            ' section through SecOuv.
            If lMixte Then
                j = i
            Else
                j = MyBeam.SecOuv(i)
            End If
            ' Example: areas 2000 and 3000 with eta 1 give 0.4 on top. With eta 0.5, the square
            ' roots 44.7 and 54.8 give about 0.45. The share is rounded to Single precision here.
            dVaSup = CSng(Math.Pow(AvSup(i), dEta) / (Math.Pow(AvSup(i), dEta) + Math.Pow(AvInf(i), dEta)))
            dVaInf = 1 - dVaSup
            For k = 0 To 1
                VmSup(i, k) = EffortsT(j, k) * dVaSup
                VmInf(i, k) = EffortsT(j, k) * dVaInf
            Next
        Next
    End Sub

    ''' <summary>
    ''' Exponent for the shear split as a function of Alpha: above 1.75 it is 1, and below it
    ''' follows 1/(9.48 - 4.84 Alpha). Example: Alpha 1.5 gives 1/2.22 ≈ 0.45. At 1.75 the formula
    ''' gives about 0.99, close to the constant above it.
    ''' </summary>
    Public Function EtaRepartionEffortTranchant(ByVal Alpha As Double) As Double

        If Alpha > 1.75 Then
            EtaRepartionEffortTranchant = 1.0
        Else
            EtaRepartionEffortTranchant = 1.0 / (9.48 - (4.84 * Alpha))
        End If

    End Function


    ''' <summary>
    ''' Entry point for the axial split. Type 5 goes through the plastic resistances and
    ''' RepartitionMixte, and Types 1 to 4 go through the tee areas and RepartitionAcier. Other
    ''' types leave NmSup and NmInf as passed in.
    ''' </summary>
    Public Sub RepartitionSollicitations(ByVal MyBeam As Cls_Beam, _
                                      ByVal lConnexion As Boolean, _
                                      ByVal lIncendie As Boolean, _
                                      ByVal Moments() As Double, _
                                      ByVal EffortsN(,) As Double, _
                                      ByRef NmSup(,) As Double, _
                                      ByRef NmInf(,) As Double)


        Dim A0Sup() As Double
        Dim A0Inf() As Double
        Dim i As Integer
        Dim NPls_Dalle_N0() As Double
        Dim MPls_Dalle_N0() As Double
        Dim NPls_Acier_N0() As Double
        Dim MPls_Tot_N0() As Double
        Dim NmDalle() As Double
        Dim zBetonSup() As Double
        Dim zBetonInf() As Double

        Select Case MyBeam.Type

            Case 5
                ' The tee centroid distances for each opening serve as dGSup and dGInf for the
                ' hogging lever arm.
                ReDim zBetonSup(MyBeam.Ouvertures.Count - 1)
                ReDim zBetonInf(MyBeam.Ouvertures.Count - 1)
                For i = 0 To MyBeam.Ouvertures.Count - 1
                    MyBeam.CentreGraviteTes(i, zBetonSup(i), zBetonInf(i))
                Next

                ' MomentsPlastiquesOuverturesMixtes must run first, to fill the plastic arrays
                ' passed on the next line.
                MomentsPlastiquesOuverturesMixtes(MyBeam, lIncendie, MPls_Tot_N0, NPls_Dalle_N0, NPls_Acier_N0, MPls_Dalle_N0, lConnexion)
                RepartitionMixte(MyBeam, Moments, MPls_Tot_N0, NPls_Dalle_N0, NPls_Acier_N0, MPls_Dalle_N0, zBetonSup, zBetonInf, NmSup, NmInf, NmDalle)

            Case 1, 2, 3, 4
                MyBeam.GetAiresTes(A0Sup, A0Inf)
                RepartitionAcier(MyBeam, Moments, EffortsN, A0Sup, A0Inf, NmSup, NmInf)

        End Select


    End Sub

    ''' <summary>
    ''' Entry point for the shear split. Type 5 caps the slab share at its resistance and splits the
    ''' rest by plain area ratio. Types 1 to 4 split the whole shear between the tees, with eta
    ''' taken from Alpha when lEta is set. Other types leave the outputs untouched.
    ''' </summary>
    Public Sub RepartitionEffortsTranchants(ByVal MyBeam As Cls_Beam, _
                                      ByVal EffortsT(,) As Double, _
                                      ByVal lEta As Boolean, _
                                      ByVal CoefGammaC As Double, _
                                      ByRef VmSup(,) As Double, _
                                      ByRef VmInf(,) As Double)

        ' Alpha is the spacing over the diameter; 600 and 400 give 1.5.
        Dim Alpha As Double = (MyBeam.Espacement) / (MyBeam.Diametre)
        Dim AcierCisSup() As Double
        Dim AcierCisInf() As Double
        Dim VmDalle(,) As Double
        Dim VmAcier(,) As Double
        Dim VRdDalle() As Double

        Select Case MyBeam.Type
            Case 5
                EffortTranchantResistantDalleBeton(MyBeam, CoefGammaC, VRdDalle)
                MyBeam.GetAiresCisaillees(AcierCisSup, AcierCisInf)
                ' The composite path passes lEta False and Alpha 1, so the steel remainder is
                ' split by plain area ratio.
                RepartitionEffortTranchantMixte(MyBeam, EffortsT, AcierCisSup, AcierCisInf, False, 1.0, VRdDalle, VmSup, VmInf, VmDalle, VmAcier)

            Case 1, 2, 3, 4
                MyBeam.GetAiresCisaillees(AcierCisSup, AcierCisInf)
                RepartitionEffortTranchant(MyBeam, False, EffortsT, AcierCisSup, AcierCisInf, lEta, Alpha, VmSup, VmInf)

        End Select


    End Sub

    ''' <summary>
    ''' Fills one slab shear resistance per opening. The inputs are slab-wide, so every opening gets
    ''' the same value. The global option lTranchantDalleEN picks the formula: one uses the
    ''' compressive strength, the other the tensile strength and CoefGammaC.
    ''' </summary>
    Public Sub EffortTranchantResistantDalleBeton(ByVal MyBeam As Cls_Beam, _
                                                  ByVal CoefGammaC As Double, _
                                                  ByRef VRdDalle() As Double)

        Dim nOuv As Integer
        Dim i As Integer
        Dim dfct As Double
        Dim hdél As Double
        Dim LPart As Double
        Dim fck As Double

        nOuv = MyBeam.Ouvertures.Count
        ' With no openings VRdDalle is not allocated.
        If nOuv = 0 Then Exit Sub
        ReDim VRdDalle(0 To nOuv - 1)
        dfct = MyBeam.Dalle.Beton.ResistanceTraction
        hdél = MyBeam.Dalle.EpaisseurResistante
        LPart = MyBeam.Dalle.LargeurParticipanteTranchant(MyBeam.LargeurParticipanteDispo(True), MyBeam.LargeurParticipanteDispo(False))
        fck = MyBeam.Dalle.Beton.ResistanceCompression
        If OptionsLogiciel.lTranchantDalleEN Then
            For i = 0 To nOuv - 1
                VRdDalle(i) = VRdDalle_EN(fck, hdél, LPart)
            Next
        Else
            For i = 0 To nOuv - 1
                VRdDalle(i) = VRdDalle_ENV(dfct, hdél, LPart, CoefGammaC)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Slab shear resistance from tensile strength: a shear stress of 0.175 fctm / CoefGammaC,
    ''' multiplied by 1000000, then by 3 * 1.2, the resistant thickness and the participating width.
    ''' </summary>
    Public Function VRdDalleOuverturesOLD(ByVal MyBeam As Cls_Beam, _
                                   ByVal iOuv As Integer, _
                                   ByVal CoefGammaC As Double) As Double

        Dim hdelta As Double
        Dim LPart As Double
        Dim fctm As Double
        Dim TauRdDalle As Double

        hdelta = MyBeam.Dalle.EpaisseurResistante
        LPart = MyBeam.Dalle.LargeurParticipanteTranchant(MyBeam.LargeurParticipanteDispo(True), MyBeam.LargeurParticipanteDispo(False))
        fctm = MyBeam.Dalle.Beton.ResistanceTraction()
        TauRdDalle = 0.175 * fctm / CoefGammaC * 1000000
        VRdDalleOuverturesOLD = 3 * 1.2 * TauRdDalle * hdelta * LPart

    End Function

End Module
