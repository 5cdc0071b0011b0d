Imports System.Math
Partial Module Mod_NoteDeCalcul


    ''' <summary>
    ''' Writes a two-row table of user-imposed f_y and f_u for the chords flagged by lUserSup and
    ''' lUserInf. The header call must come first because it allocates LargCol and sets NbCol, which
    ''' both row calls reuse. Warning text is written only after FinTableau, so it prints below the
    ''' table.
    ''' </summary>
    Private Sub GestionAffichageUserSteel(ByVal MyBeam As Cls_Beam, ByVal lUserSup As Boolean, ByVal lUserInf As Boolean)

        'nota: cette sub est en dehors de la condition "IsAvecNoteCalcul" car l'affichage de la note de calcul en décentré est fait en dehors.       

        Dim LargCol() As Single
        Dim NbCol As Integer
        ' Each chord is tested on its own; an imposed yield above 460 adds the "(*)" marker to
        ' that chord's f_y cell. For example, upper 500 and lower 355 marks only the upper cell,
        ' while the single warning below still prints.
        Dim lAffWarningSteelOutSup As Boolean = (MyBeam.SectionSup.AcierNew.FyImpose > 460)
        Dim lAffWarningSteelOutInf As Boolean = (MyBeam.SectionInf.AcierNew.FyImpose > 460)
        Dim AffWarningSteelOutSup As String, AffWarningSteelOutInf As String
        If lAffWarningSteelOutSup Then
            AffWarningSteelOutSup = "\I(*)\i"
        Else
            AffWarningSteelOutSup = ""
        End If
        If lAffWarningSteelOutInf Then
            AffWarningSteelOutInf = "\I(*)\i"
        Else
            AffWarningSteelOutInf = ""
        End If
        EnteteTableauNewSteelsUser(lUserSup, lUserInf, LargCol, NbCol)
        LigneTableauAcierCustom(lUserSup, lUserInf, LargCol, NbCol, "f\-y\= (" & tabUnitPression(indUnitPression) & ")", GetStringInUnit(MyBeam.SectionSup.AcierNew.FyImpose, Enu_TypeVariable.Pression, 3, 0, False) & AffWarningSteelOutSup, GetStringInUnit(MyBeam.SectionInf.AcierNew.FyImpose, Enu_TypeVariable.Pression, 3, 0, False) & AffWarningSteelOutInf)
        LigneTableauAcierCustom(lUserSup, lUserInf, LargCol, NbCol, "f\-u\= (" & tabUnitPression(indUnitPression) & ")", GetStringInUnit(MyBeam.SectionSup.AcierNew.FuImpose, Enu_TypeVariable.Pression, 3, 0, False), GetStringInUnit(MyBeam.SectionInf.AcierNew.FuImpose, Enu_TypeVariable.Pression, 3, 0, False))
        FinTableau()
        ' One warning line serves both chords because they share the same "(*)" marker. Composite
        ' beams get a second explanatory line.
        If lAffWarningSteelOutSup Or lAffWarningSteelOutInf Then
            AddLigneNDC("\G\T16" & Bloc("WARNING") & " :" & "\g\T25" & "\I(*)\i" & "\T28" & Bloc("NDCSTEELOUT"))
            If MyBeam.EstPoutreMixte Then
                AddLigneNDC("\T28" & Bloc("NDCSTEELOUTC"))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes the catalogue-steel table, with one row each for grade, reduction, product standard,
    ''' flange, web, section and epsilon. Conditions that need explaining get numbered markers in
    ''' the cells. The matching texts collect in MsgWarningSteel and are printed only after
    ''' FinTableau, under one WARNING label, followed by the steel database version. A note number
    ''' is always shared by the two chords, so each condition costs at most one number.
    ''' </summary>
    Private Sub GestionAffichageBaseSteel(ByVal MyBeam As Cls_Beam, ByVal lBaseSup As Boolean, ByVal lBaseInf As Boolean, ByVal lSymetric As Boolean)
        '
        'nota: cette sub est en dehors de la condition "IsAvecNoteCalcul" car l'affichage de la note de calcul en décentré est fait en dehors.
        '

        Dim numNote As Integer = 0
        Dim lEstDispoSupNorm, lEstDispoInfNorm, lEstHorsCourbeDrSup, lEstHorsCourbeDrInf As Boolean
        Dim Epsilon As Double
        Dim Epsilon2 As Double
        Dim lEstToleSup As Boolean
        Dim lestToleInf As Boolean
        Dim ValToleSup As String, ValToleInf As String
        Dim LargCol() As Single
        Dim NbCol As Integer
        Dim EtoileEpsilonSup As String
        Dim EtoileEpsilonInf As String
        Dim YieldWSup, FuWSup, YieldWInf, FuWInf As Double
        Dim YieldSection, YieldSection2, FuSection, FuSection2 As Double
        Dim i1 As Integer
        Dim NumLigneWarningSteelOut As Integer
        Dim NbLigneWarningSteel As Integer = 0
        Dim MsgWarningSteel() As String


        ' The lEstHorsCourbeDr flags hold EstDansLaCourbeDeReduction unchanged. A chord gets a
        ' reduction marker only when its flag is False.
        lEstDispoSupNorm = MyBeam.SectionSup.EstDispoSuivantNorm
        lEstDispoInfNorm = MyBeam.SectionInf.EstDispoSuivantNorm
        lEstHorsCourbeDrSup = MyBeam.SectionSup.EstDansLaCourbeDeReduction
        lEstHorsCourbeDrInf = MyBeam.SectionInf.EstDansLaCourbeDeReduction
        lestToleSup = IsAcierHLE(MyBeam.SectionSup.AcierNew.Nuance)
        lestToleInf = IsAcierHLE(MyBeam.SectionInf.AcierNew.Nuance)

        'partie 1

        EnteteTableauNewSteels(lSymetric, lBaseSup, lBaseInf, LargCol, NbCol)

        ' The grade check takes note number 1 when either chord's grade passes IsAcierHLE. If
        ' neither does, the Etoile strings stay Nothing, which VB string concatenation treats as
        ' empty.
        If lestToleInf Or lestToleSup Then
            numNote = numNote + 1
            If lestToleSup Then
                EtoileEpsilonSup = " \I(" & numNote & ")\i"
            Else
                EtoileEpsilonSup = ""
            End If
            If lestToleInf Then
                EtoileEpsilonInf = " \I(" & numNote & ")\i"
            Else
                EtoileEpsilonInf = ""
            End If
        End If

        LigneTableauNewSteel(lSymetric, lBaseSup, lBaseInf, LargCol, NbCol, Bloc("PSTEEL"), MyBeam.SectionSup.AcierNew.Nuance & " " & MyBeam.SectionSup.AcierNew.Qualite & EtoileEpsilonSup, MyBeam.SectionInf.AcierNew.Nuance & " " & MyBeam.SectionInf.AcierNew.Qualite & EtoileEpsilonInf)
        If lestToleInf Or lestToleSup Then
            NbLigneWarningSteel = NbLigneWarningSteel + 1
            ' ReDim Preserve grows the array by one and keeps earlier messages. This also works on
            ' the first call, while the array is still Nothing.
            ReDim Preserve MsgWarningSteel(NbLigneWarningSteel - 1)
            MsgWarningSteel(NbLigneWarningSteel - 1) = "\I-  (" & numNote & ")\i" & "\Z02" & Bloc("NDCSTEELOUT")
            If MyBeam.EstPoutreMixte Then
                NbLigneWarningSteel = NbLigneWarningSteel + 1
                ReDim Preserve MsgWarningSteel(NbLigneWarningSteel - 1)
                MsgWarningSteel(NbLigneWarningSteel - 1) = "\I-  (" & numNote & ")\i" & "\Z02" & Bloc("NDCSTEELOUTC")
            End If
        End If

        'Epsilon sup éventuel
        NumLigneWarningSteelOut = numNote
        ' NumLigneWarningSteelOut keeps the count from before this check. The lower chord is
        ' tested first and takes a new number. The upper chord takes one only if the lower did
        ' not, so both end up sharing it. Example: after the grade note numNote is 1; if both
        ' chords are outside, both show "(2)"; if only the upper is, numNote goes from 1 to 2 and
        ' only the upper shows "(2)".
        If lEstHorsCourbeDrInf Then
            EtoileEpsilonInf = ""
        Else
            numNote += 1
            EtoileEpsilonInf = "\I(" & numNote & ")\i"
        End If
        If lEstHorsCourbeDrSup Then
            EtoileEpsilonSup = ""
        Else
            If numNote = NumLigneWarningSteelOut Then
                numNote += 1
            End If
            EtoileEpsilonSup = "\I(" & numNote & ")\i"
        End If

        ' A message is added only if at least one chord took a number. This warning spans two
        ' lines with the same number, so the array grows by 2 and slots -2 and -1 are filled.
        If numNote > NumLigneWarningSteelOut Then 'reduc out..
            NbLigneWarningSteel = NbLigneWarningSteel + 2
            ReDim Preserve MsgWarningSteel(NbLigneWarningSteel - 1)
            MsgWarningSteel(NbLigneWarningSteel - 2) = "\I-  (" & numNote & ")\i" & "\Z02" & Bloc("NDCHORSEPCURV")
            MsgWarningSteel(NbLigneWarningSteel - 1) = "\I-  (" & numNote & ")\i" & "\Z02" & Bloc("NDCHORSEPCURV2")

        End If
        LigneTableauNewSteel(lSymetric, lBaseSup, lBaseInf, LargCol, NbCol, Bloc("PREDUC"), MyBeam.SectionSup.AcierNew.Reduction & EtoileEpsilonSup, MyBeam.SectionInf.AcierNew.Reduction & EtoileEpsilonInf)

        'Norme produit

        NumLigneWarningSteelOut = numNote
        ' Uses the same shared-number scheme for product-standard availability, but with a single
        ' message line.
        If lEstDispoInfNorm Then
            EtoileEpsilonInf = ""
        Else
            numNote += 1
            EtoileEpsilonInf = "\I(" & numNote & ")\i"
        End If
        If lEstDispoSupNorm Then
            EtoileEpsilonSup = ""
        Else
            If numNote = NumLigneWarningSteelOut Then
                numNote += 1
            End If
            EtoileEpsilonSup = "\I(" & numNote & ")\i"
        End If

        If numNote > NumLigneWarningSteelOut Then 'prof not dispos
            NbLigneWarningSteel = NbLigneWarningSteel + 1
            ReDim Preserve MsgWarningSteel(NbLigneWarningSteel - 1)
            MsgWarningSteel(NbLigneWarningSteel - 1) = "\I-  (" & numNote & ")\i" & "\Z02" & Bloc("NDCPROFNOTDISP")
        End If
        LigneTableauNewSteel(lSymetric, lBaseSup, lBaseInf, LargCol, NbCol, Bloc("PNORM"), MyBeam.SectionSup.AcierNew.NormeProduit & EtoileEpsilonSup, MyBeam.SectionInf.AcierNew.NormeProduit & EtoileEpsilonInf)

        ' Strengths depend on thickness: flange values come from Tf and web values from Tw.
        ' Lower-chord values are computed only when the beam is not symmetric. Otherwise they stay
        ' 0, and that column never shows because LigneTableauNewSteel prints only ColSup when lSym
        ' is set.
        YieldSection = MyBeam.SectionSup.AcierNew.LimiteFy(MyBeam.SectionSup.Tf)
        FuSection = MyBeam.SectionSup.AcierNew.LimiteFu(MyBeam.SectionSup.Tf)
        If Not lSymetric Then
            YieldSection2 = MyBeam.SectionInf.AcierNew.LimiteFy(MyBeam.SectionInf.Tf)
            FuSection2 = MyBeam.SectionInf.AcierNew.LimiteFu(MyBeam.SectionInf.Tf)
        End If
        LigneTableauNewSteel(lSymetric, lBaseSup, lBaseInf, LargCol, NbCol, Bloc("PFLANGE") & " f\-y\= | f\-u\= (" & tabUnitPression(indUnitPression) & ")", GetStringInUnit(YieldSection, Enu_TypeVariable.Pression, 3, 0, False) & " | " & GetStringInUnit(FuSection, Enu_TypeVariable.Pression, 3, 0, False), GetStringInUnit(YieldSection2, Enu_TypeVariable.Pression, 3, 0, False) & " | " & GetStringInUnit(FuSection2, Enu_TypeVariable.Pression, 3, 0, False))

        YieldWSup = MyBeam.SectionSup.AcierNew.LimiteFy(MyBeam.SectionSup.Tw)
        FuWSup = MyBeam.SectionSup.AcierNew.LimiteFu(MyBeam.SectionSup.Tw)
        If Not lSymetric Then
            YieldWInf = MyBeam.SectionInf.AcierNew.LimiteFy(MyBeam.SectionInf.Tw)
            FuWInf = MyBeam.SectionInf.AcierNew.LimiteFu(MyBeam.SectionInf.Tw)
        End If
        LigneTableauNewSteel(lSymetric, lBaseSup, lBaseInf, LargCol, NbCol, Bloc("PWEB") & " f\-y\= | f\-u\= (" & tabUnitPression(indUnitPression) & ")", GetStringInUnit(YieldWSup, Enu_TypeVariable.Pression, 3, 0, False) & " | " & GetStringInUnit(FuWSup, Enu_TypeVariable.Pression, 3, 0, False), GetStringInUnit(YieldWInf, Enu_TypeVariable.Pression, 3, 0, False) & " | " & GetStringInUnit(FuWInf, Enu_TypeVariable.Pression, 3, 0, False))

        ' The section value for each chord is the smaller of its flange and web values. For
        ' example, flange 345 and web 355 give a section value of 345.
        YieldSection = Math.Min(YieldSection, YieldWSup)
        FuSection = Math.Min(FuSection, FuWSup)
        YieldSection2 = Math.Min(YieldSection2, YieldWInf)
        FuSection2 = Math.Min(FuSection2, FuWInf)
        LigneTableauNewSteel(lSymetric, lBaseSup, lBaseInf, LargCol, NbCol, Bloc("PSECTION") & " f\-y\= | f\-u\= (" & tabUnitPression(indUnitPression) & ")", GetStringInUnit(YieldSection, Enu_TypeVariable.Pression, 3, 0, False) & " | " & GetStringInUnit(FuSection, Enu_TypeVariable.Pression, 3, 0, False), GetStringInUnit(YieldSection2, Enu_TypeVariable.Pression, 3, 0, False) & " | " & GetStringInUnit(FuSection2, Enu_TypeVariable.Pression, 3, 0, False))
        ' Epsilon is sqrt(235 / section yield). For example, 355 gives sqrt(0.66197), about
        ' 0.8136. A zero yield, such as the unused lower value of a symmetric beam, prints "Error
        ' /0" instead of dividing.
        If YieldSection > 0 Then
            Epsilon = Sqrt(235 / YieldSection)
            ValToleSup = GetStringInUnit(Epsilon, Enu_TypeVariable.SansDimension, 3, 3, False)
        Else
            ValToleSup = "Error /0"
        End If
        If YieldSection2 > 0 Then
            Epsilon2 = Sqrt(235 / YieldSection2)
            ValToleInf = GetStringInUnit(Epsilon2, Enu_TypeVariable.SansDimension, 3, 3, False)
        Else
            ValToleInf = "Error /0"
        End If
        LigneTableauNewSteel(lSymetric, lBaseSup, lBaseInf, LargCol, NbCol, Bloc("PSECTION") & " \Se\s", ValToleSup, ValToleInf)

        FinTableau()

        ' The first message shares the line with the WARNING label. The rest go on continuation
        ' lines at the same tab, so their numbered markers line up.
        If NbLigneWarningSteel > 0 Then
            AddLigneNDC("\G\T16" & Bloc("WARNING") & " :" & "\g\T25" & MsgWarningSteel(0))
            If NbLigneWarningSteel > 1 Then
                For i1 = 1 To NbLigneWarningSteel - 1
                    AddLigneNDC("\T25" & MsgWarningSteel(i1))
                Next i1
            End If
            SauteLigne()
        End If

        ' The database version prints as year, a dash, then the index padded to two digits. For
        ' example, index 3 becomes "03".
        AddLigneNDC("\T15\I" & Bloc("DATABASES") & " " & OptionsDataBase.VersionBaseAciers.Year.ToString & "-" & Format(OptionsDataBase.VersionBaseAciers.Indice, "00") & "\i")
        SauteLigne()

    End Sub

    ''' <summary>
    ''' Writes one data row: a shaded, right-aligned label cell, then value cells packed left to
    ''' right. ColInf goes in column 1 when no upper column is shown, otherwise in column 2. The
    ''' lSym and lBase flags and the LargCol and NbCol values must be the ones used for
    ''' EnteteTableauNewSteels, so the cell count matches the header.
    ''' </summary>
    Private Sub LigneTableauNewSteel(ByVal lSym As Boolean, ByVal lBaseSup As Boolean, ByVal lBaseInf As Boolean, ByVal LargCol As Single(), ByVal NbCol As Integer, ByVal Intitule As String, ByVal ColSup As String, ByVal ColInf As String)

        Dim NumCol As Integer

        InitialiseLigne(NbCol, HLIGNE)
        AddCelluleFond(LargCol(0), 15, PositionTexteInCell.Droite, Intitule)
        If lSym Then

            AddCellule(LargCol(1), 14, PositionTexteInCell.Centre, ColSup)

        Else
            NumCol = 1
            If lBaseSup Then
                AddCellule(LargCol(NumCol), 14, PositionTexteInCell.Centre, ColSup)
                NumCol += 1
            End If
            If lBaseInf Then
                AddCellule(LargCol(NumCol), 14, PositionTexteInCell.Centre, ColInf)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens the table and fixes the column widths at 30/20/20. The array always has three entries,
    ''' even when fewer columns are used. NbCol counts the label column: symmetric gives 2, with one
    ''' column for both chords; otherwise it is 1 plus one per flagged chord, so with neither flag
    ''' only the label column remains.
    ''' </summary>
    Private Sub EnteteTableauNewSteels(ByVal lSym As Boolean, ByVal lBaseSup As Boolean, ByVal lBaseInf As Boolean, ByRef LargCol() As Single, ByRef NbCol As Integer)

        Dim NumCol As Integer

        AddLigneNDC("\TABLEAU 15")
        ReDim LargCol(2)
        LargCol(0) = 30
        LargCol(1) = 20
        LargCol(2) = 20

        If lSym Then
            NbCol = 2
        Else
            NbCol = 1
            If lBaseSup Then NbCol += 1
            If lBaseInf Then NbCol += 1
        End If

        InitialiseLigne(NbCol, HLIGNEENTETE)
        AddCellule(LargCol(0), 0, PositionTexteInCell.Centre, "")

        If lSym Then

            AddCelluleFond(LargCol(1), 15, PositionTexteInCell.Centre, Bloc("CBOTHCHORD"))

        Else
            If lBaseSup Then
                AddCelluleFond(LargCol(1), 15, PositionTexteInCell.Centre, Bloc("CSUPPERCHORD"))
            End If
            If lBaseInf Then
                ' The lower-chord heading moves to column 2 only when the upper-chord column
                ' precedes it, matching how LigneTableauNewSteel places ColInf.
                NumCol = 1
                If lBaseSup Then NumCol = 2
                AddCelluleFond(LargCol(NumCol), 15, PositionTexteInCell.Centre, Bloc("CSLOWERCHORD"))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Older text layout that writes labelled lines instead of a table. For each chord it prints
    ''' either the imposed-f_y label, or the standard or HiStar label followed by the flange and web
    ''' yields. It then always prints the minimum yield with its epsilon, and the ultimate strength.
    ''' </summary>
    Private Sub EditionProprietesAcierOld(ByVal MyBeam As Cls_Beam)

        Dim str_IntituleSup As String
        Dim str_IntituleInf As String
        Dim FuSup As Double
        Dim FuInf As Double
        Dim YieldSup, YieldInf, YieldWSup, YieldWInf As Double
        Dim Minimum As Double, Minimum2 As Double
        Dim str_warning As String

        If nbLignes + 9.0F > 56 Then SautePage()


        AddTitre(2, BlocInter("STEELP"), False)

        ' The standard label depends on NormeAcier. For any other value, str_IntituleSup is left
        ' unset and prints as empty.
        Select Case NormeAcier
            Case Cls_Acier.Enu_NormeAcier.EN10025
                str_IntituleSup = BlocInter("NORM") & " : \T47EN 10025-2 " & BlocInter("AND") & " EN 10025-4"
            Case Cls_Acier.Enu_NormeAcier.EN1993_1_1
                str_IntituleSup = BlocInter("NORM") & " : \T47EN 1993-1-1 " & BlocInter("TABLE") & " 3.1"
        End Select
        SauteLigne()

        ' In Eurocode mode, a flange or web thickness above 0.08 adds the "from EN 10025-2 and EN
        ' 10025-4" suffix to that yield line. HiStar steel never gets it.
        Dim lEurocodes As Boolean = (NormeAcier = Cls_Acier.Enu_NormeAcier.EN1993_1_1)
        str_warning = BlocInter("FROM") & " EN 10025-2 " & BlocInter("AND") & " EN 10025-4"

        YieldSup = MyBeam.SectionSup.Acier.LimiteFy(NormeAcier, MyBeam.SectionSup.Tf)
        YieldWSup = MyBeam.SectionSup.Acier.LimiteFy(NormeAcier, MyBeam.SectionSup.Tw)
        Minimum = Math.Min(YieldSup, YieldWSup)
        FuSup = MyBeam.SectionSup.LimiteFu(False)

        AddligneNoRetour(TABW2 & BlocInter("UPPERC") & " :")
        ' With an imposed f_y, the flange and web lines are skipped. The minimum, epsilon and f_u
        ' lines still print from the values computed above.
        If MyBeam.SectionSup.Acier.lFyImpose Then
            AddLigneNDC(DTAB02 & BlocInter("FYIMPOSED"))
        Else
            If MyBeam.SectionSup.Acier.lHiStar Then
                AddLigneNDC(DTAB02 & BlocInter("HISTARSTEEL"))
            Else
                AddLigneNDC(DTAB02 & str_IntituleSup)
            End If

            ' str_IntituleInf is reused as the suffix holder and cleared before each test, so a
            ' flange suffix does not carry over to the web line.
            str_IntituleInf = ""
            If lEurocodes And MyBeam.SectionSup.Tf > 0.08 And Not MyBeam.SectionSup.Acier.lHiStar Then
                str_IntituleInf = " (" & str_warning & ")"
            End If
            AddLigneNDC("\T40f\-yfs\= \T45=\T47" & GetString(YieldSup, Enu_TypeVariable.Pression) & str_IntituleInf)

            str_IntituleInf = ""
            If lEurocodes And MyBeam.SectionSup.Tw > 0.08 And Not MyBeam.SectionSup.Acier.lHiStar Then
                str_IntituleInf = " (" & str_warning & ")"
            End If
            AddLigneNDC("\T40f\-yws\= \T45=\T47" & GetString(YieldWSup, Enu_TypeVariable.Pression) & str_IntituleInf)
        End If

        ' Epsilon is sqrt(235 / minimum) formatted with FORMATGAMMA. For example, a minimum of 275
        ' gives sqrt(0.85455), which prints as "0.924".
        AddLigneNDC("\T40\Gf\-ys\= \T45=\T47" & GetString(Minimum, Enu_TypeVariable.Pression) & "\T57\Se\s\-ys\= \T60=\T62" & Format(Math.Sqrt(235 / Minimum), FORMATGAMMA) & "\g")
        AddLigneNDC("\T40f\-us\= \T45=\T47" & GetString(FuSup, Enu_TypeVariable.Pression))
        SauteLigne()

        ' The lower chord repeats the upper-chord steps with its own thicknesses. It reuses
        ' str_IntituleSup as the standard label.
        YieldInf = MyBeam.SectionInf.Acier.LimiteFy(NormeAcier, MyBeam.SectionInf.Tf)
        YieldWInf = MyBeam.SectionInf.Acier.LimiteFy(NormeAcier, MyBeam.SectionInf.Tw)
        Minimum2 = Math.Min(YieldInf, YieldWInf)
        FuInf = MyBeam.SectionInf.LimiteFu(False)

        AddligneNoRetour(TABW2 & BlocInter("LOWERC") & " :")
        If MyBeam.SectionInf.Acier.lFyImpose Then
            AddLigneNDC(DTAB02 & BlocInter("FYIMPOSED"))
        Else
            If MyBeam.SectionInf.Acier.lHiStar Then
                AddLigneNDC(DTAB02 & BlocInter("HISTARSTEEL"))
            Else
                AddLigneNDC(DTAB02 & str_IntituleSup)
            End If

            str_IntituleInf = ""
            If lEurocodes And MyBeam.SectionInf.Tf > 0.08 And Not MyBeam.SectionInf.Acier.lHiStar Then
                str_IntituleInf = " (" & str_warning & ")"
            End If
            AddLigneNDC("\T40f\-yfi\= \T45=\T47" & GetString(YieldInf, Enu_TypeVariable.Pression) & str_IntituleInf)

            str_IntituleInf = ""
            If lEurocodes And MyBeam.SectionInf.Tw > 0.08 And Not MyBeam.SectionInf.Acier.lHiStar Then
                str_IntituleInf = " (" & str_warning & ")"
            End If
            AddLigneNDC("\T40f\-ywi\= \T45=\T47" & GetString(YieldWInf, Enu_TypeVariable.Pression) & str_IntituleInf)
        End If


        AddLigneNDC("\T40\Gf\-yi\= \T45=\T47" & GetString(Minimum2, Enu_TypeVariable.Pression) & "\T57\Se\s\-yi\= \T60=\T62" & Format(Math.Sqrt(235 / Minimum2), FORMATGAMMA) & "\g")
        AddLigneNDC("\T40f\-ui\= \T45=\T47" & GetString(FuInf, Enu_TypeVariable.Pression))

    End Sub


    ''' <summary>
    ''' Writes one imposed-value row, using the taller header height and the same packing as the
    ''' header from EnteteTableauNewSteelsUser. The lower value moves to column 2 only when the
    ''' upper column is present. LargCol and NbCol are only read here.
    ''' </summary>
    Private Sub LigneTableauAcierCustom(ByVal lUserSup As Boolean, ByVal lUserInf As Boolean, ByRef LargCol As Single(), ByRef NbCol As Integer, ByVal Intitule As String, ByVal ValeurSup As String, ByVal ValeurInf As String)

        Dim NumCol As Integer

        InitialiseLigne(NbCol, HLIGNEENTETE)
        AddCelluleFond(LargCol(0), 15, PositionTexteInCell.Droite, Intitule)
        NumCol = 1
        If lUserSup Then
            AddCellule(LargCol(NumCol), 15, PositionTexteInCell.Centre, ValeurSup)
            NumCol += 1
        End If
        If lUserInf Then
            AddCellule(LargCol(NumCol), 15, PositionTexteInCell.Centre, ValeurInf)
        End If

    End Sub

    ''' <summary>
    ''' Writes a title with the expert-mode tag and a blank line, then opens the table. Widths are
    ''' the same as in the catalogue table, but there is no symmetric case: NbCol is one label
    ''' column plus one per flagged chord. The upper column precedes the lower, the same order
    ''' LigneTableauAcierCustom fills.
    ''' </summary>
    Private Sub EnteteTableauNewSteelsUser(ByVal lUserSup As Boolean, ByVal lUserInf As Boolean, ByRef LargCol() As Single, ByRef NbCol As Integer)

        Dim NumCol As Integer

        AddLigneNDC(TABW2 & Bloc("IMPOSEDPROP") & "\Z05\G\I(" & Bloc("EXPERTMODE") & ")\g\i")
        SauteLigne()
        AddLigneNDC("\TABLEAU 15")


        NbCol = 1
        If lUserInf Then NbCol += 1
        If lUserSup Then NbCol += 1
        ReDim LargCol(2)
        LargCol(0) = 30
        LargCol(1) = 20
        LargCol(2) = 20

        InitialiseLigne(NbCol, HLIGNEENTETE)
        AddCellule(LargCol(0), 0, PositionTexteInCell.Centre, "")


        NumCol = 1
        If lUserSup Then
            AddCelluleFond(LargCol(NumCol), 15, PositionTexteInCell.Centre, Bloc("CSUPPERCHORD"))
            NumCol += 1
        End If
        If lUserInf Then
            AddCelluleFond(LargCol(NumCol), 15, PositionTexteInCell.Centre, Bloc("CSLOWERCHORD"))
        End If


    End Sub

End Module
