Imports System.math

Partial Public Class Cls_Beam
    '----------------------
    ' Reading procedures
    '----------------------

#Region "Reading procedures"


    ''' <summary>
    ''' Reads a beam definition file into this object and reports the outcome through lOK. A single
    ''' pass over the lines uses CurBloc as a state machine. A BLOC header switches the current
    ''' block, and every other line is dispatched on its four-letter keyword to that block's
    ''' handler. After the pass it resolves sections, steels, connectors and deck data from the
    ''' catalogues, adds the default load cases and refreshes derived data. Values assigned before a
    ''' failure stay in the object even when lOK ends False.
    ''' </summary>
    Public Sub ReadBeamInFile(ByVal NomFichier As String, ByRef lOK As Boolean)

        ' Holds the block named by the latest BLOC header. It starts at the enumeration's zero
        ' value, so keyword lines before the first header go to whichever branch matches that
        ' value, if any.
        Dim CurBloc As Enu_Bloc
        Dim k As Integer
        Dim ipos As Integer
        Dim s As String
        Dim buffer() As String
        Dim NbItems As Integer
        Dim i As Integer
        Dim j, l, m As Integer
        Dim nNbPositions As Integer
        Dim nIndPos As Integer
        Dim lDalleSymetrique As Boolean
        Dim xPos, xMom, yMom, yMom2 As Double
        Dim xFor1, xFor2, yFor1, yFor2 As Single
        Dim IndCombinaison As Integer
        Dim lSectionSupOK, lSectionInfOK As Boolean
        Dim lAcierSupOK, lAcierInfOK As Boolean
        Dim dAcierSup As Cls_SteelNew
        Dim dAcierInf As Cls_SteelNew
        Dim Msg As String
        Dim lStudFind As Boolean
        Dim lSteelFind As Boolean
        Dim lMotCle As Boolean
        Dim l1, l2 As Double
        Dim num1, num2, Entier As Integer
        Dim valueShort As Short

        ' The file is loaded when this object is built, before the Try, so a failure while loading
        ' reaches the caller instead of being turned into lOK = False.
        Dim currentFile As New cls_LinesOfFile(NomFichier, True)

        Dim nIdent As Integer
        Dim xShift As Double
        Dim yShift As Double
        Dim totalCut As Integer

        'action
        SectionSup.AcierNew.lUser = False
        ' These flags are reset because the file can only switch them on (FYIS or a HIST grade
        ' suffix). Without the reset, a value left by a previously loaded beam would survive a
        ' file that omits those keywords.
        SectionInf.AcierNew.lUser = False

        SectionSup.Acier.lFyImpose = False
        SectionInf.Acier.lFyImpose = False

        SectionSup.Acier.lHistar = False
        SectionInf.Acier.lHistar = False

        ' Initialisation
        SectionSup.lUser = False
        ' Sections start as catalogue sections; a USER line with value 1 turns them into user
        ' sections, which skips the catalogue lookup after the pass.
        SectionInf.lUser = False

        lSymetric = False

        ' suppression des anciens chargements
        Chargements.Clear()

        ' suppression des ouvertures
        Ouvertures.Clear()

        ' Only these slab and deck fields are reset here. Other properties, such as thickness,
        ' support type or cutting mode, keep whatever this object held before when the file does
        ' not set them.
        Dalle.lEtaiement = False
        Dalle.lTremie = False
        lEdgeBeam = False

        ' lBase stays False unless a DATA YES line is read, and MAJ_DonneesBacBase at the end runs
        ' only when it is True.
        Dalle.Bac.lBase = False
        Dalle.Bac.hrs = 0

        ' Combinaison
        For k = 0 To 1
            ' Only the two characteristic ULS combination flags are cleared. The fundamental ULS,
            ' SLS, fire and characteristic SLS flags keep their previous values unless the file
            ' sets them.
            lCombELCURules(k) = False

        Next k

        ' lOK starts True. Only a bad TABL line, a missing section or an exception clears it; the
        ' steel and connector warnings below leave it unchanged.
        lOK = True

        ' lLoadsByTables becomes True only when an INTE block is met. It then suppresses the
        ' default load cases, the self-weight update and the title update at the end.
        lLoadsByTables = False
        TabMVinterne.Clear()


        ' tableau 
        ReDim buffer(0)


        '---------------------------
        ' Lecture de l'entete ACB
        '---------------------------


        '--------------------------------
        '           First reading
        '--------------------------------

        Try

            ' One pass in file order, so a later line of the same keyword overwrites an earlier
            ' one, and blocks may appear in any order.
            For k = 0 To currentFile.LineNumber - 1

                ' DecomposeLine splits the line into tokens that the code reads from buffer(1) to
                ' buffer(NbItems). The first token is therefore the keyword, and buffer(NbItems)
                ' is the last value on the line.
                DecomposeLine(currentFile.Lines(k), MyConst.SEPARATEURS_1, buffer, NbItems)


                ' Blank lines yield no tokens and are skipped without changing the current block.
                If NbItems > 0 Then

                    ' The keyword is cut to at most four uppercase characters, so "Diameter" and
                    ' "DIAM" both give "DIAM". Short keys such as "B1", "H" or "HT" stay as
                    ' written and must match the full keyword.
                    s = buffer(1).Substring(0, Math.Min(4, buffer(1).Length)).ToUpper


                    ' #BLOC

                    If s = "BLOC" Then

                        ' The block name is the first four characters of the second token.
                        ' Substring needs at least four characters, so a shorter name raises an
                        ' exception that the Catch reports as a read failure. An unknown name
                        ' leaves CurBloc unchanged, and the following lines go to the previous
                        ' block.
                        If NbItems > 1 Then

                            Select Case buffer(2).Substring(0, 4).ToUpper

                                Case "IDEN"
                                    CurBloc = Enu_Bloc.Identification

                                Case "GENE"
                                    CurBloc = Enu_Bloc.General

                                Case "IMPL"
                                    CurBloc = Enu_Bloc.Implantation

                                Case "SLAB"
                                    CurBloc = Enu_Bloc.Dalle

                                Case "STEE"
                                    CurBloc = Enu_Bloc.Bac

                                Case "CONC"
                                    CurBloc = Enu_Bloc.Concrete

                                Case "STUD"
                                    CurBloc = Enu_Bloc.Stud

                                Case "TOPC"
                                    CurBloc = Enu_Bloc.TopMemb

                                Case "BOTC"
                                    CurBloc = Enu_Bloc.BotMemb

                                Case "TOPS"
                                    CurBloc = Enu_Bloc.TopSteel

                                Case "BOTS"
                                    CurBloc = Enu_Bloc.BotSteel

                                Case "NEWT"
                                    CurBloc = Enu_Bloc.NewTopSteel

                                Case "NEWB"
                                    CurBloc = Enu_Bloc.NewBotSteel

                                Case "LATE"
                                    CurBloc = Enu_Bloc.LateralRestraint

                                Case "LOAD"
                                    CurBloc = Enu_Bloc.LoadCase
                                    ' Each LOAD header appends a new case built from the fourth
                                    ' token. Every LoadCase keyword below edits Chargements(Count
                                    ' - 1), so entering that block always guarantees a target case
                                    ' exists.
                                    Chargements.Add(New Cls_Chargement(buffer(3), "", Color.Black))

                                Case "CUTT"
                                    CurBloc = Enu_Bloc.Cutting
                                    ' totalCut restarts at zero for each cutting block. DIAM,
                                    ' SPAC, CELL and XCEL add 1, 2, 4 and 8, so the sum records
                                    ' which of them were given; for example, DIAM and SPAC
                                    ' together give 3.
                                    totalCut = 0

                                Case "CELL"
                                    CurBloc = Enu_Bloc.Cellule

                                Case "GAMM"
                                    CurBloc = Enu_Bloc.Gamma

                                Case "COMB"
                                    CurBloc = Enu_Bloc.Combinaisons

                                Case "HIVO"
                                    CurBloc = Enu_Bloc.Hivoss

                                Case "OPTI"
                                    CurBloc = Enu_Bloc.Options

                                Case "INTE"
                                    CurBloc = Enu_Bloc.TablesInterneMV
                                    ' The flag is set once here and nothing in the pass clears it
                                    ' again.
                                    lLoadsByTables = True

                            End Select

                        End If

                        ' BLOC HIVOSS
                    ElseIf CurBloc = Enu_Bloc.Hivoss Then
                        If NbItems > 1 Then ipos = InStr(currentFile.Lines(k), "=")

                        Select Case s

                            Case "APPL"
                                ' Yes/no keys compare the trimmed uppercase second token with YES;
                                ' any other text stores False.
                                HivossParam.lApplyMethod = buffer(2).Trim.ToUpper = "YES"

                            Case "CEIL"
                                HivossParam.lCeiling = buffer(2).Trim.ToUpper = "YES"

                            Case "SCRE"
                                HivossParam.lSwimScreed = buffer(2).Trim.ToUpper = "YES"

                            Case "FREQ"
                                HivossParam.lFreqDalle = buffer(2).Trim.ToUpper = "YES"

                            Case "ICMA"
                                ' Numeric indices go through TraiteReal and are converted to the
                                ' field's type on assignment.
                                HivossParam.IndCombiQ = TraiteReal(buffer(2))

                            Case "IQLO"
                                HivossParam.IndChargeQ = TraiteReal(buffer(2))

                            Case "IFUR"
                                HivossParam.FurnitureType = TraiteReal(buffer(2))

                            Case "DAMP"
                                ' Only entry 2 of the damping array comes from the file. CInt
                                ' rounds halves to the even integer, so 2.5 is stored as 2.
                                HivossParam.Amortissement(2) = CInt(TraiteReal(buffer(2)))

                            Case "USAG"
                                HivossParam.IndUsage = TraiteReal(buffer(2))

                        End Select

                    ElseIf CurBloc = Cls_Beam.Enu_Bloc.TablesInterneMV Then

                        If NbItems > 1 Then ipos = InStr(currentFile.Lines(k), "=")

                        Select Case s

                            Case "TABL"
                                ' TABL starts a new internal-force table. j keeps its index so
                                ' that the NORM and POIN lines that follow write into this table.
                                TabMVinterne.Add(New cls_TablesMV)
                                j = TabMVinterne.Count - 1

                                ' With fewer than four tokens the method returns at once. lOK
                                ' is set to False, and none of the catalogue lookups or default load
                                ' cases below run.
                                If NbItems < 4 Then
                                    MsgBox("ACB+ - ReadBeamInFile - " & "Wrong definition of MV tables - Instruction TABLe")
                                    lOK = False
                                    Exit Sub
                                End If

                                ' lELU takes the result of testing the second token, in uppercase,
                                ' against ULS.
                                lMotCle = buffer(2).ToUpper = "ULS"
                                ' The last token gives the number of points. A count of zero
                                ' leaves the arrays unsized, so every later POIN line fails the
                                ' range check and only shows a message.
                                nNbPositions = TraiteReal(buffer(NbItems))

                                TabMVinterne(j).lELU = lMotCle ' TRUE = ELU 
                                TabMVinterne(j).NbPos = nNbPositions

                                If nNbPositions > 0 Then
                                    ReDim TabMVinterne(j).xPos(nNbPositions - 1)
                                    ReDim TabMVinterne(j).M(nNbPositions - 1)
                                    ' V holds two shear values per point, one in each column.
                                    ReDim TabMVinterne(j).V(nNbPositions - 1, 1)
                                End If
                                ' Starting at -1 makes the first POIN line write to index 0.
                                nIndPos = -1

                            Case "NORM"
                                ' The normal force of the current table is read from the last
                                ' token.
                                TabMVinterne(j).NormalF = TraiteReal(buffer(NbItems))


                            Case "POIN"
                                ' The index advances before validation, so a POIN line rejected
                                ' for having fewer than three tokens still uses up its slot, which
                                ' keeps the default values.
                                nIndPos = nIndPos + 1

                                ' An invalid POIN line only shows a message, and reading continues
                                ' with the next line.
                                If nIndPos > TabMVinterne(j).NbPos - 1 Or NbItems < 3 Then
                                    MsgBox("ACB+ - ReadBeamInFile - " & "Wrong definition of MV tables - Instruction POINt")
                                Else

                                    ' recherche de X
                                    lMotCle = False
                                    ' Each search starts at buffer(2), so the keyword token is
                                    ' never matched, and the value is the token after the letter
                                    ' found. For example, tokens POINT X 2.0 M 150 V 40 give
                                    ' position 2.0, moment 150 and shear 40 in both columns.
                                    i = 1
                                    Do While i < NbItems And Not lMotCle
                                        i = i + 1
                                        lMotCle = buffer(i).ToUpper = "X"
                                    Loop
                                    ' Without an X token the position slot keeps its default
                                    ' value.
                                    If Not lMotCle Then
                                        MsgBox("ANGELINA - ReadBeamInFile - " & "Wrong definition of MV tables - Instruction POINt - X missing")
                                    Else
                                        xPos = TraiteReal(buffer(i + 1))
                                        TabMVinterne(j).xPos(nIndPos) = xPos
                                    End If

                                    ' recherche de M
                                    lMotCle = False
                                    m = 1
                                    Do While m < NbItems And Not lMotCle
                                        m = m + 1
                                        lMotCle = buffer(m).ToUpper = "M"
                                    Loop
                                    ' A point without an M token gets a zero moment.
                                    If Not lMotCle Then
                                        xMom = 0
                                    Else
                                        xMom = TraiteReal(buffer(m + 1))
                                    End If
                                    TabMVinterne(j).M(nIndPos) = xMom

                                    ' recherche de V1
                                    lMotCle = False
                                    ' If no V token is found, l ends at NbItems, which also keeps
                                    ' the second search below from running.
                                    l = 1
                                    Do While l < NbItems And Not lMotCle
                                        l = l + 1
                                        lMotCle = buffer(l).ToUpper = "V"
                                    Loop

                                    ' recherche de V2
                                    lDalleSymetrique = False
                                    ' lDalleSymetrique is reused as the "second V found" flag.
                                    ' Because p advances before each test, the search begins two
                                    ' tokens after the first V and skips that V's value.
                                    Dim p As Integer = l + 1
                                    Do While p < NbItems And Not lDalleSymetrique
                                        p = p + 1
                                        lDalleSymetrique = buffer(p).ToUpper = "V"
                                    Loop

                                    ' V1 seul
                                    If Not lMotCle Then
                                        yMom = 0
                                        yMom2 = 0

                                    ElseIf Not lDalleSymetrique Then
                                        yMom = TraiteReal(buffer(l + 1))
                                        yMom2 = yMom

                                    Else
                                        yMom = TraiteReal(buffer(l + 1))
                                        yMom2 = TraiteReal(buffer(p + 1))

                                    End If
                                    TabMVinterne(j).V(nIndPos, 0) = yMom
                                    TabMVinterne(j).V(nIndPos, 1) = yMom2
                                End If

                        End Select


                        ' BLOC IDENTIFICATION
                    ElseIf CurBloc = Enu_Bloc.Identification Then

                        ' InStr returns the 1-based position of the first "=". Substring(ipos + 1)
                        ' then skips the "=" and the following character. For example, "PROJECT =
                        ' Tower A" has "=" at 9, and Substring(10) gives "Tower A".
                        If NbItems > 1 Then ipos = InStr(currentFile.Lines(k), "=")

                        Select Case s

                            Case "USER"
                                If NbItems > 1 Then
                                    ' The text is taken from the raw line rather than from the
                                    ' tokens, so embedded spaces in free text are kept.
                                    Utilisateur = currentFile.Lines(k).Substring(ipos + 1)
                                Else
                                    Utilisateur = ""
                                End If

                            Case "COMP"
                                If NbItems > 1 Then
                                    Societe = currentFile.Lines(k).Substring(ipos + 1)
                                Else
                                    Societe = ""
                                End If

                            Case "PROJ"
                                If NbItems > 1 Then
                                    Projet = currentFile.Lines(k).Substring(ipos + 1)
                                Else
                                    Projet = ""
                                End If

                            Case "BEAM"
                                If NbItems > 1 Then
                                    BeamID = currentFile.Lines(k).Substring(ipos + 1)
                                Else
                                    BeamID = ""
                                End If

                            Case "COMM"
                                If NbItems > 1 Then
                                    Commentaire = currentFile.Lines(k).Substring(ipos + 1)
                                Else
                                    Commentaire = ""
                                End If

                        End Select

                        ' BLOC GENERAL
                    ElseIf CurBloc = Enu_Bloc.General Then

                        Select Case s

                            Case "TYPE"
                                ' Type keeps the raw second token; later steps compare it with the
                                ' Enu_Beams members, for instance to choose the curved-beam
                                ' restraint length.
                                Type = buffer(2)

                            Case "BASE"
                                ' lNewBase chooses between the new section and steel bases and the
                                ' older catalogue in the lookups after the pass.
                                lNewBase = buffer(2).ToUpper = "NEW"

                            Case "CUTT"

                                ' A cutting name other than the three listed leaves Decoupe at its
                                ' previous value.
                                Select Case buffer(2).ToUpper

                                    Case "ACB"
                                        Decoupe = Enu_TypeDecoupe.PoutrelleACB

                                    Case "SMARTBEAM"
                                        Decoupe = Enu_TypeDecoupe.SmartBeam

                                    Case "LWO"
                                        Decoupe = Enu_TypeDecoupe.IsolatedWebOpening
                                End Select

                            Case "LENG"
                                ' PorteeH is used later for the self-weight load span and the
                                ' lateral restraint length.
                                PorteeH = TraiteReal(buffer(2))

                            Case "DIAM"
                                ' DIAM and SPAC also exist in the CUTTING block, and whichever
                                ' line comes last in the file wins.
                                Diametre = TraiteReal(buffer(2))

                            Case "SPAC"
                                Espacement = TraiteReal(buffer(2))

                            Case "RADI"
                                RayCourbe = TraiteReal(buffer(2))

                            Case "SUPP"
                                ' The support value is matched on its first four uppercase
                                ' characters, so the token must have at least four characters or
                                ' the read fails through the Catch.
                                Select Case buffer(2).ToUpper.Substring(0, 4)

                                    Case "CANT"
                                        Support = Enu_Supports.Console

                                    Case "DOUB"
                                        Support = Enu_Supports.BiAppuyee

                                End Select

                            Case "LEFT"
                                HauteurOri = TraiteReal(buffer(2))

                            Case "RIGH"
                                HauteurExt = TraiteReal(buffer(2))

                            Case "BOTL"
                                HMembInfOri = TraiteReal(buffer(2))

                            Case "BOTR"
                                HMembInfExt = TraiteReal(buffer(2))

                            Case "TOPL"
                                HMembSupOri = TraiteReal(buffer(2))

                            Case "TOPR"
                                HMembSupExt = TraiteReal(buffer(2))

                            Case "CONF"

                                ' Unknown configuration codes leave ConfigurationHV unchanged.
                                Select Case buffer(2).ToUpper.Substring(0, 4)

                                    Case "NEUT"
                                        ConfigurationHV = Enu_ConfigurationHVariable.AxeNeutreHorinzontal

                                    Case "UPPE"
                                        ConfigurationHV = Enu_ConfigurationHVariable.SemelleSupHorizontale

                                    Case "LOWE"
                                        ConfigurationHV = Enu_ConfigurationHVariable.SemelleInfHorizontale

                                End Select
                        End Select


                        ' BLOC IMPLANTATION
                    ElseIf CurBloc = Enu_Bloc.Implantation Then

                        Select Case s

                            Case "TYPE"
                                ' Any type other than EDGE marks the beam as not an edge beam.
                                lEdgeBeam = buffer(2).Trim.ToUpper = "EDGE"

                            Case "L1DI"

                                ' Indices 0 and 1 of sLDispo hold the two L1/L2 values; the slab
                                ' limits follow the same pairing in Dalle.sLMax.
                                sLDispo(0) = TraiteReal(buffer(2))

                            Case "L2DI"
                                sLDispo(1) = TraiteReal(buffer(2))

                            Case "SLAB"
                                Dalle.lTremie = buffer(2).Trim.ToUpper = "YES"

                            Case "L1MA"
                                Dalle.sLMax(0) = TraiteReal(buffer(2))

                            Case "L2MA"
                                Dalle.sLMax(1) = TraiteReal(buffer(2))

                        End Select


                        ' BlOC Cutting
                    ElseIf CurBloc = Enu_Bloc.Cutting Then
                        Select Case s

                            Case "DIAM"
                                Diametre = TraiteReal(buffer(2))
                                totalCut += 1

                            Case "SPAC"
                                Espacement = TraiteReal(buffer(2))
                                totalCut += 2

                            Case "CELL"
                                ' CELL and XCEL values are read into locals and also counted in
                                ' totalCut.
                                nIdent = TraiteReal(buffer(2))
                                totalCut += 4

                            Case "XCEL"
                                xShift = TraiteReal(buffer(2))
                                totalCut += 8

                            Case "ENDP"

                                ' The end-post rule is taken from the first four characters of the
                                ' value; unknown codes keep the previous rule.
                                Select Case buffer(2).ToUpper.Substring(0, 4)

                                    Case "SYME"
                                        DefEndMontant = Enu_MontantExtremites.MontantsEgaux

                                    Case "LEFT"
                                        DefEndMontant = Enu_MontantExtremites.MontantOrigineImpose

                                    Case "RIGH"
                                        DefEndMontant = Enu_MontantExtremites.MontantExtremiteImpose


                                End Select

                        End Select


                        ' BLOC CELLULES
                    ElseIf CurBloc = Enu_Bloc.Cellule Then

                        Select Case s


                            Case "RING"
                                ' The ring width is the second token and the thickness the fourth.
                                ' RING lines must come before RING-type cell lines, because those
                                ' copy the values when the opening is created.
                                RingWidth = TraiteReal(buffer(2))
                                RingEp = TraiteReal(buffer(4))

                            Case "SRIN"
                                ' The ring steel grade is the last token.
                                RingNuance = buffer(NbItems)

                            Case "CELL"
                                ' num1 first receives the cell number from the fourth token. The
                                ' LONG, TRAN, STIF and DEFA lines use it as the list index. Lines
                                ' that create an opening overwrite it with the new count.
                                num1 = TraiteReal(buffer(3))

                                ' buffer(4)
                                s = buffer(4).Substring(0, Math.Min(4, buffer(4).Length)).ToUpper

                                ' s is reused for the cell kind in the fifth token. For creating
                                ' kinds, x is the seventh token, y the ninth, and the size comes
                                ' from the token at NDIVSINGULIER.
                                Select Case s

                                    Case "NORM"
                                        xShift = TraiteReal(buffer(6))
                                        yShift = TraiteReal(buffer(8))
                                        l1 = TraiteReal(buffer(NDIVSINGULIER))
                                        ' After AjouterOuverture the code treats the last entry of
                                        ' Ouvertures as the opening just added, and sets its
                                        ' vertical position, shape and fill.
                                        AjouterOuverture(l1, xShift)

                                        ' num1 - 1 then points to that newest opening.
                                        num1 = Ouvertures.Count
                                        Ouvertures(num1 - 1).yPos = yShift
                                        Ouvertures(num1 - 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                                        Ouvertures(num1 - 1).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE

                                    Case "FILL"
                                        xShift = TraiteReal(buffer(6))
                                        yShift = TraiteReal(buffer(8))
                                        l1 = TraiteReal(buffer(NDIVSINGULIER))
                                        AjouterOuverture(l1, xShift)

                                        num1 = Ouvertures.Count
                                        Ouvertures(num1 - 1).yPos = yShift
                                        Ouvertures(num1 - 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                                        Ouvertures(num1 - 1).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE

                                    Case "RING"
                                        xShift = TraiteReal(buffer(6))
                                        yShift = TraiteReal(buffer(8))
                                        l1 = TraiteReal(buffer(NDIVSINGULIER))
                                        AjouterOuverture(l1, xShift)

                                        num1 = Ouvertures.Count
                                        Ouvertures(num1 - 1).yPos = yShift
                                        Ouvertures(num1 - 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                                        Ouvertures(num1 - 1).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
                                        Ouvertures(num1 - 1).bRing = RingWidth
                                        Ouvertures(num1 - 1).tRing = RingEp

                                    Case "ELON"
                                        xShift = TraiteReal(buffer(6))
                                        yShift = TraiteReal(buffer(8))
                                        l1 = TraiteReal(buffer(NDIVSINGULIER))
                                        AjouterOuverture(l1, xShift)
                                        num1 = Ouvertures.Count
                                        Ouvertures(num1 - 1).yPos = yShift

                                        ' RHS and LHS choose the side of the elongated shape. Any
                                        ' other value leaves shape and fill as AjouterOuverture
                                        ' set them.
                                        Select Case buffer(5).ToUpper
                                            Case "RHS"
                                                Ouvertures(num1 - 1).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
                                                Ouvertures(num1 - 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTUREOBLONGUE
                                            Case "LHS"
                                                Ouvertures(num1 - 1).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
                                                Ouvertures(num1 - 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTUREOBLONGUEAGAUCHE
                                        End Select


                                    ' A rectangular opening takes its width from the size token
                                    ' and its height from the thirteenth token.
                                    Case "RECT"
                                        xShift = TraiteReal(buffer(6))
                                        yShift = TraiteReal(buffer(8))
                                        l1 = TraiteReal(buffer(NDIVSINGULIER))
                                        AjouterOuverture(l1, xShift)
                                        num1 = Ouvertures.Count
                                        Ouvertures(num1 - 1).yPos = yShift
                                        Ouvertures(num1 - 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                                        Ouvertures(num1 - 1).Largeur = l1
                                        l2 = TraiteReal(buffer(12))
                                        Ouvertures(num1 - 1).Hauteur = l2


                                    Case "LONG"
                                        ' These property lines index Ouvertures directly with the
                                        ' cell number, without subtracting one. The opening must
                                        ' already exist at that index, otherwise the out-of-range
                                        ' access ends the read in the Catch.
                                        Select Case buffer(NbItems).ToUpper

                                            Case "NO"
                                                Ouvertures(num1).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.NonRaidie

                                            Case "SINGLE"
                                                Ouvertures(num1).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.SingleSided

                                            Case "DOUBLE"
                                                Ouvertures(num1).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided

                                        End Select

                                    Case "TRAN"

                                        ' Transverse stiffening is on only when the last token is
                                        ' YES.
                                        Ouvertures(num1).lRaidissageVertical = buffer(NbItems).ToUpper = "YES"

                                    Case "STIF"
                                        ' Stiffener dimensions come from the same token slots used
                                        ' for x, y and size on the creating lines.
                                        Ouvertures(num1).Raidisseur.bSl = TraiteReal(buffer(6))
                                        Ouvertures(num1).Raidisseur.tSl = TraiteReal(buffer(8))
                                        Ouvertures(num1).Raidisseur.aVs = TraiteReal(buffer(NDIVSINGULIER))

                                    Case "DEFA"
                                        ' The default-stiffener flag is True only when the last
                                        ' token is STIFF.
                                        Ouvertures(num1).Raidisseur.lDefault = buffer(NbItems).ToUpper = "STIFF"

                                End Select


                        End Select

                        ' BLOC DALLE 
                    ElseIf CurBloc = Enu_Bloc.Dalle Then

                        Select Case s

                            Case "VRDE"

                                ' The EN slab shear option is honoured only in batch or table
                                ' mode. In interactive use it is stored as False even when the
                                ' file says YES.
                                OptionsLogiciel.lTranchantDalleEN = buffer(2).ToUpper = "YES" And (lBatchACB Or lTableACB)

                            Case "TYPE"
                                ' SHEET selects a slab on steel deck; any other value selects a
                                ' solid slab.
                                If buffer(2).ToUpper = "SHEET" Then
                                    Dalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac
                                Else
                                    Dalle.dType = cls_Dalle.Enu_TypeDalle.DallePleine
                                End If

                            Case "DEPT"
                                Dalle.Epaisseur = TraiteReal(buffer(2))

                            Case "PREC"
                                Dalle.lPreDalle = buffer(2).ToUpper = "YES"

                            Case "PRED"
                                Dalle.EpPreDalle = TraiteReal(buffer(2))

                            Case "PROP"
                                Dalle.lEtaiement = buffer(2).ToUpper = "YES"

                            Case "DEAD"
                                ' DEAD carries two values: the automatic self-weight flag in the
                                ' second token and the equivalent load in the third.
                                Dalle.lAutoPP = buffer(2).ToUpper = "YES"
                                Dalle.EquivalentQ = TraiteReal(buffer(3))

                            Case "NZON"
                                ' nZones also controls the zone padding done at the end of the
                                ' method.
                                Dalle.nZones = TraiteReal(buffer(2))

                            Case "ZONE"
                                ' The zone number is used directly as the array index. Rows,
                                ' length, spacing and deck pitch come from the fifth, seventh and
                                ' ninth tokens and the NDIVSINGULIER slot, and the connector
                                ' orientation from the twelfth.
                                num2 = TraiteReal(buffer(2))
                                Dalle.ZonNbRows(num2) = TraiteReal(buffer(4))
                                Dalle.ZonLongueur(num2) = TraiteReal(buffer(6))
                                Dalle.ZonEspacement(num2) = TraiteReal(buffer(8))
                                Dalle.ZonPasStudBac(num2) = TraiteReal(buffer(NDIVSINGULIER))

                                ' Orientation codes other than HLON or HTRA leave the zone's
                                ' orientation unchanged.
                                Select Case buffer(11).ToUpper.Substring(0, 4)

                                    Case "HLON"
                                        Dalle.ZonOrientationHilti(num2) = cls_Dalle.Enu_OrientationHilti.Longitudinal
                                    Case "HTRA"
                                        Dalle.ZonOrientationHilti(num2) = cls_Dalle.Enu_OrientationHilti.Transverse
                                End Select

                            Case "REBA"
                                Dalle.RebarFy = TraiteReal(buffer(NbItems))

                        End Select


                        ' BLOC BAC ACIER
                    ElseIf CurBloc = Enu_Bloc.Bac Then

                        Select Case s

                            Case "DIRE"

                                ' A direction token shorter than four characters defaults to
                                ' longitudinal. Otherwise only LONG gives longitudinal, and any
                                ' other word gives perpendicular.
                                If buffer(2).Length >= 4 Then

                                    If buffer(2).ToUpper.Substring(0, 4) = "LONG" Then

                                        Dalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Longitudinal
                                    Else
                                        Dalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Perpendiculaire

                                    End If
                                Else
                                    Dalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Longitudinal

                                End If

                            Case "DATA"
                                ' DATA YES means the deck properties are refreshed from the deck
                                ' base after the pass.
                                Dalle.Bac.lBase = buffer(2).ToUpper = "YES"

                            Case "B1"
                                Dalle.Bac.b1 = TraiteReal(buffer(2))

                            Case "B2"
                                Dalle.Bac.b2 = TraiteReal(buffer(2))

                            Case "E"
                                Dalle.Bac.e = TraiteReal(buffer(2))

                            Case "H"
                                Dalle.Bac.h = TraiteReal(buffer(2))

                            Case "HRS"
                                Dalle.Bac.hrs = TraiteReal(buffer(2))

                            Case "FY"
                                Dalle.Bac.fy = TraiteReal(buffer(2))

                            Case "LABE"
                                If NbItems > 1 Then
                                    ' The label runs from the first occurrence of the second token
                                    ' to the end of the line, so a label with spaces, such as
                                    ' "DECK A 60", is kept whole.
                                    ipos = InStr(currentFile.Lines(k), buffer(2))
                                    Dalle.Bac.Etiquette = currentFile.Lines(k).Substring(ipos - 1)
                                Else
                                    Dalle.Bac.Etiquette = ""
                                End If

                            Case "HOLE"
                                Dalle.Bac.lBacPreperce = buffer(2).ToUpper = "YES"

                            Case "CONT"
                                Dalle.Bac.lBacContinuSurApp = buffer(2).ToUpper = "YES"

                        End Select

                        ' BLOC STUD
                    ElseIf CurBloc = Enu_Bloc.Stud Then

                        Select Case s

                            Case "LABE"
                                If NbItems > 1 Then
                                    ipos = InStr(currentFile.Lines(k), buffer(2))
                                    Dalle.Connecteur.Etiquette = currentFile.Lines(k).Substring(ipos - 1)

                                Else
                                    Dalle.Connecteur.Etiquette = ""

                                End If

                            Case "TYPE"
                                ' The connector type is matched case-sensitively. Values other
                                ' than HILTI or STUD leave the type unchanged, which later decides
                                ' which lookup runs.
                                If buffer(2) = "HILTI" Then
                                    Dalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI
                                Else

                                    If buffer(2) = "STUD" Then
                                        Dalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.GoujonSoude
                                    End If
                                End If

                        End Select

                        ' BLOC BETON 
                    ElseIf CurBloc = Enu_Bloc.Concrete Then

                        Select Case s

                            Case "CLAS"
                                ' The concrete class is stored as trimmed text.
                                Dalle.Beton.Classe = buffer(2).Trim

                            Case "DENS"
                                Dalle.Beton.Densite = TraiteReal(buffer(2))

                            Case "SHRI"
                                Dalle.Beton.Retrait = TraiteReal(buffer(2))

                            Case "LIGH"
                                ' Lightweight concrete is detected from the first three characters
                                ' of the value being YES.
                                Dalle.Beton.lBetonLeger = buffer(2).ToUpper.Trim.Substring(0, Math.Min(3, buffer(2).Length)) = "YES"

                        End Select


                        ' BLOC SECTION SUPERIEURE
                    ElseIf CurBloc = Enu_Bloc.TopMemb Then

                        Select Case s.Trim

                            Case "USER"
                                ' Only the exact text "1" makes the top chord a user section.
                                SectionSup.lUser = buffer(2) = "1"

                            Case "SERI"
                                ipos = InStr(currentFile.Lines(k), buffer(2))
                                ' Series and profile names keep the full remainder of the line, so
                                ' names containing spaces survive and can be matched in the
                                ' catalogue.
                                SectionSup.Gamme = currentFile.Lines(k).Substring(ipos - 1)

                            Case "PROF"
                                ipos = InStr(currentFile.Lines(k), buffer(2))
                                SectionSup.Etiquette = currentFile.Lines(k).Substring(ipos - 1)

                            Case "HT"
                                SectionSup.Ht = TraiteReal(buffer(2))

                            Case "BF"
                                SectionSup.Bf = TraiteReal(buffer(2))

                            Case "TF"
                                SectionSup.Tf = TraiteReal(buffer(2))

                            Case "TW"
                                SectionSup.Tw = TraiteReal(buffer(2))

                            Case "RC"
                                SectionSup.Rc = TraiteReal(buffer(2))

                        End Select


                        ' BLOC SECTION INFERIEURE
                    ElseIf CurBloc = Enu_Bloc.BotMemb Then

                        Select Case s.Trim

                            Case "SYME"
                                ' SYME 1 makes the bottom chord copy the top chord after the
                                ' catalogue lookups.
                                lSymetric = buffer(2) = "1"

                            Case "USER"
                                SectionInf.lUser = buffer(2) = "1"

                            Case "SERI"
                                ipos = InStr(currentFile.Lines(k), buffer(2))
                                SectionInf.Gamme = currentFile.Lines(k).Substring(ipos - 1)

                            Case "PROF"
                                ipos = InStr(currentFile.Lines(k), buffer(2))
                                SectionInf.Etiquette = currentFile.Lines(k).Substring(ipos - 1)

                            Case "HT"
                                SectionInf.Ht = TraiteReal(buffer(2))

                            Case "BF"
                                SectionInf.Bf = TraiteReal(buffer(2))

                            Case "TF"
                                SectionInf.Tf = TraiteReal(buffer(2))

                            Case "TW"
                                SectionInf.Tw = TraiteReal(buffer(2))

                            Case "RC"
                                SectionInf.Rc = TraiteReal(buffer(2))

                        End Select

                        ' BLOC ACIER SECTION SUP
                    ElseIf CurBloc = Enu_Bloc.TopSteel Then

                        Select Case s.Trim

                            Case "FYIS"
                                ' The mere presence of FYIS sets the flag; the yield and ultimate
                                ' strengths come from the FY and FU lines.
                                SectionSup.Acier.lFyImpose = True

                            Case "FY"
                                SectionSup.Acier.Fy = TraiteReal(buffer(2))

                            Case "FU"
                                SectionSup.Acier.Fu = TraiteReal(buffer(2))

                            Case "GRAD"
                                ' The grade goes into both the old and the new steel objects, so
                                ' either base has a name to look up. A later NEWTOPSTEEL GRAD line
                                ' overrides AcierNew.Nuance with the full remainder of its line.
                                SectionSup.Acier.Nuance = buffer(2)
                                SectionSup.AcierNew.Nuance = buffer(2)
                                If NbItems > 2 Then
                                    ' A third token starting with HIST marks the steel with the
                                    ' lHistar flag.
                                    If buffer(3).ToUpper.Substring(0, Math.Min(4, buffer(3).Length)) = "HIST" Then
                                        SectionSup.Acier.lHistar = True
                                    End If
                                End If

                        End Select


                        ' BLOC ACIER SECTION SUP V12
                    ElseIf CurBloc = Enu_Bloc.NewTopSteel Then

                        Select Case s.Trim

                            Case "FYIS"
                                ' FYIS here sets AcierNew.lUser, which skips the steel catalogue
                                ' lookup for this chord after the pass.
                                SectionSup.AcierNew.lUser = True

                            Case "FY"
                                SectionSup.AcierNew.FyImpose = TraiteReal(buffer(2))

                            Case "FU"
                                SectionSup.AcierNew.FuImpose = TraiteReal(buffer(2))

                            Case "GRAD"
                                ipos = InStr(currentFile.Lines(k), buffer(2))
                                ' Grade, quality and reduction keep the full remainder of the
                                ' line, because the steel base lookup needs all three names.
                                SectionSup.AcierNew.Nuance = currentFile.Lines(k).Substring(ipos - 1)

                            Case "QUAL"

                                ipos = InStr(currentFile.Lines(k), buffer(2))
                                SectionSup.AcierNew.Qualite = currentFile.Lines(k).Substring(ipos - 1)

                            Case "REDU"

                                ipos = InStr(currentFile.Lines(k), buffer(2))
                                SectionSup.AcierNew.Reduction = currentFile.Lines(k).Substring(ipos - 1)

                        End Select


                        ' BLOC ACIER SECTION INF
                    ElseIf CurBloc = Enu_Bloc.BotSteel Then

                        Select Case s.Trim

                            Case "FYIS"
                                SectionInf.Acier.lFyImpose = True

                            Case "FY"
                                SectionInf.Acier.Fy = TraiteReal(buffer(2))

                            Case "FU"
                                SectionInf.Acier.Fu = TraiteReal(buffer(2))

                            Case "GRAD"
                                SectionInf.Acier.Nuance = buffer(2)

                                SectionInf.AcierNew.Nuance = buffer(2)

                                If NbItems > 2 Then
                                    If buffer(3).ToUpper.Substring(0, Math.Min(4, buffer(3).Length)) = "HIST" Then
                                        SectionInf.Acier.lHistar = True
                                    End If
                                End If

                        End Select

                        ' BLOC ACIER SECTION INF V12
                    ElseIf CurBloc = Enu_Bloc.NewBotSteel Then

                        Select Case s.Trim

                            Case "FYIS"
                                SectionInf.AcierNew.lUser = True

                            Case "FY"
                                SectionInf.AcierNew.FyImpose = TraiteReal(buffer(2))

                            Case "FU"
                                SectionInf.AcierNew.FuImpose = TraiteReal(buffer(2))

                            Case "GRAD"
                                ipos = InStr(currentFile.Lines(k), buffer(2))
                                SectionInf.AcierNew.Nuance = currentFile.Lines(k).Substring(ipos - 1)

                            Case "QUAL"

                                ipos = InStr(currentFile.Lines(k), buffer(2))
                                SectionInf.AcierNew.Qualite = currentFile.Lines(k).Substring(ipos - 1)

                            Case "REDU"

                                ipos = InStr(currentFile.Lines(k), buffer(2))
                                SectionInf.AcierNew.Reduction = currentFile.Lines(k).Substring(ipos - 1)
                        End Select


                        ' BLOC MAINTIEN LATERAL
                    ElseIf CurBloc = Enu_Bloc.LateralRestraint Then

                        Select Case s.Trim

                            Case "CONT"
                                ' Continuous restraint is on only for the exact value "1".
                                MaintienLateral.lContinu = buffer(2) = "1"

                            Case "NUMB"
                                ' The number of restrained sections is raised to at least 2. ReDim
                                ' without Preserve discards any positions read earlier, so NUMB
                                ' must come before the section lines.
                                valueShort = TraiteReal(buffer(2))
                                valueShort = Max(valueShort, 2)
                                MaintienLateral.nbSectMaintenues = valueShort

                                ReDim MaintienLateral.xSections(valueShort - 1)   ' avec controle des bornes
                                ReDim MaintienLateral.MaintienSection(valueShort - 1)  ' avec controle des bornes

                            Case Else
                                ' Section lines are recognised by a lowercase "x" as third token;
                                ' the first token is the section index, the fourth its position
                                ' and the fifth the restrained flange. For example, tokens 2, any,
                                ' x, 4.5, BOTH restrain section 2 at 4.5 on both flanges. An index
                                ' beyond the NUMB count ends the read in the Catch.
                                If buffer(3) = "x" Then
                                    Entier = TraiteReal((buffer(1)))
                                    MaintienLateral.xSections(Entier) = CSng(TraiteReal(buffer(4)))

                                    Select Case buffer(5).ToUpper
                                        Case "TOP"
                                            MaintienLateral.MaintienSection(Entier) = Cls_MaintienLateral.Enu_MaintienSection.Sup
                                        Case "BOT"
                                            MaintienLateral.MaintienSection(Entier) = Cls_MaintienLateral.Enu_MaintienSection.Inf
                                        Case "BOTH"
                                            MaintienLateral.MaintienSection(Entier) = Cls_MaintienLateral.Enu_MaintienSection.Both
                                    End Select
                                End If

                        End Select


                        ' BLOC CHARGEMENTS (ACTIONS)
                    ElseIf CurBloc = Enu_Bloc.LoadCase Then

                        Select Case s.Trim

                            Case "SYMB"
                                ipos = InStr(currentFile.Lines(k), buffer(2))
                                With Chargements(Chargements.Count - 1)
                                    ' The symbol keeps the remainder of the line from its first
                                    ' token.
                                    .Symbole = currentFile.Lines(k).Substring(ipos - 1)
                                End With

                            Case "TITL", "UTIT"
                                ipos = InStr(currentFile.Lines(k), buffer(2))
                                With Chargements(Chargements.Count - 1)
                                    .Titre = currentFile.Lines(k).Substring(ipos - 1)
                                End With
                                ' lTitreUser is True only for UTIT, so the stored title is marked
                                ' as user-entered rather than a default one.
                                Chargements(Chargements.Count - 1).lTitreUser = s.Trim = "UTIT"

                            Case "COLO"
                                ' The colour is a packed ARGB integer; for example, -16777216
                                ' gives opaque black.
                                Chargements(Chargements.Count - 1).CouleurSymb = _
                                    Color.FromArgb(TraiteReal(buffer(2)))

                            Case "PSI0"
                                Chargements(Chargements.Count - 1).Psi0 = CSng(TraiteReal(buffer(2)))

                            Case "PSI1"
                                Chargements(Chargements.Count - 1).Psi1 = CSng(TraiteReal(buffer(2)))

                            Case "PSI2"
                                Chargements(Chargements.Count - 1).Psi2 = CSng(TraiteReal(buffer(2)))

                            Case "SURF"

                                ' The surface load value is the fourth token and its orientation
                                ' the first four characters of the last token.
                                Chargements(Chargements.Count - 1).SurfacicF = TraiteReal(buffer(3))

                                Select Case buffer(NbItems).ToUpper.Substring(0, 4)

                                    Case "NORM"
                                        Chargements(Chargements.Count - 1).OrientSurf = Cls_ForceRepartie.Enu_Orientation.Normale

                                    Case "VERT"
                                        Chargements(Chargements.Count - 1).OrientSurf = Cls_ForceRepartie.Enu_Orientation.Verticale

                                    Case "PROJ"
                                        Chargements(Chargements.Count - 1).OrientSurf = Cls_ForceRepartie.Enu_Orientation.Projetee

                                End Select


                            Case "NORM"
                                Chargements(Chargements.Count - 1).EndNormal = TraiteReal(buffer(3))
                                ' The end normal force reads its value from the fourth token and
                                ' its point of application from the next-to-last token.
                                Select Case buffer(NbItems - 1).ToUpper.Substring(0, 4)

                                    Case "UPPE"
                                        Chargements(Chargements.Count - 1).EndNLocation = Cls_Chargement.Enu_EndForce.UpperFlange

                                    Case "BEAM"
                                        Chargements(Chargements.Count - 1).EndNLocation = Cls_Chargement.Enu_EndForce.BeamAxis

                                    Case "LOWE"
                                        Chargements(Chargements.Count - 1).EndNLocation = Cls_Chargement.Enu_EndForce.LowerFlange

                                End Select

                            Case "MOME"
                                ' The two end moments are the fourth and fifth tokens, stored as
                                ' Single.
                                Chargements(Chargements.Count - 1).EndMoments(0) = CSng(TraiteReal(buffer(3)))
                                Chargements(Chargements.Count - 1).EndMoments(1) = CSng(TraiteReal(buffer(4)))


                            Case "PONC"
                                ' A point load takes its position from the fourth token and its
                                ' value from the seventh. The Cls_Force constructor receives the
                                ' value first, then the position.
                                xPos = TraiteReal(buffer(3))
                                xMom = TraiteReal(buffer(6))
                                With Chargements(Chargements.Count - 1)
                                    .PonctualLoads.Add(New Cls_Force(xMom, xPos))
                                End With
                                ' Only NORM and VERT set a point-load orientation; other codes
                                ' leave the value given by the constructor.
                                Select Case buffer(NbItems).ToUpper.Substring(0, 4)

                                    Case "NORM"
                                        Chargements(Chargements.Count - 1).PonctualLoads(Chargements(Chargements.Count - 1).PonctualLoads.Count - 1).Type = Cls_Force.Enu_Orientation.Normale

                                    Case "VERT"
                                        Chargements(Chargements.Count - 1).PonctualLoads(Chargements(Chargements.Count - 1).PonctualLoads.Count - 1).Type = Cls_Force.Enu_Orientation.Verticale

                                End Select



                            Case "DIST"
                                ' A distributed load reads the start position, start value, end
                                ' position and end value from the fourth, seventh, tenth and
                                ' thirteenth tokens.
                                xFor1 = CSng(TraiteReal(buffer(3)))
                                yFor1 = CSng(TraiteReal(buffer(6)))
                                xFor2 = CSng(TraiteReal(buffer(9)))
                                yFor2 = CSng(TraiteReal(buffer(12)))

                                With Chargements(Chargements.Count - 1)

                                    ' The constructor receives the two intensities first and then
                                    ' the two positions.
                                    .DistributedLoads.Add(New Cls_ForceRepartie(yFor1, yFor2, xFor1, xFor2))
                                End With

                                Select Case buffer(NbItems).ToUpper.Substring(0, 4)

                                    Case "NORM"
                                        Chargements(Chargements.Count - 1).DistributedLoads(Chargements(Chargements.Count - 1).DistributedLoads.Count - 1).Type = Cls_ForceRepartie.Enu_Orientation.Normale

                                    Case "PROJ"
                                        Chargements(Chargements.Count - 1).DistributedLoads(Chargements(Chargements.Count - 1).DistributedLoads.Count - 1).Type = Cls_ForceRepartie.Enu_Orientation.Projetee

                                    Case "VERT"
                                        Chargements(Chargements.Count - 1).DistributedLoads(Chargements(Chargements.Count - 1).DistributedLoads.Count - 1).Type = Cls_ForceRepartie.Enu_Orientation.Verticale

                                End Select

                        End Select


                        ' BLOC GAMMA
                    ElseIf CurBloc = Enu_Bloc.Gamma Then

                        Select Case s

                            Case "SEPG"
                                ' SEPG YES keeps the separate partial factors used by the
                                ' following GSUP and GINF lines distinct.
                                Gamma.lDiffGammaV = buffer(2).ToUpper = "YES"

                            Case "GSUP"
                                Gamma.GammaGsup = TraiteReal(buffer(2))
                            Case "GINF"
                                Gamma.GammaGInf = TraiteReal(buffer(2))

                            Case "QGAM"
                                Gamma.GammaQ = TraiteReal(buffer(2))

                            Case "M0GA"
                                Gamma.GammaM0 = TraiteReal(buffer(2))

                            Case "M1GA"
                                Gamma.GammaM1 = TraiteReal(buffer(2))

                            Case "M2GA"
                                Gamma.GammaM2 = TraiteReal(buffer(2))

                            Case "FIRE"
                                Gamma.GammaMFeu = TraiteReal(buffer(2))

                            Case "CGAM"
                                Gamma.GammaC = TraiteReal(buffer(2))

                            Case "SGAM"
                                Gamma.GammaS = TraiteReal(buffer(2))

                            Case "PGAM"
                                Gamma.GammaP = TraiteReal(buffer(2))

                            Case "VGAM"
                                Gamma.GammaV = TraiteReal(buffer(2))

                            Case "V2GA"
                                Gamma.GammaV2 = TraiteReal(buffer(2))

                            Case "CFIR"
                                Gamma.GammaCFeu = TraiteReal(buffer(2))

                            Case "VFIR"
                                Gamma.GammaVFeu = TraiteReal(buffer(2))


                        End Select


                        ' BLOC COMBINAISONS
                    ElseIf CurBloc = Enu_Bloc.Combinaisons Then

                        Select Case s

                            Case "U0UL", "U1UL", "U2UL", "U3UL", "U4UL", "U5UL" ' combinaisons ELU fondamentales à l'ELU       
                                ' The combination index is the digit in the second character, so
                                ' "U3UL" sets lCombELURules(3).
                                IndCombinaison = CInt(s.Substring(1, 1))
                                lCombELURules(IndCombinaison) = buffer(2).ToUpper = "YES"

                            Case "S0SL", "S1SL", "S2SL", "S3SL", "S4SL", "S5SL" ' Combinaisons ELS quasi permanentes
                                IndCombinaison = CInt(s.Substring(1, 1))
                                lCombELSRules(IndCombinaison) = buffer(2).ToUpper = "YES"

                            Case "F0FI", "F1FI", "F2FI", "F3FI", "F4FI" ' Combinaisons incendie
                                IndCombinaison = CInt(s.Substring(1, 1))
                                lCombFeuRules(IndCombinaison) = buffer(2).ToUpper = "YES"

                            Case "C0UL", "C1UL" ' Combinaisons ELU caractéristique 
                                IndCombinaison = CInt(s.Substring(1, 1))
                                ' Only indices 0 and 1 exist for the characteristic combinations,
                                ' and only these ULS flags were cleared before the pass.
                                lCombELCURules(IndCombinaison) = buffer(2).ToUpper = "YES"

                            Case "C0SL", "C1SL" ' Combinaisons ELS caracteristique
                                IndCombinaison = CInt(s.Substring(1, 1))
                                lCombELCSRules(IndCombinaison) = buffer(2).ToUpper = "YES"

                            Case "U4CO", "U5CO" 'Coef combinaisons ELU fondamentales
                                IndCombinaison = CInt(s.Substring(1, 1))
                                ' Each coefficient line supplies three values, from the second to
                                ' the fourth token, for the combination named by its digit.
                                CoefCombELU(IndCombinaison)(0) = TraiteReal(buffer(2))
                                CoefCombELU(IndCombinaison)(1) = TraiteReal(buffer(3))
                                CoefCombELU(IndCombinaison)(2) = TraiteReal(buffer(4))


                            Case "S4CO", "S5CO" 'Coef combinaisons ELS
                                IndCombinaison = CInt(s.Substring(1, 1))
                                CoefCombELS(IndCombinaison)(0) = TraiteReal(buffer(2))
                                CoefCombELS(IndCombinaison)(1) = TraiteReal(buffer(3))
                                CoefCombELS(IndCombinaison)(2) = TraiteReal(buffer(4))

                            Case "F3CO", "F4CO" 'Coef combinaisons FEU fondamentales
                                IndCombinaison = CInt(s.Substring(1, 1))
                                CoefCombFeu(IndCombinaison)(0) = TraiteReal(buffer(2))
                                CoefCombFeu(IndCombinaison)(1) = TraiteReal(buffer(3))
                                CoefCombFeu(IndCombinaison)(2) = TraiteReal(buffer(4))


                            Case "C1CO"
                                ' C1CO fills entries 4 and 3 of combination 1, in that order, from
                                ' the second and third tokens.
                                CoefCombELCU(1)(4) = TraiteReal(buffer(2))
                                CoefCombELCU(1)(3) = TraiteReal(buffer(3))

                            Case "C2CO"
                                ' C2CO likewise writes entries 4 and 3 of CoefCombELCS(1).
                                CoefCombELCS(1)(4) = TraiteReal(buffer(2))
                                CoefCombELCS(1)(3) = TraiteReal(buffer(3))

                        End Select


                        ' BLOC OPTIONS
                    ElseIf CurBloc = Enu_Bloc.Options Then
                        ' Options are read only in expert mode; otherwise these lines are skipped
                        ' and the current software options stay as they are.
                        If InfoACB.lExpert Then
                            Select Case s

                                Case "SHOP"
                                    s = buffer(2).Substring(0, Math.Min(4, buffer(2).Length)).ToUpper

                                    Select Case s

                                        Case "ACTU"
                                            OptionsLogiciel.ShearOpenDeflectionMethod = Enu_ShearOpenDeflectionMethod.Actual

                                        Case "IGNO"
                                            OptionsLogiciel.ShearOpenDeflectionMethod = Enu_ShearOpenDeflectionMethod.NotConsidered

                                        Case "SIMP"
                                            OptionsLogiciel.ShearOpenDeflectionMethod = Enu_ShearOpenDeflectionMethod.Simplified
                                            ' The simplified method also takes its factor from the
                                            ' last token.
                                            OptionsLogiciel.ShearOpenDefSimple = TraiteReal(buffer(NbItems))

                                    End Select

                                Case "UNIF"
                                    OptionsLogiciel.UniformMomentFactor = TraiteReal(buffer(NbItems))

                                Case "ALWA"
                                    OptionsLogiciel.lLWOfullcheckChordBuckling = buffer(NbItems).ToUpper = "YES"
                            End Select
                        End If

                    End If

                End If

            Next k   ' fin de la lecture du fichier


            ' Traitement des donnees
            ' **********************

            ' Début
            Dim MessageManquant As String = ""

            ' Section superieure
            If Not SectionSup.lUser Then

                ' For a catalogue section, lNewBase decides whether the lookup uses the new
                ' section and steel bases or the older catalogue. lSectionSupOK reports whether
                ' the name pair was found.
                If lNewBase Then
                    SectionSup.TransfertFromNewBase(FileACB.SectionsNew, SectionSup.Gamme, SectionSup.Etiquette, lSectionSupOK)
                    SectionSup.AcierNew.TransfertFromBase(FileACB.SteelsNew, SectionSup.AcierNew.Nuance, SectionSup.AcierNew.Qualite, SectionSup.AcierNew.Reduction, lAcierSupOK)
                Else
                    SectionSup.TransfertFromCatalogue(SectionSup.Gamme, SectionSup.Etiquette, lSectionSupOK)
                End If

                ' In expert mode a section missing from the catalogue is kept as a user section
                ' with the dimensions read from the file, so no missing-section warning is raised.
                If Not lSectionSupOK And InfoACB.lExpert Then
                    lSectionSupOK = True
                    SectionSup.lUser = True
                End If
            Else
                lSectionSupOK = True
            End If


            ' Section inferieure
            If Not SectionInf.lUser Then
                If lNewBase Then
                    ' Symmetric beams and the two cutting modes listed copy the top chord's
                    ' section and steel instead of looking up the bottom one, and mark both as
                    ' found.
                    If lSymetric Or Decoupe = Enu_TypeDecoupe.SmartBeam _
                   Or Decoupe = Enu_TypeDecoupe.IsolatedWebOpening Then

                        SectionInf.TransfertFrom(SectionSup)
                        SectionInf.AcierNew.TransfertFrom(SectionSup.AcierNew)

                        lSectionInfOK = True
                        lAcierInfOK = True

                    Else

                        SectionInf.TransfertFromNewBase(FileACB.SectionsNew, SectionInf.Gamme, SectionInf.Etiquette, lSectionInfOK)
                        SectionInf.AcierNew.TransfertFromBase(FileACB.SteelsNew, SectionInf.AcierNew.Nuance, SectionInf.AcierNew.Qualite, SectionInf.AcierNew.Reduction, lAcierInfOK)
                    End If
                Else
                    SectionInf.TransfertFromCatalogue(SectionInf.Gamme, SectionInf.Etiquette, lSectionInfOK)
                End If

                If Not lSectionInfOK And InfoACB.lExpert Then
                    lSectionInfOK = True
                    SectionInf.lUser = True

                End If
            Else
                lSectionInfOK = True
            End If

            ' The warning text depends on which chords are missing. When both are missing, two
            ' substitutions fill in the top and then the bottom "series|profile" pair.
            If Not lSectionSupOK And Not lSectionInfOK Then
                MessageManquant = RemplaceDollar(BlocMessage("BOTHINOTINBASE"), SectionSup.Gamme & "|" & SectionSup.Etiquette)
                MessageManquant = RemplaceDollar(MessageManquant, SectionInf.Gamme & "|" & SectionInf.Etiquette)
            ElseIf Not lSectionSupOK Then
                MessageManquant = RemplaceDollar(BlocMessage("INOTINBASE"), SectionSup.Gamme & "|" & SectionSup.Etiquette)
            ElseIf Not lSectionInfOK Then
                MessageManquant = RemplaceDollar(BlocMessage("INOTINBASE"), SectionInf.Gamme & "|" & SectionInf.Etiquette)

            End If


            ' A missing section clears lOK, but the method still goes on with steels, loads and
            ' derived data.
            If MessageManquant <> "" Then
                UserWarning(MessageManquant)
                lOK = False
            End If

            ' The symmetric copy runs after the lookup, so the bottom chord ends with the top
            ' chord's data whichever base was used.
            If lSymetric Then
                SectionInf.TransfertFrom(SectionSup)
            End If

            If lNewBase Then

                ' The steel is looked up again for catalogue steels. When it is not found, a
                ' compatible steel replaces it, and the user is told which grade was replaced by
                ' which.
                If Not SectionSup.AcierNew.lUser Then
                    SectionSup.AcierNew.TransfertFromBase(FileACB.SteelsNew, SectionSup.AcierNew.Nuance, SectionSup.AcierNew.Qualite, SectionSup.AcierNew.Reduction, lAcierSupOK)

                    If Not lAcierSupOK Then
                        ' The requested steel is copied before replacement so that the message can
                        ' still name it.
                        dAcierSup = New Cls_SteelNew
                        dAcierSup.TransfertFrom(SectionSup.AcierNew)

                        SectionSup.AssocieAcierCompatible(FileACB.SteelsNew, FileACB.SectionsNew, lSteelFind)

                        If Not lSteelFind Then
                            ' When no compatible steel exists either, only an error box is shown,
                            ' and lOK is left unchanged.
                            MessageBox.Show("Error - Steel not in base " & SectionSup.AcierNew.Appelation)
                        Else

                            Msg = RemplaceDollar(RemplaceDollar(BlocMessage("STEELNOTFOUND"), dAcierSup.Appelation), SectionSup.Etiquette) & vbCr
                            Msg = Msg & RemplaceDollar(BlocMessage("STEELREPLACED"), SectionSup.AcierNew.Appelation) & vbCr
                            Msg = Msg & BlocMessage("STEELCHECK")
                            MessageBox.Show(Msg, InfoACB.Titre, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                    End If
                End If

                If Not SectionInf.AcierNew.lUser Then
                    SectionInf.AcierNew.TransfertFromBase(FileACB.SteelsNew, SectionInf.AcierNew.Nuance, SectionInf.AcierNew.Qualite, SectionInf.AcierNew.Reduction, lAcierInfOK)
                    If Not lAcierInfOK Then
                        dAcierInf = New Cls_SteelNew
                        dAcierInf.TransfertFrom(SectionInf.AcierNew)

                        SectionInf.AssocieAcierCompatible(FileACB.SteelsNew, FileACB.SectionsNew, lSteelFind)

                        If Not lSteelFind Then
                            MessageBox.Show("Error - Steel not in base " & SectionInf.AcierNew.Appelation)
                        Else
                            Msg = RemplaceDollar(RemplaceDollar(BlocMessage("STEELNOTFOUND"), dAcierInf.Appelation), SectionInf.Etiquette) & vbCr
                            Msg = Msg & RemplaceDollar(BlocMessage("STEELREPLACED"), SectionInf.AcierNew.Appelation) & vbCr
                            Msg = Msg & BlocMessage("STEELCHECK")
                            MessageBox.Show(Msg, InfoACB.Titre, MessageBoxButtons.OK, MessageBoxIcon.Information)


                        End If

                    End If
                End If

            End If



            ' Connector and deck data are refreshed only for composite beams.
            If EstPoutreMixte Then

                ' stud
                If Dalle.Connecteur.Etiquette <> "" Then
                    ' mettre à jour les caracteristiques du stud
                    Select Case Dalle.Connecteur.Type
                        Case Cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI
                            MAJ_BeamHilti(Me, Dalle.Connecteur.Etiquette, lStudFind)

                        Case Cls_Connecteur.enu_TypeGoujons.GoujonSoude
                            MAJ_BeamStud(Dalle.Connecteur, Dalle.Connecteur.Etiquette, lStudFind)

                    End Select
                    ' lStudFind starts False, so a connector type that matches neither case also
                    ' produces the not-in-base warning.
                    If Not lStudFind Then
                        UserWarning(RemplaceDollar(BlocMessage("STUDNOTINBASE"), Dalle.Connecteur.Etiquette))
                    End If
                End If

                ' bac
                If Dalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac Then

                    ' Deck properties come from the deck base only when the file asked for it with
                    ' DATA YES.
                    If Dalle.Bac.lBase Then
                        MAJ_DonneesBacBase()
                    End If
                End If
            End If


            If Not lLoadsByTables Then

                ' rajouter les chargements quasi=quasi permananent et construction
                If Chargements.Count = 3 Then
                    ' A file with exactly three load cases gets a fourth construction case, QC.
                    ' Files with any other count are left as they are.
                    Chargements.Add(New Cls_Chargement("QC", BlocCourant("CONSTRUCTIONL"), Color.MediumSeaGreen))
                End If

                ' rajouter le chargement g dans Charement si poutre mixte
                If EstPoutreMixte Then
                    ' The self-weight case "g" receives a zero distributed load over the whole
                    ' span. It is the last case in the list, just added.
                    Chargements.Add(New Cls_Chargement("g", BlocCourant("SELFWEIGHT"), Color.MediumTurquoise))

                    ' Pas de portee possible car des maintiens avec des valeurs peuvent exister 
                    Chargements(Chargements.Count - 1).DistributedLoads.Add(New Cls_ForceRepartie(0, 0, 0, PorteeH))
                End If


            End If

            ' initialisation des maintiens laterlaux et du poids propre de la poutre
            '--------------------------------------------------------

            NouvellePoutre = False
            DonneesSauvees = True ' on assume que les donnees sont sauvees (pratique pour savoir qu'il faut recalculer les reactions et permets de ne pas ecraser lors de l'enregistrement)
            ' Remembering the file name lets a later save write back to the same file.
            FileName = NomFichier

            ' The slope is initialised for every beam, including beams whose loads come from
            ' tables.
            InitialisePente()
            If Not lLoadsByTables Then
                ' Self-weight and default load titles are refreshed only when the standard load
                ' cases are in use.
                MAJ_PoidsPropre()

                MAJLanguesPoutre(Me) 'met à Jour les titres de chargements par defaut
            End If

            ' The minimum curvature radius is recomputed from the geometry just read.
            MAJ_RayonMinimalCourbure()


            ' A curved beam sizes its lateral restraints from AnglePoutreCourbe; any other type
            ' uses the span PorteeH.
            If Type = Enu_TypeBeam.PoutreCourbe Then

                MaintienLateral.MAJ_NouvelleLongueurPoutreCourbe(AnglePoutreCourbe)
            Else
                MaintienLateral.MAJ_NouvelleLongueur(PorteeH)
            End If

            If Decoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam Then
                ' For SmartBeam the bottom chord is copied from the top chord again after the
                ' steel replacement step, so a separate bottom lookup cannot survive.
                SectionInf.TransfertFrom(SectionSup)

            End If

            ' Conversin de la nuance acier finale
            ' Pour le moment => la nuance devrait etre contrôlée en saisie

            If Not InfoACB.lExpert AndAlso (SectionSup.Acier.lFyImpose Or SectionInf.Acier.lFyImpose) Then

                ' Outside expert mode, an imposed yield strength is converted into a steel grade
                ' for each chord that has one. A notice in French is then shown.
                If SectionSup.Acier.lFyImpose Then
                    Call ConvertirEnNuanceAcier(SectionSup.Acier)
                End If

                If SectionInf.Acier.lFyImpose Then
                    Call ConvertirEnNuanceAcier(SectionInf.Acier)
                End If

                MessageBox.Show("Pas mode expert = > Conversion")
            End If


            ' Ajustement du panache
            If lTableACB AndAlso (HMembInfExt < 0 Or HMembInfOri < 0 Or HMembSupExt < 0 Or HMembSupOri < 0) Then
                ' In table mode, a negative value in any of the four chord heights triggers
                ' AjusteHauteursModeTable.
                AjusteHauteursModeTable()

            End If

            ' dans les dalles simplifiées, seule la zone 1 a une valeur de remplie, donc on met la meme configuration
            ' pour toutes les zones.
            If Type = Enu_TypeBeam.LWOMixte OrElse _
               Type = Enu_TypeBeam.PoutreMixte Then

                ' Zones from nZones up to the last array slot copy the spacing of zone 0 and get
                ' one row. For example, with nZones = 1 and an upper bound of 2, zones 1 and 2
                ' take zone 0's spacing.
                For k = Dalle.nZones To Dalle.ZonEspacement.GetUpperBound(0)

                    Dalle.ZonEspacement(k) = Dalle.ZonEspacement(0)
                    Dalle.ZonNbRows(k) = 1

                Next k

            End If

        Catch ex As Exception
            ' Any exception during reading or post-processing clears lOK and shows a read-error
            ' warning naming the file. Values set before the exception remain in the object.
            lOK = False
            UserWarning(RemplaceDollar(BlocMessage("ERRORFILEREAD"), NomFichier))

        End Try


    End Sub


#End Region


End Class
