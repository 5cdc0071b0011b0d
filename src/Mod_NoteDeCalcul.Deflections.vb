Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Collections.Generic

Partial Module Mod_NoteDeCalcul


    ''' <summary>
    ''' Starts a 15-style table and writes its three-cell header row (widths 7, 10 and 10, total
    ''' 27). VB names are case-insensitive, so inside this method HLigneEntete means the parameter
    ''' and not the module constant HLIGNEENTETE.
    ''' </summary>
    Private Sub EnteteTableauELUMontants(ByVal HLigneEntete As Single)
        AddLigneNDC("\TABLEAU 15")
        Dim nCols As Integer = 5

        InitialiseLigne(3, HLigneEntete, 27.0!, True, True, True)
        AddCellule(7, nCols, PositionTexteInCell.Centre, BlocELU("CPOST"))
        AddCellule(10, 4, PositionTexteInCell.Centre, "\SG\s\-Vh\=")
        AddCellule(10, 4, PositionTexteInCell.Centre, "\SG\s\-b\=")

    End Sub
    ''' <summary>
    ''' Compares the connection degree of combination iCombi with the minimum stored in
    ''' VerificationsMixtes(0) of the current beam, prints one result line and reports through
    ''' lCalculPossible whether the check passes.
    ''' </summary>
    Private Sub EditionConnexionELUMixte(ByVal iCombi As Integer, ByRef lCalculPossible As Boolean)
        Dim lWarning As Boolean = False
        Dim ChaineRes As String
        Dim Signe As String
        Dim cConn As Double = tabPoutres(iPoutreEnCours).VerificationsMixtes(0).DegreConnexionMini
        Dim Conn As Double = tabPoutres(iPoutreEnCours).VerificationsMixtes(0).DegreConnexion(iCombi)

        ' Equality counts as a pass and is printed with " > ". For example, Conn 0.45 and cConn
        ' 0.40 print "= 0.450 > 0.400 :" followed by the CPCPOSSIBLE text.
        If Conn >= cConn Then
            ChaineRes = " :  " & BlocELU("CPCPOSSIBLE")
            Signe = " > "
            lCalculPossible = True
        Else
            ChaineRes = " :  " & BlocELU("CPCNPOSSIBLE").ToUpper
            Signe = " < "
            lCalculPossible = False
            ' The extra bold warning line appears only when the check fails and the software
            ' option lMinDegConnexion is off.
            If Not OptionsLogiciel.lMinDegConnexion Then lWarning = True
        End If

        AddLigneNDC("\T15" & BlocELU("CDEGCON") & " = " & Format(Conn, FORMATGAMMA) & Signe & Format(cConn, FORMATGAMMA) & ChaineRes)
        If lWarning Then AddLigneNDC("\T15\G" & BlocELU("CPCNPOSSIBLE2") & " \g")
        SauteLigne()
    End Sub
    ''' <summary>
    ''' Dispatches on MyBeam.Type. Types 8, 9 and 5 have their own routines, and every other type
    ''' goes to the plain steel routine. Nothing is printed at all unless lMNVInternes is set.
    ''' </summary>
    Private Sub AAB_EditionResultatsELS(ByVal MyBeam As Cls_Beam)
        Dim lEditeFrequences As Boolean

        ' Only the Case Else branch uses this flag. Among the types that reach that branch, only
        ' type 1 on a simply supported span gets a frequency table; the other three routines
        ' always attempt one.
        lEditeFrequences = (MyBeam.Type = 1 Or MyBeam.Type = 5 Or MyBeam.Type = 8 Or MyBeam.Type = 9) And MyBeam.Support = Cls_Beam.Enu_Supports.BiAppuyee

        If MyBeam.lMNVInternes Then
            Select Case MyBeam.Type
                Case 8 : EditionResultatsELSLWOAcier(MyBeam)
                Case 9 : EditionResultatsELSLWOMixte(MyBeam)
                Case 5 : EditionResultatsELSMixte(MyBeam)
                Case Else : EditionResultatsELSAcier(MyBeam, lEditeFrequences)
            End Select
        End If
    End Sub

    Private Sub EditionResultatsELSLWOMixte(ByVal MyBeam As Cls_Beam)
        Dim MyFreq(,) As Double
        Dim FlechesCasElem(,) As Double
        Dim FlechePPmaxCoulage As Double
        Dim FlechePPmaxMixte As Double
        Dim b As Double

        SautePage()
        AddTitre(TITRE1, BlocELS("TITLE").ToUpper)
        ' This call fills FlechesCasElem and b. Both are then handed to the frequency routine, so
        ' the calls cannot be swapped.
        EditionFlechesMixteLWO(False, MyBeam, FlechesCasElem, b, FlechePPmaxCoulage, FlechePPmaxMixte)

        EditionFrequencesPropresMixte(MyBeam, FlechesCasElem, b, MyFreq)

        ' MyFreq is filled only by the frequency routine above. The Hivoss block runs only in
        ' expert mode or when the option is available, and only when the beam asks for the method.
        If (InfoACB.lExpert Or OptionsLogiciel.lHiVossDispo) AndAlso MyBeam.HivossParam.lApplyMethod Then
            EditionMethodeHivoss(MyBeam, MyFreq, FlechesCasElem)
        End If
    End Sub
    Private Sub EditionResultatsELSLWOAcier(ByVal MyBeam As Cls_Beam)
        Dim MyFreq(,) As Double
        Dim FlechesCasElem(,) As Double
        Dim b As Double

        SautePage()
        AddTitre(TITRE1, BlocELS("TITLE").ToUpper)
        EditionFlechesAcierLWO(False, MyBeam, FlechesCasElem, b)

        EditionFrequencesPropresAcier(MyBeam, FlechesCasElem, b, MyFreq)

        If (InfoACB.lExpert Or OptionsLogiciel.lHiVossDispo) AndAlso MyBeam.HivossParam.lApplyMethod Then
            EditionMethodeHivoss(MyBeam, MyFreq, FlechesCasElem)
        End If
    End Sub
    Private Sub EditionResultatsELSAcier(ByVal MyBeam As Cls_Beam, ByVal lEditeFrequences As Boolean)

        Dim MyFreq(,) As Double
        Dim FlechesCasElem(,) As Double
        Dim b As Double

        SautePage()
        AddTitre(TITRE1, BlocELS("TITLE").ToUpper)
        EditionFlechesAcier(False, MyBeam, FlechesCasElem, b)

        If lEditeFrequences Then EditionFrequencesPropresAcier(MyBeam, FlechesCasElem, b, MyFreq)

        ' Because lEditeFrequences is also required here, the Hivoss method never runs without
        ' MyFreq having been sized and filled by EditionFrequencesPropresAcier.
        If (InfoACB.lExpert Or OptionsLogiciel.lHiVossDispo) AndAlso (MyBeam.HivossParam.lApplyMethod And lEditeFrequences) Then
            EditionMethodeHivoss(MyBeam, MyFreq, FlechesCasElem)
        End If
    End Sub
    Private Sub EditionResultatsELSMixte(ByVal MyBeam As Cls_Beam)

        Dim MyFreq(,) As Double
        Dim FlechesCasElem(,) As Double
        Dim FlechePPmaxCoulage As Double
        Dim FlechePPmaxMixte As Double

        SautePage()
        AddTitre(TITRE1, BlocELS("TITLE").ToUpper)
        EditionFlechesMixte(False, MyBeam, FlechesCasElem, FlechePPmaxCoulage, FlechePPmaxMixte)
        ' FlechePPmaxMixte comes from EditionFlechesMixte, but the frequency routine recomputes
        ' its own copy from deflection row 4 (full G, short-term modules) before using it.
        EditionFrequencesPropresMixte(MyBeam, FlechesCasElem, FlechePPmaxMixte, MyFreq)

        If (InfoACB.lExpert Or OptionsLogiciel.lHiVossDispo) AndAlso MyBeam.HivossParam.lApplyMethod Then
            EditionMethodeHivoss(MyBeam, MyFreq, FlechesCasElem)
        End If
    End Sub
    ''' <summary>
    ''' Returns a "= L / n" suffix, where n is span over absolute deflection rounded to an integer.
    ''' It returns an empty string when |Fleche| does not exceed Portee/100000, which also avoids
    ''' dividing by zero. For example, Portee 6000 and Fleche 12 give a threshold of 0.06, so the
    ''' result is "= L / 500".
    ''' </summary>
    Private Function ChaineFlecheSurPortee(ByVal Portee As Double, ByVal Fleche As Double) As String
        Dim sRes As String = ""
        Dim PorteeSurMille As Double = Portee / 100000.0

        If Abs(Fleche) > PorteeSurMille Then
            sRes = "\T78= L / " & Format(Portee / Abs(Fleche), "0")
        End If

        ChaineFlecheSurPortee = sRes
    End Function
    ''' <summary>
    ''' Turns a deflection into two frequencies by dividing a constant by the square root of
    ''' Fleche*1000: 15.8 for the concentrated-mass column and 18.0 for the distributed-mass column.
    ''' For example, Fleche 0.01 gives sqrt(10) ≈ 3.162, so FreqMC ≈ 5.00 and FreqMD ≈ 5.69. A zero
    ''' deflection yields positive infinity and a negative one yields NaN.
    ''' </summary>
    Private Sub FrequencesPropreFromFleche(ByVal Fleche As Double, ByRef FreqMC As Double, ByRef FreqMD As Double)
        FreqMC = 15.8 / Sqrt(Fleche * 1000)
        FreqMD = 18.0 / Sqrt(Fleche * 1000)
    End Sub

    ''' <summary>
    ''' Prints the steel deflections. It computes them through CalculFlechesAcier, returns the
    ''' per-section matrix in FlechesCasElem, and returns the maximum deflection of the G case in
    ''' vMaxG, which the frequency routine uses as its gate.
    ''' </summary>
    Private Sub EditionFlechesAcier(ByVal lUltra As Boolean _
                                    , ByVal MyBeam As Cls_Beam _
                                    , ByRef FlechesCasElem(,) As Double _
                                    , ByRef vMaxG As Double)

        Dim lPlanVertical As Boolean
        Dim lPOM2 As Boolean
        Dim sFormat As String = "0.0"
        Dim MyTag As String
        Dim nCas As Integer
        Dim bCasDef() As Boolean

        lPOM2 = lPOM
        ' Type 4 beams also report the x deflection for every case and combination.
        lPlanVertical = MyBeam.Type = 4
        lPOM2 = False

        ' bCasDef(n) tells whether load case n is defined. It gates each printed case and is also
        ' passed on to the combination routines.
        MyBeam.ChargementsDefinis(bCasDef)

        ' Default case titles indexed by case number. Only entries 0 to 2 are used here, and a
        ' user title replaces the default whenever lTitreUser is set.
        Dim TitresCas() As String = {BlocCharges("PERMANENTL"), _
                                     BlocCharges("LIVELOAD") & " 1", _
                                     BlocCharges("LIVELOAD") & " 2", _
                                     BlocCharges("CONSTRUCTIONL"), _
                                     BlocCharges("SELFWEIGHT")}

        AddTitre(TITRE2, BlocELS("DEFLECTIONS"))

        If Not lUltra Then
            If lPlanVertical Then
                AddLigneNDC("\TW3v : " & BlocELS("VDEF"))
                AddLigneNDC("\TW3x : " & BlocELS("HDEF"))
            Else
                AddLigneNDC("\TW3v : " & BlocELS("VDEF"))
            End If
        End If

        Dim tabMaxFx() As Double
        Dim tabMaxFy() As Double
        Dim tabSecFy() As Integer

        CalculFlechesAcier(MyBeam, bCasDef, FlechesCasElem, tabMaxFy, tabSecFy, tabMaxFx)
        vMaxG = tabMaxFy(Enu_Chargements.G)

        AddTitre(TITRE3, BlocELS("ELEM"))
        For nCas = 0 To 2
            If bCasDef(nCas) Then
                If MyBeam.Chargements(nCas).lTitreUser Then
                    MyTag = MyBeam.Chargements(nCas).Titre
                Else
                    MyTag = TitresCas(nCas)
                End If
                ' Each line shows label, symbol, v, the section number where the maximum occurs,
                ' and the L/n suffix computed from the horizontal span PorteeH.
                AddLigneNDC("\TW3" & MyTag & " (" & MyBeam.Chargements(nCas).Symbole & ") :" & "\T60" & "v = " & _
                            GetStringInUnit(tabMaxFy(nCas), Enu_TypeVariable.Millimetres, 4, 2, True) & " (S" & tabSecFy(nCas) & ")" & _
                            ChaineFlecheSurPortee(MyBeam.PorteeH, tabMaxFy(nCas)))
                If lPlanVertical Then AddLigneNDC("\T60x = " & GetStringInUnit(tabMaxFx(nCas), Enu_TypeVariable.Millimetres, 3, 2, True))
            End If
        Next nCas

        Dim ValMaxFy() As Double
        Dim secFy() As Integer
        ' ValMaxFy and secFy are indexed by combination number across all SLS combinations,
        ' including those not printed.
        CombinaisonsELSFleches(MyBeam, bCasDef, 3, FlechesCasElem, ValMaxFy, secFy)
        Dim ValMaxFx() As Double
        If lPlanVertical Then
            ' ValMaxFx is only computed for type 4, and it is only read under the same test.
            CombinaisonsELSFlechesHPoutreCourbe(MyBeam, bCasDef, 3, tabMaxFx, ValMaxFx)
        End If
        Dim ncombi As Integer
        AddTitre(TITRE3, BlocELS("SLSCOMBI"))
        ' Only the combinations enabled in lCombELSRules are printed. In "S" & ncombi + 1 the
        ' addition binds before the concatenation, so combination 0 is labelled S1.
        For ncombi = 0 To MyBeam.NombreCombinaisonsELS - 1
            If MyBeam.lCombELSRules(ncombi) Then
                ' AddligneNoRetour writes the combination text without ending the line, and the
                ' following AddLigneNDC completes that same line with the deflection.
                AddligneNoRetour("\TW3" & GetChaineCombi(MyBeam.CoefCombELS(ncombi), "S" & ncombi + 1, 3, bCasDef, MyBeam.Chargements, False))
                AddLigneNDC(" :" & "\T60" & "v = " & GetStringInUnit(ValMaxFy(ncombi), Enu_TypeVariable.Millimetres, 3, 3, True) & " (S" & secFy(ncombi) & ")" & _
                            ChaineFlecheSurPortee(MyBeam.PorteeH, ValMaxFy(ncombi)))
                If lPlanVertical Then AddLigneNDC("\T60x = " & GetStringInUnit(ValMaxFx(ncombi), Enu_TypeVariable.Millimetres, 3, 2, True))
            End If
        Next

        ' The two user warnings are printed only in non-ultra mode; every caller in this module
        ' passes False.
        If Not lUltra Then
            SauteLigne()
            AddLigneNDC(TABW2 & BlocELS("USERWARNING"))
            AddLigneNDC(TABW2 & BlocELS("USERWARNING2"))
        End If

    End Sub

    ''' <summary>
    ''' Builds the frequency table for steel beams. The first row uses the G deflection envelope.
    ''' The next rows use G plus 0.1 to 0.5 times each live case that has a downward maximum, and
    ''' the distributed-mass frequencies are stored in MyFreq for the Hivoss method.
    ''' </summary>
    Private Sub EditionFrequencesPropresAcier(ByVal MyBeam As Cls_Beam _
                                            , ByVal FlechesCasElem(,) As Double _
                                            , ByVal vMaxG As Double _
                                            , ByRef MyFreq(,) As Double)

        Dim FlecheGQy(,) As Double
        Dim FMonteeC, FMonteeD As Double
        Dim i, j As Integer
        Dim lrg As Single
        Dim tabl() As Single = {20.0!, 30.0!, 30.0!}
        Dim nCols As Integer = 3
        Dim lDefinis() As Boolean
        Dim nSEC, nCas As Integer
        Dim MaxF As Double
        Dim Coef As Double

        ' MyFreq is 6 rows by 2 columns of zeros. Row 0 holds G alone, rows 1 to 5 hold the 0.1 to
        ' 0.5 fractions, and column nCas-1 selects the live case.
        ReDim MyFreq(5, 1)

        ' Total table width: 20 + 30 + 30 = 80.
        lrg = 0.0!
        For i = 0 To nCols - 1
            lrg = lrg + tabl(i)
        Next

        ' With no positive G deflection (including NaN), the routine leaves before any output and
        ' before any table is opened. MyFreq then stays all zeros, and no FinTableau is needed.
        If Not vMaxG > 0 Then
            Exit Sub
        End If

        AddTitre(TITRE2, BlocELS("FREQ"))
        AddLigneNDC("\TABLEAU 15")

        InitialiseLigne(nCols, HLIGNEENTETE, lrg, True, True, True)
        AddCellule(tabl(0), 5, PositionTexteInCell.Centre, BlocELS("LOAD"))
        AddCellule(tabl(1), 4, PositionTexteInCell.Centre, BlocELS("MASSCONCENTRATE"))
        AddCellule(tabl(2), 4, PositionTexteInCell.Centre, BlocELS("MASSDISTRIBUTED"))

        EnveloppeFlechesSection(FlechesCasElem, Enu_Chargements.G, MyBeam.nSec, MaxF, nSEC)

        ' EnveloppeFlechesSection returns the governing deflection over all nSec sections in MaxF,
        ' and only a positive value gets a G row.
        If MaxF > 0 Then
            InitialiseLigne(nCols, HLIGNE, lrg, False, False, True)

            FrequencesPropreFromFleche(MaxF, FMonteeC, FMonteeD)

            AddCellule(tabl(0), 5, PositionTexteInCell.Gauche, MyBeam.Chargements(Enu_Chargements.G).Symbole)
            AddCellule(tabl(1), 4, PositionTexteInCell.Centre, GetStringInUnit(FMonteeC, Enu_TypeVariable.Frequence, 3, 2, True))
            AddCellule(tabl(2), 4, PositionTexteInCell.Centre, GetStringInUnit(FMonteeD, Enu_TypeVariable.Frequence, 3, 2, True))
            MyFreq(Enu_Chargements.G, 0) = FMonteeD
            MyFreq(Enu_Chargements.G, 1) = FMonteeD
        End If

        ' Rows G+1 through 5 are first set to the G-only frequency. A live case that is
        ' skipped below therefore keeps that value in its column.
        For i = Enu_Chargements.G + 1 To 5
            For j = 0 To 1
                MyFreq(i, j) = MyFreq(Enu_Chargements.G, 0)
            Next
        Next

        MyBeam.ChargementsDefinis(lDefinis)

        For nCas = Enu_Chargements.G + 1 To 2
            ' FlecheMaxQ returns the signed value with the largest magnitude, so a case dominated
            ' by upward deflection is skipped. Because `And` does not short-circuit, FlecheMaxQ is
            ' evaluated even for undefined cases.
            If lDefinis(nCas) And FlecheMaxQ(FlechesCasElem, MyBeam.nSec, nCas) > 0 Then

                ' FlecheGQy holds one row per added fraction: row j-1 is used for G + (j/10)·Q,
                ' which matches the printed label.
                CombinaisonsGQFleches(MyBeam, FlechesCasElem, Enu_Chargements.G, nCas, FlecheGQy)

                For j = 1 To 5
                    Coef = j / 10.0
                    InitialiseLigne(nCols, HLIGNE, lrg, False, False, True)
                    EnveloppeFlechesSection(FlecheGQy, j - 1, MyBeam.nSec, MaxF, nSEC)

                    ' MaxF is not tested before this call, so a non-positive envelope produces an
                    ' infinite or NaN frequency in that row.
                    FrequencesPropreFromFleche(MaxF, FMonteeC, FMonteeD)

                    ' For example, j = 3 gives Coef 0.3, reads row 2 of FlecheGQy, prints the
                    ' label "G + 0.3 Q" using the case symbols, and stores the result in MyFreq(3,
                    ' nCas-1).
                    AddCellule(tabl(0), 5, PositionTexteInCell.Gauche _
                    , MyBeam.Chargements(Enu_Chargements.G).Symbole & " + " & Format(Coef, "0.0") & " " & MyBeam.Chargements(nCas).Symbole)
                    AddCellule(tabl(1), 4, PositionTexteInCell.Centre, GetStringInUnit(FMonteeC, Enu_TypeVariable.Frequence, 3, 2, True))
                    AddCellule(tabl(2), 4, PositionTexteInCell.Centre, GetStringInUnit(FMonteeD, Enu_TypeVariable.Frequence, 3, 2, True))
                    MyFreq(j, nCas - 1) = FMonteeD

                Next j

            End If
        Next nCas
        FinTableau()
    End Sub
    ''' <summary>
    ''' Returns the deflection of row indCas that has the largest magnitude, keeping its sign. Ties
    ''' keep the first section, and the result is 0 when nbSec ≤ 0. For example, {-3, 2.5, -1}
    ''' returns -3.
    ''' </summary>
    Private Function FlecheMaxQ(ByVal FlechesCasElem(,) As Double, ByVal nbSec As Integer, ByVal indCas As Integer) As Double
        Dim b As Integer
        Dim Mint As Double = 0.0

        For b = 0 To nbSec - 1
            If Abs(FlechesCasElem(indCas, b)) > Abs(Mint) Then
                Mint = FlechesCasElem(indCas, b)
            End If
        Next b
        FlecheMaxQ = Mint
    End Function

    ''' <summary>
    ''' Prints the composite deflections. CalculFlechesMixte supplies the elementary results, the
    ''' pouring and composite G values, the construction peak, the shrinkage deflection and moment,
    ''' and ValMaxFy2, which is later handed to the combination routines.
    ''' </summary>
    Private Sub EditionFlechesMixte(ByVal lUltra As Boolean _
                                    , ByVal MyBeam As Cls_Beam _
                                    , ByRef FlechesCasElem(,) As Double _
                                    , ByRef FlechePPmaxCoulage As Double _
                                    , ByRef FlechePPmaxMixte As Double)
        Dim Pmaxi As Double
        Dim ValMaxFy2(,) As Double
        Dim ValMaxFy() As Double
        Dim tabMaxFy() As Double
        Dim sFormat As String = "0.0"
        Dim M2 As Double
        Dim ncas As Integer
        Dim ncombiOK As List(Of Integer)
        Dim lPOM2 As Boolean
        Dim bCasDef() As Boolean
        Dim Mamont As Double
        Dim secPmaxi As Integer
        Dim secFy() As Integer
        Dim tabSecFy() As Integer
        Dim PhiMin() As Double
        Dim ChainePmaxi As String

        lPOM2 = lPOM
        lPOM2 = False

        MyBeam.ChargementsDefinis(bCasDef)

        Dim TitresCas() As String = {BlocCharges("PERMANENTL"), _
                                     BlocCharges("LIVELOAD") & " 1", _
                                     BlocCharges("LIVELOAD") & " 2", _
                                     BlocCharges("CONSTRUCTIONL"), _
                                     BlocCharges("SELFWEIGHT")}

        AddTitre(TITRE2, BlocELS("DEFLECTIONS"))
        If Not lUltra Then
            AddLigneNDC("\TW3v : " & BlocELS("VDEF"))
        End If
        CalculFlechesMixte(MyBeam, bCasDef, FlechesCasElem, tabMaxFy, tabSecFy, secPmaxi, FlechePPmaxCoulage, FlechePPmaxMixte, Pmaxi _
        , Mamont, M2, PhiMin, ValMaxFy2)

        AddTitre(TITRE3, BlocELS("ELEM"))
        ' A propped slab prints a plain G line. ncas has not yet been assigned, so it still holds
        ' zero and this reads tabMaxFy(0).
        If MyBeam.Dalle.lEtaiement Then
            AddLigneNDC("\TW3" & TitresCas(0) & " (" & MyBeam.Chargements(Enu_Chargements.G).Symbole & ") :" & "\T60" & "v = " & _
                        GetStringInUnit(tabMaxFy(ncas), Enu_TypeVariable.Millimetres, 4, 2, True) & " (S" & tabSecFy(0) & ")" & ChaineFlecheSurPortee(MyBeam.PorteeH, tabMaxFy(0)))
        Else
            ' Without propping, the G line is marked with "*" and is followed by the deflection at
            ' pouring and an italic warning about it.
            ChainePmaxi = MyBeam.Chargements(Enu_Chargements.G).Symbole & "*"
            AddLigneNDC("\TW3" & BlocELS("GSTAR") & " (" & ChainePmaxi & ") :" & "\T60" & "v = " & _
                        GetStringInUnit(tabMaxFy(ncas), Enu_TypeVariable.Millimetres, 4, 2, True) & " (S" & tabSecFy(0) & ")" & ChaineFlecheSurPortee(MyBeam.PorteeH, tabMaxFy(0)))
            AddLigneNDC("\TW3" & BlocELS("GPOURING") & " :" & "\T60" & "v = " & GetStringInUnit(FlechePPmaxCoulage, Enu_TypeVariable.Millimetres, 4, 2, True) & _
                        "  " & ChaineFlecheSurPortee(MyBeam.PorteeH, FlechePPmaxCoulage))
            AddLigneNDC("\TW3\I     " & BlocELS("WARNGPOURING") & "\i")
        End If
        For ncas = Enu_Chargements.G + 1 To 2
            If bCasDef(ncas) Then
                Dim MyTag As String
                If MyBeam.Chargements(ncas).lTitreUser Then
                    MyTag = MyBeam.Chargements(ncas).Titre
                Else
                    MyTag = TitresCas(ncas)
                End If
                AddLigneNDC("\TW3" & MyTag & " (" & MyBeam.Chargements(ncas).Symbole & ") :" & "\T60" & "v = " & _
                            GetStringInUnit(tabMaxFy(ncas), Enu_TypeVariable.Millimetres, 4, 2, True) & " (S" & tabSecFy(ncas) & ")" & ChaineFlecheSurPortee(MyBeam.PorteeH, tabMaxFy(ncas)))
            End If
        Next ncas

        ' The shrinkage deflection M2 is always printed, followed on a second line by its moment
        ' Mamont.
        AddLigneNDC("\TW3" & RemplaceDollar(BlocELS("VSHRINK"), "(S)") & " :" & "\T60" & "v = " & GetStringInUnit(M2, Enu_TypeVariable.Millimetres, 4, 2, True) & " " & ChaineFlecheSurPortee(MyBeam.PorteeH, M2))
        AddLigneNDC("\T60 (M = " & GetStringInUnit(Mamont, Enu_TypeVariable.Moment, 4, 3, True) & ")")

        If Not MyBeam.Dalle.lEtaiement Then
            ' The peak from case 3 is shown only without propping, and only when that case is
            ' defined.
            If bCasDef(3) Then
                AddLigneNDC("\TW3" & BlocELS("VQC") & " (" & MyBeam.Chargements(Enu_Chargements.QC).Symbole & ") :" & "\T60" & "v = " & _
                            GetStringInUnit(Pmaxi, Enu_TypeVariable.Millimetres, 4, 2, True) & " (S" & secPmaxi & ")" & _
                            ChaineFlecheSurPortee(MyBeam.PorteeH, Pmaxi))
            End If
        End If

        ' The lAddShrink option is passed both here and to the label builder below, so the printed
        ' text and the computed value stay consistent about including shrinkage.
        CombinaisonsELSFlechesMixtes(MyBeam, bCasDef, 3, FlechesCasElem, ValMaxFy2, PhiMin, OptionsLogiciel.lAddShrink, ValMaxFy, secFy)

        Dim ncombi As Integer
        ncombiOK = New List(Of Integer)
        ncombiOK.Clear()
        For ncombi = 0 To MyBeam.NombreCombinaisonsELS - 1
            If MyBeam.lCombELSRules(ncombi) Then ncombiOK.Add(ncombi)
        Next ncombi

        ' The title, which differs for propped and unpropped slabs, is printed only when at least
        ' one combination is enabled.
        If ncombiOK.Count > 0 Then
            If MyBeam.Dalle.lEtaiement Then
                AddTitre(TITRE3, BlocELS("SLSCOMBI"))
            Else
                AddTitre(TITRE3, BlocELS("SLSCOMBICOMP"))
            End If
            For ncombi = 0 To ncombiOK.Count - 1
                AddligneNoRetour("\TW3" & GetChaineCombi(MyBeam.CoefCombELS(ncombiOK(ncombi)), "S" & ncombiOK(ncombi) + 1, 5 _
                                 , bCasDef, MyBeam.Chargements, OptionsLogiciel.lAddShrink))
                AddLigneNDC(" :" & "\T60" & "v = " & GetStringInUnit(ValMaxFy(ncombiOK(ncombi)), Enu_TypeVariable.Millimetres, 3, 3, True) _
                            & " (S" & secFy(ncombiOK(ncombi)) & ")" & ChaineFlecheSurPortee(MyBeam.PorteeH, ValMaxFy(ncombiOK(ncombi))))

            Next

        End If

        ' Construction combinations exist only for unpropped slabs. This call overwrites ValMaxFy
        ' and secFy, so the service combinations must be printed before it.
        If Not MyBeam.Dalle.lEtaiement Then
            ncombiOK.Clear()
            For ncombi = 0 To MyBeam.NombreCombinaisonsELSConstruction - 1
                If MyBeam.lCombELCSRules(ncombi) Then ncombiOK.Add(ncombi)
            Next ncombi
            If ncombiOK.Count > 0 Then
                CombinaisonsELSFlechesConstruction(MyBeam, bCasDef, ValMaxFy2, ValMaxFy, secFy)
                AddTitre(TITRE3, BlocELS("SLSCOMBICONS"))
                For ncombi = 0 To ncombiOK.Count - 1
                    ' Construction combinations use a lowercase "s", so they can be told apart
                    ' from the service combinations S1, S2 and so on.
                    AddligneNoRetour("\TW3" & GetChaineCombi(MyBeam.CoefCombELCS(ncombiOK(ncombi)), "s" & ncombiOK(ncombi) + 1, 5 _
                                     , bCasDef, MyBeam.Chargements, False))
                    AddLigneNDC(" :" & "\T60" & "v = " & GetStringInUnit(ValMaxFy(ncombiOK(ncombi)), Enu_TypeVariable.Millimetres, 3, 3, True) _
                                & " (S" & secFy(ncombiOK(ncombi)) & ")" & ChaineFlecheSurPortee(MyBeam.PorteeH, ValMaxFy(ncombiOK(ncombi))))
                Next
            End If
        End If

        If Not lUltra Then
            SauteLigne()
            AddLigneNDC(TABW2 & BlocELS("USERWARNING"))
            AddLigneNDC(TABW2 & BlocELS("USERWARNING2"))
        End If

    End Sub
    ''' <summary>
    ''' Same table as the steel version, but the base deflection is the envelope of deflection row 4
    ''' (full G on short-term modules), and the G + fraction rows are built on row 4. The label of
    ''' the first row still shows the G symbol.
    ''' </summary>
    Private Sub EditionFrequencesPropresMixte(ByVal MyBeam As Cls_Beam _
                                            , ByVal FlechesCasElem(,) As Double _
                                            , ByVal FlechePPmaxMixte As Double _
                                            , ByRef MyFreq(,) As Double)
        Dim FlecheGQy(,) As Double
        Dim FMonteeC, FMonteeD As Double
        Dim i, j As Integer
        Dim lrg As Single
        Dim tabl() As Single = {20.0!, 30.0!, 30.0!}
        Dim nCols As Integer = 3
        Dim lDefinis() As Boolean
        Dim nSEC, nCas As Integer
        Dim MaxF As Double
        Dim Coef As Double

        ReDim MyFreq(5, 1)

        ' FlechePPmaxMixte is taken by value, so whatever is recomputed here does not reach the
        ' caller.
        EnveloppeFlechesSection(FlechesCasElem, 4, MyBeam.nSec, FlechePPmaxMixte, nSEC)

        lrg = 0.0!
        For i = 0 To nCols - 1
            lrg = lrg + tabl(i)
        Next

        ' If the base deflection is not positive, MyFreq stays all zeros, nothing is printed and
        ' no table is opened.
        If Not FlechePPmaxMixte > 0 Then
            Exit Sub
        End If

        AddTitre(TITRE2, BlocELS("FREQ"))
        AddLigneNDC("\TABLEAU 15")

        InitialiseLigne(nCols, HLIGNEENTETE, lrg, True, True, True)
        AddCellule(tabl(0), 5, PositionTexteInCell.Centre, BlocELS("LOAD"))
        AddCellule(tabl(1), 4, PositionTexteInCell.Centre, BlocELS("MASSCONCENTRATE"))
        AddCellule(tabl(2), 4, PositionTexteInCell.Centre, BlocELS("MASSDISTRIBUTED"))

        If FlechePPmaxMixte <> 0 Then
            InitialiseLigne(nCols, HLIGNE, lrg, False, False, True)

            FrequencesPropreFromFleche(FlechePPmaxMixte, FMonteeC, FMonteeD)

            AddCellule(tabl(0), 5, PositionTexteInCell.Gauche, MyBeam.Chargements(Enu_Chargements.G).Symbole)
            AddCellule(tabl(1), 4, PositionTexteInCell.Centre, GetStringInUnit(FMonteeC, Enu_TypeVariable.Frequence, 3, 2, True))
            AddCellule(tabl(2), 4, PositionTexteInCell.Centre, GetStringInUnit(FMonteeD, Enu_TypeVariable.Frequence, 3, 2, True))
            MyFreq(Enu_Chargements.G, 0) = FMonteeD
            MyFreq(Enu_Chargements.G, 1) = FMonteeD
        End If

        ' Sets the same G-only defaults as in the steel version, so skipped live cases keep the
        ' base frequency.
        For i = Enu_Chargements.G + 1 To 5
            For j = 0 To 1
                MyFreq(i, j) = MyFreq(Enu_Chargements.G, 0)
            Next
        Next

        MyBeam.ChargementsDefinis(lDefinis)
        For nCas = Enu_Chargements.G + 1 To 2
            If lDefinis(nCas) And FlecheMaxQ(FlechesCasElem, MyBeam.nSec, nCas) > 0 Then

                ' Combines row 4, rather than G, with live case nCas. Each row j-1 of FlecheGQy
                ' then feeds row j of MyFreq.
                CombinaisonsGQFleches(MyBeam, FlechesCasElem, 4, nCas, FlecheGQy)

                For j = 1 To 5
                    Coef = j / 10.0
                    InitialiseLigne(nCols, HLIGNE, lrg, False, False, True)
                    EnveloppeFlechesSection(FlecheGQy, j - 1, MyBeam.nSec, MaxF, nSEC)

                    FrequencesPropreFromFleche(MaxF, FMonteeC, FMonteeD)

                    AddCellule(tabl(0), 5, PositionTexteInCell.Gauche _
                    , MyBeam.Chargements(Enu_Chargements.G).Symbole & " + " & Format(Coef, "0.0") & " " & MyBeam.Chargements(nCas).Symbole)
                    AddCellule(tabl(1), 4, PositionTexteInCell.Centre, GetStringInUnit(FMonteeC, Enu_TypeVariable.Frequence, 3, 2, True))
                    AddCellule(tabl(2), 4, PositionTexteInCell.Centre, GetStringInUnit(FMonteeD, Enu_TypeVariable.Frequence, 3, 2, True))
                    MyFreq(j, nCas - 1) = FMonteeD

                Next j

            End If
        Next nCas
        ' Closes the table opened at the start; it is reached only when the early exit was not
        ' taken.
        FinTableau()
    End Sub

End Module
