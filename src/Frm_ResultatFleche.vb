''' <summary>
''' Shows the deflected shape of the current beam for one elementary load case or one service
''' combination, next to the same beam with its openings removed. On load, InitialiserFenetre copies
''' the beam twice, InitialiseCalculFleches fills the per-section deflection arrays and their
''' maxima, and RemplirComboBox builds three parallel lists: the combo items, titreFleche and
''' IndiceCombo. These lists must stay aligned, because chargeSelected indexes all three. Every
''' Paint goes through DrawResults, which reads these arrays, kAmplitude and the toggle flags. The
''' toolbar handlers only change that state and call Invalidate.
''' </summary>
Public Class Frm_ResultatFleche
    ''' <summary>
    ''' Row indices into the FlechesCasElem and FlecheMaxCasElem arrays. For composite beams, row 0
    ''' holds the construction stage and rows 1 to 3 hold Chargements 0 to 2, shifted up by one.
    ''' </summary>
    Private Const INDgCOULAGE As Integer = 0
    Private Const INDGPERMANENT As Integer = 1
    Private Const INDQ1 As Integer = 2
    Private Const INDQ2 As Integer = 3
    Private Const INDRETRAIT As Integer = 4
    Private Const NBMAXCHGMIXTE As Integer = 5
    Public Enum EnuTypeFleche As Integer
        Chargement
        Combinaison
    End Enum
    Public Structure strucIndiceCombo
        ''' <summary>
        ''' Chargement selects a row of FlechesCasElem, while Combinaison selects a row of
        ''' FlechesCombi.
        ''' </summary>
        Dim TypeFleche As EnuTypeFleche
        Dim Indice As Integer
    End Structure
    ''' <summary>
    ''' True while the form is building or changing the combo itself, so that Gestion_Combo ignores
    ''' the SelectedIndexChanged events this raises.
    ''' </summary>
    Private lBuild As Boolean
    Private MyBeam As Cls_Beam
    ''' <summary>
    ''' A copy of the current beam with its openings cleared, used for the dotted comparison curve.
    ''' </summary>
    Private MyBeamSansO As Cls_Beam
    Private nbCharges As Integer
    Private lPoutreEnCouleur As Boolean
    Private lPoutreSansO As Boolean
    ''' <summary>
    ''' Position in Cmb_Charges, and therefore also in titreFleche and IndiceCombo.
    ''' </summary>
    Private chargeSelected As Integer
    Private titreFleche As New List(Of String)
    Private IndiceCombo As New List(Of strucIndiceCombo)
    ''' <summary>
    ''' Indexed as (row, section). The sections follow MyBeam.xSec, and the rows follow the IND
    ''' constants, not this trailing note.
    ''' </summary>
    Private FlechesCasElem(,) As Double = Nothing '0 Permanent; 1 Q1; 2 Q2;3 Retrait;4 Construction
    Private FlecheMaxCasElem() As Double = Nothing
    Private SectFMaxCasElem() As Integer = Nothing
    Private FLecheH() As Double = Nothing
    Private FLecheHSansO() As Double = Nothing
    Private FlechesCasElemSansO(,) As Double = Nothing '0 Permanent; 1 Q1; 2 Q2;3 Retrait;4 Construction
    Private FlecheMaxCasElemSansO() As Double = Nothing
    Private SectFMaxCasElemSansO() As Integer = Nothing
    Private MyParAff As strAffichage
    ''' <summary>
    ''' valRef is the target plotted height of the largest deflection. valMax is the largest
    ''' deflection over every case and combination. kAmplitude is the factor applied to every
    ''' deflection before drawing.
    ''' </summary>
    Private valRef As Double
    Private valMax As Double
    Private kAmplitude As Double
    Private indexCombi As New List(Of Integer)
    ''' <summary>
    ''' Indexed as (combination 0 to 5, section). This is the weighted sum of rows 0 to 2 of
    ''' FlechesCasElem, or of rows 0 to 3 for composite beams.
    ''' </summary>
    Private FlechesCombi(,) As Double = Nothing
    Private FlechesCombiMax() As Double = Nothing
    Private FlechesCombiSansO(,) As Double = Nothing
    Private FlechesCombiMaxSansO() As Double = Nothing
    Private strCombi As String
    Private strSansO As String
    Private strCoef As String
    Private strOtherG As String
    Private strRetrait As String

    Private Sub Frm_ResultatFleche_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' lBuild stays set until both initialisation steps finish, so selecting index 0 in
        ' RemplirComboBox does not fire a redraw before the data exists.
        lBuild = True
        GestionLangue()
        InitialiserFenetre()
        lBuild = False
    End Sub

    Private Sub InitialiserFenetre()
        Me.Icon = Frm_LorlaZo.Icon
        ' Both working beams are copies of tabPoutres(iPoutreEnCours), so the calculations here
        ' never modify the beam held by the rest of the program.
        MyBeam = New Cls_Beam("ResultFleche")
        MyBeam.TransfertFrom(tabPoutres(iPoutreEnCours))
        MyBeam.InitialiseCalculs()

        MyBeamSansO = New Cls_Beam("ResultFlecheSansO")
        MyBeamSansO.TransfertFrom(tabPoutres(iPoutreEnCours))
        ' Removing the openings before InitialiseCalculs gives a reference beam whose deflections
        ' are subtracted from the real ones in the drawing.
        MyBeamSansO.Ouvertures.Clear()
        MyBeamSansO.InitialiseCalculs()

        chargeSelected = 0
        nbCharges = 0
        lPoutreEnCouleur = True
        Btn_PoutreEnCouleur.Checked = lPoutreEnCouleur
        ' Must be True before InitialiseCalculFleches, which only fills FlechesCombiSansO while
        ' this flag is set. Toggling the button later does not recompute those values.
        lPoutreSansO = True
        Btn_SansO.Enabled = True
        Btn_SansO.Checked = lPoutreSansO

        ' Must run before RemplirComboBox, which reads FlecheMaxCasElem(1) for unpropped composite
        ' beams.
        InitialiseCalculFleches()
        RemplirComboBox()
        ' For example, a span of 10 and a height of 0.5 give 3 × min(1, 0.5) = 1.5. If valMax is
        ' 0.02, kAmplitude becomes 75, so the largest deflection is drawn 1.5 units tall. A zero
        ' valMax leaves a flat curve instead of dividing by zero.
        valRef = 3 * Math.Min(MyBeam.PorteeH / 10, MyBeam.HauteurOri)
        If Math.Abs(valMax) > 0 Then
            kAmplitude = valRef / valMax
        Else
            kAmplitude = 0
        End If
    End Sub

    Private Sub GestionLangue()
        ' Loads the #FRMRESULTFLECHE block of the language file into key/value pairs.
        Dim MyFileLanguage As New cls_LinesOfFile(FileACB.Langue, "#FRMRESULTFLECHE")
        Dim myPair As Dictionary(Of String, String) = New Dictionary(Of String, String)
        Dim K As Integer = 0

        MyFileLanguage.CreationBloc(myPair)
        ' Dictionary.Item throws when a key is absent. K is set before each lookup so the error
        ' report carries the step reached. Every string after the failing key stays Nothing.
        Try
            K = 1 : Me.Text = myPair.Item("TITLE")
            K = 2 : Btn_PoutreEnCouleur.ToolTipText = myPair.Item("TTPCOLOR")
            K = 3 : Btn_SansO.ToolTipText = myPair.Item("TTPWITHOUTOP")
            K = 4 : Btn_CopyImg.ToolTipText = myPair.Item("TTPCOPYIMG")
            K = 4 : Btn_PlusDeform.ToolTipText = myPair.Item("TTPINCREASE")
            K = 6 : Btn_MoinsDeform.ToolTipText = myPair.Item("TTPDECREASE")
            K = 7 : Btn_DefaultDeform.ToolTipText = myPair.Item("TTPDEFAULT")
            K = 8 : Btn_Down.ToolTipText = myPair.Item("TTPDOWN") : K = 15 : Btn_Up.ToolTipText = myPair.Item("TTPUP")
            K = 16 : strCombi = myPair.Item("COMBSERVICE")
            K = 10 : strSansO = myPair.Item("WITHOUTOP")
            K = 11 : strCoef = myPair.Item("FACTORAMPLI")
            K = 12 : strOtherG = myPair.Item("OTHERG")
            K = 13 : strRetrait = myPair.Item("SHRINKAGE")
            K = 14
        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue - Index " & K)
        End Try
    End Sub

    Private Sub RemplirComboBox()
        Dim nC As Integer
        Dim MyItemCombo As strucIndiceCombo
        ' IndiceCombo is not cleared here, unlike the other two lists.
        Cmb_Charges.Items.Clear()
        indexCombi.Clear()
        titreFleche.Clear()
        ' Non-composite beams list only the first Count - 2 loadings.
        If MyBeam.EstPoutreMixte Then
            nC = MyBeam.Chargements.Count
        Else
            nC = MyBeam.Chargements.Count - 2
        End If
        With MyItemCombo
            .TypeFleche = EnuTypeFleche.Chargement
            Dim indC As Integer
            ' Gestion des cas simples
            If MyBeam.EstPoutreMixte Then
                indC = INDRETRAIT
                If Not MyBeam.Dalle.lEtaiement Then
                    nbCharges += 1
                    Cmb_Charges.Items.Add(MyBeam.Chargements.Item(indC).Symbole & " - " & MyBeam.Chargements.Item(indC).Titre)
                    .Indice = INDgCOULAGE
                    IndiceCombo.Add(MyItemCombo)
                    titreFleche.Add(MyBeam.Chargements.Item(indC).Symbole & " - " & MyBeam.Chargements.Item(indC).Titre)
                End If
                indC = INDgCOULAGE
                If MyBeam.Chargements.Item(indC).lEstDefinie Then
                    nbCharges += 1
                    ' When propped, row 1 keeps the loading's own title. When unpropped, it is
                    ' marked with "*" and the strOtherG text, and it appears only if its maximum
                    ' deflection is positive.
                    If MyBeam.Dalle.lEtaiement Then
                        Cmb_Charges.Items.Add(MyBeam.Chargements.Item(indC).Symbole & " - " & MyBeam.Chargements.Item(indC).Titre)
                        titreFleche.Add(MyBeam.Chargements.Item(indC).Symbole & " - " & MyBeam.Chargements.Item(indC).Titre)
                        .Indice = INDGPERMANENT
                        IndiceCombo.Add(MyItemCombo)
                    Else
                        If FlecheMaxCasElem(1) > 0 Then
                            Cmb_Charges.Items.Add(MyBeam.Chargements.Item(indC).Symbole & "* - " & strOtherG) : titreFleche.Add(MyBeam.Chargements.Item(indC).Symbole & "* - " & strOtherG) : .Indice = INDGPERMANENT
                            IndiceCombo.Add(MyItemCombo)
                        End If
                    End If
                End If
                indC = INDGPERMANENT
                If MyBeam.Chargements.Item(indC).lEstDefinie Then
                    nbCharges += 1
                    Cmb_Charges.Items.Add(MyBeam.Chargements.Item(indC).Symbole & " - " & MyBeam.Chargements.Item(indC).Titre) : .Indice = INDQ1
                    IndiceCombo.Add(MyItemCombo)
                    titreFleche.Add(MyBeam.Chargements.Item(indC).Symbole & " - " & MyBeam.Chargements.Item(indC).Titre)
                End If
                indC = INDQ1
                If MyBeam.Chargements.Item(indC).lEstDefinie Then
                    nbCharges += 1
                    Cmb_Charges.Items.Add(MyBeam.Chargements.Item(indC).Symbole & " - " & MyBeam.Chargements.Item(indC).Titre) : .Indice = INDQ2
                    IndiceCombo.Add(MyItemCombo)
                    titreFleche.Add(MyBeam.Chargements.Item(indC).Symbole & " - " & MyBeam.Chargements.Item(indC).Titre)
                End If
                ' Shrinkage (row 4) is always listed for composite beams.
                nbCharges += 1
                Cmb_Charges.Items.Add("SH" & " - " & strRetrait) : titreFleche.Add("SH" & " - " & strRetrait) : .Indice = INDRETRAIT
                IndiceCombo.Add(MyItemCombo)
            Else
                ' Here the Chargements index and the FlechesCasElem row are the same.
                For indC = 0 To nC - 1
                    If MyBeam.Chargements.Item(indC).lEstDefinie Then
                        nbCharges += 1
                        Cmb_Charges.Items.Add(MyBeam.Chargements.Item(indC).Symbole & " - " & MyBeam.Chargements.Item(indC).Titre)
                        titreFleche.Add(MyBeam.Chargements.Item(indC).Symbole & " - " & MyBeam.Chargements.Item(indC).Titre)
                        .Indice = indC
                        IndiceCombo.Add(MyItemCombo)
                    End If
                Next
            End If
            .TypeFleche = EnuTypeFleche.Combinaison
            Dim j As Integer
            ' Each active service rule j adds an entry whose Indice is j. The user sees it
            ' numbered j + 1.
            For j = 0 To 5
                If MyBeam.lCombELSRules(j) Then
                    indexCombi.Add(j)
                    Cmb_Charges.Items.Add(strCombi & " " & CStr(j + 1))
                    titreFleche.Add(strCombi & " " & CStr(j + 1))
                    .Indice = j
                    IndiceCombo.Add(MyItemCombo)
                End If
            Next
        End With
        If Cmb_Charges.Items.Count <> 0 Then
            ' Setting SelectedIndex raises SelectedIndexChanged, which lBuild suppresses at load,
            ' so chargeSelected is set explicitly.
            Cmb_Charges.SelectedIndex = 0
            chargeSelected = 0
        End If
        MAJ_BtnUpDown()
    End Sub

    Private Sub InitialiseCalculFleches()
        Dim MyT1() As Double, kT1 As Double, kT2 As Double, kT3 As Double, kT4 As Double
        Dim FlechesConstruction(,) As Double, FlechesRetrait() As Double
        Dim FlechesConstructionV(,) As Double = Nothing
        Dim MyTInd1() As Integer
        Dim MyCht() As Boolean = Nothing
        Dim MyChtSansO() As Boolean = Nothing
        ' MyCht and MyChtSansO receive the defined-loading flags used by the calculation routines.
        MyBeam.ChargementsDefinis(MyCht)
        MyBeamSansO.ChargementsDefinis(MyChtSansO)
        ' ReDim zero-fills these arrays. The running maxima below therefore start at 0 and never
        ' end negative.
        ReDim FlechesCombi(5, MyBeam.nSec - 1)
        ReDim FlechesCombiMax(5)
        ReDim FlechesCombiSansO(5, MyBeam.nSec - 1)
        ReDim FlechesCombiMaxSansO(5)
        Dim my_lEtaiement As Boolean = MyBeam.Dalle.lEtaiement
        If MyBeam.EstPoutreMixte Then
            Dim kT5 As Double
            Dim nT1 As Integer
            ' FlechesConstruction, MyT1, MyTInd1, FlechesRetrait and FlechesConstructionV are
            ' filled here and reused as scratch for the beam without openings. So each pair of
            ' "Traitement" calls must follow its own calculation immediately.
            CalculFlechesMixteLWO(MyBeam, MyCht, FlechesConstruction, MyT1, MyTInd1, nT1, kT2, kT3, kT4, kT5, kT1, FlechesRetrait, FlechesConstructionV)
            TraitementFlechesPoutresMixtes(MyBeam.nSec, FlechesCasElem, FlechesConstruction, FlechesConstructionV, FlechesRetrait)
            TraitementFlechesMaxPoutresMixtes(MyT1, MyTInd1, FlechesRetrait, FlechesConstructionV, MyBeam.nSec, my_lEtaiement, FlecheMaxCasElem, SectFMaxCasElem)
            CalculFlechesMixteLWO(MyBeamSansO, MyChtSansO, FlechesConstruction, MyT1, MyTInd1, nT1, kT2, kT3, kT4, kT5, kT1, FlechesRetrait, FlechesConstructionV)
            TraitementFlechesPoutresMixtes(MyBeamSansO.nSec, FlechesCasElemSansO, FlechesConstruction, FlechesConstructionV, FlechesRetrait)
            TraitementFlechesMaxPoutresMixtes(MyT1, MyTInd1, FlechesRetrait, FlechesConstructionV, MyBeamSansO.nSec, my_lEtaiement, FlecheMaxCasElemSansO, SectFMaxCasElemSansO)

        ElseIf MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOAcier Then
            CalculFlechesAcierLWO(MyBeam, MyCht, FlechesCasElem, FlecheMaxCasElem, SectFMaxCasElem)
            CalculFlechesAcierLWO(MyBeamSansO, MyChtSansO, FlechesCasElemSansO, FlecheMaxCasElemSansO, SectFMaxCasElemSansO)
        Else
            ' In this branch both beams are calculated through CalculFlechesAcier.
            MyBeam.InitialiseMVNInternes()
            CalculFlechesAcier(MyBeam, MyCht, FlechesCasElem, FlecheMaxCasElem, SectFMaxCasElem, FLecheH)
            MyBeamSansO.InitialiseMVNInternes()
            CalculFlechesAcier(MyBeamSansO, MyChtSansO, FlechesCasElemSansO, FlecheMaxCasElemSansO, SectFMaxCasElemSansO, FLecheHSansO)
        End If
        MyBeam.MAJ_CoefficientsCombinaisons()
        MyBeamSansO.MAJ_CoefficientsCombinaisons()
        Dim k As Integer
        Dim iDec As Integer = If(MyBeam.EstPoutreMixte, 1, 0)
        ' This runs while nbCharges is still 0 (RemplirComboBox has not run yet), so k - nbCharges
        ' is simply the combination index 0 to 5.
        For k = nbCharges To nbCharges + 5
            If MyBeam.lCombELSRules(k - nbCharges) Then
                Dim Sec As Integer
                For Sec = 0 To MyBeam.nSec - 1
                    ' The combination is rows 0 to 2 (rows 1 to 3 for composite beams, with the
                    ' construction stage added to row 1) weighted by that rule's coefficients. For
                    ' example, deflections of 2, 5 and 4 mm with coefficients 1, 1 and 0.5 give 2
                    ' + 5 + 2 = 9 mm. The remaining rows are not included.
                    FlechesCombi(k - nbCharges, Sec) = (FlechesCasElem(INDgCOULAGE + iDec, Sec) + iDec * FlechesCasElem(INDgCOULAGE, Sec)) * MyBeam.CoefCombELS(k - nbCharges)(INDgCOULAGE) _
                                          + FlechesCasElem(INDGPERMANENT + iDec, Sec) * MyBeam.CoefCombELS(k - nbCharges)(INDGPERMANENT) _
                                          + FlechesCasElem(INDQ1 + iDec, Sec) * MyBeam.CoefCombELS(k - nbCharges)(INDQ1)
                    FlechesCombiMax(k - nbCharges) = Math.Max(FlechesCombiMax(k - nbCharges), FlechesCombi(k - nbCharges, Sec))
                Next
                If lPoutreSansO Then
                    For Sec = 0 To MyBeamSansO.nSec - 1
                        ' The reference curve uses MyBeam's coefficients, so both curves use the
                        ' same combination factors.
                        FlechesCombiSansO(k - nbCharges, Sec) = (FlechesCasElemSansO(INDgCOULAGE + iDec, Sec) + iDec * FlechesCasElemSansO(INDgCOULAGE, Sec)) * MyBeam.CoefCombELS(k - nbCharges)(INDgCOULAGE) _
                                                                + FlechesCasElemSansO(INDGPERMANENT + iDec, Sec) * MyBeam.CoefCombELS(k - nbCharges)(INDGPERMANENT) _
                                                                + FlechesCasElemSansO(INDQ1 + iDec, Sec) * MyBeam.CoefCombELS(k - nbCharges)(INDQ1)
                        FlechesCombiMaxSansO(k - nbCharges) = Math.Max(FlechesCombiMaxSansO(k - nbCharges), FlechesCombiSansO(k - nbCharges, Sec))
                    Next
                End If
            End If
        Next

        ' valMax covers both elementary cases and combinations, so one kAmplitude and one plot
        ' frame serve every entry in the combo.
        valMax = FlecheMaxCasElem(INDgCOULAGE)
        For k = 1 To If(MyBeam.EstPoutreMixte, NBMAXCHGMIXTE - 1, MyBeam.Chargements.Count - 3)
            If MyBeam.EstPoutreMixte OrElse MyBeam.Chargements(k).lEstDefinie Then valMax = Math.Max(valMax, FlecheMaxCasElem(k))
        Next

        For k = 0 To 5
            valMax = Math.Max(valMax, FlechesCombiMax(k))
        Next

    End Sub

    Private Sub TraitementFlechesMaxPoutresMixtes(FlechesMaxElemCalcul As Double(), IndSectMaxCalcul As Integer(), _
                                                  FlechesRetrait As Double(), FlechesConstruction As Double(,), NbSec As Integer, _
                                                  lEtaiement As Boolean, ByRef FlechesMaxiElem As Double(), ByRef IndSectMax As Integer())
        ' Six entries are created. Entry 5 is never written and stays 0.
        ReDim FlechesMaxiElem(5)
        ReDim IndSectMax(5)
        ' On retrouve les fleches max par cas elementaires pour affichage
        ' Cas Coulage On prend les valeurs max dans les 2 cas (msoit avec soit sans vérinage puisque les deux sont calculés en pire
        ' Si etaiement alors pas de différence

        Dim j As Integer, v_temp As Double
        ' The construction maximum is only searched when the slab is unpropped. Otherwise entry 0
        ' stays 0. The scan starts at section 1 with a floor of 0, so if no value is positive the
        ' result is 0 at section 0.
        If Not lEtaiement Then
            v_temp = 0 : Dim jmax As Integer = 0
            For j = 1 To NbSec - 1
                If FlechesConstruction(0, j) > v_temp Then v_temp = FlechesConstruction(0, j) : jmax = j
            Next
            FlechesMaxiElem(0) = v_temp : IndSectMax(0) = jmax
        End If
        ' cas permanent CDE et LevageInv
        FlechesMaxiElem(1) = FlechesMaxElemCalcul(INDgCOULAGE) : IndSectMax(1) = IndSectMaxCalcul(INDgCOULAGE)
        FlechesMaxiElem(2) = FlechesMaxElemCalcul(INDGPERMANENT) : IndSectMax(2) = IndSectMaxCalcul(INDGPERMANENT)
        FlechesMaxiElem(3) = FlechesMaxElemCalcul(INDQ1) : IndSectMax(3) = IndSectMaxCalcul(INDQ1)
        ' Cas Retrait
        v_temp = 0 : Dim ix As Integer = 0
        ' The shrinkage maximum uses the same scan, with a floor of 0 starting from section 1.
        For j = 1 To NbSec - 1
            If FlechesRetrait(j) > v_temp Then v_temp = FlechesRetrait(j) : ix = j
        Next
        FlechesMaxiElem(4) = v_temp : IndSectMax(4) = ix
    End Sub
    Private Sub TraitementFlechesPoutresMixtes(NbSec As Integer, ByRef FlechesCasElem(,) As Double, FlechesCasElemCalcul(,) As Double, FlechesConstruction(,) As Double, FlechesRetrait() As Double)
        ' ByRef lets this ReDim replace the caller's field, either FlechesCasElem or
        ' FlechesCasElemSansO. The new rows start at zero, and row 5 stays zero.
        ReDim FlechesCasElem(5, NbSec - 1)

        Dim i As Integer
        ' On commence pour construction
        ' Cas Coulage On prend les valeurs max dans les 2 cas (msoit avec soit sans vérinage puisque les deux sont calculés en pire
        ' Si etaiement alors pas de différence
        If Not MyBeam.Dalle.lEtaiement Then
            For i = 0 To NbSec - 1
                FlechesCasElem(INDgCOULAGE, i) = FlechesConstruction(INDgCOULAGE, i)
            Next
        End If
        ' cas permanent CDE et LevageInv
        For i = 0 To NbSec - 1
            FlechesCasElem(INDGPERMANENT, i) = FlechesCasElemCalcul(INDgCOULAGE, i)
            FlechesCasElem(INDQ1, i) = FlechesCasElemCalcul(INDGPERMANENT, i)
            FlechesCasElem(INDQ2, i) = FlechesCasElemCalcul(INDQ1, i)
            FlechesCasElem(INDRETRAIT, i) = FlechesRetrait(i)
        Next
    End Sub
    Private Sub Img_Main_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Img_Main.Paint
        ' All drawing happens here, so any state change only needs Img_Main.Invalidate().
        DrawResults(e.Graphics, Img_Main)
    End Sub

    Private Sub DrawResults(ByRef MyGr As Graphics, ByRef Img As PictureBox)
        Dim MyPen As New Pen(Color.Black, 2.0)
        Dim MyPenDotedLine As New Pen(Color.Black, 1.0)
        Dim MyPenBrush As New SolidBrush(Color.Black)
        ' Dashes of 6 pixels on and 6 off mark the curve of the beam without openings.
        Dim MyTDash() As Single = {6.0F, 6.0F}
        MyPenDotedLine.DashPattern = MyTDash
        Dim sWI As Single = Img.ClientRectangle.Width
        Dim sHI As Single = Img.ClientRectangle.Height
        ' The pen is passed to the callee as an object, so the colour it sets (red for loadings,
        ' blue for combinations) is also the colour of the legend sample line drawn below.
        If (IndiceCombo.Item(chargeSelected).TypeFleche = EnuTypeFleche.Chargement) Then
            DrawResultsCharge(MyGr, sWI, sHI, MyPen, MyPenBrush, MyPenDotedLine)
        Else
            MyPen.Color = Color.Blue
            DrawResultsCombinaison(MyGr, sWI, sHI, MyPen, MyPenBrush, MyPenDotedLine)
        End If
        ' The legend is stacked upward from the bottom-right corner. Text ends 55 px from the
        ' right edge, and sample lines run from 45 to 15 px. The amplification factor row moves up
        ' one line when the comparison curve is shown.
        Dim MySize1, MySize2, MySize3 As SizeF
        MySize1 = MyGr.MeasureString(titreFleche.Item(chargeSelected), MyFontCotation)
        MySize2 = MyGr.MeasureString(titreFleche.Item(chargeSelected) & " " & strSansO, MyFontCotation)
        MySize3 = MyGr.MeasureString(strCoef, MyFontCotation)
        MyGr.DrawString(titreFleche.Item(chargeSelected), MyFontCotation, MyPenBrush, sWI - MySize1.Width - 55, sHI - MySize1.Height - 10)
        MyGr.DrawLine(MyPen, sWI - 15, sHI - MySize1.Height - 5, sWI - 45, sHI - MySize1.Height - 5)
        If lPoutreSansO Then
            MyGr.DrawString(titreFleche.Item(chargeSelected) & " " & strSansO, MyFontCotation, MyPenBrush, sWI - MySize2.Width - 55, sHI - MySize2.Height * 2 - 10)
            MyGr.DrawLine(MyPenDotedLine, sWI - 15, sHI - MySize2.Height * 2 - 5, sWI - 45, sHI - MySize2.Height * 2 - 5)
            MyGr.DrawString(strCoef, MyFontCotation, MyPenBrush, sWI - MySize3.Width - 55, sHI - MySize3.Height * 3 - 10)
            MyGr.DrawString(Format(kAmplitude, "0.0"), MyFontCotation, MyPenBrush, sWI - 45, sHI - MySize3.Height * 3 - 10)
        Else
            MyGr.DrawString(strCoef, MyFontCotation, MyPenBrush, sWI - MySize3.Width - 55, sHI - MySize3.Height * 2 - 10)
            MyGr.DrawString(Format(kAmplitude, "0.0"), MyFontCotation, MyPenBrush, sWI - 45, sHI - MySize3.Height * 2 - 10)
        End If
        ' The pens and brush are disposed here even when a callee exits early.
        MyPen.Dispose()
        MyPenBrush.Dispose()
        MyPenDotedLine.Dispose()
    End Sub
    Private Sub DrawResultsCombinaison(ByRef MyGr As Graphics, sWI As Single, sHI As Single, MyPen As Pen, MyPenBrush As SolidBrush, MyPenDotedLine As Pen)
        ' Indice is the combination number (0 to 5) stored by RemplirComboBox, and it is used as
        ' the FlechesCombi row.
        Dim indC As Integer = IndiceCombo.Item(chargeSelected).Indice
        MAJ_ParametresAffichage(sWI, sHI, CSng(-FlechesCombiMax(indC) * kAmplitude))
        ' The second call overwrites MyParAff, so the frame always fits valMax and stays the same
        ' when switching entries.
        MAJ_ParametresAffichage(sWI, sHI, CSng(-valMax * kAmplitude))
        If lPoutreEnCouleur Then
            MyBeam.FilledDrawBasic(MyGr, sHI, sWI, MyParAff, False, True, False, False, False, False, True, 0)
        Else
            MyBeam.TraceDrawBasic(MyGr, MyParAff, True)
        End If
        Dim strText As String
        strText = GetStringInUnit(FlechesCombiMax(indC), Enu_TypeVariable.Millimetres, 4, 3, True)
        Dim j As Integer
        Dim XD, YD, XF, YF, YMax As Double

        ' Draws a polyline through consecutive sections. Deflections are negated, so a positive
        ' deflection falls on the negative-y side, which MAJ_ParametresAffichage extends the frame
        ' toward.
        For j = 0 To MyBeam.nSec - 2
            XD = MyBeam.xSec(j)
            YD = -FlechesCombi(indC, j) * kAmplitude
            XF = MyBeam.xSec(j + 1)
            YF = -FlechesCombi(indC, j + 1) * kAmplitude
            AddLigne(MyGr, MyPen, XD, YD, XF, YF, MyParAff)
        Next
        If FlechesCombiMax(indC) <> 0 Then
            Dim tabSectMax As New List(Of Integer)
            For j = 0 To MyBeam.nSec - 1
                ' A section counts as the maximum when its relative gap from the maximum is under
                ' 0.0005. For example, with a 10 mm maximum, 9.996 mm gives 0.0004 and qualifies.
                If Math.Abs((FlechesCombiMax(indC) - FlechesCombi(indC, j)) / FlechesCombiMax(indC)) < 0.0005 Then
                    tabSectMax.Add(j)
                End If
            Next
            If tabSectMax.Count = 0 Then
                MsgBox("Error DrawResultsCombinaison")
                Exit Sub
            End If
            Dim jMax As Integer = tabSectMax.Item(0)
            Dim k As Integer
            ' Among equal maxima, the section nearest midspan (PorteeH / 2) gets the label, so a
            ' flat plateau is labelled at its centre rather than at its first section.
            For k = 1 To tabSectMax.Count - 1
                If Math.Abs(MyBeam.xSec(tabSectMax.Item(k)) - MyBeam.PorteeH / 2) < Math.Abs(MyBeam.xSec(jMax) - MyBeam.PorteeH / 2) Then
                    jMax = tabSectMax.Item(k)
                End If
            Next
            XD = MyBeam.xSec(jMax)
            YD = -FlechesCombi(indC, jMax) * kAmplitude
            AddTexte(MyGr, MyPenBrush, strText, MyFontNormal, XD, YD / 2, MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            ' A vertical arrow runs from the axis to the curve at the chosen section, with the
            ' value written at half its height.
            AddFleche(MyGr, Pens.Black, XD, 0, XD, YD, MyParAff, True, True)
            YMax = -FlechesCombiMax(indC) * kAmplitude
        End If
        ' Comparison annotations are drawn at x = 0. A dotted arrow shows the maximum without
        ' openings, and a solid arrow from there to YMax shows the difference, with each label
        ' right-aligned at its midpoint. YMax stays 0 when the maximum is zero.
        If lPoutreSansO Then
            Dim strTextSansO As String
            strTextSansO = GetStringInUnit(FlechesCombiMaxSansO(indC), Enu_TypeVariable.Millimetres, 4, 3, True)
            Dim strDiffO As String
            ' The difference is the maximum with openings minus the maximum without, so a positive
            ' value means the openings increase deflection.
            strDiffO = GetStringInUnit((FlechesCombiMax(indC) - FlechesCombiMaxSansO(indC)), Enu_TypeVariable.Millimetres, 4, 3, True)
            Dim kk As Integer
            For kk = 0 To MyBeamSansO.nSec - 2
                XD = MyBeamSansO.xSec(kk)
                YD = -FlechesCombiSansO(indC, kk) * kAmplitude
                XF = MyBeamSansO.xSec(kk + 1)
                YF = -FlechesCombiSansO(indC, kk + 1) * kAmplitude
                AddLigne(MyGr, MyPenDotedLine, XD, YD, XF, YF, MyParAff)
            Next
            Dim YMaxSO As Double
            YMaxSO = -FlechesCombiMaxSansO(indC) * kAmplitude
            AddFleche(MyGr, MyPenDotedLine, 0, 0, 0, YMaxSO, MyParAff, True, True)
            AddFleche(MyGr, Pens.Black, 0, YMaxSO, 0, YMax, MyParAff, True, True)
            AddTexte(MyGr, MyPenBrush, strTextSansO, MyFontNormal, 0, YMaxSO / 2, MyParAff, HorizontalAlignment.Right, VerticalAlignement.Middle)
            AddTexte(MyGr, MyPenBrush, strDiffO, MyFontNormal, 0, (YMaxSO + (YMax - YMaxSO) / 2), MyParAff, HorizontalAlignment.Right, VerticalAlignement.Middle)
        End If
    End Sub

    Private Sub DrawResultsCharge(ByRef MyGr As Graphics, sWI As Single, sHI As Single, MyPen As Pen, MyPenBrush As SolidBrush, MyPenDotedLine As Pen)
        Dim indC As Integer = IndiceCombo.Item(chargeSelected).Indice
        ' The flag passed to the beam drawing is only True for composite LWO beams. It becomes
        ' False for row 0 unless the slab is propped.
        Dim lDrawDalle As Boolean = (MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte)
        If lDrawDalle Then lDrawDalle = (indC <> INDgCOULAGE) Or MyBeam.Dalle.lEtaiement
        ' As in DrawResultsCombinaison, the second call sets the frame, so every case is drawn at
        ' the same scale.
        MAJ_ParametresAffichage(sWI, sHI, CSng(-FlecheMaxCasElem(indC) * kAmplitude))
        MAJ_ParametresAffichage(sWI, sHI, CSng(-valMax * kAmplitude))
        If lPoutreEnCouleur Then
            MyBeam.FilledDrawBasic(MyGr, sHI, sWI, MyParAff, False, True, False, False, False, False, lDrawDalle, 0)
        Else
            MyBeam.TraceDrawBasic(MyGr, MyParAff, lDrawDalle)
        End If
        MyPen.Color = Color.Red
        Dim strText As String
        strText = GetStringInUnit(FlecheMaxCasElem(indC), Enu_TypeVariable.Millimetres, 4, 3, True)
        Dim j As Integer
        Dim XD, YD, XF, YF, YMax, YMaxSO As Double

        For j = 0 To MyBeam.nSec - 2
            XD = MyBeam.xSec(j)
            YD = -FlechesCasElem(indC, j) * kAmplitude
            XF = MyBeam.xSec(j + 1)
            YF = -FlechesCasElem(indC, j + 1) * kAmplitude
            AddLigne(MyGr, MyPen, XD, YD, XF, YF, MyParAff)
        Next
        If FlecheMaxCasElem(indC) <> 0 Then
            Dim tabSectMax As New List(Of Integer)
            For j = 0 To MyBeam.nSec - 1
                ' Uses the same relative tolerance of 0.0005 and the same midspan tie-break as the
                ' combination view.
                If Math.Abs((FlecheMaxCasElem(indC) - FlechesCasElem(indC, j)) / FlecheMaxCasElem(indC)) < 0.0005 Then
                    tabSectMax.Add(j)
                End If
            Next
            If tabSectMax.Count = 0 Then
                MsgBox("Error DrawResultsCombinaison")
                Exit Sub
            End If
            Dim jMax As Integer = tabSectMax.Item(0)
            Dim k As Integer
            For k = 1 To tabSectMax.Count - 1
                If Math.Abs(MyBeam.xSec(tabSectMax.Item(k)) - MyBeam.PorteeH / 2) < Math.Abs(MyBeam.xSec(jMax) - MyBeam.PorteeH / 2) Then
                    jMax = tabSectMax.Item(k)
                End If
            Next
            XD = MyBeam.xSec(jMax)
            YD = -FlecheMaxCasElem(indC) * kAmplitude
            AddTexte(MyGr, MyPenBrush, strText, MyFontNormal, XD, YD / 2, MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            AddFleche(MyGr, Pens.Black, XD, 0, XD, YD, MyParAff, True, True)
            YMax = -FlecheMaxCasElem(indC) * kAmplitude
        End If
        If lPoutreSansO Then
            Dim strTextSansO As String
            strTextSansO = GetStringInUnit(FlecheMaxCasElemSansO(indC), Enu_TypeVariable.Millimetres, 4, 3, True)
            Dim strDiffO As String
            strDiffO = GetStringInUnit((FlecheMaxCasElem(indC) - FlecheMaxCasElemSansO(indC)), Enu_TypeVariable.Millimetres, 4, 3, True)
            Dim kk As Integer
            For kk = 0 To MyBeamSansO.nSec - 2
                XD = MyBeamSansO.xSec(kk)
                YD = -FlechesCasElemSansO(indC, kk) * kAmplitude
                XF = MyBeamSansO.xSec(kk + 1)
                YF = -FlechesCasElemSansO(indC, kk + 1) * kAmplitude
                AddLigne(MyGr, MyPenDotedLine, XD, YD, XF, YF, MyParAff)
            Next
            YMaxSO = -FlecheMaxCasElemSansO(indC) * kAmplitude
            AddFleche(MyGr, MyPenDotedLine, 0, 0, 0, YMaxSO, MyParAff, True, True)
            AddFleche(MyGr, Pens.Black, 0, YMaxSO, 0, YMax, MyParAff, True, True)
            AddTexte(MyGr, MyPenBrush, strTextSansO, MyFontNormal, 0, YMaxSO / 2, MyParAff, HorizontalAlignment.Right, VerticalAlignement.Middle)
            AddTexte(MyGr, MyPenBrush, strDiffO, MyFontNormal, 0, (YMaxSO + (YMax - YMaxSO) / 2), MyParAff, HorizontalAlignment.Right, VerticalAlignement.Middle)
        End If
    End Sub

    Private Sub MAJ_ParametresAffichage(sWi As Single, sHi As Single, yMaxDeform As Single)
        ' The frame is taken from the beam in tabPoutres, not from the working copies.
        Dim MyB As Cls_Beam = tabPoutres(iPoutreEnCours)
        Dim xMin, xMax, yMin, yMax As Single
        Call MyB.ValeursEnveloppes(xMin, xMax, yMin, yMax, False)
        ' Only a downward (negative) deformation widens the frame. For example, yMin = -0.1 with
        ' yMaxDeform = -1.5 gives yMin = -1.6, while positive values leave the envelope unchanged.
        If yMaxDeform > 0 Then
        Else
            yMin += yMaxDeform
        End If
        ' 0.1 of padding on each side keeps the supports and end arrows off the picture edge.
        xMax += 0.1
        xMin -= 0.1
        MyParAff = GetParametresAffichage(xMin, yMin, xMax - xMin, yMax - yMin, sWi, sHi)
    End Sub
    Private Sub Gestion_Combo(sender As Object, e As System.EventArgs) Handles Cmb_Charges.SelectedIndexChanged
        ' This ignores changes made during Load and by the up/down buttons, which update the state
        ' themselves.
        If lBuild Then Exit Sub
        chargeSelected = Cmb_Charges.SelectedIndex
        Img_Main.Invalidate()
        MAJ_BtnUpDown()
    End Sub

    Private Sub GestionClickChargeUpDown(sender As Object, e As System.EventArgs) Handles Btn_Down.Click, Btn_Up.Click
        ' Changing SelectedIndex raises SelectedIndexChanged. lBuild stops Gestion_Combo from
        ' repeating the update made here.
        lBuild = True
        ' sender is an Object, so .name is resolved at run time and the buttons are matched by
        ' control name.
        Select Case sender.name
            Case Btn_Down.Name
                ' MAJ_BtnUpDown disables Down on the last entry and Up on the first, which keeps
                ' the index in range.
                Cmb_Charges.SelectedIndex += 1
            Case Btn_Up.Name
                Cmb_Charges.SelectedIndex -= 1
        End Select
        chargeSelected = Cmb_Charges.SelectedIndex
        Me.Img_Main.Invalidate()
        MAJ_BtnUpDown()
        lBuild = False
    End Sub

    Private Sub MAJ_BtnUpDown()
        ' With an empty list, SelectedIndex is -1, which disables both buttons.
        Btn_Down.Enabled = Cmb_Charges.SelectedIndex < (Cmb_Charges.Items.Count - 1)
        Btn_Up.Enabled = Cmb_Charges.SelectedIndex > 0
    End Sub

    Private Sub Gestion_Evenement_ToolStrip(sender As Object, e As System.EventArgs) Handles Btn_CopyImg.Click, Btn_SansO.Click, Btn_PoutreEnCouleur.Click, Btn_DefaultDeform.Click, Btn_PlusDeform.Click, Btn_MoinsDeform.Click
        Select Case sender.name
            Case Btn_PoutreEnCouleur.Name
                lPoutreEnCouleur = Not lPoutreEnCouleur
                ' The button's checked state mirrors the flag so the toolbar shows the current
                ' mode.
                sender.checked = lPoutreEnCouleur
                Img_Main.Invalidate()
            Case Btn_SansO.Name
                lPoutreSansO = Not lPoutreSansO
                sender.checked = lPoutreSansO
                Img_Main.Invalidate()
            Case Btn_CopyImg.Name
                CopierImage()
            Case Btn_PlusDeform.Name
                ' The factors do not cancel: 75 becomes 90 after one increase and 72 after a
                ' decrease, not 75 again.
                kAmplitude = kAmplitude * 1.2
                Img_Main.Invalidate()
            Case Btn_MoinsDeform.Name
                kAmplitude = kAmplitude * 0.8
                Img_Main.Invalidate()
            Case Btn_DefaultDeform.Name
                ' Resets to 1, meaning unamplified deflections, not the valRef / valMax value
                ' computed at load.
                kAmplitude = 1
                Img_Main.Invalidate()
        End Select
    End Sub
    Private Sub CopierImage()
        ' The bitmap matches the control's size, so the copy has the on-screen resolution rather
        ' than a fixed export size.
        Dim MyBmp As Bitmap = New Bitmap(Img_Main.Width, Img_Main.Height)
        Dim MyRect As New Rectangle(0, 0, Img_Main.Width, Img_Main.Height)
        Clipboard.Clear()
        ' DrawToBitmap raises the control's Paint event, so the copy includes everything
        ' DrawResults draws, not just the PictureBox background.
        Img_Main.DrawToBitmap(MyBmp, MyRect)
        Clipboard.SetImage(MyBmp)
    End Sub

End Class
