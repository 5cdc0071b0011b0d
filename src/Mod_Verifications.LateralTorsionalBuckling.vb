Option Strict On
Option Explicit On
Option Infer Off

Imports System.Math

Partial Module Mod_Verifications

#Region "Check Beam ELU Moment HV  = f(Moment, Normal, Shear)"

    '---------------------------------------------------------------------------------------------------------------------------------------
    ' Check beam
    '---------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ParametreELUGorgeMontantHVariable(ByRef MyBeam As Cls_Beam, ByVal iComb As Integer, ByVal Moments() As Double,
                                             ByVal VmInf(,) As Double, ByVal BetaW As Double, ByVal Fu As Double)
        'Calcul ELU soudure montant Vierendeel (une gorge)
        'Calcul des sollicitations de soudures --> hypothèse semelles infinitées

        Dim iGauche, iDroite As Integer
        ' For each pair of neighbouring openings whose shared web post passes EstVraiMontant,
        ' turns the moments at the two openings into chord forces and passes them with the post
        ' geometry to GetGorgeSoudureUnMontantMV. It keeps the largest weld-throat criterion in
        ' Verifications(0), whatever verification index the caller is working on, together with
        ' the combination and the post index that produced it.
        Dim DMtGauche, DMtDroite, DeltaMPos, DeltaMNeg, AreaGauche, AreaDroite, Sh, PosiMtGauche As Double
        Dim PosiMtDroite, bf, Tf, NGauche, NDroite, NSup, NInf, Wmontant As Double

        ' The loop stops at Count-2 so that iGauche+1 is always a valid opening index. With fewer
        ' than two openings the body never runs and the stored criterion is left unchanged.
        For iGauche = 0 To MyBeam.Ouvertures.Count - 2
            If MyBeam.EstVraiMontant(iGauche + 1) = True Then
                iDroite = iGauche + 1

                ' ParametresEquivalentModule fills bf, Tf and Wmontant by reference for the post
                ' at index iGauche+1. Only Wmontant is read afterwards, in the DeltaMNeg shear
                ' term.
                ParametresEquivalentModule(MyBeam, iGauche + 1, bf, Tf, Wmontant)
                ' Sh is the clear distance between the facing edges of the two openings. Example:
                ' xPos 1000 and 1600 with diameter 400 give (1600-200)-(1000+200) = 200.
                Sh = MyBeam.Ouvertures(iDroite).xPos - MyBeam.Ouvertures(iDroite).Diametre / 2 - (MyBeam.Ouvertures(iGauche).xPos + MyBeam.Ouvertures(iGauche).Diametre / 2)

                ' CentreGraviteTes returns two values by reference for each opening's tees, and
                ' both are used just below.
                Call MyBeam.CentreGraviteTes(iGauche, PosiMtGauche, AreaGauche)
                Call MyBeam.CentreGraviteTes(iDroite, PosiMtDroite, AreaDroite)

                ' SecOuv maps an opening index to its section index, so Moments must be indexed by
                ' section, not by opening.
                DMtGauche = Moments(MyBeam.SecOuv(iGauche))
                DMtDroite = Moments(MyBeam.SecOuv(iDroite))

                ' Each opening's moment is divided by the sum of the two values CentreGraviteTes
                ' returned for that opening, giving one force per side of the post.
                NGauche = DMtGauche / (PosiMtGauche + AreaGauche)
                NDroite = DMtDroite / (PosiMtDroite + AreaDroite)

                ' DeltaMPos is the right-hand force minus the left-hand force. It is passed as the
                ' first force argument of the weld routine.
                DeltaMPos = NDroite - NGauche

                'Correction EC
                NSup = NGauche
                NInf = NDroite
                ' The tee forces are weighted by their areas, and half the post width times a
                ' shear term is subtracted from the difference. VmInf column 1 is taken for the
                ' left opening and column 0 for the right one, that is, the two faces that border
                ' this post.
                DeltaMNeg = NSup * AreaGauche - NInf * AreaDroite - (Wmontant / 2) * (VmInf(iGauche, 1) + VmInf(iDroite, 0))

                Dim CriteresGorgeSoudure As Double
                ' The criterion comes back by reference. GammaM2 is used here, unlike the buckling
                ' and shear checks, which use GammaM1 and GammaM0.
                Call GetGorgeSoudureUnMontantMV(Sh, Fu, BetaW, DeltaMPos, DeltaMNeg, MyBeam.Gamma.GammaM2, CriteresGorgeSoudure)

                ' The stored value is replaced only when it is strictly exceeded, so on a tie the
                ' earlier combination or post stays recorded. Because the stored value persists
                ' between calls, it envelopes every combination this routine is called with.
                If MyBeam.Verifications(0).ELUGorgeSoudure < CriteresGorgeSoudure Then
                    MyBeam.Verifications(0).ELUGorgeSoudure = CriteresGorgeSoudure
                    MyBeam.Verifications(0).IndiceELUGorge.iCombinaison = iComb
                    ' The reference uses iGauche+1, the same post index that was passed to
                    ' EstVraiMontant.
                    MyBeam.Verifications(0).IndiceELUGorge.iReference = iGauche + 1
                End If
            End If
        Next
    End Sub

#Region "Déversement"

#Region "Hauteur Te pour critère déversement"
    ''' <summary>
    ''' Finds the openings that bracket the span from xGauche to xDroite and returns the smallest
    ''' tee height among them. The tee height is the lower-flange level from HauteurSectionDroite
    ''' minus half the opening diameter. CheckELUDeversement uses it for beam types 2 and 3, whose
    ''' height changes along the span.
    ''' </summary>
    Public Function HauteurTeCritereDeversementHVariable(MyBeam As Cls_Beam, xGauche As Double, xDroite As Double) As Double
        'Recherche des plis

        Dim L As Double = MyBeam.PorteeH / 1000.0
        Dim trouve As Boolean
        Dim iGauche, iDroite As Integer
        Dim i As Integer
        Dim nOuv As Integer = MyBeam.Ouvertures.Count
        Dim hTe, PosiMt, hSemelleSup, hSemelleInf As Double

        'trouver le premier pli droit mini
        trouve = True
        i = 0
        ' Linear search for the first opening whose shifted position reaches xGauche. Example:
        ' openings at 2000, 3000 and 4000 with xGauche 2500 stop at i = 1.
        Do While trouve And i < nOuv
            If MyBeam.Ouvertures(i).xPos + L >= xGauche Then
                trouve = False
            Else
                i += 1
            End If
        Loop

        'i est sur le premier pli de la poutre
        If trouve Then 'aucun pli finissant entre xGauche et xDroite
            'on pend le dernier pli 
            iGauche = nOuv - 1
            iDroite = nOuv - 1

        ElseIf MyBeam.Ouvertures(i).xPos + L > xDroite Then 'le premier pli finit après xDroite
            'le pli gauche encadrant est le dernier pli précédent
            If i = 0 Then
                iGauche = i
                iDroite = i
            Else
                iGauche = i - 1
                iDroite = i
            End If
        Else 'le pli droit est le premier pli finissant après xGauche
            ' Walks right while the next opening still starts at or before xDroite, or until the
            ' last opening. Example: with openings at 2000, 3000 and 4000 and the span 2500–3800,
            ' i starts at 1. Opening 2 at 4000 exceeds 3800, so iDroite is 1.
            iGauche = i
            trouve = True
            Do While trouve And i < nOuv
                If i = nOuv - 1 Then
                    trouve = False
                ElseIf MyBeam.Ouvertures(i + 1).xPos + L > xDroite Then 'le premier pli finit après xDroite
                    trouve = False
                Else
                    i += 1
                End If
            Loop
            iDroite = i
        End If

        'Calcul de hTe
        For i = iGauche To iDroite
            Call MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(i).xPos, hSemelleInf, hSemelleSup)
            ' Example: a lower-flange level of 300 and a diameter of 400 give hTe = 300 - 200 =
            ' 100.
            hTe = hSemelleInf - MyBeam.Ouvertures(i).Diametre / 2
            If i = iGauche Then
                PosiMt = hTe
            Else
                PosiMt = Min(PosiMt, hTe)
            End If
        Next i

        Return PosiMt

    End Function

#End Region

    Public Sub CritereELUDeversement(MyBeam As Cls_Beam, iComb As Integer, iverif As Integer, NmSup(,) As Double, NmInf(,) As Double, Moments() As Double, lIncendie As Boolean, lTemp As Boolean, kYTemp As Double, kETemp As Double)
        'Pas de déversement pour maintien latéral continu

        Dim GammaM, kZt, kET As Double
        ' lTemp selects the partial factor and the strength and stiffness reduction factors.
        ' lIncendie, tested further down, selects only where the result is stored. At normal
        ' temperature both factors are 1 and GammaM1 applies.
        If lTemp Then
            GammaM = MyBeam.Gamma.GammaMFeu
            kZt = kYTemp
            kET = kETemp
        Else
            GammaM = MyBeam.Gamma.GammaM1
            kZt = 1.0
            kET = 1.0
        End If

        Dim GammaLT, GammaLTSup, GammaLTInf As Double
        Dim iTLTMax, iTLTMaxSup, iTLTMaxInf As Integer
        ' With continuous lateral restraint the ratio for this verification is set to zero,
        ' overwriting any value from an earlier combination. The fire record is left untouched.
        If MyBeam.MaintienLateral.lContinu Then
            MyBeam.Verifications(iverif).ELUDeversement = 0.0
        Else
            ' Returns the worst ratio and the governing span index separately for the upper and
            ' the lower chord.
            Call CheckELUDeversement(MyBeam, iComb, iverif, NmSup, NmInf, Moments, GammaM, lTemp, kZt, kET, GammaLTSup, GammaLTInf, iTLTMaxSup, iTLTMaxInf)

            Dim Signe As Double
            ' Sign convention: the stored ratio is positive when the upper chord governs and
            ' negative when the lower chord governs. A tie goes to the lower chord.
            If GammaLTSup > GammaLTInf Then
                Signe = 1
                GammaLT = GammaLTSup
                iTLTMax = iTLTMaxSup
            Else
                Signe = -1
                GammaLT = GammaLTInf
                iTLTMax = iTLTMaxInf
            End If
            If lIncendie Then
                ' The comparison uses the absolute value of the stored signed ratio, so the
                ' envelope across combinations is by magnitude, whichever chord produced it.
                If GammaLT > Abs(MyBeam.VerificationsFeu.Deversement.Critere) Then
                    MyBeam.VerificationsFeu.Deversement.Critere = Signe * GammaLT
                    MyBeam.VerificationsFeu.Deversement.IndicesMax.iCombinaison = iComb
                    MyBeam.VerificationsFeu.Deversement.IndicesMax.iReference = iTLTMax
                End If
            Else
                If GammaLT > Abs(MyBeam.Verifications(iverif).ELUDeversement) Then
                    MyBeam.Verifications(iverif).ELUDeversement = Signe * GammaLT
                    MyBeam.Verifications(iverif).IndiceELUDeversement.iCombinaison = iComb
                    MyBeam.Verifications(iverif).IndiceELUDeversement.iReference = iTLTMax
                End If
            End If
        End If
    End Sub

    Public Sub CheckELUDeversement(MyBeam As Cls_Beam, iComb As Integer, iverif As Integer, NmSup(,) As Double, NmInf(,) As Double, Moments() As Double,
                                   GammaM As Double, lIncendie As Boolean, kYTemp As Double, kETemp As Double,
                                   ByRef GammaLTSup As Double, ByRef GammaLTInf As Double, ByRef iTLTMaxSup As Integer, ByRef iTLTMaxInf As Integer)
        'On suppose que les IPE ne déverse pas
        Dim AlphaSup, AlphaInf As Double
        ' Splits each chord into spans between consecutive lateral restraints and maps each span
        ' to beam sections. For each span it gathers the moment terms and the largest positive
        ' chord force of the openings inside it. CheckDeversementUnTroncon then turns these into a
        ' ratio. The worst ratio and its span index are returned per chord.
        Dim iGauche, iDroite As Integer

        'angle de semelle :
        Dim bBloqueInf, bBloqueSup As Boolean
        Dim bPoutreCourbe As Boolean
        Dim xDroite, Fye, Fy, hTe, NEd As Double
        Dim L, Rc, GammaLTInf2, GammaLTSup2 As Double
        Dim Moment As Double
        Dim iTLT, iSec, iOuv As Integer
        Dim MExt, MExtMax, MMd, Moms, P As Double
        Dim xSupp As Double


        'Pas de déversement pour section tronbée
        bPoutreCourbe = MyBeam.Type = 4
        If bPoutreCourbe Then
            Rc = MyBeam.RayCourbe
            AlphaSup = MyBeam.AnglePoutreCourbe
            L = AlphaSup / 1000.0
        Else
            AlphaSup = MyBeam.AlphaSemelleSup
            AlphaInf = MyBeam.AlphaSemelleInf
            L = MyBeam.PorteeH / 1000.0
        End If

        ' LimitesFy returns two yield strengths by reference. Fy feeds the upper-chord check and
        ' Fye the lower-chord check.
        Call MyBeam.LimitesFy(Fy, Fye)
        'Critère déversement

        'Recherche des maintiens latéraux supérieurs et inférieurs
        Dim yMesureSup As New List(Of Double)
        Dim yMesureInf As New List(Of Double)

        ' A restraint marked Sup is added to yMesureInf, and that list drives the upper-chord
        ' loop. A restraint marked Inf is added to yMesureSup, which drives the lower-chord loop.
        ' Both adds the position to the two lists, and any other value adds it to neither.
        For iGauche = 0 To MyBeam.MaintienLateral.nbSectMaintenues - 1
            Select Case MyBeam.MaintienLateral.MaintienSection(iGauche)
                Case Cls_MaintienLateral.Enu_MaintienSection.Both
                    yMesureSup.Add(MyBeam.MaintienLateral.xSections(iGauche))
                    yMesureInf.Add(MyBeam.MaintienLateral.xSections(iGauche))
                Case Cls_MaintienLateral.Enu_MaintienSection.Inf
                    yMesureSup.Add(MyBeam.MaintienLateral.xSections(iGauche))
                Case Cls_MaintienLateral.Enu_MaintienSection.Sup
                    yMesureInf.Add(MyBeam.MaintienLateral.xSections(iGauche))
                Case Else
                    'pas de maintien
            End Select
        Next iGauche

        ' Defaults mean that no span governs. A chord with fewer than two restraints skips its
        ' loop, and it returns ratio 0 with index -1.
        GammaLTSup = 0
        iTLTMaxSup = -1
        GammaLTInf = 0
        iTLTMaxInf = -1

        'Semelles supérieures
        For iTLT = 0 To yMesureInf.Count - 2
            xSupp = yMesureInf(iTLT)
            xDroite = yMesureInf(iTLT + 1)

            'Recherche des sections de l'outil entre xSupp et xDroite

            iGauche = 0
            bBloqueSup = True
            ' Finds the first section at or after the left restraint, allowing the same L offset
            ' that HauteurTeCritereDeversementHVariable uses.
            Do While bBloqueSup And iGauche <= MyBeam.nSec - 1
                If MyBeam.xSec(iGauche) + L >= xSupp Then
                    bBloqueSup = False
                Else
                    iGauche += 1
                End If
            Loop
            ' If no section is found, the error is reported and the whole routine returns. The
            ' lower-chord results then keep their defaults.
            If bBloqueSup Then
                Call GestionErreursACB("Mod_Verifications", "CritereELUDeversement", "iGauche not found")
                Exit Sub
            End If

            bBloqueSup = True
            iDroite = MyBeam.nSec - 1
            ' Scans from the right for the last section at or before the right restraint, with the
            ' same L allowance.
            Do While bBloqueSup And iDroite > 0
                If MyBeam.xSec(iDroite) - L <= xDroite Then
                    bBloqueSup = False
                Else
                    iDroite -= 1
                End If
            Loop
            If bBloqueSup Then
                Call GestionErreursACB("Mod_Verifications", "CritereELUDeversement", "iDroite not found")
                Exit Sub
            End If

            ' A span is checked only when it covers at least two sections. Otherwise it is skipped
            ' and cannot govern.
            If iGauche < iDroite Then
                'Calcul entre iGauche et iDroite
                MExt = Moments(iGauche)
                MMd = Moments(iDroite)
                ' Moms is the largest departure of the interior moments from the straight line
                ' between the two end moments.
                Moms = MomentIsostatiqueTroncon(Moments, MyBeam.xSec, iGauche, iDroite)

                'Longueur
                If bPoutreCourbe Then
                    ' Curved beam: the arc length is measured at radius Rc + HMembSupOri. Straight
                    ' beam: the horizontal length divided by the cosine of the flange slope, e.g.
                    ' 3000 / cos(0.1) ≈ 3015.
                    P = (Rc + MyBeam.HMembSupOri) * (xDroite - xSupp)
                Else
                    P = (xDroite - xSupp) / Cos(AlphaSup)
                End If

                'Moment moyen
                Moment = 0
                ' Despite its comment, Moment is the largest absolute moment over the span, end
                ' sections included. It is therefore never smaller than either end moment, and
                ' this keeps the C1 ratio factor at 1 or more.
                For iSec = iGauche To iDroite
                    Moment = Max(Moment, Abs(Moments(iSec)))
                Next iSec

                'max(mext,0)
                MExtMax = Max(Abs(Moments(iGauche)), Abs(Moments(iDroite)))

                'Normal
                NEd = 0
                ' Only openings whose section index lies in the range from iGauche up to but not
                ' including iDroite count. NEd starts at 0, so only positive chord forces from
                ' either column can raise it.
                For iOuv = 0 To MyBeam.Ouvertures.Count - 1
                    If (MyBeam.SecOuv(iOuv) >= iGauche And MyBeam.SecOuv(iOuv) < iDroite) Then
                        NEd = Max(NEd, NmSup(iOuv, 0))
                        NEd = Max(NEd, NmSup(iOuv, 1))
                    End If
                Next iOuv

                ' Types 1, 4 and 5 have a constant depth, so the tee height comes from the
                ' original dimensions. Types 2 and 3 take the smallest tee height over the
                ' openings bracketing this span.
                Select Case MyBeam.Type
                    Case 1, 4, 5 'simple, courbée, simple avec attache tronçonnée
                        'poutre de hauteur sous traverse identique
                        hTe = MyBeam.HauteurOri - MyBeam.HMembInfOri - MyBeam.Diametre / 2.0
                    Case 2, 3 '2 types de poutres tronons
                        hTe = HauteurTeCritereDeversementHVariable(MyBeam, xSupp, xDroite)
                End Select

                'ELU déversement
                If NEd > 0 Then
                    ' 210000.0 is passed as the EYoung argument. The ratio comes back in
                    ' GammaLTSup2.
                    Call CheckDeversementUnTroncon(Moment, Moms, MExt, MMd, NEd, hTe, MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc,
                                                   P, 210000.0, Fy, GammaM, lIncendie, kYTemp, kETemp, GammaLTSup2)
                Else
                    ' A span without positive chord force gets ratio 0, so it can never become the
                    ' governing span.
                    GammaLTSup2 = 0
                End If

                'Calcul Max
                If GammaLTSup2 > GammaLTSup Then
                    GammaLTSup = GammaLTSup2
                    iTLTMaxSup = iTLT
                End If
            End If

        Next iTLT

        'Semelles inférieures
        For iTLT = 0 To yMesureSup.Count - 2
            xSupp = yMesureSup(iTLT)
            xDroite = yMesureSup(iTLT + 1)
            'Recherche des sections de l'outil entre xSupp et xDroite

            iGauche = 0
            bBloqueInf = True
            Do While bBloqueInf And iGauche <= MyBeam.nSec - 1
                ' Unlike the upper chord, the lower-chord section search uses no L allowance.
                ' Sections must lie exactly within the restraint bounds.
                If MyBeam.xSec(iGauche) >= xSupp Then
                    bBloqueInf = False
                Else
                    iGauche += 1
                End If
            Loop
            If bBloqueInf Then
                Call GestionErreursACB("Mod_Verifications", "CritereELUDeversement", "iGauche not found")
                Exit Sub
            End If


            bBloqueInf = True
            iDroite = MyBeam.nSec - 1
            Do While bBloqueInf And iDroite > 0
                If MyBeam.xSec(iDroite) <= xDroite Then
                    bBloqueInf = False
                Else
                    iDroite -= 1
                End If
            Loop

            If bBloqueInf Then
                Call GestionErreursACB("Mod_Verifications", "CritereELUDeversement", "iDroite not found")
                Exit Sub
            End If


            If iGauche < iDroite Then
                'Calcul entre iGauche et iDroite
                MExt = Moments(iGauche)
                MMd = Moments(iDroite)
                Moms = MomentIsostatiqueTroncon(Moments, MyBeam.xSec, iGauche, iDroite)

                'Longueur
                If bPoutreCourbe Then
                    'on prend la ligne moyenne
                    P = (Rc - MyBeam.HMembInfOri) * (xDroite - xSupp)
                Else
                    P = (xDroite - xSupp) / Cos(AlphaInf)
                End If

                'Moment moyen
                Moment = 0
                For iSec = iGauche To iDroite
                    Moment = Max(Moment, Abs(Moments(iSec)))
                Next iSec

                'max(mext,0)
                MExtMax = Max(Abs(Moments(iGauche)), Abs(Moments(iDroite)))

                'Normal
                NEd = 0
                For iOuv = 0 To MyBeam.Ouvertures.Count - 1
                    If (MyBeam.SecOuv(iOuv) >= iGauche And MyBeam.SecOuv(iOuv) < iDroite) Then
                        ' The lower chord takes its forces from NmInf, applying the same
                        ' section-range and positivity rules as the upper chord.
                        NEd = Max(NEd, NmInf(iOuv, 0))
                        NEd = Max(NEd, NmInf(iOuv, 1))
                    End If
                Next iOuv


                Select Case MyBeam.Type
                    Case 1, 4, 5 'simple, courbée, simple avec attache tronçonnée
                        'poutre de hauteur sous traverse identique
                        hTe = MyBeam.HMembInfOri - MyBeam.Diametre / 2.0
                    Case 2, 3 '2 types de poutres tronons
                        hTe = HauteurTeCritereDeversementHVariable(MyBeam, xSupp, xDroite)
                End Select

                'ELU déversement
                If NEd > 0 Then
                    ' The lower chord uses the SectionInf dimensions and the second yield
                    ' strength, Fye.
                    Call CheckDeversementUnTroncon(Moment, Moms, MExt, MMd, NEd, hTe, MyBeam.SectionInf.Bf, MyBeam.SectionInf.Tf, MyBeam.SectionInf.Tw, MyBeam.SectionInf.Rc,
                                                   P, 210000.0, Fye, GammaM, lIncendie, kYTemp, kETemp, GammaLTInf2)
                Else
                    GammaLTInf2 = 0
                End If

                'Calcul Max
                If GammaLTInf2 > GammaLTInf Then
                    GammaLTInf = GammaLTInf2
                    iTLTMaxInf = iTLT
                End If
            End If

        Next iTLT

    End Sub

    ''' <summary>
    ''' Returns the largest absolute difference between the interior moments and the straight line
    ''' joining the two end moments. Example: moments 10, 30 and 20 at x = 0, 1 and 2 give k = 5 and
    ''' a line value of 15 at x = 1, so the result is 15. When the two ends are adjacent there are
    ''' no interior sections and the result is 0.
    ''' </summary>
    Public Function MomentIsostatiqueTroncon(Moments() As Double, xSec() As Double, iGauche As Integer, iDroite As Integer) As Double
        'Moment linéaire dans le troncon
        Dim k As Double
        Dim y As Double
        Dim i As Integer
        Dim M As Double


        ' k is the slope of the end-moment chord per unit of xSec.
        k = (Moments(iDroite) - Moments(iGauche)) / (xSec(iDroite) - xSec(iGauche))
        MomentIsostatiqueTroncon = 0
        For i = iGauche + 1 To iDroite - 1
            y = Moments(iGauche) + k * (xSec(i) - xSec(iGauche))
            M = Moments(i) - y
            MomentIsostatiqueTroncon = Max(MomentIsostatiqueTroncon, Abs(M))
        Next i

    End Function

    Private Sub CheckDeversementUnTroncon(MEd As Double, MIso As Double, MExtG As Double, MExtD As Double, NEd As Double, hTe As Double, Bf As Double, Tf As Double, Tw As Double, Rc As Double, Longueur As Double, EYoung As Double, Fy As Double, GammaM1 As Double, lIncendie As Boolean, kYTemp As Double, kETemp As Double, ByRef GammaLT As Double)
        Dim Peta, Beta, C1, Mu, MEtMax As Double
        Dim kEt, kZt As Double
        Dim lambdaBArrow As Double
        Dim A, I, NpRd As Double

        ' When both end moments are zero, a fixed C1 is used. This also avoids dividing by MEtMax
        ' below.
        MEtMax = Max(Abs(MExtG), Abs(MExtD))
        If MEtMax = 0 Then
            C1 = 1.132
        Else
            ' Beta is the smaller end moment over the larger, with its sign kept, so it lies
            ' between -1 and 1. Example: ends of -40 and 20 give Beta = -0.5. Mu compares the
            ' bending inside the span with the larger end moment.
            If Abs(MExtG) > Abs(MExtD) Then
                Beta = MExtD / MExtG
            Else
                Beta = MExtG / MExtD
            End If
            Mu = MIso / MEtMax
            C1 = CoefficientC1Deversement(MEd, MEtMax, Beta, Mu)
        End If

        'Coefficient de réduction lambdaBArrow
        Peta = 1000000.0
        A = AireEfficaceTe(Bf, Tf, Tw, Rc, hTe, Fy)
        I = InertieZTe(Bf, Tf, Tw, Rc, hTe)
        ' SigmaCr is the elastic critical force of the tee about its weak axis, C1·π²·E·I/L², and
        ' lambdaBArrow is √(A·Fy/SigmaCr).
        Dim SigmaCr As Double = C1 * PI ^ 2 * EYoung * Peta * I / (Longueur ^ 2)
        lambdaBArrow = Sqrt(A * Fy * Peta / (SigmaCr))

        'réduction pour incendie
        If lIncendie Then
            Dim epsilon As Double = Sqrt(kYTemp / kETemp)
            kEt = Mod_CalculIncendie.CourbeReductionFeu(lambdaBArrow * epsilon, Fy)
            kZt = kYTemp
        Else
            kEt = CourbeReductionC(lambdaBArrow)
            kZt = 1.0
        End If

        ' Example: with kEt = 0.8, A = 2540, Fy = 355, kZt = 1 and GammaM1 = 1, NpRd =
        ' 0.8·2540·355·10⁶, and GammaLT is NEd divided by that value.
        NpRd = kEt * A * kZt * Fy * Peta / GammaM1

        GammaLT = NEd / NpRd
    End Sub

    ''' <summary>
    ''' Weak-axis second moment of the tee: the flange term Bf³·Tf/12, the stem term (hTe-Tf)·Tw³/12
    ''' and a root-fillet term that vanishes when Rc is 0. Example: Bf = 200, Tf = 10, Tw = 6, Rc =
    ''' 0 and hTe = 100 give (80,000,000 + 19,440)/12 ≈ 6,668,287.
    ''' </summary>
    Public Function InertieZTe(Bf As Double, Tf As Double, Tw As Double, Rc As Double, hTe As Double) As Double
        Dim X As Double = 0.22336793894575213
        Dim I As Double
        I = (Bf ^ 3 * Tf + (hTe - Tf) * Tw ^ 3) / 12 + (2 - PI / 2) * Rc ^ 2 * (0.5 * Tw + X * Rc) ^ 2
        Return I
    End Function

    Public Function AireEfficaceTe(Bf As Double, Tf As Double, Tw As Double, Rc As Double, hTe As Double, Fy As Double) As Double
        'Calcul aire efficace section tronbé en prenant la semelle inférieure
        'Ecrouissage = 0
        'Ele 123 ou ele 4
        Dim ClasseSemelle As Integer
        Dim LargeurEfficace As Double
        Dim Aire As Double

        ' Fy is used only for the flange classification. A class 4 flange contributes its
        ' effective width instead of Bf.
        ClasseSemelle = Mod_ProprietesSections.ClasseSemelleComprimee(Bf, Tf, Tw, Rc, Fy, False)
        If ClasseSemelle = 4 Then
            'Remplacer bf par beff
            LargeurEfficace = Mod_ProprietesSections.LargeurEfficaceSemelleComprimee(Bf, Tf, Tw, Rc, Fy)
        Else
            LargeurEfficace = Bf
        End If
        ' The area is the flange plus the stem below it plus two root fillets of (1-π/4)·Rc² each.
        ' Example: Bf = 200, Tf = 10, Tw = 6, Rc = 0 and hTe = 100 give 2000 + 540 = 2540.
        Aire = Tf * LargeurEfficace + (hTe - Tf) * Tw + (4 - PI) * Rc ^ 2 / 2

        Return Aire
    End Function

    Public Function CoefficientC1Deversement(Med As Double, MExtMax As Double, Beta As Double, Mu As Double) As Double
        Dim K As Double

        ' K combines Mu and Beta. Example: Mu = 0 and Beta = 1 give K = 0, so the bracket equals 1
        ' and the result is just |Med/MExtMax|. The caller must not pass MExtMax = 0;
        ' CheckDeversementUnTroncon avoids this by branching first.
        K = 4 * Mu + Beta - 1
        Return (1 + K + 0.2826727415121644 * (K ^ 2 - 8 * Mu) - 2 * K * Mu * 0.6960364490729867 + 8 * Mu ^ 2 * 0.22815557947937748) ^ (-0.5) * Abs(Med / MExtMax)
    End Function

    Private Sub OLDCritereELUDeversement(MyBeam As Cls_Beam, iComb As Integer, iverif As Integer, NmSup(,) As Double, NmInf(,) As Double, Moments() As Double)
        'On suppose que les IPE ne déverse pas
        Dim AlphaSup, AlphaInf As Double
        Dim Fyf, Fy, hTe As Double
        Dim iGauche, iDroite As Integer
        Dim bBloque As Boolean
        'angle de semelle :
        Dim EstPoutreCourbe As Boolean
        Dim xDroite, NEd As Double
        Dim L, Rc, GammaLT, GammaLTMax As Double
        Dim iTLTMax As Integer
        Dim Moment As Double
        Dim iTLT, iSec, iOuv As Integer
        Dim MExt, MExtMax, MMd, Moms, P As Double
        Dim xSupp As Double
        'Critère déversement

        'Pas de déversement pour maintien latéral continu

        If MyBeam.MaintienLateral.lContinu = True Then
            MyBeam.Verifications(iverif).ELUDeversement = 0.0
            Exit Sub
        End If

        'Recherche des maintiens latéraux supérieurs et inférieurs
        Dim yMesureSup As New List(Of Double)
        Dim yMesureInf As New List(Of Double)

        'Pas de déversement pour section tronbée
        EstPoutreCourbe = (MyBeam.Type = 4)
        If EstPoutreCourbe Then
            Rc = MyBeam.RayCourbe
            AlphaSup = MyBeam.AnglePoutreCourbe
            L = AlphaSup / 1000.0
        Else
            AlphaSup = MyBeam.AlphaSemelleSup
            AlphaInf = MyBeam.AlphaSemelleInf
            L = MyBeam.PorteeH / 1000.0
        End If

        Call MyBeam.LimitesFy(Fy, Fyf)

        'Critère déversement
        For iGauche = 0 To MyBeam.MaintienLateral.nbSectMaintenues - 1
            Select Case MyBeam.MaintienLateral.MaintienSection(iGauche)
                Case Cls_MaintienLateral.Enu_MaintienSection.Both
                    yMesureSup.Add(MyBeam.MaintienLateral.xSections(iGauche))
                    yMesureInf.Add(MyBeam.MaintienLateral.xSections(iGauche))
                Case Cls_MaintienLateral.Enu_MaintienSection.Inf
                    yMesureSup.Add(MyBeam.MaintienLateral.xSections(iGauche))
                Case Cls_MaintienLateral.Enu_MaintienSection.Sup
                    yMesureInf.Add(MyBeam.MaintienLateral.xSections(iGauche))
                Case Else
                    'pas de maintien
            End Select
        Next iGauche

        'Critère déversement

        'Semelles supérieures
        GammaLTMax = 0.0
        ' The governing span index starts at 0 here, not -1.
        iTLTMax = 0
        For iTLT = 0 To yMesureInf.Count - 2
            xSupp = yMesureInf(iTLT)
            xDroite = yMesureInf(iTLT + 1)
            'Recherche des sections de l'outil entre xSupp et xDroite

            iGauche = 0
            bBloque = True
            Do While bBloque And iGauche <= MyBeam.nSec - 1
                If MyBeam.xSec(iGauche) + L >= xSupp Then
                    bBloque = False
                Else
                    iGauche += 1
                End If
            Loop
            If bBloque Then
                Call GestionErreursACB("Mod_Verifications", "CritereELUDeversement", "iGauche not found")
                Exit Sub
            End If


            bBloque = True
            iDroite = MyBeam.nSec - 1
            Do While bBloque And iDroite > 0
                If MyBeam.xSec(iDroite) - L <= xDroite Then
                    bBloque = False
                Else
                    iDroite -= 1
                End If
            Loop
            If bBloque Then
                Call GestionErreursACB("Mod_Verifications", "CritereELUDeversement", "iDroite not found")
                Exit Sub
            End If

            If iGauche < iDroite Then
                'Calcul entre iGauche et iDroite
                MExt = Moments(iGauche)
                MMd = Moments(iDroite)
                Moms = MomentIsostatiqueTroncon(Moments, MyBeam.xSec, iGauche, iDroite)

                'Longueur
                If EstPoutreCourbe Then
                    P = (Rc + MyBeam.HMembSupOri) * (xDroite - xSupp)
                Else
                    P = (xDroite - xSupp) / Cos(AlphaSup)
                End If

                'Moment moyen
                Moment = 0
                For iSec = iGauche To iDroite
                    Moment = Max(Moment, Abs(Moments(iSec)))
                Next iSec

                'max(mext,0)
                MExtMax = Max(Abs(Moments(iGauche)), Abs(Moments(iDroite)))

                'Normal
                NEd = 0
                For iOuv = 0 To MyBeam.Ouvertures.Count - 1
                    If (MyBeam.SecOuv(iOuv) >= iGauche And MyBeam.SecOuv(iOuv) < iDroite) Then
                        NEd = Max(NEd, NmSup(iOuv, 0))
                        NEd = Max(NEd, NmSup(iOuv, 1))
                    End If
                Next iOuv

                Select Case MyBeam.Type
                    Case 1, 4, 5 'simple, courbée, simple avec attache tronçonnée
                        'poutre de hauteur sous traverse identique
                        hTe = MyBeam.HauteurOri - MyBeam.HMembInfOri - MyBeam.Diametre / 2.0
                    Case 2, 3 '2 types de poutres tronons
                        hTe = HauteurTeCritereDeversementHVariable(MyBeam, xSupp, xDroite)
                End Select

                'ELU déversement
                If NEd > 0 Then
                    Call CheckDeversementUnTroncon(Moment, Moms, MExt, MMd, NEd, hTe, MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionSup.Tw,
                                                   MyBeam.SectionSup.Rc, P, 210000.0, Fy, MyBeam.Gamma.GammaM1, False, 1.0, 1.0, GammaLT)
                Else
                    GammaLT = 0.0
                End If

                'Calcul Max
                If GammaLT > GammaLTMax Then
                    GammaLTMax = GammaLT
                    iTLTMax = iTLT
                End If
            End If
        Next iTLT

        ' The upper-chord maximum is stored positive, compared against the stored value without
        ' taking its absolute value.
        If MyBeam.Verifications(iverif).ELUDeversement < GammaLTMax Then
            MyBeam.Verifications(iverif).ELUDeversement = GammaLTMax
            MyBeam.Verifications(iverif).IndiceELUDeversement.iCombinaison = iComb
            MyBeam.Verifications(iverif).IndiceELUDeversement.iReference = iTLTMax
        End If

        'Semelles inférieures
        For iTLT = 0 To yMesureSup.Count - 2
            xSupp = yMesureSup(iTLT)
            xDroite = yMesureSup(iTLT + 1)
            'Recherche des sections de l'outil entre xSupp et xDroite

            iGauche = 0
            bBloque = True
            Do While bBloque And iGauche <= MyBeam.nSec - 1
                If MyBeam.xSec(iGauche) >= xSupp Then
                    bBloque = False
                Else
                    iGauche += 1
                End If
            Loop
            If bBloque Then
                Call GestionErreursACB("Mod_Verifications", "CritereELUDeversement", "iGauche not found")
                Exit Sub
            End If


            bBloque = True
            iDroite = MyBeam.nSec - 1
            Do While bBloque And iDroite > 0
                If MyBeam.xSec(iDroite) <= xDroite Then
                    bBloque = False
                Else
                    iDroite -= 1
                End If
            Loop

            If bBloque Then
                Call GestionErreursACB("Mod_Verifications", "CritereELUDeversement", "iDroite not found")
                Exit Sub
            End If


            If iGauche < iDroite Then
                'Calcul entre iGauche et iDroite
                MExt = Moments(iGauche)
                MMd = Moments(iDroite)
                Moms = MomentIsostatiqueTroncon(Moments, MyBeam.xSec, iGauche, iDroite)

                'Longueur
                If EstPoutreCourbe Then
                    'on prend la ligne moyenne
                    P = (Rc - MyBeam.HMembInfOri) * (xDroite - xSupp)
                Else
                    P = (xDroite - xSupp) / Cos(AlphaInf)
                End If

                'Moment moyen
                Moment = 0
                For iSec = iGauche To iDroite
                    Moment = Max(Moment, Abs(Moments(iSec)))
                Next iSec

                'max(mext,0)
                MExtMax = Max(Abs(Moments(iGauche)), Abs(Moments(iDroite)))

                'Normal
                NEd = 0
                For iOuv = 0 To MyBeam.Ouvertures.Count - 1
                    If (MyBeam.SecOuv(iOuv) >= iGauche And MyBeam.SecOuv(iOuv) < iDroite) Then
                        NEd = Max(NEd, NmInf(iOuv, 0))
                        NEd = Max(NEd, NmInf(iOuv, 1))
                    End If
                Next iOuv

                Select Case MyBeam.Type
                    Case 1, 4, 5 'simple, courbée, simple avec attache tronçonnée
                        'poutre de hauteur sous traverse identique
                        hTe = MyBeam.HMembInfOri - MyBeam.Diametre / 2.0
                    Case 2, 3 '2 types de poutres tronons
                        hTe = HauteurTeCritereDeversementHVariable(MyBeam, xSupp, xDroite)
                End Select

                'ELU déversement
                If NEd > 0 Then
                    Call CheckDeversementUnTroncon(Moment, Moms, MExt, MMd, NEd, hTe, MyBeam.SectionInf.Bf, MyBeam.SectionInf.Tf, MyBeam.SectionInf.Tw,
                                                   MyBeam.SectionInf.Rc, P, 210000.0, Fyf, MyBeam.Gamma.GammaM1, False, 1.0, 1.0, GammaLT)
                Else
                    GammaLT = 0.0
                End If

                'Calcul Max
                If GammaLT > GammaLTMax Then
                    GammaLTMax = GammaLT
                    iTLTMax = iTLT
                End If
            End If
        Next iTLT
        ' A lower-chord result that governs is stored negative, following the same sign convention
        ' as CritereELUDeversement.
        If Abs(MyBeam.Verifications(iverif).ELUDeversement) < GammaLTMax Then
            MyBeam.Verifications(iverif).ELUDeversement = -GammaLTMax
            MyBeam.Verifications(iverif).IndiceELUDeversement.iCombinaison = iComb
            MyBeam.Verifications(iverif).IndiceELUDeversement.iReference = iTLTMax
        End If

    End Sub
#End Region

#Region "Check ELU Cisaillement Montant"

    Public Sub CheckCisaillementUnMontant(wMontant As Double, tWSup As Double, tWInf As Double, Vhm As Double, FySup As Double, FyInf As Double, GammaM0 As Double, ByRef GammaVhSup As Double, ByRef GammaVhInf As Double)
        Dim A As Double
        Dim Racine3 As Double
        Dim Avz1InSup As Double
        Dim Avz1InInf As Double

        ' The CType to Single rounds √3 to single precision before it is used as a Double.
        Racine3 = CType(Sqrt(3.0), Single)

        ' Zero shear returns zero ratios before dividing by the resistances.
        If Vhm = 0 Then
            GammaVhSup = 0.0
            GammaVhInf = 0.0
            Exit Sub
        End If

        'Pour Avz1Inf --> en mm2
        A = 1000
        ' The shear resistance is post width × web thickness × Fy / (√3·GammaM0), multiplied by A²
        ' = 10⁶. Example: 0.2 × 0.01 × 355 / 1.732 × 10⁶ ≈ 409,900, so a shear of 100,000 gives a
        ' ratio of about 0.24.
        Avz1InSup = (wMontant * tWSup) * FySup / (Racine3 * GammaM0) * A * A
        Avz1InInf = (wMontant * tWInf) * FyInf / (Racine3 * GammaM0) * A * A

        ' The absolute value makes the ratio independent of the shear direction. Each chord's web
        ' thickness and yield strength give its own ratio.
        GammaVhSup = Abs(Vhm) / Avz1InSup
        GammaVhInf = Abs(Vhm) / Avz1InInf

    End Sub

    Public Sub CritereELUCisaillementMontant(ByRef MyBeam As Cls_Beam, iverif As Integer, iComb As Integer, Moments() As Double,
                                             dGSup() As Double, dGInf() As Double, FySup As Double, FyInf As Double, lIncendie As Boolean)
        ' Delegates with lTemp False. In fire this makes kyT equal 1, so only GammaMFeu changes
        ' the result.
        Call CritereELUCisaillementMontant(MyBeam, iverif, iComb, Moments, dGSup, dGInf, FySup, FyInf, lIncendie, False, 0.0)
    End Sub

    Public Sub CritereELUCisaillementMontant(ByRef MyBeam As Cls_Beam, iverif As Integer, iComb As Integer, Moments() As Double,
                                             dGSup() As Double, dGInf() As Double, FySup As Double, FyInf As Double, lIncendie As Boolean, lTemp As Boolean, kyTemp As Double)
        'Coeff partielle
        Dim GammaM0 As Double
        Dim iGauche, iDroite As Integer
        Dim MInf, MSup As Double
        Dim DMSup, DMInf As Double
        Dim DVm, VhmInf, VhmSup As Double
        Dim Wmontant As Double
        Dim GammaV As Double

        Dim kyT As Double
        ' In fire or at an imposed temperature, GammaMFeu applies, and the strength factor kyTemp
        ' is used only when lTemp is set; lIncendie only decides where results are stored.
        If lIncendie Or lTemp Then
            GammaM0 = MyBeam.Gamma.GammaMFeu
            If lTemp Then
                kyT = kyTemp
            Else
                kyT = 1.0
            End If
        Else
            GammaM0 = MyBeam.Gamma.GammaM0
            kyT = 1.0
        End If


        'Calcul ELU Vm sur montant en tôle
        For iGauche = 0 To MyBeam.Ouvertures.Count - 2
            If MyBeam.EstVraiMontant(iGauche + 1) = True Then
                iDroite = iGauche + 1

                'moment infini
                DMSup = Moments(MyBeam.SecOuv(iGauche))
                DMInf = Moments(MyBeam.SecOuv(iDroite))
                MSup = DMSup / (dGSup(iGauche) + dGInf(iGauche))
                VhmSup = MSup
                MInf = DMInf / (dGSup(iGauche + 1) + dGInf(iGauche + 1))
                VhmInf = MInf
                DVm = MInf - MSup


                'Largeur du montant
                Wmontant = MyBeam.LargeurMontant(iDroite)
                ' VhmSup and VhmInf are reused as ByRef outputs. After this call they hold the
                ' shear ratios, not the forces assigned above.
                Call CheckCisaillementUnMontant(Wmontant, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, DVm, FySup, FyInf, GammaM0, VhmSup, VhmInf)

                'Max semelles
                GammaV = Max(VhmSup, VhmInf)

                If lIncendie Then
                    ' In fire the ratio is divided by kyT before it is compared. The stored
                    ' Massivete is 2 divided by the thinner web thickness, and Classe is reset to
                    ' 0.
                    If GammaV / kyT > MyBeam.VerificationsFeu.CisaillementMontant.Critere Then
                        Dim MasseLongue As Double = 2 / Min(MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw)
                        MyBeam.VerificationsFeu.CisaillementMontant.Critere = GammaV / kyT
                        MyBeam.VerificationsFeu.CisaillementMontant.IndicesMax.iCombinaison = iComb
                        MyBeam.VerificationsFeu.CisaillementMontant.IndicesMax.iReference = iGauche + 1
                        MyBeam.VerificationsFeu.CisaillementMontant.Massivete = MasseLongue
                        MyBeam.VerificationsFeu.CisaillementMontant.Classe = 0
                    End If
                Else
                    ' Every ratio is written to the table, whether or not it governs. The table is
                    ' indexed by iGauche, while the recorded reference below is iGauche+1.
                    GammaV = GammaV / kyT
                    MyBeam.Verifications(iverif).tabELURatioShearMontant(iComb, iGauche) = GammaV
                    'Alim table tabRSMontant
                    If MyBeam.Verifications(iverif).ELUCisaillementMontant < GammaV Then
                        MyBeam.Verifications(iverif).ELUCisaillementMontant = GammaV
                        MyBeam.Verifications(iverif).IndiceELUShearMontant.iCombinaison = iComb
                        MyBeam.Verifications(iverif).IndiceELUShearMontant.iReference = iGauche + 1
                    End If
                End If
            End If
        Next iGauche


    End Sub

    Public Sub CritereELUCisaillementMontantMixte(ByRef MyBeam As Cls_Beam, iComb As Integer, NmInf(,) As Double, FySup As Double, FyInf As Double, lIncendie As Boolean)
        ' Delegates with lTemp False and kyTemp 0, so no temperature reduction factor is applied.
        Call CritereELUCisaillementMontantMixte(MyBeam, iComb, NmInf, FySup, FyInf, lIncendie, False, 0.0)
    End Sub


#End Region


#End Region

End Module
