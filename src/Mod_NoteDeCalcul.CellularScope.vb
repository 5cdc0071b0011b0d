Partial Module Mod_NoteDeCalcul
#Region "Poutre Alvéolaire"

    ''' <summary>
    ''' Writes the coefficient lines for a cellular beam in a fixed order: flange-area ratio, then
    ''' height-to-opening ratio, then opening slenderness, then web slenderness. Each line shows the
    ''' value and appends the comparison text returned by the ChaineComparaison helpers.
    ''' </summary>
    Private Sub EditionCoefficientsPoutreCellular(ByVal MyBeam As Cls_Beam)
        Dim Ratio As Double : Dim RatioStr As String
        Dim RatioSup, RatioInf, Ratio1, Ratio2, fy1, fy2, D As Double
        Dim Param1, Param2 As Integer
        RatioSup = MyBeam.SectionSup.Bf * MyBeam.SectionSup.Tf
        RatioInf = MyBeam.SectionInf.Bf * MyBeam.SectionInf.Tf
        ' Largest over smallest, so the ratio is never below 1 whichever flange is bigger.
        ' Example: top 0.2 × 0.01 = 0.002 and bottom 0.3 × 0.015 = 0.0045 give 0.0045 / 0.002 =
        ' 2.25.
        Ratio = Math.Max(RatioSup, RatioInf) / Math.Min(RatioSup, RatioInf)
        RatioStr = ChaineComparaisonStandart(Ratio, LimitesACB.RatioAireSemellesMAXI)
        AddLigneNDC(TABW2 & Bloc("COEFLANGAA") & " :\T45(b\-f\= t\-f\=)\-max\= / (b\-f\= t\-f\=)\-min\= = " & Format(Ratio, "0.00") & RatioStr)

        ' Opening-related lines are written only when the beam has at least one opening.
        If MyBeam.Ouvertures.Count > 0 Then
            ' The two Ht/a0 lines of the variable-height types are labelled with the openings
            ' RatioHsurA0 reads: the first one and the last reference one.
            Param1 = 1 : Param2 = MyBeam.NombreOuverturesReference
            Select Case MyBeam.Type
                ' These types get a single Ht/a0 line, taken from the True side of RatioHsurA0.
                Case Cls_Beam.Enu_TypeBeam.HauteurConstante, Cls_Beam.Enu_TypeBeam.PoutreCourbe, Cls_Beam.Enu_TypeBeam.PoutreMixte
                    Ratio = MyBeam.RatioHsurA0(True)
                    RatioStr = ChaineComparaisonHtSurA0(Ratio)
                    AddLigneNDC(TABW2 & Bloc("COERATIO") & " H\-t\= / a\-0\= :\T45H\-t\= / a\-0\= = " & Format(Ratio, "0.00") & RatioStr)
                Case Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                    ' Variable-height types get two Ht/a0 lines, one from the True side and one
                    ' from the False side, each with its own comparison text.
                    Ratio1 = MyBeam.RatioHsurA0(True)
                    Ratio2 = MyBeam.RatioHsurA0(False)
                    RatioStr = ChaineComparaisonHtSurA0(Ratio1)
                    AddLigneNDC(TABW2 & Bloc("COERATIO") & " H\-t\= / a\-0\= " & Bloc("COEOPENING") & " " & Format(Param1, "0") & " :\T45H\-t\= / a\-0\= = " & Format(Ratio1, "0.00") & RatioStr)
                    RatioStr = ChaineComparaisonHtSurA0(Ratio2)
                    AddLigneNDC(TABW2 & Bloc("COERATIO") & " H\-t\= / a\-0\= " & Bloc("COEOPENING") & " " & Format(Param2, "0") & " :\T45H\-t\= / a\-0\= = " & Format(Ratio2, "0.00") & RatioStr)
                ' Same output as the PoutreHV branch; only the reference opening count behind
                ' Param2 differs between the two types.
                Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente
                    Ratio1 = MyBeam.RatioHsurA0(True)
                    Ratio2 = MyBeam.RatioHsurA0(False)
                    RatioStr = ChaineComparaisonHtSurA0(Ratio1)
                    AddLigneNDC(TABW2 & Bloc("COERATIO") & " H\-t\= / a\-0\= " & Bloc("COEOPENING") & " " & Format(Param1, "0") & " :\T45H\-t\= / a\-0\= = " & Format(Ratio1, "0.00") & RatioStr)
                    RatioStr = ChaineComparaisonHtSurA0(Ratio2)
                    AddLigneNDC(TABW2 & Bloc("COERATIO") & " H\-t\= / a\-0\= " & Bloc("COEOPENING") & " " & Format(Param2, "0") & " :\T45H\-t\= / a\-0\= = " & Format(Ratio2, "0.00") & RatioStr)
            End Select
        End If
        ' The thinner of the two webs is used, which gives the larger slenderness for a given
        ' height or diameter. It also serves as the divisor for the web-slenderness lines further
        ' down.
        D = Math.Min(MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw)
        If MyBeam.Ouvertures.Count > 0 Then
            Select Case MyBeam.Type
                Case Cls_Beam.Enu_TypeBeam.HauteurConstante, Cls_Beam.Enu_TypeBeam.PoutreCourbe, Cls_Beam.Enu_TypeBeam.PoutreMixte
                    ' Opening slenderness is the single diameter over the thinnest web, checked
                    ' against LimitesACB.ValCrit90TW.
                    Ratio = MyBeam.Diametre / D
                    RatioStr = ChaineComparaisonStandart(Ratio, LimitesACB.ValCrit90TW)
                    AddLigneNDC(TABW2 & Bloc("COECELLSLENDER") & " :\T45\Sb\s = a\-0\= / t\-w\= = " & GetStringInUnit(Ratio, Enu_TypeVariable.SansDimension, 4, 2, False) & RatioStr)

                Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente
                    ' For PoutreHV2 the slenderness routine receives the range 1 to the total
                    ' opening count.
                    Param1 = 1 : Param2 = MyBeam.Ouvertures.Count
                    EditionCritereElancementOuverturesPoutreHauteurVariable(MyBeam, Param1, Param2, TABW2, " :\T45")
                Case Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                    ' For PoutreHV only the reference half of the openings is passed, the middle
                    ' one included when the count is odd: 7 openings give 4 and 5 openings give 3.
                    Param1 = 1 : Param2 = MyBeam.NombreOuverturesReference
                    EditionCritereElancementOuverturesPoutreHauteurVariable(MyBeam, Param1, Param2, TABW2, " :\T45")

            End Select
        End If

        ' Only the larger of the two yield strengths is used below, so the order in which
        ' LimitesFy fills its arguments makes no difference here.
        MyBeam.LimitesFy(fy2, fy1)
        ' The result passes through CSng, so it carries single precision. Example: a maximum fy of
        ' 355 gives √(235/355) ≈ 0.81.
        Dim Epsilon As Double = CSng(Math.Sqrt(235 / Math.Max(fy1, fy2)))

        ' Web slenderness hw/tw is computed for every beam type, even when the beam has no
        ' openings.
        Select Case MyBeam.Type
            Case Cls_Beam.Enu_TypeBeam.HauteurConstante, Cls_Beam.Enu_TypeBeam.PoutreCourbe, Cls_Beam.Enu_TypeBeam.PoutreMixte
                ' Uniform-height types get one hw/tw line, from the True side of HauteurAme.
                Ratio1 = MyBeam.HauteurAme(True)
                Ratio = Ratio1 / D
                RatioStr = ChaineComparaisonElancementAme(Ratio, Epsilon)
                AddLigneNDC(TABW2 & Bloc("COEWEBSLENDER") & " :\T45h\-w\= / t\-w\= = " & GetStringInUnit(Ratio, Enu_TypeVariable.SansDimension, 4, 2, False) & RatioStr)
            ' For PoutreHV2 the two web heights are labelled with the "COEWSLEFTE" and
            ' "COEWSRIGHTE" texts.
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente
                Ratio1 = MyBeam.HauteurAme(True)
                Ratio2 = MyBeam.HauteurAme(False)
                Ratio1 = Ratio1 / D
                Ratio2 = Ratio2 / D
                RatioStr = ChaineComparaisonElancementAme(Ratio1, Epsilon)
                AddLigneNDC(TABW2 & Bloc("COEWEBSLENDER") & " " & Bloc("COEWSLEFTE") & " :\T45h\-w\= / t\-w\= = " & GetStringInUnit(Ratio1, Enu_TypeVariable.SansDimension, 4, 2, False) & RatioStr)
                RatioStr = ChaineComparaisonElancementAme(Ratio2, Epsilon)
                AddLigneNDC(TABW2 & Bloc("COEWEBSLENDER") & " " & Bloc("COEWSRIGHTE") & " :\T45h\-w\= / t\-w\= = " & GetStringInUnit(Ratio2, Enu_TypeVariable.SansDimension, 4, 2, False) & RatioStr)
            ' For PoutreHV the second web height is labelled with "COEWSMIDSPAN" instead of the
            ' right-end text.
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                Ratio1 = MyBeam.HauteurAme(True)
                Ratio2 = MyBeam.HauteurAme(False)
                Ratio1 = Ratio1 / D
                Ratio2 = Ratio2 / D
                RatioStr = ChaineComparaisonElancementAme(Ratio1, Epsilon)
                AddLigneNDC(TABW2 & Bloc("COEWEBSLENDER") & " " & Bloc("COEWSLEFTE") & " :\T45h\-w\= / t\-w\= = " & GetStringInUnit(Ratio1, Enu_TypeVariable.SansDimension, 4, 2, False) & RatioStr)
                RatioStr = ChaineComparaisonElancementAme(Ratio2, Epsilon)
                AddLigneNDC(TABW2 & Bloc("COEWEBSLENDER") & " " & Bloc("COEWSMIDSPAN") & " :\T45h\-w\= / t\-w\= = " & GetStringInUnit(Ratio2, Enu_TypeVariable.SansDimension, 4, 2, False) & RatioStr)
        End Select
    End Sub

#End Region

#Region "Out Of Scope"

    ''' <summary>
    ''' Routes the out-of-scope report by cut type. Isolated web openings go to the LWO routine;
    ''' every other cut goes to the cellular checks.
    ''' </summary>
    Private Sub EditionOutOfScope(ByVal MyBeam As Cls_Beam)
        Select Case MyBeam.Decoupe
            Case Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening
                EditionOutOfScopeLWO(MyBeam)
            Case Else
                EditionOutOfScopeCellular(MyBeam)
        End Select
    End Sub

    ''' <summary>
    ''' Writes a warning title and introduction, then one highlighted line for each scope rule the
    ''' beam breaks. The rules are checked in order: opening alpha, web-post width, opening
    ''' slenderness, web slenderness, Ht/a0, opening count, share of filled openings, flange-area
    ''' ratio, base heights and base-height ratio. Each test uses a threshold that is the displayed
    ''' limit widened by 0.1 %.
    ''' </summary>
    Private Sub EditionOutOfScopeCellular(ByVal MyBeam As Cls_Beam)
        Dim RatioInf, RatioSup, Alpha1, Alpha2, AlphaMin, AlphaMAx As Double
        Dim b1, b2, B, BMin, TWWEB, DOP1, DOP2, DOPMAX As Double
        Dim Ratio, G2, GMIn, LmontantMID, LmontantEND As Double
        Dim Epsilon, fy1, fy2, H1, H2, HMAX As Double
        Dim NOSUP As Integer
        ' The title and introduction are always written, even when no rule is broken.
        AddTitre(2, Bloc("OOSWARNING"))
        AddLigneNDC("\TW2\G" & Bloc("OOSWARNING2") & ".\g")
        AddLigneNDC(TABW2 & Bloc("OOSWARNING3") & " :")
        '' Vérification du type de poutre et du type d'ouverture

        '' 1= Longueur des ouvertures
        Select Case MyBeam.Type
            ' Variable-height types take alpha from both sides of AlphaOuverture.
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente, Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                Alpha1 = MyBeam.AlphaOuverture(True)
                Alpha2 = MyBeam.AlphaOuverture(False)
                ' When the two alphas differ by less than 0.01 they are reported as one value.
                ' Otherwise the minimum and maximum are printed and each is checked.
                If Math.Abs(Alpha2 - Alpha1) < 0.01 Then
                    Ratio = Alpha1
                    ' 1.07892 is 1.08 × 0.999, and the 1.75175 below is 1.75 × 1.001. A value that
                    ' rounds to a displayed limit is therefore not flagged.
                    If Ratio < 1.07892 Then
                        AddLigneNDC("\TW3\G\Sa\s = " & GetStringInUnit(Ratio, Enu_TypeVariable.SansDimension, 4, 2, False) & " < " & GetStringInUnit(1.08, Enu_TypeVariable.SansDimension, 4, 2, False) & "\g")
                    ElseIf Ratio > 1.75175 Then
                        AddLigneNDC("\TW3\G\Sa\s = " & GetStringInUnit(Ratio, Enu_TypeVariable.SansDimension, 4, 2, False) & " > " & GetStringInUnit(1.75, Enu_TypeVariable.SansDimension, 4, 2, False) & "\g")
                    End If
                Else
                    AlphaMin = Math.Min(Alpha1, Alpha2) : AlphaMAx = Math.Max(Alpha1, Alpha2)
                    AddLigneNDC("\TW3\Sa\s\-min\= = " & GetStringInUnit(AlphaMin, Enu_TypeVariable.SansDimension, 4, 2, False))
                    AddLigneNDC("\TW3\Sa\s\-max\= = " & GetStringInUnit(AlphaMAx, Enu_TypeVariable.SansDimension, 4, 2, False))
                    ' Because of ElseIf, only the first failing bound is written, even if the
                    ' minimum is too low and the maximum too high at the same time.
                    If AlphaMin < 1.07892 Then
                        AddLigneNDC("\TW3\G\Sa\s\-min\= = " & GetStringInUnit(AlphaMin, Enu_TypeVariable.SansDimension, 4, 2, False) & " < " & GetStringInUnit(1.08, Enu_TypeVariable.SansDimension, 4, 2, False) & "\g")
                    ElseIf AlphaMAx > 1.75175 Then
                        AddLigneNDC("\TW3\G\Sa\s\-max\= = " & GetStringInUnit(AlphaMAx, Enu_TypeVariable.SansDimension, 4, 2, False) & " > " & GetStringInUnit(1.75, Enu_TypeVariable.SansDimension, 4, 2, False) & "\g")
                    End If
                End If
            Case Else
                ' For other types alpha is the spacing over the diameter. Example: a spacing of
                ' 0.45 with a diameter of 0.3 gives 1.50, which lies inside 1.08 to 1.75.
                Ratio = MyBeam.Espacement / MyBeam.Diametre
                If Ratio < 1.07892 Then
                    AddLigneNDC("\TW3\G\Sa\s = " & GetStringInUnit(Ratio, Enu_TypeVariable.SansDimension, 4, 2, False) & " < " & GetStringInUnit(1.08, Enu_TypeVariable.SansDimension, 4, 2, False) & "\g")
                ElseIf Ratio > 1.75175 Then
                    AddLigneNDC("\TW3\G\Sa\s = " & GetStringInUnit(Ratio, Enu_TypeVariable.SansDimension, 4, 2, False) & " > " & GetStringInUnit(1.75, Enu_TypeVariable.SansDimension, 4, 2, False) & "\g")
                End If
        End Select
        '' 2= Epaisseur minimale du montant
        Select Case MyBeam.Type
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente, Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                ' Both sides of LargeurMontant are read and only the narrower web post is tested.
                LmontantEND = MyBeam.LargeurMontant(True) 'Calculé pour le Sup
                LmontantMID = MyBeam.LargeurMontant(False) 'Calculé pour l'Inf

                GMIn = Math.Min(LmontantEND, LmontantMID)
                ' 0.04995 is 0.05 × 0.999. The value is converted to millimetres only for display.
                If GMIn < 0.04995 Then AddLigneNDC("\TW3\Gw\-min\= = " & GetStringInUnit(GMIn, Enu_TypeVariable.Millimetres, 2, 1, True) & " < " & GetStringInUnit(0.05, Enu_TypeVariable.Millimetres, 2, 1, True) & "\g")
            Case Else
                G2 = MyBeam.LargeurMontant(True)
                If G2 < 0.04995 Then AddLigneNDC("\TW3\Gw = " & GetStringInUnit(G2, Enu_TypeVariable.Millimetres, 2, 1, True) & " < " & GetStringInUnit(0.05, Enu_TypeVariable.Millimetres, 2, 1, True) & "\g")
        End Select
        '' 3= Sb
        TWWEB = Math.Min(MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw)
        ' Opening slenderness uses the larger of the two opening diameters over the thinnest web.
        ' The limit is 90, widened by 0.1 %.
        Select Case MyBeam.Type
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente, Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                DOP1 = MyBeam.DiametreOuverture(True)
                DOP2 = MyBeam.DiametreOuverture(False)
                DOPMAX = Math.Max(DOP2, DOP1)
                Ratio = DOPMAX / TWWEB
                ' Example: a diameter of 0.5 over a web of 0.0055 gives ≈ 90.9, which is above
                ' 90.09 and is flagged.
                If Ratio > 90 * 1.001 Then AddLigneNDC("\TW3\G\Sb\-max\=\s = " & GetStringInUnit(Ratio, Enu_TypeVariable.SansDimension, 4, 2, False) & " > " & GetStringInUnit(90, Enu_TypeVariable.SansDimension, 4, 2, False) & "\g")
            Case Else
                DOPMAX = MyBeam.DiametreOuverture(True)
                Ratio = DOPMAX / TWWEB
                If Ratio > 90 * 1.001 Then AddLigneNDC("\TW3\G\Sb\s = " & GetStringInUnit(Ratio, Enu_TypeVariable.SansDimension, 4, 2, False) & " > " & GetStringInUnit(90, Enu_TypeVariable.SansDimension, 4, 2, False) & "\g")
        End Select
        '' 4= Fy

        MyBeam.LimitesFy(fy1, fy2)
        ' Same ε as in the coefficient lines. The limit is 124 × ε × 1.001, so for an fy of 355
        ' the threshold is about 124 × 0.81 ≈ 100.
        Epsilon = CSng(Math.Sqrt(235 / Math.Max(fy1, fy2)))
        Select Case MyBeam.Type
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente, Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                H1 = MyBeam.HauteurAme(True)
                H2 = MyBeam.HauteurAme(False)
                ' The deeper of the two web heights decides the check.
                HMAX = Math.Max(H1, H2)
                DOP1 = HMAX / TWWEB
                ' DOP1 is reused here for the hw/tw ratio rather than for a diameter.
                If DOP1 > 124 * Epsilon * 1.001 Then _
                    AddLigneNDC("\TW3\G(h\-w\= / t\-w\=)\-max\= = " & GetStringInUnit(DOP1, Enu_TypeVariable.SansDimension, 4, 2, False) & " > " & GetStringInUnit(124, Enu_TypeVariable.SansDimension, 4, 2, False) & " \Se\s = " & GetStringInUnit(124 * Epsilon, Enu_TypeVariable.SansDimension, 4, 2, False) & "\g")
            Case Else
                HMAX = MyBeam.HauteurAme(True)
                DOP1 = HMAX / TWWEB
                If DOP1 > 124 * Epsilon * 1.001 Then _
                     AddLigneNDC("\TW3\Gh\-w\= / t\-w\= = " & GetStringInUnit(DOP1, Enu_TypeVariable.SansDimension, 4, 2, False) & " > " & GetStringInUnit(124, Enu_TypeVariable.SansDimension, 4, 2, False) & " \Se\s = " & GetStringInUnit(124 * Epsilon, Enu_TypeVariable.SansDimension, 4, 2, False) & "\g")
        End Select
        '' 5= Alx
        Select Case MyBeam.Type
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente, Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                ' Both Ht/a0 bounds are checked independently, so a beam can get both the too-high
                ' and the too-low line.
                b1 = MyBeam.RatioHsurA0(True)
                b2 = MyBeam.RatioHsurA0(False)
                B = Math.Max(b2, b1)
                BMin = Math.Min(b2, b1)
                ' The upper threshold 4.004 is 4 × 1.001; the lower threshold 1.24875 is 1.25 ×
                ' 0.999.
                If B > 4.004 Then AddLigneNDC("\TW3\G(H\-t\= / a\-0\=)\-max\= = " & GetStringInUnit(B, Enu_TypeVariable.SansDimension, 4, 2, False) & " > " & GetStringInUnit(4, Enu_TypeVariable.SansDimension, 4, 2, False))
                If BMin < 1.24875 Then AddLigneNDC("\TW3\G(H\-t\= / a\-0\=)\-min\= = " & GetStringInUnit(BMin, Enu_TypeVariable.SansDimension, 4, 2, False) & " < " & GetStringInUnit(1.25, Enu_TypeVariable.SansDimension, 4, 2, False))
            Case Else
                ' For a single ratio the bounds are exclusive through ElseIf, so only one line can
                ' be written.
                DOP1 = MyBeam.RatioHsurA0(True)
                If DOP1 > 4.004 Then
                    AddLigneNDC("\TW3\G(H\-t\= / a\-0\=) = " & GetStringInUnit(DOP1, Enu_TypeVariable.SansDimension, 4, 2, False) & " > " & GetStringInUnit(4, Enu_TypeVariable.SansDimension, 4, 2, False))
                ElseIf DOP1 < 1.24875 Then
                    AddLigneNDC("\TW3\G(H\-t\= / a\-0\=) = " & GetStringInUnit(DOP1, Enu_TypeVariable.SansDimension, 4, 2, False) & " < " & GetStringInUnit(1.25, Enu_TypeVariable.SansDimension, 4, 2, False))
                End If
        End Select
        '' 6= No
        NOSUP = MyBeam.NombreOuverturesNonRebouchees
        ' In a single-line If, every statement after Then belongs to the condition, so the
        ' explanatory "OOSNUMBER" line appears only when fewer than four openings remain unfilled.
        If NOSUP < 4 Then AddLigneNDC("\TW3\Gn\-o\= = " & GetStringInUnit(NOSUP, Enu_TypeVariable.SansDimension, 4, 0, False) & " < " & GetStringInUnit(4, Enu_TypeVariable.SansDimension, 4, 0, False) & "\g") : AddLigneNDC("\TW3(n\-o\= : " & Bloc("OOSNUMBER") & ")")
        '' 7= Pourcenage de NO
        NOSUP = MyBeam.Ouvertures.Count - NOSUP
        ' NOSUP now counts filled openings. Example: 3 filled openings out of 10 give 0.30, which
        ' is written as 30.0 % and is above 25 %.
        DOP1 = CSng(NOSUP / MyBeam.Ouvertures.Count)
        ' As on the opening-count line, the "OOSPCINF" explanation is written only when the share
        ' test fails.
        If DOP1 > 0.25 Then AddLigneNDC("\TW3\Gp\-o\= = " & GetStringInUnit(DOP1 * 100, Enu_TypeVariable.SansDimension, 4, 1, False) & "% > " & GetStringInUnit(25, Enu_TypeVariable.SansDimension, 4, 0, False) & "%\g") : AddLigneNDC("\TW3(p\-o\= : " & Bloc("OOSPCINF") & ")")
        '' 8= Ratio des semelles
        RatioInf = MyBeam.SectionSup.Bf * MyBeam.SectionSup.Tf
        RatioSup = MyBeam.SectionInf.Bf * MyBeam.SectionInf.Tf
        DOP1 = Math.Max(RatioInf, RatioSup) / Math.Min(RatioInf, RatioSup)
        ' The threshold is 4.5 × 1.001, the same ratio as in the flange-area line of the
        ' coefficients.
        If DOP1 > 4.5 * 1.001 Then AddLigneNDC("\TW3\G(b\-f\= t\-f\=)\-max\= / (b\-f\= t\-f\=)\-min\= = " & GetStringInUnit(DOP1, Enu_TypeVariable.SansDimension, 4, 2, False) & " > " & GetStringInUnit(4.5, Enu_TypeVariable.SansDimension, 4, 2, False))
        '' 9= Hauteur de base sup
        If MyBeam.SectionSup.Ht < 0.13986 Then AddLigneNDC("\TW3\Gh\-base,sup\= = " & GetStringInUnit(MyBeam.SectionSup.Ht, Enu_TypeVariable.Millimetres, 2, 1, True) & " < " & GetStringInUnit(0.14, Enu_TypeVariable.Millimetres, 2, 1, True) & "\g")
        ''10= Hauteur de base inf
        If MyBeam.SectionInf.Ht < 0.13986 Then AddLigneNDC("\TW3\Gh\-base,inf\= = " & GetStringInUnit(MyBeam.SectionInf.Ht, Enu_TypeVariable.Millimetres, 2, 1, True) & " < " & GetStringInUnit(0.14, Enu_TypeVariable.Millimetres, 2, 1, True) & "\g")
        ''11= Rapport des hauteurs de base
        DOP1 = Math.Max(MyBeam.SectionSup.Ht, MyBeam.SectionInf.Ht) / Math.Min(MyBeam.SectionSup.Ht, MyBeam.SectionInf.Ht)
        ' The base-height ratio is largest over smallest. Example: heights of 1.0 and 0.14 give ≈
        ' 7.14, which is within 10.
        If DOP1 > 10 * 1.001 Then AddLigneNDC("\TW3\G(h\-base,max\= / h\-base,min\=) = " & GetStringInUnit(DOP1, Enu_TypeVariable.SansDimension, 4, 2, False) & " > " & GetStringInUnit(10, Enu_TypeVariable.SansDimension, 4, 2, False))
    End Sub

    ''' <summary>
    ''' Silent counterpart of EditionOutOfScope, using the same split by cut type. It returns True
    ''' when any scope rule is broken.
    ''' </summary>
    Public Function IsOutOfOriginalScope(ByVal MyBeam As Cls_Beam) As Boolean
        Select Case MyBeam.Decoupe
            Case Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening
                Return IsOutOfOriginalScopeLWO(MyBeam)
            Case Else
                Return IsOutOfOriginalScopeCellular(MyBeam)
        End Select
    End Function

    ''' <summary>
    ''' Repeats the cellular scope checks without writing anything. It sets a single flag that is
    ''' never reset, so one broken rule is enough to return True.
    ''' </summary>
    Public Function IsOutOfOriginalScopeCellular(ByVal MyBeam As Cls_Beam) As Boolean
        Dim RatioInf, RatioSup, Alpha1, Alpha2, TWWEB, DOP1, DOP2, DOPMAX As Double
        Dim Ratio, G2, LmontantMID, LmontantEND As Double
        Dim Epsilon, fy1, fy2, H1, H2, HMAX As Double
        Dim NOSUP As Integer
        Dim OutOfScope As Boolean = False
        Select Case MyBeam.Type
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente, Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                Alpha1 = MyBeam.AlphaOuverture(True)
                Alpha2 = MyBeam.AlphaOuverture(False)
                ' Unlike the written report, each alpha is tested against both bounds, and alpha
                ' always comes from AlphaOuverture for every type.
                If Alpha2 < 1.07892 Or Alpha2 > 1.75175 Then OutOfScope = True
                If Alpha1 < 1.07892 Or Alpha1 > 1.75175 Then OutOfScope = True
            Case Else
                Ratio = MyBeam.AlphaOuverture(True)
                If Ratio < 1.07892 Or Ratio > 1.75175 Then OutOfScope = True
        End Select
        Select Case MyBeam.Type
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente, Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                LmontantEND = MyBeam.LargeurMontant(True) 'Calculé pour le Sup
                LmontantMID = MyBeam.LargeurMontant(False) 'Calculé pour l'Inf
                ' Both web-post widths must reach 0.05 × 0.999.
                If LmontantMID < 0.04995 Then OutOfScope = True
                If LmontantEND < 0.04995 Then OutOfScope = True
            Case Else
                G2 = MyBeam.LargeurMontant(True)
                If G2 < 0.04995 Then OutOfScope = True
        End Select
        ' The same thinnest-web divisor serves both the opening-slenderness test and the
        ' web-slenderness test.
        TWWEB = Math.Min(MyBeam.SectionInf.Tw, MyBeam.SectionSup.Tw)
        Select Case MyBeam.Type
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente, Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                DOPMAX = MyBeam.DiametreOuverture(True)
                DOP2 = MyBeam.DiametreOuverture(False)
                DOP1 = Math.Max(DOP2, DOPMAX)
            Case Else
                DOP1 = MyBeam.DiametreOuverture(True)
        End Select
        ' The larger diameter over the thinnest web must not exceed 90 × 1.001.
        Ratio = DOP1 / TWWEB
        If Ratio > 90 * 1.001 Then OutOfScope = True
        MyBeam.LimitesFy(fy1, fy2)
        Epsilon = CSng(Math.Sqrt(235 / Math.Max(fy1, fy2)))
        Select Case MyBeam.Type
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente, Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                H1 = MyBeam.HauteurAme(True)
                H2 = MyBeam.HauteurAme(False)
                HMAX = Math.Max(H1, H2)

            Case Else
                HMAX = MyBeam.HauteurAme(True)
        End Select
        ' The deepest web over the thinnest web is compared with 124 × ε × 1.001.
        If HMAX / TWWEB > 124 * Epsilon * 1.001 Then OutOfScope = True
        Select Case MyBeam.Type
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente, Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                DOP1 = MyBeam.RatioHsurA0(True) 'Calculé pour le Sup
                ' Each side's Ht/a0 must stay between 1.25 × 0.999 and 4 × 1.001.
                If DOP1 < 1.24875 Or DOP1 > 4.004 Then OutOfScope = True
                DOP1 = MyBeam.RatioHsurA0(False)
                If DOP1 < 1.24875 Or DOP1 > 4.004 Then OutOfScope = True
            Case Else
                DOP1 = MyBeam.RatioHsurA0(True)
                If DOP1 < 1.24875 Or DOP1 > 4.004 Then OutOfScope = True
        End Select
        NOSUP = MyBeam.NombreOuverturesNonRebouchees
        ' Fewer than four unfilled openings puts the beam out of scope.
        If NOSUP < 4 Then OutOfScope = True
        NOSUP = MyBeam.Ouvertures.Count - NOSUP
        ' This is the share of filled openings among all openings, rounded through CSng.
        DOP1 = CSng(NOSUP / MyBeam.Ouvertures.Count)
        ' The limit here is 0.25 × 1.001.
        If DOP1 > 0.25025 Then OutOfScope = True
        RatioInf = MyBeam.SectionSup.Bf * MyBeam.SectionSup.Tf
        RatioSup = MyBeam.SectionInf.Bf * MyBeam.SectionInf.Tf
        ' The flange areas are compared largest over smallest, so which one is called Inf or Sup
        ' does not matter.
        DOP1 = Math.Max(RatioInf, RatioSup) / Math.Min(RatioInf, RatioSup)
        If DOP1 > 4.5 * 1.001 Then OutOfScope = True
        ' Either base section height below 0.14 × 0.999 is enough.
        If MyBeam.SectionInf.Ht < 0.13986 Or MyBeam.SectionSup.Ht < 0.13986 Then OutOfScope = True
        DOP1 = Math.Max(MyBeam.SectionSup.Ht, MyBeam.SectionInf.Ht) / Math.Min(MyBeam.SectionSup.Ht, MyBeam.SectionInf.Ht)
        ' The flag is returned after all rules have been evaluated; there is no early exit.
        If DOP1 > 10 * 1.001 Then OutOfScope = True
        Return OutOfScope
    End Function

#End Region

    ''' <summary>
    ''' Builds the suffix for an hw/tw line. It compares the ratio with LimitesACB.ElancementAme ×
    ''' EpsilonW and prints both the bare limit and the ε-scaled limit.
    ''' </summary>
    Private Function ChaineComparaisonElancementAme(ByVal Ratio As Double, ByVal EpsilonW As Double) As String
        Dim Chaine As String
        ' This is a strict greater-than with no 0.1 % widening, unlike the scope checks. Only the
        ' exceeding branch is wrapped in the "\G…\g" markers.
        If Ratio > LimitesACB.ElancementAme * EpsilonW Then
            Chaine = "\G > " & Format(LimitesACB.ElancementAme, "0.0") & "\Se\s\-w\= = " & GetStringInUnit(LimitesACB.ElancementAme * EpsilonW, Enu_TypeVariable.SansDimension, 4, 2, False) & "\g"
        Else
            Chaine = " < " & Format(LimitesACB.ElancementAme, "0.0") & "\Se\s\-w\= = " & GetStringInUnit(LimitesACB.ElancementAme * EpsilonW, Enu_TypeVariable.SansDimension, 4, 2, False)
        End If
        Return Chaine
    End Function
End Module
