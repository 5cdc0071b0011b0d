Option Explicit On
Partial Public Class Frm_OptionsCAL
    Inherits Form

    ''' <summary>
    ''' Shared palette filled by InitialiseCouleurs. PreparePomBouton, AfficheDefault,
    ''' PomBoutonsClick and RedrawAllPomBtns all read it, so it must be filled before any button is
    ''' styled or selected.
    ''' </summary>
    Private MyCouleurs As struc_Colors
    ''' <summary>
    ''' Captured from Panel_Gauche.BackColor at the very end of loading, after InitialiseFenetre has
    ''' run.
    ''' </summary>
    Private CouleurFond As Color
    ''' <summary>
    ''' Maps a section tag (upper case, as found in the language file) to that section's
    ''' key-to-caption map. ChargesBlocsLangues rebuilds it, and it holds every section listed
    ''' there, not only this form's own.
    ''' </summary>
    Public BlocLangues As Dictionary(Of String, Dictionary(Of String, String))
    ''' <summary>
    ''' Language code that MAJLangueFenetre passes to GetFileLNGNameConfig to pick the language file
    ''' to reload captions from.
    ''' </summary>
    Public LangueLocal As String
    Public LangueNdCLocal As String
    ''' <summary>
    ''' Tag of this form's own caption section. It is the first entry in the list
    ''' ChargesBlocsLangues collects, the key read at load, and the section RecupereBlocLangue looks
    ''' for on a language change.
    ''' </summary>
    Private Const BALISE As String = "OPTCALCULMAIN"

    ''' <summary>
    ''' Validity flags, one per child panel, numbered like the values cmd_Valider_Click looks for in
    ''' FenetreErreur (1 cutting, 2 scope 1, 3 scope 2, 4 constants, 5 physical, 6 gamma, 8
    ''' calculation). They start True, so OK closes the dialog unless something sets one to False.
    ''' </summary>
    Public SaisieOKF1 As Boolean = True
    Public SaisieOKF2 As Boolean = True
    Public SaisieOKF3 As Boolean = True
    Public SaisieOKF4 As Boolean = True
    Public SaisieOKF5 As Boolean = True
    Public SaisieOKF6 As Boolean = True
    Public SaisieOKF8 As Boolean = True
    ''' <summary>
    ''' Panel numbers whose captions cmd_Valider_Click lists in its warning.
    ''' InitialiseVariablesLocales seeds six zeros, and zero matches none of the numbers checked
    ''' there, so the seed entries never add a line.
    ''' </summary>
    Public FenetreErreur As New List(Of Integer)

    ''' <summary>
    ''' Both texts come from WARNING1 and WARNING2 in GestionLangue and are used only for the error
    ''' box in cmd_Valider_Click.
    ''' </summary>
    Private strWarning As String
    Private strWarningTitre As String

    ''' <summary>
    ''' Working copies of the global settings. InitialiseVariablesLocales fills them once at load
    ''' and TransfertSaisie writes them back on OK, so edits reach the globals only when the dialog
    ''' is validated. The cutting (but for the wizard choice), scope, geometry, option and fire groups
    ''' are written back only in expert mode.
    ''' </summary>
    Public LocalDecoupeA As Double
    Public LocalDecoupeB As Double
    Public LocalDecoupeC As Double
    Public LocalkRayonElastique As Double
    Public Local_lDecoupeEndPost As Boolean
    Public Local_lOptimisationAssistant As Boolean

    Public LocalWMONTANTMINI As Double
    Public LocalALPHAMINI As Double
    Public LocalALPHAMAXI As Double

    Public LocalVALCRIT90TW As Double
    Public LocalVALCRIT7MINI As Double
    Public LocalVALCRIT7MAXI As Double
    Public LocalELANCEMENTAME As Double
    Public LocallCritere_90_Tw As Boolean
    Public LocallCritere_Ht_Sur_A0 As Boolean
    Public LocallCritere_ElancementAme As Boolean

    ''' <summary>
    ''' An Integer, so TransfertSaisie reaches the Integer overload of GereTransfertValeur. Changing
    ''' this type needs a matching overload.
    ''' </summary>
    Public LocalScp2_NOMBREOUVERTURESMINI As Integer
    Public LocalScp2_RATIOOUVERTURESREBOUCHEESMAXI As Double
    Public LocalScp2_HAUTEURPROFILEMINI As Double
    Public LocalScp2_RATIOAIRESEMELLESMAXI As Double
    Public LocalScp2_RATIOHAUTEURPROFILEMAXI As Double
    Public LocalScp2_lCritere_HauteurProfile As Boolean
    Public LocalScp2_lCritere_RatioAireSemelles As Boolean
    Public LocalScp2_lCritere_RatioHauteurProfile As Boolean
    Public LocalScp2_RatioLTBCourbe As Double

    ''' <summary>
    ''' A Short, transferred through the Short overload of GereTransfertValeur.
    ''' </summary>
    Public LocalGeo_NBMAXMAINTIENS As Short
    Public LocalGeo_PORTEEMAXI As Double
    Public LocalGeo_PORTEEMINI As Double
    Public LocalGeo_PORTEEMINICONSOLE As Double
    Public LocalGeo_lTranchantDalleEN As Boolean
    Public LocalGeo_lMinDegConnexion As Boolean
    Public LocalGeo_lClasses2005 As Boolean
    Public LocalGeo_lAddShrink As Boolean
    Public LocalGeo_Eta As Double

    Public LocalOpt_FullCheckChord As Boolean
    ''' <summary>
    ''' No GereTransfertValeur overload takes this enum, so TransfertSaisie compares and assigns it
    ''' inline.
    ''' </summary>
    Public LocalOpt_ShearOpenDeflectionMethod As Enu_ShearOpenDeflectionMethod
    Public LocalOpt_ShearOpenDefSimple As Double
    Public LocalOpt_UniformMomentFactor As Double

    Public LocalFire_TempRef As Double
    Public LocalFire_ConvectionAcier As Double
    Public LocalFire_FacteurForme As Double
    Public LocalFire_EmissiviteAcier As Double
    Public LocalFire_EmissiviteFeu As Double
    Public LocalFire_kEffetOmbre As Double

    ''' <summary>
    ''' Its fields are written back one by one in TransfertSaisie, GammaGInf through lDiffGammaV. A field
    ''' added to strucCoefficientsPartiels is not transferred unless a line is added there too.
    ''' </summary>
    Public LocalGamma As strucCoefficientsPartiels
    Public LocalPsi0 As Double
    Public LocalPsi1 As Double
    Public LocalPsi2 As Double

    ''' <summary>
    ''' These LWO limits, together with the gamma and psi values, are written back for every user,
    ''' expert or not.
    ''' </summary>
    Public LocalLWO_RatioMaxAsurHCirculaire As Double
    Public LocalLWO_RatioMaxAsurHRectangulaire As Double
    Public LocalLWO_DistanceSemelleMin As Double
    Public LocalLWO_DistanceCongesMin As Double
    Public LocalLWO_lAlsoApplyRect As Boolean
    Public LocalLWO_AspectRatioMaxRectAcier As Double
    Public LocalLWO_AspectRatioMaxRectMixte As Double
    Public LocalLWO_AspectRatioMaxRectAcierRaidie As Double
    Public LocalLWO_AspectRatioMaxRectMixteRaidie As Double
    Public LocalLWO_RatioHTeSurARectMin As Double
    Public LocalLWO_RatioHTeSurARectMinRaidieAcier As Double
    Public LocalLWO_RatioHTeSurARectMinRaidieMixte As Double
    Public LocalLWO_MontantCircCloselyAcier As Double
    Public LocalLWO_MontantCircCloselyMixte As Double
    Public LocalLWO_MontantCircIsolated As Double
    Public LocalLWO_MontantRectIsolatedH As Double
    Public LocalLWO_MontantRectIsolatedA As Double
    Public LocalLWO_MontantRectClosely As Double
    Public LocalLWO_LargeurMontantMin As Double
    Public LocalLWO_LargeurEndMontantMin As Double

    Public LocalLWO_MontantRectCircA As Double
    Public LocalLWO_MontantRectCircH As Double

    Public LocalLWO_WendSurA0MinCirculaire As Double
    Public LocalLWO_WendSurA0MinRectangulaire As Double
    Public LocalLWO_WendSurH0MinRectangulaire As Double

#Region "fenetre principale"
    ''' <summary>
    ''' Load order matters. ChargesBlocsLangues must fill BlocLangues before GestionLangue reads the
    ''' OPTCALCULMAIN section from it, and InitialiseFenetre then styles the buttons and shows the
    ''' first child panel. If that section is absent from the language file, the dictionary lookup
    ''' throws KeyNotFoundException and the form does not finish loading.
    ''' </summary>
    Private Sub Frm_Options_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChargesBlocsLangues()
        GestionLangue(BlocLangues(BALISE))
        InitialiseFenetre()
        CouleurFond = Panel_Gauche.BackColor
    End Sub

    ''' <summary>
    ''' One pass over the lines of FileACB.Langue. A line whose first non-blank character is "#" and
    ''' whose upper-cased rest is one of the listed tags opens a section. Key=value lines add
    ''' entries to it, and a blank line stores it. Example: "#OptCalCutting", "TITLE = Cut", ""
    ''' gives BlocLangues("OPTCALCUTTING")("TITLE") = "Cut".
    ''' </summary>
    Public Sub ChargesBlocsLangues()
        Dim myLinesFile As New cls_LinesOfFile(FileACB.Langue, False)
        Dim Ligne As String
        Dim lTrouve As Boolean = False
        ' Tags are compared after upper-casing the header line, so a header's case in the file
        ' does not matter, but these entries must stay in upper case.
        Dim LaBalise() As String = {BALISE, "OPTCALCUTTING", "OPTCALSCOPE", "OPTCALCONST", _
                                    "OPTCALPHYSICALLIMITS", "OPTCALGAMMA", "OPTCALSCOPELWO", "OPTCALCALCUL"}
        Dim MyBalise As String = Nothing
        Dim MyBloc As Dictionary(Of String, String) = Nothing
        Dim j As Integer
        Dim index As Integer
        Dim subject As String

        ' A fresh dictionary on every call, so calling again discards sections read before.
        BlocLangues = New Dictionary(Of String, Dictionary(Of String, String))
        For j = 0 To myLinesFile.Lines.Count - 1
            ' A header whose tag is not in the list leaves lTrouve and MyBloc as they were.
            If myLinesFile.Lines(j).Trim.IndexOf("#") = 0 Then
                ' Only headers are upper-cased. Keys keep their file case, and the dictionary
                ' compares them case-sensitively, so GestionLangue's keys such as "TITLE" must
                ' match the file exactly.
                Ligne = myLinesFile.Lines(j).Trim.ToUpper
                subject = Ligne.Substring(1)
                If Array.IndexOf(LaBalise, subject) > -1 Then
                    lTrouve = True
                    MyBalise = subject
                    MyBloc = New Dictionary(Of String, String)
                    MyBloc.Clear()
                End If
            ElseIf myLinesFile.Lines(j).Trim.Length = 0 Then
                If lTrouve Then
                    ' Dictionary.Add throws ArgumentException if the same tag is stored twice.
                    BlocLangues.Add(MyBalise, MyBloc)
                End If
                lTrouve = False
            Else
                If lTrouve = True Then
                    Dim subLine As String
                    ' Splits on the first "=" only, so a value may itself contain "=". For
                    ' example, "OK = Valider = x" gives key "OK" and value "Valider = x". A line
                    ' without "=" is ignored, and a repeated key in one section throws on Add.
                    index = myLinesFile.Lines(j).IndexOf("=")
                    If index > -1 Then
                        Ligne = myLinesFile.Lines(j).Substring(0, index).Trim
                        subLine = myLinesFile.Lines(j).Substring(index + 1).Trim
                        MyBloc.Add(Ligne, subLine)
                    End If
                End If
            End If
        Next j
        If lTrouve Then
            BlocLangues.Add(MyBalise, MyBloc)
        End If
    End Sub

    ''' <summary>
    ''' IsMdiContainer lets AfficheMaFille host the option forms inside this window.
    ''' InitialiseCouleurs must run before PrepareBoutons, which reads MyCouleurs. The Local fields
    ''' are filled before AfficheDefault shows the first panel.
    ''' </summary>
    Private Sub InitialiseFenetre()
        Me.Icon = Frm_LorlaZo.Icon
        Me.IsMdiContainer = True
        InitialiseCouleurs()
        PrepareBoutons()
        InitialiseVariablesLocales()
        AfficheDefault()
        TextBox1.Visible = False
        ' The physical and calculation panels are offered only to expert users. AfficheDefault and
        ' TransfertSaisie test the same InfoACB.lExpert flag.
        PomBtnPhysical.Visible = InfoACB.lExpert
        PomBtnCalcul.Visible = InfoACB.lExpert
        etq_Debug.Visible = False
    End Sub

    ''' <summary>
    ''' Every key must exist in the section, or the lookup throws KeyNotFoundException. The two
    ''' scope buttons share one caption and differ only by the " - 1" and " - 2" suffix, as do the
    ''' two LWO scope buttons.
    ''' </summary>
    Private Sub GestionLangue(ByVal MyBloc As Dictionary(Of String, String))
        Me.Text = MyBloc("TITLE")
        PomBtnCuttingParam.Caption = MyBloc("CUTTING")
        PomBtnCalculScope.Caption = MyBloc("SCOPE") & " - 1"
        PomBtnCalculScope2.Caption = MyBloc("SCOPE") & " - 2"
        PomBtnConstants.Caption = MyBloc("CONSTANTS")
        PomBtnPhysical.Caption = MyBloc("PHYSICAL")
        PomBtnGammaFactors.Caption = MyBloc("GAMMA")
        PomBtnLWOScope1.Caption = MyBloc("SCOPELWO") & " - 1"
        PomBtnLWOScope2.Caption = MyBloc("SCOPELWO") & " - 2"
        PomBtnCalcul.Caption = MyBloc("CALCULATION")

        cmd_Valider.Text = MyBloc("OK")
        cmd_Annuler.Text = MyBloc("CANCEL")
        strWarning = MyBloc("WARNING1")
        strWarningTitre = MyBloc("WARNING2")
    End Sub

    ''' <summary>
    ''' Runs once at load, so a change made to the globals while the dialog is open is not seen here
    ''' and is overwritten by TransfertSaisie on OK.
    ''' </summary>
    Private Sub InitialiseVariablesLocales()
        LocalDecoupeA = DecoupeA
        LocalDecoupeB = DecoupeB
        LocalDecoupeC = DecoupeC
        Local_lDecoupeEndPost = lDecoupeEndPost
        Local_lOptimisationAssistant = lOptimisationAssistant
        LocalkRayonElastique = kRayonElastique

        LocalWMONTANTMINI = WMONTANTMINI
        LocalALPHAMINI = ALPHAMINI
        LocalALPHAMAXI = ALPHAMAXI

        LocalVALCRIT90TW = LimitesACB.ValCrit90TW
        LocalVALCRIT7MINI = LimitesACB.ValCrit7HtsurA0MINI
        LocalVALCRIT7MAXI = LimitesACB.ValCrit7HtsurA0MAXI
        LocalELANCEMENTAME = LimitesACB.ElancementAme
        LocallCritere_90_Tw = LimitesACB.lCritere_90_Tw
        LocallCritere_Ht_Sur_A0 = LimitesACB.lCritere_Ht_Sur_A0
        LocallCritere_ElancementAme = LimitesACB.lCritere_ElancementAme

        LocalScp2_NOMBREOUVERTURESMINI = LimitesACB.NombreOuverturesMini
        LocalScp2_RATIOOUVERTURESREBOUCHEESMAXI = LimitesACB.RatioOuverturesReboucheesMAXI
        LocalScp2_HAUTEURPROFILEMINI = LimitesACB.HauteurProfileMINI
        LocalScp2_RATIOAIRESEMELLESMAXI = LimitesACB.RatioAireSemellesMAXI
        LocalScp2_RATIOHAUTEURPROFILEMAXI = LimitesACB.RatioHauteurProfileMAXI
        LocalScp2_lCritere_HauteurProfile = LimitesACB.lCritere_HauteurProfile
        LocalScp2_lCritere_RatioAireSemelles = LimitesACB.lCritere_RatioAireSemelles
        LocalScp2_lCritere_RatioHauteurProfile = LimitesACB.lCritere_RatioHauteurProfile
        LocalScp2_RatioLTBCourbe = LimitesACB.RatioLTBCourbe

        LocalGeo_NBMAXMAINTIENS = NBMAXMAINTIENS
        LocalGeo_PORTEEMAXI = PORTEEMAXI
        LocalGeo_PORTEEMINI = PORTEEMINI
        LocalGeo_PORTEEMINICONSOLE = PORTEEMINICONSOLE
        LocalGeo_lTranchantDalleEN = OptionsLogiciel.lTranchantDalleEN
        LocalGeo_lMinDegConnexion = OptionsLogiciel.lMinDegConnexion
        LocalGeo_lClasses2005 = OptionsLogiciel.lClasses2005
        LocalGeo_lAddShrink = OptionsLogiciel.lAddShrink
        LocalGeo_Eta = OptionsLogiciel.EtaShearBuckling

        LocalOpt_FullCheckChord = OptionsLogiciel.lLWOfullcheckChordBuckling
        LocalOpt_ShearOpenDeflectionMethod = OptionsLogiciel.ShearOpenDeflectionMethod
        LocalOpt_ShearOpenDefSimple = OptionsLogiciel.ShearOpenDefSimple
        LocalOpt_UniformMomentFactor = OptionsLogiciel.UniformMomentFactor

        LocalFire_TempRef = TempRef
        LocalFire_ConvectionAcier = ConvectionAcier
        LocalFire_FacteurForme = FireFacteurForme
        LocalFire_EmissiviteAcier = EmissiviteAcier
        LocalFire_EmissiviteFeu = EmissiviteFeu
        LocalFire_kEffetOmbre = kEffetOmbre

        LocalGamma = GammaFactors
        LocalPsi0 = Psi0Defaut
        LocalPsi1 = Psi1Defaut
        LocalPsi2 = Psi2Defaut

        LocalLWO_RatioMaxAsurHCirculaire = LimitesLWO.RatioMaxAsurHCirculaire
        LocalLWO_RatioMaxAsurHRectangulaire = LimitesLWO.RatioMaxAsurHRectangulaire
        LocalLWO_DistanceSemelleMin = LimitesLWO.DistanceSemelleMin
        LocalLWO_DistanceCongesMin = LimitesLWO.DistanceCongeMin
        LocalLWO_AspectRatioMaxRectAcier = LimitesLWO.AspectRatioMaxRectAcier
        LocalLWO_AspectRatioMaxRectMixte = LimitesLWO.AspectRatioMaxRectMixte
        LocalLWO_AspectRatioMaxRectAcierRaidie = LimitesLWO.AspectRatioMaxRectAcierRaidie
        LocalLWO_AspectRatioMaxRectMixteRaidie = LimitesLWO.AspectRatioMaxRectMixteRaidie
        LocalLWO_RatioHTeSurARectMin = LimitesLWO.RatioHTeSurARectMin
        LocalLWO_RatioHTeSurARectMinRaidieAcier = LimitesLWO.RatioHTeSurARectMinRaidieAcier
        LocalLWO_RatioHTeSurARectMinRaidieMixte = LimitesLWO.RatioHTeSurARectMinRaidieMixte
        LocalLWO_MontantCircCloselyAcier = LimitesLWO.MontantCircCloselyAcier
        LocalLWO_MontantCircCloselyMixte = LimitesLWO.MontantCircCloselyMixte
        LocalLWO_MontantCircIsolated = LimitesLWO.MontantCircIsolated
        LocalLWO_LargeurMontantMin = LimitesLWO.LargeurMontantMin
        LocalLWO_LargeurEndMontantMin = LimitesLWO.LargeurEndMontantMin

        LocalLWO_lAlsoApplyRect = LimitesLWO.lAlsoApplyRect
        LocalLWO_MontantRectIsolatedH = LimitesLWO.MontantRectIsolatedH
        LocalLWO_MontantRectIsolatedA = LimitesLWO.MontantRectIsolatedA
        LocalLWO_MontantRectClosely = LimitesLWO.MontantRectClosely

        LocalLWO_MontantRectCircA = LimitesLWO.MontantRectCircA
        LocalLWO_MontantRectCircH = LimitesLWO.MontantRectCircH

        LocalLWO_WendSurA0MinCirculaire = LimitesLWO.WendSurA0MinCirculaire
        LocalLWO_WendSurA0MinRectangulaire = LimitesLWO.WendSurA0MinRectangulaire
        LocalLWO_WendSurH0MinRectangulaire = LimitesLWO.WendSurH0MinRectangulaire

        ' Seeds FenetreErreur with six zero entries.
        FenetreErreur.Add(0)
        FenetreErreur.Add(0)
        FenetreErreur.Add(0)
        FenetreErreur.Add(0)
        FenetreErreur.Add(0)
        FenetreErreur.Add(0)

    End Sub

#End Region

#Region "boutons"

    ''' <summary>
    ''' Overrides the designer look of a button: no border, corner ratio 0.25, orange outline and
    ''' the palette colors for checked, hover and gradient.
    ''' </summary>
    Private Sub PreparePomBouton(ByVal MyPomBtn As POMButton)
        MyPomBtn.CouleurChecked = MyCouleurs.ColorSelectedBtn
        MyPomBtn.CouleurForGradient = MyCouleurs.ColorWhiteForGradient
        MyPomBtn.CouleurMouseOnBtn = MyCouleurs.ColorMouseOnBtn
        MyPomBtn.BorderStyle = BorderStyle.None

        MyPomBtn.RatioArrondi = 0.25
        MyPomBtn.CaptionAlignement = HorizontalAlignment.Center
        MyPomBtn.CouleurContourChecked = MyCouleurs.ContourNormal
        MyPomBtn.CouleurContourMouseOn = MyCouleurs.ContourNormal
        MyPomBtn.lContourFond = False
    End Sub

    ''' <summary>
    ''' All nine panel buttons get the same styling. A new button must be added here, in
    ''' HideToutesLesFilles, UncheckedAllPomBtns and the Select in PomBoutonsClick.
    ''' </summary>
    Private Sub PrepareBoutons()
        PreparePomBouton(PomBtnCuttingParam)
        PreparePomBouton(PomBtnLWOScope1)
        PreparePomBouton(PomBtnLWOScope2)
        PreparePomBouton(PomBtnCalculScope)
        PreparePomBouton(PomBtnCalculScope2)
        PreparePomBouton(PomBtnConstants)
        PreparePomBouton(PomBtnPhysical)
        PreparePomBouton(PomBtnGammaFactors)
        PreparePomBouton(PomBtnCalcul)

    End Sub

#End Region

    ''' <summary>
    ''' Reopens the panel last chosen, using the index that PomBoutonsClick stores in
    ''' LastIndexWindow.OptionsCAL (0 to 8). The checked button's hover color is set to the selected
    ''' color so hovering does not change its look.
    ''' </summary>
    Private Sub AfficheDefault()
        etq_Debug.Text = LastIndexWindow.OptionsCAL.ToString
        Select Case (LastIndexWindow.OptionsCAL)
            Case 0
                AfficheMaFille(Frm_OptionsCal_Cutting)
                PomBtnCuttingParam.Checked = True
                PomBtnCuttingParam.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn
            Case 1
                AfficheMaFille(Frm_OptionsCAL_CalculScope)
                PomBtnCalculScope.Checked = True
                PomBtnCalculScope.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn
            Case 2
                AfficheMaFille(Frm_OptionsCAL_CalculScope2)
                PomBtnCalculScope2.Checked = True
                PomBtnCalculScope2.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn
            Case 3
                AfficheMaFille(Frm_OptionsCAL_Constantes)
                PomBtnConstants.Checked = True
                PomBtnConstants.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn
            Case 4
                ' Index 4 (and 8 below) belongs to a button that is hidden for non-expert users,
                ' so those users fall back to the cutting panel. A value outside 0 to 8 shows no
                ' panel and checks no button.
                If InfoACB.lExpert Then
                    AfficheMaFille(Frm_OptionsCAL_Physical)
                    PomBtnPhysical.Checked = True
                    PomBtnPhysical.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn
                Else
                    AfficheMaFille(Frm_OptionsCal_Cutting)
                    PomBtnCuttingParam.Checked = True
                    PomBtnCuttingParam.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn
                End If
            Case 5
                AfficheMaFille(Frm_OptionsCAL_GammaFactors)
                PomBtnGammaFactors.Checked = True
                PomBtnGammaFactors.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn
            Case 6
                AfficheMaFille(Frm_OptionsCAL_ScopeLWO1)
                PomBtnLWOScope1.Checked = True
                PomBtnLWOScope1.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn
            Case 7
                AfficheMaFille(Frm_OptionsCAL_ScopeLWO2)
                PomBtnLWOScope2.Checked = True
                PomBtnLWOScope2.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn
            Case 8
                If InfoACB.lExpert Then
                    AfficheMaFille(Frm_OptionsCAL_Calculs)
                    PomBtnCalcul.Checked = True
                    PomBtnCalcul.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn
                Else
                    AfficheMaFille(Frm_OptionsCal_Cutting)
                    PomBtnCuttingParam.Checked = True
                    PomBtnCuttingParam.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Reloads this form's captions in LangueLocal by reading only the OPTCALCULMAIN section of
    ''' that language's file, then repaints the buttons. BlocLangues is not refreshed.
    ''' </summary>
    Public Sub MAJLangueFenetre()
        Dim FileLng As String
        Dim MyBloc As New Dictionary(Of String, String)

        FileLng = GetFileLNGNameConfig(LangueLocal)
        RecupereBlocLangue(FileLng, BALISE, MyBloc)
        GestionLangue(MyBloc)
        RedrawAllPomBtns()
    End Sub

    ''' <summary>
    ''' TextBox1 is hidden later but still serves as the source of the default text box back color.
    ''' FromArgb takes alpha first, so the hover color (alpha 63) is a faint version of the selected
    ''' color (alpha 238) with the same hue.
    ''' </summary>
    Private Sub InitialiseCouleurs()
        MyCouleurs.TextBoxEnSaisie = TextBox1.BackColor
        MyCouleurs.TextBoxFixe = Color.Gray
        MyCouleurs.TextBoxEnInfo = Color.LightGray
        MyCouleurs.SaisieOK = Color.Black
        MyCouleurs.SaisieError = Color.Red
        MyCouleurs.EtqInfo = Color.LightGoldenrodYellow
        MyCouleurs.EtqInfo = Color.Gold
        MyCouleurs.Panels = TextBox1.BackColor
        MyCouleurs.ColorWhiteForGradient = System.Drawing.Color.FromArgb(95, 245, 245, 245)
        MyCouleurs.ColorMouseOnBtn = System.Drawing.Color.FromArgb(63, 255, 215, 0)
        MyCouleurs.ColorSelectedBtn = System.Drawing.Color.FromArgb(238, 255, 215, 0)
        MyCouleurs.ContourNormal = System.Drawing.Color.Orange
    End Sub

    ''' <summary>
    ''' Makes the form an MDI child of this dialog and docks it to fill the client area beside
    ''' Panel_Gauche. Show is called on every switch, after HideToutesLesFilles has hidden the
    ''' others.
    ''' </summary>
    Private Sub AfficheMaFille(ByVal MyFormFille As Form)
        MyFormFille.MdiParent = CType(Me, Form)
        MyFormFille.StartPosition = FormStartPosition.CenterParent
        MyFormFille.Dock = DockStyle.Fill
        ' Mono docks the page only after its Load while this window loads, so the page would place
        ' its panel in its designer size: it gets the docked size first.
        MyFormFille.Size = MyFormFille.Parent.ClientSize
        MyFormFille.Show()
    End Sub

    ''' <summary>
    ''' Hides all nine children so that only the one shown next stays visible.
    ''' </summary>
    Private Sub HideToutesLesFilles()
        Frm_OptionsCAL_CalculScope.Hide()
        Frm_OptionsCAL_CalculScope2.Hide()
        Frm_OptionsCAL_Constantes.Hide()
        Frm_OptionsCAL_Physical.Hide()
        Frm_OptionsCal_Cutting.Hide()
        Frm_OptionsCAL_ScopeLWO1.Hide()
        Frm_OptionsCAL_ScopeLWO2.Hide()
        Frm_OptionsCAL_GammaFactors.Hide()
        Frm_OptionsCAL_Calculs.Hide()
    End Sub

    ''' <summary>
    ''' Only the last Height assignment takes effect: 40 pixels less than Panel_Gauche, so at its
    ''' designer height of 454 the panel is 414 high. Left 245 places it just right of Panel_Gauche
    ''' (12 + 227 = 239).
    ''' </summary>
    Public Sub PositionnePanelFille(ByVal MyPan As Panel)
        MyPan.Left = 245
        MyPan.Top = 10
        MyPan.Width = 524
        MyPan.Height = 305
        MyPan.Height = Panel_Gauche.Height
        MyPan.Height = 339
        MyPan.Height = Panel_Gauche.Height - 40
    End Sub

    ''' <summary>
    ''' Members of sender are reached by late binding. The panel switch runs only when sender is
    ''' already checked at the time Click arrives; an unchecked sender is just checked here. The
    ''' switch therefore relies on the checked state the button has when it raises Click.
    ''' </summary>
    Private Sub PomBoutonsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PomBtnCuttingParam.Click, PomBtnCalculScope.Click, PomBtnCalculScope2.Click, _
        PomBtnConstants.Click, PomBtnPhysical.Click, PomBtnGammaFactors.Click, _
        PomBtnLWOScope1.Click, PomBtnLWOScope2.Click, PomBtnCalcul.Click 'actions à effectuer pour toutes les touches 
        Dim SenderName As String

        If Not sender.checked Then
            sender.checked = True
        Else
            SenderName = sender.name
            HideToutesLesFilles()
            ' Unchecks every other button before the Select picks the panel by the sender's Name.
            ' The index stored for each panel matches the Case numbers in AfficheDefault, so both
            ' must change together.
            UncheckedAllPomBtns(SenderName)
            Select Case SenderName
                Case PomBtnCuttingParam.Name
                    AfficheMaFille(Frm_OptionsCal_Cutting)
                    LastIndexWindow.OptionsCAL = 0
                Case PomBtnCalculScope.Name
                    AfficheMaFille(Frm_OptionsCAL_CalculScope)
                    LastIndexWindow.OptionsCAL = 1
                Case PomBtnCalculScope2.Name
                    AfficheMaFille(Frm_OptionsCAL_CalculScope2)
                    LastIndexWindow.OptionsCAL = 2
                Case PomBtnConstants.Name
                    AfficheMaFille(Frm_OptionsCAL_Constantes)
                    LastIndexWindow.OptionsCAL = 3
                Case PomBtnPhysical.Name
                    AfficheMaFille(Frm_OptionsCAL_Physical)
                    LastIndexWindow.OptionsCAL = 4
                Case PomBtnGammaFactors.Name
                    AfficheMaFille(Frm_OptionsCAL_GammaFactors)
                    LastIndexWindow.OptionsCAL = 5
                Case PomBtnLWOScope1.Name
                    AfficheMaFille(Frm_OptionsCAL_ScopeLWO1)
                    LastIndexWindow.OptionsCAL = 6
                Case PomBtnLWOScope2.Name
                    AfficheMaFille(Frm_OptionsCAL_ScopeLWO2)
                    LastIndexWindow.OptionsCAL = 7
                Case PomBtnCalcul.Name
                    AfficheMaFille(Frm_OptionsCAL_Calculs)
                    LastIndexWindow.OptionsCAL = 8
            End Select
            ' RedrawAllPomBtns resets every button, including the sender, to the hover color, so
            ' the sender must get the selected color after that call and not before.
            RedrawAllPomBtns()
            sender.CouleurMouseOnBtn = MyCouleurs.ColorSelectedBtn
            etq_Debug.Text = LastIndexWindow.OptionsCAL.ToString
        End If
    End Sub

    ''' <summary>
    ''' Custom buttons are recognised by "POM" in the upper-cased control name and then handled
    ''' late-bound. Any other control on Panel_Gauche whose name contains "POM" would throw
    ''' MissingMemberException. The labels and command buttons there do not match.
    ''' </summary>
    Private Sub RedrawAllPomBtns()
        Dim MyControl As Object
        'boucle sur les objets du panel de gauche pour vérifier le type de touche
        For Each MyControl In Panel_Gauche.Controls
            If MyControl.Name.ToUpper.Contains("POM") Then 'c'est ok c'est un pombtn (boutons personnalisés)
                MyControl.CouleurMouseOnBtn = MyCouleurs.ColorMouseOnBtn
                MyControl.Invalidate()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Compares by Name, so every button on the form must keep a distinct name.
    ''' </summary>
    Private Sub UncheckedAllPomBtns(ByVal SenderName As String)
        If SenderName <> PomBtnCuttingParam.Name Then PomBtnCuttingParam.Checked = False
        If SenderName <> PomBtnLWOScope1.Name Then PomBtnLWOScope1.Checked = False
        If SenderName <> PomBtnLWOScope2.Name Then PomBtnLWOScope2.Checked = False
        If SenderName <> PomBtnCalculScope.Name Then PomBtnCalculScope.Checked = False
        If SenderName <> PomBtnCalculScope2.Name Then PomBtnCalculScope2.Checked = False
        If SenderName <> PomBtnConstants.Name Then PomBtnConstants.Checked = False
        If SenderName <> PomBtnPhysical.Name Then PomBtnPhysical.Checked = False
        If SenderName <> PomBtnGammaFactors.Name Then PomBtnGammaFactors.Checked = False
        If SenderName <> PomBtnCalcul.Name Then PomBtnCalcul.Checked = False
    End Sub

    ''' <summary>
    ''' Two phases. First it finds the header line "#" + Balise, case-insensitively. Then it reads
    ''' key=value lines until the next header or the end of the file. Unlike ChargesBlocsLangues,
    ''' blank lines do not end the block. A trimmed line of one character is never taken as a
    ''' header, so a lone "#" is skipped.
    ''' </summary>
    Public Sub RecupereBlocLangue(ByVal FileLng As String, ByVal Balise As String, ByRef MyBloc As Dictionary(Of String, String))
        Dim Ligne As String
        Dim i, j As Integer
        Dim lTrouve As Boolean
        Dim lContinue As Boolean
        Dim myLinesFile As New cls_LinesOfFile(FileLng, False)

        'recherche du bloc correspondant à la langue
        lTrouve = False
        i = -1
        Do While i < (myLinesFile.Lines.Count - 1) And lTrouve = False
            i = i + 1
            If myLinesFile.Lines(i).Trim.Length > 1 Then
                If myLinesFile.Lines(i).Trim.Substring(0, 1).ToUpper = "#" AndAlso _
                    myLinesFile.Lines(i).Trim.Substring(1).ToUpper = Balise.ToUpper Then
                    lTrouve = True
                End If
            End If
        Loop

        ' If the section is not found, MyBloc is left untouched. In MAJLangueFenetre that is an
        ' empty dictionary, so GestionLangue then throws on its first key.
        If lTrouve Then
            MyBloc.Clear()
            lContinue = True
            Do While lContinue And i < (myLinesFile.Lines.Count - 1)
                i = i + 1
                If myLinesFile.Lines(i).Trim.Length > 1 Then
                    If myLinesFile.Lines(i).Trim.Substring(0, 1).ToUpper = "#" Then
                        lContinue = False
                    End If
                End If
                If lContinue Then 'remplir les datas du ieme bloc propre à la langue
                    Dim subLine As String
                    j = myLinesFile.Lines(i).IndexOf("=")
                    If j > -1 Then
                        Ligne = myLinesFile.Lines(i).Substring(0, j).Trim
                        subLine = myLinesFile.Lines(i).Substring(j + 1).Trim
                        ' Add throws ArgumentException on a repeated key within the section.
                        MyBloc.Add(Ligne, subLine)
                    End If
                End If

            Loop

        End If

    End Sub

    ''' <summary>
    ''' If any panel flag is False, an error box lists the caption of each panel whose number is in
    ''' FenetreErreur and the dialog stays open. Otherwise FermerFenetre applies the edits and
    ''' closes. For example, SaisieOKF3 False with 3 in the list shows the warning plus " - " and
    ''' the scope 2 caption.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        Dim Message As String

        If Not (SaisieOKF1 And SaisieOKF2 And SaisieOKF3 And SaisieOKF4 And SaisieOKF5 And SaisieOKF6 And SaisieOKF8) Then
            ' Message starts as Nothing, which VB string concatenation treats as an empty string.
            If FenetreErreur.Contains(1) Then Message = Message & ControlChars.NewLine & " - " & PomBtnCuttingParam.Caption
            If FenetreErreur.Contains(2) Then Message = Message & ControlChars.NewLine & " - " & PomBtnCalculScope.Caption
            If FenetreErreur.Contains(3) Then Message = Message & ControlChars.NewLine & " - " & PomBtnCalculScope2.Caption
            If FenetreErreur.Contains(4) Then Message = Message & ControlChars.NewLine & " - " & PomBtnConstants.Caption
            If FenetreErreur.Contains(5) Then Message = Message & ControlChars.NewLine & " - " & PomBtnPhysical.Caption
            If FenetreErreur.Contains(6) Then Message = Message & ControlChars.NewLine & " - " & PomBtnGammaFactors.Caption
            If FenetreErreur.Contains(8) Then Message = Message & ControlChars.NewLine & " - " & PomBtnCalcul.Caption
            MessageBox.Show(strWarning & ControlChars.NewLine & Message, strWarningTitre, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            FermerFenetre()
        End If
    End Sub

    Private Function ValideSaisieFenetre() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' lModif is reset here and then only ever set to True by the calls below, so on return it is
    ''' True if any global differed from its local copy. For non-expert users the cutting, scope,
    ''' geometry and option values are not written back, so their edits are dropped.
    ''' </summary>
    Private Sub TransfertSaisie(ByRef lModif As Boolean)
        lModif = False

        If InfoACB.lExpert Then
            GereTransfertValeur(LocalDecoupeA, DecoupeA, lModif)
            GereTransfertValeur(LocalDecoupeB, DecoupeB, lModif)
            GereTransfertValeur(LocalDecoupeC, DecoupeC, lModif)
            GereTransfertValeur(LocalkRayonElastique, kRayonElastique, lModif)
            GereTransfertValeur(Local_lDecoupeEndPost, lDecoupeEndPost, lModif)

            GereTransfertValeur(LocalWMONTANTMINI, WMONTANTMINI, lModif)
            GereTransfertValeur(LocalALPHAMINI, ALPHAMINI, lModif)
            GereTransfertValeur(LocalALPHAMAXI, ALPHAMAXI, lModif)

            GereTransfertValeur(LocalVALCRIT90TW, LimitesACB.ValCrit90TW, lModif)
            GereTransfertValeur(LocalVALCRIT7MINI, LimitesACB.ValCrit7HtsurA0MINI, lModif)
            GereTransfertValeur(LocalVALCRIT7MAXI, LimitesACB.ValCrit7HtsurA0MAXI, lModif)
            GereTransfertValeur(LocalELANCEMENTAME, LimitesACB.ElancementAme, lModif)
            GereTransfertValeur(LocallCritere_90_Tw, LimitesACB.lCritere_90_Tw, lModif)
            GereTransfertValeur(LocallCritere_Ht_Sur_A0, LimitesACB.lCritere_Ht_Sur_A0, lModif)
            GereTransfertValeur(LocallCritere_ElancementAme, LimitesACB.lCritere_ElancementAme, lModif)

            GereTransfertValeur(LocalScp2_NOMBREOUVERTURESMINI, LimitesACB.NombreOuverturesMini, lModif)
            GereTransfertValeur(LocalScp2_RATIOOUVERTURESREBOUCHEESMAXI, LimitesACB.RatioOuverturesReboucheesMAXI, lModif)
            GereTransfertValeur(LocalScp2_HAUTEURPROFILEMINI, LimitesACB.HauteurProfileMINI, lModif)
            GereTransfertValeur(LocalScp2_RATIOAIRESEMELLESMAXI, LimitesACB.RatioAireSemellesMAXI, lModif)
            GereTransfertValeur(LocalScp2_lCritere_HauteurProfile, LimitesACB.lCritere_HauteurProfile, lModif)
            GereTransfertValeur(LocalScp2_RATIOHAUTEURPROFILEMAXI, LimitesACB.RatioHauteurProfileMAXI, lModif)
            GereTransfertValeur(LocalScp2_lCritere_RatioAireSemelles, LimitesACB.lCritere_RatioAireSemelles, lModif)
            GereTransfertValeur(LocalScp2_lCritere_RatioHauteurProfile, LimitesACB.lCritere_RatioHauteurProfile, lModif)
            GereTransfertValeur(LocalScp2_RatioLTBCourbe, LimitesACB.RatioLTBCourbe, lModif)

            GereTransfertValeur(LocalGeo_NBMAXMAINTIENS, NBMAXMAINTIENS, lModif)
            GereTransfertValeur(LocalGeo_PORTEEMAXI, PORTEEMAXI, lModif)
            GereTransfertValeur(LocalGeo_PORTEEMINI, PORTEEMINI, lModif)
            GereTransfertValeur(LocalGeo_PORTEEMINICONSOLE, PORTEEMINICONSOLE, lModif)

            GereTransfertValeur(LocalGeo_lTranchantDalleEN, OptionsLogiciel.lTranchantDalleEN, lModif)
            GereTransfertValeur(LocalGeo_lMinDegConnexion, OptionsLogiciel.lMinDegConnexion, lModif)
            GereTransfertValeur(LocalGeo_lAddShrink, OptionsLogiciel.lAddShrink, lModif)
            GereTransfertValeur(LocalGeo_lClasses2005, OptionsLogiciel.lClasses2005, lModif)
            GereTransfertValeur(LocalGeo_Eta, OptionsLogiciel.EtaShearBuckling, lModif)

            GereTransfertValeur(LocalOpt_FullCheckChord, OptionsLogiciel.lLWOfullcheckChordBuckling, lModif)

            ' The enum is handled inline because no GereTransfertValeur overload accepts it; the
            ' same compare-then-assign pattern applies.
            If OptionsLogiciel.ShearOpenDeflectionMethod <> LocalOpt_ShearOpenDeflectionMethod Then lModif = True
            OptionsLogiciel.ShearOpenDeflectionMethod = LocalOpt_ShearOpenDeflectionMethod

            GereTransfertValeur(LocalOpt_ShearOpenDefSimple, OptionsLogiciel.ShearOpenDefSimple, lModif)
            GereTransfertValeur(LocalOpt_UniformMomentFactor, OptionsLogiciel.UniformMomentFactor, lModif)

            GereTransfertValeur(LocalFire_TempRef, TempRef, lModif)
            GereTransfertValeur(LocalFire_ConvectionAcier, ConvectionAcier, lModif)
            GereTransfertValeur(LocalFire_FacteurForme, FireFacteurForme, lModif)
            GereTransfertValeur(LocalFire_EmissiviteAcier, EmissiviteAcier, lModif)
            GereTransfertValeur(LocalFire_EmissiviteFeu, EmissiviteFeu, lModif)
            GereTransfertValeur(LocalFire_kEffetOmbre, kEffetOmbre, lModif)
        End If

        ' The wizard choice, the safety factors, psi values and all LWO limits are transferred for
        ' every user, expert or not.
        GereTransfertValeur(Local_lOptimisationAssistant, lOptimisationAssistant, lModif)
        GereTransfertValeur(LocalGamma.GammaGInf, GammaFactors.GammaGInf, lModif)
        GereTransfertValeur(LocalGamma.GammaGSup, GammaFactors.GammaGSup, lModif)
        GereTransfertValeur(LocalGamma.GammaQ, GammaFactors.GammaQ, lModif)
        GereTransfertValeur(LocalGamma.GammaM0, GammaFactors.GammaM0, lModif)
        GereTransfertValeur(LocalGamma.GammaM1, GammaFactors.GammaM1, lModif)
        GereTransfertValeur(LocalGamma.GammaM2, GammaFactors.GammaM2, lModif)
        GereTransfertValeur(LocalGamma.GammaMFeu, GammaFactors.GammaMFeu, lModif)
        GereTransfertValeur(LocalGamma.GammaV, GammaFactors.GammaV, lModif)
        GereTransfertValeur(LocalGamma.GammaV2, GammaFactors.GammaV2, lModif)
        GereTransfertValeur(LocalGamma.GammaVFeu, GammaFactors.GammaVFeu, lModif)
        GereTransfertValeur(LocalGamma.GammaC, GammaFactors.GammaC, lModif)
        GereTransfertValeur(LocalGamma.GammaCFeu, GammaFactors.GammaCFeu, lModif)
        GereTransfertValeur(LocalGamma.GammaS, GammaFactors.GammaS, lModif)
        GereTransfertValeur(LocalGamma.GammaP, GammaFactors.GammaP, lModif)
        GereTransfertValeur(LocalGamma.lDiffGammaV, GammaFactors.lDiffGammaV, lModif)
        GereTransfertValeur(LocalPsi0, Psi0Defaut, lModif)
        GereTransfertValeur(LocalPsi1, Psi1Defaut, lModif)
        GereTransfertValeur(LocalPsi2, Psi2Defaut, lModif)

        GereTransfertValeur(LocalLWO_AspectRatioMaxRectAcier, LimitesLWO.AspectRatioMaxRectAcier, lModif)
        GereTransfertValeur(LocalLWO_AspectRatioMaxRectMixte, LimitesLWO.AspectRatioMaxRectMixte, lModif)
        GereTransfertValeur(LocalLWO_AspectRatioMaxRectAcierRaidie, LimitesLWO.AspectRatioMaxRectAcierRaidie, lModif)
        GereTransfertValeur(LocalLWO_AspectRatioMaxRectMixteRaidie, LimitesLWO.AspectRatioMaxRectMixteRaidie, lModif)
        GereTransfertValeur(LocalLWO_DistanceCongesMin, LimitesLWO.DistanceCongeMin, lModif)
        GereTransfertValeur(LocalLWO_DistanceSemelleMin, LimitesLWO.DistanceSemelleMin, lModif)
        GereTransfertValeur(LocalLWO_RatioHTeSurARectMin, LimitesLWO.RatioHTeSurARectMin, lModif)
        GereTransfertValeur(LocalLWO_RatioHTeSurARectMinRaidieAcier, LimitesLWO.RatioHTeSurARectMinRaidieAcier, lModif)
        GereTransfertValeur(LocalLWO_RatioHTeSurARectMinRaidieMixte, LimitesLWO.RatioHTeSurARectMinRaidieMixte, lModif)
        GereTransfertValeur(LocalLWO_RatioMaxAsurHCirculaire, LimitesLWO.RatioMaxAsurHCirculaire, lModif)
        GereTransfertValeur(LocalLWO_RatioMaxAsurHRectangulaire, LimitesLWO.RatioMaxAsurHRectangulaire, lModif)

        GereTransfertValeur(LocalLWO_lAlsoApplyRect, LimitesLWO.lAlsoApplyRect, lModif)
        GereTransfertValeur(LocalLWO_LargeurMontantMin, LimitesLWO.LargeurMontantMin, lModif)
        GereTransfertValeur(LocalLWO_LargeurEndMontantMin, LimitesLWO.LargeurEndMontantMin, lModif)
        GereTransfertValeur(LocalLWO_MontantCircCloselyAcier, LimitesLWO.MontantCircCloselyAcier, lModif)
        GereTransfertValeur(LocalLWO_MontantCircCloselyMixte, LimitesLWO.MontantCircCloselyMixte, lModif)
        GereTransfertValeur(LocalLWO_MontantCircIsolated, LimitesLWO.MontantCircIsolated, lModif)

        GereTransfertValeur(LocalLWO_MontantRectIsolatedH, LimitesLWO.MontantRectIsolatedH, lModif)
        GereTransfertValeur(LocalLWO_MontantRectIsolatedA, LimitesLWO.MontantRectIsolatedA, lModif)
        GereTransfertValeur(LocalLWO_MontantRectClosely, LimitesLWO.MontantRectClosely, lModif)

        GereTransfertValeur(LocalLWO_MontantRectCircA, LimitesLWO.MontantRectCircA, lModif)
        GereTransfertValeur(LocalLWO_MontantRectCircH, LimitesLWO.MontantRectCircH, lModif)

        GereTransfertValeur(LocalLWO_WendSurA0MinCirculaire, LimitesLWO.WendSurA0MinCirculaire, lModif)
        GereTransfertValeur(LocalLWO_WendSurA0MinRectangulaire, LimitesLWO.WendSurA0MinRectangulaire, lModif)
        GereTransfertValeur(LocalLWO_WendSurH0MinRectangulaire, LimitesLWO.WendSurH0MinRectangulaire, lModif)

    End Sub

    ''' <summary>
    ''' Always assigns, and sets lModif only when the values differ, never clearing it. Example:
    ''' global 1.5 and local 1.35 set lModif to True and the global to 1.35. Doubles are compared
    ''' exactly, so any tiny difference counts as a change.
    ''' </summary>
    Private Sub GereTransfertValeur(ByVal ValeurLocale As Double, ByRef ValeurGlobale As Double, ByRef lModif As Boolean)
        If ValeurGlobale <> ValeurLocale Then lModif = True
        ValeurGlobale = ValeurLocale
    End Sub

    Private Sub GereTransfertValeur(ByVal ValeurLocale As Boolean, ByRef ValeurGlobale As Boolean, ByRef lModif As Boolean)
        If ValeurGlobale <> ValeurLocale Then lModif = True
        ValeurGlobale = ValeurLocale
    End Sub

    Private Sub GereTransfertValeur(ByVal ValeurLocale As Short, ByRef ValeurGlobale As Short, ByRef lModif As Boolean)
        If ValeurGlobale <> ValeurLocale Then lModif = True
        ValeurGlobale = ValeurLocale
    End Sub

    Private Sub GereTransfertValeur(ByVal ValeurLocale As Integer, ByRef ValeurGlobale As Integer, ByRef lModif As Boolean)
        If ValeurGlobale <> ValeurLocale Then lModif = True
        ValeurGlobale = ValeurLocale
    End Sub

    ''' <summary>
    ''' Enter goes through cmd_Valider_Click, so it makes the same SaisieOKF checks as the OK
    ''' button.
    ''' </summary>
    Private Sub Frm_OptionsCAL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmd_Valider_Click(cmd_Valider, EventArgs.Empty)
        End If
    End Sub
    ''' <summary>
    ''' Cancel closes through cmd_Annuler's DialogResult without calling this, so the globals stay
    ''' unchanged and only this path writes the Local fields back.
    ''' </summary>
    Public Sub FermerFenetre()
        Dim lmodif As Boolean
        ' TransfertSaisie and Close run only when ValideSaisieFenetre returns True.
        If ValideSaisieFenetre() Then
            TransfertSaisie(lmodif)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Palette for this dialog. InitialiseCouleurs sets every field except ContourSelect and
    ''' ContourMouse, which keep the default Color value.
    ''' </summary>
    Public Structure struc_Colors
        Public TextBoxFixe As Color
        Public TextBoxEnSaisie As Color
        Public TextBoxEnInfo As Color
        Public SaisieOK As Color
        Public SaisieError As Color
        Public Panels As Color
        Public EtqInfo As Color
        Public ColorWhiteForGradient As Color
        Public ColorMouseOnBtn As Color
        Public ColorSelectedBtn As Color
        Public ContourNormal As Color
        Public ContourSelect As Color
        Public ContourMouse As Color
    End Structure

End Class
