Option Strict Off
Option Explicit On

Partial Module Mod_NoteDeCalcul

    ''' <summary>
    ''' Writes the web slenderness line or lines a0 / tw for a pair of openings; indOuv1 and indOuv2
    ''' are 1-based positions in MyBeam.Ouvertures, and TabW2 and TabVar are the tab prefixes put
    ''' before the label and before the formula. Each ratio is followed by the text from
    ''' ChaineComparaisonStandart against ValCrit90TW.
    ''' </summary>
    Private Sub EditionCritereElancementOuverturesPoutreHauteurVariable(ByVal MyBeam As Cls_Beam, ByVal indOuv1 As Integer, _
                                                     ByVal indOuv2 As Integer, ByVal TabW2 As String, _
                                                     ByVal TabVar As String)

        Dim ChaineResultat As String
        Dim lMemeDiam As Boolean
        Dim Ratio1, Ratio2, Ratio3 As Double
        Dim Tw As Double

        'Recherche TW2 mini diaphragme -----------------------------
        Tw = System.Math.Min(MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw)

        ' The thinner of the upper and lower web governs, which gives the larger ratio; e.g. webs
        ' of 8 and 10 give Tw 8.
        Tw = Math.Min(MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw)

        'Recherche TW2 mini diaphragme -----------------------------

        lMemeDiam = MyBeam.Ouvertures(indOuv1 - 1).Diametre = MyBeam.Ouvertures(indOuv2 - 1).Diametre
        ' Diameters are compared exactly; when equal, one line without opening numbers is written,
        ' otherwise one line per opening with its number appended after the COEOPENING text.
        If lMemeDiam = True Then 'meme profil pour les ouvertures ind1 et ind2
            ' Example: diameter 400 over Tw 8 gives 50.00, printed by GetStringInUnit as a
            ' dimensionless value with two decimals.
            Ratio3 = MyBeam.Ouvertures(indOuv1 - 1).Diametre / Tw
            ChaineResultat = ChaineComparaisonStandart(Ratio3, LimitesACB.ValCrit90TW)
            AddLigneNDC(TabW2 & Bloc("COECELLSLENDER") & TabVar & "\Sb\s = a\-0\= / t\-w\= = " & _
                        GetStringInUnit(Ratio3, Enu_TypeVariable.SansDimension, 4, 2, False) & ChaineResultat)
        Else 'profil differents
            Ratio1 = MyBeam.Ouvertures(indOuv1 - 1).Diametre / Tw
            Ratio2 = MyBeam.Ouvertures(indOuv2 - 1).Diametre / Tw

            ' Each ratio gets its own comparison text, so one opening can be highlighted while the
            ' other is not.
            ChaineResultat = ChaineComparaisonStandart(Ratio1, LimitesACB.ValCrit90TW)
            AddLigneNDC(TabW2 & Bloc("COECELLSLENDER") & " " & Bloc("COEOPENING") & " " & Format(indOuv1, "0") & TabVar & "\Sb\s = a\-0\= / t\-w\= = " & _
            GetStringInUnit(Ratio1, Enu_TypeVariable.SansDimension, 4, 2, False) & ChaineResultat)

            ChaineResultat = ChaineComparaisonStandart(Ratio2, LimitesACB.ValCrit90TW)
            AddLigneNDC(TabW2 & Bloc("COECELLSLENDER") & " " & Bloc("COEOPENING") & " " & Format(indOuv2, "0") & TabVar & "\Sb\s = a\-0\= / t\-w\= = " & _
            GetStringInUnit(Ratio2, Enu_TypeVariable.SansDimension, 4, 2, False) & ChaineResultat)
        End If

    End Sub

    ''' <summary>
    ''' Builds the text placed after an Ht / a0 value: below ValCrit7HtsurA0MINI or above
    ''' ValCrit7HtsurA0MAXI it states the violated bound inside the \G and \g pair, otherwise it
    ''' prints the allowed range. A ratio exactly equal to either bound falls into the range branch.
    ''' </summary>
    Private Function ChaineComparaisonHtSurA0(ByVal Ratio As Double) As String
        ' 05/2011 amélioration de la description du coefficient alpha = Ht/a0 pour contrôle poutre haute

        If (Ratio < LimitesACB.ValCrit7HtsurA0MINI) Then
            ChaineComparaisonHtSurA0 = "\T60\GH\-t\= / a\-0\= < " & Format(LimitesACB.ValCrit7HtsurA0MINI, "0.00") & "\g"
        ElseIf (Ratio > LimitesACB.ValCrit7HtsurA0MAXI) Then
            ChaineComparaisonHtSurA0 = "\T60\GH\-t\= / a\-0\= > " & Format(LimitesACB.ValCrit7HtsurA0MAXI, "0.00") & "\g"
        Else 'comprise entre les bornes pour h\-t\= / a\-0\=
            ' The in-range text has no \G and \g pair, so only out-of-range cases are highlighted.
            ChaineComparaisonHtSurA0 = "\T60" & Format(LimitesACB.ValCrit7HtsurA0MINI, "0.00") & " <  H\-t\= / a\-0\= < " & Format(LimitesACB.ValCrit7HtsurA0MAXI, "0.00")
        End If

    End Function

    ''' <summary>
    ''' Returns the text after a ratio: " &gt; bound" wrapped in \G and \g when the ratio exceeds
    ''' BorneSup, otherwise a plain " &lt; bound". Example: ratio 95.3 with BorneSup 80 gives "\G
    ''' &gt; 80.00\g", ratio 75 gives " &lt; 80.00". A ratio equal to the bound takes the second
    ''' branch, so it prints as " &lt; " and is not highlighted.
    ''' </summary>
    Private Function ChaineComparaisonStandart(ByVal Ratio As Double, ByVal BorneSup As Double) As String
        ' 02/2016 langue + gras preset

        If (Ratio > BorneSup) Then
            ChaineComparaisonStandart = "\G > " & Format(BorneSup, "0.00") & "\g"
        Else
            ChaineComparaisonStandart = " < " & Format(BorneSup, "0.00")
        End If

    End Function

    '' 09/11/2007 prise en compte détailles des notes de calcul et affichage de schema strucutre sens x pour variable à H Variable
    Private Sub EditionDecoupe(ByVal MyBeam As Cls_Beam)

        ' Writes the cutting section for a beam of varying height: angles, lengths and heights,
        ' opening diameters and web-post widths, three images and, when lPOM is True, two check
        ' tables followed by a cutting scheme image.
        Dim TabSolutionDecoup() As Double, Tda() As Double, TabWOpt() As Double
        Dim TabSolutionDecoupHV(,) As Double, TabAlpha0(,) As Double
        Dim lOKDet As Boolean, lDiaph As Boolean
        Dim beta As Double, e As Double, TH As Double, Hext As Double, recouvTrou2 As Double, Draff2 As Double, Draff As Double
        Dim Dptmax As Double, LaxePremo As Double, DO2 As Double, w01 As Double, WM As Double, xinc As Double
        Dim Lnom As Double, Ltheo As Double, PasPremOpposeal As Double, m As Double, m2 As Double, Zswb As Double, Erreur As Double
        Dim cos As Double, LnomMini As Double, alpha As Double, Valeur As Double, ValeurO As Double

        Dim Type As Short, EpoInf() As Single

        Dim i As Integer, j As Integer, nFc As Integer


        ' Nothing is printed unless expert mode is on and the detail level is Detaillee; both
        ' checks return before any page break is written.
        If Not (InfoACB.lExpert) Then Exit Sub
        If Not (InfoACB.DetailNDC = Enum_NiveauDetailNDC.Detaillee) Then Exit Sub
        If Not (MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening) Then 'assurer la non redondance des tab en deb
            ' Only profile types 2 and 3 are handled, and any other value leaves the section
            ' empty; lDiaph then tells type 2 from type 3.
            Type = MyBeam.Type  'indice de type de profil
            If (Type = 2 Or Type = 3) Then

                ' Every quantity printed below, apart from cos, LnomMini and the per-row values,
                ' is one of the variables passed to this call, so it must run before any line is
                ' written; beta and e are used as angles in radians.
                ParametresDecoupePoutreHVariable(MyBeam, beta, e, TH, Hext, recouvTrou2, Draff2, Draff, nFc, Dptmax, LaxePremo, lOKDet, _
                                                 DO2, w01, WM, xinc, Lnom, Ltheo, PasPremOpposeal, m, m2, _
                                                 TabSolutionDecoup, Tda, TabWOpt, TabSolutionDecoupHV, TabAlpha0, Zswb, Erreur)

                lDiaph = (Type = 2)
                ' Cosine of the angle e, reused for the cut length L_s and for every x_i in the
                ' first table; e.g. a span of 10000 with cos 0.995 gives L_s of about 10050.
                cos = Math.Cos(e)
                ' Lnom minus the projection Draff / cos(beta), printed later as x_inc.
                LnomMini = Lnom - Draff / Math.Cos(beta)

                SautePage()

                AddTitre(2, BlocInter("CUTTING"))
                AddLigneNDC(STAB1 & BlocInter("CUSPANL") & "\T50P\T54=\T56" & GetString(MyBeam.PorteeH, Enu_TypeVariable.Millimetres))
                ' Angles are converted from radians to degrees for printing; e.g. beta of 0.05 rad
                ' prints as 2.86 °.
                AddLigneNDC(STAB1 & BlocInter("CUBETAI") & "\T50\Sb\s\-I\=\T54=\T56" & Format(beta * 180 / System.Math.PI, "0.00") & " °")
                AddLigneNDC(STAB1 & BlocInter("CUBETAN") & "\T50\Sb\s\-N\=\T54=\T56" & Format(e * 180 / System.Math.PI, "0.00") & " °")
                AddLigneNDC(STAB1 & BlocInter("CULENGTH") & "\T50L\-s\=\T54=\T56" & GetString(MyBeam.PorteeH / cos, Enu_TypeVariable.Millimetres))
                AddLigneNDC(STAB1 & BlocInter("CULINC") & "\T50L\-inc\=\T54=\T56" & GetString(MyBeam.PorteeH / Math.Cos(beta), Enu_TypeVariable.Millimetres))
                AddLigneNDC(STAB1 & BlocInter("CUHORI") & "\T50H\-O\=\T54=\T56" & GetString(TH, Enu_TypeVariable.Millimetres))
                AddLigneNDC(STAB1 & BlocInter("CUHEXT") & "\T50H\-E\=\T54=\T56" & GetString(Hext, Enu_TypeVariable.Millimetres))
                AddLigneNDC(STAB1 & BlocInter("CUHMORI") & "\T50h\-OS\=\T54=\T56" & GetString(recouvTrou2, Enu_TypeVariable.Millimetres))
                AddLigneNDC(STAB1 & BlocInter("CUHMEXT") & "\T50h\-ES\=\T54=\T56" & GetString(Draff2, Enu_TypeVariable.Millimetres))

                SauteLigne()

                AddLigneNDC(STAB1 & BlocInter("CUSPACE") & "\T50e\T54=\T56" & GetString(xinc, Enu_TypeVariable.Millimetres))
                ' When lOKDet is True a single diameter a0 is printed; otherwise the first
                ' diameter a0,1 from Dptmax and the last one, indexed nFc, from LaxePremo are
                ' shown. Type 3 uses a different label and also appends nFc to it.
                If (lOKDet = True) Then
                    AddLigneNDC(STAB1 & BlocInter("CUDIACELL") & "\T50a\-0\=\T54=\T56" & GetString(Dptmax, Enu_TypeVariable.Millimetres))
                Else
                    AddLigneNDC(STAB1 & BlocInter("CUDIA01") & "\T50a\-0,1\=\T54=\T56" & GetString(Dptmax, Enu_TypeVariable.Millimetres))
                    If (lDiaph = True) Then
                        AddLigneNDC(STAB1 & BlocInter("CUDIA0N") & "\T50a\-0," & CStr(nFc) & "\=\T54=\T56" & GetString(LaxePremo, Enu_TypeVariable.Millimetres))
                    Else
                        AddLigneNDC(STAB1 & BlocInter("CUDIA0NMID") & CStr(nFc) & "\T50a\-0," & CStr(nFc) & "\=\T54=\T56" & GetString(LaxePremo, Enu_TypeVariable.Millimetres))
                    End If
                End If

                SauteLigne()
                AddLigneNDC(STAB1 & BlocInter("CUWEB01") & "\T50s\-w0\=\T54=\T56" & GetString(w01, Enu_TypeVariable.Millimetres))
                ' Web-post widths at both ends: s_w0 from w01 and the post with the nFc subscript
                ' from WM.
                AddLigneNDC(STAB1 & BlocInter("CUWEB0N") & "\T50s\-w" & CStr(nFc) & "\=\T54=\T56" & GetString(WM, Enu_TypeVariable.Millimetres))

                SauteLigne()
                AddLigneNDC(STAB1 & BlocInter("CUFIRSTO") & "\T50s\-1\=\T54=\T56" & GetString(DO2, Enu_TypeVariable.Millimetres))

                SauteLigne()
                AddLigneNDC(STAB1 & BlocInter("CULW") & "\T50d\-w\=\T54=\T56" & GetString(Ltheo, Enu_TypeVariable.Millimetres))

                'ajout 31/08/2017 ajout de calcul d'entraxes avant 1ere ouvert et longueur initiaes avant correction
                SauteLigne()
                ' Length before the shift is removed: e.g. Lnom 9800 and PasPremOpposeal 150 give
                ' L_initial 9950, with x_shift printed as 150.
                AddLigneNDC(STAB1 & BlocInter("CUINITIALL") & "\T50L\-initial\=\T54=\T56" & GetString(Lnom + PasPremOpposeal, Enu_TypeVariable.Millimetres))
                AddLigneNDC(STAB1 & BlocInter("CUDECAL") & "\T50x\-shift\=\T54=\T56" & GetString(PasPremOpposeal, Enu_TypeVariable.Millimetres))
                AddLigneNDC(STAB1 & BlocInter("CUXINC") & "\T50x\-inc\=\T54=\T56" & GetString(LnomMini, Enu_TypeVariable.Millimetres))
                'fin ajout 31/08/2017

                SautePage()

                ' The three images are added whenever the guards above pass; only the tables below
                ' depend on lPOM.
                MyNote.AddLigneInRapport("\IMG DECOUPEHV01 4 90 0 NOCADRE")
                SauteLigne()
                MyNote.AddLigneInRapport("\IMG DECOUPEHV02 4 90 0 NOCADRE")
                SauteLigne()
                MyNote.AddLigneInRapport("\IMG DECOUPEHV03 4 90 0 NOCADRE")

                If (lPOM = True) Then
                    SautePage()
                    'Generation d'un tableau des profiles
                    MyNote.AddLigneInRapport("\TABLEAU 15")
                    Dim LigneTrait(1) As String
                    ' Math.Max(8, 14) is 14, so EpoInf has indices 0 to 13, enough for the
                    ' 14-column second table, while the first table uses only 0 to 7. Index 0 is 4
                    ' wide and the rest 6.
                    ReDim EpoInf(Math.Max(8, 14) - 1)

                    Dim TotHauteur As Single
                    EpoInf(0) = 4
                    For i = 1 To Math.Max(8, 14) - 1
                        EpoInf(i) = 6
                    Next
                    TotHauteur = EpoInf(0)
                    ' Only the eight columns of the first table are summed: 4 + 7 × 6 = 46.
                    For i = 1 To 7
                        TotHauteur = TotHauteur + EpoInf(i)
                    Next i

                    ' First header row holds the symbols; the second holds the length unit from
                    ' tabUnitLongueur(2) for the four length columns and e/a0 for alpha. C1 and C2
                    ' carry the check results.
                    InitialiseLigne(8, HLIGNE, TotHauteur, True, True, False)
                    AddCellule(EpoInf(0), 5, PositionTexteInCell.Centre, "i")
                    AddCellule(EpoInf(1), 4, PositionTexteInCell.Centre, "a\-0,i\=")
                    AddCellule(EpoInf(2), 4, PositionTexteInCell.Centre, "w\-i\=")
                    AddCellule(EpoInf(3), 4, PositionTexteInCell.Centre, "x\-i\=")
                    AddCellule(EpoInf(4), 4, PositionTexteInCell.Centre, "h\-Te,i\=")
                    AddCellule(EpoInf(5), 4, PositionTexteInCell.Centre, "\Sa\s")
                    AddCellule(EpoInf(6), 4, PositionTexteInCell.Centre, "C\-1\=")
                    AddCellule(EpoInf(7), 4, PositionTexteInCell.Centre, "C\-2\=")
                    'initialiser nouvelle ligne
                    InitialiseLigne(8, HLIGNE, TotHauteur, True, False, True)
                    AddCellule(EpoInf(0), 5, PositionTexteInCell.Centre, "")
                    For i = 1 To 4
                        AddCellule(EpoInf(i), 4, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
                    Next i
                    AddCellule(EpoInf(5), 4, PositionTexteInCell.Centre, "e/a\-0\=")
                    AddCellule(EpoInf(6), 4, PositionTexteInCell.Centre, "")
                    AddCellule(EpoInf(7), 4, PositionTexteInCell.Centre, "")

                    'remplir le tableau
                    For i = 1 To nFc
                        ' One row per opening, i from 1 to nFc; when nFc is 0 the table keeps only
                        ' its two header rows.
                        InitialiseLigne(8, 1.2, TotHauteur, False, False, True)
                        AddCellule(EpoInf(0), 5, PositionTexteInCell.Centre, i)
                        AddCellule(EpoInf(1), 4, PositionTexteInCell.Centre, GetStringNoUnit(TabSolutionDecoup(i - 1), Enu_TypeVariable.Millimetres))
                        ' With nFc openings there are nFc - 1 web posts, so the last row leaves
                        ' w_i and C2 empty; Tda(i - 1) is the post after opening i.
                        If (i < nFc) Then AddCellule(EpoInf(2), 4, PositionTexteInCell.Centre, GetStringNoUnit(Tda(i - 1), Enu_TypeVariable.Millimetres)) Else AddCellule(EpoInf(2), 4, PositionTexteInCell.Centre, "")
                        If (i < nFc) Then
                            ' C2 fails only when the post is narrower than WMONTANTMINI; a width
                            ' equal to it passes.
                            If (Tda(i - 1) < WMONTANTMINI) Then LigneTrait(1) = BlocInter("CUNOTOK") Else LigneTrait(1) = BlocInter("CUOK")
                        Else
                            LigneTrait(1) = ""
                        End If
                        ' Position along the beam, projected with cos: e.g. DO2 300, xinc 500, i 3
                        ' and cos 0.995 give (300 + 1000) × 0.995 = 1293.5.
                        AddCellule(EpoInf(3), 4, PositionTexteInCell.Centre, GetStringNoUnit(CSng((DO2 + (i - 1) * xinc) * cos), Enu_TypeVariable.Millimetres))
                        AddCellule(EpoInf(4), 4, PositionTexteInCell.Centre, GetStringNoUnit(TabWOpt(i - 1), Enu_TypeVariable.Millimetres))
                        ' Spacing over the opening diameter, e.g. 500 / 400 = 1.25. C1 fails only
                        ' outside ALPHAMINI to ALPHAMAXI, so both bounds pass. A zero diameter
                        ' gives an infinite Double rather than an exception.
                        alpha = xinc / TabSolutionDecoup(i - 1)
                        If (alpha < ALPHAMINI Or alpha > ALPHAMAXI) Then
                            LigneTrait(0) = BlocInter("CUNOTOK")
                        Else
                            LigneTrait(0) = BlocInter("CUOK")
                        End If
                        AddCellule(EpoInf(5), 4, PositionTexteInCell.Centre, Format(alpha, "0.00"))
                        AddCellule(EpoInf(6), 4, PositionTexteInCell.Centre, LigneTrait(0))
                        AddCellule(EpoInf(7), 4, PositionTexteInCell.Centre, LigneTrait(1))
                    Next

                    MyNote.AddLigneInRapport("\ETA")

                    AddLigneNDC("\T18\I" & BlocInter("CUCONTROL") & " C\-1\=\i : \Sa\s\-min\= ≤ \Sa\s ≤ \Sa\s\-max\=")
                    AddLigneNDC("\T18\I" & BlocInter("CUCONTROL") & " C\-2\=\i : w\-min\= ≤ w\-i\=")
                    AddLigneNDC("\T18\I" & BlocInter("CUCONTROL") & " C\-3\=\i : a\-0,min\= ≤ a\-0,i\= ≤ a\-0,max\=")
                    SauteLigne()
                    'Ajout tableau des contrôles et parametres 

                    EpoInf(4) = 4
                    ' Column 4, which holds j, was narrowed to 4 just above, so the 14 columns of
                    ' the second table total 4 + 12 × 6 + 4 = 80.
                    TotHauteur = EpoInf(0)
                    For i = 1 To 13
                        TotHauteur = TotHauteur + EpoInf(i)
                    Next

                    MyNote.AddLigneInRapport("\TABLEAU 5")

                    InitialiseLigne(14, HLIGNE, TotHauteur, True, True, False)
                    AddCellule(EpoInf(0), 5, PositionTexteInCell.Centre, "i")
                    AddCellule(EpoInf(1), 4, PositionTexteInCell.Centre, "w\-i\=")
                    AddCellule(EpoInf(2), 4, PositionTexteInCell.Centre, "a\-0,i\=")
                    AddCellule(EpoInf(3), 4, PositionTexteInCell.Centre, "a\-0,i+1\=")
                    AddCellule(EpoInf(4), 4, PositionTexteInCell.Centre, "j")
                    AddCellule(EpoInf(5), 4, PositionTexteInCell.Centre, "a\-0,j\=")
                    AddCellule(EpoInf(6), 4, PositionTexteInCell.Centre, "v\-w,i1\=")
                    AddCellule(EpoInf(7), 4, PositionTexteInCell.Centre, "r\-w,i1\=")
                    AddCellule(EpoInf(8), 4, PositionTexteInCell.Centre, "b\-w,i1\=")
                    AddCellule(EpoInf(9), 4, PositionTexteInCell.Centre, "C\-4,1\=")
                    AddCellule(EpoInf(10), 4, PositionTexteInCell.Centre, "v\-w,i2\=")
                    AddCellule(EpoInf(11), 4, PositionTexteInCell.Centre, "r\-w,i2\=")
                    AddCellule(EpoInf(12), 4, PositionTexteInCell.Centre, "b\-w,i2\=")
                    AddCellule(EpoInf(13), 4, PositionTexteInCell.Centre, "C\-4,2\=")
                    'initialiser nouvelle ligne
                    InitialiseLigne(14, HLIGNE, TotHauteur, True, False, True)
                    AddCellule(EpoInf(0), 5, PositionTexteInCell.Centre, "")
                    AddCellule(EpoInf(1), 4, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
                    AddCellule(EpoInf(2), 4, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
                    AddCellule(EpoInf(3), 4, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
                    AddCellule(EpoInf(4), 5, PositionTexteInCell.Centre, "")
                    AddCellule(EpoInf(5), 4, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
                    AddCellule(EpoInf(6), 4, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
                    AddCellule(EpoInf(7), 4, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
                    AddCellule(EpoInf(8), 4, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
                    AddCellule(EpoInf(9), 4, PositionTexteInCell.Centre, "")
                    AddCellule(EpoInf(10), 4, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
                    AddCellule(EpoInf(11), 4, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
                    AddCellule(EpoInf(12), 4, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
                    AddCellule(EpoInf(13), 4, PositionTexteInCell.Centre, "")

                    'remplir le tableau
                    For i = 1 To nFc - 1

                        ' One row per web post, i from 1 to nFc - 1, since each row also reads the
                        ' next diameter a0,i+1 from TabSolutionDecoup(i).
                        InitialiseLigne(14, 1.2, TotHauteur, False, False, True)
                        AddCellule(EpoInf(0), 5, PositionTexteInCell.Centre, i)
                        AddCellule(EpoInf(1), 4, PositionTexteInCell.Centre, GetStringNoUnit(Tda(i - 1), Enu_TypeVariable.Millimetres))
                        AddCellule(EpoInf(2), 4, PositionTexteInCell.Centre, GetStringNoUnit(TabSolutionDecoup(i - 1), Enu_TypeVariable.Millimetres))
                        AddCellule(EpoInf(3), 4, PositionTexteInCell.Centre, GetStringNoUnit(TabSolutionDecoup(i - 1 + 1), Enu_TypeVariable.Millimetres))

                        ' j counts from the other end: with nFc 6, i 1 gives j 6 and i 2 gives j
                        ' 5, so each row shows post i beside opening j.
                        j = nFc - i + 1
                        AddCellule(EpoInf(4), 5, PositionTexteInCell.Centre, j)
                        AddCellule(EpoInf(5), 4, PositionTexteInCell.Centre, GetStringNoUnit(TabSolutionDecoup(j - 1), Enu_TypeVariable.Millimetres))
                        'Controle des premières ouvertures
                        Valeur = xinc - TabSolutionDecoup(i - 1) / 2
                        ' Valeur and ValeurO subtract half of opening i and of opening i+1 from
                        ' the spacing; e.g. xinc 500 and a0 400 give 300.
                        ValeurO = xinc - TabSolutionDecoup(i + 1 - 1) / 2

                        ' C4,1 and C4,2 pass when the matching TabSolutionDecoupHV value reaches
                        ' DecoupeB, equality included. Column 0 of the two-dimensional arrays
                        ' feeds the i1 group and column 1 feeds the i2 group.
                        If (TabSolutionDecoupHV(i - 1, 0) >= DecoupeB) Then LigneTrait(0) = BlocInter("CUOK") Else LigneTrait(0) = BlocInter("CUNOTOK")
                        If (TabSolutionDecoupHV(i - 1, 1) >= DecoupeB) Then LigneTrait(1) = BlocInter("CUOK") Else LigneTrait(1) = BlocInter("CUNOTOK")

                        AddCellule(EpoInf(6), 4, PositionTexteInCell.Centre, GetStringNoUnit(Valeur, Enu_TypeVariable.Millimetres))
                        AddCellule(EpoInf(7), 4, PositionTexteInCell.Centre, GetStringNoUnit(TabAlpha0(i - 1, 0), Enu_TypeVariable.Millimetres))
                        AddCellule(EpoInf(8), 4, PositionTexteInCell.Centre, GetStringNoUnit(TabSolutionDecoupHV(i - 1, 0), Enu_TypeVariable.Millimetres))
                        AddCellule(EpoInf(9), 4, PositionTexteInCell.Centre, LigneTrait(0))
                        AddCellule(EpoInf(10), 4, PositionTexteInCell.Centre, GetStringNoUnit(ValeurO, Enu_TypeVariable.Millimetres))
                        AddCellule(EpoInf(11), 4, PositionTexteInCell.Centre, GetStringNoUnit(TabAlpha0(i - 1, 1), Enu_TypeVariable.Millimetres))
                        AddCellule(EpoInf(12), 4, PositionTexteInCell.Centre, GetStringNoUnit(TabSolutionDecoupHV(i - 1, 1), Enu_TypeVariable.Millimetres))
                        AddCellule(EpoInf(13), 4, PositionTexteInCell.Centre, LigneTrait(1))
                    Next
                    ' Ends the second table; the SCHDEC cutting scheme image that follows is
                    ' written only in this lPOM branch.
                    MyNote.AddLigneInRapport("\ETA")

                    'Ajout schéma de découpe
                    MyNote.AddLigneInRapport("\IMG SCHDEC 20 50 0 CADRE")
                End If ' fin lPom
            End If  ' type
        End If

    End Sub

End Module
