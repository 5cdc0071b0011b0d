Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports LorlaZo.Mod_Declarations

Partial Module Mod_NoteDeCalcul


    ''' <summary>
    ''' Writes the floor vibration section on a new page. The frequency comes from MyFreq at row
    ''' IndCombiQ and column IndChargeQ, and the modal mass comes from ModalMasses. For a slab in
    ''' expert mode with lFreqDalle set, that frequency is combined with the slab frequency. The
    ''' damping, mass combination, frequencies and mass are printed first. CalculMethodHivoss then
    ''' gives the perception class and the OS-RMS value. HivossConfortAssessment turns the class
    ''' into an index into VPerceptionSym.
    ''' </summary>
    Private Sub EditionMethodeHivoss(ByVal MyBeam As Cls_Beam,
                                     ByVal MyFreq(,) As Double,
                                     ByVal FlechesCasElem(,) As Double)
        Dim FBulk, FTimoshenko, FCalculated As Decimal
        Dim TimoshenkoSym As String
        ' The order must match the index returned by HivossConfortAssessment: 0 recommended, 1
        ' critical, 2 not recommended.
        Dim VPerceptionSym() As String = {BlocELS("CRECOMMENDED"), BlocELS("CCRITICAL"), BlocELS("CNOTRECOMMENDED")}
        Dim UsageSym As List(Of String)
        Dim RmsMax As Decimal
        Dim indComfortAss As Integer
        Dim lFloor As Boolean
        Dim ModalMass As Decimal
        Dim HivossTable As New Dictionary(Of Integer, strHivossTable)
        Dim lCharge() As Boolean
        Dim ChaineOperateur As String

        SautePage()
        AddTitre(2, BlocELS("HIVOSSTITLE"))

        lFloor = (MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreMixte) Or (MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte)

        ' IndUsage indexes this list directly, so reordering the Add calls changes the printed
        ' usage. An IndUsage above 9 throws ArgumentOutOfRangeException.
        UsageSym = New List(Of String)
        With UsageSym
            .Clear()
            .Add(BlocELS("UCRITICAL"))
            .Add(BlocELS("UHOSPITAL"))
            .Add(BlocELS("USCHOOL"))
            .Add(BlocELS("URESIDENTIAL"))
            .Add(BlocELS("UOFFICE"))
            .Add(BlocELS("UMEETING"))
            .Add(BlocELS("USENIOR"))
            .Add(BlocELS("UHOTEL"))
            .Add(BlocELS("UINDUSTRIAL"))
            .Add(BlocELS("USPORTS"))
        End With

        ' Runs before any Amortissement entry is printed below or passed to CalculMethodHivoss.
        InitialiseAmortissement(MyBeam.HivossParam, MyBeam.HivossParam.Amortissement)
        ChargerValeursHivoss(HivossTable)
        FCalculated = MyFreq(MyBeam.HivossParam.IndCombiQ, MyBeam.HivossParam.IndChargeQ)
        ModalMass = ModalMasses(MyBeam)

        ' Combines the two frequencies as 1/f² = 1/fb² + 1/fs², so the result is always below both
        ' inputs. For example, fb = 8 Hz and fs = 6 Hz give 1/64 + 1/36 = 0.0434, and sqrt gives
        ' 0.208, so f ≈ 4.8 Hz. FBulk and FTimoshenko are set only in this branch.
        If lFloor And MyBeam.HivossParam.lFreqDalle And InfoACB.lExpert Then
            FrequenceDalle(MyBeam, FTimoshenko)
            FBulk = FCalculated
            FCalculated = 1 / Sqrt(1 / FBulk ^ 2 + 1 / FTimoshenko ^ 2)
        End If

        AddLigneNDC(TABW2 & BlocELS("USAGE") & " :\T45" & UsageSym(MyBeam.HivossParam.IndUsage))
        SauteLigne()

        ' Entries 1 to 3 are the damping components and entry 0 is the total. All are shown
        ' without decimals.
        AddLigneNDC(TABW2 & BlocELS("DSTRUC") & " :\T45" & "D1 = " & Format(MyBeam.HivossParam.Amortissement(1), "0") & " %")
        AddLigneNDC(TABW2 & BlocELS("DFURNITURE") & " :\T45" & "D2 = " & Format(MyBeam.HivossParam.Amortissement(2), "0") & " %")
        AddLigneNDC(TABW2 & BlocELS("DFINISHING") & " :\T45" & "D3 = " & Format(MyBeam.HivossParam.Amortissement(3), "0") & " %")
        AddLigneNDC(TABW2 & BlocELS("DTOTAL") & " :\T45" & "D = " & Format(MyBeam.HivossParam.Amortissement(0), "0") & " %")
        SauteLigne()
        ' IndCombiQ is printed as a tenth and the live load number as IndChargeQ+1. For example,
        ' IndCombiQ = 2 and IndChargeQ = 0 print "G + 0.2 Q1". Load cases 1 and 2 are the two live
        ' loads.
        AddLigneNDC(TABW2 & BlocELS("COMBIMASS") & " :\T45" & "G + 0." & Format(MyBeam.HivossParam.IndCombiQ, "0") & " Q" & Format(MyBeam.HivossParam.IndChargeQ + 1, "0"))

        MyBeam.ChargementsDefinis(lCharge)
        ' Warnings appear only when Q is part of the mass combination. An undefined live load case
        ' gives WARNNOQ1. A defined case whose maximum deflection is not positive gives WARNNOQ3.
        ' Either one is followed by WARNNOQ2. RemplaceDollar puts the case number into the
        ' template.
        If MyBeam.HivossParam.IndCombiQ > 0 Then
            If lCharge(MyBeam.HivossParam.IndChargeQ + 1) Then
                If Not FlecheMaxQ(FlechesCasElem, MyBeam.nSec, MyBeam.HivossParam.IndChargeQ + 1) > 0 Then
                    AddLigneNDC(TABW2 & RemplaceDollar(BlocELS("WARNNOQ3"), MyBeam.HivossParam.IndChargeQ + 1))
                    AddLigneNDC(TABW2 & BlocELS("WARNNOQ2"))
                End If
            Else
                AddLigneNDC(TABW2 & RemplaceDollar(BlocELS("WARNNOQ1"), MyBeam.HivossParam.IndChargeQ + 1))
                AddLigneNDC(TABW2 & BlocELS("WARNNOQ2"))
            End If
        End If
        SauteLigne()

        ' Same condition as the combination step above, so the bulk and slab frequencies are
        ' printed only when they were computed.
        If lFloor And MyBeam.HivossParam.lFreqDalle And InfoACB.lExpert Then
            AddLigneNDC(TABW2 & BlocELS("EIGENFB") & " :\T45" & GetStringInUnit(FBulk, Enu_TypeVariable.Frequence, 3, 1, True))
            AddLigneNDC(TABW2 & BlocELS("EIGENFS") & " :\T45" & GetStringInUnit(FTimoshenko, Enu_TypeVariable.Frequence, 3, 1, True))
            AddLigneNDC(TABW2 & BlocELS("EIGENFC") & " :\T45" & GetStringInUnit(FCalculated, Enu_TypeVariable.Frequence, 3, 1, True))
        Else
            AddLigneNDC(TABW2 & BlocELS("EIGENF") & " :\T45" & GetStringInUnit(FCalculated, Enu_TypeVariable.Frequence, 3, 1, True))
        End If
        SauteLigne()
        AddLigneNDC(TABW2 & BlocELS("MODALMASS") & " :\T45" & GetStringInUnit(ModalMass, Enu_TypeVariable.SansDimension, 3, 0, False) & " kg")
        CalculMethodHivoss(HivossTable, MyBeam.HivossParam.Amortissement(0), FCalculated, ModalMass, TimoshenkoSym, RmsMax)
        indComfortAss = HivossConfortAssessment(MyBeam, TimoshenkoSym)
        SauteLigne()

        ' A class "A" shows the RMS value as an upper bound (<), a class "!" shows it as a lower
        ' bound (>), and any other class shows it as equal.
        If TimoshenkoSym = "A" Then
            ChaineOperateur = "<"
        ElseIf TimoshenkoSym = "!" Then
            ChaineOperateur = ">"
        Else
            ChaineOperateur = "="
        End If

        AddLigneNDC(TABW2 & BlocELS("OSRMS") & " :\T45" & "OS-RMS\-90\= " & ChaineOperateur & " " & GetStringInUnit(RmsMax, Enu_TypeVariable.SansDimension, 3, 1, False) & " mm/s")
        AddLigneNDC(TABW2 & BlocELS("CPERCEPTION") & " :\T45" & TimoshenkoSym)
        AddLigneNDC(TABW2 & BlocELS("COMFORTASS") & " :\T45" & VPerceptionSym(indComfortAss))

        SautePage()
        ' The chart directive carries the total damping, the frequency and the modal mass. It is
        ' written straight to MyNote, so nbLignes stays 0 after the page break.
        MyNote.AddLigneInRapport("\IMG HIVOSS 5 85 80 NoCadre " & Format(MyBeam.HivossParam.Amortissement(0), "0") & " " &
                                 Format(FCalculated, "0.00") & " " & Format(ModalMass, "0.00") & " " & BlocELS("DAMPING"))

    End Sub
    ''' <summary>
    ''' Writes the steel beam deflections. CalculFlechesAcierLWO fills FlechesCasElem, the per-case
    ''' maxima FLEc and their section indices IndPTCLF. vMaxG returns the permanent case maximum to
    ''' the caller. CombinaisonsELSFleches then derives the value of each serviceability combination
    ''' from FlechesCasElem.
    ''' </summary>
    Private Sub EditionFlechesAcierLWO(ByVal lUltra As Boolean,
                                       ByVal MyBeam As Cls_Beam,
                                       ByRef FlechesCasElem(,) As Double,
                                       ByRef vMaxG As Double)
        Dim FLEr() As Double
        Dim FLEc() As Double
        Dim IndiceMax() As Integer
        Dim ChaineFC0v As String = "0.0"
        Dim IndPTCLF() As Integer
        Dim II As Integer
        Dim lCharge() As Boolean
        Dim NomCour As String
        Dim NomCL() As String

        MyBeam.ChargementsDefinis(lCharge)

        ' Default load case names by index 0 to 4. A user title on the load case replaces them.
        ReDim NomCL(4)
        NomCL(0) = BlocCharges("PERMANENTL")
        NomCL(1) = BlocCharges("LIVELOAD") & " 1"
        NomCL(2) = BlocCharges("LIVELOAD") & " 2"
        NomCL(3) = BlocCharges("CONSTRUCTIONL")
        NomCL(4) = BlocCharges("SELFWEIGHT")

        AddTitre(2, BlocELS("DEFLECTIONS"))
        ' lUltra suppresses this definition line and the closing user warnings.
        If Not lUltra Then AddLigneNDC("\TW3v : " & BlocELS("VDEF"))

        CalculFlechesAcierLWO(MyBeam,
                              lCharge,
                              FlechesCasElem,
                              FLEc,
                              IndPTCLF)

        vMaxG = FLEc(0)

        AddTitre(3, BlocELS("ELEM"))

        ' Cas elementaires
        For II = 0 To 2
            If lCharge(II) Then
                If MyBeam.Chargements(II).lTitreUser Then
                    NomCour = MyBeam.Chargements(II).Titre
                Else
                    NomCour = NomCL(II)
                End If

                AddLigneNDC("\TW3" & NomCour & " (" & MyBeam.Chargements(II).Symbole & ") :\T60" & "v = " & GetStringInUnit(FLEc(II), Enu_TypeVariable.Millimetres, 4, 2, True) &
                            " (S" & IndPTCLF(II) & ")" & ChaineFlecheSurPortee(MyBeam.PorteeH, FLEc(II)))

            End If
        Next II
        ' nCharges = 3 limits the combinations to the first three load cases. The call fills FLEr
        ' and IndiceMax, one entry per combination index.
        CombinaisonsELSFleches(MyBeam,
                               lCharge,
                               3, ' Elément i
                               FlechesCasElem,
                               FLEr,
                               IndiceMax)

        AddTitre(3, BlocELS("SLSCOMBI"))
        For II = 0 To MyBeam.NombreCombinaisonsELS - 1
            If MyBeam.lCombELSRules(II) Then
                ' AddLigneNoRetour ends the expression with \NOS so the deflection from
                ' AddLigneNDC lands on the same row. Only the AddLigneNDC half counts toward
                ' nbLignes. Combination labels are 1-based (S1, S2, ...).
                AddLigneNoRetour("\TW3" & GetChaineCombi(MyBeam.CoefCombELS(II), "S" & II + 1, 3, lCharge, MyBeam.Chargements, False))
                AddLigneNDC(" :\T60v = " & GetStringInUnit(FLEr(II), Enu_TypeVariable.Millimetres, 3, 3, True) & " (S" & IndiceMax(II) & ")" & ChaineFlecheSurPortee(MyBeam.PorteeH, FLEr(II)))
            End If
        Next II

        If Not lUltra Then
            SauteLigne()
            AddLigneNDC(TABW2 & BlocELS("USERWARNING"))
            AddLigneNDC(TABW2 & BlocELS("USERWARNING2"))
        End If

    End Sub
    ''' <summary>
    ''' Writes the composite beam deflections. For an unpropped slab (lEtaiement False), the
    ''' permanent case is shown as G* with a separate pouring deflection and warning. The
    ''' construction load and the construction combinations are also added in that case. For a
    ''' propped slab, only the plain permanent line is shown.
    ''' </summary>
    Private Sub EditionFlechesMixteLWO(ByVal lUltra As Boolean,
                                       ByVal MyBeam As Cls_Beam,
                                       ByRef FlechesCasElem(,) As Double,
                                       ByRef vMaxG As Double,
                                       ByRef FlechePPmaxCoulage As Double,
                                       ByRef FlechePPmaxMixte As Double)
        Dim FLEr() As Double
        Dim FLEc() As Double
        Dim IndiceCl3 As Integer
        Dim ChaineFC0v As String = "0.0"
        Dim TotFlec As Double
        Dim II As Integer
        Dim lCharge As Boolean()
        Dim MomentPT, Deplacement As Double
        Dim IndiceMax, IndiceC3 As Integer()
        Dim ListeCombi As List(Of Integer)
        Dim MomentMax As Double()
        Dim DepMax(,) As Double
        Dim NomCour, ChaineFlec As String
        Dim NomCL() As String

        MyBeam.ChargementsDefinis(lCharge)

        ReDim NomCL(4)
        NomCL(0) = BlocCharges("PERMANENTL")
        NomCL(1) = BlocCharges("LIVELOAD") & " 1"
        NomCL(2) = BlocCharges("LIVELOAD") & " 2"
        NomCL(3) = BlocCharges("CONSTRUCTIONL")
        NomCL(4) = BlocCharges("SELFWEIGHT")

        AddTitre(2, BlocELS("DEFLECTIONS"))
        If Not lUltra Then AddLigneNDC("\TW3v : " & BlocELS("VDEF"))

        CalculFlechesMixteLWO(MyBeam,
                              lCharge,
                              FlechesCasElem,
                              FLEc,
                              IndiceC3,
                              IndiceCl3,
                              FlechePPmaxCoulage,
                              FlechePPmaxMixte,
                              TotFlec,
                              MomentPT,
                              Deplacement,
                              MomentMax,
                              DepMax)

        ' vMaxG returns the permanent case maximum, as in the steel version.
        vMaxG = FLEc(0)


        AddTitre(3, BlocELS("ELEM"))

        If MyBeam.Dalle.lEtaiement Then
            ' II has not been assigned yet at this point, so FLEc(II) reads FLEc(0).
            AddLigneNDC("\TW3" & NomCL(0) & " (" & MyBeam.Chargements(0).Symbole & ") :\T60" & "v = " & GetStringInUnit(FLEc(II), Enu_TypeVariable.Millimetres, 4, 2, True) &
                        " (S" & IndiceC3(0) & ")" & ChaineFlecheSurPortee(MyBeam.PorteeH, FLEc(0)))
        Else
            ChaineFlec = MyBeam.Chargements(0).Symbole & "*"
            AddLigneNDC("\TW3" & BlocELS("GSTAR") & " (" & ChaineFlec & ") :\T60" & "v = " & GetStringInUnit(FLEc(II), Enu_TypeVariable.Millimetres, 4, 2, True) &
                        " (S" & IndiceC3(0) & ")" & ChaineFlecheSurPortee(MyBeam.PorteeH, FLEc(0)))
            AddLigneNDC("\TW3" & BlocELS("GPOURING") & " :\T60v = " & GetStringInUnit(FlechePPmaxCoulage, Enu_TypeVariable.Millimetres, 4, 2, True) &
                        "  " & ChaineFlecheSurPortee(MyBeam.PorteeH, FlechePPmaxCoulage))
            AddLigneNDC("\TW3\I     " & BlocELS("WARNGPOURING") & "\i")
        End If

        ' Cas elementaires
        For II = 1 To 2
            If lCharge(II) Then
                If MyBeam.Chargements(II).lTitreUser Then
                    NomCour = MyBeam.Chargements(II).Titre
                Else
                    NomCour = NomCL(II)
                End If
                AddLigneNDC("\TW3" & NomCour & " (" & MyBeam.Chargements(II).Symbole & ") :\T60" & "v = " & GetStringInUnit(FLEc(II), Enu_TypeVariable.Millimetres, 4, 2, True) &
                            " (S" & IndiceC3(II) & ")" & ChaineFlecheSurPortee(MyBeam.PorteeH, FLEc(II)))
            End If
        Next II

        ' Shrinkage deflection. RemplaceDollar puts "(S)" into the label, and the next line prints
        ' the associated moment MomentPT.
        AddLigneNDC("\TW3" & RemplaceDollar(BlocELS("VSHRINK"), "(S)") & " :\T60" & "v = " & GetStringInUnit(Deplacement, Enu_TypeVariable.Millimetres, 4, 2, True) &
                    " " & ChaineFlecheSurPortee(MyBeam.PorteeH, Deplacement))

        AddLigneNDC("\T60 (M = " & GetStringInUnit(MomentPT, Enu_TypeVariable.Moment, 4, 3, True) & ")")

        If (Not MyBeam.Dalle.lEtaiement) Then
            ' The construction load case 3 is shown only when unpropped and defined. Its value
            ' TotFlec is at section IndiceCl3.
            If lCharge(3) Then
                AddLigneNDC("\TW3" & BlocELS("VQC") & " (" & MyBeam.Chargements(3).Symbole & ") :\T60" & "v = " & GetStringInUnit(TotFlec, Enu_TypeVariable.Millimetres, 4, 2, True) &
                            " (S" & IndiceCl3 & ")" & ChaineFlecheSurPortee(MyBeam.PorteeH, TotFlec))
            End If
        End If

        ' lAddShrink decides whether shrinkage enters the combination values. The same flag later
        ' appends "+ S" to the printed expression.
        CombinaisonsELSFlechesMixtes(MyBeam,
                                     lCharge,
                                     3, ' Elément i
                                     FlechesCasElem,
                                     DepMax,
                                     MomentMax,
                                     OptionsLogiciel.lAddShrink,
                                     FLER,
                                     IndiceMax)

        ' Collects the enabled combination indices so the heading is printed only when at least
        ' one exists.
        ListeCombi = New List(Of Integer)
        ListeCombi.Clear()
        For II = 0 To MyBeam.NombreCombinaisonsELS - 1
            If MyBeam.lCombELSRules(II) Then ListeCombi.Add(II)
        Next II

        If ListeCombi.Count > 0 Then
            If MyBeam.Dalle.lEtaiement Then
                AddTitre(3, BlocELS("SLSCOMBI"))
            Else
                AddTitre(3, BlocELS("SLSCOMBICOMP"))
            End If

            For II = 0 To ListeCombi.Count - 1
                ' nCharges = 5 makes GetChaineCombi list case 4 first and then cases 0 to 3.
                AddLigneNoRetour("\TW3" & GetChaineCombi(MyBeam.CoefCombELS(ListeCombi(II)), "S" & ListeCombi(II) + 1, 5, lCharge, MyBeam.Chargements, OptionsLogiciel.lAddShrink))
                AddLigneNDC(" :\T60v = " & GetStringInUnit(FLER(ListeCombi(II)), Enu_TypeVariable.Millimetres, 3, 3, True) &
                            " (S" & IndiceMax(ListeCombi(II)) & ")" & ChaineFlecheSurPortee(MyBeam.PorteeH, FLER(ListeCombi(II))))
            Next

        End If

        If Not MyBeam.Dalle.lEtaiement Then
            'Ajout des combinaisons de construction
            ListeCombi.Clear()
            For II = 0 To MyBeam.NombreCombinaisonsELSConstruction - 1
                If MyBeam.lCombELCSRules(II) Then ListeCombi.Add(II)
            Next

            If ListeCombi.Count > 0 Then
                ' This call overwrites FLER and IndiceMax, so the service combinations must
                ' already be printed before it runs. Construction labels use a lowercase "s".
                CombinaisonsELSFlechesConstruction(MyBeam,
                                                   lCharge,
                                                   DepMax,
                                                   FLER,
                                                   IndiceMax)

                AddTitre(3, BlocELS("SLSCOMBICONS"))
                For II = 0 To ListeCombi.Count - 1
                    AddLigneNoRetour("\TW3" & GetChaineCombi(MyBeam.CoefCombELCS(ListeCombi(II)), "s" & ListeCombi(II) + 1, 5, lCharge, MyBeam.Chargements, False))
                    AddLigneNDC(" :\T60v = " & GetStringInUnit(FLER(ListeCombi(II)), Enu_TypeVariable.Millimetres, 3, 3, True) &
                                " (S" & IndiceMax(ListeCombi(II)) & ")" & ChaineFlecheSurPortee(MyBeam.PorteeH, FLER(ListeCombi(II))))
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
    ''' Caption line with a running number. Pos follows the \L marker. The caption is not counted in
    ''' nbLignes.
    ''' </summary>
    Private Sub AddLegendeFigure(ByVal Pos As String, ByVal Legende As String)
        IndFigure += 1
        MyNote.AddLigneInRapport("\L" & Pos & Bloc("FIGURE") & " " & IndFigure & " : " & Legende)
    End Sub
    Private Sub AddLegendeTableau(ByVal Pos As String, ByVal Legende As String)
        IndTableau += 1
        MyNote.AddLigneInRapport("\L" & Pos & Bloc("TABLE") & " " & IndTableau & " : " & Legende)
    End Sub
    ''' <summary>
    ''' ClePos converts the position into the report's key. CELL and CELF differ only in the
    ''' keyword.
    ''' </summary>
    Private Sub AddCellule(ByVal Largeur As Single, ByVal Bordure As Integer, ByVal Position As PositionTexteInCell, ByVal Chaine As String)
        MyNote.AddLigneInRapport("CELL " & Largeur.ToString & " " & Bordure.ToString & " " & ClePos(Position) & " :" & Chaine)
    End Sub
    Private Sub AddCelluleFond(ByVal Largeur As Single, ByVal Bordure As Integer, ByVal Position As PositionTexteInCell, ByVal Chaine As String)
        MyNote.AddLigneInRapport("CELF " & Largeur.ToString & " " & Bordure.ToString & " " & ClePos(Position) & " :" & Chaine)
    End Sub
    ''' <summary>
    ''' Starts a table row and adds its height to nbLignes. This overload never triggers a page
    ''' break.
    ''' </summary>
    Private Sub InitialiseLigne(ByVal NombreCellules As Integer, ByVal hLigne As Single)
        MyNote.AddLigneInRapport("LTAB " & NombreCellules.ToString & " " & hLigne.ToString)
        nbLignes += hLigne
    End Sub
    ''' <summary>
    ''' Appends the width, rounded to an integer, and the flags in FOND, BSUP, BINF order. For
    ''' example, (3, 1.5, 170.4, True, False, True) gives "LTAB 3 1.5 L=170 FOND BINF".
    ''' </summary>
    Private Sub InitialiseLigne(ByVal NombreCellules As Integer, ByVal hLigne As Single, ByVal Largeur As Single, ByVal lFond As Boolean, ByVal lSup As Boolean, ByVal lInf As Boolean)
        Dim ChaineAdd As String
        ChaineAdd = ""
        If lFond Then ChaineAdd = ChaineAdd & " FOND"
        If lSup Then ChaineAdd = ChaineAdd & " BSUP"
        If lInf Then ChaineAdd = ChaineAdd & " BINF"
        MyNote.AddLigneInRapport("LTAB " & NombreCellules.ToString & " " & hLigne.ToString & " L=" & Format(Largeur, "0") & ChaineAdd)
        nbLignes += hLigne
    End Sub
    ''' <summary>
    ''' Resetting the counter makes the following lines count from the top of the new page.
    ''' </summary>
    Private Sub SautePage()
        MyNote.SautePage()
        nbLignes = 0
    End Sub
    ''' <summary>
    ''' Breaks the page before writing if this line plus NbMiniLignes would pass 56, which keeps a
    ''' block together. For example, nbLignes = 50 with NbMiniLignes = 6 gives 51 + 6 = 57, so a new
    ''' page starts.
    ''' </summary>
    Private Sub AddLigneNDC(ByVal Ligne As String, ByVal NbMiniLignes As Integer)
        nbLignes += 1
        If nbLignes + NbMiniLignes > 56 Then SautePage()
        MyNote.AddLigneInRapport(Ligne)
    End Sub
    Private Sub AddLigneNDC(ByVal Ligne As String)
        nbLignes += 1
        If nbLignes > 56 Then SautePage()
        MyNote.AddLigneInRapport(Ligne)
    End Sub
    ''' <summary>
    ''' Called as AddLigneNoRetour elsewhere, which works because VB names are case-insensitive.
    ''' \NOS keeps the next line on the same row, and nbLignes is left unchanged.
    ''' </summary>
    Private Sub AddligneNoRetour(ByVal Ligne As String)
        MyNote.AddLigneInRapport(Ligne & "\NOS")
    End Sub
    Private Sub SauteLigne()
        MyNote.SauteLigne()
        nbLignes += 1
    End Sub
    ''' <summary>
    ''' Counts a title as 2 + 1/Niveau lines, which is 2.5 at level 2 and about 2.33 at level 3.
    ''' This overload never checks for a page break.
    ''' </summary>
    Private Sub AddTitre(ByVal Niveau As Integer, ByVal Titre As String)
        MyNote.SauteLigne()
        MyNote.AddLigneInRapport("\W0" & Niveau & Titre)
        nbLignes += 2 + 1 / Niveau
    End Sub
    ''' <summary>
    ''' The leading blank line is written before the check, so it stays on the old page. For
    ''' example, nbLignes = 50, NbMiniLignes = 4 and Niveau = 2 give 56.5, which is above 56 and
    ''' starts a new page.
    ''' </summary>
    Private Sub AddTitre(ByVal Niveau As Integer, ByVal Titre As String, ByVal NbMiniLignes As Integer)
        MyNote.SauteLigne()
        If nbLignes + NbMiniLignes + 2 + 1 / Niveau > 56 Then SautePage()
        MyNote.AddLigneInRapport("\W0" & Niveau & Titre)
        nbLignes += 2 + 1 / Niveau
    End Sub
    ''' <summary>
    ''' With lNoSaut, the title is prefixed by \NOS and counts as a single line.
    ''' </summary>
    Private Sub AddTitre(ByVal Niveau As Integer, ByVal Titre As String, ByVal lNoSaut As Boolean)
        MyNote.SauteLigne()
        If lNoSaut Then
            MyNote.AddLigneInRapport("\NOS\W0" & Niveau & Titre)
            nbLignes += 1
        Else
            MyNote.AddLigneInRapport("\W0" & Niveau & Titre)
            nbLignes += 2 + 1 / Niveau
        End If
    End Sub
    Private Sub FinTableau()
        MyNote.AddLigneInRapport("\ETA")
    End Sub
    ''' <summary>
    ''' Counts 2*(2-Niveau) lines: 2 at level 1, 0 at level 2, and a negative amount above level 2.
    ''' A document title written while the report has one page marks it as a cover page.
    ''' </summary>
    Private Sub AddTitreDoc(ByVal Niveau As Integer, ByVal Titre As String)
        MyNote.SauteLigne()
        MyNote.AddLigneInRapport("\TI" & Niveau & Titre)
        nbLignes += 2 * (2 - Niveau)
        If MyNote.NombrePages = 1 Then MyNote.lPageGarde = True
    End Sub
    ''' <summary>
    ''' Builds an expression such as "S1 = 1.35 G + 1.50 Q". The function name is used as the
    ''' accumulator. With nCharges = 5, case 4 is added first and the loop covers 0 to 3, since
    ''' Min(Max(2,3),3) = 3. With nCharges = 3 or 4, the loop covers 0 to 2. All three lists must be
    ''' long enough for the indices used.
    ''' </summary>
    Private Function GetChaineCombi(ByVal CoefCombi As List(Of Double),
                                    ByVal Chaine As String,
                                    ByVal nCharges As Integer,
                                    ByVal lDefini() As Boolean,
                                    ByVal Chargements As List(Of Cls_Chargement),
                                    ByVal lAddShrink As Boolean) As String
        Dim II As Integer
        Dim lFirstLoc, CtrAllNulls As Boolean
        Dim ChaineResFleche As String

        lFirstLoc = True
        CtrAllNulls = True
        GetChaineCombi = Chaine & " = "
        ChaineResFleche = "0.00"
        If (nCharges - 1) = 4 Then
            AjouteCasDansChaineCombi(GetChaineCombi, lFirstLoc, CoefCombi(4), lDefini(4), Chargements(4).Symbole)
        End If
        For II = 0 To Min(Max(2, nCharges - 2), 3)
            AjouteCasDansChaineCombi(GetChaineCombi, lFirstLoc, CoefCombi(II), lDefini(II), Chargements(II).Symbole)
        Next II

        ' Shrinkage is appended as a fixed term with no coefficient.
        If lAddShrink Then GetChaineCombi = GetChaineCombi & " + S"

    End Function
    ''' <summary>
    ''' Skips zero coefficients and undefined cases. The first term gets a sign only when it is
    ''' negative, and later terms get " + " or " - ". The absolute value is printed with two
    ''' decimals. For example, coefficients 1.35, 0 and -0.5 give "1.35 G - 0.50 Q2".
    ''' </summary>
    Private Sub AjouteCasDansChaineCombi(ByRef MyChaine As String,
                                         ByRef lFirst As Boolean,
                                         ByVal Coef As Double,
                                         ByVal lDefini As Boolean,
                                         ByVal Symbole As String)
        If Coef <> 0 And lDefini Then
            If lFirst Then
                If Coef < 0 Then
                    MyChaine = MyChaine & "- "
                End If
            Else
                If Coef > 0 Then
                    MyChaine = MyChaine & " + "
                Else
                    MyChaine = MyChaine & " - "
                End If
            End If
            MyChaine = MyChaine & Format(Abs(Coef), "0.00") & " " & Symbole
            lFirst = False
        End If
    End Sub
    ''' <summary>
    ''' Tab-aligned variant. Tab moves by 2 after the sign slot, and the coefficient goes at Tab+4.
    ''' Tab then moves by 7 for the next term. For example, Tab = 10 with a positive first
    ''' coefficient writes "\T12\T16" plus the coefficient and leaves Tab at 19.
    ''' </summary>
    Private Sub AjouteCasDansChaineCombi(ByRef MyChaine As String,
                                         ByRef lFirst As Boolean,
                                         ByRef Tab As Integer,
                                         ByVal Coef As Double,
                                         ByVal lDefini As Boolean,
                                         ByVal Symbole As String)
        If Coef <> 0 And lDefini Then
            If lFirst Then
                If Coef < 0 Then
                    MyChaine = MyChaine & "\T" & Tab & "- "
                End If
                Tab = Tab + 2
            Else
                If Coef > 0 Then
                    MyChaine = MyChaine & "\T" & Tab & " + "
                Else
                    MyChaine = MyChaine & "\T" & Tab & " - "
                End If
                Tab = Tab + 2
            End If
            MyChaine = MyChaine & "\T" & Tab & "\T" & Tab + 4 & Format(Abs(Coef), "0.00") & " " & Symbole
            lFirst = False
            Tab = Tab + 7
        End If
    End Sub

End Module
